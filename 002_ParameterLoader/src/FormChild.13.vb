Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

#Region "Channel Grid Event"
    ''' <summary>
    ''' Range (DlgType), unit (DlgUnit), colour (DlgColor) and alarm output (DlgDoNo) are chosen in
    ''' their dialogs, never typed; a cell greyed by a ChangeAct rule opens nothing.
    ''' </summary>
    Private Sub DgvCh_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim dgv As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim cell As DataGridViewCell = dgv(e.ColumnIndex, e.RowIndex)
        If cell.ReadOnly Then Exit Sub

        Try
            Select Case e.ColumnIndex - ChColOfs(dgv)
                Case 0      'レンジ
                    Dim dlg As New DlgType
                    dlg.tno = CInt(cell.Tag)
                    If dlg.ShowDialog(Me) = DialogResult.OK Then SetChRange(dgv, e.RowIndex, dlg.tno)
                    dlg.Dispose()
                Case 10     '単位
                    Dim dlg As New DlgUnit
                    If dlg.ShowDialog(Me) = DialogResult.OK Then
                        cell.Value = dlg.uname
                        gEditFlg = True
                    End If
                    dlg.Dispose()
                Case 13     '色
                    Dim dlg As New DlgColor
                    dlg.cno = CInt(cell.Tag)
                    If dlg.ShowDialog(Me) = DialogResult.OK Then
                        SetColorCell(cell, dlg.cno)
                        gEditFlg = True
                    End If
                    dlg.Dispose()
                Case 24, 27, 30, 33     '警報出力
                    Dim dlg As New DlgDoNo
                    dlg.dno = CInt(cell.Tag)
                    If dlg.ShowDialog(Me) = DialogResult.OK Then
                        SetDoCell(cell, dlg.dno)
                        gEditFlg = True
                    End If
                    dlg.Dispose()
            End Select
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' A new input type: its full range becomes the input range, then the type's rules apply.
    ''' </summary>
    Private Sub SetChRange(ByVal dgv As ClsDgvEx, ByVal row As Integer, ByVal typ As Integer)
        With dgv(0, row)
            If CInt(.Tag) <> typ Then
                dgv(5, row).Value = InpTypTbl(typ).rngL
                dgv(6, row).Value = InpTypTbl(typ).rngH
            End If
            .Tag = typ
            .Value = InpTypTbl(typ).typ & GetRangeStr(InpTypTbl(typ).rngL, InpTypTbl(typ).rngH, strTo)
        End With
        ChangeActRange(dgv, typ, row)
        ChangeActBurnout(dgv, typ, row)
        ChangeActRjc(dgv, typ, row)
        ReformatChRow(dgv, row)
        gEditFlg = True
    End Sub

    Private Sub DgvCh_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        Select Case e.ColumnIndex - ChColOfs(DirectCast(sender, ClsDgvEx))
            Case 0, 10, 13, 24, 27, 30, 33  'ダイアログで設定する列
                e.Cancel = True
        End Select
    End Sub

    Private Sub DgvCh_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        'ComboBoxセルでのF4キー操作用
        Dim dgv As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        If actflg = 1 Then
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    Private Sub DgvCh_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    Private Sub DgvCh_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        Dim dgv As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            dgvText = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            RemoveHandler dgvText.KeyPress, AddressOf dgvText_KeyPress
            Select Case dgv.CurrentCell.ColumnIndex - ChColOfs(dgv)
                Case 11     'タグ
                    dgvText.MaxLength = TAG_SIZE
                    AddHandler dgvText.KeyPress, AddressOf dgvText_KeyPress
                Case 12     'ラベル
                    dgvText.MaxLength = DTAG_SIZE
                    AddHandler dgvText.KeyPress, AddressOf dgvText_KeyPress
                Case Else
                    dgvText.MaxLength = 32767
            End Select
        End If
    End Sub

    Private Sub DgvCh_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim dgv As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        Dim flg As Boolean
        Try
            flg = ChkChValue(dgv, e.ColumnIndex, e.RowIndex, e.FormattedValue)
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try
        ' 範囲外の入力は破棄して元の値に戻す
        If flg = False Then dgv.CancelEdit()
    End Sub

    Private Sub DgvCh_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim dgv As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        Dim col As Integer = e.ColumnIndex
        Dim row As Integer = e.RowIndex
        Dim co As Integer = ChColOfs(dgv)

        Try
            Select Case col - co
                Case 2      'RJC
                    ChangeActRjc(dgv, CInt(dgv(0, row).Tag), row)
                Case 4      'スケーリング
                    ChangeActScaling(dgv, CInt(dgv(col, row).Value), row)
                Case 14     '目盛線モード
                    ChangeActScaleFile(dgv, CInt(dgv(col, row).Value), row)
                Case 23, 26, 29, 32     '警報種類
                    ChangeActAlmVal(dgv, CInt(dgv(col, row).Value), col + 2, row)
                Case 3, 9, 18, 19, 36   '整数
                    dgv(col, row).Value = Fix(Val(dgv(col, row).Value))
            End Select
            ' 小数点・スケーリングの変更も含め、数値を各列の小数点桁で表示し直す
            ReformatChRow(dgv, row)
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try
        gEditFlg = True

        ' TextBoxカット＆ペースト用
        If dgvText IsNot Nothing Then
            dgvText = Nothing
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Decimals GetParamCh stores with a column (dgvExCh numbering c): the input range takes the
    ''' type's, the scale column 9, gain 2, hysteresis 1, and the scale-line, offset and alarm
    ''' values column 9, or the type's when scaling is OFF. -1 for a column that is no fixed-point
    ''' number.
    ''' </summary>
    Private Function ChColDp(ByVal dgv As ClsDgvEx, ByVal c As Integer, ByVal row As Integer) As Integer
        Dim co As Integer = ChColOfs(dgv)
        Select Case c
            Case 5, 6
                Return InpTypTbl(CInt(dgv(0, row).Tag)).dpt
            Case 7, 8
                Return CInt(Val(dgv(9 + co, row).Value))
            Case 22
                Return 2
            Case 35
                Return 1
            Case 15, 16, 21, 25, 28, 31, 34
                If co = 0 AndAlso CInt(dgv(4, row).Value) = 0 Then Return InpTypTbl(CInt(dgv(0, row).Tag)).dpt
                Return CInt(Val(dgv(9 + co, row).Value))
        End Select
        Return -1
    End Function

    Private Sub ReformatChRow(ByVal dgv As ClsDgvEx, ByVal row As Integer)
        Dim co As Integer = ChColOfs(dgv)
        Dim c, dp As Integer
        For c = -co To 36
            dp = ChColDp(dgv, c, row)
            If 0 <= dp AndAlso dp < FMT_DP.Length AndAlso IsNumeric(dgv(c + co, row).Value) Then
                dgv(c + co, row).Value = Format(CDbl(dgv(c + co, row).Value), FMT_DP(dp))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Limits of a channel cell (col is the grid's own column). A fixed-point value must keep its
    ''' stored integer within ±32000; the input range must lie inside the type's range.
    ''' </summary>
    Private Function ChkChValue(ByVal dgv As ClsDgvEx, ByVal col As Integer, ByVal row As Integer, ByVal x As Object) As Boolean
        Dim c As Integer = col - ChColOfs(dgv)
        Dim dp As Integer = ChColDp(dgv, c, row)
        Dim lim As Single

        Select Case c
            Case 3      'RJC CH
                Return CheckLoHi(x, 1, CH_MAX)
            Case 5, 6   '入力範囲
                Dim typ As Integer = CInt(dgv(0, row).Tag)
                Return CheckLoHi(x, CSng(InpTypTbl(typ).rngL), CSng(InpTypTbl(typ).rngH))
            Case 9      '小数点
                Return CheckLoHi(x, 0, FMT_DP.Length - 1)
            Case 18     '目盛線数
                Return CheckLoHi(x, 0, 20)
            Case 19     'フィルタ
                Return CheckLoHi(x, 0, 99)
            Case 36     '警報遅延
                Return CheckLoHi(x, 0, 300)
        End Select
        If dp < 0 Then Return True
        If dp >= FMT_DP.Length Then Return False
        lim = CSng(SHORT_MAX / (10 ^ dp))
        If c = 35 Then Return CheckLoHi(x, 0.0F, lim)     'ヒステリシス
        Return CheckLoHi(x, -lim, lim)
    End Function
#End Region

#Region "Formula Grid Event"
    Private Sub dgvExEdit_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim f As Integer
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim dlg As New DlgFormula
        dlg.chno = e.RowIndex
        dlg.fno = e.ColumnIndex
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            For f = 0 To FORMULA_CNT - 1
                dgvExEdit(f, e.RowIndex).Value = DlgFormula.GetStrFormula(gFormulaTbl.ch(e.RowIndex).fm(f))
            Next
            gEditFlg = True
        End If
        dlg.Dispose()
    End Sub

    Private Sub dgvExQfrm_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim dlg As New DlgQform
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            DispParamChCalQ()
            gEditFlg = True
        End If
        dlg.Dispose()
    End Sub

    Private Sub dgvExConst_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim dgv As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        Try
            ' 値は格納する整数、小数点は桁数
            dgv(e.ColumnIndex, e.RowIndex).Value = Fix(Val(dgv(e.ColumnIndex, e.RowIndex).Value))
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try
        gEditFlg = True
        If dgvText IsNot Nothing Then
            dgvText = Nothing
        End If
    End Sub

    Private Sub dgvExConst_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    Private Sub dgvExConst_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    Private Sub dgvExConst_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True
        Try
            Select Case e.ColumnIndex
                Case 0
                    flg = CheckLoHi(e.FormattedValue, CInt(SHORT_MIN), CInt(SHORT_MAX))
                Case 1
                    flg = CheckLoHi(e.FormattedValue, 0, FMT_DP.Length - 1)
            End Select
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try
        If flg = False Then DirectCast(sender, ClsDgvEx).CancelEdit()
    End Sub
#End Region

    ''' <summary>
    ''' The remote AI grid shows one unit at a time: keep the unit being left, then move the grid to
    ''' the chosen page and show that unit.
    ''' </summary>
    Private Sub TabRID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabRID.SelectedIndexChanged
        Dim rid As Integer = TabRID.SelectedIndex
        If rid < 0 OrElse rid = SelRID Then Exit Sub
        Dim flg As Boolean = gEditFlg
        Try
            dgvExAiCh.EndEdit()
            GetParamCh(dgvExAiCh, SelRID)
            TpRID(rid).Controls.Add(dgvExAiCh)
            DispParamCh(dgvExAiCh, rid)
            SelRID = rid
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            TabRID.SelectedIndex = SelRID
        End Try
        ' 表示の切替だけでは編集扱いにしない
        gEditFlg = flg
    End Sub

#Region "Check"
    ''' <summary>
    ''' Runs before a save or a write to the device: commits the grid edits, then checks the
    ''' channel pages (values within their limits, low below high), the constants and the IP
    ''' addresses. The first fault is selected and reported, and -1 stops the caller.
    ''' </summary>
    Public Function ChkParamData() As Integer
        Dim i As Integer

        ' 編集中のセルを確定する
        For Each ctl As Control In GetAllControls(Me)
            If TypeOf ctl Is ClsDgvEx Then CType(ctl, ClsDgvEx).EndEdit()
        Next

        For Each dgv As ClsDgvEx In New ClsDgvEx() {dgvExCh, dgvExCal, dgvExAiCh}
            If ChkChGrid(dgv) = -1 Then Return -1
        Next

        ' 定数
        For i = 0 To dgvExConst.RowCount - 1
            If Not CheckLoHi(dgvExConst(0, i).Value, CInt(SHORT_MIN), CInt(SHORT_MAX)) Then
                Return ChkErr(dgvExConst, 0, i, 13)
            ElseIf Not CheckLoHi(dgvExConst(1, i).Value, 0, FMT_DP.Length - 1) Then
                Return ChkErr(dgvExConst, 1, i, 13)
            End If
        Next

        ' IPアドレス（自局とサブネットは必須、他は空欄可）
        For Each adrs As TextBox() In New TextBox()() {TextIP, TextSnet, TextGw, TextDns, TextSlvA, TextSlvB, TextSlvC}
            If Not ChkIpAdrs(adrs, adrs Is TextIP OrElse adrs Is TextSnet) Then
                SelectPage(adrs(0))
                adrs(0).Focus()
                MsgBoxEx(Me, GetXmlMsg(gCulture, "msg", 14), MsgBoxStyle.Exclamation)
                Return -1
            End If
        Next

        Return 0
    End Function

    Private Function ChkChGrid(ByVal dgv As ClsDgvEx) As Integer
        Dim co As Integer = ChColOfs(dgv)
        Dim r, c As Integer
        For r = 0 To dgv.RowCount - 1
            For c = 0 To dgv.ColumnCount - 1
                If Not ChkChValue(dgv, c, r, dgv(c, r).Value) Then Return ChkErr(dgv, c, r, 13)
            Next
            ' 下限＜上限（入力範囲・スケール・目盛線の、使われているもの）
            For Each c In New Integer() {5 + co, 7 + co, 15 + co}
                If c >= 0 AndAlso Not dgv(c, r).ReadOnly Then
                    If CDbl(dgv(c, r).Value) >= CDbl(dgv(c + 1, r).Value) Then Return ChkErr(dgv, c, r, 12)
                End If
            Next
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Selects the cell, shows message no ({0} the row, {1} the column) and returns -1.
    ''' </summary>
    Private Function ChkErr(ByVal dgv As ClsDgvEx, ByVal col As Integer, ByVal row As Integer, ByVal no As Integer) As Integer
        Dim rname As String = CStr(dgv.Rows(row).HeaderCell.Value)
        If dgv Is dgvExAiCh Then rname = FCodeToStr(CShort(OFFSET_RAI + 1 + SelRID * 6 + row))
        SelectPage(dgv)
        If dgv.Columns(col).Visible Then dgv.CurrentCell = dgv(col, row)
        MsgBoxEx(Me, String.Format(GetXmlMsg(gCulture, "msg", no), rname, dgv.Columns(col).HeaderText), MsgBoxStyle.Exclamation)
        Return -1
    End Function

    ''' <summary>
    ''' Brings forward every tab page that holds the control.
    ''' </summary>
    Private Sub SelectPage(ByVal ctl As Control)
        Dim p As Control = ctl.Parent
        Do While p IsNot Nothing
            If TypeOf p Is TabPage AndAlso TypeOf p.Parent Is TabControl Then
                CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            End If
            p = p.Parent
        Loop
    End Sub

    ''' <summary>
    ''' An address is four boxes of 0 to 255, digits only; all four empty is allowed unless need.
    ''' </summary>
    Private Function ChkIpAdrs(ByVal tbox() As TextBox, ByVal need As Boolean) As Boolean
        Dim n As Integer = 0
        For Each tb As TextBox In tbox
            If tb.Text <> "" Then n += 1
        Next
        If n = 0 Then Return Not need
        For Each tb As TextBox In tbox
            If tb.Text Like "*[!0-9]*" OrElse Not CheckLoHi(tb.Text, 0, 255) Then Return False
        Next
        Return True
    End Function
#End Region

End Class
