' Implements the interactive commands of a trend-record form. A drag on the graph either scrolls
' it through the two scrollbars (touch mode) or moves the current group's cursor and its time
' tooltip, and a zoom-select drag turns into an StIdx..EdIdx range on release. The scale and
' comment commands edit working data (PublicDefine.wkLink, fDispCmt), refresh the grids, then
' redraw through DrawPicScale and DrawPicGraph. Alarm, event and comment navigation moves CurPos
' and scrolls when the cursor leaves the visible window. Loading picks a reader by extension,
' fills fLink and RecCnt and calls the Read* routines behind a progress dialog, and joining adds a
' neighbour file to fLink.fname and reloads the whole chain.
Partial Public Class FormRecord
    Inherits System.Windows.Forms.Form

    '
    'chart
    'File format
    'Internal file format

    Private Sub PicGraph_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles PicGraph.MouseMove
        Try
            ' Only drags with the left button count. In touch mode the drag scrolls the graph;
            ' otherwise it moves the cursor of the current group CurGrp.
            If MouseFlg AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
                If flgTouch Then
                    'タッチ
                    Dim wkX As Integer = e.X - startX
                    Dim wkY As Integer = e.Y - startY
                    Dim tmp As Single
                    Dim val As Integer
                    If SBarX.Maximum > 0 Then
                        ' The pixels per scroll step come from the page size. For example, a width
                        ' of 600 and a LargeChange of 300 give 2 px per step. A 5 px drag gives
                        ' Fix(2.5) = 2, so Value drops by 2 because dragging right moves the view
                        ' back.
                        tmp = PicGraph.Width / SBarX.LargeChange
                        wkX = CInt(Fix(wkX / tmp))
                        If wkX <> 0 Then
                            val = Math.Max(SBarX.Value - wkX, SBarX.Minimum)
                            ' The value is clamped to the last full page (Maximum - LargeChange +
                            ' 1), the highest value a user can reach with the scrollbar itself.
                            val = Math.Min(SBarX.Maximum - SBarX.LargeChange + 1, val)
                            SBarX.Value = val
                            startX = e.X
                        End If
                    End If
                    If SBarY.Maximum > 0 Then
                        ' Vertically the step size is the height divided by the scrollable span
                        ' (Maximum - LargeChange), not by the page size as on the X axis.
                        tmp = PicGraph.Height / (SBarY.Maximum - SBarY.LargeChange)
                        wkY = CInt(Fix(wkY / tmp))
                        If wkY <> 0 Then
                            val = Math.Max(SBarY.Value - wkY, SBarY.Minimum)
                            val = Math.Min(SBarY.Maximum - SBarY.LargeChange + 1, val)
                            SBarY.Value = val
                            startY = e.Y
                        End If
                    End If
                Else
                    'マウス
                    If zoomX = 0 Then
                        CurPos(CurGrp) = StIdx + e.X
                    ElseIf zoomX = 3 Then
                        CurPos(CurGrp) = StIdx + e.X / (1 / zoomRate)
                    Else
                        ' For example, StIdx 1000, EdIdx 1600 and a width of 300 give 2 records
                        ' per pixel, so e.X = 150 maps to record 1300.
                        CurPos(CurGrp) = StIdx + e.X * ((EdIdx - StIdx) / PicGraph.Width)
                    End If
                    ' The index is clamped to 0..RecCnt-1 because it is used directly to index
                    ' fDispRec below.
                    If CurPos(CurGrp) < 0 Then
                        CurPos(CurGrp) = 0
                    ElseIf CurPos(CurGrp) > RecCnt - 1 Then
                        CurPos(CurGrp) = RecCnt - 1
                    End If
                    ' TouchX2 is the end point that PicGraph_MouseUp pairs with TouchX1 to build a
                    ' zoom range.
                    TouchX2 = CurPos(CurGrp)
                    'カーソル値表示
                    DispCursolData()
                    'グラフ描画
                    DrawPicGraph()
                    Dim msec As String = DateFmtConv(fDispRec(CurPos(CurGrp)).rectime, DateFmt, 0)
                    ' Milliseconds are appended only when reccyc is 1, the same rule used for the
                    ' comment times.
                    If fLink.reccyc = 1 Then
                        msec = DateFmtAddMsec(msec, fDispRec(CurPos(CurGrp)).msec)
                    End If
                    ToolTip1.SetToolTip(PicGraph, msec)
                End If
            End If
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    Private Sub PicGraph_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles PicGraph.MouseUp
        ' Releasing the button always ends the drag and clears the time tooltip, whichever mode
        ' was active.
        MouseFlg = False
        ToolTip1.SetToolTip(PicGraph, "")
        If flgTouch = True Then
            Try
                PicGraph.Cursor = GetArrowCursor()
            Catch ex As Exception
                MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            End Try
        Else
            ' A zoom selection is applied only in select mode and only if it spans at least one
            ' record, so a plain click does not collapse the view.
            If ZoomSel = 1 AndAlso Math.Abs(TouchX2 - TouchX1) >= 1 Then
                StIdx = TouchX1
                EdIdx = TouchX2
                ' The two end points are swapped when the drag ran right to left, then clamped to
                ' the record range, so StIdx <= EdIdx always holds afterwards.
                If StIdx > EdIdx Then
                    Dim wk As Integer = StIdx
                    StIdx = EdIdx
                    EdIdx = wk
                End If
                If StIdx < 0 Then
                    StIdx = 0
                End If
                If EdIdx > RecCnt - 1 Then
                    EdIdx = RecCnt - 1
                End If
                'モード解除
                ZoomSel = 0
                ' zoomX 2 is the range mode that SearchPointSub and the mouse mapping read as
                ' StIdx..EdIdx.
                zoomX = 2
                FormMain.TsbZoomSel.Checked = False
                ' The start index is captured before drawing, and the horizontal scrollbar is set
                ' to it after the redraw.
                Dim tmp As Integer = StIdx
                'グラフ描画
                DrawPicGraph()
                SBarX.Value = tmp
            End If
        End If
    End Sub
    Private arrowCursor As System.Windows.Forms.Cursor
    ''' <summary>
    ''' The cursor is built from curArrow on first use and then reused, so switching modes
    ''' repeatedly creates no new Cursor objects.
    ''' </summary>
    Private Function GetArrowCursor() As System.Windows.Forms.Cursor
        If arrowCursor Is Nothing Then
            arrowCursor = New System.Windows.Forms.Cursor(curArrow)
        End If
        Return arrowCursor
    End Function
    Public Sub ChangePicCursol()
        If flgTouch Then
            PicGraph.Cursor = GetArrowCursor()
        Else
            PicGraph.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub PicScale_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles PicScale.DoubleClick
        SetRecordScale()
    End Sub
    ''' <summary>
    ''' The scale dialog edits the shared working copy PublicDefine.wkLink. All channel and group
    ''' settings are copied in first, and only the current group's channels are copied back on OK,
    ''' so Cancel leaves fLink unchanged.
    ''' </summary>
    Public Sub SetRecordScale()
        Dim dlg As New DlgScale
        Dim i, j As Integer
        With PublicDefine.wkLink
            For i = 0 To .ch.Length - 1
                .ch(i) = fLink.ch(i)
            Next
            For i = 0 To .grp.Length - 1
                For j = 0 To .grp(i).ch.Length - 1
                    .grp(i).ch(j) = fLink.grp(i).ch(j)
                Next
            Next
        End With
        dlg.gidx = CurGrp
        ' Sub-format records (rectyp 2) have a single group header in fSubTrd. Main-format records
        ' take the name of group CurGrp.
        If fLink.rectyp = 2 Then
            dlg.GrpScl.Text = SetByteToStr(fSubTrd.grp.grpname)
        Else
            dlg.GrpScl.Text = SetByteToStr(fMainTrd.grp(CurGrp).grpname)
        End If
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            'スケール設定
            For j = 0 To PublicDefine.wkLink.grp(CurGrp).ch.Length - 1
                fLink.grp(CurGrp).ch(j) = PublicDefine.wkLink.grp(CurGrp).ch(j)
            Next
            'スケール再描画
            DrawPicScale()
            'グラフ再描画
            DrawPicGraph()
        End If
    End Sub

    Private Sub DgvCur_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DgvCur.CellValueChanged
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim i, j As Integer
        ' The handler acts only once flg is 1, and only for the check-box columns 0, 3, 6 and 9.
        If flg = 1 AndAlso e.ColumnIndex Mod 3 = 0 AndAlso dgv.Columns(e.ColumnIndex).CellType.Name = "DataGridViewCheckBoxCell" Then
            ' The 3 x 4 check boxes map to the group's 12 tag entries as row*4 + column/3. For
            ' example, row 1, column 6 updates entry 6.
            For i = 0 To 2
                For j = 0 To 3
                    tagdat(CurGrp, (i * 4) + j).sts = CType(dgv.Item(j * 3, i).Value, Integer)
                Next
            Next
            For i = 0 To 11
                scaledat(CurGrp, i) = tagdat(CurGrp, i)
            Next
            ' The new states are applied through the same path as a click on the first
            ' channel-scale button.
            Call BtnSclCH_Click(BtnSclCH(0), Nothing)
        End If
    End Sub
    Private Sub DgvCur_CurrentCellDirtyStateChanged(sender As Object, e As System.EventArgs) Handles DgvCur.CurrentCellDirtyStateChanged
        ' By default a DataGridView check box commits only when the cell loses focus. Committing
        ' here on every toggle in a check-box column makes CellValueChanged fire right away.
        If Me.DgvCur.CurrentCellAddress.X Mod 3 = 0 Then
            If Me.DgvCur.IsCurrentCellDirty = True Then
                Me.DgvCur.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If
    End Sub
    Public Sub SetNewComment()
        Dim dlg As New DlgInputCmt
        Dim i As Integer
        Dim msec As String = DateFmtConv(fDispRec(CurPos(CurGrp)).rectime, DateFmt, 0)
        If fLink.reccyc = 1 Then
            msec = DateFmtAddMsec(msec, fDispRec(CurPos(CurGrp)).msec)
        End If
        dlg.LblTime.Text = msec
        ' The combo lists 1-based channel numbers for configured channels only (typ <> 0). Its
        ' text is parsed back as chid.
        For i = 0 To fLink.ch.Length - 1
            If fLink.ch(i).typ <> 0 Then
                dlg.ComboCh.Items.Add(i + 1)
            End If
        Next
        dlg.ComboCh.SelectedIndex = 0
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim idx As Integer
            Try
                ' fDispCmt is Nothing when no comment exists yet. Length then throws, and idx 0
                ' makes ReDim create the first element.
                idx = fDispCmt.Length
            Catch ex As Exception
                idx = 0
            End Try
            ReDim Preserve fDispCmt(idx)
            ' The comment is stamped with the time and millisecond of the record under the cursor.
            ' Deleting matches it by these same fields later on.
            With fDispCmt(idx)
                .flg = 1
                .rectime = fDispRec(CurPos(CurGrp)).rectime
                .msec = fDispRec(CurPos(CurGrp)).msec
                .chid = CShort(dlg.ComboCh.Text)
                .dat = dlg.TextCmt.Text
            End With
            'コメント表示
            Call DispCommentData()
            DgvCmt.Sort(DgvCmt.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            'グラフ再描画
            DrawPicGraph()
        End If
        dlg.Dispose()
    End Sub
    Public Sub DeleteComment()
        ' With no text filter, this deletes the first live comment at the cursor's record time.
        Call DeleteCmtSub(CurPos(CurGrp))
    End Sub
    Private Sub TsmCmtDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TsmCmtDel.Click
        If DgvCmt.RowCount > 0 Then
            ' Column 3 of the comment grid holds the record index and column 2 holds the text.
            ' Passing the text picks the exact comment when several share one time.
            Dim pos As Integer = CInt(DgvCmt.Item(3, DgvCmt.CurrentCell.RowIndex).Value)
            Dim cmt As String = CStr(DgvCmt.Item(2, DgvCmt.CurrentCell.RowIndex).Value)
            Call DeleteCmtSub(pos, cmt)
        End If
    End Sub
    Private Sub DeleteCmtSub(ByVal pos As Integer, _
                             Optional ByVal cmt As String = "")
        ' A comment matches when its rectime equals the record's time and flg is 1. It must also
        ' match on msec when reccyc is 1, and on the text (case-sensitive) when cmt is given.
        If IsNothing(fDispCmt) Then Exit Sub
        Try
            Dim d As Integer
            With fDispRec(pos)
                For d = 0 To fDispCmt.Length - 1
                    If fDispCmt(d).rectime = .rectime And _
                       fDispCmt(d).flg = 1 Then
                        Dim flg As Integer = 0
                        If fLink.reccyc = 1 Then
                            If fDispCmt(d).msec <> .msec Then flg = -1
                        End If
                        If cmt <> "" Then
                            If String.Compare(fDispCmt(d).dat, cmt) <> 0 Then flg = -1
                        End If
                        If flg = 0 Then
                            Dim msec As String = DateFmtConv(.rectime, DateFmt, 0)
                            If fLink.reccyc = 1 Then
                                msec = DateFmtAddMsec(msec, .msec)
                            End If
                            msec = String.Format(GetXmlMsg(gCulture, "msg", 5), msec)
                            ' Cancelling the confirmation leaves the whole routine without
                            ' changing anything.
                            If MsgBoxEx(Me, msec, _
                                        MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "") <> Windows.Forms.DialogResult.OK Then Exit Sub
                            ' Deletion is logical. The array entry stays with flg 0 and the
                            ' record's flgCmt is cleared, so display and search skip it. Only the
                            ' first match is removed.
                            .flgCmt = 0
                            fDispCmt(d).flg = 0
                            Call DispCommentData()
                            DrawPicGraph()
                            Exit For
                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
    ''' <summary>
    ''' Scanning runs forward from the first record and stops at the first flagged record later than
    ''' the cursor, which is the nearest later point. A kind counts only if its display switch
    ''' (dspAlm, dspEvt, dspCmt) is on.
    ''' </summary>
    Public Sub SearchNextPoint()
        Dim i As Integer
        Dim bas As DateTime = fDispRec(CurPos(CurGrp)).rectime
        For i = 0 To fDispRec.Length - 1
            With fDispRec(i)
                If (dspAlm And .flgAlm <> 0) Or _
                   (dspEvt And .flgEvt <> 0) Or _
                   (dspCmt And .flgCmt <> 0) Then
                    Dim wkTime As DateTime = .rectime
                    ' The comparison uses DateDiff in whole seconds on rectime. The msec field is
                    ' not consulted.
                    If DateDiff(DateInterval.Second, bas, wkTime) > 0 Then
                        Call SearchPointSub(i)
                        Exit Sub
                    End If
                End If
            End With
        Next
    End Sub
    Public Sub SearchPrevPoint()
        Dim i As Integer
        Dim bas As DateTime = fDispRec(CurPos(CurGrp)).rectime
        ' Scanning backward from the end, the first earlier match is the nearest earlier point.
        For i = fDispRec.Length - 1 To 0 Step -1
            With fDispRec(i)
                If (dspAlm And .flgAlm <> 0) Or _
                   (dspEvt And .flgEvt <> 0) Or _
                   (dspCmt And .flgCmt <> 0) Then
                    Dim wkTime As DateTime = .rectime
                    If DateDiff(DateInterval.Second, bas, wkTime) < 0 Then
                        Call SearchPointSub(i)
                        Exit Sub
                    End If
                End If
            End With
        Next
    End Sub
    Private Sub SearchPointSub(ByVal idx As Integer)
        CurPos(CurGrp) = idx
        'カーソル値表示
        DispCursolData()
        Try
            Dim c As Integer
            Dim f As Integer
            Dim t As Integer
            ' c is the visible width in records, and f..t is the visible index range. For zoom
            ' mode 3 the width is the pixel width times zoomRate, capped at RecCnt-1. Other modes
            ' outside 2 show one record per pixel from the scrollbar position.
            If zoomX = 2 Then
                c = EdIdx - StIdx
                f = StIdx
                t = EdIdx
            ElseIf zoomX = 3 Then
                c = CInt(Fix(PicGraph.Width * zoomRate))
                c = Math.Min(c, RecCnt - 1)
                f = StIdx
                t = EdIdx
            Else
                c = PicGraph.Width
                f = GetStartPos(c, SBarX.Value)
                t = GetEndPos(f, c)
            End If
            ' When the cursor falls outside the window, the view is scrolled to centre it, with
            ' clamping to the scrollbar limits. For example, c = 600 and a cursor at 5000 beyond t
            ' give a new start of 4700. Inside the window only a redraw is needed.
            If CurPos(CurGrp) < f Then
                f = Math.Max(SBarX.Minimum, CurPos(CurGrp) - (c \ 2))
                SBarX.Value = f

            ElseIf CurPos(CurGrp) > t Then
                f = Math.Min(SBarX.Maximum - SBarX.LargeChange + 1, CurPos(CurGrp) - (c \ 2))
                SBarX.Value = f
            Else
                'グラフ描画
                DrawPicGraph()
            End If
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    Private Sub DgvCmt_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DgvCmt.CellMouseDown
        ' A right-click selects the row under the mouse, so the context-menu command acts on the
        ' row the user clicked.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DgvCmt.ClearSelection()
            DgvCmt.Rows(e.RowIndex).Selected = True
        End If
    End Sub
    Private Sub DgvCmt_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvCmt.EditingControlShowing
        'TextBoxControl以外のコントロールが表示された時は、何もしない
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl = False Then
            Exit Sub
        End If
        'キー入力をチェックするために、イベントハンドラを追加する
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        'イベントハンドラを削除
        Dim tb As DataGridViewTextBoxEditingControl = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
        ' The editing control is reused across cells, so the handler is always removed before it
        ' is added. This keeps it from being attached twice and keeps it off cells outside column
        ' 2.
        RemoveHandler tb.KeyPress, AddressOf DgvCmt_KeyPress
        'イベントハンドラを追加
        If dgv.CurrentCell.OwningColumn.Index = 2 Then
            AddHandler tb.KeyPress, AddressOf DgvCmt_KeyPress
        End If
    End Sub
    Private Sub DgvCmt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'コメント入力の長さを制限する
        Dim tb As DataGridViewTextBoxEditingControl = DirectCast(sender, DataGridViewTextBoxEditingControl)
        ' The comment text is limited to 52 units as counted by LenB. For example, existing text
        ' of 51 plus a key of 2 gives 53, so the key is dropped. Backspace and '.' are still let
        ' through.
        Dim cnt As Integer = LenB(e.KeyChar)
        If LenB(tb.Text) + cnt > 52 Then
            If e.KeyChar <> CChar(vbBack) AndAlso _
                e.KeyChar <> "."c Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub DgvCmt_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DgvCmt.CellEndEdit
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim i As Integer
        For i = 0 To fDispCmt.Length - 1
            ' The edited row is matched to its comment by ridx against the row's column-3 value,
            ' the same record index that the delete command reads. The first match receives the
            ' new text.
            If fDispCmt(i).ridx = dgv.CurrentRow.Cells(3).Value Then
                fDispCmt(i).dat = CStr(dgv.CurrentCell.Value)
                Exit For
            End If
        Next
    End Sub

    Private Sub PnlGrh_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The order matters: the layout is fixed first, then the scale and the graph are drawn at
        ' the new sizes.
        If flg = 1 Then
            ContainerResize()
            'スケール再描画
            DrawPicScale()
            'グラフ再描画
            DrawPicGraph()
        End If
    End Sub
    Private Sub SplitContainer4_SizeChanged(sender As Object, e As EventArgs) Handles SplitContainer4.SizeChanged
        ' The left panel is kept at least 150 px wider than the scale strip plus the vertical
        ' scrollbar, which leaves room for the graph.
        If flg = 1 AndAlso SplitContainer4.Panel1.Width < (PicScale.Width + SBarY.Width + 150) Then
            SplitContainer4.SplitterDistance = PicScale.Width + SBarY.Width + 150
        End If
    End Sub
    Private Sub ContainerResize()
        ' The cursor box is taller when the grid is narrower than 963 scaled units. The width
        ' and all heights are scaled by staticASFactor.
        If DgvCur.Width < AutoScaleCalWidth(963, staticASFactor) Then
            GrpCur.Height = AutoScaleCalHeight(101, staticASFactor)
        Else
            GrpCur.Height = AutoScaleCalHeight(84, staticASFactor)
        End If
        ' The cursor box height is set first because the scale panel takes what remains of the
        ' panel, less that box and GRH_MRG.
        PnlScale.Height = SplitContainer4.Panel1.Height - PnlScale.Top - GrpCur.Height - GRH_MRG
        PicGraph.Left = PnlScale.Left + PnlScale.Width
        ' The graph fills the space right of the scale panel, minus 28 px at the right edge, but
        ' never narrower than 150 px. The icon strip, time panel and vertical scrollbar are then
        ' aligned to it.
        PicGraph.Width = Math.Max(SplitContainer4.Panel1.Width - PicGraph.Left - 28, 150)
        PicGraph.Height = PicScale.Height - PnlTime.Height
        PicIcon.Left = PicGraph.Left
        PicIcon.Width = PicGraph.Width
        PnlTime.Left = PicGraph.Left
        PnlTime.Width = PicGraph.Width
        SBarY.Height = PicGraph.Height
        SBarY.Left = PicGraph.Left + PicGraph.Width + 1
        PnlTime.Top = PicGraph.Top + PicGraph.Height + 1
        PnlTime.Width = PicGraph.Width
    End Sub
    'ファイル関連
    Public Sub UniteRecordData(ByVal side As Integer)
        Dim wkDir As String = ""
        Dim wkFile As String = ""
        ' side 0 joins the previous file and side 1 the next, using names recorded in the loaded
        ' headers.
        If side = 0 Then
            wkFile = fLink.prevfname
        ElseIf side = 1 Then
            wkFile = fLink.nextfname
        End If
        ' With no neighbour name in the headers, the chain is followed through the management file
        ' instead. On confirmation this form is hidden and closed, and the neighbour opens in a
        ' new child window.
        If wkFile = "" Then
            '次のmngファイル
            wkDir = GetNextMngPath(side)
            If wkDir <> "" Then
                Dim msg As String = GetXmlMsg(gCulture, "msg", 13)
                If MsgBoxEx(Me, msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "") = Windows.Forms.DialogResult.OK Then
                    'ウィンドウ表示を消す
                    Me.Visible = False
                    Me.Refresh()
                    FormMain.OpenFileMdiChild(wkDir)
                    Me.Close()
                End If
            Else
                Dim msg As String = GetXmlMsg(gCulture, "msg", 7)
                MsgBoxEx(Me, msg, MsgBoxStyle.Exclamation, "")
            End If
            Exit Sub
        End If
        '同じ階層に結合するファイルがある時
        Dim i As Integer
        Dim wkSize As UInteger
        Dim ext As String
        If fLink.rectyp = 1 Then
            ext = ".dmt"
        Else
            ext = ".dst"
        End If
        '結合データファイルパス
        wkDir = System.IO.Path.GetDirectoryName(FilePath) & _
                        System.IO.Path.DirectorySeparatorChar & wkFile & ext
        ' The neighbour data file must sit in the same folder as the current file and have the
        ' extension that matches rectyp.
        If Not System.IO.File.Exists(wkDir) Then
            Dim msg As String = GetXmlMsg(gCulture, "msg", 8)
            MsgBoxEx(Me, String.Format(msg, wkFile & ext), MsgBoxStyle.Critical, "")
            Exit Sub
        End If
        'リンクデータファイル名セット
        With fLink
            ' The file list grows by one. For a previous file the entries shift right and the new
            ' name goes first, so [A, B] becomes [P, A, B]. A next file is appended. Reading later
            ' follows this list in order.
            .fcnt += 1
            ReDim Preserve .fname(.fcnt - 1)
            If side = 0 Then
                For i = .fcnt - 2 To 0 Step -1
                    .fname(i + 1) = .fname(i)
                Next
                .fname(0) = wkFile
            ElseIf side = 1 Then
                .fname(.fcnt - 1) = wkFile
            End If
        End With
        '初期化
        For i = 0 To CurPos.Length - 1
            CurPos(i) = 0
        Next
        RecCnt = 0
        fDispRec = Nothing
        fEvtRec = Nothing
        fDispCmt = Nothing
        'ファイル読込
        dlgRead = New DlgReading
        With dlgRead
            .Owner = Me
            .PBar.Minimum = 0
            .PBar.Value = 0
            .Show()
        End With
        Try
            With fLink
                For i = 0 To .fcnt - 1
                    wkDir = fDir & .fname(i)
                    If .rectyp = 1 Then
                        'データ数取得
                        Call ReadMainTrend(wkDir)
                        'データレングス
                        If i = 0 Then .prevfname = SetByteToStr(fMainTrd.subhed.prevfname)
                        If i = .fcnt - 1 Then .nextfname = SetByteToStr(fMainTrd.subhed.nextfname)
                        ' RecCnt accumulates across files, and the progress maximum is raised to
                        ' the running total before each file's records are read.
                        RecCnt += fMainTrd.subhed.reccnt
                        wkSize = fMainTrd.subhed.recsize
                        dlgRead.PBar.Maximum = RecCnt - 1
                        dlgRead.Refresh()
                        Call ReadTrendRecord(wkDir, wkSize)
                        Call ReadMainEvent(wkDir)
                        Call ReadMainComment(wkDir)
                    Else
                        'データ数取得
                        Call ReadSubTrend(wkDir)
                        'データレングス
                        If i = 0 Then .prevfname = SetByteToStr(fSubTrd.subhed.prevfname)
                        If i = .fcnt - 1 Then .nextfname = SetByteToStr(fSubTrd.subhed.nextfname)
                        RecCnt += fSubTrd.subhed.reccnt
                        wkSize = fSubTrd.subhed.recsize
                        dlgRead.PBar.Maximum = RecCnt - 1
                        dlgRead.Refresh()
                        Call ReadTrendRecord(wkDir, wkSize)
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
        'ファイル読込ダイアログを消す
        With dlgRead
            ' The bar is shown full and held for half a second before the dialog closes.
            .PBar.Value = .PBar.Maximum
            .Refresh()
            System.Threading.Thread.Sleep(500)
            .Dispose()
        End With
        '結合データのDGV表示
        DgvInst.Rows.Clear()
        DgvAlm.Rows.Clear()
        DgvEvt.Rows.Clear()
        DgvAll.Rows.Clear()
        DgvCmt.Rows.Clear()
        DispInstData()
        DispEventData()
        DispCommentData()
        'スケール・グラフ描画
        RadioGrp(CurGrp).PerformClick()
    End Sub
    Private Function GetNextMngPath(ByVal side As Integer) As String
        Dim wkDir As String = ""
        ' The management file is read first. A return of 0 lets the previous or next management
        ' name be joined to fDir with .dm or .ds.
        If fLink.rectyp = 1 Then
            'メイントレンド
            If ReadMainManage(fDir & fLink.mngfname) = 0 Then
                If side = 0 Then
                    wkDir = SetByteToStr(fMainMng.subhed.prevfmng)
                ElseIf side = 1 Then
                    wkDir = SetByteToStr(fMainMng.subhed.nextfmng)
                End If
                wkDir = fDir & wkDir & ".dm"
            End If
        ElseIf fLink.rectyp = 2 Then
            'サブトレンド
            If ReadSubManage(fDir & fLink.mngfname) = 0 Then
                If side = 0 Then
                    wkDir = SetByteToStr(fSubMng.subhed.prevfmng)
                ElseIf side = 1 Then
                    wkDir = SetByteToStr(fSubMng.subhed.nextfmng)
                End If
                wkDir = fDir & wkDir & ".ds"
            End If
        End If
        ' An empty string is returned when the target does not exist, when the management read
        ' fails, or when rectyp is neither 1 nor 2. UniteRecordData treats an empty string as "no
        ' neighbour".
        If Not System.IO.File.Exists(wkDir) Then
            wkDir = ""
        End If
        Return wkDir
    End Function
    Private Function TrendFileRead() As Integer
        Dim rtn As Integer = 0
        'リンクファイルに自身をセット
        fLink = New DispFmtDef.stLinkData(1, 1)
        'ファイル読込ダイアログ
        dlgRead = New DlgReading
        With dlgRead
            .Owner = Me
            .PBar.Minimum = 0
            .PBar.Value = 0
            .Show()
            .Refresh()
        End With
        RecCnt = 0
        Try
            'データファイル読込
            If FilePath.EndsWith(".dmt", StringComparison.CurrentCultureIgnoreCase) Then
                rtn = FileReadDMT()
            ElseIf FilePath.EndsWith(".dst", StringComparison.CurrentCultureIgnoreCase) Then
                rtn = FileReadDST()
            ElseIf FilePath.EndsWith(".dlk", StringComparison.CurrentCultureIgnoreCase) Then
                rtn = FileReadDLK()
            ElseIf FilePath.EndsWith(".dm", StringComparison.CurrentCultureIgnoreCase) Then
                rtn = FileReadDM()
            ElseIf FilePath.EndsWith(".ds", StringComparison.CurrentCultureIgnoreCase) Then
                rtn = FileReadDS()
            Else
                rtn = -1
            End If
        Catch ex As Exception
            ' Any exception while reading marks the load as failed.
            RecCnt = -1
            rtn = -1
        Finally
            'ファイル読込ダイアログを消す
            dlgRead.PBar.Value = dlgRead.PBar.Maximum
            System.Threading.Thread.Sleep(500)
            dlgRead.Dispose()
            ' Even after a normal return, a load that yields no records is reported as -1, so an
            ' empty file counts as a failure.
            If RecCnt <= 0 Then
                rtn = -1
            End If
        End Try
        Return rtn
    End Function
    Private Function FileReadDMT() As Integer
        Dim retcod As Integer
        'メインフォーマットトレンドファイル(*.dmt)
        Call ReadMainTrend(FilePath)
        ' The count and size of the records come from the sub-header and are needed before the
        ' records themselves are read.
        RecCnt = fMainTrd.subhed.reccnt
        Dim wkSize As UInteger = fMainTrd.subhed.recsize
        Call TrdChConv()
        Call TrdGrpConv()
        With fLink
            .serialno = SetByteToStr(fMainTrd.hed.serialno)
            .softversion = SetByteToStr(fMainTrd.hed.softver)
            .rectyp = 1
            .cno = UseCh
            .prevfname = SetByteToStr(fMainTrd.subhed.prevfname)
            .nextfname = SetByteToStr(fMainTrd.subhed.nextfname)
            .mngfname = SetByteToStr(fMainTrd.subhed.mngfname)
            .fname(0) = System.IO.Path.GetFileNameWithoutExtension(FilePath)
            .fcnt = 1
        End With
        ' The progress maximum stays at 0 for an empty file rather than dropping to -1.
        If RecCnt - 1 >= 0 Then
            dlgRead.PBar.Maximum = RecCnt - 1
        Else
            dlgRead.PBar.Maximum = 0
        End If
        ' Main-format files then supply events and comments from the same path. Failure is
        ' reported to TrendFileRead through RecCnt.
        Call ReadTrendRecord(FilePath, wkSize)
        Call ReadMainEvent(FilePath)
        Call ReadMainComment(FilePath)
        Return retcod
    End Function
    Private Function FileReadDST() As Integer
        Dim retcod As Integer
        'サブフォーマットトレンドファイル(*.dst)
        Call ReadSubTrend(FilePath)
        ' Same sequence as FileReadDMT for the sub format, with rectyp 2 and no event or comment
        ' sections.
        RecCnt = fSubTrd.subhed.reccnt
        Dim wkSize As UInteger = fSubTrd.subhed.recsize
        Call SubChConv()
        Call SubGrpConv()
        With fLink
            .serialno = SetByteToStr(fSubTrd.hed.serialno)
            .softversion = SetByteToStr(fSubTrd.hed.softver)
            .rectyp = 2
            .cno = UseCh
            .prevfname = SetByteToStr(fSubTrd.subhed.prevfname)
            .nextfname = SetByteToStr(fSubTrd.subhed.nextfname)
            .mngfname = SetByteToStr(fSubTrd.subhed.mngfname)
            .fname(0) = System.IO.Path.GetFileNameWithoutExtension(FilePath)
            .fcnt = 1
        End With
        If RecCnt - 1 >= 0 Then
            dlgRead.PBar.Maximum = RecCnt - 1
        Else
            dlgRead.PBar.Maximum = 0
        End If
        Call ReadTrendRecord(FilePath, wkSize)
        Return retcod
    End Function

End Class
