' Builds the argument codes for one function call. Load reads fno to choose between a
' state-transition layout (1801–1900) and a FuncTbl entry, then fills the combo boxes and selects
' the first argument box. Each set button copies its combo selection into the highlighted box and
' encodes it as an integer in arg1 or arg2, then moves the highlight to the other box. The caller
' must assign fno before the form loads and reads arg1/arg2 after an OK result.
Imports System.Globalization  '(v1.4.2.0)
Public Class DlgFunc
    ''' <summary>
    ''' Read in Load and both argument click handlers; outside 1801–1900 it is used directly as an
    ''' index into FuncTbl.
    ''' </summary>
    Public fno As Integer
    ''' <summary>
    ''' Written only by BtnSet_Click, while OK checks only the text boxes.
    ''' </summary>
    Public arg1 As Short, arg2 As Short

    ''' <summary>
    ''' The box that set buttons write into. It is shown cyan, and the previous box is reset to
    ''' white whenever another is selected.
    ''' </summary>
    Private TextNow As TextBox '現在選択されているTextBox
    Private BtnSet As Button()

    Public Sub New()
        ' Set before InitializeComponent so the designer resources load in the chosen UI culture.
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture) '(v1.4.2.0)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub DlgFunc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '動的コントロールを取得する。
        BtnSet = GetControlArrayByName(Me, "BtnSet")
        'イベントハンドラを追加する
        For i As Integer = 0 To BtnSet.Length - 1
            ' The array index of each button is the Case number in BtnSet_Click, so the order
            ' returned by GetControlArrayByName fixes which category each button encodes.
            AddHandler BtnSet(i).Click, AddressOf BtnSet_Click
        Next
        'コンボボックス等
        AddComboItem()

        'タイトル設定
        If 1801 <= fno And fno <= 1900 Then
            '状態遷移機能コード
            LblA.Text = FCodeToStr(fno)
            ' State-transition codes always show a second argument and never the timer panel.
            LblB.Text = ","
            TextArg2.Visible = True
            LblC.Visible = True
            PnlTmr.Visible = False
        Else
            LblA.Text = FuncTbl(fno).fname
            ' An arg2 of 0 means a single argument closed with ")"; any other value shows the
            ' second box.
            Select Case FuncTbl(fno).arg2
                Case 0
                    LblB.Text = ")"
                    TextArg2.Visible = False
                    LblC.Visible = False
                Case Else
                    LblB.Text = ","
                    TextArg2.Visible = True
                    LblC.Visible = True
            End Select
            ' An arg2 of 2 marks a timer-type second argument, which needs the timer panel.
            If FuncTbl(fno).arg2 = 2 Then
                PnlTmr.Visible = True
            Else
                PnlTmr.Visible = False
            End If
        End If

        '一旦LblBの真後ろに移動する
        PnlArg.Left = LblA.Left + LblA.Width
        '最初の引数を選択状態にする
        TextArg1_Click(TextArg1, Nothing)

        'パネル初期設定
        Select Case gMSflg
            ' Panel visibility depends on the machine type; ACROSS hides both panels.
            Case eMachineType.RAICHU
                PnlRAI.Visible = True : PnlMst.Visible = False
            Case eMachineType.ACROSS
                PnlRAI.Visible = False : PnlMst.Visible = False
            Case eMachineType.MASTER
                PnlRAI.Visible = False : PnlMst.Visible = True
        End Select

        ToolTip1.SetToolTip(ComboTmr, GetXmlMsg(gCulture, "tooltip", 1))
        ToolTip1.SetToolTip(LblTmr, GetXmlMsg(gCulture, "tooltip", 1))
        ToolTip1.SetToolTip(BtnSet6, GetXmlMsg(gCulture, "tooltip", 1))
    End Sub
    Private Sub AddComboItem()
        Dim i As Integer
        Dim sp As String
        ' Has 100 slots; the loop fills as many as aryInpK has, pairing each with gFormulaTbl.K at
        ' the same index.
        Dim InpK(99) As String
        For i = 0 To aryInpK.Length - 1
            ' sp is shifted by dp decimal places, and the result is substituted into the format
            ' string of the same index.
            sp = ShiftDecPt(gFormulaTbl.K(i).sp, gFormulaTbl.K(i).dp)
            InpK(i) = String.Format(aryInpK(i), sp)
        Next
        ComboCh.Items.AddRange(aryInpCh)
        ComboDI.Items.AddRange(aryInpDI)
        ComboComNo.Items.AddRange(aryInpComNo)
        ComboComCh.Items.AddRange(aryInpComCh)
        ComboK.Items.AddRange(InpK)
        ComboForm.Items.AddRange(aryInpS)
        ComboTmr.Items.AddRange(aryInpTmr)
        ComboWCh.Items.AddRange(aryInpWCh)
        ComboWNo.Items.AddRange(aryInpWNo)
        ComboDO.Items.AddRange(aryInpDO)
        ComboPL.Items.AddRange(aryInpPL)
        ComboQ.Items.AddRange(aryInpQ)
        ComboAiID.Items.AddRange(aryInpAiID)
        ComboAiCH.Items.AddRange(aryInpAiCh)
        ComboSlaveID.Items.AddRange(aryInpConID)
        ComboSlaveAdr.Items.AddRange(aryInpConAdr)

        'とりあえず 0
        ComboCh.SelectedIndex = 0
        ComboDI.SelectedIndex = 0
        ComboComCh.SelectedIndex = 0
        ComboK.SelectedIndex = 0
        ComboForm.SelectedIndex = 0
        ComboTmr.SelectedIndex = 0
        ComboWCh.SelectedIndex = 0
        ComboWNo.SelectedIndex = 0
        ComboDO.SelectedIndex = 0
        ComboPL.SelectedIndex = 0
        ComboQ.SelectedIndex = 0
        ComboAiID.SelectedIndex = 0
        ComboAiCH.SelectedIndex = 0
        ComboSlaveID.SelectedIndex = 0
        ComboSlaveAdr.SelectedIndex = 0

        ' Assigning index 3 raises SelectedIndexChanged, which rebuilds ComboComCh with 36
        ' channels and keeps its index 0. The box is then locked.
        ComboComNo.SelectedIndex = 3
        ComboComNo.Enabled = False
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '引数が入力されているかチェック
        If TextArg1.Text = "" Or (TextArg2.Visible And TextArg2.Text = "") Then
            Dim Msg As String = GetXmlMsg(gCulture, "msg", 8)
            MsgBoxEx(Me, Msg, MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TextArg1_Click(sender As Object, e As EventArgs) Handles TextArg1.Click
        If TextNow IsNot Nothing Then
            TextNow.BackColor = Color.White
        End If
        Pnl1.Enabled = True
        ' Bounds check before indexing FuncTbl. When the second argument is timer-type, selecting
        ' the first disables the timer panel so timer values go only to the second.
        If 0 <= fno And fno <= FuncTbl.Length - 1 Then
            If FuncTbl(fno).arg2 = 2 And PnlTmr.Visible Then
                PnlTmr.Enabled = False
            End If
        End If

        ' sender must be a TextBox. Load and BtnSet_Click pass TextArg1 directly.
        TextNow = sender
        TextNow.BackColor = Color.Cyan
    End Sub

    Private Sub TextArg2_Click(sender As Object, e As EventArgs) Handles TextArg2.Click
        If TextNow IsNot Nothing Then
            TextNow.BackColor = Color.White
        End If
        TextNow = sender
        TextNow.BackColor = Color.Cyan
        If 0 <= fno And fno <= FuncTbl.Length - 1 Then
            ' A timer-type second argument gets only the timer panel; every other case gets the
            ' general panel.
            If FuncTbl(fno).arg2 = 2 And PnlTmr.Visible Then
                Pnl1.Enabled = False
                PnlTmr.Enabled = True
            Else
                Pnl1.Enabled = True
                PnlTmr.Enabled = False
            End If
        Else
            Pnl1.Enabled = True
            PnlTmr.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Finds the pressed button's index and encodes the selection as base offset plus 1-based
    ''' index. For example, DI index 4 gives 4+1+100 = 105.
    ''' </summary>
    Private Sub BtnSet_Click(sender As Object, e As EventArgs)
        Dim i As Integer, argCd As Integer

        'テキストボックスを選択する
        For i = 0 To BtnSet.Length - 1
            If BtnSet(i).Equals(sender) Then
                If TextNow IsNot Nothing Then
                    With TextNow
                        Select Case i
                            Case 0
                                '計時チャネル
                                .Text = ComboCh.Text : argCd = ComboCh.SelectedIndex + 1 + 0
                            Case 1
                                'DI
                                .Text = ComboDI.Text : argCd = ComboDI.SelectedIndex + 1 + 100
                            Case 2
                                '通信チャネル
                                .Text = ComboComNo.Text & ":" & ComboComCh.Text
                                ' Each COM number adds 100 to base 200. With ComNo index 3 and
                                ' ComCh index 4: 4+1+200+300 = 505.
                                argCd = ComboComCh.SelectedIndex + 1 + (200 + ComboComNo.SelectedIndex * 100)
                            Case 3
                                'K
                                .Text = ComboK.Text.Substring(0, 4)
                                argCd = ComboK.SelectedIndex + 1 + 600
                            Case 4
                                '整形出力
                                .Text = ComboForm.Text : argCd = ComboForm.SelectedIndex + 1 + 700
                            Case 5
                                '時間
                                .Text = ComboTmr.Text
                                ' Indices 6 and 7 map to 1201 and 1202 instead of 1107 and 1108.
                                ' Index 2 gives 2+1+1100 = 1103.
                                If ComboTmr.SelectedIndex = 6 Then
                                    argCd = 1201
                                ElseIf ComboTmr.SelectedIndex = 7 Then
                                    argCd = 1202
                                Else
                                    argCd = ComboTmr.SelectedIndex + 1 + 1100
                                End If
                            Case 6
                                'WINS
                                .Text = ComboWCh.Text & ":" & ComboWNo.Text
                                ' Four numbers per channel. Channel index 1 with number index 2
                                ' gives 4+2+1+1300 = 1307.
                                argCd = ComboWCh.SelectedIndex * 4 + ComboWNo.SelectedIndex + 1 + 1300
                            Case 7
                                'DO
                                .Text = ComboDO.Text : argCd = ComboDO.SelectedIndex + 1 + 1500
                            Case 8
                                'PL
                                .Text = ComboPL.Text : argCd = ComboPL.SelectedIndex + 1 + 1600
                            Case 9
                                'Q (状態遷移）
                                If 1801 <= fno And fno <= 1900 Then
                                    '遷移先品種と元品種は同じものにしてはいけない(v1.6.4.0)
                                    If (fno - 1800) = ComboQ.SelectedIndex + 1 Then
                                        Dim Msg As String = GetXmlMsg(gCulture, "msg", 19)
                                        MsgBoxEx(Me, Msg, MsgBoxStyle.Information, "")
                                        Exit Sub
                                    End If
                                End If
                                .Text = ComboQ.Text : argCd = ComboQ.SelectedIndex + 1 + 1700
                            Case 10
                                'RAI
                                .Text = ComboAiID.Text & ":" & ComboAiCH.Text
                                ' Six channels per ID. ID index 2 with channel index 0 gives
                                ' 48+12+1 = 61.
                                argCd = 48 + ComboAiID.SelectedIndex * 6 + (ComboAiCH.SelectedIndex + 1)
                            Case 11
                                '通信機器
                                .Text = ComboSlaveID.Text & ":" & ComboSlaveAdr.Text
                                ' Sixteen addresses per slave. Slave index 1 with address index 3
                                ' gives 2000+16+4 = 2020.
                                argCd = 2000 + ComboSlaveID.SelectedIndex * 16 + (ComboSlaveAdr.SelectedIndex + 1)
                        End Select
                    End With
                    ' After storing the code, the highlight alternates to the other box. If
                    ' TextArg2 is hidden, the next set writes into it and arg2, then returns to
                    ' TextArg1.
                    If TextNow.Equals(TextArg1) Then
                        arg1 = argCd
                        TextArg2_Click(TextArg2, Nothing)
                        Exit For
                    ElseIf TextNow.Equals(TextArg2) Then
                        arg2 = argCd
                        TextArg1_Click(TextArg1, Nothing)
                        Exit For
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' COM番号が切り替わったら
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ComboComNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboComNo.SelectedIndexChanged
        Dim i As Integer, bak As Integer, n As Integer
        bak = ComboComCh.SelectedIndex
        ' Index 3 offers 36 channels and any other index 48. Items are two-digit strings from
        ' "01".
        If ComboComNo.SelectedIndex = 3 Then
            n = 36
        Else
            n = 48
        End If
        Dim s(n - 1) As String
        For i = 1 To n
            s(i - 1) = i.ToString("00")
        Next
        ComboComCh.Items.Clear()
        ComboComCh.Items.AddRange(s)
        Try
            ' Restores the previous channel. If that index no longer exists, for example 40 after
            ' shrinking to 36, setting it throws and selection falls back to 0.
            ComboComCh.SelectedIndex = bak
        Catch ex As Exception
            ComboComCh.SelectedIndex = 0
        End Try
    End Sub
End Class
