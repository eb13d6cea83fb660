Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dgvExCal holds the dgvExCh columns from 9 on, so a dgvExCh column number c is column c - 9
    ''' there. Every channel routine below works in dgvExCh numbers and adds this offset.
    ''' </summary>
    Private Function ChColOfs(ByVal dgv As ClsDgvEx) As Integer
        If dgv.Name = "dgvExCal" Then Return -9
        Return 0
    End Function

#Region "Channel Grid Initialized"
    '入力CH（CH01～CH12）
    Private Sub dgvExCh_Initialize()
        dgvExCh.Name = "dgvExCh"
        Ch_Initialize(dgvExCh)
        dgvExCh.Dock = DockStyle.Fill
        PnlCh.Controls.Add(dgvExCh)
        ChGrid_Setup(dgvExCh)
    End Sub

    '演算CH（CH13～CH48）
    Private Sub dgvExCal_Initialize()
        dgvExCal.Name = "dgvExCal"
        Ch_Initialize(dgvExCal)
        dgvExCal.Dock = DockStyle.Fill
        SplitCal.Panel1.Controls.Add(dgvExCal)
        ChGrid_Setup(dgvExCal)
    End Sub

    ''' <summary>
    ''' One grid serves the six remote AI units; TabRID moves it to the selected TpRID page. The
    ''' colour and alarm-output columns are hidden: the remote channels are in no display group,
    ''' and copy/paste of this grid carries only the range Tag.
    ''' </summary>
    Private Sub dgvExAiCh_Initialize()
        dgvExAiCh.Name = "dgvExAiCh"
        Ch_Initialize(dgvExAiCh)
        dgvExAiCh.Dock = DockStyle.Fill
        TpRID(0).Controls.Add(dgvExAiCh)
        ChGrid_Setup(dgvExAiCh)
        For Each c As Integer In New Integer() {13, 24, 27, 30, 33}
            dgvExAiCh.Columns(c).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Headers, combo sources and handlers shared by the three channel grids. The titles are the
    ''' 37 entries of item_ch in dgvExCh column order.
    ''' </summary>
    Private Sub ChGrid_Setup(ByVal dgv As ClsDgvEx)
        Dim co As Integer = ChColOfs(dgv)
        Dim i As Integer
        Dim title() As String = Strings.Split(PublicModule.GetXmlMsg(gCulture, "item_ch", 0), ",")

        With dgv
            .TopLeftHeaderCell.Value = PublicDefine.GeneralTbl(1)         'No.
            For i = 0 To .ColumnCount - 1
                If i - co < title.Length Then .Columns(i).HeaderText = title(i - co)
            Next
            If co = 0 Then
                SetComboSource(dgv, 1, UmuTable)        'バーンアウト
                SetComboSource(dgv, 2, RjcTable)        'RJC
                SetComboSource(dgv, 4, SclTable)        'スケーリング
            End If
            SetComboSource(dgv, 14 + co, SclGenTable)   '目盛線モード
            SetComboSource(dgv, 17 + co, SclNoTable)    '目盛線分割数
            SetComboSource(dgv, 20 + co, RecTypTable)   '記録種類
            For i = 0 To 3
                SetComboSource(dgv, 23 + co + i * 3, AlmActTable)  '警報種類
            Next

            .ContextMenuStrip = CMenuDgv
            AddHandler .CellClick, AddressOf DgvCh_CellClick
            AddHandler .CellBeginEdit, AddressOf DgvCh_CellBeginEdit
            AddHandler .EditingControlShowing, AddressOf DgvCh_EditingControlShowing
            AddHandler .CellEndEdit, AddressOf DgvCh_CellEndEdit
            AddHandler .CellEnter, AddressOf DgvCh_CellEnter
            AddHandler .DataError, AddressOf DgvCh_DataError
            AddHandler .CellValidating, AddressOf DgvCh_CellValidating
            AddHandler .CellValueChanged, AddressOf dgvEx_CellValueChanged
            AddHandler .GotFocus, AddressOf Dgv_GotFocus
            AddHandler .LostFocus, AddressOf Dgv_LostFocus
            AddHandler .CellMouseDown, AddressOf Dgv_CellMouseDown
        End With
    End Sub

    Private Sub SetComboSource(ByVal dgv As ClsDgvEx, ByVal col As Integer, ByVal tbl As DataTable)
        With CType(dgv.Columns(col), DataGridViewComboBoxColumn)
            .DataSource = tbl
            .DisplayMember = "Display"
            .ValueMember = "Value"
        End With
    End Sub

    ''' <summary>
    ''' The logic formulas Q001 to Q100, one read-only text per row. A click opens DlgQform.
    ''' </summary>
    Private Sub dgvExQfrm_Initialize()
        With dgvExQfrm
            .Name = "dgvExQfrm"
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
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter   '行ヘッダーのテキスト配置
            .SelectionMode = DataGridViewSelectionMode.CellSelect                    'セル選択
            .Size = New System.Drawing.Size(200, 300)
            .MultiSelect = False                            'ユーザによる複数行選択禁止
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = PublicDefine.GeneralTbl(1)         'No.
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Dock = DockStyle.Fill
            GrpQfrm.Controls.Add(dgvExQfrm)
            ' DlgQform's titles: entry 3 names the whole expression.
            Dim sQfrmTitle() As String = Strings.Split(PublicModule.GetXmlMsg(gCulture, "ds", 26), ",")
            AddTextBoxColumn(dgvExQfrm, sQfrmTitle(3), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 200)     '式
            .Columns(0).ReadOnly = True
            AddHandler .CellClick, AddressOf dgvExQfrm_CellClick
        End With
    End Sub
#End Region

#Region "Channel Display"
    ''' <summary>
    ''' Inverse of GetParamCh, and of GetParamChCal for dgvExCal (chinf 12 to 47, from column 9
    ''' on). Numbers are shown with the decimals GetParamCh will store with them, then the
    ''' ChangeAct rules set each row's editable cells.
    ''' </summary>
    Private Sub DispParamCh(ByVal dgv As ClsDgvEx, Optional ByVal rid As Integer = 0)
        Dim i, j, frow, frowofs, typ, dp As Integer
        Dim co As Integer = ChColOfs(dgv)

        If dgv.Name = "dgvExAiCh" Then
            frow = 6
            frowofs = OFFSET_RAI + (rid * 6)
        ElseIf co <> 0 Then
            frow = COL_HED_HI + 1
            frowofs = OFFSET_CAL
        Else
            frow = OFFSET_CAL
            frowofs = 0
        End If

        dgv.SuspendLayout()
        For j = 0 To frow - 1
            With gParamTbl.chinf(j + frowofs)
                typ = .rcd.typ
                If co = 0 Then
                    dgv(0, j).Tag = typ
                    dgv(0, j).Value = InpTypTbl(typ).typ & GetRangeStr(InpTypTbl(typ).rngL, InpTypTbl(typ).rngH, strTo)
                    dgv(1, j).Value = .rcd.bout
                    dgv(2, j).Value = .rcd.RJC
                    dgv(3, j).Value = .rcd.RJCch + 1
                    dgv(4, j).Value = .scl.scalling
                    dgv(5, j).Value = ShiftDecPt(CStr(.scl.rngL.sp), InpTypTbl(typ).dpt)
                    dgv(6, j).Value = ShiftDecPt(CStr(.scl.rngH.sp), InpTypTbl(typ).dpt)
                    dgv(7, j).Value = ShiftDecPt(CStr(.scl.sclL.sp), .scl.dpt)
                    dgv(8, j).Value = ShiftDecPt(CStr(.scl.sclH.sp), .scl.dpt)
                End If
                dgv(9 + co, j).Value = .scl.dpt
                dgv(10 + co, j).Value = .scl.unit
                dgv(11 + co, j).Value = .dsp.tagname
                dgv(12 + co, j).Value = .dsp.dtag
                SetColorCell(dgv(13 + co, j), .dsp.dcolor)

                ' スケーリングOFFの入力CHはレンジの小数点
                dp = .scl.dpt
                If co = 0 AndAlso .scl.scalling = 0 Then dp = InpTypTbl(typ).dpt

                dgv(14 + co, j).Value = .msr.gen
                dgv(15 + co, j).Value = ShiftDecPt(CStr(.msr.sclL.sp), dp)
                dgv(16 + co, j).Value = ShiftDecPt(CStr(.msr.sclH.sp), dp)
                dgv(17 + co, j).Value = .msr.sclNo
                dgv(18 + co, j).Value = .msr.linecnt
                dgv(19 + co, j).Value = .cal.filter
                dgv(20 + co, j).Value = .cal.typ
                dgv(21 + co, j).Value = ShiftDecPt(CStr(.cal.offset.sp), dp)
                dgv(22 + co, j).Value = ShiftDecPt(CStr(.cal.gain.sp), 2)
                For i = 0 To 3
                    dgv(23 + co + (i * 3), j).Value = .alm1(i).flg
                    SetDoCell(dgv(24 + co + (i * 3), j), .alm1(i).dono)
                    dgv(25 + co + (i * 3), j).Value = ShiftDecPt(CStr(.alm1(i).value.sp), dp)
                Next
                dgv(35 + co, j).Value = ShiftDecPt(CStr(.alm2.hys.sp), 1)
                dgv(36 + co, j).Value = .alm2.almdelay
            End With
            ChangeActRow(dgv, j)
        Next
        dgv.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Runs every ChangeAct rule of one channel row from the values it now shows.
    ''' </summary>
    Private Sub ChangeActRow(ByVal dgv As ClsDgvEx, ByVal row As Integer)
        Dim co As Integer = ChColOfs(dgv)
        Dim i As Integer
        If co = 0 Then
            Dim typ As Integer = CInt(dgv(0, row).Tag)
            ChangeActRange(dgv, typ, row)
            ChangeActBurnout(dgv, typ, row)
            ChangeActRjc(dgv, typ, row)
            ChangeActScaling(dgv, CInt(dgv(4, row).Value), row)
        End If
        ChangeActScaleFile(dgv, CInt(dgv(14 + co, row).Value), row)
        For i = 0 To 3
            ChangeActAlmVal(dgv, CInt(dgv(23 + co + (i * 3), row).Value), 25 + co + (i * 3), row)
        Next
    End Sub

    ''' <summary>
    ''' Formula texts of CH13 to CH48 (dgvExEdit, one column per formula), the constants K001 to
    ''' K100 (value as the stored integer, then its decimals, as GetParamChCal reads them) and the
    ''' logic formulas. dgvExCal itself is shown by DispParamCh.
    ''' </summary>
    Private Sub DispParamChCal()
        Dim i, f As Integer

        dgvExEdit.SuspendLayout()
        For i = 0 To gFormulaTbl.ch.Length - 1
            For f = 0 To FORMULA_CNT - 1
                dgvExEdit(f, i).Value = DlgFormula.GetStrFormula(gFormulaTbl.ch(i).fm(f))
            Next
        Next
        dgvExEdit.ResumeLayout()

        dgvExConst.SuspendLayout()
        For i = 0 To 99
            dgvExConst(0, i).Value = gFormulaTbl.K(i).sp
            dgvExConst(1, i).Value = gFormulaTbl.K(i).dp
        Next
        dgvExConst.ResumeLayout()

        DispParamChCalQ()
    End Sub

    ''' <summary>
    ''' Colour cell: the ColorTbl index in Tag, its name and colours shown.
    ''' </summary>
    Private Sub SetColorCell(ByVal cell As DataGridViewCell, ByVal cno As Integer)
        cell.Tag = cno
        cell.Value = ColorTbl(cno).cname
        cell.Style.BackColor = ColorTbl(cno).bgcl
        cell.Style.ForeColor = ColorTbl(cno).fgcl
        cell.Style.SelectionBackColor = ColorTbl(cno).bgcl
        cell.Style.SelectionForeColor = ColorTbl(cno).fgcl
    End Sub

    ''' <summary>
    ''' Alarm output cell: the DO number in Tag; 16 (no output) is shown as OnOffTable row 0.
    ''' </summary>
    Private Sub SetDoCell(ByVal cell As DataGridViewCell, ByVal dno As Integer)
        cell.Tag = dno
        If dno = 16 Then
            cell.Value = OnOffTable.Rows(0)(0)
        Else
            cell.Value = dno
        End If
    End Sub
#End Region

#Region "Channel ChangeAct"
    Private Sub SetCellAct(ByVal dgv As ClsDgvEx, ByVal col As Integer, ByVal row As Integer, ByVal act As Boolean)
        With dgv.Item(col, row)
            .ReadOnly = Not act
            If act Then
                .Style.BackColor = Color.White
            Else
                .Style.BackColor = Color.Gray
            End If
        End With
    End Sub

    Private Function IsTcRange(ByVal typ As Integer) As Boolean
        ' 熱電対のレンジ名は "TC" で始まる（XmlfMsg.xml rng 1）
        Return InpTypTbl(typ).typ.StartsWith("TC")
    End Function

    ''' <summary>
    ''' Input range low/high (columns 5 and 6) are editable unless the type has no span (SKIP).
    ''' </summary>
    Private Sub ChangeActRange(ByVal dgv As ClsDgvEx, ByVal typ As Integer, ByVal row As Integer)
        Dim act As Boolean = (InpTypTbl(typ).rngL <> InpTypTbl(typ).rngH)
        SetCellAct(dgv, 5, row, act)
        SetCellAct(dgv, 6, row, act)
    End Sub

    ''' <summary>
    ''' Burnout (column 1) applies to thermocouple ranges only.
    ''' </summary>
    Private Sub ChangeActBurnout(ByVal dgv As ClsDgvEx, ByVal typ As Integer, ByVal row As Integer)
        SetCellAct(dgv, 1, row, IsTcRange(typ))
    End Sub

    ''' <summary>
    ''' RJC (column 2) applies to thermocouple ranges; the RJC channel (column 3) only to external
    ''' RJC (RjcTable value 2).
    ''' </summary>
    Private Sub ChangeActRjc(ByVal dgv As ClsDgvEx, ByVal typ As Integer, ByVal row As Integer)
        Dim tc As Boolean = IsTcRange(typ)
        SetCellAct(dgv, 2, row, tc)
        SetCellAct(dgv, 3, row, tc AndAlso CInt(dgv(2, row).Value) = 2)
    End Sub

    ''' <summary>
    ''' Scaling OFF: scale low/high and their decimals (columns 7 to 9) are not used.
    ''' </summary>
    Private Sub ChangeActScaling(ByVal dgv As ClsDgvEx, ByVal onoff As Integer, ByVal row As Integer)
        Dim c As Integer
        For c = 7 To 9
            SetCellAct(dgv, c, row, onoff <> 0)
        Next
    End Sub

    ''' <summary>
    ''' Scale-line mode Auto (0): the scale-line low/high follow the channel and are not edited.
    ''' </summary>
    Private Sub ChangeActScaleFile(ByVal dgv As ClsDgvEx, ByVal gen As Integer, ByVal row As Integer)
        Dim co As Integer = ChColOfs(dgv)
        SetCellAct(dgv, 15 + co, row, gen <> 0)
        SetCellAct(dgv, 16 + co, row, gen <> 0)
    End Sub

    ''' <summary>
    ''' Alarm type OFF (0): its output (column before col) and value (col) are not used.
    ''' </summary>
    Private Sub ChangeActAlmVal(ByVal dgv As ClsDgvEx, ByVal act As Integer, ByVal col As Integer, ByVal row As Integer)
        SetCellAct(dgv, col - 1, row, act <> 0)
        SetCellAct(dgv, col, row, act <> 0)
    End Sub
#End Region

End Class
