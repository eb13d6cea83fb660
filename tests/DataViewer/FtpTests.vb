Imports System.IO
Imports System.Reflection
Imports DataViewer

' FTP download (FormFtp) against the recorder's FTP stand-in that stubs/start.sh starts:
' pyftpdlib on 127.0.0.1:21, user "user", password "pass", serving a copy of stubs/ftp.
Public Class FtpTests

    ' stubs/ftp in the checkout: the source of the folder the stand-in serves.
    Private Shared ReadOnly FTP_SRC As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "ftp"))

    ' Closes the dialogs the form opens modally: DlgSelect keeps slot 1, DlgMsgBox is noted.
    Private Shared Function AnswerDialogs(ByVal msgs As List(Of String)) As Timer
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If TypeOf f Is DlgSelect Then
                                        CType(f, DlgSelect).OK_Button.PerformClick()
                                        Exit For
                                    ElseIf TypeOf f Is DlgMsgBox Then
                                        msgs.Add(CType(f, DlgMsgBox).LblMsg.Text)
                                        f.DialogResult = DialogResult.OK
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ' A double-click on the grid row that shows the name.
    Private Shared Sub DoubleClickRow(ByVal frm As FormFtp, ByVal name As String)
        Dim row As DataGridViewRow = frm.dgvList.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = name)
        frm.dgvList.CurrentCell = row.Cells(1)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(frm.dgvList, New Object() {New DataGridViewCellEventArgs(1, row.Index)})
    End Sub

    ' Connect, list the root, enter a sub-folder by double-clicks, go up and in again, download two
    ' selected files, disconnect: the files equal the served ones.
    <Fact>
    Public Sub DownloadsTwoFilesFromSubFolder()
        ' the first served sub-folder that holds two files, e.g. "/a/b"
        Dim srcDir As String = Directory.GetDirectories(FTP_SRC, "*", SearchOption.AllDirectories) _
            .OrderBy(Function(d) d, StringComparer.Ordinal) _
            .FirstOrDefault(Function(d) Directory.GetFiles(d).Count(Function(f) Not Path.GetFileName(f).StartsWith(".")) >= 2)
        Assert.True(srcDir IsNot Nothing, "stubs/ftp has no sub-folder with two files to serve")
        Dim segs As String() = srcDir.Substring(FTP_SRC.Length + 1).Split(Path.DirectorySeparatorChar)
        Dim names As String() = Directory.GetFiles(srcDir).Select(Function(f) Path.GetFileName(f)) _
            .Where(Function(n) Not n.StartsWith(".")).OrderBy(Function(n) n, StringComparer.Ordinal).Take(2).ToArray()
        Dim dst As String = Path.Combine(Path.GetTempPath(), "ftptest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dst)

        Dim msgs As New List(Of String)
        Dim tm As Timer = AnswerDialogs(msgs)
        Dim main As FormMain = DataViewer.My.MyProject.Forms.FormMain
        main.Show()
        Dim frm As New FormFtp
        Try
            frm.Show(main)
            frm.TsbConnect.PerformClick()
            Assert.Empty(msgs)
            Assert.Contains(segs(0), frm.dgvList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))

            For Each s As String In segs
                DoubleClickRow(frm, s)
            Next
            Assert.Equal("/" & String.Join("/", segs), frm.TslDir.Text.Trim())
            frm.TsbUp.PerformClick()
            Assert.Equal("/" & String.Join("/", segs.Take(segs.Length - 1)), frm.TslDir.Text.Trim())
            DoubleClickRow(frm, segs.Last())

            frm.TsText.Text = dst
            frm.dgvList.ClearSelection()
            For Each r As DataGridViewRow In frm.dgvList.Rows
                r.Selected = names.Contains(CStr(r.Cells(1).Value))
            Next
            frm.TsbDL.PerformClick()
            Assert.Equal(New String() {GetXmlMsg(gCulture, "ftp", 4)}, msgs.ToArray())
            For Each n As String In names
                Assert.Equal(File.ReadAllBytes(Path.Combine(srcDir, n)), File.ReadAllBytes(Path.Combine(dst, n)))
            Next

            frm.TsbDisconnect.PerformClick()
            Assert.Equal(0, frm.dgvList.Rows.Count)
            Assert.False(frm.TsbDL.Enabled)
        Finally
            tm.Dispose()
            frm.Close()
            frm.Dispose()
            main.Close()
            Directory.Delete(dst, True)
        End Try
    End Sub

    ' A wrong password: the FTP error message is shown and nothing is listed or can be downloaded.
    <Fact>
    Public Sub WrongPasswordShowsFtpError()
        Dim msgs As New List(Of String)
        Dim tm As Timer = AnswerDialogs(msgs)
        Dim main As FormMain = DataViewer.My.MyProject.Forms.FormMain
        main.Show()
        Dim pass As String = gSetup(0).pass
        gSetup(0).pass = "wrong"
        Dim frm As New FormFtp
        Try
            frm.Show(main)
            frm.TsbConnect.PerformClick()
            Assert.Equal(New String() {GetXmlMsg(gCulture, "ftp", 8)}, msgs.ToArray())
            Assert.Equal(0, frm.dgvList.Rows.Count)
            Assert.False(frm.TsbDL.Enabled)
            Assert.False(frm.TsbConnect.Checked)
        Finally
            gSetup(0).pass = pass
            tm.Dispose()
            frm.Close()
            frm.Dispose()
            main.Close()
        End Try
    End Sub

End Class
