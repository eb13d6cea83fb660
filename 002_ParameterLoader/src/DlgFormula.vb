Imports System.Globalization

''' <summary>
''' Editor of the four formulas of one calculation channel (chno 0 = CH13 to 35 = CH48). A formula
''' is input 1 [operator input 2 [operator input 3]], an input being a code of FCodeToStr; a
''' function or an IF takes its arguments through DlgFunc. The dialog edits wkFormula and stores it
''' in gFormulaTbl on OK only.
''' </summary>
Public Class DlgFormula
    ''' <summary>
    ''' Index into gFormulaTbl.ch. The caller sets it before ShowDialog, because Load uses it both
    ''' for the channel label and for the working copy.
    ''' </summary>
    Public chno As Integer      '演算CH（0:CH13）
    ''' <summary>
    ''' Row that gets the current cell at the end of Load, so it must be below FORMULA_CNT.
    ''' </summary>
    Public fno As Integer       '最初に選択する演算式（0～3）

    ''' <summary>
    ''' Built in code during Load. Its first five columns alternate input and operator (even index
    ''' inputs, odd index operators), and the Clear button column follows them.
    ''' </summary>
    Private dgvFrm As New ClsDgvEx
    ''' <summary>
    ''' Filled by Load. The loop there relies on position i holding the button for operator code i +
    ''' 1.
    ''' </summary>
    Private BtnOpe() As Button
    ' 入力の種類ごとの先頭コードと個数
    Private KindCode As New List(Of Integer)
    ''' <summary>
    ''' Parallel to KindCode and to the items of ComboKind: entry k gives the first code and the
    ''' number of codes of the kind at combo index k.
    ''' </summary>
    Private KindCnt As New List(Of Integer)

    Public Sub New()
        ' The culture is set before InitializeComponent, as in the other dialogs.
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Order matters here: the kinds are added before index 0 is selected (which fills ComboItem),
    ''' and the grid gets its columns and FORMULA_CNT rows before DispRow writes into them.
    ''' </summary>
    Private Sub DlgFormula_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' item_chfrm: title, input 1, operator, input 2, input 3, clear, input, set, function
        Dim ttl() As String = Split(GetXmlMsg(gCulture, "item_chfrm", 0), ",")
        ' Entries 0 and 1 label OK and Cancel.
        Dim btn() As String = Split(GetXmlMsg(gCulture, "msgbox", 0), ",")
        ' One row header per formula, so it needs at least FORMULA_CNT entries.
        Dim fmttl() As String = Split(GetXmlMsg(gCulture, "ds", 24), ",")
        Dim fac As New SizeF(1.0F, 1.0F)
        Dim i As Integer

        Me.Text = ttl(0)
        ' The channel number is chno shifted past the input channels; since chno 0 is CH13, chno 5
        ' shows 18.
        LblCh.Text = GeneralTbl(0) & Format(chno + CH_INP_MAX + 1, "00")
        GrpInp.Text = ttl(6)
        BtnSet.Text = ttl(7)
        GrpOpe.Text = ttl(2)
        OK_Button.Text = btn(0)
        Cancel_Button.Text = btn(1)

        BtnOpe = GetControlArrayByName(Me, "BtnOpe")
        For i = 0 To BtnOpe.Length - 1
            ' The button index + 1 is the operator code (1:+ 2:- 3:* 4:/).
            BtnOpe(i).Text = ConvOpeland(i + 1)
            AddHandler BtnOpe(i).Click, AddressOf BtnOpe_Click
        Next

        '入力の種類（コードは FCodeToStr の範囲）
        AddKind("CH", OFF_FNC_C + 1, COM_CNT)
        AddKind("DI", OFF_FNC_DI + 1, DI_CNT)
        AddKind("CM", 501, COM_CNT2)
        AddKind("K", OFF_FNC_K + 1, K_TBL_CNT)
        AddKind("S", OFF_FNC_S + 1, aryInpS.Length)
        AddKind("AL", OFF_FNC_W + 1, COM_CNT * 4)
        AddKind("DO", OFF_FNC_DO + 1, DO_CNT)
        AddKind("PL", OFF_FNC_PL + 1, PL_CNT)
        AddKind("Q", OFF_FNC_Q + 1, Q_TBL_CNT)
        ' RID and MID are added only on their machine types, so the combo indices of IF and the
        ' functions move with gMSflg. KindCode and KindCnt are read by the same index and stay in
        ' step.
        If gMSflg = eMachineType.RAICHU Then AddKind("RID", OFF_FNC_RAI + 1, RAI_CNT * CH_RAI_MAX)
        If gMSflg = eMachineType.MASTER Then AddKind("MID", OFF_FNC_MST + 1, MODMST_CNT * ADRMST_CNT)
        AddKind("IF", OFF_FNC_IF + 1, IF_TBL_CNT)
        ' BtnSet_Click treats codes in this last range as functions.
        AddKind(ttl(8), OFF_FNC_F + 1, FuncTbl.Length)
        ' Raises SelectedIndexChanged, which fills ComboItem for the first kind.
        ComboKind.SelectedIndex = 0

        With dgvFrm
            .Name = "dgvFrm"
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidth = 96
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            ' Single cell selection leaves CurrentCell as the one target of BtnSet and of the
            ' operator buttons.
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = GeneralTbl(1)
            .Location = New Point(12, 36)
            .Size = New Size(660, 134)
        End With
        Controls.Add(dgvFrm)
        AddTextBoxColumn(dgvFrm, ttl(1), DataGridViewContentAlignment.MiddleLeft, fac, 130)     '入力1
        AddTextBoxColumn(dgvFrm, ttl(2), DataGridViewContentAlignment.MiddleCenter, fac, 50)    '演算子
        AddTextBoxColumn(dgvFrm, ttl(3), DataGridViewContentAlignment.MiddleLeft, fac, 130)     '入力2
        AddTextBoxColumn(dgvFrm, ttl(2), DataGridViewContentAlignment.MiddleCenter, fac, 50)    '演算子
        AddTextBoxColumn(dgvFrm, ttl(4), DataGridViewContentAlignment.MiddleLeft, fac, 130)     '入力3
        AddButtonColumn(dgvFrm, ttl(5), DataGridViewContentAlignment.MiddleCenter, fac, 60)     'クリア
        ' Columns 0 to 4 are set only through the buttons, so typing is blocked. Column 5, which
        ' holds the Clear buttons, stays clickable.
        For i = 0 To 4
            dgvFrm.Columns(i).ReadOnly = True
        Next
        For i = 0 To FORMULA_CNT - 1
            Dim row As New DataGridViewRow
            row.CreateCells(dgvFrm)
            row.HeaderCell.Value = fmttl(i)
            dgvFrm.Rows.Add(row)
        Next
        ' CellContentClick is the event a button cell raises when pressed.
        AddHandler dgvFrm.CellContentClick, AddressOf dgvFrm_CellContentClick

        ' 作業用コピーを編集する
        wkFormula = CopyFormulaCh(gFormulaTbl.ch(chno))
        ' All edits go to wkFormula. Cancel therefore leaves gFormulaTbl as it was, because
        ' CopyFormulaCh shares no array with it.
        For i = 0 To FORMULA_CNT - 1
            DispRow(i)
        Next
        dgvFrm.CurrentCell = dgvFrm(0, fno)
    End Sub

    Private Sub AddKind(ByVal name As String, ByVal code As Integer, ByVal cnt As Integer)
        ComboKind.Items.Add(name)
        KindCode.Add(code)
        KindCnt.Add(cnt)
    End Sub

    Private Sub ComboKind_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboKind.SelectedIndexChanged
        ' Every kind needs at least one code, since SelectedIndex 0 is set after the fill.
        Dim k As Integer = ComboKind.SelectedIndex
        Dim i As Integer
        ComboItem.Items.Clear()
        For i = 0 To KindCnt(k) - 1
            ' Item i stands for code KindCode(k) + i; for CM, which starts at 501, item 4 is code
            ' 505.
            ComboItem.Items.Add(FCodeToStr(CShort(KindCode(k) + i)))
        Next
        ComboItem.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Input k goes to column k * 2 and operator k to column k * 2 + 1, which puts the three inputs
    ''' in columns 0, 2 and 4 and the operators in columns 1 and 3.
    ''' </summary>
    Private Sub DispRow(ByVal r As Integer)
        Dim k As Integer
        With wkFormula.fm(r)
            For k = 0 To FPARA_CNT - 1
                ' A zero dt shows as a blank cell.
                If .inp(k).dt = 0 Then
                    dgvFrm(k * 2, r).Value = ""
                Else
                    dgvFrm(k * 2, r).Value = ConvFuncStr(.inp(k).dt, .inp(k).arg1, .inp(k).arg2)
                End If
            Next
            For k = 0 To FPARA_CNT - 2
                dgvFrm(k * 2 + 1, r).Value = ConvOpeland(.ope(k))
            Next
        End With
    End Sub

    '選択した入力を現在の入力セルへ
    Private Sub BtnSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSet.Click
        If dgvFrm.CurrentCell Is Nothing Then Exit Sub
        Dim col As Integer = dgvFrm.CurrentCell.ColumnIndex
        Dim row As Integer = dgvFrm.CurrentCell.RowIndex
        ' Only even columns up to the last input column take an input; operator and Clear columns
        ' are ignored.
        If col Mod 2 <> 0 OrElse col > (FPARA_CNT - 1) * 2 Then Exit Sub

        ' Reverses the ComboItem listing: the first code of the kind plus the item index.
        Dim dt As Integer = KindCode(ComboKind.SelectedIndex) + ComboItem.SelectedIndex
        Dim a1 As Integer = 0, a2 As Integer = 0
        Dim fn As Integer = -1
        ' 関数（引数のないPASS系を除く）とIFは引数をDlgFuncで選ぶ
        If OFF_FNC_F < dt AndAlso dt <= OFF_FNC_F + FuncTbl.Length Then
            If FuncTbl(dt - OFF_FNC_F - 1).arg1 <> 0 Then fn = dt - OFF_FNC_F - 1
        ElseIf OFF_FNC_IF < dt AndAlso dt <= OFF_FNC_IF + IF_TBL_CNT Then
            ' For IF, DlgFunc gets the code itself rather than a table index.
            fn = dt
        End If
        If fn >= 0 Then
            Dim dlg As New DlgFunc
            dlg.fno = fn
            ' Cancel in DlgFunc leaves the input unchanged.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then
                dlg.Dispose()
                Exit Sub
            End If
            a1 = dlg.arg1
            a2 = dlg.arg2
            dlg.Dispose()
        End If

        ' col \ 2 turns grid columns 0, 2 and 4 into inputs 0, 1 and 2. The arguments stay 0 when
        ' no dialog ran.
        With wkFormula.fm(row).inp(col \ 2)
            .dt = dt
            .arg1 = a1
            .arg2 = a2
        End With
        DispRow(row)
        NextCell(col, row)
    End Sub

    Private Sub BtnOpe_Click(ByVal sender As Object, ByVal e As EventArgs)
        If dgvFrm.CurrentCell Is Nothing Then Exit Sub
        Dim col As Integer = dgvFrm.CurrentCell.ColumnIndex
        Dim row As Integer = dgvFrm.CurrentCell.RowIndex
        ' Only odd columns up to the last input column take an operator, i.e. columns 1 and 3,
        ' which col \ 2 turns into operators 0 and 1.
        If col Mod 2 <> 1 OrElse col > (FPARA_CNT - 1) * 2 Then Exit Sub
        ' The sender's position in BtnOpe plus 1 is the stored code, matching the labels set in
        ' Load.
        wkFormula.fm(row).ope(col \ 2) = Array.IndexOf(BtnOpe, sender) + 1
        DispRow(row)
        NextCell(col, row)
    End Sub

    '次の列へ（入力3の後は次の式の入力1）
    Private Sub NextCell(ByVal col As Integer, ByVal row As Integer)
        ' Steps one column right up to the last input column, then wraps to input 1 of the next
        ' formula. After the last formula the cell stays where it is.
        If col < (FPARA_CNT - 1) * 2 Then
            dgvFrm.CurrentCell = dgvFrm(col + 1, row)
        ElseIf row < FORMULA_CNT - 1 Then
            dgvFrm.CurrentCell = dgvFrm(0, row + 1)
        End If
    End Sub

    'クリアで式を消去
    Private Sub dgvFrm_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Header clicks and non-button columns are ignored.
        If e.RowIndex < 0 OrElse Not TypeOf dgvFrm.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Exit Sub
        ' A zeroed formula is the state that ChkFormula accepts as unused.
        wkFormula.fm(e.RowIndex) = New stCalFormula(0)
        DispRow(e.RowIndex)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Dim f As Integer
        ' Every formula must pass before anything is stored. The first one that fails is selected
        ' and named in the message.
        For f = 0 To FORMULA_CNT - 1
            If Not ChkFormula(wkFormula.fm(f)) Then
                dgvFrm.CurrentCell = dgvFrm(0, f)
                MsgBoxEx(Me, String.Format(GetXmlMsg(gCulture, "msg", 15), LblCh.Text & " " & CStr(dgvFrm.Rows(f).HeaderCell.Value)), MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If
        Next
        ' Stored as a fresh copy, so gFormulaTbl shares no array with wkFormula.
        gFormulaTbl.ch(chno) = CopyFormulaCh(wkFormula)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' An unused formula (all zero) passes. Otherwise input 1 is set, and each operator has the
    ''' input after it and is preceded by the ones before.
    ''' </summary>
    Private Shared Function ChkFormula(ByVal fm As stCalFormula) As Boolean
        Dim k As Integer
        Dim used As Boolean = False
        For k = 0 To FPARA_CNT - 1
            If fm.inp(k).dt <> 0 Then used = True
        Next
        For k = 0 To FPARA_CNT - 2
            If fm.ope(k) <> 0 Then used = True
        Next
        If Not used Then Return True
        ' A formula that is used but has no first input fails, e.g. one with only an operator set.
        If fm.inp(0).dt = 0 Then Return False
        For k = 0 To FPARA_CNT - 2
            ' An operator and the input after it must both be set or both be empty; inputs 1 and 2
            ' with no operator between them fail.
            If (fm.ope(k) <> 0) <> (fm.inp(k + 1).dt <> 0) Then Return False
            ' Operator 2 without operator 1 fails, so a formula cannot skip input 2.
            If k > 0 AndAlso fm.ope(k) <> 0 AndAlso fm.ope(k - 1) = 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Formula text as dgvExEdit shows it, e.g. "CH01 + ABS(CH02)"; "" for an unused formula.
    ''' </summary>
    Friend Shared Function GetStrFormula(ByVal fm As stCalFormula) As String
        Dim s As New System.Text.StringBuilder
        Dim k As Integer
        If fm.inp(0).dt = 0 Then Return ""
        s.Append(ConvFuncStr(fm.inp(0).dt, fm.inp(0).arg1, fm.inp(0).arg2))
        For k = 0 To FPARA_CNT - 2
            ' The text stops at the first empty operator, so nothing after it is shown.
            If fm.ope(k) = 0 Then Exit For
            s.Append(" " & ConvOpeland(fm.ope(k)) & " ")
            s.Append(ConvFuncStr(fm.inp(k + 1).dt, fm.inp(k + 1).arg1, fm.inp(k + 1).arg2))
        Next
        Return s.ToString
    End Function

    ''' <summary>
    ''' A copy that shares no array with the source (assigning the structure copies only the array
    ''' references).
    ''' </summary>
    Friend Shared Function CopyFormulaCh(ByVal src As stCalFormulaCh) As stCalFormulaCh
        ' The constructor supplies the fm array; each formula's inp and ope arrays are then
        ' replaced by clones of the source's.
        Dim dst As New stCalFormulaCh(0)
        Dim f As Integer
        For f = 0 To FORMULA_CNT - 1
            dst.fm(f).inp = CType(src.fm(f).inp.Clone(), stCalInput())
            dst.fm(f).ope = CType(src.fm(f).ope.Clone(), Integer())
        Next
        Return dst
    End Function
End Class
