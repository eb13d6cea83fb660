' Creates the form's parameter-editing DataGridViews, places each one in its container, gives it
' fixed columns and attaches its event handlers. Every initializer follows the same steps: it sets
' the grid's behaviour and layout, adds the grid to its panel or group box, and adds text and
' combo columns whose headers come from GetXmlMsg text split on commas. It then binds the combo
' columns by index to lookup tables held in PublicDefine and subscribes the grid's events.
' LostFocus and CellMouseDown go to the shared Dgv_ handlers on every grid, and most grids also
' share Dgv_GotFocus and the CMenuDgv menu.
Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

    '----- DataGridView項目の高さ -----

    '<Window 3-1>
    ''' <summary>
    ''' Builds the phase error grid inside Panel5: one text column, a PH name combo, then an OnTime
    ''' and an OffTime combo for each of six groups. dgvExPhErr must already hold an instance when
    ''' this runs, since the field is declared without New; each initializer below has the same
    ''' precondition for its own grid.
    ''' </summary>
    Private Sub dgvExPhErr_Initialize()
        ' Inside this outer With, the leading dot means the grid. The nested With on Columns below
        ' changes it to the column collection until its End With, so the AddHandler lines after it
        ' act on the grid again.
        With dgvExPhErr
            .Name = "dgvExPhErr"
            ' With these five flags off, users cannot add, delete, reorder or resize rows or
            ' columns, so only code changes the row count and the layout set here.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            ' Copying cells to the clipboard leaves out the column and row header text, so only
            ' cell values are pasted elsewhere.
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            ' The header height is computed from COL_HED_HI and staticASFactor, as in most grids
            ' in this class. dgvExPDsp uses a literal 32 instead.
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersVisible = True
            .RowHeadersWidth = AutoScaleCalWidth(66, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' CellSelect together with MultiSelect = False below allows at most one selected cell
            ' at a time.
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            ' With DockStyle.Top the height of 75 still applies, while the width follows Panel5.
            .Size = New Size(510, 75)
            .MultiSelect = False
            ' When a data source is attached later, it cannot create extra columns, so the grid
            ' keeps only the columns added in this method.
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = PublicDefine.GeneralTbl(1)
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Dock = DockStyle.Top

            ' The grid is added to Panel5 before any column exists, and the Dock setting above
            ' places it against the panel's top edge.
            Panel5.Controls.Add(dgvExPhErr)

            Dim item_pherr() As String
            Dim item_pherrcont() As String
            ' Both lists are split on commas, so a header cannot contain a comma. item_pherr must
            ' have at least four entries (indices 0–3) and item_pherrcont at least six. A shorter
            ' list raises IndexOutOfRangeException at the first missing index.
            item_pherr = Split(GetXmlMsg(PublicDefine.gCulture, "item_pherr", 0), ",")
            item_pherrcont = Split(GetXmlMsg(PublicDefine.gCulture, "item_pherrcont", 0), ",")

            ' The order of the Add calls fixes the column indices used by the casts below: column
            ' 0 is text and column 1 is the PH name combo.
            AddTextBoxColumn(dgvExPhErr, item_pherr(0), DataGridViewContentAlignment.MiddleRight, staticASFactor, 90)
            AddComboBoxColumn(dgvExPhErr, item_pherr(1), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 90)
            ' Each pass adds two combo columns whose header is the group name, a line break, and
            ' then item_pherr(2) or item_pherr(3). Six passes add columns 2 to 13, so the grid has
            ' 14 columns.
            For idx As Integer = 0 To 5
                AddComboBoxColumn(dgvExPhErr, item_pherrcont(idx) & vbCrLf & item_pherr(2), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 90)
                AddComboBoxColumn(dgvExPhErr, item_pherrcont(idx) & vbCrLf & item_pherr(3), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 90)
            Next

            With dgvExPhErr.Columns
                'PH名
                DirectCast(.Item(1), DataGridViewComboBoxColumn).DataSource = PublicDefine.PhCurTable
                ' Each bound table must expose members named "Display" and "Value". The cell
                ' stores the Value member and shows the matching Display text.
                DirectCast(.Item(1), DataGridViewComboBoxColumn).DisplayMember = "Display"
                DirectCast(.Item(1), DataGridViewComboBoxColumn).ValueMember = "Value"

                ' The column index is computed from the group. For idx = 0 the OnTime column is 2
                ' and the OffTime column is 3; for idx = 5 they are 12 and 13. DirectCast raises
                ' InvalidCastException if a column at one of these indices is not a combo column,
                ' so the index formula and the add loop above must stay in step.
                For idx As Integer = 0 To 5
                    'OnTime
                    DirectCast(.Item(idx * 2 + 2), DataGridViewComboBoxColumn).DataSource = PublicDefine.OnOffTable
                    DirectCast(.Item(idx * 2 + 2), DataGridViewComboBoxColumn).DisplayMember = "Display"
                    DirectCast(.Item(idx * 2 + 2), DataGridViewComboBoxColumn).ValueMember = "Value"

                    'OffTime
                    DirectCast(.Item(idx * 2 + 3), DataGridViewComboBoxColumn).DataSource = PublicDefine.OnOffTable
                    DirectCast(.Item(idx * 2 + 3), DataGridViewComboBoxColumn).DisplayMember = "Display"
                    DirectCast(.Item(idx * 2 + 3), DataGridViewComboBoxColumn).ValueMember = "Value"
                Next
            End With

            ' Each run of this method subscribes every handler again and adds another full set of
            ' columns, so it must run only once per grid instance. This grid uses its own GotFocus
            ' handler, while LostFocus and CellMouseDown use the shared Dgv_ handlers.
            AddHandler .CellEnter, AddressOf dgvExPhErr_CellEnter
            AddHandler .DataError, AddressOf dgvExPhErr_DataError
            AddHandler .CellValidating, AddressOf dgvExPhErr_CellValidating
            AddHandler .GotFocus, AddressOf dgvExPhErr_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With


    End Sub

    ''' <summary>
    ''' Builds a six-column grid in GrpModMst. Columns 0, 1, 4 and 5 are text, and columns 2 and 3
    ''' are combos bound to lookup tables.
    ''' </summary>
    Private Sub dgvExModMst_Initialize()
        With dgvExModMst
            .Name = "dgvExModMst"
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersVisible = True
            .RowHeadersWidth = AutoScaleCalWidth(60, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .Size = New Size(510, 300)
            .MultiSelect = False
            .AutoGenerateColumns = False
            ' The top-left header is the literal "ID" rather than text from the message table, so
            ' it does not change with gCulture.
            .TopLeftHeaderCell.Value = "ID"
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Dock = DockStyle.Fill

            ' With Dock Fill the grid takes the client area of GrpModMst, so the earlier Size has
            ' no lasting effect.
            Me.GrpModMst.Controls.Add(dgvExModMst)

            ' All six split entries, starting at index 0, become column headers, unlike the later
            ' grids where entry 0 is the top-left header. Fewer than six entries raises
            ' IndexOutOfRangeException.
            Dim arrTitles As String() = Split(PublicModule.GetXmlMsg(PublicDefine.gCulture, "ds", 37), ",")

            AddTextBoxColumn(dgvExModMst, arrTitles(0), DataGridViewContentAlignment.MiddleRight, staticASFactor, 86)
            AddTextBoxColumn(dgvExModMst, arrTitles(1), DataGridViewContentAlignment.MiddleRight, staticASFactor, 86)
            AddComboBoxColumn(dgvExModMst, arrTitles(2), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 140)
            AddComboBoxColumn(dgvExModMst, arrTitles(3), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 140)
            AddTextBoxColumn(dgvExModMst, arrTitles(4), DataGridViewContentAlignment.MiddleRight, staticASFactor, 86)
            AddTextBoxColumn(dgvExModMst, arrTitles(5), DataGridViewContentAlignment.MiddleRight, staticASFactor, 86)

            With dgvExModMst.Columns
                ' Indices 2 and 3 match the two AddComboBoxColumn calls above. Column 2 takes its
                ' choices from ModRegTable and column 3 from DataTypeTable.
                DirectCast(.Item(2), DataGridViewComboBoxColumn).DataSource = PublicDefine.ModRegTable
                DirectCast(.Item(2), DataGridViewComboBoxColumn).DisplayMember = "Display"
                DirectCast(.Item(2), DataGridViewComboBoxColumn).ValueMember = "Value"

                DirectCast(.Item(3), DataGridViewComboBoxColumn).DataSource = PublicDefine.DataTypeTable
                DirectCast(.Item(3), DataGridViewComboBoxColumn).DisplayMember = "Display"
                DirectCast(.Item(3), DataGridViewComboBoxColumn).ValueMember = "Value"
            End With

            ' CMenuDgv is one menu instance shared by this grid and the grids below; dgvExPhErr
            ' gets no context menu.
            .ContextMenuStrip = CMenuDgv
            AddHandler .EditingControlShowing, AddressOf dgvExModMst_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf dgvExModMst_CellEndEdit
            AddHandler .CellEnter, AddressOf dgvExModMst_CellEnter
            AddHandler .DataError, AddressOf dgvExModMst_DataError
            AddHandler .CellValidated, AddressOf dgvExModMst_CellValidated
            AddHandler .CellValidating, AddressOf dgvExModMst_CellValidating
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With

    End Sub

    ''' <summary>
    ''' The titles are read before the With because entry 0 fills the top-left header, so column
    ''' headers start at entry 1 and the list needs at least three entries.
    ''' </summary>
    Private Sub dgvExPDsp_Initialize()
        Dim arrTitles As String() = Split(PublicModule.GetXmlMsg(PublicDefine.gCulture, "item_prifdisp", 0), ",")
        With dgvExPDsp
            .Name = "dgvExPDsp"
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            ' This grid uses a literal 32 for the header height instead of COL_HED_HI, so its
            ' header height can differ from the other grids.
            .ColumnHeadersHeight = AutoScaleCalHeight(32, staticASFactor)
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersVisible = True
            .RowHeadersWidth = AutoScaleCalWidth(75, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .Size = New Size(510, 300)
            .MultiSelect = False
            ' With no scroll bars, rows beyond the area the grid fills in GBoxProDisp cannot be
            ' reached by scrolling.
            .ScrollBars = ScrollBars.None
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = arrTitles(0)
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Dock = DockStyle.Fill

            Me.GBoxProDisp.Controls.Add(dgvExPDsp)

            AddTextBoxColumn(dgvExPDsp, arrTitles(1), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 140)
            AddComboBoxColumn(dgvExPDsp, arrTitles(2), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 86)

            With dgvExPDsp.Columns
                ' Column 1, the second column added above, uses the same OnOffTable as the OnTime
                ' and OffTime columns of the phase error grid.
                DirectCast(.Item(1), DataGridViewComboBoxColumn).DataSource = PublicDefine.OnOffTable
                DirectCast(.Item(1), DataGridViewComboBoxColumn).DisplayMember = "Display"
                DirectCast(.Item(1), DataGridViewComboBoxColumn).ValueMember = "Value"
            End With

            .ContextMenuStrip = CMenuDgv
            ' This grid has no CellEndEdit or CellValidating handler, so edits are handled only in
            ' EditingControlShowing, CellEnter, DataError and CellValidated.
            AddHandler .EditingControlShowing, AddressOf dgvExPDsp_EditingControlShowing
            AddHandler .CellEnter, AddressOf dgvExPDsp_CellEnter
            AddHandler .DataError, AddressOf dgvExPDsp_DataError
            AddHandler .CellValidated, AddressOf dgvExPDsp_CellValidated
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With

    End Sub

    ''' <summary>
    ''' Entry 0 of item_ModMst1 is the top-left header, and entries 1 to 6 are six column headers,
    ''' so the list needs at least seven entries.
    ''' </summary>
    Private Sub dgvExMMWInf_Initialize()
        Dim arrTitles As String() = Split(PublicModule.GetXmlMsg(PublicDefine.gCulture, "item_ModMst1", 0), ",")
        With dgvExMMWInf
            .Name = "dgvExMMWInf"
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersVisible = True
            .RowHeadersWidth = AutoScaleCalWidth(60, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .Size = New Size(510, 300)
            .MultiSelect = False
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = arrTitles(0)
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Dock = DockStyle.Fill

            Me.GBoxMMWInf.Controls.Add(dgvExMMWInf)

            AddTextBoxColumn(dgvExMMWInf, arrTitles(1), DataGridViewContentAlignment.MiddleRight, staticASFactor, 80)
            AddTextBoxColumn(dgvExMMWInf, arrTitles(2), DataGridViewContentAlignment.MiddleRight, staticASFactor, 80)
            ' Only the third column, index 2, is a combo; the rest are right-aligned text columns
            ' 80 wide.
            AddComboBoxColumn(dgvExMMWInf, arrTitles(3), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 106)
            AddTextBoxColumn(dgvExMMWInf, arrTitles(4), DataGridViewContentAlignment.MiddleRight, staticASFactor, 80)
            AddTextBoxColumn(dgvExMMWInf, arrTitles(5), DataGridViewContentAlignment.MiddleRight, staticASFactor, 80)
            AddTextBoxColumn(dgvExMMWInf, arrTitles(6), DataGridViewContentAlignment.MiddleRight, staticASFactor, 80)

            With dgvExMMWInf.Columns
                'SysType
                DirectCast(.Item(2), DataGridViewComboBoxColumn).DataSource = PublicDefine.SDTypeTable
                DirectCast(.Item(2), DataGridViewComboBoxColumn).DisplayMember = "Display"
                DirectCast(.Item(2), DataGridViewComboBoxColumn).ValueMember = "Value"
            End With

            .ContextMenuStrip = CMenuDgv
            AddHandler .EditingControlShowing, AddressOf dgvExMMWInf_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf dgvExMMWInf_CellEndEdit
            AddHandler .CellEnter, AddressOf dgvExMMWInf_CellEnter
            AddHandler .DataError, AddressOf dgvExMMWInf_DataError
            AddHandler .CellValidated, AddressOf dgvExMMWInf_CellValidated
            AddHandler .CellValidating, AddressOf dgvExMMWInf_CellValidating
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With

    End Sub

    ''' <summary>
    ''' Builds a two-column grid in GBoxModMst2: a combo at index 0 and a text column at index 1.
    ''' item_ModMst2 needs at least three entries.
    ''' </summary>
    Private Sub dgvExMMRwrt_Initialize()
        Dim arrTitles As String() = Split(PublicModule.GetXmlMsg(PublicDefine.gCulture, "item_ModMst2", 0), ",")
        With dgvExMMRwrt
            .Name = "dgvExMMRwrt"
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersVisible = True
            .RowHeadersWidth = AutoScaleCalWidth(60, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .Size = New Size(510, 300)
            .MultiSelect = False
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = arrTitles(0)
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Dock = DockStyle.Fill

            Me.GBoxModMst2.Controls.Add(dgvExMMRwrt)

            AddComboBoxColumn(dgvExMMRwrt, arrTitles(1), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 86)
            AddTextBoxColumn(dgvExMMRwrt, arrTitles(2), DataGridViewContentAlignment.MiddleRight, staticASFactor, 60)

            With dgvExMMRwrt.Columns
                'valid/invalid
                DirectCast(.Item(0), DataGridViewComboBoxColumn).DataSource = PublicDefine.ValidTable
                DirectCast(.Item(0), DataGridViewComboBoxColumn).DisplayMember = "Display"
                DirectCast(.Item(0), DataGridViewComboBoxColumn).ValueMember = "Value"

            End With

            .ContextMenuStrip = CMenuDgv
            ' Only DataError, CellValidated and CellValidating get grid-specific handlers here.
            ' EditingControlShowing, CellEndEdit and CellEnter are not subscribed for this grid.
            AddHandler .DataError, AddressOf dgvExMMRwrt_DataError
            AddHandler .CellValidated, AddressOf dgvExMMRwrt_CellValidated
            AddHandler .CellValidating, AddressOf dgvExMMRwrt_CellValidating
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With

    End Sub

    ''' <summary>
    ''' Builds three columns in GBoxModMst3: a combo at index 0 bound to ValidTable, a left-aligned
    ''' text column and a right-aligned text column. item_ModMst3 needs at least four entries.
    ''' </summary>
    Private Sub dgvExMMGWrt_Initialize()
        Dim arrTitles As String() = Split(PublicModule.GetXmlMsg(PublicDefine.gCulture, "item_ModMst3", 0), ",")
        With dgvExMMGWrt
            .Name = "dgvExMMGWrt"
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersVisible = True
            .RowHeadersWidth = AutoScaleCalWidth(60, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .Size = New Size(510, 300)
            .MultiSelect = False
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = arrTitles(0)
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Dock = DockStyle.Fill

            Me.GBoxModMst3.Controls.Add(dgvExMMGWrt)

            AddComboBoxColumn(dgvExMMGWrt, arrTitles(1), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 86)
            ' Column 1 is the only text column in this grid aligned left.
            AddTextBoxColumn(dgvExMMGWrt, arrTitles(2), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 84)
            AddTextBoxColumn(dgvExMMGWrt, arrTitles(3), DataGridViewContentAlignment.MiddleRight, staticASFactor, 60)

            With dgvExMMGWrt.Columns
                'valid/invalid
                DirectCast(.Item(0), DataGridViewComboBoxColumn).DataSource = PublicDefine.ValidTable
                DirectCast(.Item(0), DataGridViewComboBoxColumn).DisplayMember = "Display"
                DirectCast(.Item(0), DataGridViewComboBoxColumn).ValueMember = "Value"
            End With

            .ContextMenuStrip = CMenuDgv
            ' This grid subscribes CellValidating, EditingControlShowing and CellEndEdit, but no
            ' DataError, CellEnter or CellValidated handler.
            AddHandler .CellValidating, AddressOf dgvExMMGWrt_CellValidating
            AddHandler .EditingControlShowing, AddressOf dgvExMMGWrt_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf dgvExMMGWrt_CellEndEdit
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With

    End Sub

    ''' <summary>
    ''' Builds four columns in GBoxModMst4: a combo at index 0 bound to TimingTable, followed by
    ''' three right-aligned text columns. item_ModMst4 needs at least five entries.
    ''' </summary>
    Private Sub dgvExMMEWrt_Initialize()
        Dim arrTitles As String() = Split(PublicModule.GetXmlMsg(PublicDefine.gCulture, "item_ModMst4", 0), ",")
        With dgvExMMEWrt
            .Name = "dgvExMMEWrt"
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersVisible = True
            .RowHeadersWidth = AutoScaleCalWidth(60, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .Size = New Size(510, 300)
            .MultiSelect = False
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = arrTitles(0)
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Dock = DockStyle.Fill

            Me.GBoxModMst4.Controls.Add(dgvExMMEWrt)

            AddComboBoxColumn(dgvExMMEWrt, arrTitles(1), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 106)
            AddTextBoxColumn(dgvExMMEWrt, arrTitles(2), DataGridViewContentAlignment.MiddleRight, staticASFactor, 74)
            AddTextBoxColumn(dgvExMMEWrt, arrTitles(3), DataGridViewContentAlignment.MiddleRight, staticASFactor, 60)
            AddTextBoxColumn(dgvExMMEWrt, arrTitles(4), DataGridViewContentAlignment.MiddleRight, staticASFactor, 60)

            With dgvExMMEWrt.Columns
                'timing
                DirectCast(.Item(0), DataGridViewComboBoxColumn).DataSource = PublicDefine.TimingTable
                DirectCast(.Item(0), DataGridViewComboBoxColumn).DisplayMember = "Display"
                DirectCast(.Item(0), DataGridViewComboBoxColumn).ValueMember = "Value"
            End With

            .ContextMenuStrip = CMenuDgv
            ' This grid gets the full set of grid-specific handlers, as dgvExModMst and
            ' dgvExMMWInf do, plus the shared focus and mouse handlers.
            AddHandler .EditingControlShowing, AddressOf dgvExMMEWrt_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf dgvExMMEWrt_CellEndEdit
            AddHandler .CellEnter, AddressOf dgvExMMEWrt_CellEnter
            AddHandler .DataError, AddressOf dgvExMMEWrt_DataError
            AddHandler .CellValidated, AddressOf dgvExMMEWrt_CellValidated
            AddHandler .CellValidating, AddressOf dgvExMMEWrt_CellValidating
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With

    End Sub

End Class
