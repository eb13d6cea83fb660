Imports System.IO
Imports System.Text.RegularExpressions
Imports DataViewer

''' <summary>
''' File > Print preview and Print on REC0001.dmt (600 records) at the manual zoom 0.5 (records per
''' pixel), where a graph page holds fewer records than the file.
''' </summary>
Public Class PrintTests
    Implements IDisposable, IClassFixture(Of MainWindow)

    Private ReadOnly dir As String = Samples()
    Private ReadOnly fm As FormMain = Main()
    Private ReadOnly frm As FormRecord = Open(Path.Combine(dir, "REC0001.dmt"))

    Public Sub New()
        fm.TstZoom.Text = "0.5"
        fm.TbarZoomMan.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Directory.Delete(dir, True)
    End Sub

    Private Shared Sub Pump(ByVal ms As Integer)
        Dim t As DateTime = Now.AddMilliseconds(ms)
        While Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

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
        Dim span As Integer = CInt(Field(frm, "EdIdx")) - CInt(Field(frm, "StIdx")) + 1
        Dim pages As Integer
        Dim prev As DlgPreview = OpenPreview(Sub() fm.MenuFilePrev.PerformClick(), pages)
        Assert.False(fm.Enabled)
        Assert.Equal(CInt(Math.Ceiling(frm.RecCnt / span)), pages)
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
        Assert.True(fm.Enabled)
        Assert.Empty(Application.OpenForms.OfType(Of DlgPreview)())
        Assert.Empty(Said)
    End Sub

    ' Print in the preview goes through the print dialog to the default printer, the cups-pdf
    ' stand-in (stubs/printer.sh), which writes a PDF with one page per preview page to ~/PDF.
    <Fact>
    Public Sub PrintWritesPdfThroughPrinter()
        Dim pdf As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim since As DateTime = DateTime.Now
        Dim pages As Integer
        Dim prev As DlgPreview = OpenPreview(Sub() fm.MenuFilePrev.PerformClick(), pages)
        ' The print dialog (a framework form) is answered with its OK button.
        Using tm As New Timer With {.Interval = 300}
            AddHandler tm.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.Modal And Not TypeOf x Is DlgMsgBox).ToList()
                                        If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick()
                                    Next
                                End Sub
            tm.Start()
            prev.BtnPrint.PerformClick()
        End Using
        Assert.True(fm.Enabled)
        Assert.Empty(Said)
        Assert.Equal(pages, PdfPages(pdf, since))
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
