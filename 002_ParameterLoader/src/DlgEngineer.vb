' Shows a password-gated dialog for choosing engineer settings. The constructor fills both combo
' boxes from ValidTable and ModeTable, and Load hides them and clears the password state. The
' first OK click checks the password, and only after a match does a later OK close the dialog with
' OK. Callers then read the chosen indices through EngMode and PhMode.
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Threading

Public Class DlgEngineer

    ''' <summary>
    ''' Set only after a password match and reset on every Load, so reopening the dialog asks for
    ''' the password again.
    ''' </summary>
    Private PassCheck As Boolean

    ''' <summary>
    ''' Items are added in the constructor, so this can be set any time after construction; an index
    ''' outside the two added items throws.
    ''' </summary>
    Public Property EngMode() As Integer
        Get
            Return ComboRai.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ComboRai.SelectedIndex = value
        End Set
    End Property

    Public Property PhMode() As Integer
        Get
            Return ComboPh.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ComboPh.SelectedIndex = value
        End Set
    End Property

    Public Sub New()
        ' Set before InitializeComponent so that localized resources load for gCulture.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        With ComboRai.Items
            .Clear()
            .Add(ValidTable.Rows(0).Item(0))
            .Add(ValidTable.Rows(1).Item(0))
        End With
        With ComboPh.Items
            .Clear()
            .Add(ModeTable.Rows(0).Item(0))
            .Add(ModeTable.Rows(1).Item(0))
            .Add(ModeTable.Rows(2).Item(0))
        End With
    End Sub

    Private Sub DlgEngineer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblRai.Visible = False
        ComboRai.Visible = False
        TextPass.Text = ""
        PassCheck = False
        LblPh.Visible = False
        ComboPh.Visible = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Msg As String

        If PassCheck = True Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' Derives a PBKDF2 key with SHA-256, 100000 iterations and 32 bytes, then compares its
            ' Base64 text; uppercasing the input makes the check case-insensitive.
            If Convert.ToBase64String(New Rfc2898DeriveBytes(TextPass.Text.ToUpper, Convert.FromBase64String(PASSWORD_ENG_SALT), 100000, HashAlgorithmName.SHA256).GetBytes(32)) = PASSWORD_ENG Then
                LblPass.Visible = False
                TextPass.Visible = False
                ' Puts the label and combo box where the hidden password field was.
                LblRai.Top = LblPass.Top
                LblRai.Visible = True
                ComboRai.Top = TextPass.Top
                ComboRai.Visible = True
                PassCheck = True
            Else
                Msg = GetXmlMsg(gCulture, "msg", 23)
                MsgBoxEx(Me, Msg, MsgBoxStyle.Exclamation, "")
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
