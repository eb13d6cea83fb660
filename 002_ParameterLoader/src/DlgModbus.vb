Imports System.Globalization
Imports System.Threading

''' <summary>
''' Picks the connection (one of the gSetup slots) for reading parameters from, or writing them
''' to, the device.
''' </summary>
Public Class DlgModbus

    ' 0:機器から読込／1:機器へ書込（キャプションの選択）
    Public rw As Integer
    ' 選択された接続先（gSetup のインデックス）
    Public cno As Integer

    Public Sub New()
        ' The UI culture is set before InitializeComponent, as in the other dialogs.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)
        InitializeComponent()
    End Sub

    Private Sub DlgModbus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 0:読込 1:書込 2:説明
        Dim titles() As String = Split(GetXmlMsg(gCulture, "item_modbus", 0), ",")
        Dim btns() As String = Split(GetXmlMsg(gCulture, "msgbox", 0), ",")
        Try
            Me.Text = titles(rw)
            LblMsg.Text = titles(2)
            OK_Button.Text = btns(0)
            Cancel_Button.Text = btns(1)
        Catch ex As Exception
        End Try

        ' The list order matches gSetup, so the selected index is the slot number.
        With ListSel
            .Items.Clear()
            For b As Integer = 0 To gSetup.Length - 1
                .Items.Add(String.Format("{0}{1} - {2}", GeneralTbl(1), b + 1, gSetup(b).host))
            Next
            .SelectedIndex = cno
        End With
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        cno = ListSel.SelectedIndex
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ListSel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListSel.DoubleClick
        OK_Button.PerformClick()
    End Sub

End Class
