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
            AddHandler .CellEnter, AddressOf dgvExAll_CellEnter
            AddHandler .DataError, AddressOf dgvExAll_DataError
            AddHandler .CellValidating, AddressOf DgvCh_CellValidating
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
        ' No copy/paste on this grid: no context menu, and Edit > Copy stays off while it has the focus.
        SetDgvCommon(dgvExQfrm, "dgvExQfrm", 60, PublicDefine.GeneralTbl(1), False)
        With dgvExQfrm
            GrpQfrm.Controls.Add(dgvExQfrm)
            ' DlgQform's titles: entry 3 names the whole expression.
            AddTextBoxColumn(dgvExQfrm, Strings.Split(PublicModule.GetXmlMsg(gCulture, "ds", 26), ",")(3), DataGridViewContentAlignment.MiddleLeft, staticASFactor, 200)     '式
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

#End Region

#Region "Channel ChangeAct"
    Private Function IsTcRange(ByVal typ As Integer) As Boolean
        ' 熱電対のレンジ名は "TC" で始まる（XmlfMsg.xml rng 1）
        Return InpTypTbl(typ).typ.StartsWith("TC")
    End Function

    ''' <summary>
    ''' Input range low/high (columns 5 and 6) are editable unless the type has no span (SKIP).
    ''' </summary>
    Private Sub ChangeActRange(ByVal dgv As ClsDgvEx, ByVal typ As Integer, ByVal row As Integer)
        Dim act As Boolean = (InpTypTbl(typ).rngL <> InpTypTbl(typ).rngH)
        SetCellAct(dgv(5, row), act)
        SetCellAct(dgv(6, row), act)
    End Sub

    ''' <summary>
    ''' Burnout (column 1) applies to thermocouple ranges only.
    ''' </summary>
    Private Sub ChangeActBurnout(ByVal dgv As ClsDgvEx, ByVal typ As Integer, ByVal row As Integer)
        SetCellAct(dgv(1, row), IsTcRange(typ))
    End Sub

    ''' <summary>
    ''' RJC (column 2) applies to thermocouple ranges; the RJC channel (column 3) only to external
    ''' RJC (RjcTable value 2).
    ''' </summary>
    Private Sub ChangeActRjc(ByVal dgv As ClsDgvEx, ByVal typ As Integer, ByVal row As Integer)
        Dim tc As Boolean = IsTcRange(typ)
        SetCellAct(dgv(2, row), tc)
        SetCellAct(dgv(3, row), tc AndAlso CInt(dgv(2, row).Value) = 2)
    End Sub

    ''' <summary>
    ''' Scaling OFF: scale low/high and their decimals (columns 7 to 9) are not used.
    ''' </summary>
    Private Sub ChangeActScaling(ByVal dgv As ClsDgvEx, ByVal onoff As Integer, ByVal row As Integer)
        Dim c As Integer
        For c = 7 To 9
            SetCellAct(dgv(c, row), onoff <> 0)
        Next
    End Sub

    ''' <summary>
    ''' Scale-line mode Auto (0): the scale-line low/high follow the channel and are not edited.
    ''' </summary>
    Private Sub ChangeActScaleFile(ByVal dgv As ClsDgvEx, ByVal gen As Integer, ByVal row As Integer)
        Dim co As Integer = ChColOfs(dgv)
        SetCellAct(dgv(15 + co, row), gen <> 0)
        SetCellAct(dgv(16 + co, row), gen <> 0)
    End Sub

    ''' <summary>
    ''' Alarm type OFF (0): its output (column before col) and value (col) are not used.
    ''' </summary>
    Private Sub ChangeActAlmVal(ByVal dgv As ClsDgvEx, ByVal act As Integer, ByVal col As Integer, ByVal row As Integer)
        SetCellAct(dgv(col - 1, row), act <> 0)
        SetCellAct(dgv(col, row), act <> 0)
    End Sub
#End Region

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

    ''' <summary>
    ''' The value before the edit, kept for DgvCh_CellEndEdit: Mono leaves edit mode before
    ''' CellValidating, so CancelEdit there restores nothing.
    ''' </summary>
    Private bakChVal As Object

    Private Sub DgvCh_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim dgv As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        Dim flg As Boolean
        bakChVal = dgv(e.ColumnIndex, e.RowIndex).Value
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
            ' 範囲外の値は編集前に戻す
            If Not ChkChValue(dgv, col, row, dgv(col, row).Value) Then dgv(col, row).Value = bakChVal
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
        dgvExAll_CellEndEdit(sender, e)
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
            ' 値は格納する整数、小数点は桁数。範囲外は編集前に戻す（Monoでは CancelEdit が効かない）
            If ChkConst(e.ColumnIndex, dgv(e.ColumnIndex, e.RowIndex).Value) Then
                dgv(e.ColumnIndex, e.RowIndex).Value = Fix(Val(dgv(e.ColumnIndex, e.RowIndex).Value))
            Else
                dgv(e.ColumnIndex, e.RowIndex).Value = bakVal
            End If
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
        End Try
        dgvExAll_CellEndEdit(sender, e)
    End Sub

    Private Sub dgvExConst_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.Cancel = False
    End Sub

    Private Sub dgvExConst_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    End Sub

    Private Sub dgvExConst_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
        Dim dgv As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        Dim flg As Boolean
        bakVal = CInt(Val(dgv(e.ColumnIndex, e.RowIndex).Value))
        Try
            flg = ChkConst(e.ColumnIndex, e.FormattedValue)
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            flg = False
        End Try
        If flg = False Then dgv.CancelEdit()
    End Sub

    '定数：値は ±32000、小数点は 0～4
    Private Function ChkConst(ByVal col As Integer, ByVal x As Object) As Boolean
        If col = 0 Then Return CheckLoHi(x, CInt(SHORT_MIN), CInt(SHORT_MAX))
        Return CheckLoHi(x, 0, FMT_DP.Length - 1)
    End Function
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
            For c As Integer = 0 To 1
                If Not ChkConst(c, dgvExConst(c, i).Value) Then Return ChkErr(dgvExConst, c, i, 13)
            Next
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
        If dgv Is dgvExAiCh Then rname = FCodeToStr(CShort(OFF_FNC_RAI + 1 + SelRID * CH_RAI_MAX + row))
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
