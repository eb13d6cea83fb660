Imports System.IO
Imports System.Xml
Imports ParameterLoader

''' <summary>002's jobs, each run from FormMain's menus as the program joins it.</summary>
Public Class LoaderJobsTest

    ' Start: FormMain with the FormChild window, the tables from XmlfMsg.xml and the connection
    ' slots from XmlSetting.xml, copied to the per-user folder.
    <Fact>
    Public Sub StartShowsChildWindowAndSlots()
        Dim frm As FormMain = StartMain()
        Try
            Assert.Empty(Msgs.Texts)
            Assert.Same(frm, frmChild.MdiParent)
                Assert.True(frmChild.Visible)
                Assert.DoesNotContain(".dps", frm.Text)
                Assert.Equal("Ver. 1.0.0", frm.ToolStripStatusLabel5.Text)
                Assert.Equal(34, InpTypTbl.Length)
                For i As Integer = 0 To VM_REG_CNT - 1
                    Assert.Equal("127.0.0.1", gSetup(i).host)
                    Assert.Equal("pass", gSetup(i).pass)
                Next
            Assert.True(File.Exists(Path.Combine(WorkDir, "Recorder", "ParameterLoader", "XmlfMsg.xml")))
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' New: asks before dropping edits, then the defaults and no file name.
    <Fact>
    Public Sub NewAsksThenResetsTables()
        Dim frm As FormMain = StartMain()
        Try
            gParamTbl.chinf(0).dsp.tagname = "EDITED"
            gSetupPath = Path.Combine(WorkDir, "old.dps")
            gEditFlg = True
            Msgs.Texts.Clear()
            frm.MenuFileNew.PerformClick()
            Assert.Equal({GetXmlMsg(gCulture, "msg", 3)}, Msgs.Texts)
            Assert.Equal("TAG01", gParamTbl.chinf(0).dsp.tagname)
            Assert.Equal("", gSetupPath)
            Assert.DoesNotContain(".dps", frm.Text)
            Assert.False(gEditFlg)
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' A file named on the command line is opened once the child window is shown.
    <Fact>
    Public Sub CommandLineFileIsOpened()
        Dim frm As FormMain = StartMain()
        Dim p As String = ProgramFile(frm, "cmd.dps", "CH01TAGN00,FLOW-1", "CH02TAGN00,LEVEL", "SYSTIPAD00,10.0.0.5")
        CloseMain(frm)
        gSetupPath = p
        frm = StartMain(False)
        Try
            Assert.Empty(Msgs.Texts)
            Assert.Equal("FLOW-1", gParamTbl.chinf(0).dsp.tagname)
            Assert.Equal("LEVEL", gParamTbl.chinf(1).dsp.tagname)
            Assert.Equal("10.0.0.5", gSystemTbl.ethernet1.ip)
            Assert.StartsWith("Parameter Loader - " & p, frm.Text)
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' Open from the menu, through the file dialog.
    <Fact>
    Public Sub OpenReadsTheChosenFile()
        Dim frm As FormMain = StartMain()
        Try
            Dim p As String = ProgramFile(frm, "menu.dps", "CH03TAGN00,PRESS")
            frm.MenuFileNew.PerformClick()
            AnswerFileDialog(p)
            frm.MenuFileOpen.PerformClick()
            Assert.Equal(p, gSetupPath)
            Assert.Equal("PRESS", gParamTbl.chinf(2).dsp.tagname)
            Assert.StartsWith("Parameter Loader - " & p, frm.Text)
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' A file whose CRC does not match is refused with message 10, and the tables stay as they were.
    <Fact>
    Public Sub BrokenCrcIsRefused()
        Dim frm As FormMain = StartMain()
        Try
            Dim p As String = WriteDps("bad.dps", "CH01TAGN00,GOOD")
            Dim b As Byte() = File.ReadAllBytes(p)
            b(11) = AscW("X"c)      ' CH01TAGN00,GOOD -> XOOD
            File.WriteAllBytes(p, b)
            Msgs.Texts.Clear()
            frm.OpenFileCmdLine(p)
            Assert.Equal({GetXmlMsg(gCulture, "msg", 10)}, Msgs.Texts)
            Assert.Equal("TAG01", gParamTbl.chinf(0).dsp.tagname)
            Assert.DoesNotContain(".dps", frm.Text)

            ' With a file open, a refused one leaves the open file's path, so Save does not write over
            ' the refused file.
            Dim good As String = WriteDps("good.dps", "CH01TAGN00,GOOD")
            frm.OpenFileCmdLine(good)
            frm.OpenFileCmdLine(p)
            Assert.Equal(good, gSetupPath)
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' Save writes the open file again with its CRC line; Save As writes a new one that reopens.
    <Fact>
    Public Sub SaveAndSaveAsWriteCheckedFiles()
        Dim frm As FormMain = StartMain()
        Try
            Dim p As String = ProgramFile(frm, "save.dps", "CH01TAGN00,FLOW-1", "CH01TAGL00,Flow, main line", "SYSTIPAD00,10.0.0.5")
            frm.OpenFileCmdLine(p)
            gEditFlg = True
            Msgs.Texts.Clear()
            frm.MenuFileSave.PerformClick()
            Assert.Empty(Msgs.Texts)
            Assert.False(gEditFlg)
            Dim d As Dictionary(Of String, String) = ReadDps(p)
            Assert.Equal("FLOW-1", d("CH01TAGN00"))
            Assert.Equal("Flow, main line", d("CH01TAGL00"))
            Assert.Equal("10.0.0.5", d("SYSTIPAD00"))
            Assert.Equal("TAG84", d("CH84TAGN00"))

            Dim p2 As String = Path.Combine(WorkDir, "copy.dps")
            AnswerFileDialog(p2)
            frm.MenuFileName.PerformClick()
            Assert.Equal(p2, gSetupPath)
            Assert.Equal(d, ReadDps(p2))
            frm.MenuFileNew.PerformClick()
            frm.OpenFileCmdLine(p2)
            Assert.Equal("Flow, main line", gParamTbl.chinf(0).dsp.dtag)
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' Options: a changed slot is saved to the per-user XmlSetting.xml and kept after a restart.
    <Fact>
    Public Sub OptionsKeepAChangedSlot()
        Dim frm As FormMain = StartMain()
        Try
            AnswerDialog(Of DlgOption)(
                Sub(d)
                    d.DgvSetup(0, 2).Value = "5"
                    d.DgvSetup(1, 2).Value = "127.0.0.3"
                    d.OK_Button.PerformClick()
                End Sub)
            frm.MenuDispOpt.PerformClick()
            Assert.Equal(5, gSetup(2).stno)
            Assert.Equal("127.0.0.3", gSetup(2).host)
        Finally
            CloseMain(frm)
        End Try
        Dim frm2 As FormMain = StartMain(False)
        Try
            Assert.Equal("127.0.0.3", gSetup(2).host)
            Assert.Equal(5, gSetup(2).stno)
            Assert.Equal("127.0.0.1", gSetup(3).host)
        Finally
            CloseMain(frm2)
        End Try
    End Sub

    ' About shows 002's own product name and version.
    <Fact>
    Public Sub AboutShowsProductAndVersion()
        Dim frm As FormMain = StartMain()
        Try
            Dim name As String = Nothing, ver As String = Nothing
            AnswerDialog(Of DlgAbout)(
                Sub(d)
                    name = d.LabelProductName.Text
                    ver = d.LabelVersion.Text
                    d.Close()
                End Sub)
            frm.MenuHelpVer.PerformClick()
            Assert.Equal("Parameter Loader", name)
            Assert.Equal("Ver. 1.0.0", ver)
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' Exit with unsaved changes asks first; Cancel keeps the window open.
    <Fact>
    Public Sub ExitAsksWhileEdited()
        Dim frm As FormMain = StartMain()
        Try
            gEditFlg = True
            Msgs.Texts.Clear()
            Msgs.Reply = DialogResult.Cancel
            frm.MenuFileEnd.PerformClick()
            Assert.False(frm.IsDisposed)
            Assert.Equal({GetXmlMsg(gCulture, "msg", 4)}, Msgs.Texts)
            Msgs.Reply = DialogResult.OK
            frm.MenuFileEnd.PerformClick()
            Assert.True(frm.IsDisposed)
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' Language: after Language > Japanese has written ja-JP to the per-user settings, the restarted
    ' program shows FormMain's menus and FormChild's pages from their ja resources.
    <Fact>
    Public Sub JapaneseAfterRestart()
        Dim frm As FormMain = StartMain()
        Dim ui As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Dim en As String() = {frm.MenuFile.Text, frmChild.TpMenu1.Text}
        CloseMain(frm)
        Dim doc As New XmlDocument
        doc.Load(FXML_SETING)
        doc.SelectSingleNode("/data/lang").InnerText = "ja-JP"
        doc.Save(FXML_SETING)
        frm = StartMain(False)
        Try
            Dim ja As New Globalization.CultureInfo("ja-JP")
            Dim res As String() = {New ComponentModel.ComponentResourceManager(GetType(FormMain)).GetString("MenuFile.Text", ja),
                                   New ComponentModel.ComponentResourceManager(GetType(FormChild)).GetString("TpMenu1.Text", ja)}
            Assert.Equal(res, {frm.MenuFile.Text, frmChild.TpMenu1.Text})
            Assert.NotEqual(en(0), res(0))
            Assert.NotEqual(en(1), res(1))
        Finally
            CloseMain(frm)
            Threading.Thread.CurrentThread.CurrentUICulture = ui
            gCulture = ui.Name
        End Try
    End Sub

End Class
