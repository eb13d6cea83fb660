' A modal dialog that labels its unit buttons from UnitTbl and then from column 0 of twenty rows
' in frmChild's dgvExUnit grid, and returns the clicked button's text in uname with DialogResult
' OK.
Imports System.Globalization
Imports System.Threading

Public Class DlgUnit

    Public uname As String
    Private BtnUnit As Button()

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub DlgUnit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        BtnUnit = GetControlArrayByName(Me, "BtnUnit")

        '押しボタンにハンドラを設定する
        For i As Integer = 0 To BtnUnit.Length - 1
            AddHandler BtnUnit(i).Click, AddressOf BtnUnit_Click
        Next


        For i As Integer = 0 To UnitTbl.Length - 1
            BtnUnit(i).Text = UnitTbl(i)
        Next

        ' Row i goes to BtnUnit(i + 7), so row 0 labels BtnUnit(7); this needs at least 27 buttons
        ' and 20 grid rows.
        For i As Integer = 0 To 19
            BtnUnit(i + 7).Text = CStr(frmChild.dgvExUnit.Item(0, i).Value)
        Next

        ' Focus starts on Cancel, so Enter does not pick a unit.
        Cancel_Button.Select()

    End Sub

    Private Sub BtnUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        uname = CType(sender, Button).Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
