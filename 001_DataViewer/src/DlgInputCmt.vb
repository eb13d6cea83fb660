''' <summary>
''' Collects a required comment in a modal dialog. The KeyPress handler stops typing once the LenB
''' measure of the text would pass 52. The OK handler rejects an empty box, checks the same limit
''' again, and only then closes with DialogResult.OK. Cancel closes with DialogResult.Cancel.
''' </summary>
Public Class DlgInputCmt

	Public Sub New()

		' The UI culture is set before InitializeComponent, so localized form resources load in
		' gCulture.
		Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(gCulture)

		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化処理を追加します。

	End Sub

	Private Sub DlgInputCmt_Load(sender As Object, e As System.EventArgs) Handles Me.Load
		TextCmt.Select()

	End Sub

	Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
		Dim sMsg As String

		If TextCmt.Text = "" Then
			sMsg = GetXmlMsg(gCulture, "msg", 9)		'コメント必須
			MsgBoxEx(Me, sMsg, MsgBoxStyle.Exclamation, "")
			Return
		End If


		' Repeats the typing limit because KeyPress only sees typed keys, so pasted text still
		' needs this check.
		If LenB(TextCmt.Text) > 52 Then
			sMsg = GetXmlMsg(gCulture, "msg", 10)		'現在%1文字以上のコメントは、登録できません。\n%1文字以内の文字でコメントしてください。
			MsgBoxEx(Me, sMsg, MsgBoxStyle.Exclamation, "")
			Return
		End If

		Me.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

	Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Close()

	End Sub

	'文字数制限=コメントの制限
	Private Sub TextCmt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextCmt.KeyPress
		Dim strKeyPress As String
		Dim MojiSu As Integer

		strKeyPress = e.KeyChar
		' For example, with the text at 51 and a key whose LenB is 2, the total is 53, which is
		' over 52, so that key is dropped.
		MojiSu = LenB(strKeyPress)									'入力された文字数を求める

		'全体の文字数 SELECT_INPUT_MAX_LENGTH
		If (LenB(TextCmt.Text) + MojiSu) > 52 Then
			' Past the limit of 52, only Backspace still gets through; every other key is
			' dropped.
			If e.KeyChar <> ControlChars.Back Then
				e.Handled = True
				Exit Sub
			End If

		End If
	End Sub
End Class
