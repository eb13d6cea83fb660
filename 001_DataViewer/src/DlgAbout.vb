' An About dialog that fills its labels from a shared table, two registry values and a version
' string, and closes on OK.
Imports Microsoft.Win32

Public NotInheritable Class DlgAbout

    Public Sub New()
        ' Sets the UI culture before InitializeComponent so that localized form resources load in
        ' the configured culture.
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(PublicDefine.gCulture)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

    End Sub

    Private Sub AboutVer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelProductName.Text = PublicDefine.GeneralTbl(4)

        Dim reg_location As String = ""

        ' The registry key path depends on the OS bitness; a value name that is absent yields an
        ' empty string.
        If PublicModule.Is64BitOS = True Then
            reg_location = "HKEY_LOCAL_MACHINE\Software\Wow6432Node\VM7000"
        Else
            reg_location = "HKEY_LOCAL_MACHINE\Software\VM7000"
        End If

        LabelCopyright.Text = My.Computer.Registry.GetValue(reg_location, "cr", "")

        LabelCompanyName.Text = My.Computer.Registry.GetValue(reg_location, "cn", "")

        LabelVersion.Text = PublicDefine.GeneralTbl(3) + Space(1) + GetVersionXML()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
