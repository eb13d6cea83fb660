' Shows a localized message box whose buttons, icon and sound depend on the MsgBoxStyle bits in
' mbStyle. Load gathers the BtnRet buttons and sets their captions from a comma-separated resource
' string. The low four bits of mbStyle choose the buttons and bits 0xF0 choose the icon. The form
' then sizes itself around LblMsg and centres over Owner. Every button shares BtnRet_Click, which
' hands that button's DialogResult back to the caller. mbStyle and Owner must be set before the
' form loads.
Imports System.Media

Public Class DlgMsgBox
    Public mbStyle As MsgBoxStyle

    Public WriteOnly Property ttl() As String
        Set(ByVal NewValue As String)
            Me.Text = NewValue
        End Set
    End Property

    Private BtnRet() As Button
    ''' <summary>
    ''' The ratio of AutoScaleDimensions to the 96-based design size. At 120 it gives 1.25 on that
    ''' axis.
    ''' </summary>
    Dim staticASFactor As SizeF

	Public Sub New()

		Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(gCulture)

		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化処理を追加します。

	End Sub

    Private Sub DlgMsgBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        Dim ButtonRet As String

        BtnRet = GetControlArrayByName(Me, "BtnRet")

        For i = 0 To BtnRet.Length - 1
            AddHandler BtnRet(i).Click, AddressOf BtnRet_Click
        Next

        ButtonRet = GetXmlMsg(gCulture, "msgbox", 0)
        ' Entries 0 and 1 caption OK and Cancel, and entries 2 and 3 caption Yes and No, so the
        ' resource needs at least four entries.
        Dim MesRet() As String = Split(ButtonRet, ",")

        staticASFactor = New SizeF(AutoScaleDimensions.Width / 96, AutoScaleDimensions.Height / 96)

        ' Styles other than OkCancel and YesNo, such as YesNoCancel, fall to Case Else and get a
        ' single OK button.
        Select Case (mbStyle And &HF)
            Case MsgBoxStyle.OkCancel
                BtnRet(0).Text = MesRet(0)
                BtnRet(1).Text = MesRet(1)
                BtnRet(0).DialogResult = DialogResult.OK
                BtnRet(1).DialogResult = DialogResult.Cancel
                BtnRet(2).Enabled = False
                ' Ends the panel 2 pixels before the unused third button, so the later centring
                ' uses only the active buttons' width.
                FlowPnl.Width = BtnRet(2).Left - 2
            Case MsgBoxStyle.YesNo
                BtnRet(0).Text = MesRet(2)
                BtnRet(1).Text = MesRet(3)
                BtnRet(0).DialogResult = DialogResult.Yes
                BtnRet(1).DialogResult = DialogResult.No
                BtnRet(2).Enabled = False
                FlowPnl.Width = BtnRet(2).Left - 2
            Case Else
                BtnRet(0).Text = MesRet(0)
                BtnRet(0).DialogResult = DialogResult.OK
                BtnRet(1).Enabled = False
                BtnRet(2).Enabled = False
                FlowPnl.Width = BtnRet(1).Left - 2
        End Select

        ' Values outside Critical, Exclamation, Information and Question, including no icon bits,
        ' get the Information icon and Asterisk sound.
        Select Case (mbStyle And &HF0)
            Case MsgBoxStyle.Critical
                With PicIcon
                    ' Draws the icon onto a new bitmap the size of PicIcon, starting at its
                    ' top-left corner.
                    .Image = New Bitmap(.Width, .Height)
                    Dim g As Graphics = Graphics.FromImage(.Image)
                    g.DrawIcon(SystemIcons.Error, 0, 0)
                    g.Dispose()

                    SystemSounds.Hand.Play()
                End With
            Case MsgBoxStyle.Exclamation
                With PicIcon
                    .Image = New Bitmap(.Width, .Height)
                    Dim g As Graphics = Graphics.FromImage(.Image)
                    g.DrawIcon(SystemIcons.Exclamation, 0, 0)
                    g.Dispose()

                    SystemSounds.Exclamation.Play()
                End With

            Case MsgBoxStyle.Information
                With PicIcon
                    .Image = New Bitmap(.Width, .Height)
                    Dim g As Graphics = Graphics.FromImage(.Image)
                    g.DrawIcon(SystemIcons.Information, 0, 0)
                    g.Dispose()

                    SystemSounds.Asterisk.Play()
                End With

            Case MsgBoxStyle.Question
                With PicIcon
                    .Image = New Bitmap(.Width, .Height)
                    Dim g As Graphics = Graphics.FromImage(.Image)
                    g.DrawIcon(SystemIcons.Question, 0, 0)
                    g.Dispose()

                    SystemSounds.Question.Play()
                End With

            Case Else
                With PicIcon
                    .Image = New Bitmap(.Width, .Height)
                    Dim g As Graphics = Graphics.FromImage(.Image)
                    g.DrawIcon(SystemIcons.Information, 0, 0)
                    g.Dispose()

                    SystemSounds.Asterisk.Play()
                End With

        End Select
        ' Takes the larger of the label's right edge plus the icon's left margin and a 300
        ' minimum, both passed through AutoScaleCalWidth.
        Width = Math.Max(AutoScaleCalWidth(LblMsg.Width + LblMsg.Left + PicIcon.Left, staticASFactor), AutoScaleCalWidth(300, staticASFactor))
        ' The 84 below the label's bottom leaves room for the button row.
        Height = AutoScaleCalHeight(LblMsg.Top + LblMsg.Height + 84, staticASFactor)

        FlowPnl.Left = Width / 2 - FlowPnl.Width / 2
        ' Centres over Owner with integer division, so Owner must not be Nothing here.
        Location = New Point(Owner.Location.X + (Owner.Width - Width) \ 2, Owner.Location.Y + (Owner.Height - Height) \ 2)

    End Sub

    Private Sub BtnRet_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer

        ' All buttons share this handler, so the sender is matched by reference to find which
        ' DialogResult to return.
        For i = 0 To BtnRet.Length - 1
            If BtnRet(i).Equals(sender) Then
                Me.DialogResult = BtnRet(i).DialogResult
                Me.Close()
                Exit Sub
            End If
        Next

    End Sub

End Class
