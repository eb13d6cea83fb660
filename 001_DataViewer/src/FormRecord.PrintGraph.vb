' Renders one printable page of the current group's trend graph onto a Graphics surface.
' PrintImageDraw lays out the page from imgPrint's size, the scale columns and whether alarm,
' message or comment labels sit above the graph. It passes the resulting plot rectangle to
' DrawPicGraphForPrint and to the scale and cursor helpers, then writes the header and axis
' captions. DrawPicGraphForPrint plots each active channel over the StIdx..EdIdx window and
' spreads the tag guides with AdjustRectGuide. It stacks event and comment labels with
' CheckRectPos so they avoid one another, and draws the time axis through DrawGraphTimeForPrint.
' Every horizontal position is OFF_X + (record index - StIdx) * K2, where K2 is pixels per record.
Imports System.IO

Partial Public Class FormRecord
    Inherits Form

    '---------------------------------------------------------------------------
    ' マルチタスク対応時に辞書の代わりに必要なオブジェクト 
    '---------------------------------------------------------------------------

    '-----------------------------------------------------------------------
    ' メモリデータ
    '-----------------------------------------------------------------------

    '-----------------------------------------------------------------------
    ' 表示データ
    '-----------------------------------------------------------------------

    '-----------------------------------------------------------------------
    ' リスナーデータ
    '-----------------------------------------------------------------------

#Region "印刷処理"
    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    ''' <param name="g"></param>
    ''' <param name="dx"></param>
    ''' <param name="dy"></param>
    ''' <remarks></remarks>
    Private Sub PrintImageDraw(ByRef g As Graphics, ByVal dx As Integer, ByVal dy As Integer)

        Dim i As Integer
        Dim dx2 As Integer
        Dim page As Integer
        Dim gx As Integer
        Dim gy As Integer
        Dim wx As Integer
        Dim wy As Integer
        Dim prtfont As Font = New Font("ＭＳ ゴシック", 9)
        Dim str As String
        Dim strWork As String
        Dim yh As Integer

        ' グラフ領域の設定
        wx = imgPrint.Width - ScaleCnt * CH_WID - 20                    ' グラフ領域の幅
        ' When gflg is 1, one more CH_WID is taken off the graph width; the same flag later turns
        ' on the tag-number guide text in DrawPicGraphForPrint.
        If fLink.prt.gflg = 1 Then wx = wx - CH_WID
        ' The plot starts to the right of ScaleCnt scale columns plus a 20-pixel margin, the same
        ' 20 passed to DrawPicScaleForPrint as its X.
        gx = ScaleCnt * CH_WID + 20                                     ' グラフ描画開始点(X)
        ' The top 85 pixels stay free for the title, file name and group name, which are drawn at
        ' Y 0, 22 and 42.
        gy = 85

        With fLink.prt
            ' If any label kind is switched on and placed above the graph (pos = 1), the plot
            ' moves down by three text lines of the print font less 12 pixels. That gives
            ' CheckRectPos room to stack those labels upward.
            If (.alm.onoff = 1 And .alm.pos = 1) Or _
               (.msg.onoff = 1 And .msg.pos = 1) Or _
               (.cmt.onoff = 1 And .cmt.pos = 1) Then
                Dim titlefont As Font = New Font("ＭＳ ゴシック", FONT_SZ(.fnt))
                gy += g.MeasureString("X", titlefont).Height * 3 - 12
                titlefont.Dispose()
            End If
        End With

        ' The height leaves fixed room below the plot for the time-axis rows and the cursor band;
        ' e.g. height 800, gy 85 and CH_WID 40 give wy = 800 - 195 = 605.
        wy = imgPrint.Height - (gy + 20 + 20 + CH_WID + 30)             ' グラフ領域の高さ

        ' 対象チャンネルのDescriptionを描画
        g.TranslateTransform(0, gy + wy / 2 + g.MeasureString(fLink.prt.y, prtfont).Width / 2)
        g.RotateTransform(-90)                                          ' 文字列を時計回り方向に-90度回転する
        g.DrawString(fLink.prt.y, prtfont, Brushes.Black, 0, 0)
        ' Resetting removes the rotation before anything else is drawn; the dx, dy translation
        ' then applies to all later drawing on the page.
        g.ResetTransform()
        g.TranslateTransform(dx, dy)

        ' グラフ描画
        DrawPicGraphForPrint(g, gx, gy, wx - 1, wy)
        DrawPicScaleForPrint(g, 20, gy, wy)

        ' gy and wy are reused for the last 72 pixels of the image, the band given to the cursor
        ' drawing.
        gy = imgPrint.Height - 72
        wy = imgPrint.Height - gy

        ' Cursor
        DrawPicCursolForPrint(g, gy, wy, imgPrint.Width)

        ' Title
        g.DrawString(fLink.prt.title, prtfont, Brushes.Black, 0, 0)

        ' Page Index
        If fLink.prt.pflg = 1 Then
            ' The page index "( n/ m )" is right-aligned at the top: yh is the X at which the
            ' string's measured width ends exactly at imgPrint.Width.
            str = String.Format("( {0}/ {1} )", CurrentPage, PrintPageMax)
            yh = CInt(imgPrint.Width - g.MeasureString(str, prtfont).Width)
            g.DrawString(str, prtfont, Brushes.Black, yh, 0)
        End If

        '' Open File Name
        strWork = Path.GetFileName(FilePath)
        ' Only the file name part of FilePath is printed, without its directory.
        g.DrawString(strWork, prtfont, Brushes.Black, 0, 22)

        '' Group Name
        prtfont.Dispose()
        ' The font is replaced rather than restyled, and each earlier font is disposed first.
        prtfont = New Font("ＭＳ ゴシック", 9, FontStyle.Underline)
        g.DrawString(RadioGrp(CurGrp).Text, prtfont, Brushes.Black, 0, 42)

        '' Common 時間軸描画()
        prtfont.Dispose()
        prtfont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        gy = imgPrint.Height - 92
        ' The X caption sits 92 pixels above the bottom, just above the cursor band. Example:
        ' width 1000, wx 800 and a 60-pixel caption give 1000 - 400 - 60 = 540.
        dx2 = imgPrint.Width - wx / 2 - CInt(g.MeasureString(fLink.prt.x, prtfont).Width)
        g.DrawString(fLink.prt.x, prtfont, Brushes.Black, dx2, gy)

        prtfont.Dispose()

    End Sub
#End Region

#Region "グラフ描画処理"
    ''' <summary>
    ''' グラフ描画処理
    ''' </summary>
    ''' <param name="g">グラフィック項目</param>
    ''' <param name="OFF_X">グラフ領域開始座標X</param>
    ''' <param name="OFF_Y">グラフ領域開始座標Y</param>
    ''' <param name="G_WD">グラフ領域の幅</param>
    ''' <param name="G_HI">グラフ領域の高さ</param>
    ''' <remarks></remarks>
    Private Sub DrawPicGraphForPrint(ByRef g As Graphics, ByVal OFF_X As Integer, ByVal OFF_Y As Integer, ByVal G_WD As Integer, ByVal G_HI As Integer)

        Dim i As Integer
        Dim ch As Integer
        Dim st As Integer
        Dim ed As Integer
        Dim dcnt As Integer
        Dim K2 As Single
        Dim X As Single
        Dim Y As Single
        Dim tagno As String
        Dim sclLO As Integer
        Dim sclHI As Integer

        Dim pn As Pen = New Pen(Color.Black)
        Dim bg As SolidBrush = New SolidBrush(OPT_BG_CL)
        Dim aFont As Font = New Font("ＭＳ ゴシック", 9)
        Dim bFont As Font = New Font("ＭＳ ゴシック", 9, FontStyle.Bold)
        Dim prtfont As Font = New Font("ＭＳ ゴシック", FONT_SZ(fLink.prt.fnt))

        ' 横軸の表示モードから表示件数を決定
        If zoomX = 0 Then
            ' dcnt is the number of records that G_WD represents. Mode 0 uses the on-screen
            ' PicGraph width, mode 1 the whole StIdx..EdIdx span and mode 2 the scroll bar's page
            ' size. Mode 3 uses the screen width times zoomRate.
            dcnt = PicGraph.Width
        ElseIf zoomX = 1 Then
            dcnt = EdIdx - StIdx
        ElseIf zoomX = 2 Then
            dcnt = SBarX.LargeChange
        ElseIf zoomX = 3 Then
            dcnt = CInt(Fix(PicGraph.Width * zoomRate))
            ' Mode 3 is capped at RecCnt - 1; e.g. width 600 and zoomRate 2.5 give 1500, which
            ' becomes 999 when RecCnt is 1000.
            dcnt = Math.Min(dcnt, RecCnt - 1)
        End If

        ' グラフ表示幅
        K2 = CSng(G_WD) / dcnt                          ' 拡大率

        ' 表示範囲をリセット
        g.FillRectangle(bg, OFF_X, OFF_Y, G_WD, G_HI)
        ' K2, computed above, is pixels per record: G_WD 800 with dcnt 400 gives 2, so record
        ' StIdx + 10 lands 20 pixels right of OFF_X. The border is one pixel wider than the fill.
        g.DrawRectangle(Pens.Black, OFF_X, OFF_Y, G_WD + 1, G_HI)

        ' Y軸の描画（最初の１本）
        i = 0
        Do
            ' Only the first slot of the current group with sts 1 supplies the horizontal grid,
            ' using that channel's low and high scale values; the loop stops right after it.
            ' Channel numbers in scaledat are 1-based, hence the -1.
            If scaledat(CurGrp, i).sts = 1 Then
                ch = scaledat(CurGrp, i).ch - 1
                sclLO = GetScaleLo(ch)                  ' LOスケール値
                sclHI = GetScaleHi(ch, sclLO)           ' HIスケール値
                DrawGridY(g, ch, sclLO, sclHI, G_HI, G_WD, OFF_X, OFF_Y)
                Exit Do
            End If
            i = i + 1
        Loop While i <= 11

        ' グラフガイドエリアのクリア
        For i = 0 To RectGuide.Length - 1
            ' Clearing every guide rectangle keeps entries from an earlier drawing from being
            ' treated as present, because AdjustRectGuide skips Nothing entries.
            RectGuide(i) = Nothing
        Next

        ' チャンネルの描画
        For i = 0 To 11
            ' Slots with sts 1 or 2 are plotted, while sts 1 alone decides the grid above.
            ' Channels of typ 1 go to the max/min drawer and every other type to the
            ' average/instant drawer. Both drawers get the same window, record count and K2.
            If scaledat(CurGrp, i).sts = 1 Or scaledat(CurGrp, i).sts = 2 Then
                ch = scaledat(CurGrp, i).ch - 1

                If fLink.ch(ch).typ = 1 Then
                    ' ピークデータの描画
                    DrawGraphMaxMin(g, ch, StIdx, EdIdx, dcnt, G_HI, G_WD, K2, fLink.prt.gflg, OFF_X, OFF_Y)
                Else
                    ' 瞬時値データの描画
                    DrawGraphAvgInst(g, ch, StIdx, EdIdx, dcnt, G_HI, G_WD, K2, fLink.prt.gflg, OFF_X, OFF_Y)
                End If
            End If
        Next

        ' With guides on, the guide boxes are first spread vertically within the plot height. They
        ' are bounded by half a text line above the top edge and below the bottom edge, and each
        ' drawn channel's tag number is then written at its box.
        If fLink.prt.gflg = 1 Then
            ' ガイドテキストのY軸座標を修正
            AdjustRectGuide(OFF_Y - g.MeasureString("X", aFont).Height / 2, OFF_Y + G_HI - g.MeasureString("X", aFont).Height / 2)
            For i = 0 To 11
                If scaledat(CurGrp, i).sts = 1 Or scaledat(CurGrp, i).sts = 2 Then
                    ch = scaledat(CurGrp, i).ch - 1
                    ' Tag No.描画
                    g.DrawString(fLink.ch(ch).tagno, aFont, Brushes.Black, RectGuide(ch).X, RectGuide(ch).Y)
                End If
            Next
        End If

        ' White bands painted above and below the plot area cover whatever was drawn outside it,
        ' before the time axis and markers go on top.
        g.FillRectangle(Brushes.White, OFF_X, 0, G_WD, OFF_Y - 1)
        g.FillRectangle(Brushes.White, OFF_X, OFF_Y + G_HI + 1, G_WD, G_HI)

        ' 時間軸の描画
        DrawGraphTimeForPrint(g, StIdx, EdIdx, dcnt, G_HI, G_WD, K2, OFF_X, OFF_Y)

        ' 記録中Alarm
        DrawGraphAlmZone(g, StIdx, EdIdx, dcnt, G_HI, G_WD, K2, OFF_X, OFF_Y - 2)

        ' カーソルライン表示（カーソルポジションが表示中のグループの場合）
        If StIdx <= CurPos(CurGrp) And CurPos(CurGrp) <= EdIdx Then
            ' The cursor line and its downward triangle are drawn only when the group's cursor
            ' record is inside the window. The triangle sits 25 pixels above the plot, above the
            ' 12-pixel event circles.
            pn.Color = COLOR_CP
            X = OFF_X + (CurPos(CurGrp) - StIdx) * K2
            g.DrawLine(pn, X, OFF_Y, X, OFF_Y + G_HI)
            X = X - 6
            Y = OFF_Y - 12 - 12 - 1
            Dim pt(2) As PointF
            pt(0).X = X
            pt(0).Y = Y
            pt(1).X = X + 12
            pt(1).Y = Y
            pt(2).X = X + 6
            pt(2).Y = Y + 12 - 2
            g.FillPolygon(Brushes.Aqua, pt)
            g.DrawPolygon(Pens.Navy, pt)
        End If

        Dim pos As Integer
        Dim temp As String
        Dim pf As RectangleF
        Dim rf As RectangleF
        ' txtlst keeps every label rectangle placed so far on this page, across alarms, messages
        ' and comments, so that CheckRectPos can move each new label off the earlier ones.
        Dim txtlst As ArrayList = New ArrayList

        ' Evt描画
        If dspEvt = True And fEvtRec IsNot Nothing Then
            ' Records with evttyp 0 are alarms, drawn only when dspAlm is also set; every other
            ' evttyp is drawn as an "M" message marker.
            For i = 0 To fEvtRec.Length - 1
                ' 描画データの格納位置
                If fEvtRec(i).evttyp = 0 Then

                    If dspAlm = True Then
                        pos = fEvtRec(i).ridx
                        If StIdx <= pos And pos <= EdIdx Then
                            pn.Color = COLOR_A
                            X = OFF_X + (pos - StIdx) * K2
                            g.DrawLine(pn, X, OFF_Y, X, OFF_Y + G_HI)
                            X = X - 6                  ' 三角形の中央をカーソル位置に設定
                            Y = OFF_Y - 12 - 2
                            g.FillEllipse(Brushes.Red, X, Y, 12, 12)
                            g.DrawString("A", bFont, Brushes.White, X + 1&, Y)
                            If fLink.prt.alm.onoff = 1 Then
                                temp = GetEvtForPrint(0, i)
                                If fLink.prt.alm.pos = 1 Then
                                    ' A label placed above starts one font size plus 4 pixels over
                                    ' the marker circle, and CheckRectPos stacks it upward. A
                                    ' label placed below starts just inside the plot top and
                                    ' stacks downward.
                                    Y = Y - FONT_SZ(fLink.prt.fnt) - 4
                                Else
                                    Y = OFF_Y + 1
                                End If
                                pf = New RectangleF(X + 6, Y, g.MeasureString(temp, prtfont).Width, g.MeasureString(temp, prtfont).Height)
                                rf = CheckRectPos(txtlst, pf, fLink.prt.alm.pos)
                                ' If the placed label would run past the plot's right edge, it is
                                ' right-aligned to that edge, returned to its starting row and
                                ' checked for overlap once more.
                                If rf.X + g.MeasureString(temp, prtfont).Width > OFF_X + G_WD Then
                                    rf.X = OFF_X + G_WD - g.MeasureString(temp, prtfont).Width
                                    rf.Y = Y
                                    rf = CheckRectPos(txtlst, rf, fLink.prt.alm.pos)
                                End If
                                txtlst.Add(rf)
                                g.DrawString(temp, prtfont, Brushes.Black, rf.X, rf.Y)
                            End If

                        End If
                    End If

                ElseIf dspEvt = True Then
                    pos = fEvtRec(i).ridx
                    If StIdx <= pos And pos <= EdIdx Then
                        pn.Color = COLOR_M
                        X = OFF_X + (pos - StIdx) * K2
                        g.DrawLine(pn, X, OFF_Y, X, OFF_Y + G_HI)
                        X = X - 6                  ' 三角形の中央をカーソル位置に設定
                        Y = OFF_Y - 12 - 2
                        g.FillEllipse(Brushes.Green, X, Y, 12, 12)
                        g.DrawString("M", bFont, Brushes.White, X + 1&, Y)
                        If fLink.prt.msg.onoff = 1 Then
                            ' The record's own evttyp is passed, so types 1 and 2 take their text
                            ' from different sources in GetEvtForPrint.
                            temp = GetEvtForPrint(fEvtRec(i).evttyp, i)
                            If fLink.prt.msg.pos = 1 Then
                                Y = Y - FONT_SZ(fLink.prt.fnt) - 4
                            Else
                                Y = OFF_Y + 1
                            End If
                            pf = New RectangleF(X + 6, Y, g.MeasureString(temp, prtfont).Width, g.MeasureString(temp, prtfont).Height)
                            rf = CheckRectPos(txtlst, pf, fLink.prt.msg.pos)
                            If rf.X + g.MeasureString(temp, prtfont).Width > OFF_X + G_WD Then
                                rf.X = OFF_X + G_WD - g.MeasureString(temp, prtfont).Width
                                rf.Y = Y
                                rf = CheckRectPos(txtlst, rf, fLink.prt.msg.pos)
                            End If
                            txtlst.Add(rf)
                            g.DrawString(temp, prtfont, Brushes.Black, rf.X, rf.Y)
                        End If
                    End If
                End If
            Next
        End If

        ' Cmt描画
        If dspCmt = True And fDispCmt IsNot Nothing Then
            ' Only comments with flg 1 are drawn. Unlike alarms and messages, a comment pushed
            ' left to fit the right edge keeps the Y found by CheckRectPos and is not checked
            ' again.
            pn.Color = COLOR_C
            For i = 0 To fDispCmt.Length - 1
                If fDispCmt(i).flg = 1 Then
                    pos = fDispCmt(i).ridx
                    If StIdx <= pos And pos <= EdIdx Then
                        X = OFF_X + (pos - StIdx) * K2
                        g.DrawLine(pn, X, OFF_Y, X, OFF_Y + G_HI)
                        X = X - 6
                        Y = OFF_Y - 12 - 2
                        g.FillEllipse(Brushes.Gold, X, Y, 12, 12)
                        g.DrawString("C", bFont, Brushes.White, X + 1&, Y)
                        If fLink.prt.cmt.onoff = 1 Then
                            temp = GetCmtForPrint(i)
                            If fLink.prt.cmt.pos = 1 Then
                                Y = Y - FONT_SZ(fLink.prt.fnt) - 4
                            Else
                                Y = OFF_Y + 1
                            End If
                            pf = New RectangleF(X + 6, Y, g.MeasureString(temp, prtfont).Width, g.MeasureString(temp, prtfont).Height)
                            rf = CheckRectPos(txtlst, pf, fLink.prt.cmt.pos)
                            If rf.X + g.MeasureString(temp, prtfont).Width > OFF_X + G_WD Then
                                rf.X = OFF_X + G_WD - g.MeasureString(temp, prtfont).Width
                            End If
                            txtlst.Add(rf)
                            g.DrawString(temp, prtfont, Brushes.Black, rf.X, rf.Y)
                        End If
                    End If
                End If
            Next
        End If

        pn.Dispose()
        bg.Dispose()
        aFont.Dispose()
        bFont.Dispose()
        prtfont.Dispose()

    End Sub
#End Region

    ''' <summary>
    ''' イベント及びコメント情報を取得
    ''' </summary>
    ''' <param name="typ">データイベント</param>
    ''' <param name="idx">データントデックス</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetEvtForPrint(ByVal typ As Integer, ByVal idx As Integer) As String
        Dim str As String = ""                          ' 返り値
        Dim strMsg As String = ""                       ' メッセージ文字列
        Dim strSts As String = ""                       ' ステータス
        Dim strTime As String = ""                      ' 時刻文字列
        Dim dataNo As Integer

        Try
            With fEvtRec(idx)
                ' Each result starts with the record time in FMT_TIME. Alarms add GeneralTbl(0),
                ' the event number and the status text. Types 1 and 2 take their message from
                ' GetMsgStr or from the "evtmsg" entry for gCulture, and any other type yields an
                ' empty string.
                strTime = Format(ConvToDate(.rectime), FMT_TIME)
                dataNo = .evtno
                If typ = 0 Then
                    ' Alarm
                    strSts = GetAlmStr(.evtsts)
                    str = strTime & " " & GeneralTbl(0) & dataNo & " " & strSts
                ElseIf typ = 1 Then
                    ' Event + System Alarm
                    strMsg = GetMsgStr(dataNo)
                    str = strTime & " " & strMsg
                ElseIf typ = 2 Then
                    ' Operation Event
                    strMsg = GetXmlMsg(gCulture, "evtmsg", dataNo)
                    str = strTime & " " & strMsg
                End If
            End With
        Catch ex As Exception
            ' Any exception, for example an index outside fEvtRec, turns into the text "ERROR"
            ' instead of stopping the print.
            str = "ERROR"
        End Try
        Return str
    End Function

    ''' <summary>
    ''' イベント及びコメント情報を取得
    ''' </summary>
    ''' <param name="idx">データントデックス</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCmtForPrint(ByVal idx As Integer) As String
        Dim str As String = ""                          ' 返り値

        Try
            With fDispCmt(idx)
                str = Format(.rectime, FMT_TIME)
                ' Milliseconds are appended only when reccyc is 1, the same rule the time axis
                ' uses.
                If fLink.reccyc = 1 Then
                    str = DateFmtAddMsec(str, .msec)
                End If
                str = str & " " & .dat
            End With
        Catch ex As Exception
            str = "ERROR"
        End Try

        Return str

    End Function

    ''' <summary>
    ''' Returns rect moved vertically by its own height until it meets no rectangle in alst: upward
    ''' for pos 1, downward otherwise. Upward checks 3 positions and downward 15. If all clash, the
    ''' position one step past the last check is returned; e.g. Y 50, height 12, pos 1 checks 50, 38
    ''' and 26, then returns 14.
    ''' </summary>
    Private Function CheckRectPos(ByVal alst As ArrayList, ByVal rect As RectangleF, ByVal pos As Integer) As RectangleF
        Dim i As Integer
        Dim j As Integer
        Dim r As RectangleF = rect
        Dim flg As Boolean
        Dim varValue As Object

        If pos = 1 Then
            j = 2
        Else
            j = 14
        End If

        Try
            For i = 0 To j
                ' flg ends True only if some earlier rectangle intersects r; an empty list leaves
                ' it False, so the first position is accepted.
                For Each varValue In alst
                    If r.IntersectsWith(CType(varValue, RectangleF)) Then
                        flg = True
                        Exit For
                    End If
                    flg = False
                Next
                If flg = False Then
                    Exit For
                End If
                If pos = 1 Then
                    r.Y = r.Y - rect.Height
                Else
                    r.Y = r.Y + rect.Height
                End If
            Next

        Catch ex As Exception
            ' On any error the rectangle is returned unshifted.
            r = rect
        End Try

        Return r

    End Function

#Region "Y軸方向にずれた場合、座標を計算（２つ）"
    ''' <summary>
    ''' ガイドの座標を調節します
    ''' </summary>
    ''' <param name="TopY"></param>
    ''' <param name="BtmY"></param>
    ''' <remarks></remarks>
    Private Sub AdjustRectGuide(ByVal TopY As Single, ByVal BtmY As Single)
        ' Each pass finds the pair of guide boxes with the largest overlap height and separates
        ' them by that amount. Passes repeat until nothing overlaps or 101 passes have run.
        Dim i As Integer
        Dim j As Integer
        Dim loop_cnt As Integer = 0
        Dim intHeight As Single
        Dim gpt1 As Integer
        Dim gpt2 As Integer
        Dim RectTmp As RectangleF
        ' nFlg marks boxes already moved, indexed like RectGuide; its 48 entries cover indices 0
        ' to 47.
        Dim nFlg(47) As Integer

        Do     ' 重なっている際のループ
            intHeight = 0
            gpt1 = -1
            gpt2 = -1
            ' Every ordered pair is compared, so each overlap is seen twice; only the largest
            ' overlap height and its pair survive the scan.
            For i = 0 To RectGuide.Length - 1
                If RectGuide(i) <> Nothing Then
                    For j = 0 To RectGuide.Length - 1
                        ' 重なった中の高さが大きい場所があれば保存(両方が一度も動かしていないならば)
                        If i <> j And RectGuide(j) <> Nothing Then
                            If RectGuide(i).IntersectsWith(RectGuide(j)) Then
                                RectTmp = RectangleF.Intersect(RectGuide(j), RectGuide(i))
                                If RectTmp.Height > intHeight Then
                                    intHeight = RectTmp.Height
                                    gpt1 = i
                                    gpt2 = j
                                End If
                            End If
                        End If
                    Next j
                End If
            Next i
            If intHeight = 0 Then   'すべての重なりが解消された場合、ループを抜ける
                Exit Do
            End If
            ' When neither box has moved, the upper box (smaller Y) goes up and the lower one down
            ' by half the overlap. Any part pushed past TopY or BtmY is shifted onto the other
            ' box. E.g. Y 100 and 105 with overlap 10 become 95 and 110.
            If nFlg(gpt1) = 0 And nFlg(gpt2) = 0 Then  ' 両方とも動かしたことがない場合
                If RectGuide(gpt1).Y > RectGuide(gpt2).Y Then
                    i = gpt1    'そのものずらし量が多いか？
                    gpt1 = gpt2
                    gpt2 = i
                End If
                RectGuide(gpt1).Y -= intHeight / 2
                RectGuide(gpt2).Y += intHeight / 2

                If RectGuide(gpt1).Y < TopY Then
                    RectGuide(gpt2).Y += (TopY - RectGuide(gpt1).Y)
                    RectGuide(gpt1).Y = TopY
                ElseIf RectGuide(gpt2).Y > BtmY Then
                    RectGuide(gpt1).Y += (RectGuide(gpt2).Y - BtmY)
                    RectGuide(gpt2).Y = BtmY
                End If
            ElseIf nFlg(gpt1) = 1 And nFlg(gpt2) = 0 Then
                If RectGuide(gpt1).Y > RectGuide(gpt2).Y Then
                    RectGuide(gpt2).Y -= intHeight
                Else
                    RectGuide(gpt2).Y += intHeight
                End If
            ElseIf nFlg(gpt1) = 0 And nFlg(gpt2) = 1 Then
                If RectGuide(gpt2).Y > RectGuide(gpt1).Y Then
                    RectGuide(gpt1).Y -= intHeight
                Else
                    RectGuide(gpt1).Y += intHeight
                End If
            End If
            ' Both boxes of the chosen pair count as moved after every pass.
            nFlg(gpt1) = 1
            nFlg(gpt2) = 1

            loop_cnt += 1
        Loop While loop_cnt <= 100

    End Sub
#End Region

#Region "Printing Time"

    Private Sub DrawGraphTimeForPrint(ByVal g As Graphics, ByVal st As Integer, ByVal ed As Integer, ByVal dcnt As Integer, ByVal gh As Integer, ByVal gw As Integer, ByVal K2 As Single, Optional ByVal Xoff As Integer = 0, Optional ByVal Yoff As Integer = 0)

        Dim i As Integer
        Dim j As Integer
        Dim x As Single
        Dim xoff1 As Integer
        Dim yoff1 As Integer
        Dim yoff2 As Integer
        Dim pn As Pen = New Pen(OPT_GRID_CL)
        Dim txtFont As Font = New Font("ＭＳ ゴシック", 9)
        Dim dt1 As Date
        Dim dt2 As Date
        Dim dt3 As Date
        Dim dt4 As Date
        Dim cnt As Single
        Dim size As SizeF
        Dim dcx As Integer
        Dim dcw As Integer
        Dim gx As Integer
        Dim spn As Long
        Dim str As String
        Dim cnt2 As Integer

        ' The axis spans the display records at the window's first and last index; dt1..dt2 is
        ' mapped onto the axis length typ.
        dt1 = fDispRec(st).rectime
        dt2 = fDispRec(ed).rectime

        ' Two label rows sit under the plot: the time 2 pixels below it and the date 16 pixels
        ' below it, the latter passed through AutoScaleCalHeight.
        yoff1 = 2 + Yoff + gh
        yoff2 = 16 + Yoff + gh

        ' 時刻の日付部分までの長さを求める
        If fLink.reccyc = 1 Then
            ' dcx, the width of a sample label, serves as the spacing unit for all labels; the
            ' millisecond pattern is used when reccyc is 1.
            size = g.MeasureString("XX:XX:XX.XXX", txtFont)
            dcx = size.Width
        Else
            size = g.MeasureString("XXXX/XX/XX", txtFont)
            dcx = size.Width
        End If

        ' グラフの先頭に時間軸を描画（グラフ幅が狭く、ドット間隔より表示件数の方が多い場合）
        Dim typ As Integer
        If zoomX = 0 Then
            ' typ is the axis length in pixels. In modes 0, 2 and 3 the window can hold fewer
            ' records than dcnt, so the data ends at (ed - st + 1) * K2 and a grid line marks that
            ' point. E.g. 300 records at K2 2 end at 600 of 800. Otherwise the full gw is used.
            If dcnt > ed - st + 1 Then
                typ = (ed - st + 1) * K2
                ' X軸の描画
                g.DrawLine(pn, Xoff + typ, Yoff, Xoff + typ, Yoff + gh)
            Else
                typ = gw
            End If
        ElseIf zoomX = 3 Then
            If dcnt > ed - st + 1 Then
                typ = (ed - st + 1) * K2
                ' X軸の描画
                g.DrawLine(pn, Xoff + typ, Yoff, Xoff + typ, Yoff + gh)
            Else
                typ = gw
            End If
        ElseIf zoomX = 2 Then
            If (dcnt > ed - st + 1) Then
                typ = (ed - st + 1) * K2
                ' X軸の描画
                g.DrawLine(pn, Xoff + typ, Yoff, Xoff + typ, Yoff + gh)
            Else
                typ = gw
            End If
        Else
            typ = gw
        End If

        With g
            ' 始点の時刻を表示
            str = Format(dt1, FMT_TIME)
            If fLink.reccyc = 1 Then
                str = DateFmtAddMsec(str, fDispRec(st).msec)
            End If
            .DrawString(str, txtFont, Brushes.Black, Xoff, yoff1)
            .DrawString(DateFmtConv(dt1, DateFmt, 1), txtFont, Brushes.Black, Xoff, AutoScaleCalHeight(yoff2, staticASFactor))

            ' 終点の時間を描画
            If typ > dcx And typ >= gw - dcx Then
                str = Format(dt2, FMT_TIME)
                If fLink.reccyc = 1 Then
                    str = DateFmtAddMsec(str, fDispRec(ed).msec)
                End If
                .DrawString(str, txtFont, Brushes.Black, Xoff + gw - CInt(g.MeasureString(str, txtFont).Width), yoff1)

                str = DateFmtConv(dt2, DateFmt, 1)
                .DrawString(str, txtFont, Brushes.Black, Xoff + gw - CInt(g.MeasureString(str, txtFont).Width), AutoScaleCalHeight(yoff2, staticASFactor))
            ElseIf typ > dcx And typ < gw - dcx Then
                str = Format(dt2, FMT_TIME)
                If fLink.reccyc = 1 Then
                    str = DateFmtAddMsec(str, fDispRec(ed).msec)
                End If
                .DrawString(str, txtFont, Brushes.Black, Xoff + typ, yoff1)

                str = DateFmtConv(dt2, DateFmt, 1)
                .DrawString(str, txtFont, Brushes.Black, Xoff + typ, AutoScaleCalHeight(yoff2, staticASFactor))
            End If
        End With

        ' 初期座標から空いている幅に描画可能な時間軸の数を求める
        dcw = typ \ (dcx + 100)
        ' dcw is how many labels of width dcx plus 100 pixels fit on the axis; e.g. typ 800 and
        ' dcx 70 give 4, and with none fitting no intermediate ticks are drawn.
        If dcw > 0 Then
            ' 時系列グラフの時間軸の描画（開始位置・終了位置を基準に）
            For i = 0 To dInterval.Length - 1
                ' Intervals in dInterval are tried in order. The first whose span divided by dcw
                ' is at least 1 sets the tick step spn in that unit, and once its ticks reach typ
                ' the whole search ends. Minute and second steps first pass through
                ' TimeSpanChange.
                spn = DateDiff(dInterval(i), dt1, dt2)
                spn = spn \ dcw
                If spn > 0 Then
                    ' 始点から間隔分の時間を求める
                    j = 0
                    ' Ticks are counted forward from the base time that GetBaseTime gives for dt1,
                    ' at j * spn units each.
                    dt3 = GetBaseTime(dInterval(i), dt1)
                    If dInterval(i) = DateInterval.Minute Then
                        spn = TimeSpanChange(spn)
                    ElseIf dInterval(i) = DateInterval.Second Then
                        spn = TimeSpanChange(spn)
                    End If
                    Do
                        j = j + 1
                        dt4 = DateAdd(dInterval(i), j * spn, dt3)
                        ' cnt is the tick's offset from dt1 in seconds, as a fraction of the whole
                        ' span, scaled to typ. E.g. 30 s into a 120 s span with typ 800 gives 200.
                        ' Ticks at or before dt1 are skipped.
                        cnt = DateDiff(DateInterval.Second, dt1, dt4) / DateDiff(DateInterval.Second, dt1, dt2)
                        cnt = cnt * typ
                        If cnt > 0 Then
                            If cnt >= typ Then
                                Exit For
                            Else
                                ' X軸の描画
                                g.DrawLine(pn, Xoff + cnt, Yoff, Xoff + cnt, Yoff + gh)
                                ' The label is moved left by half its width to centre it on the
                                ' grid line. It is drawn only if it stays dcx + 50 pixels clear of
                                ' both end labels.
                                cnt = cnt - dcx / 2

                                If dcx + 50 < cnt And cnt + dcx < typ - (dcx + 50) Then
                                    ' 始点の時間を表示
                                    str = Format(dt4, FMT_TIME)
                                    If fLink.reccyc = 1 Then
                                        ' Intermediate tick labels always show zero milliseconds,
                                        ' since each tick time is a whole step from the base time.
                                        str = DateFmtAddMsec(str, 0)
                                    End If
                                    g.DrawString(str, txtFont, Brushes.Black, Xoff + cnt, yoff1)
                                    g.DrawString(DateFmtConv(dt4, DateFmt, 1), txtFont, Brushes.Black, Xoff + cnt, AutoScaleCalHeight(yoff2, staticASFactor))
                                End If
                            End If
                        End If
                    Loop
                End If
            Next
        End If

        pn.Dispose()
        txtFont.Dispose()

    End Sub
#End Region

End Class
