' Edits the 100 calculation entries Q001 to Q100 in a grid. Each entry is an operator code plus
' two element codes, and its cells can be filled only through the operator and element buttons. On
' load the combo boxes and the grid are built, and then the entries are read from gFormulaTbl.Q
' into the working array wkQ. The button handlers and the clear button edit wkQ, and the grid
' shows the matching text. Changing the current cell enables the operator or element button groups
' to suit the column and the operator. OK checks each entry and writes wkQ back to gFormulaTbl.Q
' only when every entry passes; Cancel drops the working edits.
Option Strict Off

Imports System.Globalization.CultureInfo
Imports System.Threading.Thread

Public Class DlgQform

    ''' <summary>
    ''' Back color of the element 2 cell when the operator is 9, the one operator that uses only
    ''' element 1.
    ''' </summary>
    Dim CL_DISEBLE As Color = Color.Gray
    Dim dgvExEdit As New ClsDgvEx
    Dim BtnSet() As Button
    Dim BtnOpe() As Button
    ''' <summary>
    ''' Working entries: index k matches grid row k and header Q(k+1), and all edits land here until
    ''' OK.
    ''' </summary>
    Dim wkQ(99) As FormulaStructure.stCalQ
    ''' <summary>
    ''' Reference scale of 96 x 96, set on load and passed with each design-time size to the
    ''' DlgAutoScaleCal helpers when the grid is laid out in code.
    ''' </summary>
    Dim staticASFactor As SizeF

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(PublicDefine.gCulture)
        InitializeComponent()

    End Sub

    Private Sub DlgQform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        staticASFactor = New SizeF(96.0!, 96.0!)

        '=====[ イベント追加(クリック処理) ]===================================================
        BtnSet = GetControlArrayByName(Me, "BtnSet")       'コントロール配列を取得

        For i As Integer = 0 To BtnSet.Length - 1
            AddHandler BtnSet(i).Click, AddressOf BtnSet_Click
        Next i

        ' Likewise, each operator button's index i becomes operator code i + 1 in BtnOpe_Click.
        BtnOpe = GetControlArrayByName(Me, "BtnOpe")       'コントロール配列を取得

        For i As Integer = 0 To BtnOpe.Length - 1
            AddHandler BtnOpe(i).Click, AddressOf BtnOpe_Click
        Next i

        '=====[ 初期設定 ]=====================================================================
        AddComboItem()
        dgvExEdit_Initialize()

        '計測パネル表示切換え
        Select Case gMSflg
            ' gMSflg picks which extra element panel is shown: 0 shows PnlRAI, 2 shows PnlMst and
            ' 1 hides both, while any other value leaves the designer settings.
            Case 0  'Mode: RASP
                PnlRAI.Visible = True
                PnlMst.Visible = False
            Case 1  'Mode: CDM
                PnlRAI.Visible = False
                PnlMst.Visible = False
            Case 2  'Mode: MSTR
                PnlRAI.Visible = False
                PnlMst.Visible = True
        End Select

        ' DispData runs last so the grid rows already exist when it fills them.
        DispData()

    End Sub

    Private Sub DlgQform_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        dgvExEdit.Focus()

    End Sub

    Private Sub dgvExEdit_Initialize()

        Dim col As Integer

        With dgvExEdit
            .Name = "dgvExEdit"
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            ' The grid is built in code, so each design-time pixel value (header height 24,
            ' position 12,47, size 459 x 446) goes through the scaling helpers with
            ' staticASFactor.
            .ColumnHeadersHeight = DlgAutoScaleCalHeight(24, Me, staticASFactor)
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersVisible = True
            .RowHeadersWidth = DlgAutoScaleCalWidth(60, Me, staticASFactor)
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .Location = New System.Drawing.Point(DlgAutoScaleCalWidth(12, Me, staticASFactor), DlgAutoScaleCalHeight(47, Me, staticASFactor))
            .Size = New System.Drawing.Size(DlgAutoScaleCalWidth(459, Me, staticASFactor), DlgAutoScaleCalHeight(446, Me, staticASFactor))
            .MultiSelect = False
            .AutoGenerateColumns = False
            .TopLeftHeaderCell.Value = GeneralTbl(1)
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Controls.Add(dgvExEdit)

        ' The header texts come from one comma-separated message, which must split into at least
        ' five parts, one per column added below, or indexing sbKeys fails.
        Dim sbKeys() As String = Split(GetXmlMsg(gCulture, "ds", 26), ",")
        '列
        DlgAddTextBoxColumn(dgvExEdit, sbKeys(0), DataGridViewContentAlignment.MiddleCenter, Me, staticASFactor, 68)
        ' Columns are 0 operator, 1 element 1, 2 element 2, 3 formula text and 4 clear button, and
        ' the handlers address them by these indexes.
        DlgAddTextBoxColumn(dgvExEdit, sbKeys(1), DataGridViewContentAlignment.MiddleCenter, Me, staticASFactor, 68)
        DlgAddTextBoxColumn(dgvExEdit, sbKeys(2), DataGridViewContentAlignment.MiddleCenter, Me, staticASFactor, 68)
        DlgAddTextBoxColumn(dgvExEdit, sbKeys(3), DataGridViewContentAlignment.MiddleCenter, Me, staticASFactor, 120)
        DlgAddButtonColumn(dgvExEdit, sbKeys(4), DataGridViewContentAlignment.MiddleCenter, Me, staticASFactor, 56)

        With dgvExEdit

            For col = 0 To 3
                ' Columns 0 to 3 are read-only, so their values change only through the operator
                ' and element buttons and never by typing.
                .Columns(col).ReadOnly = True    'Read by Only
            Next

            '行
            For k As Integer = 0 To 99
                ' One row is added per entry, and its header is Q plus the 1-based number, so k =
                ' 0 gives Q001 and k = 99 gives Q100.
                Dim row As New DataGridViewRow
                row.CreateCells(dgvExEdit)
                row.HeaderCell.Value = "Q" & Format((k + 1), "000")
                .Rows.Add(row)
                row.Dispose()
            Next k

            ' The handlers are attached here rather than with Handles because the grid is created
            ' in code.
            AddHandler .CellContentClick, AddressOf dgv_CellContentClick
            AddHandler .CurrentCellChanged, AddressOf dgv_CurrentCellChanged

        End With
    End Sub

    Private Sub AddComboItem()

        Dim i As Integer
        Dim s As String
        Dim wkk(99) As String

        ' One label is made for each constant K(0) to K(99): the value text that ShiftDecPt builds
        ' from sp and dp is placed into the matching aryInpK format string.
        For i = 0 To wkk.Length - 1
            s = ShiftDecPt(gFormulaTbl.K(i).sp, gFormulaTbl.K(i).dp)
            wkk(i) = String.Format(aryInpK(i), s)
        Next

        ComboCh.Items.AddRange(aryInpCh)                 '計測チャンネル
        ComboDI.Items.AddRange(aryInpDI)                 'デジタル入力
        ComboComNo.Items.AddRange(aryInpComNo)           '通信Ｎｏ
        ComboComCh.Items.AddRange(aryInpComCh)           '通信チャンネル
        ComboK.Items.AddRange(wkk)                       '定数
        ComboForm.Items.AddRange(aryInpS)                'Form番号
        ComboWCh.Items.AddRange(aryInpWCh)               'ワークエリア１
        ComboWNo.Items.AddRange(aryInpWNo)               'ワークエリア２
        ComboDO.Items.AddRange(aryInpDO)                 'デジタル出力
        ComboPL.Items.AddRange(aryInpPL)                 '警報
        ComboQ.Items.AddRange(aryInpQ)                   '計算番号
        ComboAiID.Items.AddRange(aryInpAiID)             'アナログ入力カードID
        ComboAiCH.Items.AddRange(aryInpAiCh)             'アナログ入力Ch
        ComboSlaveID.Items.AddRange(aryInpConID)         'MSTR 接点ID
        ComboSlaveAdr.Items.AddRange(aryInpConAdr)       'MSTR 接点Adr

        ' Selecting the first item of each list keeps SelectedIndex from being -1 when a BtnSet
        ' button computes a code from it.
        ComboCh.SelectedIndex = 0
        ComboDI.SelectedIndex = 0
        ComboComCh.SelectedIndex = 0
        ComboK.SelectedIndex = 0
        ComboForm.SelectedIndex = 0
        ComboWCh.SelectedIndex = 0
        ComboWNo.SelectedIndex = 0
        ComboDO.SelectedIndex = 0
        ComboPL.SelectedIndex = 0
        ComboQ.SelectedIndex = 0
        ComboAiID.SelectedIndex = 0
        ComboAiCH.SelectedIndex = 0
        ComboSlaveID.SelectedIndex = 0
        ComboSlaveAdr.SelectedIndex = 0

        ' Setting index 3 raises ComboComNo_SelectedIndexChanged, which rebuilds ComboComCh with
        ' 36 channels and keeps the index 0 chosen above. The box is then locked, so communication
        ' codes stay in 501 to 536.
        ComboComNo.SelectedIndex = 3    'RS485
        ComboComNo.Enabled = False    'Disable

    End Sub

    Private Sub DispData()

        Dim i As Integer

        With dgvExEdit

            .SuspendLayout()

            For i = 0 To 99

                ' wkQ is filled from gFormulaTbl.Q here, and the table is written again only by
                ' OK_Button_Click.
                wkQ(i) = gFormulaTbl.Q(i)

                .Item(0, i).Value = ConvOpe2(wkQ(i).ope)                 '演算子
                .Item(1, i).Value = FCodeToStr(wkQ(i).exp1)              '要素１
                With .Item(2, i)                                        '要素２
                    ' Operator 9 takes only element 1, so element 2 is shown blank and gray.
                    If wkQ(i).ope = 9 Then
                        .Value = ""
                        .Style.BackColor = CL_DISEBLE
                    Else
                        .Value = FCodeToStr(wkQ(i).exp2)
                        .Style.BackColor = SystemColors.Window
                    End If
                End With

                .Item(3, i).Value = GetStrQ(wkQ(i))                      '式
                .Item(3, i).Style.BackColor = SystemColors.Control

            Next i

            .ResumeLayout()

            ' After filling, the top-left cell is selected and the cell-change handler is run
            ' directly, so the button groups start in the operator-column state.
            .Item(0, 0).Selected = True     'Initial cell = (0, 0), focus
            dgv_CurrentCellChanged(dgvExEdit, Nothing)

        End With

    End Sub

    ''' <summary>
    ''' Builds the formula text of one entry. Operators 1 to 8 and 10 give "element1 op element2"
    ''' and operator 9 gives "op element1". The text stays empty when a needed part converts to an
    ''' empty string, or when the operator is 0 or any other value.
    ''' </summary>
    Private Function GetStrQ(ByVal dat As FormulaStructure.stCalQ) As String

        Dim wkope2 As String
        Dim wkexp1 As String
        Dim wkexp2 As String

        GetStrQ = ""

        wkope2 = ConvOpe2(dat.ope)
        wkexp1 = FCodeToStr(dat.exp1)
        wkexp2 = FCodeToStr(dat.exp2)

        Select Case dat.ope
            Case 1 To 8, 10     '+, -, *, / MAX, MIN,
                If wkope2 <> "" And wkexp1 <> "" And wkexp2 <> "" Then
                    GetStrQ = FCodeToStr(dat.exp1) & " " & ConvOpe2(dat.ope) & " " & FCodeToStr(dat.exp2)
                End If

            Case 9
                If wkexp1 <> "" Then
                    GetStrQ = ConvOpe2(dat.ope) & " " & FCodeToStr(dat.exp1)
                End If
        End Select

    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim i As Integer
        Dim DEBUG As Integer

        ' Each row must be fully empty (all three codes 0), operator 9 with element 1 set, or
        ' another operator with both elements set; for example, operator 3 with exp2 = 0 fails.
        For i = 0 To 99

            DEBUG = 0
            If wkQ(i).ope = 0 And wkQ(i).exp1 = 0 And wkQ(i).exp2 = 0 Then
            ElseIf wkQ(i).ope = 9 Then
                If wkQ(i).exp1 = 0 Then
                    DEBUG = 1
                End If
            ElseIf wkQ(i).ope = 0 Or wkQ(i).exp1 = 0 Or wkQ(i).exp2 = 0 Then
                DEBUG = 1
            End If

            ' The first failing row stops the save: its 3-digit number fills the message, and the
            ' dialog stays open with gFormulaTbl.Q unchanged.
            If DEBUG = 1 Then
                Dim msg As String = GetXmlMsg(gCulture, "msg", 18)
                MsgBoxEx(Me, String.Format(msg, Format((i + 1), "000")), MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If

        Next i

        ' Reached only when all 100 rows pass.
        For i = 0 To 99
            gFormulaTbl.Q(i) = wkQ(i)
        Next

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        ' gFormulaTbl.Q is left untouched, so the edits held in wkQ are dropped with the dialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    'DelクリックでＢＧクリア
    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        'データグリッドビュークラスを取得
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)

        '編集対象の列がボタン（DataGridViewButtonColumn）かチェック
        If (0 <= e.ColumnIndex AndAlso 0 <= e.RowIndex AndAlso TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn) Then
            ' A click in the button column clears the whole entry: the codes are set to 0, the
            ' cells are blanked and element 2 is no longer gray, since operator 0 does not disable
            ' it. Header clicks are excluded by the non-negative index checks.
            Dim col As Integer

            With wkQ(e.RowIndex)
                .ope = 0
                .exp1 = 0
                .exp2 = 0
            End With

            For col = 0 To 2
                dgv.Item(col, e.RowIndex).Value = ""
                dgv.Item(col, e.RowIndex).Style.BackColor = SystemColors.Window
            Next
            ' The formula cell is refilled through ConvFuncStr from the zeroed codes.
            dgv.Item(3, e.RowIndex).Value = ConvFuncStr(wkQ(e.RowIndex).ope, wkQ(e.RowIndex).exp1, wkQ(e.RowIndex).exp2)

        End If
    End Sub

    ''' <summary>
    ''' Enables the button groups for the current column: operator buttons only in column 0, element
    ''' buttons in columns 1 and 2, and neither in column 3 or the clear column. It is also called
    ''' directly with e = Nothing and reads only sender.
    ''' </summary>
    Private Sub dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        'データグリッドビュークラスを取得
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)

        Dim col As Integer = dgv.CurrentCell.ColumnIndex
        Dim row As Integer = dgv.CurrentCell.RowIndex

        Select Case col
            Case 0      '演算子ボタン
                GrpVal.Enabled = False      '要素部ボタン Enable False
                GrpOpe.Enabled = True       '演算子ボタン Enable True
            Case 1      '要素１
                GrpOpe.Enabled = False      '演算子  
                GrpVal.Enabled = True
                ' For operators 7 to 10, PnlMask is disabled; for these operators BtnOpe_Click
                ' keeps only calculation-number elements, codes 1701 to 1800.
                If 7 <= wkQ(row).ope And wkQ(row).ope <= 10 Then
                    PnlMask.Enabled = False
                Else
                    PnlMask.Enabled = True
                End If
            Case 2      '要素２
                ' Operator 9 has no element 2, so both groups are disabled in that column.
                If wkQ(row).ope = 9 Then
                    GrpOpe.Enabled = False      '演算子
                    GrpVal.Enabled = False      '要素
                Else
                    GrpOpe.Enabled = False      '演算子
                    GrpVal.Enabled = True       '要素
                    If 7 <= wkQ(row).ope And wkQ(row).ope <= 10 Then
                        PnlMask.Enabled = False
                    Else
                        PnlMask.Enabled = True
                    End If
                End If
            Case Else   '3 or else
                GrpVal.Enabled = False      '要素部ボタン Enable False
                GrpOpe.Enabled = False      '演算子ボタン Enable False
        End Select
    End Sub

    'Buttonがクリックされた時の動作
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim setStr As String
        Dim setVal As Integer
        Dim i As Integer

        ' Finds the clicked element button by its index in BtnSet, turns the matching combo
        ' selection into display text and a numeric element code, stores the code in element 1 or
        ' 2 of the current row, and then moves the current cell on.
        For i = 0 To BtnSet.Length - 1
            If BtnSet(i).Equals(sender) Then
                Dim dgv As DataGridView = dgvExEdit        'データグリッドビュークラスを取得
                Dim row, col As Integer
                If Not dgv.CurrentCell Is Nothing Then
                    col = dgv.CurrentCell.ColumnIndex
                    row = dgv.CurrentCell.RowIndex

                    ' Each source has its own code base plus the 1-based selection: measurement
                    ' from 1, DI from 101, constant from 601, Form from 701, DO from 1501, alarm
                    ' from 1601 and calculation from 1701. For example, ComboComCh index 4 with
                    ' ComboComNo index 3 gives 5 + 200 + 300 = 505.
                    Select Case i
                        Case 0          '計測
                            setStr = ComboCh.Text
                            setVal = ComboCh.SelectedIndex + 1 + (0)
                        Case 1          '計測(DI)
                            setStr = ComboDI.Text
                            setVal = ComboDI.SelectedIndex + 1 + (100)
                        Case 2          '通信
                            setStr = ComboComNo.Text + ":" + ComboComCh.Text
                            setVal = ComboComCh.SelectedIndex + 1 + (200 + ComboComNo.SelectedIndex * 100)
                        Case 3          '定数
                            ' Only the first four characters of the constant label go into the
                            ' cell, so the label must be at least four characters long or
                            ' Substring throws.
                            setStr = ComboK.Text.Substring(0, 4)
                            setVal = ComboK.SelectedIndex + 1 + (600)
                        Case 4          'Form番号
                            setStr = ComboForm.Text
                            setVal = ComboForm.SelectedIndex + 1 + (700)
                        Case 5          'ワークエリア
                            setStr = ComboWCh.Text + ":" + ComboWNo.Text
                            ' Work area codes pack four WNo slots per WCh, so WCh index 2 with WNo
                            ' index 1 gives 2*4 + 1 + 1 + 1300 = 1310.
                            setVal = ComboWCh.SelectedIndex * 4 + ComboWNo.SelectedIndex + 1 + (1300)
                        Case 6          'デジタル出力
                            setStr = ComboDO.Text
                            setVal = ComboDO.SelectedIndex + 1 + (1500)
                        Case 7          '警報
                            setStr = ComboPL.Text
                            setVal = ComboPL.SelectedIndex + 1 + (1600)
                        Case 8          '計算番号
                            ' Combo index k means calculation Q(k+1), code 1701 + k, which is this
                            ' row itself when k equals row. Such a self-reference is refused with
                            ' a message, and nothing is stored.
                            If row = ComboQ.SelectedIndex Then
                                Dim msg As String = GetXmlMsg(gCulture, "msg", 19)
                                MsgBoxEx(Me, msg, MsgBoxStyle.Information, "")
                                Exit Sub
                            Else
                                setStr = ComboQ.Text
                                setVal = ComboQ.SelectedIndex + 1 + (1700)
                            End If
                        Case 9          'Aiカード
                            setStr = ComboAiID.Text + ":" + ComboAiCH.Text
                            ' Analog card codes give six channels per card ID above 48, so ID
                            ' index 1 with Ch index 2 gives 48 + 6 + 2 + 1 = 57.
                            setVal = 48 + (ComboAiID.SelectedIndex) * 6 + ComboAiCH.SelectedIndex + 1
                        Case 10          '接点スレーブ
                            setStr = ComboSlaveID.Text + ":" + ComboSlaveAdr.Text
                            ' Contact slave codes give 16 addresses per ID above 2000, so ID index
                            ' 0 with address index 15 gives 2016.
                            setVal = 2000 + (ComboSlaveID.SelectedIndex) * 16 + ComboSlaveAdr.SelectedIndex + 1

                        Case Else
                            setStr = ""
                            setVal = 0
                    End Select

                    dgv.CurrentCell.Value = setStr

                    ' Column 1 stores element 1, and any other current column stores element 2.
                    If dgv.CurrentCell.ColumnIndex = 1 Then    '要素１
                        wkQ(row).exp1 = setVal
                    Else
                        wkQ(row).exp2 = setVal
                    End If
                    dgv.Item(3, row).Value = GetStrQ(wkQ(row))

                    ' After element 1 of an operator 9 entry, or after element 2, the current cell
                    ' jumps to the operator column of the next row, wrapping from Q100 back to
                    ' Q001. After element 1 of any other operator, an Enter keystroke is sent
                    ' instead.
                    If dgv.CurrentCell.ColumnIndex = 1 Then    '要素１

                        If wkQ(row).ope = 9 Then

                            If row + 1 >= 100 Then
                                dgv.CurrentCell = dgv.Item(0, 0)     'Initial cell = (0, 0), focus
                            Else
                                dgv.CurrentCell = dgv.Item(0, row + 1)     '次の行へ
                            End If

                            dgv_CurrentCellChanged(dgvExEdit, Nothing)

                        Else
                            dgv.Focus()
                            ' Focus first makes the grid the keystroke's target, and SendWait
                            ' blocks until the Enter is processed.
                            System.Windows.Forms.SendKeys.SendWait("{ENTER}")       '次の列へ
                        End If

                    ElseIf dgv.CurrentCell.ColumnIndex = 2 Then '要素２

                        If row + 1 >= 100 Then
                            dgv.CurrentCell = dgv.Item(0, 0)     'Initial cell = (0, 0), focus
                        Else
                            dgv.CurrentCell = dgv.Item(0, row + 1)
                        End If

                        dgv_CurrentCellChanged(dgvExEdit, Nothing)

                    End If

                    Exit For        'loop exit
                End If
                dgv = Nothing
            End If
        Next i

    End Sub

    'Buttonがクリックされた時の動作
    Private Sub BtnOpe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim dgv As DataGridView = dgvExEdit        'データグリッドビュークラスを取得
        Dim col, row As Integer

        ' The clicked button's index i gives operator code i + 1. It is applied only when the
        ' current cell is in column 0; otherwise the click changes nothing.
        For i = 0 To BtnOpe.Length - 1
            If BtnOpe(i).Equals(sender) Then
                col = dgv.CurrentCell.ColumnIndex
                row = dgv.CurrentCell.RowIndex
                If col <> 0 Then
                Else
                    dgv.CurrentCell.Value = CType(sender, Button).Text

                    wkQ(row).ope = i + 1        '演算子をwkに書き込む

                    ' Operators 7 to 10 accept only calculation numbers as elements, so any other
                    ' element already set is cleared: exp1 = 605 is reset to 0, while exp1 = 1712
                    ' stays.
                    If 7 <= wkQ(row).ope And wkQ(row).ope <= 10 Then
                        If wkQ(row).exp1 < 1701 Or wkQ(row).exp1 > 1800 Then    '計算番号でない
                            wkQ(row).exp1 = 0
                            dgv.Item(1, row).Value = ""
                        End If
                        If wkQ(row).exp2 < 1701 Or wkQ(row).exp2 > 1800 Then    '計算番号でない
                            wkQ(row).exp2 = 0
                            dgv.Item(2, row).Value = ""
                        End If
                    End If

                    ' Operator 9 drops element 2 and grays its cell, while any other operator
                    ' turns the cell back to normal, undoing an earlier 9.
                    If wkQ(row).ope = 9 Then
                        wkQ(row).exp2 = 0
                        dgv.Item(2, row).Value = ""
                        dgv.Item(2, row).Style.BackColor = CL_DISEBLE
                    Else
                        dgv.Item(2, row).Style.BackColor = SystemColors.Window
                    End If
                    dgv.Item(3, row).Value = GetStrQ(wkQ(row))

                    dgv.Focus()
                    System.Windows.Forms.SendKeys.SendWait("{ENTER}")       '次の列へ

                    Exit For        'loop exit
                End If
                dgv = Nothing
            End If
        Next i
    End Sub

    '通信No切り替え時
    Private Sub ComboComNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboComNo.SelectedIndexChanged
        ' Rebuilds the channel list for the selected communication number, labeled 01 upward:
        ' index 3 gets 36 channels and the others get 48. The previous channel index is kept when
        ' it still exists.
        Dim i As Integer
        Dim COMCH_NO As Integer
        Dim index As Integer = ComboComCh.SelectedIndex
        Dim waku As String()

        If ComboComNo.SelectedIndex = 3 Then
            COMCH_NO = 36
        Else
            COMCH_NO = 48
        End If

        ReDim waku(COMCH_NO - 1)

        For i = 1 To COMCH_NO
            waku(i - 1) = i.ToString("00")
        Next i

        ComboComCh.Items.Clear()        '設定値を一旦すべて削除

        '追加
        ComboComCh.Items.AddRange(waku)     '通信Ｃｈ

        ' Setting an index past the new list's end throws, for example index 40 after a switch to
        ' 36 channels, so the catch falls back to the first channel.
        Try
            ComboComCh.SelectedIndex = index
        Catch ex As Exception
            ComboComCh.SelectedIndex = 0
        End Try

    End Sub
End Class
