' Partial WinForms form that plots recorded channel data as a trend graph, with a strip of
' vertical scale axes, a time strip, an icon strip of event and comment markers, and a paged grid
' of record values. Selecting a group sets CurGrp, and the 12 slots of scaledat for that group
' decide which channels get an axis (sts 1) or are only plotted (sts 1 or 2). SetScaleObject must
' run before DrawPicScale, because it sets ScaleCnt and the scale panel width that the axis
' positions depend on. DrawPicGraph works out the visible record range (StIdx to EdIdx) from the
' zoom mode and the horizontal scroll bar. It then draws everything in that range and rebuilds
' icoInf with the marker bounds and tooltip text. Layout methods move the event panel between
' split containers and keep its visibility in step with the InstVisible and EvtVisible flags.
Partial Public Class FormRecord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes the group radio buttons act as one exclusive set: the sender is checked and
    ''' highlighted, the others are cleared, and its array index becomes CurGrp for all later
    ''' drawing.
    ''' </summary>
    Private Sub RadioGrp_CheckedChanged(sender As Object, e As System.EventArgs)
        Dim i, j As Integer

        For i = 0 To RadioGrp.Length - 1
            With RadioGrp(i)
                If .Equals(sender) Then
                    .Checked = True
                    .BackColor = Color.Orange
                    CurGrp = i
                Else
                    .Checked = False
                    .BackColor = SystemColors.Control
                End If
            End With
        Next

        ' The scale buttons and ScaleCnt are rebuilt first, because DrawPicScale and DrawPicGraph
        ' read them for the new group.
        Call SetScaleObject()

        Me.Refresh()

        Call DrawPicScale()
        Call DrawPicGraph()
        Call dgvCurRowAdd()

        Call DispCursolData()

        ' Shows a channel's grid columns only if one of the group's 12 tagdat slots refers to it;
        ' tagdat channel numbers are 1-based, hence the i + 1.
        For i = 0 To fLink.ch.Length - 1
            With fLink.ch(i)
                If .typ <> 0 Then
                    Dim flg As Boolean = False
                    For j = 0 To 11
                        If tagdat(CurGrp, j).ch = i + 1 Then
                            flg = True
                        End If
                    Next
                    ' Column 0 holds the time, and channel ridx owns columns ridx*2+1 and
                    ' ridx*2+2, for example ridx 3 uses columns 7 and 8; the second column exists
                    ' only for typ 1 channels, which carry two values.
                    DgvInst.Columns(.ridx * 2 + 1).Visible = flg
                    If .typ = 1 Then
                        DgvInst.Columns(.ridx * 2 + 2).Visible = flg
                    End If
                End If
            End With
        Next
    End Sub

    'スケールボタン押下処理
    Private Sub BtnSclCH_Click(sender As Object, e As System.EventArgs)

        ' Rebuilds the group's scaledat order from tagdat so that the clicked channel comes first;
        ' the earlier scaledat order is discarded, not rotated.
        Dim i, j, endidx, stidx As Integer

        For i = 0 To BtnSclCH.Length - 1
            If BtnSclCH(i).Equals(sender) Then
                stidx = 0
                ' The Tag was set by SetScaleObject, and this code treats Tag minus one as the
                ' tagdat slot. For example, Tag 3 gives endidx 2, and scaledat becomes tagdat
                ' slots 2, 0, 1, 3 to 11.
                endidx = Val(BtnSclCH(i).Tag) - 1
                scaledat(CurGrp, stidx) = tagdat(CurGrp, endidx)
                stidx += 1
                For j = 0 To 11
                    If j <> endidx Then
                        scaledat(CurGrp, stidx) = tagdat(CurGrp, j)
                        stidx += 1
                    End If
                Next

                ' The first scaledat entry gets the rightmost axis and also supplies the Y grid in
                ' DrawPicGraph, so the clicked channel now sets the grid lines.
                Call SetScaleObject()

                Call DrawPicScale()
                Call DrawPicGraph()
                ' Only one button can match the sender, so the search stops here.
                Exit Sub
            End If
        Next

    End Sub

    'スケール部のBOX設定
    Private Sub SetScaleObject()


        Dim ch As Integer
        Dim tblidx As Integer

        'スケール数セット
        ScaleCnt = 0
        ' All 12 buttons are hidden first, so buttons left over from a group with more axes do not
        ' stay on screen.
        For ch = 0 To 11
            If scaledat(CurGrp, ch).sts = 1 Then ScaleCnt += 1
            BtnSclCH(ch).Visible = False
        Next

        Try
            tblidx = 0
            ' Active slots are packed onto buttons 0, 1, 2 and so on in scaledat order. The button
            ' for slot ch comes from BtnSclCH(tblidx), not BtnSclCH(ch), so BtnSclCH must hold at
            ' least 12 buttons.
            For ch = 0 To 11
                If scaledat(CurGrp, ch).sts = 1 Then
                    ' scaledat channel numbers are 1-based; Idx is the 0-based index into
                    ' fLink.ch.
                    Dim Idx As Integer = scaledat(CurGrp, ch).ch - 1
                    With BtnSclCH(tblidx)
                        .Tag = scaledat(CurGrp, ch).idx         'タグにDBレコードインデックス番号をセット
                        .Text = GeneralTbl(0) & (Idx + 1).ToString("00")
                        .ForeColor = fLink.ch(Idx).textcl
                        .BackColor = fLink.ch(Idx).cl
                        ToolTip1.SetToolTip(BtnSclCH(tblidx), fLink.ch(Idx).tagno)
                        ' Buttons are placed from right to left. With ScaleCnt 3, button 0 sits at
                        ' 2*CH_WID (next to the graph) and button 2 at 0, which matches the axis
                        ' order in DrawPicScale.
                        .Left = AutoScaleCalWidth(CH_WID * (ScaleCnt - tblidx - 1), staticASFactor)
                        .Visible = True
                    End With
                    tblidx += 1
                End If
            Next

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

        ' The panel is sized to exactly one CH_WID column per axis, so it shrinks to zero width
        ' when no slot has sts 1; ContainerResize then adjusts the neighbouring layout.
        PnlScale.Width = AutoScaleCalWidth(CH_WID * ScaleCnt, staticASFactor)
        Call ContainerResize()
    End Sub

    'データインスタンスデータグリッドへディスプレイ
    Private Sub ComboPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPage.SelectedIndexChanged
        ' Each page starts INST_MAX records further on. For example, page 2 starts at record
        ' 2*INST_MAX, and grid row 5 shows record 2*INST_MAX+5.
        Dim stidx As Integer = INST_MAX * ComboPage.SelectedIndex
        Dim mline As Integer

        Dim i, j As Integer
        Dim str As String
        'DgvInstに反映する
        DgvInst.SuspendLayout()
        Try
            ' The grid is treated as having exactly 1000 rows, indices 0 to 999; rows are reused,
            ' not added or removed.
            For i = 0 To 999
                With DgvInst
                    mline = stidx + i
                    If mline < RecCnt Then
                        str = DateFmtConv(fDispRec(mline).rectime, DateFmt, 0)
                        ' When reccyc is 1 the records carry a millisecond part, which is appended
                        ' to the formatted time.
                        If fLink.reccyc = 1 Then
                            str = DateFmtAddMsec(str, fDispRec(mline).msec)
                        End If
                        DgvInst(0, i).Value = str
                        For j = 0 To fLink.ch.Length - 1
                            With fLink.ch(j)
                                If .typ <> 0 Then
                                    DgvInst(.ridx * 2 + 1, i).Value = ChDatCnvDigi(fDispRec(mline).dat(.ridx, 0), .dpt, fLink.ch(j))
                                    If .typ = 1 Then
                                        DgvInst(.ridx * 2 + 2, i).Value = ChDatCnvDigi(fDispRec(mline).dat(.ridx, 1), .dpt, fLink.ch(j))
                                    End If
                                End If
                            End With
                        Next
                        .Rows(i).Visible = True
                    Else
                        ' At the first row past RecCnt, every remaining row is hidden and filling
                        ' stops, so a short last page shows no stale values from an earlier page.
                        For j = i To 999
                            .Rows(j).Visible = False
                        Next
                        Exit For
                    End If
                End With
            Next
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
        DgvInst.ResumeLayout()

    End Sub

    'レイアウト変更
    Public Sub PanelLayoutChange(no As Integer)
        ' Applies one of five fixed arrangements. Layouts 1, 3, 4 and 5 put the event panel
        ' SplitEvt in SplitContainer2.Panel2 and vary the orientations; layout 2 moves it to
        ' SplitContainer4.Panel2 beside the rest.
        Try
            LayoutNo = no
            Select Case LayoutNo
                Case 1
                    SplitContainer4.Panel2Collapsed = True
                    SplitContainer1.Panel2Collapsed = False
                    ' Adding the control to another container's Controls collection removes it
                    ' from its current parent, so this call moves SplitEvt rather than copying it.
                    SplitContainer2.Panel2.Controls.Add(SplitEvt)
                    SplitContainer2.Panel1Collapsed = Not (InstVisible)
                    SplitContainer2.Panel2Collapsed = Not (EvtVisible)
                    SplitContainer1.Orientation = Windows.Forms.Orientation.Horizontal
                    SplitContainer2.Orientation = Windows.Forms.Orientation.Horizontal
                    ' Splitter positions are fractions of the current form size. For example, a
                    ' form 800 pixels high in layout 1 gets distances of 400 and 200.
                    SplitContainer1.SplitterDistance = CInt(Me.Height / 2)
                    SplitContainer2.SplitterDistance = CInt(Me.Height / 4)
                Case 2
                    SplitContainer2.Panel2Collapsed = True
                    SplitContainer4.Panel2.Controls.Add(SplitEvt)
                    SplitContainer2.Panel1Collapsed = Not (InstVisible)
                    SplitContainer1.Panel2Collapsed = Not (InstVisible)
                    SplitContainer4.Panel2Collapsed = Not (EvtVisible)
                    SplitContainer4.Orientation = Windows.Forms.Orientation.Vertical
                    SplitContainer1.Orientation = Windows.Forms.Orientation.Horizontal
                    SplitContainer1.SplitterDistance = CInt(Me.Height * 2 / 3)
                    SplitContainer4.SplitterDistance = CInt(Me.Width / 2)
                Case 3
                    SplitContainer4.Panel2Collapsed = True
                    SplitContainer1.Panel2Collapsed = False
                    SplitContainer2.Panel2.Controls.Add(SplitEvt)
                    SplitContainer2.Panel1Collapsed = Not (InstVisible)
                    SplitContainer2.Panel2Collapsed = Not (EvtVisible)
                    SplitContainer1.Orientation = Windows.Forms.Orientation.Vertical
                    SplitContainer2.Orientation = Windows.Forms.Orientation.Vertical
                    SplitContainer1.SplitterDistance = CInt(Me.Width / 2)
                    SplitContainer2.SplitterDistance = CInt(Me.Width / 4)
                Case 4
                    SplitContainer4.Panel2Collapsed = True
                    SplitContainer1.Panel2Collapsed = False
                    SplitContainer2.Panel2.Controls.Add(SplitEvt)
                    SplitContainer2.Panel1Collapsed = Not (InstVisible)
                    SplitContainer2.Panel2Collapsed = Not (EvtVisible)
                    SplitContainer1.Orientation = Windows.Forms.Orientation.Horizontal
                    SplitContainer2.Orientation = Windows.Forms.Orientation.Vertical
                    SplitContainer1.SplitterDistance = CInt(Me.Height * 2 / 3)
                    SplitContainer2.SplitterDistance = CInt(Me.Width / 2)
                Case 5
                    SplitContainer4.Panel2Collapsed = True
                    SplitContainer1.Panel2Collapsed = False
                    SplitContainer2.Panel2.Controls.Add(SplitEvt)
                    SplitContainer2.Panel1Collapsed = Not (InstVisible)
                    SplitContainer2.Panel2Collapsed = Not (EvtVisible)
                    SplitContainer1.Orientation = Windows.Forms.Orientation.Vertical
                    SplitContainer2.Orientation = Windows.Forms.Orientation.Horizontal
                    SplitContainer1.SplitterDistance = CInt(Me.Width * 2 / 3)
                    SplitContainer2.SplitterDistance = CInt(Me.Height / 2)
            End Select
            ' When both the record grid and the event panel are hidden, the outer second panels
            ' are collapsed and the method returns before the refresh.
            If InstVisible = False And EvtVisible = False Then
                SplitContainer4.Panel2Collapsed = True
                SplitContainer1.Panel2Collapsed = True
                Exit Sub
            End If

            Me.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Closing a panel only clears its visibility flag through the same routine the menu uses; the
    ''' panel is not removed.
    ''' </summary>
    Private Sub BtnCloseInst_Click(sender As System.Object, e As System.EventArgs) Handles BtnCloseInst.Click
        Call SplitInst_VisibleChanged(False)
    End Sub

    Private Sub BtnCloseEvt_Click(sender As System.Object, e As System.EventArgs) Handles BtnCloseEvt.Click
        Call SplitEvt_VisibleChanged(False)
    End Sub

    ''' <summary>
    ''' Stores the record grid flag and applies it for the current LayoutNo. For a LayoutNo outside
    ''' 1 to 5 only the flag is kept, and it takes effect at the next PanelLayoutChange.
    ''' </summary>
    Public Sub SplitInst_VisibleChanged(ByVal bval As Boolean)
        InstVisible = bval
        Select Case LayoutNo
            Case 1, 3, 4, 5
                If InstVisible = False And EvtVisible = False Then
                    SplitContainer1.Panel2Collapsed = True
                    Exit Sub
                ElseIf InstVisible = True Or EvtVisible = True Then
                    SplitContainer1.Panel2Collapsed = False
                    SplitContainer2.Panel1Collapsed = Not (InstVisible)
                    SplitContainer2.Panel2Collapsed = Not (EvtVisible)
                    Exit Sub
                End If
            Case 2
                ' In layout 2 the record grid alone fills SplitContainer1.Panel2, because the
                ' event panel lives in SplitContainer4 there.
                SplitContainer1.Panel2Collapsed = Not (InstVisible)
                Exit Sub

        End Select
    End Sub

    ''' <summary>
    ''' Mirror of SplitInst_VisibleChanged for the event panel; in layout 2 only SplitContainer4's
    ''' second panel is toggled.
    ''' </summary>
    Public Sub SplitEvt_VisibleChanged(ByVal bval As Boolean)
        EvtVisible = bval
        Select Case LayoutNo

            Case 1, 3, 4, 5
                If InstVisible = False And EvtVisible = False Then
                    SplitContainer1.Panel2Collapsed = True
                    Exit Sub
                ElseIf InstVisible = True Or EvtVisible = True Then
                    SplitContainer1.Panel2Collapsed = False
                    SplitContainer2.Panel1Collapsed = Not (InstVisible)
                    SplitContainer2.Panel2Collapsed = Not (EvtVisible)
                    Exit Sub
                End If
            Case 2
                SplitContainer4.Panel2Collapsed = Not (EvtVisible)
        End Select
    End Sub

    ''' <summary>
    ''' Scrolling redraws the scale strip and the graph together, so the axes and traces stay
    ''' aligned.
    ''' </summary>
    Private Sub SBarX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SBarX.ValueChanged
        Call DrawPicScale()
        Call DrawPicGraph()
    End Sub

    Private Sub SBarY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SBarY.ValueChanged
        Call DrawPicScale()
        Call DrawPicGraph()
    End Sub

    'ズーム処理
    'Xはデータ幅、Yは描画の高さ幅を指定する
    '引数が-1の場合は倍率のみ変更。
    Public Sub ChangeZoom(Optional ByVal xno As Integer = -1)
        ' Modes 0, 1 and 3 set the horizontal mode zoomX and leave touch selection off. Mode 2
        ' leaves zoomX unchanged; it clears the touch range, turns on selection (ZoomSel 1) and
        ' unchecks the main form's hand button.
        Select Case xno
            Case 0  'データとグラフエリアを等幅にする
                zoomX = xno
                ZoomSel = 0
            Case 1  '全データをグラフエリアに収める
                zoomX = xno
                ZoomSel = 0
            Case 2  'タッチモード(ドラッグ＆ドロップによる一部選択データに合わせる)
                TouchX1 = 0
                TouchX2 = 0
                ZoomSel = 1
                flgTouch = False
                FormMain.TsbDispHand.Checked = flgTouch
            Case 3  'randで指定された倍率
                zoomX = xno
                ZoomSel = 0
        End Select

        ' With no argument, only the vertical scroll range is updated from zoomY. Exact Single
        ' matches pick 18, 15, GRH_MRG or 5 as the maximum; any other zoomY gives 0, which leaves
        ' nothing to scroll.
        If xno = -1 Then
            Dim sidx As Integer
            Select Case zoomY
                Case 0.1F
                    sidx = 18
                Case 0.25F
                    sidx = 15
                Case 0.5F
                    sidx = GRH_MRG
                Case 0.75F
                    sidx = 5
                Case Else
                    sidx = 0
            End Select
            ' The value is reset to the top before the maximum changes, so the old position never
            ' lies outside the new range.
            SBarY.Value = 0
            SBarY.Maximum = sidx
        End If

        Call DrawPicScale()
        Call DrawPicGraph()
    End Sub

    Public Function ManualZoomChange(rate As Single) As Single
        ' The upper limit is records per pixel, cut to one decimal. For example, 5000 records on
        ' an 800-pixel graph give 6.25, then Fix(62.5)/10 = 6.2.
        Dim mag As Single = Format(Fix(CSng(RecCnt / PicGraph.Width) * 10) / 10, "#0.0")

        ' Math.Max runs before Math.Min, so when the limit is below 0.1 the limit wins, and the
        ' result can be 0.
        rate = Math.Max(0.1, rate)
        rate = Math.Min(mag, rate)
        zoomRate = rate
        Call DrawPicGraph()
        ' The clamped rate is returned so the caller can show the value actually used.
        Return (zoomRate)
    End Function

    'スケール描画
    Private Sub DrawPicScale()
        Dim i As Integer
        Dim cnt As Integer = 0
        Dim ch As Integer
        Dim hmax, xt, pdt, lmin, lmax, upos, bot As Single
        Dim str As String
        Dim h, l, sidx, slh As Integer

        Dim P As New Pen(Color.Black)
        Dim f As New Font("ＭＳ ゴシック", 9)
        ' With no axis to draw, the pen and font are released and the old scale image is left in
        ' place.
        If ScaleCnt = 0 Then
            f.Dispose()
            P.Dispose()
            Exit Sub
        End If
        Dim pct As PictureBox = PicScale
        Dim gph As Graphics
        pct.SuspendLayout()

        ' A new bitmap the size of the picture box is drawn on each call, so nothing from the
        ' previous group remains.
        pct.Image = New Bitmap(pct.Width, pct.Height)
        gph = Graphics.FromImage(pct.Image)

        Try
            For i = 0 To 11
                If scaledat(CurGrp, i).sts = 1 Then
                    ch = scaledat(CurGrp, i).ch - 1
                    P.Color = fLink.ch(ch).cl
                    ' Axis cnt is drawn 5 pixels left of the right edge of its column, counting
                    ' columns from the right. Its Y range runs from 10 down to PicGraph.Height -
                    ' GRH_MRG, so ticks line up with the graph, which has its own picture box.
                    xt = (ScaleCnt - cnt) * AutoScaleCalWidth(CH_WID, staticASFactor) - 5
                    pdt = xt      'グラフ交差位置(下辺)
                    lmin = 10     '最小値Y軸基準(上辺)
                    lmax = PicGraph.Height - GRH_MRG
                    gph.DrawLine(P, xt, lmin, pdt, lmax)

                    'スケール値計算
                    xt = pdt - 11
                    l = GetScaleLo(ch)
                    str = Trim(ChDatCnv(CSng(l), fLink.ch(ch).dpt))
                    gph.DrawLine(P, xt, lmax, pdt, lmax)
                    ' Labels are padded to 6 characters and drawn from the column's left edge, 5
                    ' pixels above the tick so the text sits centred on it.
                    gph.DrawString(str.PadLeft(6), f, Brushes.Black, (ScaleCnt - 1 - cnt) * AutoScaleCalWidth(CH_WID, staticASFactor) + 1, lmax - 5)
                    xt = pdt - 11
                    h = GetScaleHi(ch, l)
                    str = Trim(ChDatCnv(CSng(h), fLink.ch(ch).dpt))
                    gph.DrawLine(P, xt, lmin, pdt, lmin)
                    gph.DrawString(str.PadLeft(6), f, Brushes.Black, (ScaleCnt - 1 - cnt) * AutoScaleCalWidth(CH_WID, staticASFactor) + 1, lmin - 5)

                    'その他値スケール表示
                    hmax = CSng((PicGraph.Height - 20) / (h - l))
                    bot = PicGraph.Height - GRH_MRG
                    slh = GetGridYSpan(l, h, fLink.ch(ch))
                    ' When scaling shifted right by 2 is 0, ticks fall on multiples of slh.
                    ' Integer division truncates toward zero: l = -25 with slh 10 gives -20, and l
                    ' = 25 gives 30. For l = 20 the first tick is 30, because the low value
                    ' already has its own label.
                    If (fLink.ch(ch).scaling >> 2) = 0 Then
                        sidx = l \ slh
                        If l < 0 Then
                            sidx *= slh
                        Else
                            sidx = (sidx + 1) * slh
                        End If
                        xt = pdt - 7
                        While sidx < h
                            upos = bot - (sidx - l) * hmax
                            str = Trim(ChDatCnv(CSng(sidx), fLink.ch(ch).dpt))
                            gph.DrawLine(P, xt, upos, pdt, upos)
                            ' Tick labels are drawn only where they keep a 3-pixel gap from the
                            ' top and bottom labels, so a tick next to either end gets a line but
                            ' no text.
                            If (lmin + 5 + 3) < (upos - 5) And (upos + 5) < lmax - 5 - 3 Then
                                gph.DrawString(str.PadLeft(6), f, Brushes.Black, (ScaleCnt - 1 - cnt) * AutoScaleCalWidth(CH_WID, staticASFactor) + 1, upos - 5)
                            End If
                            sidx += slh
                        End While
                    Else
                        ' For other scaling values, ticks are spaced slh apart starting from the
                        ' low end itself, for example 5, 15, 25 for l 5 and slh 10.
                        sidx = slh + l
                        xt = pdt - 7
                        While sidx < h
                            upos = bot - (sidx - l) * hmax
                            str = Trim(ChDatCnv(CSng(sidx), fLink.ch(ch).dpt))
                            gph.DrawLine(P, xt, upos, pdt, upos)
                            If (lmin + 5 + 3) < (upos - 5) And (upos + 5) < lmax - 5 - 3 Then
                                gph.DrawString(str.PadLeft(6), f, Brushes.Black, (ScaleCnt - 1 - cnt) * AutoScaleCalWidth(CH_WID, staticASFactor) + 1, upos - 5)
                            End If
                            sidx += slh
                        End While
                    End If
                    str = "[" + fLink.ch(ch).unit + "]"
                    ' The unit text is centred in the column, assuming about 9 pixels per
                    ' character, and placed 8 pixels below the graph height.
                    xt = (ScaleCnt - 1 - cnt) * AutoScaleCalWidth(CH_WID, staticASFactor) + (CH_WID - str.Length * 9) / 2
                    pdt = PicGraph.Height + 8
                    gph.DrawString(str, f, Brushes.Black, xt, pdt)
                    cnt += 1
                End If
            Next
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
        pct.ResumeLayout()

        pct = Nothing
        f.Dispose()
        gph.Dispose()
        P.Dispose()

    End Sub


    '推奨線グラフ描画
    Private Sub DrawPicGraph()

        Dim i, j, h, sidx, dispcount As Integer
        Dim cnt As Integer = 0
        Dim xt, yt, dx As Single
        Dim lw, lh As Integer
        Dim str As String
        Dim arr() As String
        Dim gph, gphIcon, gphTime As Graphics
        Dim P As New Pen(Color.Black)
        Dim bmIcoAlmMin As Bitmap = New Bitmap(My.Resources.ResImage.ImgCur3)
        Dim bmIcoAlm As Bitmap = New Bitmap(My.Resources.ResImage.ImgAlm)
        Dim bmIcoMsg As Bitmap = New Bitmap(My.Resources.ResImage.ImgMsg)
        Dim bmIcoCmt As Bitmap = New Bitmap(My.Resources.ResImage.ImgCmt)
        bmIcoAlmMin.MakeTransparent(Color.Magenta)
        bmIcoAlm.MakeTransparent(Color.Magenta)
        bmIcoMsg.MakeTransparent(Color.Magenta)
        bmIcoCmt.MakeTransparent(Color.Magenta)

        ' icoInf is sized for the largest possible number of markers (every event row plus every
        ' comment row, and never fewer than one element), then trimmed to the count actually
        ' drawn.
        j = Math.Max(DgvAll.RowCount + DgvCmt.RowCount - 1, 0)
        ReDim icoInf(j)     'アイコンインフォ

        PicGraph.SuspendLayout()
        PicIcon.SuspendLayout()
        PicTime.SuspendLayout()

        With PicGraph
            .Image = New Bitmap(.Width, .Height)
            gph = Graphics.FromImage(.Image)
        End With
        With PicIcon
            .Image = New Bitmap(.Width, .Height)
            gphIcon = Graphics.FromImage(.Image)
        End With
        With PicTime
            .Image = New Bitmap(.Width, .Height)
            gphTime = Graphics.FromImage(.Image)
        End With

        Try
            '開始終了インデックスおよび表示データ数をセット
            If zoomX = 0 Then
                dispcount = PicGraph.Width
                h = Math.Max(0, RecCnt - dispcount)
                SBarX.Maximum = h + dispcount - 1
                SBarX.LargeChange = dispcount
                StIdx = GetStartPos(dispcount, SBarX.Value)
                EdIdx = GetEndPos(StIdx, dispcount)
            ElseIf zoomX = 1 Then
                ' Mode 1 fits all records and disables scrolling by setting Maximum to 0.
                dispcount = RecCnt - 1
                SBarX.Maximum = 0
                SBarX.LargeChange = 1
                StIdx = 0
                EdIdx = dispcount
            ElseIf zoomX = 2 Then   'タッチモード時
                ' Mode 2 keeps the span left in StIdx and EdIdx by the previous draw, and scrolls
                ' it like mode 0.
                dispcount = EdIdx - StIdx
                h = Math.Max(0, RecCnt - dispcount)
                SBarX.Maximum = h + dispcount - 1
                SBarX.LargeChange = dispcount
                StIdx = GetStartPos(dispcount, SBarX.Value)
                EdIdx = GetEndPos(StIdx, dispcount)
            ElseIf zoomX = 3 Then
                ' In mode 3, zoomRate is records per pixel. For example, 800 pixels at rate 2 show
                ' 1600 records; if that reaches RecCnt - 1, the view falls back to showing all
                ' data.
                dispcount = CInt(Fix(PicGraph.Width * zoomRate))
                dispcount = Math.Min(dispcount, RecCnt - 1)
                If dispcount = RecCnt - 1 Then
                    SBarX.Maximum = 0
                    SBarX.LargeChange = 1
                    StIdx = 0
                    EdIdx = dispcount
                Else
                    h = Math.Max(0, RecCnt - dispcount)
                    SBarX.Maximum = h + dispcount - 1
                    SBarX.LargeChange = dispcount
                    StIdx = GetStartPos(dispcount, SBarX.Value)
                    EdIdx = GetEndPos(StIdx, dispcount)
                End If
            End If

            lh = CInt(gph.VisibleClipBounds.Height)
            lw = CInt(gph.VisibleClipBounds.Width)

            'マウスタッチモード範囲処理
            If zoomX = 0 Then
                dx = 1
            ElseIf zoomX = 3 Then
                dx = 1 / zoomRate
            Else
                dx = CSng(lw / (EdIdx - StIdx))
            End If

            ' TouchX1 and TouchX2 are record indices; the cyan band covers the range between them
            ' whichever way the mouse was dragged.
            If ZoomSel = 1 And MouseFlg Then
                If TouchX1 > TouchX2 Then
                    gph.FillRectangle(Brushes.Cyan, dx * (TouchX2 - StIdx), CSng(0), dx * (TouchX1 - TouchX2), CSng(lh))
                Else
                    gph.FillRectangle(Brushes.Cyan, dx * (TouchX1 - StIdx), CSng(0), dx * (TouchX2 - TouchX1), CSng(lh))
                End If
            End If

            ' Only the first axis in scaledat order supplies the horizontal grid lines, so the
            ' other axes' ticks need not meet a grid line.
            For i = 0 To 11
                If scaledat(CurGrp, i).sts = 1 Then
                    j = scaledat(CurGrp, i).ch - 1
                    h = GetScaleLo(j)
                    sidx = GetScaleHi(j, h)
                    DrawGridY(gph, j, h, sidx, lh, lw, 0, 0)
                    Exit For
                End If
            Next

            DrawGraphTime(gph, gphTime, StIdx, EdIdx, dispcount)

            ' Slots with sts 2 are plotted like sts 1 but have no axis in the scale strip. typ 1
            ' channels draw a max/min pair; all others draw a single trace.
            For i = 0 To 11
                If scaledat(CurGrp, i).sts = 1 Or scaledat(CurGrp, i).sts = 2 Then
                    j = scaledat(CurGrp, i).ch - 1
                    If fLink.ch(j).typ = 1 Then
                        DrawGraphMaxMin(gph, j, StIdx, EdIdx, dispcount, lh, lw, dx, 0, 0, 0)
                    Else
                        DrawGraphAvgInst(gph, j, StIdx, EdIdx, dispcount, lh, lw, dx, 0, 0, 0)
                    End If
                End If
            Next

            'アラームゾーン表示
            DrawGraphAlmZone(gphIcon, StIdx, EdIdx, dispcount, lh, lw, dx, 0, gphIcon.VisibleClipBounds.Height - 2)

            arr = Split(GetXmlMsg(gCulture, "ico_inf", 0), ",")

            P.DashStyle = Drawing2D.DashStyle.Dash

            'アラームマーカー
            For i = 0 To DgvAll.RowCount - 1
                If fEvtRec(i).evttyp = 0 Then 'アラーム
                    If dspAlm = True Then
                        P.Color = COLOR_A
                        h = CInt(DgvAll(3, i).Value)
                        If StIdx <= h And h <= EdIdx Then
                            xt = CSng((h - StIdx) * dx)
                            gph.DrawLine(P, xt, 0, xt, lh)
                            ' Icons are centred on the marker line and sit 2 pixels above the
                            ' bottom of the icon strip. Their bounds go into icoInf, and the
                            ' tooltip text joins grid columns with carriage returns.
                            xt -= CSng(bmIcoAlm.Width / 2)
                            yt = PicIcon.Height - bmIcoAlm.Height - 2
                            gphIcon.DrawImage(bmIcoAlm, xt, yt)
                            With icoInf(cnt)
                                .idx = h
                                .x = xt
                                .y = yt
                                .w = bmIcoAlm.Width
                                .h = bmIcoAlm.Height
                                .buf = DgvAll(0, i).Value & Chr(13) & DgvAll(2, i).Value
                            End With
                            cnt += 1
                        End If
                    End If
                Else
                    If dspEvt = True Then
                        P.Color = COLOR_M
                        h = CInt(DgvAll(3, i).Value)
                        If StIdx <= h And h <= EdIdx Then
                            xt = CSng((h - StIdx) * dx)
                            gph.DrawLine(P, xt, 0, xt, lh)
                            xt -= CSng(bmIcoMsg.Width / 2)
                            yt = PicIcon.Height - bmIcoMsg.Height - 2
                            gphIcon.DrawImage(bmIcoMsg, xt, yt)
                            With icoInf(cnt)
                                .idx = h
                                .x = xt
                                .y = yt
                                .w = bmIcoMsg.Width
                                .h = bmIcoMsg.Height
                                .buf = DgvAll(0, i).Value & Chr(13) & DgvAll(1, i).Value & Chr(13) & DgvAll(2, i).Value
                            End With
                            cnt += 1
                        End If
                    End If
                End If

            Next

            'コメントマーカー
            If dspCmt = True Then
                If fDispCmt IsNot Nothing Then
                    P.Color = COLOR_C
                    For i = 0 To fDispCmt.Length - 1
                        ' Only comments whose flg is 1 are marked, at their record index ridx.
                        If fDispCmt(i).flg = 1 Then
                            h = fDispCmt(i).ridx
                            If StIdx <= h And h <= EdIdx Then
                                xt = CSng((h - StIdx) * dx)
                                gph.DrawLine(P, xt, 0, xt, lh)
                                xt -= CSng(bmIcoCmt.Width / 2)
                                yt = PicIcon.Height - bmIcoCmt.Height - 2
                                gphIcon.DrawImage(bmIcoCmt, xt, yt)
                                With icoInf(cnt)
                                    .idx = h
                                    .x = xt
                                    .y = yt
                                    .w = bmIcoCmt.Width
                                    .h = bmIcoCmt.Height
                                    str = DateFmtConv(fDispCmt(i).rectime, DateFmt, 0)
                                    If fLink.reccyc = 1 Then
                                        str = DateFmtAddMsec(str, fDispCmt(i).msec)
                                    End If
                                    .buf = str & Chr(13) & fDispCmt(i).dat
                                End With
                                cnt += 1
                            End If
                        End If
                    Next
                End If
            End If
            'カーソル描画
            P.Color = COLOR_CP
            P.DashStyle = Drawing2D.DashStyle.Solid
            xt = CSng((CurPos(CurGrp) - StIdx) * dx)

            ' In mode 0 with fewer records than pixels, the cursor is drawn only over the part of
            ' the graph that holds data.
            If zoomX = 0 And lw > (EdIdx - StIdx) Then
                sidx = EdIdx - StIdx
            Else
                sidx = lw
            End If

            If 0 <= xt And xt <= sidx Then
                gph.DrawLine(P, xt, 0, xt, lh)
                xt -= CSng(bmIcoAlmMin.Width / 2)

                yt = 2
                ' The cursor pointer is a downward triangle at the top of the icon strip;
                ' bmIcoAlmMin is used only for its size and is never drawn.
                Dim P1 As New System.Drawing.PointF(xt, yt)
                Dim P2 As New System.Drawing.PointF(xt + bmIcoAlmMin.Width, yt)
                Dim P3 As New System.Drawing.PointF(xt + CSng(bmIcoAlmMin.Width / 2), yt + bmIcoAlmMin.Height - 2)
                Dim Pts As System.Drawing.PointF() = {P1, P2, P3}
                gphIcon.FillPolygon(Brushes.Aqua, Pts)
                gphIcon.DrawPolygon(Pens.Navy, Pts)
            End If

            ' Trims icoInf to the drawn markers; with none drawn, cnt - 1 is -1 and the array
            ' becomes empty.
            ReDim Preserve icoInf(cnt - 1)

            PicTime.ResumeLayout()
            PicIcon.ResumeLayout()
            PicGraph.ResumeLayout()

            PicTime.Refresh()
            PicIcon.Refresh()
            PicGraph.Refresh()
            GrpCur.Refresh()
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

        ' The icon bitmaps, pen and Graphics objects are released even after a drawing error,
        ' because the Catch only shows the message.
        bmIcoAlmMin.Dispose()
        bmIcoAlm.Dispose()
        bmIcoMsg.Dispose()
        bmIcoCmt.Dispose()
        P.Dispose()

        gph.Dispose()
        gphIcon.Dispose()
        gphTime.Dispose()
    End Sub


End Class
