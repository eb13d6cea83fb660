Imports DataViewer
Imports System.IO
Imports System.Text.RegularExpressions

' File > Print preview and Print on a record file, started from FormMain's menu.
Public Class PrintTests

    Private Shared Sub Pump(ByVal ms As Integer)
        Dim t As DateTime = Now.AddMilliseconds(ms)
        While Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' REC0001.dmt (600 records) at the manual zoom 0.5 (records per pixel), so a page holds fewer
    ' records than the file and the graph print needs more than one page.
    Private Shared Function OpenRecord() As FormMain
        Dim frm As FormMain = DataViewer.My.MyProject.Forms.FormMain
        frm.Show()
        frm.OpenFileMdiChild(Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../data/REC0001.dmt")))
        Pump(1500)
        frm.TstZoom.Text = "0.5"
        frm.TsbZoomMan.PerformClick()
        Return frm
    End Function

    ' A modal box (the print dialog, an error message) is answered with its OK button or closed,
    ' so a test goes on and checks the result instead of waiting.
    Private Shared Function AnswerModals() As Timer
        Dim tm As New Timer With {.Interval = 500}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.Modal).ToList()
                                    If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ' Runs act, which opens the preview, and counts the pages its PrintPreviewControl draws.
    Private Shared Function OpenPreview(ByVal act As Action, ByRef pages As Integer) As DlgPreview
        act()
        Dim prev As DlgPreview = Application.OpenForms.OfType(Of DlgPreview)().Single()
        Dim n As Integer = 0
        AddHandler prev.ppc.Document.PrintPage, Sub() n += 1
        Pump(1500)
        pages = n
        Return prev
    End Function

    <Fact>
    Public Sub PreviewPagesAndOptionsAfterOK()
        Dim frm As FormMain = OpenRecord()
        Dim tm As Timer = AnswerModals()
        Try
            Dim pages As Integer
            Dim prev As DlgPreview = OpenPreview(Sub() frm.MenuFilePrev.PerformClick(), pages)
            Assert.False(frm.Enabled)
            Assert.True(pages > 1)
            Assert.Equal(pages, CInt(prev.UpDwnPage.Maximum))
            prev.UpDwnPage.Value = pages
            Assert.Equal(pages - 1, prev.ppc.StartPage)

            ' OK reopens the preview with the changed options; the report is one page.
            prev.TextTitle.Text = "Line 3"
            prev.ComboTyp.SelectedIndex = 1
            Dim prev2 As DlgPreview = OpenPreview(Sub() prev.BtnOK.PerformClick(), pages)
            Assert.NotSame(prev, prev2)
            Assert.Equal("Line 3", prev2.TextTitle.Text)
            Assert.Equal(1, prev2.ComboTyp.SelectedIndex)
            Assert.Equal(1, pages)
            Assert.False(prev2.UpDwnPage.Enabled)

            prev2.BtnClose.PerformClick()
            Pump(300)
            Assert.True(frm.Enabled)
            Assert.Empty(Application.OpenForms.OfType(Of DlgPreview)())
        Finally
            tm.Dispose()
            frm.Close()
        End Try
    End Sub

    ' Print in the preview goes through the print dialog to the default printer, the cups-pdf
    ' stand-in (stubs/printer.sh), which writes a PDF with one page per preview page to ~/PDF.
    <Fact>
    Public Sub PrintWritesPdfThroughPrinter()
        Dim dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim since As DateTime = DateTime.Now
        Dim frm As FormMain = OpenRecord()
        Dim tm As Timer = AnswerModals()
        Try
            Dim pages As Integer
            Dim prev As DlgPreview = OpenPreview(Sub() frm.MenuFilePrev.PerformClick(), pages)
            prev.BtnPrint.PerformClick()
            Assert.True(frm.Enabled)
            Assert.Equal(pages, PdfPages(dir, since))
        Finally
            tm.Dispose()
            frm.Close()
        End Try
    End Sub

    ' Waits up to 30 s for a finished PDF written since 'since' and returns its page count (0 if none).
    Private Shared Function PdfPages(ByVal dir As String, ByVal since As DateTime) As Integer
        For i As Integer = 1 To 150
            If Directory.Exists(dir) Then
                For Each f As FileInfo In New DirectoryInfo(dir).GetFiles("*.pdf")
                    If f.LastWriteTime >= since Then
                        Dim s As String = File.ReadAllText(f.FullName, System.Text.Encoding.ASCII)
                        Dim m As Match = Regex.Match(s, "/Count (\d+)")
                        If m.Success AndAlso s.TrimEnd().EndsWith("%%EOF") Then Return CInt(m.Groups(1).Value)
                    End If
                Next
            End If
            Threading.Thread.Sleep(200)
        Next
        Return 0
    End Function

End Class
