' Builds the form's DataGridView grids. Each method sets fixed behaviour on one grid, scales the
' column header height and row header width by staticASFactor, and adds columns through
' AddTextBoxColumn and AddComboBoxColumn. Column titles come from localized XML messages split on
' commas, and combo columns are bound to PublicDefine tables through their "Display" and "Value"
' fields. Event handlers are attached only after the columns exist. The six methods that work on a
' named grid field also place it in a container and attach CMenuDgv and the shared Dgv_GotFocus,
' Dgv_LostFocus and Dgv_CellMouseDown handlers. Ch_Initialize takes a grid as an argument and only
' configures it and adds columns.
Option Explicit On 
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

#Region "Constant/Variable declaration"
#End Region

#Region "Grid Initialized"
    ''' <summary>
    ''' Sets up the dgvExGrp grid in PnlDisp with seven fixed columns followed by OFFSET_RAI
    ''' numbered read-only columns. It then fills ComboGrpNo and ComboGrpAct and stacks GrpAct and
    ''' GrpAuto below the grid. The later casts by column index depend on the order in which the
    ''' columns are added here.
    ''' </summary>
    Private Sub dgvExGrp_Initialize()
        With dgvExGrp
            .Name = "dgvExGrp"
            .AllowUserToAddRows = False                     'ユーザによる行追加の禁止
            .AllowUserToDeleteRows = False                  'ユーザによる行削除の禁止
            .AllowUserToOrderColumns = False                'ユーザによる列移動の禁止
            .AllowUserToResizeColumns = False               'ユーザによる列幅変更の禁止
            .AllowUserToResizeRows = False                  'ユーザによる行高さ変更の禁止
            ' Copying cells to the clipboard gives only the cell values, without the column header
            ' text.
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            ' The header height and the row header width are both scaled by staticASFactor, so the
            ' grid keeps the same proportions at every scale.
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)                             'ヘッダ高さ
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing            'ヘッダ高さ可変
            .RowHeadersVisible = True                       'データグリッドビューの行ヘッダの表示
            .RowHeadersWidth = AutoScaleCalWidth(66, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing      '行ヘッダ幅可変(DisableResizing:不可 AutoSizeToAllHeaders:すべての列ヘッダー)
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '行ヘッダーのテキスト配置
            .SelectionMode = DataGridViewSelectionMode.CellSelect                    'セル選択
            ' With DockStyle.Top set below, the container decides the width and only the height of
            ' 201 is kept.
            .Size = New System.Drawing.Size(510, 201)
            .MultiSelect = False                            'ユーザによる複数行選択禁止
            .AutoGenerateColumns = False
            ' The top-left header cell shows the same caption as the other numbered grids, taken
            ' from PublicDefine.GeneralTbl(1).
            .TopLeftHeaderCell.Value = PublicDefine.GeneralTbl(1)         'No.
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Dock = DockStyle.Top

            ' The grid becomes a child of PnlDisp. Its Top and Height are read at the end of this
            ' method to position GrpAct.
            PnlDisp.Controls.Add(dgvExGrp)
            Dim i As Integer
            ' The message must hold at least eight comma-separated parts, because indices 0 to 7
            ' are read below. With fewer parts, the array access throws IndexOutOfRangeException.
            Dim dgvExGrpTitle() As String = Strings.Split(PublicModule.GetXmlMsg(gCulture, "item_dsp", 0), ",")
            ' The column order fixes the indices used below: 0 is a combo, 1 is text, 2 to 6 are
            ' combos, and 7 onward are text.
            AddComboBoxColumn(dgvExGrp, dgvExGrpTitle(0), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 60)       'ON\OFF
            AddTextBoxColumn(dgvExGrp, dgvExGrpTitle(1), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 230)      'コメント
            AddComboBoxColumn(dgvExGrp, dgvExGrpTitle(2), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 80)      'グループ
            AddComboBoxColumn(dgvExGrp, dgvExGrpTitle(3), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 80)      '解析用PV記録
            AddComboBoxColumn(dgvExGrp, dgvExGrpTitle(4), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 80)      'PV起動補正
            AddComboBoxColumn(dgvExGrp, dgvExGrpTitle(5), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 80)      '運転画面ON\OFF
            AddComboBoxColumn(dgvExGrp, dgvExGrpTitle(6), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 80)     'データ記録ON\OFF
            ' Each numbered column's header is title 7 with the loop counter appended, so
            ' OFFSET_RAI columns are added after index 6.
            For i = 1 To OFFSET_RAI
                AddTextBoxColumn(dgvExGrp, dgvExGrpTitle(7) & Format(i, ""), DataGridViewContentAlignment.MiddleCenter, staticASFactor, 40)
            Next

            Dim cols As DataGridViewColumnCollection = dgvExGrp.Columns
            ' The cast only works while column 0 is added with AddComboBoxColumn. If the add order
            ' changes, this line throws InvalidCastException.
            With CType(cols(0), DataGridViewComboBoxColumn)
                .DataSource = PublicDefine.OnOffTable
                .DisplayMember = "Display"
                .ValueMember = "Value"
            End With
            ' Column 2 lists the values from GrpTable, while columns 0 and 3 to 6 share
            ' OnOffTable.
            With CType(cols(2), DataGridViewComboBoxColumn)
                .DataSource = PublicDefine.GrpTable
                .DisplayMember = "Display"
                .ValueMember = "Value"
            End With
            ' Columns 3 to 6 get the same on/off binding as column 0.
            For i = 3 To 6
                With CType(cols(i), DataGridViewComboBoxColumn)
                    .DataSource = PublicDefine.OnOffTable
                    .DisplayMember = "Display"
                    .ValueMember = "Value"
                End With
            Next
            ' Indices 7 to 54 are made read-only, so OFFSET_RAI must be at least 48 for cols(7 +
            ' i) to exist. If OFFSET_RAI is larger, the columns after index 54 stay editable.
            For i = 0 To 47
                CType(cols(7 + i), DataGridViewTextBoxColumn).ReadOnly = True
            Next

            ' Only the local reference is cleared. The grid keeps its columns.
            cols = Nothing
        End With
        ' AddHandler does not check for earlier subscriptions. Calling this method a second time
        ' makes every handler below run twice per event.
        With dgvExGrp
            .ContextMenuStrip = CMenuDgv
            AddHandler .EditingControlShowing, AddressOf dgvExGrp_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf dgvExGrp_CellEndEdit
            AddHandler .CellEnter, AddressOf dgvExGrp_CellEnter
            AddHandler .DataError, AddressOf dgvExGrp_DataError
            AddHandler .CellValidated, AddressOf dgvExGrp_CellValidated
            AddHandler .CellClick, AddressOf dgvExGrp_CellClick
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
            AddHandler .KeyPress, AddressOf dgvExGrp_KeyPress
        End With

        ' ComboGrpNo holds the integers 1 to 6 as Integer items, followed by one string item from
        ' GeneralTbl(2). Code that reads SelectedItem must handle both types.
        With Me.ComboGrpNo
            Dim i As Integer
            For i = 1 To 6
                .Items.Add(i)
            Next
            .Items.Add(PublicDefine.GeneralTbl(2))
        End With
        ' Each comma-separated part of message 16 becomes one item of ComboGrpAct, in message
        ' order.
        Dim DsTbl() As String = Strings.Split(GetXmlMsg(gCulture, "ds", 16), ",")
        Me.ComboGrpAct.Items.AddRange(DsTbl)

        ' Places GrpAct 10 pixels below the grid and GrpAuto 10 pixels below GrpAct. For example,
        ' a grid at Top 0 with Height 201 puts GrpAct at 211. A GrpAct Height of 100 then puts
        ' GrpAuto at 321.
        GrpAct.Top = dgvExGrp.Top + dgvExGrp.Height + 10
        GrpAct.Left = dgvExGrp.Left
        GrpAuto.Top = GrpAct.Top + GrpAct.Height + 10
        GrpAuto.Left = GrpAct.Left
    End Sub

    ''' <summary>
    ''' Sets up the dgvExMsg grid inside GboxMsg with four columns. Which message supplies the
    ''' titles depends on the parent FormMain menu state. Only column 1 is a combo, bound to
    ''' TimingTable.
    ''' </summary>
    Private Sub dgvExMsg_Initialize()
        With dgvExMsg
            .Name = "dgvExMsg"
            .AllowUserToAddRows = False                     'ユーザによる行追加の禁止
            .AllowUserToDeleteRows = False                  'ユーザによる行削除の禁止
            .AllowUserToOrderColumns = False                'ユーザによる列移動の禁止
            .AllowUserToResizeColumns = False               'ユーザによる列幅変更の禁止
            .AllowUserToResizeRows = False                  'ユーザによる行高さ変更の禁止
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)                             'ヘッダ高さ
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing            'ヘッダ高さ可変
            .RowHeadersVisible = True                       'データグリッドビューの行ヘッダの表示
            .RowHeadersWidth = AutoScaleCalWidth(50, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing      '行ヘッダ幅可変(DisableResizing:不可 AutoSizeToAllHeaders:すべての列ヘッダー)
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '行ヘッダーのテキスト配置
            .SelectionMode = DataGridViewSelectionMode.CellSelect                    'セル選択
            .Size = New System.Drawing.Size(510, 300)
            .MultiSelect = False                            'ユーザによる複数行選択禁止
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = PublicDefine.GeneralTbl(1)         'No.
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Fill docking makes the grid take all of GboxMsg, so the Size set above is only an
            ' initial value.
            .Dock = DockStyle.Fill
            GboxMsg.Controls.Add(dgvExMsg)
            ' The splitter distance is scaled from its current value. Each call multiplies it by
            ' the factor again, so the scaling applies once only if this runs once.
            SplitContainer3.SplitterDistance = AutoScaleCalWidth(SplitContainer3.SplitterDistance, staticASFactor)

            Dim sMsgPick() As String
            ' Me.ParentForm must be a FormMain, otherwise the cast throws. The checked state of
            ' MenuDispRec decides whether message 18 or message 36 supplies the titles, and it is
            ' read only at initialization time.
            If (CType(Me.ParentForm, FormMain).MenuDispRec.Checked = True) Then
                sMsgPick = Strings.Split(PublicModule.GetXmlMsg(gCulture, "ds", 18), ",")
            Else
                sMsgPick = Strings.Split(PublicModule.GetXmlMsg(gCulture, "ds", 36), ",")

            End If
            ' The chosen message must have at least four comma-separated parts. The columns come
            ' out as text, combo, text, text, at indices 0 to 3.
            AddTextBoxColumn(dgvExMsg, sMsgPick(0), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 160)           'No
            AddComboBoxColumn(dgvExMsg, sMsgPick(1), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 106)          'タイミング
            AddTextBoxColumn(dgvExMsg, sMsgPick(2), DataGridViewContentAlignment.MiddleRight, staticASFactor, 74)           '識別因子
            AddTextBoxColumn(dgvExMsg, sMsgPick(3), DataGridViewContentAlignment.MiddleRight, staticASFactor, 60)           'PV Out1

            With dgvExMsg
                ' If the grid already had columns before this call, the count is above four. The
                ' four at indices 0 to 3 are then removed, highest index first, so that each
                ' removal does not shift the indices still to be removed.
                If .ColumnCount > 4 Then
                    .Columns.RemoveAt(3)
                    .Columns.RemoveAt(2)
                    .Columns.RemoveAt(1)
                    .Columns.RemoveAt(0)
                End If
            End With

            Dim cols As DataGridViewColumnCollection = dgvExMsg.Columns
            ' The cast relies on index 1 being the combo column after the removal above.
            With CType(cols(1), DataGridViewComboBoxColumn)
                .DataSource = PublicDefine.TimingTable
                .DisplayMember = "Display"
                .ValueMember = "Value"
            End With

            cols = Nothing
        End With
        With dgvExMsg
            .ContextMenuStrip = CMenuDgv
            ' Unlike dgvExGrp, this grid also handles CellValidating, so an edited cell can be
            ' rejected before CellValidated and CellEndEdit run.
            AddHandler .EditingControlShowing, AddressOf dgvExMsg_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf dgvExMsg_CellEndEdit
            AddHandler .CellEnter, AddressOf dgvExMsg_CellEnter
            AddHandler .DataError, AddressOf dgvExMsg_DataError
            AddHandler .CellValidated, AddressOf dgvExMsg_CellValidated
            AddHandler .CellValidating, AddressOf dgvExMsg_CellValidating
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With
    End Sub

    ''' <summary>
    ''' Sets up the dgvExSpDO grid inside GBoxSpDO with a single read-only text column. Edits are
    ''' handled only through the CellClick and CellEndEdit handlers.
    ''' </summary>
    Private Sub dgvExSpDO_Initialize()
        With dgvExSpDO
            .Name = "dgvExSpDO"
            .AllowUserToAddRows = False                     'ユーザによる行追加の禁止
            .AllowUserToDeleteRows = False                  'ユーザによる行削除の禁止
            .AllowUserToOrderColumns = False                'ユーザによる列移動の禁止
            .AllowUserToResizeColumns = False               'ユーザによる列幅変更の禁止
            .AllowUserToResizeRows = False                  'ユーザによる行高さ変更の禁止
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)                             'ヘッダ高さ
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing            'ヘッダ高さ可変
            .RowHeadersVisible = True                       'データグリッドビューの行ヘッダの表示
            .RowHeadersWidth = AutoScaleCalWidth(50, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing      '行ヘッダ幅可変(DisableResizing:不可 AutoSizeToAllHeaders:すべての列ヘッダー)
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '行ヘッダーのテキスト配置
            .SelectionMode = DataGridViewSelectionMode.CellSelect                    'セル選択
            .Size = New System.Drawing.Size(510, 300)
            .MultiSelect = False                            'ユーザによる複数行選択禁止
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = PublicDefine.GeneralTbl(1)         'No.
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Dock = DockStyle.Fill
            GBoxSpDO.Controls.Add(dgvExSpDO)
            ' As with SplitContainer3, the current splitter distance is rescaled each time this
            ' runs.
            SplitContainer8.SplitterDistance = AutoScaleCalWidth(SplitContainer8.SplitterDistance, staticASFactor)

            ' Only the first comma-separated part of the message is used as a title.
            Dim sSpDO() As String = Strings.Split(PublicModule.GetXmlMsg(gCulture, "item_spdo", 0), ",")
            AddTextBoxColumn(dgvExSpDO, sSpDO(0), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 92)          'No

            ' The only column is read-only, so typing cannot change it.
            .Columns(0).ReadOnly = True
        End With
        With dgvExSpDO
            .ContextMenuStrip = CMenuDgv
            ' This grid has no EditingControlShowing, DataError or validation handlers, unlike
            ' dgvExGrp and dgvExMsg.
            AddHandler .CellClick, AddressOf dgvExSpDO_CellClick
            AddHandler .CellEndEdit, AddressOf dgvExSpDO_CellEndEdit
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With
    End Sub

    ''' <summary>
    ''' Sets up the dgvExUnit grid inside GBoxUnit with a single text column. Its title is the whole
    ''' message, not split.
    ''' </summary>
    Private Sub dgvExUnit_Initialize()
        With dgvExUnit
            .Name = "dgvExUnit"
            .AllowUserToAddRows = False                     'ユーザによる行追加の禁止
            .AllowUserToDeleteRows = False                  'ユーザによる行削除の禁止
            .AllowUserToOrderColumns = False                'ユーザによる列移動の禁止
            .AllowUserToResizeColumns = False               'ユーザによる列幅変更の禁止
            .AllowUserToResizeRows = False                  'ユーザによる行高さ変更の禁止
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)                             'ヘッダ高さ
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing            'ヘッダ高さ可変
            .RowHeadersVisible = True                       'データグリッドビューの行ヘッダの表示
            .RowHeadersWidth = AutoScaleCalWidth(50, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing      '行ヘッダ幅可変(DisableResizing:不可 AutoSizeToAllHeaders:すべての列ヘッダー)
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '行ヘッダーのテキスト配置
            .SelectionMode = DataGridViewSelectionMode.CellSelect                    'セル選択
            .Size = New System.Drawing.Size(510, 300)
            .MultiSelect = False                            'ユーザによる複数行選択禁止
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = PublicDefine.GeneralTbl(1)         'No.
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Dock = DockStyle.Fill
            GBoxUnit.Controls.Add(dgvExUnit)

            ' The message is kept as Object and passed unsplit, so any commas in it stay in the
            ' column header.
            Dim sUnitPick As Object = PublicModule.GetXmlMsg(gCulture, "ds", 19)
            AddTextBoxColumn(dgvExUnit, sUnitPick, DataGridViewContentAlignment.MiddleLeft, staticASFactor, 90)          'No
        End With
        With dgvExUnit
            .ContextMenuStrip = CMenuDgv
            ' Edits here go only through EditingControlShowing and CellEndEdit. No validation or
            ' DataError handlers are attached.
            AddHandler .EditingControlShowing, AddressOf dgvExUnit_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf dgvExUnit_CellEndEdit
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With
    End Sub

    ''' <summary>
    ''' Applies the common grid settings to the grid passed in and adds its columns. It does not set
    ''' Name, Dock, a parent container or handlers, so the caller must do those. The column set
    ''' depends on the grid's Name, so Name must already be set when this is called.
    ''' </summary>
    Private Sub Ch_Initialize(ByVal dgvex As ClsDgvEx)
        '左上のセル
        With dgvex
            .AllowUserToAddRows = False                     'ユーザによる行追加の禁止
            .AllowUserToDeleteRows = False                  'ユーザによる行削除の禁止
            .AllowUserToOrderColumns = False                'ユーザによる列移動の禁止
            .AllowUserToResizeColumns = False               'ユーザによる列幅変更の禁止
            .AllowUserToResizeRows = False                  'ユーザによる行高さ変更の禁止
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            ' Header height and row header width are scaled in the same way as in the named-grid
            ' methods, with a row header width of 70.
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)                             'ヘッダ高さ
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing            'ヘッダ高さ可変
            .RowHeadersVisible = True                       'データグリッドビューの行ヘッダの表示
            .RowHeadersWidth = AutoScaleCalWidth(70, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing      '行ヘッダ幅可変(DisableResizing:不可 AutoSizeToAllHeaders:すべての列ヘッダー)
            With dgvex
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '行ヘッダーのテキスト配置
                .SelectionMode = DataGridViewSelectionMode.CellSelect                    'セル選択
                .Size = New System.Drawing.Size(510, 300)
                .MultiSelect = False                            'ユーザによる複数行選択禁止
                .AutoGenerateColumns = False
                .TopLeftHeaderCell.Value = ""
                .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            '列の生成
            If dgvex.Name = "dgvExCh" Or dgvex.Name = "dgvExAiCh" Then
                '共通基本設定
                AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 160)            'タgrIDコメント
                ' Four columns, added only for the grids named "dgvExCh" or "dgvExAiCh": text,
                ' combo, combo, text.
                AddComboBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 80)            'PV入力/出力
                AddComboBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 100)           '入力種類名称
                AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 80)             '異常高信号
            End If

            ' A second block under the same condition adds five more columns, one combo then four
            ' text. Together with the block above, these two grids get nine leading columns that
            ' other grids do not have.
            If dgvex.Name = "dgvExCh" Or dgvex.Name = "dgvExAiCh" Then
                '共通基本設定
                AddComboBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 100)             '計算回数
                AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 100)         '異常高信号
                AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 100)          '異常高信号:復帰
                AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 100)          '異常低信号
                AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 100)          '異常低信号:復帰
            End If
            ' The columns from here to the end are added for every grid. For the two named grids
            ' they start at index 9, and for any other grid at index 0. Code that reads cells by
            ' index must allow for this shift.
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 60)            '応答遅れ
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleCenter, staticASFactor, 80)           '信号選択
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 100)              'PV入力1～4
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 300)              '変換式
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 80)               'PV入力5
            AddComboBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 80)               'PV入力5
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 100)             'PV入力5
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 100)             'PV入力5
            AddComboBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 80)             '信号選択
            '異常高信号
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 100)            'PV入力6
            '異常高信号:復帰
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 80)            'PV入力6
            '異常低信号
            AddComboBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 120)            '変化量リミッタ有効
            '異常低信号:復帰
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 80)             'PV入力7
            '入力換算
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 80)             'PV入力8
            '高信号
            For ii As Integer = 1 To 4
                '低信号
                AddComboBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleLeft, staticASFactor, 90)             'PV入力8
                '設定値
                AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 90)             'PV入力8
                '復帰
                AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 90)             'PV入力8
            Next

            '以降項目追加 目盛上下限
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 90)             'PV入力8
            ' A total of 28 shared columns is added: nine fixed, five more, twelve from the four
            ' passes of combo, text, text, and these last two. A "dgvExCh" or "dgvExAiCh" grid
            ' ends with 37 columns and any other grid with 28, assuming the grid was empty on
            ' entry.
            AddTextBoxColumn(dgvex, "", DataGridViewContentAlignment.MiddleRight, staticASFactor, 90)             'PV入力8
        End With
    End Sub

    ''' <summary>
    ''' Sets up the dgvExEdit grid in the second panel of SplitCal with four read-only text columns,
    ''' each 360 wide before scaling. Selection works on whole rows.
    ''' </summary>
    Private Sub dgvExEdit_Initialize()
        With dgvExEdit
            .Name = "dgvExEdit"
            .AllowUserToAddRows = False                     'ユーザによる行追加の禁止
            .AllowUserToDeleteRows = False                  'ユーザによる行削除の禁止
            .AllowUserToOrderColumns = False                'ユーザによる列移動の禁止
            .AllowUserToResizeColumns = False               'ユーザによる列幅変更の禁止
            .AllowUserToResizeRows = False                  'ユーザによる行高さ変更の禁止
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            ' ColumnHeadersHeight is not assigned in this method, unlike the other grids, so the
            ' header keeps its current height with resizing disabled.
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing            'ヘッダ高さ可変
            .RowHeadersVisible = True                       'データグリッドビューの行ヘッダの表示
            .RowHeadersWidth = AutoScaleCalWidth(70, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing      '行ヘッダ幅可変(DisableResizing:不可 AutoSizeToAllHeaders:すべての列ヘッダー)
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '行ヘッダーのテキスト配置
            ' Clicking a cell selects its whole row, with MultiSelect off, so at most one row is
            ' selected at a time.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Size = New System.Drawing.Size(550, 300)
            .MultiSelect = False                            'ユーザによる複数行選択禁止
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = ""
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Dock = DockStyle.Fill
            SplitCal.Panel2.Controls.Add(dgvExEdit)
            Dim i As Integer
            ' The message must have at least four comma-separated parts, because indices 0 to 3
            ' are read.
            Dim dgvExEditTitle() As String = Strings.Split(PublicModule.GetXmlMsg(gCulture, "ds", 24), ",")
            AddTextBoxColumn(dgvExEdit, dgvExEditTitle(0), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 360)         '分類
            AddTextBoxColumn(dgvExEdit, dgvExEditTitle(1), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 360)         'タグNO
            AddTextBoxColumn(dgvExEdit, dgvExEditTitle(2), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 360)         '運転画面No
            AddTextBoxColumn(dgvExEdit, dgvExEditTitle(3), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 360)         'データエリアアドレス
            ' The loop covers every column present at this point, including any added before this
            ' method ran.
            For i = 0 To dgvExEdit.ColumnCount - 1
                dgvExEdit.Columns(i).ReadOnly = True
            Next
            ' The context menu is attached inside the first With block. Only CellClick is hooked
            ' for this grid's own logic, so it has no edit handlers.
            dgvExEdit.ContextMenuStrip = CMenuDgv

        End With
        With dgvExEdit
            AddHandler .CellClick, AddressOf dgvExEdit_CellClick
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With
    End Sub

    ''' <summary>
    ''' Sets up the dgvExConst grid inside GrpConst with two right-aligned text columns.
    ''' CellValidating can check each edit before CellValidated and CellEndEdit run.
    ''' </summary>
    Private Sub dgvExConst_Initialize()
        With dgvExConst
            .Name = "dgvExConst"
            .AllowUserToAddRows = False                     'ユーザによる行追加の禁止
            .AllowUserToDeleteRows = False                  'ユーザによる行削除の禁止
            .AllowUserToOrderColumns = False                'ユーザによる列移動の禁止
            .AllowUserToResizeColumns = False               'ユーザによる列幅変更の禁止
            .AllowUserToResizeRows = False                  'ユーザによる行高さ変更の禁止
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)                             'ヘッダ高さ
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing            'ヘッダ高さ可変
            .RowHeadersVisible = True                       'データグリッドビューの行ヘッダの表示
            .RowHeadersWidth = AutoScaleCalWidth(60, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing      '行ヘッダ幅可変(DisableResizing:不可 AutoSizeToAllHeaders:すべての列ヘッダー)
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '行ヘッダーのテキスト配置
            .SelectionMode = DataGridViewSelectionMode.CellSelect                    'セル選択
            ' This grid is 160 wide before Fill docking, so it is narrower than the other grids.
            .Size = New System.Drawing.Size(160, 300)
            .MultiSelect = False                            'ユーザによる複数行選択禁止
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = PublicDefine.GeneralTbl(1)         'No.
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Dock = DockStyle.Fill
            GrpConst.Controls.Add(dgvExConst)
            ' The constant SBAR_HI is used as the message number. The message needs at least two
            ' comma-separated parts.
            Dim dgvExConstTitle() As String = Strings.Split(PublicModule.GetXmlMsg(gCulture, "ds", SBAR_HI), ",")
            AddTextBoxColumn(dgvExConst, dgvExConstTitle(0), DataGridViewContentAlignment.MiddleRight, staticASFactor, 58)      'Kc
            AddTextBoxColumn(dgvExConst, dgvExConstTitle(1), DataGridViewContentAlignment.MiddleRight, staticASFactor, 64)      'データ
        End With
        With dgvExConst
            .ContextMenuStrip = CMenuDgv
            ' DataError is handled together with CellValidating, so a value the cell cannot hold
            ' reaches dgvExConst_DataError instead of the default error dialog.
            AddHandler .CellEndEdit, AddressOf dgvExConst_CellEndEdit
            AddHandler .DataError, AddressOf dgvExConst_DataError
            AddHandler .CellValidated, AddressOf dgvExConst_CellValidated
            AddHandler .CellValidating, AddressOf dgvExConst_CellValidating
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With
    End Sub


#End Region

End Class
