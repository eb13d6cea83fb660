Option Strict Off
Option Explicit On

Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

#Region "オブジェクト初期化"
    '******************************************************************************
    '　機能：フォームオブジェクト（コントロール配列）の初期設定
    '******************************************************************************
    Private Sub ObjInitialize()
        ' Gathers the numbered controls into arrays and wires the shared input handlers. The later
        ' handler loops index these arrays, so the GetControlArrayByName assignments must run
        ' first.
        Dim i As Integer

        ' 名前＋番号（1から）のコントロールを配列にまとめる
        CBoxWeek = GetControlArrayByName(Me, "CBoxWeek")
        ' Each call fills its field with every control named by the prefix plus a number starting
        ' at 1, in number order, so element 0 holds the control numbered 1.
        ComboDi = GetControlArrayByName(Me, "ComboDi")
        ComboPhDi = GetControlArrayByName(Me, "ComboPhDi")
        TextIP = GetControlArrayByName(Me, "TextIP")
        TextSnet = GetControlArrayByName(Me, "TextSnet")
        TextGw = GetControlArrayByName(Me, "TextGw")
        TextDns = GetControlArrayByName(Me, "TextDns")
        TextSlvA = GetControlArrayByName(Me, "TextSlvA")
        TextSlvB = GetControlArrayByName(Me, "TextSlvB")
        TextSlvC = GetControlArrayByName(Me, "TextSlvC")
        UpdCalSno = GetControlArrayByName(Me, "UpdCalSno")
        TpRID = GetControlArrayByName(Me, "TpRID")
        TpMenu = GetControlArrayByName(Me, "TpMenu")

        ' IPアドレス入力（数字・"."のみ、0～255）
        For Each tb() As TextBox In New TextBox()() {TextIP, TextSnet, TextGw, TextDns, TextSlvA, TextSlvB, TextSlvC}
            ' Every text box in the seven address arrays gets both the key filter and the
            ' lost-focus check. The SNTP box below gets only the key filter.
            For i = 0 To tb.Length - 1
                AddHandler tb(i).KeyPress, AddressOf IP_KeyPress
                AddHandler tb(i).LostFocus, AddressOf IP_LostFocus
            Next
        Next
        ' SNTPサーバアドレス（数字と"."のみ）
        AddHandler TextSntpAdrs.KeyPress, AddressOf IP_KeyPress

        ' 設定用コンボボックス／アップダウン（グループ操作用の２つは設定値ではない）
        Dim cbs As New List(Of ComboBox)
        Dim upds As New List(Of NumericUpDown)
        ' GetAllControls walks the whole form. ComboGrpNo and ComboGrpAct are left out because
        ' they drive group selection and are not setting values, so changing them must not fire
        ' ComboEdit_SelectedIndexChanged.
        For Each ctl As Control In GetAllControls(Me)
            If TypeOf ctl Is ComboBox Then
                ' With Option Strict Off the Control is narrowed to ComboBox implicitly; the
                ' TypeOf test above keeps that narrowing from failing.
                If (ctl IsNot ComboGrpNo) And (ctl IsNot ComboGrpAct) Then cbs.Add(ctl)
            ElseIf TypeOf ctl Is NumericUpDown Then
                ' UpdLcdSleep は Handles で接続済み
                If ctl IsNot UpdLcdSleep Then upds.Add(ctl)
            End If
        Next
        ' ComboEdit and UpdEdit are kept as fields, so other code in the class can reach every
        ' setting control without walking the form again.
        ComboEdit = cbs.ToArray
        UpdEdit = upds.ToArray
        For i = 0 To ComboEdit.Length - 1
            AddHandler ComboEdit(i).SelectedIndexChanged, AddressOf ComboEdit_SelectedIndexChanged
        Next
        ' UpdLcdSleep was skipped when the list was built because its handler is already bound
        ' through Handles; adding it here as well would run that change logic twice per edit.
        For i = 0 To UpdEdit.Length - 1
            AddHandler UpdEdit(i).ValueChanged, AddressOf UpdEdit_ValueChanged
        Next
        ' The weekday check boxes share UpdEdit_ValueChanged. Its (sender, EventArgs) shape
        ' matches CheckedChanged, so a tick counts as an edit just like a spin-box change.
        For i = 0 To CBoxWeek.Length - 1
            AddHandler CBoxWeek(i).CheckedChanged, AddressOf UpdEdit_ValueChanged
        Next
        ' UpdPhDp gets its own extra handler here, on top of any handler the loop above gave it.
        AddHandler UpdPhDp.ValueChanged, AddressOf UpdPhDp_ValueChanged
    End Sub
#End Region

#Region "DGV初期化"
    '******************************************************************************
    '　機能：全データグリッドビューの初期化
    '******************************************************************************
    Private Sub dgvInitialize()
        ' Each initializer sets common grid properties, puts its grid into a container and adds
        ' columns. The shared CellValueChanged handler is attached only after all of them have
        ' run.
        dgvExCh_Initialize()
        dgvExCal_Initialize()
        dgvExEdit_Initialize()
        dgvExConst_Initialize()
        dgvExQfrm_Initialize()
        dgvExGrp_Initialize()
        dgvExMsg_Initialize()
        dgvExSpDO_Initialize()
        dgvExUnit_Initialize()
        dgvExFtp_Initialize()
        dgvExJump_Initialize()
        dgvExAiCh_Initialize()
        dgvExAiSys_Initialize()
        dgvExPhCh_Initialize()
        dgvExPhAlm_Initialize()
        dgvExPhInt_Initialize()
        dgvExPhErr_Initialize()
        dgvExModMst_Initialize()
        dgvExPDsp_Initialize()
        dgvExMMWInf_Initialize()
        dgvExMMRwrt_Initialize()
        dgvExMMGWrt_Initialize()
        dgvExMMEWrt_Initialize()

        ' セル値変更で編集フラグ
        For Each dgv As ClsDgvEx In New ClsDgvEx() {dgvExCh, dgvExCal, dgvExEdit, dgvExConst, dgvExQfrm, dgvExGrp, _
                dgvExMsg, dgvExSpDO, dgvExUnit, dgvExFtp, dgvExJump, dgvExAiSys, dgvExAiCh, dgvExPhCh, dgvExPhAlm, _
                dgvExPhInt, dgvExPhErr, dgvExModMst, dgvExPDsp, dgvExMMWInf, dgvExMMRwrt, dgvExMMGWrt, dgvExMMEWrt}
            ' Every grid listed here routes CellValueChanged to one shared handler. A grid added
            ' later must be added both to this array and to the calls above.
            AddHandler dgv.CellValueChanged, AddressOf dgvEx_CellValueChanged
        Next
    End Sub

    ''' <summary>
    ''' 各グリッド共通のプロパティ設定（列・親・ハンドラは各初期化で設定）。withMenu False: no copy/paste
    ''' menu and no Edit menu handlers.
    ''' </summary>
    Private Sub SetDgvCommon(ByVal dgv As ClsDgvEx, ByVal name As String, ByVal rowHeadWid As Integer, ByVal topLeft As String, Optional ByVal withMenu As Boolean = True)
        ' Holds the settings that all grids share. Columns, parent container and grid-specific
        ' handlers are left to each caller, so this must run before columns are added.
        With dgv
            .Name = name
            .AllowUserToAddRows = False                     'ユーザによる行追加の禁止
            .AllowUserToDeleteRows = False                  'ユーザによる行削除の禁止
            .AllowUserToOrderColumns = False                'ユーザによる列移動の禁止
            .AllowUserToResizeColumns = False               'ユーザによる列幅変更の禁止
            .AllowUserToResizeRows = False                  'ユーザによる行高さ変更の禁止
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            ' Header height and row-header width are scaled by staticASFactor, so the grids follow
            ' the form's auto-scaling instead of using raw pixel values.
            .ColumnHeadersHeight = AutoScaleCalHeight(COL_HED_HI, staticASFactor)                             'ヘッダ高さ
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing            'ヘッダ高さ可変
            .RowHeadersVisible = True                       'データグリッドビューの行ヘッダの表示
            .RowHeadersWidth = AutoScaleCalWidth(rowHeadWid, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '行ヘッダーのテキスト配置
            .SelectionMode = DataGridViewSelectionMode.CellSelect                    'セル選択
            ' The fixed size is replaced by the size of the parent container once Dock is set to
            ' Fill and the grid is added to that container.
            .Size = New System.Drawing.Size(510, 300)
            .MultiSelect = False                            'ユーザによる複数行選択禁止
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = topLeft
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Dock = DockStyle.Fill
            ' Every call in this file uses the default True. Each of these grids therefore gets
            ' the shared context menu and the focus and mouse handlers that go with it.
            If withMenu Then
                .ContextMenuStrip = CMenuDgv
                AddHandler .GotFocus, AddressOf Dgv_GotFocus
                AddHandler .LostFocus, AddressOf Dgv_LostFocus
                AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
            End If
        End With
    End Sub

    ''' <summary>
    ''' FTPユーザー登録（ユーザー名、パスワード（表示は*、値はTag）、レベル）
    ''' </summary>
    Private Sub dgvExFtp_Initialize()
        ' The header titles come as one comma-separated message string. It must hold at least as
        ' many items as the columns added below, or sTitle(n) raises an index error.
        Dim sTitle() As String = Split(GetXmlMsg(gCulture, "item_ftp", 0), ",")
        SetDgvCommon(dgvExFtp, "dgvExFtp", 50, GeneralTbl(1))
        GrpFtp.Controls.Add(dgvExFtp)
        AddTextBoxColumn(dgvExFtp, sTitle(0), dgaL, staticASFactor, 160)          'ユーザー名
        AddTextBoxColumn(dgvExFtp, sTitle(1), dgaL, staticASFactor, 160)          'パスワード
        AddComboBoxColumn(dgvExFtp, sTitle(2), dgaL, staticASFactor, 100)         'レベル
        ' The level combo is column 2. Its source must be set after AddComboBoxColumn has created
        ' that column.
        SetComboSource(dgvExFtp, 2, FtpLvTable)
        With dgvExFtp
            ' Column 1 shows only asterisks, while the real password is kept in the cell Tag.
            ' EditingControlShowing and CellEndEdit work as a pair to swap the two while the cell
            ' is edited.
            AddHandler .EditingControlShowing, AddressOf dgvExFtp_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf dgvExFtp_CellEndEdit
            AddHandler .CellEnter, AddressOf dgvExAll_CellEnter
            AddHandler .DataError, AddressOf dgvExAll_DataError
        End With
    End Sub

    ''' <summary>
    ''' ジャンプメニュー（表示のみ、Tagにジャンプコード）
    ''' </summary>
    Private Sub dgvExJump_Initialize()
        Dim sTitle() As String = Split(GetXmlMsg(gCulture, "item_jmpmenu", 0), ",")
        SetDgvCommon(dgvExJump, "dgvExJump", 50, GeneralTbl(1))
        GBoxJump.Controls.Add(dgvExJump)
        AddTextBoxColumn(dgvExJump, sTitle(0), dgaL, staticASFactor, 200)
        ' The single column is read-only. Values change only through the dialog opened by the
        ' CellClick handler, which writes both Tag and display text.
        dgvExJump.Columns(0).ReadOnly = True
        AddHandler dgvExJump.CellClick, AddressOf dgvExJump_CellClick
    End Sub

    ''' <summary>
    ''' リモートAIシステム設定（局番、接続、機種、CH）
    ''' </summary>
    Private Sub dgvExAiSys_Initialize()
        Dim sTitle() As String = Split(GetXmlMsg(gCulture, "item_aisys", 0), ",")
        ' Unlike the other grids, this one puts the literal "RID" in its top-left header instead
        ' of a GeneralTbl entry.
        SetDgvCommon(dgvExAiSys, "dgvExAiSys", 50, "RID")
        GrpAiSys.Controls.Add(dgvExAiSys)
        AddTextBoxColumn(dgvExAiSys, sTitle(0), dgaR, staticASFactor, 80)         '局番
        AddComboBoxColumn(dgvExAiSys, sTitle(1), dgaL, staticASFactor, 90)        '接続
        AddComboBoxColumn(dgvExAiSys, sTitle(2), dgaL, staticASFactor, 120)       '機種
        AddComboBoxColumn(dgvExAiSys, sTitle(3), dgaL, staticASFactor, 90)        'CH
        SetComboSource(dgvExAiSys, 1, ValidTable)
        SetComboSource(dgvExAiSys, 2, CnctTypTable)
        SetComboSource(dgvExAiSys, 3, CnctChTable)
        With dgvExAiSys
            AddHandler .EditingControlShowing, AddressOf dgvExAiSys_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf dgvExAiSys_CellEndEdit
            AddHandler .CellEnter, AddressOf dgvExAll_CellEnter
            AddHandler .DataError, AddressOf dgvExAll_DataError
            AddHandler .CellValidating, AddressOf dgvExAiSys_CellValidating
        End With
    End Sub

    ''' <summary>
    ''' pH/温度 チャネル設定（タグ、色(Tag)、目盛下限、上限、目盛No.、線数、フィルタ、演算種類、シフト）
    ''' </summary>
    Private Sub dgvExPhCh_Initialize()
        Dim sTitle() As String = Split(GetXmlMsg(gCulture, "item_phch", 0), ",")
        SetDgvCommon(dgvExPhCh, "dgvExPhCh", 90, GeneralTbl(1))
        SplitPh.Panel2.Controls.Add(dgvExPhCh)
        AddTextBoxColumn(dgvExPhCh, sTitle(0), dgaL, staticASFactor, 160)         'タグラベル
        AddTextBoxColumn(dgvExPhCh, sTitle(1), dgaC, staticASFactor, 80)          '色
        AddTextBoxColumn(dgvExPhCh, sTitle(2), dgaR, staticASFactor, 80)          '目盛下限
        AddTextBoxColumn(dgvExPhCh, sTitle(3), dgaR, staticASFactor, 80)          '目盛上限
        AddComboBoxColumn(dgvExPhCh, sTitle(4), dgaL, staticASFactor, 80)         '目盛No.
        AddTextBoxColumn(dgvExPhCh, sTitle(5), dgaR, staticASFactor, 70)          '目盛線数
        AddTextBoxColumn(dgvExPhCh, sTitle(6), dgaR, staticASFactor, 70)          'フィルタ
        AddComboBoxColumn(dgvExPhCh, sTitle(7), dgaL, staticASFactor, 100)        '演算種類
        AddTextBoxColumn(dgvExPhCh, sTitle(8), dgaR, staticASFactor, 80)          'シフト
        ' Combo columns are found here by named ClsDgvEx constants, not literal indexes.
        ' Reordering the AddColumn calls above must keep those constants in step.
        SetComboSource(dgvExPhCh, ClsDgvEx.COL_PHCH_SCALE_NO, SclNoTable)
        SetComboSource(dgvExPhCh, ClsDgvEx.COL_PHCH_REC_TYP, RecTypTable)
        With dgvExPhCh
            ' The pH channel grid binds its own handler for every event instead of the shared
            ' dgvExAll ones, so behaviour common to the other grids is not applied here unless
            ' those handlers call it.
            AddHandler .CellClick, AddressOf dgvExPhCh_CellClick
            AddHandler .CellEnter, AddressOf dgvExPhCh_CellEnter
            AddHandler .EditingControlShowing, AddressOf dgvExPhCh_EditingControlShowing
            AddHandler .DataError, AddressOf dgvExPhCh_DataError
            AddHandler .CellValidated, AddressOf dgvExPhCh_CellValidated
            AddHandler .CurrentCellChanged, AddressOf dgvExPhCh_CurrentCellChanged
            AddHandler .CellValidating, AddressOf dgvExPhCh_CellValidating
            AddHandler .CellEndEdit, AddressOf dgvExPhCh_CellEndEdit
        End With
    End Sub

    ''' <summary>
    ''' pH警報（警報、設定値、ヒステリシス、ディレイ）
    ''' </summary>
    Private Sub dgvExPhAlm_Initialize()
        Dim sTitle() As String = Split(GetXmlMsg(gCulture, "item_phalm", 0), ",")
        SetDgvCommon(dgvExPhAlm, "dgvExPhAlm", 50, GeneralTbl(1))
        Panel4.Controls.Add(dgvExPhAlm)
        AddComboBoxColumn(dgvExPhAlm, sTitle(0), dgaL, staticASFactor, 80)
        AddTextBoxColumn(dgvExPhAlm, sTitle(1), dgaR, staticASFactor, 80)
        AddTextBoxColumn(dgvExPhAlm, sTitle(2), dgaR, staticASFactor, 80)
        AddTextBoxColumn(dgvExPhAlm, sTitle(3), dgaR, staticASFactor, 80)
        ' Column 0 is the on/off combo. The other three columns are free numeric text checked by
        ' dgvExPhAlm_CellValidating.
        SetComboSource(dgvExPhAlm, 0, OnOffTable)
        With dgvExPhAlm
            AddHandler .CellEnter, AddressOf dgvExAll_CellEnter
            AddHandler .DataError, AddressOf dgvExAll_DataError
            AddHandler .CellValidating, AddressOf dgvExPhAlm_CellValidating
            AddHandler .CellEndEdit, AddressOf dgvExPhAlm_CellEndEdit
        End With
    End Sub

    ''' <summary>
    ''' pH警報 断続出力（断続、周期、ON時間）
    ''' </summary>
    Private Sub dgvExPhInt_Initialize()
        Dim sTitle() As String = Split(GetXmlMsg(gCulture, "item_phint", 0), ",")
        SetDgvCommon(dgvExPhInt, "dgvExPhInt", 50, GeneralTbl(1))
        Panel6.Controls.Add(dgvExPhInt)
        AddComboBoxColumn(dgvExPhInt, sTitle(0), dgaL, staticASFactor, 80)
        AddTextBoxColumn(dgvExPhInt, sTitle(1), dgaR, staticASFactor, 80)
        AddTextBoxColumn(dgvExPhInt, sTitle(2), dgaR, staticASFactor, 80)
        SetComboSource(dgvExPhInt, 0, OnOffTable)
        With dgvExPhInt
            ' Like the channel grid, the interval grid uses its own CellEnter and DataError
            ' handlers instead of the shared ones.
            AddHandler .CellEnter, AddressOf dgvExPhInt_CellEnter
            AddHandler .DataError, AddressOf dgvExPhInt_DataError
            AddHandler .CellValidating, AddressOf dgvExPhInt_CellValidating
            AddHandler .CellEndEdit, AddressOf dgvExPhInt_CellEndEdit
        End With
    End Sub
#End Region

#Region "DGVイベント"
    ' 編集終了（TextBoxカット＆ペースト用の解放）
    Private Sub dgvExAll_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Clears the editing-control reference that SetDgvTextLimit stored. It then puts the
        ' cursor back and raises the global edit flag, so any finished edit counts as a change
        ' even if the value is the same.
        If dgvText IsNot Nothing Then
            dgvText = Nothing
        End If
        Me.Cursor = Cursors.Arrow
        gEditFlg = True
    End Sub

    ' テキストセルの文字数制限（バイト数）
    Private Sub SetDgvTextLimit(ByVal e As DataGridViewEditingControlShowingEventArgs, ByVal maxlen As Integer)
        ' DataGridView reuses one editing control for many edits. The handler is removed before it
        ' is added again, so the key filter runs only once per key press however often a cell is
        ' edited.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            dgvText = CType(e.Control, DataGridViewTextBoxEditingControl)
            RemoveHandler dgvText.KeyPress, AddressOf dgvText_KeyPress
            dgvText.MaxLength = maxlen
            AddHandler dgvText.KeyPress, AddressOf dgvText_KeyPress
        End If
    End Sub

#Region "表示グループ"
    Private Sub dgvExGrp_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        ' Only the group-name column is length-limited here; edits in other columns leave the
        ' editing control as it is.
        If CType(sender, ClsDgvEx).CurrentCell.ColumnIndex = 1 Then
            SetDgvTextLimit(e, GRP_NSIZE)        'グループ名称
        End If
    End Sub

    Private Sub dgvExGrp_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        dgvExAll_CellEndEdit(sender, e)
    End Sub

    Private Sub dgvExGrp_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        dgvExAll_CellEnter(sender, e)
    End Sub

    Private Sub dgvExGrp_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        ' This handler stops the grid from showing its default error dialog. Clearing Cancel means
        ' the grid is not asked to keep the current cell in edit after the error.
        e.Cancel = False
    End Sub

    Private Sub dgvExGrp_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    ' CH列（7～54）のクリックでON/OFF切替え
    Private Sub dgvExGrp_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Clicks on headers (row index -1) and on columns before 7 are ignored. Only the channel
        ' columns toggle.
        If (e.RowIndex < 0) Or (e.ColumnIndex < 7) Then Exit Sub
        Call ToggleGrpCh(e.ColumnIndex, e.RowIndex)
    End Sub

    ' CH列でスペースキーによりON/OFF切替え
    Private Sub dgvExGrp_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim cell As DataGridViewCell = dgvExGrp.CurrentCell
        If cell Is Nothing Then Exit Sub
        ' Space toggles a channel cell as a click does. Handled is set so the grid does not also
        ' treat the key as the start of an edit.
        If (e.KeyChar = " "c) And (cell.ColumnIndex >= 7) Then
            Call ToggleGrpCh(cell.ColumnIndex, cell.RowIndex)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 表示グループのCH選択を反転する
    ''' </summary>
    Private Sub ToggleGrpCh(ByVal col As Integer, ByVal row As Integer)
        ' The Tag holds 0 or 1, and any other value is treated as 1. An empty Tag converts to 0,
        ' so a new cell becomes 1. For example, Tag 1 gives 0, then shows OnOffTable row 0 and
        ' passes 0 to ChangeActDispCH.
        Dim tag As Integer = IIf(CInt(dgvExGrp(col, row).Tag) = 0, 1, 0)

        dgvExGrp(col, row).Tag = tag
        dgvExGrp(col, row).Value = OnOffTable.Rows(tag)(0)
        ChangeActDispCH(tag, col, row)
        gEditFlg = True
    End Sub
#End Region

#Region "メッセージ"
    Private Sub dgvExMsg_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        ' Only column 0, the message text, gets the MSG_SIZE limit.
        If CType(sender, ClsDgvEx).CurrentCell.ColumnIndex = 0 Then
            SetDgvTextLimit(e, MSG_SIZE)         'メッセージ文字
        End If
    End Sub

    Private Sub dgvExMsg_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim mydgv As ClsDgvEx = sender
        Try
            Select Case e.ColumnIndex
                Case 1      'タイミング：入力可能セルを切替え
                    ' Changing the timing column passes the new timing code to ChangeActMsg, which
                    ' switches which cells in the row can be edited.
                    ChangeActMsg(CInt(mydgv(1, e.RowIndex).Value), e.RowIndex)
                Case 2, 3   'CH/DI番号、アラーム番号
                    ' Val takes the leading number from the text and Fix drops the fraction toward
                    ' zero. "12.7x" becomes 12, "-3.9" becomes -3, and text with no leading number
                    ' becomes 0.
                    mydgv(e.ColumnIndex, e.RowIndex).Value = Fix(Val(mydgv(e.ColumnIndex, e.RowIndex).Value))
            End Select
        Catch ex As Exception
            ' An error is only reported. dgvExAll_CellEndEdit still runs afterwards, so the
            ' editing reference is cleared and the edit flag is set either way.
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try
        dgvExAll_CellEndEdit(sender, e)
    End Sub

    Private Sub dgvExMsg_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        dgvExAll_CellEnter(sender, e)
    End Sub

    Private Sub dgvExMsg_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    Private Sub dgvExMsg_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    Private Sub dgvExMsg_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True
        Dim mydgv As ClsDgvEx = sender

        ' 読込専用（グレー）のセルはチェックしない
        If mydgv(e.ColumnIndex, e.RowIndex).ReadOnly Then Exit Sub
        Try
            Select Case e.ColumnIndex
                Case 2  'CH/DI番号（タイミングにより範囲が変わる）
                    Dim tm As Integer = CInt(mydgv(1, e.RowIndex).Value)
                    ' The allowed range depends on the timing in column 1. Timings 2 and 3 allow 1
                    ' to OFFSET_RAI, timings 4 and 5 allow 1 to DI_CNT, and any other timing
                    ' accepts the value unchecked.
                    If tm = 2 OrElse tm = 3 Then
                        flg = CheckLoHi(e.FormattedValue, 1, OFFSET_RAI)
                    ElseIf tm = 4 OrElse tm = 5 Then
                        flg = CheckLoHi(e.FormattedValue, 1, DI_CNT)
                    End If
                Case 3  'アラーム番号
                    flg = CheckLoHi(e.FormattedValue, 1, ALM_REG_CNT)
            End Select
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try

        If flg = False Then
            ' e.Cancel is not set, so focus is not trapped. CancelEdit drops the typed text, the
            ' cell keeps its old value and the user can still move on.
            mydgv.CancelEdit()
        End If
    End Sub
#End Region

#Region "スーパーバイザリーDO／単位"
    ' DO番号をダイアログで選択
    Private Sub dgvExSpDO_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Only column 0 opens the dialog; header clicks and other columns do nothing.
        If (e.RowIndex < 0) Or (e.ColumnIndex <> 0) Then Exit Sub
        Dim cell As DataGridViewCell = dgvExSpDO(e.ColumnIndex, e.RowIndex)
        Try
            Dim dlg As New DlgDoNo
            ' The current number comes from the Tag, where an empty Tag converts to 0. The display
            ' text is not used.
            dlg.dno = CInt(cell.Tag)
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                SetDoCell(cell, dlg.dno)
                gEditFlg = True
            End If
            ' The dialog is disposed only when no exception is raised before this line.
            dlg.Dispose()
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' Hands off to the shared end-edit logic, so the edit flag is raised after a DO cell edit.
    ''' </summary>
    Private Sub dgvExSpDO_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        dgvExAll_CellEndEdit(sender, e)
    End Sub

    Private Sub dgvExUnit_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        ' The limit is applied to every column of the unit grid, because no column is checked
        ' first.
        SetDgvTextLimit(e, UNIT_SIZE)            '単位
    End Sub

    Private Sub dgvExUnit_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        dgvExAll_CellEndEdit(sender, e)
    End Sub

    ''' <summary>
    ''' DO番号セルの表示：Tagに番号、16（なし）はOnOffTableの先頭表示
    ''' </summary>
    Private Sub SetDoCell(ByVal cell As DataGridViewCell, ByVal dno As Integer)
        ' The number is always stored in the Tag. The display shows the first OnOffTable entry for
        ' 16 and the plain number for anything else.
        cell.Tag = dno
        If dno = 16 Then
            cell.Value = OnOffTable.Rows(0)(0)
        Else
            cell.Value = dno
        End If
    End Sub
#End Region

#Region "Modbusマスタ"
    ''' <summary>
    ''' Every text column in this grid gets the same 4-character limit. The real numeric ranges are
    ''' enforced by dgvExModMst_CellValidating.
    ''' </summary>
    Private Sub dgvExModMst_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        ' 数値列（局番、アドレス、小数点、個数）
        SetDgvTextLimit(e, 4)
    End Sub

    Private Sub dgvExModMst_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim mydgv As ClsDgvEx = sender
        Try
            Select Case e.ColumnIndex
                Case ClsDgvEx.COL_MODMST_DATATYPE
                    ' A data-type change calls ChangeDataType with the new type and row, which can
                    ' change which other cells in the row apply.
                    ChangeDataType(CInt(mydgv(e.ColumnIndex, e.RowIndex).Value), e.RowIndex)
                Case 0, 1, 4, 5
                    ' Local bound, column 0 = station, 1 = address, 4 = decimal places, 5 = count,
                    ' is cut to an integer the same way as the message grid, for example "7.5"
                    ' becomes 7.
                    mydgv(e.ColumnIndex, e.RowIndex).Value = Fix(Val(mydgv(e.ColumnIndex, e.RowIndex).Value))
            End Select
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try
        dgvExAll_CellEndEdit(sender, e)
    End Sub

    Private Sub dgvExModMst_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        dgvExAll_CellEnter(sender, e)
    End Sub

    Private Sub dgvExModMst_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    Private Sub dgvExModMst_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    Private Sub dgvExModMst_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim flg As Boolean = True
        Dim mydgv As ClsDgvEx = sender

        Try
            Select Case e.ColumnIndex
                Case 0 '局番
                    ' Station and address accept 0 up to their maximums, but the register count
                    ' starts at 1, so a count of 0 is rejected.
                    flg = CheckLoHi(e.FormattedValue, 0, STNO_MAX)
                Case 1 'レジスタアドレス
                    flg = CheckLoHi(e.FormattedValue, 0, ADR_MAX)
                Case 4 '小数点
                    ' The decimal-places limit follows the FMT_DP format table. If it had 4
                    ' entries, 0 to 3 would be accepted, and changing that table moves the limit
                    ' with it.
                    flg = CheckLoHi(e.FormattedValue, 0, FMT_DP.Length - 1)
                Case 5 'レジスタ数
                    flg = CheckLoHi(e.FormattedValue, 1, MST_LEN_MAX)
            End Select
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try

        If flg = False Then
            mydgv.CancelEdit()
        End If
    End Sub
#End Region

#Region "一覧表示"
    Private Sub dgvExPDsp_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        ' Only the title column (0) is length-limited.
        If CType(sender, ClsDgvEx).CurrentCell.ColumnIndex = 0 Then
            SetDgvTextLimit(e, MSG_SIZE)         'タイトル
        End If
    End Sub

    Private Sub dgvExPDsp_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        dgvExAll_CellEnter(sender, e)
    End Sub

    Private Sub dgvExPDsp_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    Private Sub dgvExPDsp_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub
#End Region

#Region "FTP／ジャンプ／リモートAI"
    ' パスワード列は編集中のみ実際の値（Tag）を伏字で入力させる
    Private Sub dgvExFtp_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        ' Edits in combo columns leave the text editing control untouched.
        If Not (TypeOf e.Control Is DataGridViewTextBoxEditingControl) Then Exit Sub
        Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
        ' The same text editing control is reused for the name and password columns. Both key
        ' handlers are removed first so only the one for the current column stays attached.
        RemoveHandler tb.KeyPress, AddressOf dgvText_KeyPress
        RemoveHandler tb.KeyPress, AddressOf dgvText_KeyPress2
        If dgvExFtp.CurrentCell.ColumnIndex = 1 Then
            dgvText2 = tb
            dgvText2.MaxLength = PASS_SIZE
            dgvText2.PasswordChar = "*"c
            ' The masked editor is filled with the real password from the Tag instead of the
            ' asterisks shown in the cell.
            dgvText2.Text = CStr(dgvExFtp.CurrentCell.Tag)
            AddHandler dgvText2.KeyPress, AddressOf dgvText_KeyPress2
        Else
            ' PasswordChar is reset because the reused control may still mask from an earlier
            ' password edit.
            tb.PasswordChar = ControlChars.NullChar
            dgvText = tb
            dgvText.MaxLength = NAME_SIZE
            AddHandler dgvText.KeyPress, AddressOf dgvText_KeyPress
        End If
    End Sub

    Private Sub dgvExFtp_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        If e.ColumnIndex = 1 Then
            Dim cell As DataGridViewCell = dgvExFtp(e.ColumnIndex, e.RowIndex)
            ' 入力されなかった場合は伏字のままなので、Tagを変えない（"*"は入力できない）
            If InStr(CStr(cell.Value), "*") = 0 Then cell.Tag = UCase(CStr(cell.Value))
            cell.Value = New String("*"c, Len(CStr(cell.Tag)))
            dgvText2 = Nothing
        End If
        dgvExAll_CellEndEdit(sender, e)
    End Sub

    ' ジャンプメニュー（８件）をダイアログで選択
    Private Sub dgvExJump_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim i As Integer
        If e.RowIndex < 0 Then Exit Sub
        Try
            Dim dlg As New DlgJumpSH
            ' The dialog's jno array sets how many rows are read and written. The grid must have
            ' at least that many rows, or the row index fails.
            For i = 0 To dlg.jno.Length - 1
                dlg.jno(i) = CInt(dgvExJump(0, i).Tag)
            Next
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                For i = 0 To dlg.jno.Length - 1
                    ' The OK path rewrites every row, not just the one clicked, because the dialog
                    ' edits the whole menu at once.
                    SetJumpCell(dgvExJump(0, i), dlg.jno(i))
                Next
                gEditFlg = True
            End If
            dlg.Dispose()
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    ''' <summary>
    ''' ジャンプセルの表示：Tagにコード、表示はDlgJumpSHと同じ名称（0は空欄）
    ''' </summary>
    Private Sub SetJumpCell(ByVal cell As DataGridViewCell, ByVal jcode As Integer)
        ' Array.IndexOf returns -1 when the code is not in JUMPCODE. Code 0 shows blank, a code
        ' found inside JumpSHTbl shows its name, and any other code shows the number.
        Dim idx As Integer = Array.IndexOf(JUMPCODE, jcode)
        cell.Tag = jcode
        If jcode = 0 Then
            cell.Value = ""
        ElseIf (idx >= 0) And (idx < JumpSHTbl.Length) Then
            cell.Value = JumpSHTbl(idx)
        Else
            cell.Value = jcode
        End If
    End Sub

    Private Sub dgvExAiSys_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        ' The 3-character limit applies to every text column, but here only column 0, the station
        ' number, is a text column.
        SetDgvTextLimit(e, 3)                    '局番
    End Sub

    Private Sub dgvExAiSys_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim mydgv As ClsDgvEx = sender
        Try
            Select Case e.ColumnIndex
                Case 0
                    ' Station numbers are cut to integers as in the other grids, for example
                    ' "12.9" becomes 12.
                    mydgv(0, e.RowIndex).Value = Fix(Val(mydgv(0, e.RowIndex).Value))
                Case 2  '機種
                    ' A model change is passed to ChangeActAiSys with the new model code and row.
                    ChangeActAiSys(CInt(mydgv(2, e.RowIndex).Value), e.RowIndex)
            End Select
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try
        dgvExAll_CellEndEdit(sender, e)
    End Sub

    Private Sub dgvExAiSys_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        ' Only the station-number column is range-checked, from 1 to STNO_MAX. The combo columns
        ' can only hold values from their sources.
        If e.ColumnIndex <> 0 Then Exit Sub
        If CheckLoHi(e.FormattedValue, 1, STNO_MAX) = False Then
            CType(sender, ClsDgvEx).CancelEdit()
        End If
    End Sub
#End Region
#End Region

End Class
