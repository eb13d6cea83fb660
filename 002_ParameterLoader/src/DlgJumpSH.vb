' Dialog for choosing up to eight jump codes by ticking checkboxes, with the public jno array
' carrying the selection in and out. Codes already in jno when the form loads decide which boxes
' start ticked. The CheckedChanged handler keeps the count label and box colours current and
' refuses a ninth tick. OK rewrites jno from the ticked boxes and closes with DialogResult.OK.
' Checkbox i stands for JUMPCODE(i) and is labelled JumpSHTbl(i), so these arrays share one index
' order.
Imports System.Globalization
Imports System.Threading

Public Class DlgJumpSH

    ''' <summary>
    ''' Eight slots, indexes 0 to 7; OK fills them in checkbox order and sets unused slots to 0.
    ''' </summary>
    Public jno(7) As Integer    'ジャンプ配列
    Private CBoxJump() As CheckBox


    Public Sub New()

        'カルチャーの設定
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)

        InitializeComponent()

    End Sub

    '***************************************************************************************
    '   機能: Form Load 処理
    '  対象: DlgJumpSH.vb
    '***************************************************************************************
    Private Sub DlgJump_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CBoxJump = GetControlArrayByName(Me, "CBoxJump")

        Dim i, j As Integer

        ' Any exception ends this loop silently, so boxes after the failing index get no handler,
        ' label or tab index.
        Try
            For i = 0 To CBoxJump.Length - 1
                AddHandler CBoxJump(i).CheckedChanged, AddressOf CBoxJump_CheckedChanged
                CBoxJump(i).Text = JumpSHTbl(i)
                CBoxJump(i).TabIndex = i
            Next
        Catch ex As Exception

        End Try

        'データーをチェックボックスにセット
        Dim sch As Integer = 0

        For i = 0 To JUMPCODE.Length - 1
            For j = 0 To jno.Length - 1
                If JUMPCODE(i) = jno(j) Then
                    ' Setting Checked raises CheckedChanged, which colours the box orange and
                    ' updates the count label.
                    CBoxJump(i).Checked = True
                    sch += 1
                    Exit For
                End If
            Next
        Next

        'カウント表示
        Call DispSelectCnt(sch)

    End Sub

    '***************************************************************************************
    '   機能: [OK]ボタン押下
    '  対象: DlgJumpSH.vb
    '***************************************************************************************
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim jcnt, i As Integer
        Dim jtext As String

        'データーをクリア
        jcnt = 0
        For i = 0 To 7
            jno(i) = 0
        Next
        'データーを更新
        For i = 0 To CBoxJump.Length - 1
            If CBoxJump(i).Checked = True Then
                ' jcnt reaching 8 means a ninth ticked box; the dialog then stays open, while jno
                ' has already been rewritten.
                If jcnt > 7 Then
                    jtext = GetXmlMsg(gCulture, "msg", 6)
                    'jumpは最大８設定
                    MsgBoxEx(Me, jtext, MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If
                ' Ticked boxes are packed to the front, e.g. boxes 2 and 5 ticked give jno =
                ' JUMPCODE(2), JUMPCODE(5), 0, 0, …
                jno(jcnt) = JUMPCODE(i)
                jcnt += 1
            End If
        Next

        '画面処理をOK/Cancelを戻して終了
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Close()
    End Sub

    '***************************************************************************************
    '   機能: [Cancel]ボタン押下
    '  対象: DlgJumpSH.vb
    '***************************************************************************************
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        '画面処理をOK/Cancelを戻して終了
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        Close()

    End Sub

    '***************************************************************************************
    '   機能: チェックボックスのチェック状態により色を変更
    '  対象: DlgJumpSH.vb
    '***************************************************************************************
    Private Sub CBoxJump_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CB As CheckBox = CType(sender, System.Windows.Forms.CheckBox)

        'チェック数のカウント
        Dim sch As Integer = 0
        Dim i As Integer

        'カウントアップ
        For i = 0 To CBoxJump.Length - 1
            If CBoxJump(i).Checked = True Then
                sch += 1
                ' A ninth tick is undone here. Unchecking raises this handler again, which then
                ' counts 8, resets the colour and shows 8 before control returns and exits.
                If sch > 8 Then
                    'チェック入らない
                    CB.BackColor = Color.WhiteSmoke
                    CB.Checked = False
                    Exit Sub
                End If
            End If
        Next

        If CB.Checked Then
            'チェックする色
            CB.BackColor = Color.Orange
        Else
            'チェックコントロール初期色
            CB.BackColor = Color.WhiteSmoke
        End If

        '選択数を表示
        Call DispSelectCnt(sch)

    End Sub

    '************************************************************************
    '   機能: チェックカウントの表示
    '   引数: cnt        ... チェック数
    '   戻値: なし
    '************************************************************************
    Private Sub DispSelectCnt(ByVal cnt As Integer)

        'チェック数の表示
        LblCnt.Text = cnt.ToString()
        ' Counts above 8 are shown in red.
        If cnt > 8 Then
            LblCnt.ForeColor = Color.Red
        Else
            LblCnt.ForeColor = SystemColors.ControlText
        End If

    End Sub
End Class
