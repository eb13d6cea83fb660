' Lets the user pick a number from a button array: the caller presets dno, loading focuses the
' button whose text matches it, and a click stores the choice in dno and closes with OK.
Imports System.Globalization
Imports System.Threading

Public Class DlgDoNo
    Public dno As Integer
    Private BtnDo() As Button            ' to be instantiated as all the controls with ControlArray property
    Public Sub New()
        ' The UI culture is set before InitializeComponent so the form's resources load in
        ' gCulture.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(PublicDefine.gCulture)
        InitializeComponent()
    End Sub
    Private Sub DlgDoNo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BtnDo = PublicModule.GetControlArrayByName(Me, "BtnDo")
        For cnt As Integer = 0 To BtnDo.Length - 1
            AddHandler BtnDo(cnt).Click, AddressOf BtnDo_Click
        Next
        For cnt As Integer = 0 To BtnDo.Length - 1
            BtnDo(cnt).TabIndex = cnt
        Next
        ' If no caption equals dno, focus falls back to index 19, so at least 20 buttons are
        ' required.
        For cnt = 0 To BtnDo.Length - 1
            If BtnDo(cnt).Text = dno.ToString() Then
                BtnDo(cnt).Select()
                Exit Sub
            End If
        Next
        BtnDo(19).Select()
    End Sub
    Private Sub BtnDo_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim cnt As Integer
        For cnt = 0 To BtnDo.Length - 1
            If BtnDo(cnt).Equals(sender) Then
                If cnt = 19 Then 'the last 20th button
                    ' Index 19 always yields 16 whatever its caption, while the other buttons
                    ' convert their text to Integer.
                    dno = 16
                Else
                    dno = BtnDo(cnt).Text         ' assign the button number to var "dno"
                End If
                Exit For
            End If
        Next
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
