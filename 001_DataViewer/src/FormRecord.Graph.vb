' Draws the record graph and its side panels: the time axis, one trace per channel, an alarm strip
' and the horizontal grid, and it also handles cursor data and mouse clicks on icons and on the
' graph. Every drawing routine reads the records in fDispRec between a start index and an end
' index, and maps horizontal position with zoomX and zoomRate (or a per-record width K2). The
' vertical range comes from the scrollbar SBarY and the zoom factor zoomY, and a channel's manual
' range in the current group (CurGrp) replaces it when set. GetRangeLo must run before GetRangeHi,
' because the high value is built from the low one. Each drawing routine frees its own pens, fonts
' and brushes, and shows any exception in a message box instead of passing it on.
Imports System.Math


Partial Public Class FormRecord
    Inherits System.Windows.Forms.Form

    '初期化

#Region "グラフ描画"

    '***************************************
    'Xの日付軸の描画
    '***************************************
    Private Sub DrawGraphTime(ByVal g As Graphics, ByVal gtime As Graphics, ByVal st As Integer, ByVal ed As Integer, ByVal dcnt As Integer)
        ' Draws vertical time gridlines on g and their two-line labels (time above, date below) on
        ' the separate surface gtime, covering records st to ed.
        Dim i, x As Integer
        Dim st_t As Date
        Dim ed_t As Date
        Dim w_t As Date
        Dim ftime As String
        Dim pen As New Pen(OPT_GRID_CL)
        Dim fnt As New Font("ＭＳ ゴシック", 9)
        Dim hei As Integer = g.VisibleClipBounds.Height
        Dim wid As Integer = g.VisibleClipBounds.Width
        Dim pos, lblWid As Integer

        ' The label width is measured from a template string, so every collision test below uses
        ' one fixed width, not the width of each real label.
        If fLink.reccyc = enumReccyc.Reccyc_msec Then
            lblWid = CInt(g.MeasureString("XX:XX:XX.XXX", fnt).Width)
        Else
            lblWid = CInt(g.MeasureString("XXXX/XX/XX", fnt).Width) '日付幅
        End If

        ' pos becomes the pixel x where the data ends: ed-st in mode 0 (one record per pixel),
        ' (ed-st)/zoomRate in mode 3, otherwise the full width. It is capped at wid.
        Try
            st_t = fDispRec(st).rectime
            ed_t = fDispRec(ed).rectime
            '縦軸の描画
            If zoomX = 0 Then
                '縮小
                pos = ed - st
                ' When the data stops before the right edge, a vertical line marks where it ends.
                If wid > pos Then
                    g.DrawLine(pen, pos, 0, pos, hei)       '<--ドット進めると列位置が乱れる
                Else
                    pos = wid
                End If
            ElseIf zoomX = 3 Then
                '拡大
                pos = CInt((ed - st) * (1 / zoomRate))
                ' Example: with zoomRate 0.25, 100 records give pos = 100 * 4 = 400 pixels.
                If wid > pos Then
                    g.DrawLine(pen, pos, 0, pos, hei)       '<--ドット進めると列位置が乱れる
                Else
                    pos = wid
                End If
            Else
                ' In any other zoom mode the records are stretched to fill the whole width.
                pos = wid
            End If

            With gtime
                '市場の日付描画(開始日時と終了日時)
                ftime = Format(st_t, FMT_TIME)
                ' In millisecond recording the millisecond part of that record is added to the
                ' time text.
                If fLink.reccyc = enumReccyc.Reccyc_msec Then
                    ftime = DateFmtAddMsec(ftime, fDispRec(st).msec)
                End If
                ' The start label is always drawn at x=0. The date line sits at a scaled 15 pixels
                ' below the time line.
                .DrawString(ftime, fnt, Brushes.Black, 0, 1)
                .DrawString(DateFmtConv(st_t, DateFmt, 1), _
                            fnt, Brushes.Black, 0, AutoScaleCalHeight(15, staticASFactor))
                ' The end label is shown only when pos leaves room for the start label. Near the
                ' right edge it is right-aligned to wid; otherwise it starts at pos. When pos <=
                ' lblWid it is left out.
                If pos > lblWid And pos >= wid - lblWid Then
                    ftime = Format(ed_t, FMT_TIME)
                    If fLink.reccyc = enumReccyc.Reccyc_msec Then
                        ftime = DateFmtAddMsec(ftime, fDispRec(ed).msec)
                    End If
                    .DrawString(ftime, fnt, Brushes.Black, wid - CInt(g.MeasureString(ftime, fnt).Width), 1)
                    ftime = DateFmtConv(ed_t, DateFmt, 1)
                    .DrawString(ftime, fnt, Brushes.Black, wid - CInt(g.MeasureString(ftime, fnt).Width), AutoScaleCalHeight(15, staticASFactor))
                ElseIf (pos > lblWid And pos < wid - lblWid) Then
                    ftime = Format(ed_t, FMT_TIME)
                    If fLink.reccyc = enumReccyc.Reccyc_msec Then
                        ftime = DateFmtAddMsec(ftime, fDispRec(ed).msec)
                    End If
                    .DrawString(ftime, fnt, Brushes.Black, pos, 1)
                    ftime = DateFmtConv(ed_t, DateFmt, 1)
                    .DrawString(ftime, fnt, Brushes.Black, pos, AutoScaleCalHeight(15, staticASFactor))
                End If

            End With

            ' x is how many gridline intervals fit. Example: pos 800 and lblWid 80 give 800 \ 180
            ' = 4.
            x = pos \ (lblWid + 100)

            '時間間隔を算出
            If x > 0 Then
                ' dInterval is tried in order. The first unit whose spacing comes out above zero
                ' decides the gridlines, because the Exit For below also leaves this loop.
                For i = 0 To dInterval.Length - 1
                    '指定単位の間隔を求める
                    Dim iv As Long = DateDiff(dInterval(i), st_t, ed_t)
                    ' Spacing is the whole start-to-end span in this unit, divided by x. Example:
                    ' 60 minutes over 4 intervals gives 15.
                    iv \= x
                    If iv > 0 Then
                        Dim cnt As Integer = 0
                        ' Gridlines fall on bTime plus multiples of iv, where bTime is a base time
                        ' that GetBaseTime derives from the start.
                        Dim bTime As Date = GetBaseTime(dInterval(i), st_t)
                        If dInterval(i) = DateInterval.Minute Then
                            ' Minute and second spacings go through TimeSpanChange before use;
                            ' hour and larger units are used as computed.
                            iv = TimeSpanChange(iv)
                        ElseIf dInterval(i) = DateInterval.Second Then
                            iv = TimeSpanChange(iv)
                        End If
                        Do
                            '指定単位の時間を求める
                            cnt += 1
                            w_t = DateAdd(dInterval(i), cnt * iv, bTime)
                            ' The position is a fraction of the elapsed seconds, scaled to pos.
                            ' Example: start 10:00, end 11:00, gridline 10:15, pos 800 give
                            ' 900/3600*800 = 200.
                            Dim nxp As Single = DateDiff(DateInterval.Second, st_t, w_t) / DateDiff(DateInterval.Second, st_t, ed_t)
                            nxp *= pos
                            ' A gridline at or before the start is skipped, but counting
                            ' continues.
                            If nxp <= 0 Then
                                Continue Do
                            ElseIf nxp < pos Then
                                g.DrawLine(pen, nxp, 0, nxp, hei)       '<--ドット進めると列位置が乱れる
                                ' The label is shifted left by half a label width so that it is
                                ' centred on its gridline.
                                nxp -= lblWid / 2
                                ' The label is drawn only if it keeps lblWid+50 pixels clear of
                                ' both the start label and the end label; the gridline itself is
                                ' drawn either way.
                                If lblWid + 50 < nxp And nxp + lblWid < pos - (lblWid + 50) Then
                                    ftime = Format(w_t, FMT_TIME)
                                    If fLink.reccyc = enumReccyc.Reccyc_msec Then
                                        ftime = DateFmtAddMsec(ftime, 0)
                                    End If
                                    gtime.DrawString(ftime, fnt, Brushes.Black, nxp, 1)
                                    gtime.DrawString(DateFmtConv(w_t, DateFmt, 1), _
                                                    fnt, Brushes.Black, nxp, AutoScaleCalHeight(15, staticASFactor))
                                End If
                            Else
                                ' The first gridline past pos ends both loops.
                                Exit For
                            End If
                        Loop

                    End If
                Next i
            End If

        Catch ex As Exception
            ' Any drawing error is reported in a message box, and execution continues to the
            ' disposal below.
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

        ' Disposal comes after the Try block, so the pen and font are freed whether or not drawing
        ' failed.
        pen.Dispose()
        fnt.Dispose()

    End Sub

    '***************************************
    'MAX/MIN動作
    '***************************************
    Private Sub DrawGraphMaxMin(ByVal g As Graphics, ByVal cno As Integer, ByVal st As Integer, ByVal ed As Integer, ByVal dcnt As Integer, _
                    ByVal gh As Integer, ByVal gw As Integer, ByVal K2 As Single, ByVal gflg As Integer, _
                    Optional ByVal Xoff As Integer = 0, Optional ByVal Yoff As Integer = 0)
        ' Draws one channel as vertical bars that span its two stored values (dat columns 0 and 1)
        ' for each record. When zoomed far out, records are merged into groups so that each drawn
        ' bar covers V records.
        Dim i, idx, cnt As Integer
        Dim pX, pY, oY, pH As Single
        Dim r As Single
        Dim V As Integer
        Dim tt, ttH, ht As Single
        Dim fclTr As New SolidBrush(fLink.ch(cno).cl)
        Dim fcl As New Pen(fLink.ch(cno).cl)
        Dim fnt As New Font("ＭＳ ゴシック", 9)
        ' The high value is built from the low value, so these two calls must stay in this order.
        Dim rngL As Single = GetRangeLo(cno)
        Dim rngH As Single = GetRangeHi(cno, rngL)

        ' An empty or inverted range would make the scale factor infinite or negative, so a
        ' warning is shown and nothing is drawn.
        If rngL >= rngH Then
            Dim msg As String = GetXmlMsg(gCulture, "msg", 12)
            MsgBoxEx(Me, msg, MsgBoxStyle.Exclamation, "")
            fclTr.Dispose()
            fcl.Dispose()
            fnt.Dispose()
            Exit Sub
        End If

        ' r is pixels per raw unit. Example: gh 220 and a range of 0..1000 give r = 200/1000 =
        ' 0.2, so the value 500 sits 100 pixels above the baseline oY.
        Try
            '縦の開始座標と幅を求める
            r = (gh - 20) / (rngH - rngL)
            oY = gh - GRH_MRG
            ' V is how many records are merged into one bar. Example: 3000 records across gw 600
            ' give V = 5; any factor below 3 is treated as 1, so no merging happens.
            If zoomX = 0 Then
                V = 1
            Else
                V = Max((ed - st) \ gw, 1)
                If V < 3 Then V = 1
            End If
            ' ridx is this channel's row in each record's dat array.
            idx = fLink.ch(cno).ridx
            If V > 1 Then
                '間引きしながら間引き数分の最大と最小を取得してひとつのグラフに表示
                K2 *= V
                ' K2 was already multiplied by V, so each merged bar advances by the pixel width
                ' of V records.
                pX = 0
                ' Bars are at least one pixel wide, even when K2 is a fraction of a pixel.
                pH = Max(1, K2)
                i = st
                Do
                    ' Over the group, the largest column-0 value and the smallest column-1 value
                    ' are kept. A group cut short by ed uses only the records that exist.
                    Dim minv As Short = fDispRec(i).dat(idx, 0)
                    Dim maxv As Short = fDispRec(i).dat(idx, 1)
                    For cnt = 1 To V - 1
                        i += 1
                        If i > ed Then Exit For
                        minv = Max(minv, fDispRec(i).dat(idx, 0))
                        maxv = Min(maxv, fDispRec(i).dat(idx, 1))
                    Next cnt
                    ' pY is the screen y of the column-0 value. The rectangle runs ht pixels
                    ' downward from there.
                    pY = oY - (minv - rngL) * r
                    ht = Abs(pY - (oY - (maxv - rngL) * r))
                    ' At least one pixel is drawn, even when both values are equal.
                    ht = Max(ht, 1)
                    g.FillRectangle(fclTr, Xoff + pX, Yoff + pY, pH, ht)
                    ' If this bar does not overlap the previous one vertically, a connecting line
                    ' joins the nearer edges so the trace stays continuous.
                    If pX > 0 Then
                        If pY + ht < tt Then
                            g.DrawLine(fcl, Xoff + pX, Yoff + tt, Xoff + pX, Yoff + pY + ht)
                        ElseIf pY > tt + ttH Then
                            g.DrawLine(fcl, Xoff + pX, Yoff + pY, Xoff + pX, Yoff + tt + ttH)
                        End If
                    End If
                    ' The previous bar's top and height are kept for the connection test on the
                    ' next bar.
                    tt = pY
                    ttH = ht
                    pX += K2
                    i += 1
                    ' The loop ends after the group that reached ed.
                    If i > ed Then Exit Do
                Loop

            Else
                '間引きなし
                pH = Max(1, K2)
                ' Without merging, each record is one bar at K2 pixels per record from st.
                For i = st To ed
                    pX = K2 * (i - st)
                    pY = oY - (fDispRec(i).dat(idx, 0) - rngL) * r
                    ht = Abs(pY - (oY - (fDispRec(i).dat(idx, 1) - rngL) * r))
                    ht = Max(ht, 1)
                    ' The last bar is clipped so it does not spill past gw, with a width of at
                    ' least one pixel.
                    If gw < pX + pH Then
                        g.FillRectangle(fclTr, Xoff + pX, Yoff + pY, Max(gw - pX, 1), ht)
                    Else
                        g.FillRectangle(fclTr, Xoff + pX, Yoff + pY, pH, ht)
                    End If
                    If pX > 0 Then
                        If pY + ht < tt Then
                            g.DrawLine(fcl, Xoff + pX, Yoff + tt, Xoff + pX, Yoff + pY + ht)
                        ElseIf pY > tt + ttH Then
                            g.DrawLine(fcl, Xoff + pX, Yoff + pY, Xoff + pX, Yoff + tt + ttH)
                        End If
                    End If
                    tt = pY
                    ttH = ht
                Next i
            End If

            '開始カーソル位置のタグ本文表示
            If gflg = 1 Then
                ' With gflg 1, a tag label box is placed just right of the plot and centred on the
                ' last bar. RectGuide keeps it for each channel.
                Dim ts As SizeF = g.MeasureString(fLink.ch(cno).tagno, fnt)
                tt = Yoff + pY + ht / 2 - ts.Height / 2
                ' The box is clamped so that its centre stays between the top and the bottom of
                ' the plot.
                tt = Max(tt, Yoff - ts.Height / 2)
                tt = Min(tt, Yoff + gh - ts.Height / 2)
                RectGuide(cno) = New RectangleF(Xoff + gw, tt, ts.Width, ts.Height)
            End If

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

        fclTr.Dispose()
        fcl.Dispose()
        fnt.Dispose()

    End Sub

    '***************************************
    'AVG動作
    '***************************************
    Private Sub DrawGraphAvgInst(ByVal g As Graphics, ByVal cno As Integer, ByVal st As Integer, ByVal ed As Integer, ByVal dcnt As Integer, _
                    ByVal gh As Integer, ByVal gw As Integer, ByVal K2 As Single, ByVal gflg As Integer, _
                    Optional ByVal Xoff As Integer = 0, Optional ByVal Yoff As Integer = 0)
        ' Draws one channel as a polyline of its column-0 values. When zoomed far out, it uses the
        ' same V-record grouping and draws each group as a vertical min-to-max stroke.
        Dim i, idx, cnt As Integer
        Dim y1, y2, pH As Single
        Dim pWid, nWid As Single
        Dim r As Single
        Dim V As Integer
        Dim tt As Single
        Dim fcl As New Pen(fLink.ch(cno).cl)
        Dim fnt As New Font("ＭＳ ゴシック", 9)
        Dim rngL As Single = GetRangeLo(cno)
        Dim rngH As Single = GetRangeHi(cno, rngL)

        If rngL >= rngH Then
            Dim msg As String = GetXmlMsg(gCulture, "msg", 12)
            MsgBoxEx(Me, msg, MsgBoxStyle.Exclamation, "")
            fcl.Dispose()
            fnt.Dispose()
            Exit Sub
        End If

        Try
            '縦の開始座標と幅を求める
            r = (gh - 20) / (rngH - rngL)
            ' Here pH is the baseline y that the range's low value maps to, not a bar width.
            pH = gh - GRH_MRG
            If zoomX = 0 Then
                V = 1
            Else
                ' V follows the same rule as the bar chart: the records per pixel, with factors
                ' below 3 treated as 1.
                V = Max((ed - st) \ gw, 1)
                If V < 3 Then V = 1
            End If
            idx = fLink.ch(cno).ridx
            If V > 1 Then
                '間引きしながら間引き数分の最大と最小を取得してひとつのグラフに表示
                K2 *= V
                pWid = 0
                i = st
                Do
                    ' Each group keeps the minimum and maximum of column 0 over up to V records.
                    Dim minv As Short = fDispRec(i).dat(idx, 0)
                    Dim maxv As Short = minv
                    For cnt = 1 To V - 1
                        i += 1
                        If i > ed Then Exit For
                        Dim tv As Short = fDispRec(i).dat(idx, 0)
                        minv = Min(minv, tv)
                        maxv = Max(maxv, tv)
                    Next cnt
                    y1 = pH - (minv - rngL) * r
                    y2 = pH - (maxv - rngL) * r
                    ' The previous group's maximum is joined to this group's minimum, one group
                    ' width to the left.
                    If pWid > 0 Then
                        g.DrawLine(fcl, Xoff + pWid - K2, Yoff + tt, Xoff + pWid, Yoff + y1)
                    End If
                    ' A vertical stroke covers the group's spread; for a single value it has zero
                    ' length.
                    g.DrawLine(fcl, Xoff + pWid, Yoff + y1, Xoff + pWid, Yoff + y2)
                    tt = y2
                    pWid += K2
                    i += 1
                    If i > ed Then Exit Do
                Loop

            Else
                '間引きなし
                For i = st To ed - 1
                    ' Each segment joins record i to record i+1, so ed is reached as an endpoint.
                    ' When st equals ed, no segment is drawn.
                    pWid = K2 * (i - st)
                    nWid = pWid + K2
                    y1 = pH - (fDispRec(i).dat(idx, 0) - rngL) * r
                    y2 = pH - (fDispRec(i + 1).dat(idx, 0) - rngL) * r
                    g.DrawLine(fcl, Xoff + pWid, Yoff + y1, Xoff + nWid, Yoff + y2)
                Next i
            End If

            '開始カーソル位置のタグ本文表示
            If gflg = 1 Then
                Dim ts As SizeF = g.MeasureString(fLink.ch(cno).tagno, fnt)
                ' The tag label is centred on y2, the last point drawn, then clamped like the bar
                ' chart's label.
                tt = Yoff + y2 - ts.Height / 2
                tt = Max(tt, Yoff - ts.Height / 2)
                tt = Min(tt, Yoff + gh - ts.Height / 2)
                RectGuide(cno) = New RectangleF(Xoff + gw, tt, ts.Width, ts.Height)
            End If

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

        fcl.Dispose()
        fnt.Dispose()

    End Sub

    '***************************************
    'アラームゾーンの描画
    '***************************************
    Private Sub DrawGraphAlmZone(ByVal g As Graphics, ByVal st As Integer, ByVal ed As Integer, ByVal dcnt As Integer, _
                    ByVal gh As Integer, ByVal gw As Integer, ByVal K2 As Single, _
                    Optional ByVal Xoff As Integer = 0, Optional ByVal Yoff As Integer = 0)
        ' Marks records whose common alarm flag is 1 with a 2-pixel strip along the top of the
        ' plot.
        Dim i As Integer
        Dim pX, pH As Single
        Dim gpen As New SolidBrush(COLOR_AZ)

        ' Nothing is drawn when the record type is the average kind.
        If fLink.rectyp = enumReccomp.ReccompAvg Then
            gpen.Dispose()
            Exit Sub
        End If
        Try
            ' Unlike the traces, no grouping is applied: each record from st to ed-1 uses K2 as
            ' given, and its strip is at least one pixel wide.
            pH = Max(1, K2)
            For i = st To ed - 1
                If fDispRec(i).CmnAlm = 1 Then
                    pX = K2 * (i - st)
                    g.FillRectangle(gpen, Xoff + pX, Yoff, pH, 2)
                End If
            Next i
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

        gpen.Dispose()

    End Sub

    '開始位置の算出
    Private Function GetStartPos(ByVal dcnt As Integer, ByVal barVal As Integer) As Integer

        ' When the horizontal scrollbar has a Maximum of 0, drawing starts at record 0; otherwise
        ' it starts at the scrollbar value.
        If Me.SBarX.Maximum = 0 Then
            GetStartPos = 0
        Else
            GetStartPos = barVal
        End If

    End Function

    '終了位置の算出
    Private Function GetEndPos(ByVal pos As Integer, ByVal dcnt As Integer) As Integer

        ' With no scrolling range the view ends at the last record. Otherwise it ends dcnt records
        ' past pos, capped at the last record. Example: RecCnt 1000, pos 950 and dcnt 100 give
        ' 1050, capped to 999.
        If Me.SBarX.Maximum = 0 Then
            GetEndPos = RecCnt - 1
        Else
            GetEndPos = pos + dcnt
            If GetEndPos > RecCnt - 1 Then GetEndPos = RecCnt - 1
        End If

    End Function

    'グラフ領域のY軸下端値を求める
    Private Function GetRangeLo(ByVal cno As Integer) As Integer
        ' Returns the lowest raw value of the visible vertical range for channel cno. The result
        ' comes from the channel range, or from a manual range set for the channel in the current
        ' group.
        Dim fch As stDispCh
        Dim i As Integer

        With fLink
            fch = .ch(cno)
            If Me.SBarY.Maximum = 0 Then
                GetRangeLo = fch.rngL
            Else
                ' zoomY is the share of the range shown, and scrollbar value 0 shows the top part.
                ' Example: range 0..1000, zoomY 0.5, Maximum 10 and Value 0 give 1000*0.5/10*10 =
                ' 500.
                GetRangeLo = CInt(fch.rngL + (CDec(fch.rngH) - fch.rngL) * (1 - zoomY) / Me.SBarY.Maximum * (Me.SBarY.Maximum - Me.SBarY.Value))
            End If

            ' The current group's channel list is searched for cno. Its cno field counts from 1,
            ' hence the -1.
            For i = 0 To .grp(CurGrp).ch.Length - 1
                With .grp(CurGrp).ch(i)
                    If .cno - 1 = cno Then
                        ' A manual setting (man = 1) replaces the result with the same formula
                        ' applied to mLo..mHi. The burnout value gives the same formula in both
                        ' branches.
                        If .man = 1 Then
                            If fLink.ch(cno).burnout < 129 Then
                                If Me.SBarY.Maximum = 0 Then
                                    GetRangeLo = .mLo
                                Else
                                    GetRangeLo = CInt(.mLo + (CDec(.mHi) - .mLo) * (1 - zoomY) / Me.SBarY.Maximum * (Me.SBarY.Maximum - Me.SBarY.Value))
                                End If
                            Else
                                If Me.SBarY.Maximum = 0 Then
                                    GetRangeLo = .mLo
                                Else
                                    GetRangeLo = CInt(.mLo + (CDec(.mHi) - .mLo) * (1 - zoomY) / Me.SBarY.Maximum * (Me.SBarY.Maximum - Me.SBarY.Value))
                                End If
                            End If

                        End If
                        ' The search stops at the first entry for this channel, whether or not it
                        ' is manual.
                        Exit For
                    End If
                End With
            Next i

        End With

    End Function

    'グラフ領域のY軸上端値を求める
    Private Function GetRangeHi(ByVal cno As Integer, ByVal Lo As Integer) As Integer
        ' Returns the top of the visible range as Lo plus zoomY times the span. The span is the
        ' manual one when the group entry has man = 1. Example: Lo 500, span 1000 and zoomY 0.5
        ' give 1000.
        Dim i As Integer

        With fLink
            With .ch(cno)
                GetRangeHi = CInt(Lo + (CInt(.rngH) - .rngL) * zoomY)
            End With

            For i = 0 To .grp(CurGrp).ch.Length - 1
                With .grp(CurGrp).ch(i)
                    If .cno - 1 = cno Then
                        If .man = 1 Then
                            If fLink.ch(cno).burnout < 129 Then
                                GetRangeHi = CInt(Lo + (.mHi - .mLo) * zoomY)
                            Else
                                GetRangeHi = CInt(Lo + (.mHi - .mLo) * zoomY)
                            End If

                        End If
                        Exit For
                    End If
                End With
            Next i

        End With

    End Function

    '縦軸開始値の算出
    Private Function GetScaleLo(ByVal cno As Integer) As Integer
        ' Like GetRangeLo, but gives the vertical axis start value in display units.
        Dim fch As stDispCh
        Dim i As Integer

        With fLink
            fch = .ch(cno)
            If Me.SBarY.Maximum = 0 Then
                ' A burnout of 129 or more converts the range ends through ChDatCnvDigiInt with
                ' the channel's dpt before scaling; lower values use the raw range.
                If fch.burnout < 129 Then
                    GetScaleLo = fch.rngL
                Else
                    GetScaleLo = ChDatCnvDigiInt(fch.rngL, fch.dpt, fLink.ch(cno))
                End If
            Else
                If fch.burnout < 129 Then
                    ' Here the span is converted to Short before scaling, unlike the Decimal span
                    ' in GetRangeLo.
                    GetScaleLo = CInt(fch.rngL + CShort(fch.rngH - fch.rngL) * (1 - zoomY) / Me.SBarY.Maximum * (Me.SBarY.Maximum - Me.SBarY.Value))
                Else
                    Dim scLo As Integer = ChDatCnvDigiInt(fch.rngL, fch.dpt, fLink.ch(cno))
                    Dim scHi As Integer = ChDatCnvDigiInt(fch.rngH, fch.dpt, fLink.ch(cno))
                    GetScaleLo = CInt(scLo + (scHi - scLo) * (1 - zoomY) / Me.SBarY.Maximum * (Me.SBarY.Maximum - Me.SBarY.Value))
                End If

            End If

            ' A manual range in the current group replaces the channel range, with the same
            ' burnout split.
            For i = 0 To .grp(CurGrp).ch.Length - 1
                With .grp(CurGrp).ch(i)
                    If .cno - 1 = cno Then
                        If .man = 1 Then
                            If Me.SBarY.Maximum = 0 Then
                                If fLink.ch(cno).burnout < 129 Then
                                    GetScaleLo = .mLo
                                Else
                                    GetScaleLo = ChDatCnvDigiInt(.mLo, fLink.ch(cno).dpt, fLink.ch(cno))
                                End If
                            Else
                                If fLink.ch(cno).burnout < 129 Then
                                    GetScaleLo = CInt(.mLo + CShort(.mHi - .mLo) * (1 - zoomY) / Me.SBarY.Maximum * (Me.SBarY.Maximum - Me.SBarY.Value))
                                Else
                                    Dim scLo As Integer = ChDatCnvDigiInt(.mLo, fLink.ch(cno).dpt, fLink.ch(cno))
                                    Dim scHi As Integer = ChDatCnvDigiInt(.mHi, fLink.ch(cno).dpt, fLink.ch(cno))
                                    GetScaleLo = CInt(scLo + (scHi - scLo) * (1 - zoomY) / Me.SBarY.Maximum * (Me.SBarY.Maximum - Me.SBarY.Value))
                                End If

                            End If
                        End If
                        Exit For
                    End If
                End With
            Next i

        End With

    End Function

    '縦軸終端値の算出
    Private Function GetScaleHi(ByVal cno As Integer, ByVal Lo As Integer) As Integer
        ' Gives the axis end value as Lo plus zoomY times the span, in the same units as
        ' GetScaleLo. It uses the converted span when burnout is 129 or more, and the manual span
        ' when man = 1.
        Dim i As Integer

        With fLink
            With .ch(cno)
                If .burnout < 129 Then
                    GetScaleHi = CInt(Lo + (.rngH - .rngL) * zoomY)
                Else
                    Dim scLo As Integer = ChDatCnvDigiInt(.rngL, fLink.ch(cno).dpt, fLink.ch(cno))
                    Dim scHi As Integer = ChDatCnvDigiInt(.rngH, .dpt, fLink.ch(cno))
                    GetScaleHi = CInt(Lo + (scHi - scLo) * zoomY)
                End If

            End With

            For i = 0 To .grp(CurGrp).ch.Length - 1
                With .grp(CurGrp).ch(i)
                    If .cno - 1 = cno Then
                        If .man = 1 Then
                            If fLink.ch(cno).burnout < 129 Then
                                GetScaleHi = CInt(Lo + (.mHi - .mLo) * zoomY)
                            Else
                                Dim scLo As Integer = ChDatCnvDigiInt(.mLo, fLink.ch(cno).dpt, fLink.ch(cno))
                                Dim scHi As Integer = ChDatCnvDigiInt(.mHi, fLink.ch(cno).dpt, fLink.ch(cno))
                                GetScaleHi = CInt(Lo + (scHi - scLo) * zoomY)
                            End If

                        End If
                        Exit For
                    End If
                End With
            Next i

        End With

    End Function

    'Y軸目盛の描画
    Private Sub DrawGridY(ByVal g As Graphics, ByVal cno As Integer, ByVal iLo As Integer, ByVal iHi As Integer, _
                            ByVal gh As Integer, ByVal gw As Integer, Optional ByVal Xoff As Integer = 0, Optional ByVal Yoff As Integer = 0)
        ' Draws horizontal grid lines every cnt units between iLo and iHi, plus fixed lines at the
        ' top margin and at the baseline.
        Dim gpen As New Pen(OPT_GRID_CL)
        Dim i, cnt As Integer
        Dim rng, pH, grd As Single

        Try
            '目盛の幅を求める
            rng = (gh - 20) / (iHi - iLo)
            pH = gh - GRH_MRG
            ' cnt is the grid step GetGridYSpan gives for this range and channel.
            cnt = GetGridYSpan(iLo, iHi, fLink.ch(cno))
            If (fLink.ch(cno).scaling >> 2) = 0 Then
                '下端切り上げ
                i = CInt(iLo \ cnt)
                ' The first line is placed at the step multiple above iLo. Integer division
                ' truncates toward zero. Example: step 100 and iLo 250 give 300; iLo -250 gives
                ' -200.
                If iLo < 0 Then
                    i = i * cnt
                Else
                    i = (i + 1) * cnt
                End If

                While i < iHi
                    grd = pH - (i - iLo) * rng
                    g.DrawLine(gpen, Xoff, Yoff + grd, Xoff + gw, Yoff + grd)         '<--ドットの幅ずれは無視
                    i += cnt
                End While
            Else
                'スケール設定位置から描画
                i = cnt + iLo
                ' With those scaling bits set, the lines are counted from iLo itself, so the first
                ' one is at iLo+cnt.
                While i < iHi
                    grd = pH - (i - iLo) * rng
                    g.DrawLine(gpen, Xoff, Yoff + grd, Xoff + gw, Yoff + grd)         '<--ドットの幅ずれは無視
                    i += cnt
                End While
            End If

            ' The top and bottom frame lines are drawn whatever the step.
            g.DrawLine(gpen, Xoff, Yoff + GRH_MRG, Xoff + gw, Yoff + GRH_MRG)
            g.DrawLine(gpen, Xoff, Yoff + pH, Xoff + gw, Yoff + pH)

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

        gpen.Dispose()

    End Sub

#End Region


    '***************************************
    'カーソルデータ表示
    '***************************************
    Private Sub DispCursolData()
        ' Shows the cursor record's time in GrpCur and fills the cursor grid with the value and
        ' unit of up to 12 tags in the current group.
        Dim ttm As String
        Dim i, j, idx As Integer
        Dim n As Integer = 0

        Try
            'タグデータ表示
            ttm = DateFmtConv(fDispRec(CurPos(CurGrp)).rectime, DateFmt, 0)
            ' The millisecond part is added only for millisecond recording.
            If fLink.reccyc = enumReccyc.Reccyc_msec Then
                ttm = DateFmtAddMsec(ttm, fDispRec(CurPos(CurGrp)).msec)
            End If
            GrpCur.Text = ttm

            ' Tags are read in order n = 0..11 and laid out as 3 rows of 4 columns.
            For i = 0 To 2
                For j = 0 To 3
                    ttm = ""
                    idx = tagdat(CurGrp, n).ch
                    ' A channel number of 0 means the slot is empty; otherwise the number counts
                    ' from 1.
                    If idx <> 0 Then
                        With fLink.ch(idx - 1)
                            ' Range-type channels show both stored values as "low / high"; other
                            ' channels show column 0 only.
                            If .typ = enumChTyp.ChTypRange Then
                                '上下限表
                                ttm = " " & Trim(ChDatCnvDigi(fDispRec(CurPos(CurGrp)).dat(.ridx, 0), .dpt, fLink.ch(idx - 1))) & " / " & _
                                      Trim(ChDatCnvDigi(fDispRec(CurPos(CurGrp)).dat(.ridx, 1), .dpt, fLink.ch(idx - 1)))
                            Else
                                ttm = ChDatCnvDigi(fDispRec(CurPos(CurGrp)).dat(.ridx, 0), .dpt, fLink.ch(idx - 1))
                            End If
                            ttm &= " [" & .unit & "]"
                        End With
                    Else
                        ttm = ""        'タグなし
                    End If
                    ' Each tag's value goes in the third cell of its 3-column block. Example: row
                    ' 1, j = 2 goes to column 8.
                    DgvCur(j * 3 + 2, i).Value = ttm
                    n += 1
                Next j
            Next i

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub

    Public Sub OptionSettingUpdate()

        ' Nothing is refreshed unless flg is 1. Settings are reloaded first so that every redraw
        ' below uses the new colours and options.
        If flg = 1 Then
            ReadXmlSetting()
            PicGraph.BackColor = OPT_BG_CL
            DrawPicGraph()
            DispCursolData()
            ' The page handler is called directly with Nothing arguments so it rebuilds its view.
            ComboPage_SelectedIndexChanged(Nothing, Nothing)
            DispEventData()
            DispCommentData()
        End If
    End Sub

    ''' <summary>
    ''' Moves the cursor to the record of the first icon whose rectangle (edges included) contains
    ''' the click.
    ''' </summary>
    Private Sub PicIcon_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicIcon.MouseClick
        Dim i As Integer

        For i = 0 To icoInf.Length - 1
            If icoInf(i).x <= e.X And e.X <= icoInf(i).x + icoInf(i).w And _
                icoInf(i).y <= e.Y And e.Y <= icoInf(i).y + icoInf(i).h Then
                CurPos(CurGrp) = icoInf(i).idx
                ' The cursor data is updated first, then the graph is redrawn at the new cursor
                ' position.
                DispCursolData()
                DrawPicGraph()
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Shows the tooltip of the icon under the mouse pointer and clears it when no icon is hit.
    ''' </summary>
    Private Sub PicIcon_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicIcon.MouseMove
        Dim i As Integer

        For i = 0 To icoInf.Length - 1
            If icoInf(i).x <= e.X And e.X <= icoInf(i).x + icoInf(i).w And _
                icoInf(i).y <= e.Y And e.Y <= icoInf(i).y + icoInf(i).h Then
                ' The tooltip is set only when its text changes, so it is not reassigned on every
                ' mouse move.
                If ToolTip1.GetToolTip(PicIcon) <> icoInf(i).buf Then
                    ToolTip1.SetToolTip(PicIcon, icoInf(i).buf)
                End If
                Exit For
            End If
        Next i
        ' i equals the array length only when the loop ran to completion without a hit, and also
        ' when there are no icons.
        If i = icoInf.Length Then
            ToolTip1.SetToolTip(PicIcon, "")
        End If
    End Sub

    ''' <summary>
    ''' Starts a mouse action on the graph: a drag in touch mode, or else a selection anchored at
    ''' the clicked record.
    ''' </summary>
    Private Sub PicGraph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicGraph.MouseDown
        Dim g As Integer

        ' In touch mode only the start point and a move cursor are set; the drag is handled
        ' elsewhere.
        If flgTouch Then
            MouseFlg = True
            startX = e.X
            startY = e.Y
            Try
                PicGraph.Cursor = New Cursor(curMove)
            Catch ex As Exception
                MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            End Try
        Else
            MouseFlg = True
            Try
                ' The pixel x is turned into a record index by zoom mode. Mode 0 is one record per
                ' pixel. Mode 3 is e.X*zoomRate records; example: zoomRate 0.25 and x 40 give
                ' StIdx+10. Any other mode is proportional across StIdx..EdIdx.
                If zoomX = 0 Then
                    '縮小
                    g = StIdx + e.X
                ElseIf zoomX = 3 Then
                    '拡大
                    g = CInt(StIdx + e.X / (1 / zoomRate))
                Else
                    g = CInt(StIdx + e.X * ((EdIdx - StIdx) / PicGraph.Width))
                End If
                ' The index is clamped to the valid records 0..RecCnt-1.
                If g < 0 Then
                    g = 0
                ElseIf g > RecCnt - 1 Then
                    g = RecCnt - 1
                End If
            Catch ex As Exception
                MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            End Try

            ' Both ends of the selection start at the same record.
            TouchX1 = g
            TouchX2 = g
            ' The move handler is called at once, so the press takes effect without waiting for
            ' the mouse to move.
            PicGraph_MouseMove(sender, e)
        End If

    End Sub

End Class
