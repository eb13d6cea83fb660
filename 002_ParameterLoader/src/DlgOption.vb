Imports System.Globalization
Imports System.Threading
Imports System.Security.AccessControl
Imports System.Xml

''' <summary>
''' Edits the connection slots of XmlSetting.xml (/data/vm[@no=1..8]: stno, host, user, pass),
''' saves them to FXML_SETING and reloads gSetup.
''' </summary>
Public Class DlgOption

    ' グリッドの列順のノード名
    Private ReadOnly VmItems As String() = {"stno", "host", "user", "pass"}

    ''' <summary>
    ''' The UI culture is set before InitializeComponent so that the designer's localized resources
    ''' load for gCulture.
    ''' </summary>
    Public Sub New()
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Labels are set inside a Try that swallows errors, so a short message list leaves the default
    ''' texts; the rows are filled either way.
    ''' </summary>
    Private Sub DlgOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 0:タイトル 1:No. 2-5:列タイトル
        Dim titles() As String = Split(GetXmlMsg(gCulture, "item_option", 0), ",")
        Dim btns() As String = Split(GetXmlMsg(gCulture, "msgbox", 0), ",")
        Dim i As Integer

        Try
            Me.Text = titles(0)
            DgvSetup.TopLeftHeaderCell.Value = titles(1)
            For i = 0 To VmItems.Length - 1
                ' The grid columns follow VmItems, so titles 2 to 5 label columns 0 to 3.
                DgvSetup.Columns(i).HeaderText = titles(i + 2)
            Next
            OK_Button.Text = btns(0)
            Cancel_Button.Text = btns(1)
        Catch ex As Exception
        End Try

        ' One row per slot, in gSetup order.
        DgvSetup.Rows.Clear()
        For i = 0 To gSetup.Length - 1
            With gSetup(i)
                DgvSetup.Rows.Add(CStr(.stno), .host, .user, .pass)
            End With
            ' Numbering from 1 matches the no attribute that SaveSetup writes to.
            DgvSetup.Rows(i).HeaderCell.Value = CStr(i + 1)
        Next
    End Sub

    Private Sub DgvSetup_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DgvSetup.CellValidating
        Dim no As Integer
        ' 局番は 1～STNO_MAX
        If e.ColumnIndex = 0 Then
            ' An unparsable value, 0, or a value above STNO_MAX keeps the user in the cell; the
            ' other columns take any text.
            If Not Integer.TryParse(CStr(e.FormattedValue), no) OrElse no < 1 OrElse no > STNO_MAX Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Runs any pending validation first, so a rejected station number stops here before the
        ' file is touched.
        If Not Me.Validate() Then Exit Sub
        ' Commits the current cell's text into Value, which SaveSetup reads.
        DgvSetup.EndEdit()
        ' On failure the dialog stays open; SaveSetup has already shown the error.
        If SaveSetup() = False Then Exit Sub
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' 接続先設定の保存（XMLファイル書き換え）と gSetup の再読込
    ''' </summary>
    Private Function SaveSetup() As Boolean
        Dim mydoc As XmlDocument = New XmlDocument
        Dim i, c As Integer

        ' With no resolver, loading the file fetches no external resources.
        mydoc.XmlResolver = Nothing
        Try
            ' Grants the current user full control of the file before it is loaded and saved.
            AddFileSecurity(FXML_SETING, Environment.UserDomainName + "\" + Environment.UserName, FileSystemRights.FullControl, AccessControlType.Allow)
            mydoc.Load(FXML_SETING)
            For i = 0 To gSetup.Length - 1
                ' Slot i writes to vm no i + 1, and grid column c to node VmItems(c).
                For c = 0 To VmItems.Length - 1
                    ' A missing node throws, and the error is shown below.
                    mydoc.SelectSingleNode(String.Format(VM_XPATH_FMT, i + 1, VmItems(c))).InnerText = CStr(DgvSetup(c, i).Value)
                Next
            Next
            mydoc.Save(FXML_SETING)

            ' gSetup is reread from the saved file rather than taken from the grid.
            For i = 0 To gSetup.Length - 1
                gSetup(i) = ReadXmlSetup(i + 1)
            Next
            Return True
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            ' False keeps the dialog open; if the failure came before the save, the file and
            ' gSetup are as they were.
            Return False
        End Try
    End Function

End Class
