' Shows one line per gSetup entry (its tab name and host) and preselects the first. OK stores the
' chosen index in vno and closes with DialogResult.OK, while Cancel closes without changing vno.
Imports System.Globalization
Imports System.Threading

Public Class DlgSelect
    Public vno As Integer

    Public Sub New()
        ' The UI culture is set before InitializeComponent so the form's localized resources load
        ' in that culture.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)
        InitializeComponent()

    End Sub
    Private Sub DlgSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sNames As New ArrayList
        For b As Integer = 0 To gSetup.Length - 1
            Dim sName As String = GetTabName(b)
            sNames.Add(String.Format("{0} - {1}", sName, gSetup(b).host))
        Next
        With ListSel
            .Items.Clear()
            ' The first name's type sets the array type, so an empty gSetup throws here.
            .Items.AddRange(sNames.ToArray(sNames(0).GetType))
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Items were added in gSetup order, so this index is also the gSetup index.
        vno = ListSel.SelectedIndex
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
