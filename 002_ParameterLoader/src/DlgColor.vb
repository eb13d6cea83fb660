' Lets the user pick a color: load paints each BtnColor button from the ColorTbl entry of the same
' index, then a click writes that index to cno and closes the dialog with OK.
Imports System.Drawing.Drawing2D
Imports System.Threading

Public Class DlgColor

    ''' <summary>
    ''' Input and output: set before showing to choose the focused button, read afterwards for the
    ''' chosen ColorTbl index.
    ''' </summary>
    Public cno As Integer
    Private BtnColor() As Button

    Public Sub New()
        ' Set before InitializeComponent so localized resources load for gCulture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(gCulture)
        InitializeComponent()
    End Sub

    Private Sub DlgColor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        BtnColor = CType(GetControlArrayByName(Me, "BtnColor"), Button())
        For i = 0 To BtnColor.Length - 1
            AddHandler BtnColor(i).Click, AddressOf Me.BtnColor_Click
        Next

        For i = 0 To BtnColor.Length - 1
            BtnColor(i).BackColor = ColorTbl(i).bgcl
            BtnColor(i).ForeColor = ColorTbl(i).fgcl
            BtnColor(i).Text = ColorTbl(i).cname

            BtnColor(i).TabIndex = i
        Next

        ' cno must be a valid button index here.
        BtnColor(cno).Select()
    End Sub

    Private Sub BtnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To BtnColor.Length - 1
            If BtnColor(i).Equals(sender) Then
                cno = i
                Exit For
            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
