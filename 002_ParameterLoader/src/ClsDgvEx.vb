''' <summary>
''' The grid used on every FormChild page. Enter moves the current cell to the next column (to the
''' first column of the next row at the end of a row), as DlgQform expects when it sends {ENTER}.
''' The COL_xxx constants are the column indexes of the channel, group, pH and Modbus master grids.
''' </summary>
Public Class ClsDgvEx
    Inherits DataGridView

    'dgvExCh / dgvExAiCh
    Public Const COL_INPUT_RANGE As Integer = 0
    Public Const COL_UNIT As Integer = 1
    Public Const COL_RJC As Integer = 2
    Public Const COL_SCALING As Integer = 4
    Public Const COL_USE_SCALE_FILE As Integer = 14
    Public Const COL_REC_TYP As Integer = 20
    Public Const COL_HI_LMT_ACT As Integer = 23
    Public Const COL_HI_LMT_OC As Integer = 24
    Public Const COL_HI_HI_LMT_ACT As Integer = 26
    Public Const COL_HI_HI_LMT_OC As Integer = 27
    Public Const COL_LO_LMT_ACT As Integer = 29
    Public Const COL_LO_LMT_OC As Integer = 30
    Public Const COL_LO_LO_LMT_ACT As Integer = 32
    Public Const COL_LO_LO_LMT_OC As Integer = 33
    Public Const COL_AICH_RANGE As Integer = 0
    Public Const COL_AICH_UNIT As Integer = 1
    Public Const COL_AICH_RJC As Integer = 2
    Public Const COL_AICH_SCALING As Integer = 4

    'dgvExCal (the dgvExCh columns from 9 on)
    Public Const COL_CAL_AV_SCALE As Integer = 4
    Public Const COL_CAL_SCALE_FILE As Integer = 5
    Public Const COL_CAL_REC_TYPE As Integer = 11
    Public Const COL_CAL_HI_LIMIT_ACT As Integer = 14
    Public Const COL_CAL_HI_LIMIT_OC As Integer = 15
    Public Const COL_CAL_HI_HI_LIMIT_ACT As Integer = 17
    Public Const COL_CAL_HI_HI_LIMIT_OC As Integer = 18
    Public Const COL_CAL_LO_LIMIT_ACT As Integer = 20
    Public Const COL_CAL_LO_LIMIT_OC As Integer = 21
    Public Const COL_CAL_LO_LO_LIMIT_ACT As Integer = 23
    Public Const COL_CAL_LO_LO_LIMIT_OC As Integer = 24

    'dgvExGrp
    Public Const COL_GRP_USE As Integer = 0
    Public Const COL_GRP_AREA_GRP As Integer = 2
    Public Const COL_GRP_DEF_AL As Integer = 3
    Public Const COL_GRP_CH_EDIT As Integer = 4
    Public Const COL_GRP_SCL_EDIT As Integer = 5
    Public Const COL_GRP_PTN_EDIT As Integer = 6

    'dgvExPhCh
    Public Const COL_PHCH_NO As Integer = 1
    Public Const COL_PHCH_SCALE_NO As Integer = 4
    Public Const COL_PHCH_REC_TYP As Integer = 7

    'dgvExModMst
    Public Const COL_MODMST_MODREG As Integer = 2
    Public Const COL_MODMST_DATATYPE As Integer = 3

    ' Off Windows (Mono) a combo cell shows its own value (0, 1...) and its editor opens on the first
    ' item; show and select the DataSource row of the value, as .NET does.
    Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
        Dim r As Integer = ComboRow(e.ColumnIndex, e.Value)
        If r >= 0 Then
            With CType(Me.Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
                e.Value = CType(.DataSource, DataTable).Rows(r)(.DisplayMember)
            End With
            e.FormattingApplied = True
        End If
        MyBase.OnCellFormatting(e)
    End Sub

    Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
        Dim r As Integer = ComboRow(Me.CurrentCell.ColumnIndex, Me.CurrentCell.Value)
        If r >= 0 AndAlso TypeOf e.Control Is ComboBox Then CType(e.Control, ComboBox).SelectedIndex = r
        If Environment.OSVersion.Platform <> PlatformID.Win32NT AndAlso TypeOf e.Control Is ComboBox Then
            RemoveHandler CType(e.Control, ComboBox).SelectionChangeCommitted, AddressOf ComboEditor_Committed
            AddHandler CType(e.Control, ComboBox).SelectionChangeCommitted, AddressOf ComboEditor_Committed
        End If
        MyBase.OnEditingControlShowing(e)
    End Sub

    ' Off Windows (Mono) the editor's text is committed as the cell value, which fails for a value
    ' column; put the DataSource value of the chosen row in the cell and end the edit without it
    ' (Mono's CancelEdit raises no CellEndEdit, so raise it here).
    Private Sub ComboEditor_Committed(ByVal sender As Object, ByVal e As EventArgs)
        Dim cb As ComboBox = CType(sender, ComboBox)
        If Me.CurrentCell Is Nothing OrElse cb.SelectedIndex < 0 Then Exit Sub
        Dim cc As DataGridViewComboBoxColumn = TryCast(Me.Columns(Me.CurrentCell.ColumnIndex), DataGridViewComboBoxColumn)
        If cc Is Nothing OrElse Not TypeOf cc.DataSource Is DataTable Then Exit Sub
        Me.CurrentCell.Value = CType(cc.DataSource, DataTable).Rows(cb.SelectedIndex)(cc.ValueMember)
        Me.CancelEdit()
        Me.OnCellEndEdit(New DataGridViewCellEventArgs(Me.CurrentCell.ColumnIndex, Me.CurrentCell.RowIndex))
    End Sub

    Private Function ComboRow(ByVal col As Integer, ByVal value As Object) As Integer
        If Environment.OSVersion.Platform = PlatformID.Win32NT OrElse col < 0 OrElse value Is Nothing OrElse IsDBNull(value) Then Return -1
        Dim cc As DataGridViewComboBoxColumn = TryCast(Me.Columns(col), DataGridViewComboBoxColumn)
        If cc Is Nothing OrElse Not TypeOf cc.DataSource Is DataTable Then Return -1
        Dim tbl As DataTable = CType(cc.DataSource, DataTable)
        For i As Integer = 0 To tbl.Rows.Count - 1
            If CStr(tbl.Rows(i)(cc.ValueMember)) = CStr(value) Then Return i
        Next
        Return -1
    End Function

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If (keyData And Keys.KeyCode) = Keys.Enter Then
            Me.EndEdit()
            Return MoveToNextColumn()
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If e.KeyCode = Keys.Enter Then
            Return MoveToNextColumn()
        End If
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    '次の列へ（行末では次の行の先頭へ）
    Private Function MoveToNextColumn() As Boolean
        If Me.CurrentCell Is Nothing Then Return True
        Dim c As Integer = Me.CurrentCell.ColumnIndex
        Dim r As Integer = Me.CurrentCell.RowIndex
        Do
            c += 1
            If c >= Me.ColumnCount Then
                c = 0
                r += 1
                If r >= Me.RowCount Then Return True
            End If
            If Me.Columns(c).Visible AndAlso Me.Rows(r).Cells(c).Visible Then Exit Do
        Loop
        Me.CurrentCell = Me(c, r)
        Return True
    End Function
End Class
