' Event handlers for the parameter grids on this child form, plus a routine that redraws every
' parameter section. Each editable grid follows the same order. EditingControlShowing gives some
' text editors a length limit and a KeyPress handler and keeps the editor in the shared dgvText
' field. CellValidating checks the typed text with CheckLoHi and reverts the cell when the check
' fails. CellEndEdit converts or reformats the committed value, clears dgvText and resets the
' cursor. For the MMW Inf. and MMEWrt grids, the type chosen in one column decides which of the
' other cells in that row can be edited.
Imports System.Resources

Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after the edited value is committed. Columns 2, 3 and 8 are converted with CSng and
    ''' reformatted through FMT_DP. Columns 5 and 6 are reduced to whole numbers.
    ''' </summary>
    Private Sub dgvExPhCh_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim idp As Integer
        Dim r As Integer

        idp = UpdPhDp.Value : r = e.RowIndex

        Dim mydgv As ClsDgvEx = sender

        ' If CSng fails, for example on an empty cell, control goes to the Catch and its message
        ' is shown, and the cell keeps the text it had.
        Try
            Select Case mydgv.CurrentCell.ColumnIndex
                Case 2, 3 '　最大,　最小
                    ' Only the first row follows the decimal-place setting from UpdPhDp; every
                    ' other row is always formatted with FMT_DP(1).
                    If (r = 0) Then
                        mydgv.CurrentCell.Value = Format(CSng(mydgv.CurrentCell.Value), FMT_DP(idp))
                    Else
                        mydgv.CurrentCell.Value = Format(CSng(mydgv.CurrentCell.Value), FMT_DP(1))
                    End If
                Case 5 '　１チャネル目
                    ' Val reads the leading numeric part and Fix truncates toward zero: "12.7"
                    ' gives 12, "-3.9" gives -3, and text that does not start with a number gives
                    ' 0. This conversion therefore does not throw on ordinary text.
                    mydgv.CurrentCell.Value = Fix(Val(mydgv.CurrentCell.Value))
                Case 6 '　チャネル数
                    mydgv.CurrentCell.Value = Fix(Val(mydgv.CurrentCell.Value))
                Case 8 '　校正気体濃度（ZERO)
                    If (r = 0) Then
                        mydgv.CurrentCell.Value = Format(CSng(mydgv.CurrentCell.Value), FMT_DP(idp))
                    Else
                        mydgv.CurrentCell.Value = Format(CSng(mydgv.CurrentCell.Value), FMT_DP(1))
                    End If
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try

        mydgv = Nothing

        '　TextBoxカット＆ペースト用
        If dgvText IsNot Nothing Then
            ' After the edit ends, the shared field no longer points at this grid's editing text
            ' box.
            dgvText = Nothing
        End If
        ' Restores the arrow cursor whenever an edit finishes, whatever cursor was set while
        ' editing.
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Only while actflg is 1, entering a combo-box column sends F4, the standard key that opens a
    ''' combo box's list, so the drop-down appears without a click.
    ''' </summary>
    Private Sub dgvExAll_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        'ComboBoxセルでのF4キー操作用
        Dim dgv As ClsDgvEx = sender

        If actflg = 1 Then
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError replaces the grid's default error dialog. Because only Cancel is set and
    ''' ThrowException is left alone, a conversion or formatting error is dropped without a message.
    ''' </summary>
    Private Sub dgvExAll_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Checks e.FormattedValue, the text as typed, before it is committed. The allowed range for
    ''' columns 1 and 2 depends on the electrode selection.
    ''' </summary>
    Private Sub dgvExPhAlm_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True

        Dim mydgv As ClsDgvEx = sender

        Dim idp As Integer

        idp = UpdPhDp.Value

        Try
            Select Case e.ColumnIndex
                Case 1 '　アラーム設定値
                    ' Electrode selections 0 and 1 allow 0 to 14 in both columns. Any other
                    ' selection narrows column 1 to -1.5 to 1.5 and column 2 to 0 to 3.
                    If ComboElectrode.SelectedIndex = 0 Or ComboElectrode.SelectedIndex = 1 Then
                        flg = CheckLoHi(e.FormattedValue, 0, 14)
                    Else
                        flg = CheckLoHi(e.FormattedValue, -1.5F, 1.5F)
                    End If
                Case 2 '　平均化時間
                    If ComboElectrode.SelectedIndex = 0 Or ComboElectrode.SelectedIndex = 1 Then
                        flg = CheckLoHi(e.FormattedValue, 0, 14)
                    Else
                        flg = CheckLoHi(e.FormattedValue, 0, 3)
                    End If
                Case 3 '　ラグタイム
                    flg = CheckLoHi(e.FormattedValue, 0, 300)
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try

        ' A failed check, or an exception, puts back the value the cell had before editing.
        ' e.Cancel is not set, so focus can still leave the cell.
        If flg = False Then
            mydgv.CancelEdit()
        End If

        mydgv = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the PhCh grid, columns 1 and 2 here use the UpdPhDp decimal setting on every row.
    ''' Column 3 is stored as a truncated whole number.
    ''' </summary>
    Private Sub dgvExPhAlm_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim idp As Integer
        Dim r As Integer

        idp = UpdPhDp.Value : r = e.RowIndex

        Dim mydgv As ClsDgvEx = sender

        Try
            Select Case mydgv.CurrentCell.ColumnIndex
                Case 1 '　アラーム設定
                    mydgv.CurrentCell.Value = Format(CSng(mydgv.CurrentCell.Value), FMT_DP(idp))
                Case 2 '　平均化時間
                    mydgv.CurrentCell.Value = Format(CSng(mydgv.CurrentCell.Value), FMT_DP(idp))
                Case 3 '　ラグタイム
                    mydgv.CurrentCell.Value = Fix(Val(mydgv.CurrentCell.Value))
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try

        mydgv = Nothing

        '　TextBoxカット＆ペースト用
        If dgvText IsNot Nothing Then
            dgvText = Nothing
        End If
        Me.Cursor = Cursors.Arrow

    End Sub

#Region "積算"
    ''' <summary>
    ''' The integration grid repeats the combo-entry, data-error, validate and end-edit pattern of
    ''' the alarm grid.
    ''' </summary>
    Private Sub dgvExPhInt_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        'ComboBoxセルでのF4キー操作用
        Dim dgv As ClsDgvEx = sender

        If actflg = 1 Then
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    Private Sub dgvExPhInt_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Columns 1 and 2 both accept 0 to 600. If CheckLoHi accepts a value such as 12.5,
    ''' dgvExPhInt_CellEndEdit then stores it as 12.
    ''' </summary>
    Private Sub dgvExPhInt_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True

        Dim mydgv As ClsDgvEx = sender

        Dim idp As Integer

        idp = UpdPhDp.Value

        Try
            Select Case e.ColumnIndex
                Case 1 '　アラーム設定値
                    flg = CheckLoHi(e.FormattedValue, 0, 600)
                Case 2 '　ラグタイム
                    flg = CheckLoHi(e.FormattedValue, 0, 600)
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try

        If flg = False Then
            mydgv.CancelEdit()
        End If

        mydgv = Nothing
    End Sub

    Private Sub dgvExPhInt_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim idp As Integer
        Dim r As Integer

        idp = UpdPhDp.Value : r = e.RowIndex

        Dim mydgv As ClsDgvEx = sender

        Try
            Select Case mydgv.CurrentCell.ColumnIndex
                Case 1 '　アラーム設定
                    mydgv.CurrentCell.Value = Fix(Val(mydgv.CurrentCell.Value))
                Case 2 '　ラグタイム
                    mydgv.CurrentCell.Value = Fix(Val(mydgv.CurrentCell.Value))
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try

        mydgv = Nothing

        '　TextBoxカット＆ペースト用
        If dgvText IsNot Nothing Then
            dgvText = Nothing
        End If
        Me.Cursor = Cursors.Arrow

    End Sub
#End Region

    ''' <summary>
    ''' Same F4 drop-down behaviour as the other grids, gated by actflg.
    ''' </summary>
    Private Sub dgvExPhErr_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        'ComboBoxセルでのF4キー操作用
        Dim dgv As ClsDgvEx = sender

        If actflg = 1 Then
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    Private Sub dgvExPhErr_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Whenever this grid gains focus, the toolbar and menu Copy and Paste items of the parent form
    ''' are disabled. Nothing in this handler turns them back on. ParentForm is assigned to a
    ''' FormMain variable, so the host form has to be a FormMain.
    ''' </summary>
    Private Sub dgvExPhErr_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mainFrm As FormMain
        mainFrm = Me.ParentForm

        mainFrm.TbarCopy.Enabled = False
        mainFrm.MenuEditCopy.Enabled = False
        mainFrm.TbarPaste.Enabled = False
        mainFrm.MenuEditPaste.Enabled = False
    End Sub

    ''' <summary>
    ''' Only column 0 is range-checked, from 0 to 600; other columns pass unchecked.
    ''' </summary>
    Private Sub dgvExPhErr_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True

        Dim mydgv As ClsDgvEx = sender

        Try
            Select Case e.ColumnIndex
                Case 0 '　入／切
                    flg = CheckLoHi(e.FormattedValue, 0, 600)
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try

        If flg = False Then
            mydgv.CancelEdit()
        End If

        mydgv = Nothing
    End Sub

#Region "MMW Inf.タブ"

    ''' <summary>
    ''' MMW Inf. grid: opens combo drop-downs on entry while actflg is 1.
    ''' </summary>
    Private Sub dgvExMMWInf_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        'ComboBoxセルでのF4キー操作用
        Dim dgv As ClsDgvEx = sender

        If actflg = 1 Then
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    Private Sub dgvExMMWInf_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    Private Sub dgvExMMWInf_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' Column 2 has no range check here; after commit its value drives ChangeActMMWI instead.
    ''' Column 3 is capped by OFFSET_RAI, and column 5 allows 1 to 16.
    ''' </summary>
    Private Sub dgvExMMWInf_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True
        Dim mydgv As ClsDgvEx = sender

        Try
            Select Case e.ColumnIndex
                Case 0 'シーケンサ先頭アドレス番号
                    flg = CheckLoHi(e.FormattedValue, 0, 247)
                Case 1 '　ユニット種別
                    flg = CheckLoHi(e.FormattedValue, 0, 9999)
                Case 3 '　モジュール数
                    flg = CheckLoHi(e.FormattedValue, 1, OFFSET_RAI)
                Case 4 '　点数／ユニット
                    flg = CheckLoHi(e.FormattedValue, 1, 100)
                Case 5 '　先頭入出力番号
                    flg = CheckLoHi(e.FormattedValue, 1, 16)
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try

        If flg = False Then
            mydgv.CancelEdit()
        End If
    End Sub

    ' TextBox
    ''' <summary>
    ''' Only column 0 gets the 16-character limit and the KeyPress handler. Combo cells are left
    ''' alone.
    ''' </summary>
    Private Sub dgvExMMWInf_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)

        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
        Else
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                If CType(sender, ClsDgvEx).CurrentCell.ColumnIndex = 0 Then
                    dgvText = CType(e.Control, DataGridViewTextBoxEditingControl)
                    ' The grid reuses its editing control across cells, so the handler is removed
                    ' before it is added again. Otherwise dgvText_KeyPress would fire more than
                    ' once per key. RemoveHandler does nothing when the handler is not attached.
                    RemoveHandler dgvText.KeyPress, _
                        New KeyPressEventHandler(AddressOf dgvText_KeyPress)
                    dgvText.MaxLength = 16
                    AddHandler dgvText.KeyPress, _
                        New KeyPressEventHandler(AddressOf dgvText_KeyPress)
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' The column 2 value is converted to Integer implicitly; a non-numeric value throws, its
    ''' message is shown, and the row's cell layout is left as it was.
    ''' </summary>
    Private Sub dgvExMMWInf_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        Dim mydgv As ClsDgvEx = sender

        Try
            If mydgv.CurrentCell.ColumnIndex = 2 Then   ' 入出力種別
                Dim typ As Integer = mydgv.CurrentCell.Value
                ChangeActMMWI(typ, e.RowIndex)
            End If
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try

        ' TextBoxカット＆ペースト用
        If dgvText IsNot Nothing Then
            dgvText = Nothing
        End If
        Me.Cursor = Cursors.Arrow

    End Sub
    ''' <summary>
    ''' Switches one row between two layouts. Type 0 unlocks column 3 and locks column 4; any other
    ''' value does the reverse. The back color always mirrors the lock: white for editable, gray for
    ''' read-only. For example, typ 1 on row 2 makes cell (3,2) gray and read-only and cell (4,2)
    ''' white and editable.
    ''' </summary>
    Private Sub ChangeActMMWI(typ As Integer, ridx As Integer)
        If typ = 0 Then
            dgvExMMWInf.Item(3, ridx).ReadOnly = False
            dgvExMMWInf.Item(3, ridx).Style.BackColor = Color.White
            dgvExMMWInf.Item(4, ridx).ReadOnly = True
            dgvExMMWInf.Item(4, ridx).Style.BackColor = Color.Gray
        Else
            dgvExMMWInf.Item(3, ridx).ReadOnly = True
            dgvExMMWInf.Item(3, ridx).Style.BackColor = Color.Gray
            dgvExMMWInf.Item(4, ridx).ReadOnly = False
            dgvExMMWInf.Item(4, ridx).Style.BackColor = Color.White
        End If
    End Sub
#End Region

#Region "MMR Write Timing"

    ''' <summary>
    ''' Like the other grids, handling DataError here keeps the default error dialog from appearing.
    ''' </summary>
    Private Sub dgvExMMRwrt_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    Private Sub dgvExMMRwrt_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' Only column 1 is checked, from 1 to 24; a failure reverts the cell through CancelEdit.
    ''' </summary>
    Private Sub dgvExMMRwrt_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True
        Dim mydgv As ClsDgvEx = sender

        Try
            Select Case e.ColumnIndex
                Case 1 ' Write Speed
                    flg = CheckLoHi(e.FormattedValue, 1, 24)
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try

        If flg = False Then
            mydgv.CancelEdit()
        End If

        mydgv = Nothing
    End Sub

    ''' <summary>
    ''' MMG Write Timing設定用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvExMMGWrt_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True
        Dim mydgv As ClsDgvEx = sender

        Try
            ' Only column 2 is range-checked, 1 to 24. Column 1 is the text column limited to 8
            ' characters by dgvExMMGWrt_EditingControlShowing.
            Select Case e.ColumnIndex
                Case 2 ' Write Speed
                    flg = CheckLoHi(e.FormattedValue, 1, 24)
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try

        If flg = False Then
            mydgv.CancelEdit()
        End If
    End Sub

    ''' <summary>
    ''' Only a text editor in column 1 gets the 8-character limit and the KeyPress handler. Any
    ''' other editor type, or another column, is left unchanged.
    ''' </summary>
    Private Sub dgvExMMGWrt_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)

        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            If CType(sender, ClsDgvEx).CurrentCell.ColumnIndex = 1 Then
                dgvText = CType(e.Control, DataGridViewTextBoxEditingControl)
                RemoveHandler dgvText.KeyPress, _
                    New KeyPressEventHandler(AddressOf dgvText_KeyPress)
                dgvText.MaxLength = 8
                AddHandler dgvText.KeyPress, _
                    New KeyPressEventHandler(AddressOf dgvText_KeyPress)
            End If
        End If

    End Sub

    ''' <summary>
    ''' This grid has no value conversion after editing; only the shared editor reference and the
    ''' cursor are reset.
    ''' </summary>
    Private Sub dgvExMMGWrt_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        ' TextBoxカット＆ペースト用
        If dgvText IsNot Nothing Then
            dgvText = Nothing
        End If
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' MMEWrt grid: same F4 drop-down behaviour on entering a combo column.
    ''' </summary>
    Private Sub dgvExMMEWrt_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        'ComboBoxセルでのF4キー操作用
        Dim dgv As ClsDgvEx = sender

        If actflg = 1 Then
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    Private Sub dgvExMMEWrt_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    Private Sub dgvExMMEWrt_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    Private Sub dgvExMMEWrt_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True
        Dim mydgv As ClsDgvEx = sender

        Try
            Select Case e.ColumnIndex
                Case 1 ' No.
                    ' Column 0 of the same row sets the range for column 1. Types 2 and 3 use 1 to
                    ' OFFSET_RAI, and types 4 and 5 use 1 to 9. Any other type leaves flg True, so
                    ' column 1 is accepted unchecked. The comparison is late-bound on the Object
                    ' value; for example, a cell holding 4 selects the 1 to 9 range.
                    Dim data As Object = mydgv.Item(0, e.RowIndex).Value
                    If data = 2 OrElse data = 3 Then   ' RAI設定
                        flg = CheckLoHi(e.FormattedValue, 1, OFFSET_RAI)
                    ElseIf data = 4 OrElse data = 5 Then   ' SW/CH設定
                        flg = CheckLoHi(e.FormattedValue, 1, 9)
                    End If
                Case 2 ' Write Interval
                    ' Column 2 allows 1 to 4 and column 3 allows 1 to 24, whatever the row's type.
                    flg = CheckLoHi(e.FormattedValue, 1, 4)
                Case 3 ' Write Speed
                    flg = CheckLoHi(e.FormattedValue, 1, 24)
            End Select
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try

        If flg = False Then
            mydgv.CancelEdit()
        End If
    End Sub

    ''' <summary>
    ''' Only a text editor in column 0 gets the 16-character limit and the KeyPress handler; combo
    ''' editors are skipped.
    ''' </summary>
    Private Sub dgvExMMEWrt_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)

        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
        Else
            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                If CType(sender, ClsDgvEx).CurrentCell.ColumnIndex = 0 Then
                    dgvText = CType(e.Control, DataGridViewTextBoxEditingControl)
                    RemoveHandler dgvText.KeyPress, _
                        New KeyPressEventHandler(AddressOf dgvText_KeyPress)
                    dgvText.MaxLength = 16
                    AddHandler dgvText.KeyPress, _
                        New KeyPressEventHandler(AddressOf dgvText_KeyPress)
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' After column 0 changes, the row's lock and color layout is applied again through
    ''' ChangeActMMEW. A value that cannot become an Integer is reported and leaves the layout
    ''' unchanged.
    ''' </summary>
    Private Sub dgvExMMEWrt_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        Dim mydgv As ClsDgvEx = sender

        Try
            If mydgv.CurrentCell.ColumnIndex = 0 Then   ' Data Type
                Dim tm As Integer = mydgv.CurrentCell.Value
                ChangeActMMEW(tm, e.RowIndex)
            End If
        Catch ex As Exception
            ' バリデーション例外
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try

        ' TextBoxカット＆ペースト用
        If dgvText IsNot Nothing Then
            dgvText = Nothing
        End If
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Sets which of columns 1 and 2 can be edited in one row, based on the type in column 0. This
    ''' matches the ranges used in dgvExMMEWrt_CellValidating.
    ''' </summary>
    Private Sub ChangeActMMEW(tm As Integer, ridx As Integer)

        If tm = 4 Or tm = 5 Then
            dgvExMMEWrt.Item(1, ridx).ReadOnly = False
            dgvExMMEWrt.Item(1, ridx).Style.BackColor = Color.White
            dgvExMMEWrt.Item(2, ridx).ReadOnly = True
            dgvExMMEWrt.Item(2, ridx).Style.BackColor = Color.Gray

            ' While MenuDispRec is unchecked, switching to type 4 or 5 caps column 1 at 2: a
            ' stored 7 becomes 2, and a stored 1 is kept.
            If Not CType(ParentForm, FormMain).MenuDispRec.Checked Then
                If 2 < dgvExMMEWrt.Item(1, ridx).Value Then
                    dgvExMMEWrt.Item(1, ridx).Value = 2
                End If
            End If

        Else
            ' Types 2 and 3 unlock both columns 1 and 2. Any other type, for example 0 or 1, locks
            ' both and shows them gray.
            For c As Integer = 1 To 2
                Dim cell As DataGridViewCell = dgvExMMEWrt(c, ridx)
                If tm = 2 Or tm = 3 Then
                    cell.ReadOnly = False
                    cell.Style.BackColor = Color.White
                Else
                    cell.ReadOnly = True
                    cell.Style.BackColor = Color.Gray
                End If
                cell = Nothing
            Next
        End If
    End Sub
#End Region


    '******************************************************************************
    '　機能：パラメータのデータをディスプレイに表示する
    ' 
    '　引数：なし
    '
    '　戻値：なし
    '
    '******************************************************************************
    Public Sub DispParamData()
        Dim i As Integer
        ' The comma-separated message text is split into one entry per display step below, indexed
        ' by i.
        Dim msg() As String = Split(GetXmlMsg(gCulture, "msg", 28), ",")

        ' i is raised only after each step returns, so the Catch reports msg(i) for the step that
        ' failed. An exception in DispParamCal shows msg(4). The first failure skips all later
        ' steps, and there are twelve steps, indexed 0 to 11.
        Try
            ' 共通情報
            i = 0
            DispParamCh(dgvExCh, 0)
            i = i + 1
            DispParamCh(dgvExCal, 0)
            i = i + 1
            ' Unlike the two calls above, which pass 0, this one passes the tab index currently
            ' selected in TabRID.
            DispParamCh(dgvExAiCh, TabRID.SelectedIndex)
            i = i + 1
            DispParamChCal()
            i = i + 1
            DispParamCal()
            i = i + 1
            DispParamDisp()
            i = i + 1
            DispParamRcd()
            i = i + 1
            DispParamElse()
            i = i + 1
            DispParamSystem()
            i = i + 1
            DispParamRAI()
            i = i + 1
            DispParamPH()
            i = i + 1
            DispParamPDisp()
        Catch ex As Exception
            MsgBoxEx(Me, msg(i) & Space(1) & ex.Message, MsgBoxStyle.Critical)
        End Try

        ' Cleared after the Try, so it is reset even when a display step failed.
        gEditFlg = False
    End Sub

End Class
