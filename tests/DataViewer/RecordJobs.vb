Imports System.IO
Imports DataViewer

''' <summary>
''' The record-file jobs, each started from FormMain's menu, toolbar or keys on copies of the
''' sample files in tests/data: REC0001.dmt (600 s from 2024/05/01 10:00:00, alarm on and off at
''' 60 and 120 s, messages at 200 and 450 s, an operation at 300 s, comments at 250 and 500 s),
''' REC0002.dmt (the next 600 s), MNG0001.dm (REC0001 + REC0002), MNG0002.dm (REC0003), and the
''' 100 ms sub record SUB0001.dst / SUB0001.ds.
''' </summary>
Public Class RecordJobs
    Implements IDisposable, IClassFixture(Of MainWindow)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each one gets its own copy of tests/data. Jobs
    ''' that write .dlk or .csv files or change comments therefore never touch another test's files.
    ''' </summary>
    Private ReadOnly dir As String = Samples()
    ''' <summary>
    ''' Main() shows FormMain only the first time and starts the dialog-answering timer. The same
    ''' form then serves every test, and MainWindow closes it when the class is done.
    ''' </summary>
    Private ReadOnly fm As FormMain = Main()

    ''' <summary>
    ''' CloseAll also clears pending and Said, so one test's unanswered dialogs or stray messages
    ''' cannot leak into the next. The record windows are closed before their folder is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' Returns the active record window after the open, or Nothing when none is active.
    ''' </summary>
    Private Function OpenRec(ByVal name As String) As FormRecord
        Return Open(Path.Combine(dir, name))
    End Function

    <Fact>
    Public Sub OpenMainRecord()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        ' One record per second over the 600 s file.
        Assert.Equal(600, frm.RecCnt)
        Assert.Contains("REC0001.dmt", frm.Text)
        ' The rows follow the sample: alarm on and off give 2, the two messages and the operation
        ' give 3, All lists those 5, and there are 2 comments.
        Assert.Equal(New Integer() {2, 3, 5, 2}, {frm.DgvAlm.RowCount, frm.DgvEvt.RowCount, frm.DgvAll.RowCount, frm.DgvCmt.RowCount})
        Assert.Equal("TEMP1", frm.DgvCur(1, 0).Value)
        Assert.Equal(" 48.0 / 52.0 [degC]", frm.DgvCur(2, 0).Value)
        ' A newly opened file puts the cursor on record 0, which is 10:00:00.
        Assert.Equal(At(0), frm.GrpCur.Text)
    End Sub

    <Fact>
    Public Sub OpenManagementFileChain()
        Dim frm As FormRecord = OpenRec("MNG0001.dm")
        ' The chain adds REC0002 to REC0001, so 600 + 600 = 1200 records. The second file adds two
        ' rows to All, making 7.
        Assert.Equal(1200, frm.RecCnt)
        Assert.Equal(7, frm.DgvAll.RowCount)
        ' There are two pages, not one per file; InstantValuePages shows the second page starting
        ' at record 1000.
        Assert.Equal(2, frm.ComboPage.Items.Count)
    End Sub

    <Fact>
    Public Sub OpenSubRecordAndItsManagementFile()
        ' The sub record and its management file must both give the same 300 records.
        For Each name As String In {"SUB0001.dst", "SUB0001.ds"}
            Dim frm As FormRecord = OpenRec(name)
            Assert.Equal(300, frm.RecCnt)
            Assert.Single(Groups(frm))
            ' A sub record keeps only the comment tab.
            Assert.Equal(frm.TPageCmt, frm.TabEvt.TabPages.Cast(Of TabPage).Single())
            ' Sub-record times carry milliseconds, so the first reads At(0) followed by ".000".
            Assert.Equal(At(0) & ".000", frm.GrpCur.Text)
            Assert.Equal("DISP5", frm.DgvCur(1, 0).Value)
        Next
    End Sub

    <Fact>
    Public Sub UnreadableFileShowsMessageAndCloses()
        ' The message box is modal, and only OnTick, running inside its loop, can answer it, so
        ' the answer is queued before the open.
        Answer(Of DlgMsgBox)()
        Open(Path.Combine(dir, "NONE.dst"))
        ' AllAnswered proves that the box really appeared.
        AllAnswered()
        Assert.Equal(GetXmlMsg(gCulture, "msg", 6), Said.Single())
        ' The failed window closes itself and leaves no MDI child.
        Assert.Empty(fm.MdiChildren)
    End Sub

    <Fact>
    Public Sub GroupButtons()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        ' Hidden buttons are filtered out, so only the two groups this file uses are compared.
        Assert.Equal({"Group 1", "Group 2"}, Groups(frm).Where(Function(b) b.Visible).Select(Function(b) b.Text))
        Groups(frm)(1).PerformClick()
        Assert.True(Groups(frm)(1).Checked)
        Assert.False(Groups(frm)(0).Checked)
        ' After the switch the grid shows group 2's names, and row 7 is expected to be empty.
        Assert.Equal({"VOLT3", "LVL4", ""}, {frm.DgvCur(1, 0).Value, frm.DgvCur(4, 0).Value, frm.DgvCur(7, 0).Value})
    End Sub

    <Fact>
    Public Sub CursorReadoutAndTraceHide()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        ' A click at x = 100 at the default zoom lands on record 100, so the read-out moves to
        ' At(100).
        Mouse(frm.PicGraph, "MouseDown", 100, 50)
        Mouse(frm.PicGraph, "MouseUp", 100, 50)
        Assert.Equal(At(100), frm.GrpCur.Text)
        Dim wid As Integer = frm.PnlScale.Width
        ' Clearing the first channel's show cell shrinks the scale panel to three quarters by
        ' integer division; for example, a width of 401 becomes 300.
        frm.DgvCur(0, 0).Value = 0
        Assert.Equal(wid * 3 \ 4, frm.PnlScale.Width)
    End Sub

    <Fact>
    Public Sub InstantValuePages()
        Dim frm As FormRecord = OpenRec("MNG0001.dm")
        ' With 1200 records the pages split at 1000: page 1 holds records 0 to 999 and page 2
        ' holds 1000 to 1199.
        Assert.Equal("/ 2", frm.LblPage.Text)
        frm.ComboPage.SelectedIndex = 1
        Assert.Equal(At(1000), frm.DgvInst(0, 0).Value)
        ' Page 2 has only 200 records, so grid rows 0 to 199 are visible and row 200 onward are
        ' hidden.
        Assert.True(frm.DgvInst.Rows(199).Visible)
        Assert.False(frm.DgvInst.Rows(200).Visible)
    End Sub

    <Fact>
    Public Sub MarkerTooltipAndClick()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        ' Markers are drawn near the bottom of the icon strip, so y sits 10 px above its edge.
        Dim y As Integer = frm.PicIcon.Height - 10
        ' x = 60 is the alarm-on record, so the tooltip joins the first All row's time, a carriage
        ' return, and the alarm text.
        Mouse(frm.PicIcon, "MouseMove", 60, y)
        Assert.Equal(frm.DgvAll(0, 0).Value & Chr(13) & GeneralTbl(0) & "1 " & AlmTable(0), frm.ToolTip1.GetToolTip(frm.PicIcon))
        ' x = 250 hits the comment marker and moves the cursor there.
        Mouse(frm.PicIcon, "MouseClick", 250, y)
        Assert.Equal(At(250), frm.GrpCur.Text)
    End Sub

    <Fact>
    Public Sub SearchPreviousAndNextMarker()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        ' From record 0, Next finds the alarm at 60, Ctrl+Right searches on to 120, and Prev
        ' returns to 60.
        fm.MenuSchNext.PerformClick()
        Assert.Equal(At(60), frm.GrpCur.Text)
        CheckHotKey(Keys.Control Or Keys.Right)
        Assert.Equal(At(120), frm.GrpCur.Text)
        fm.MenuSchPrev.PerformClick()
        Assert.Equal(At(60), frm.GrpCur.Text)
    End Sub

    <Fact>
    Public Sub ZoomX()
        Dim frm As FormRecord = OpenRec("MNG0001.dm")
        fm.TbarZoomAll.PerformClick()
        ' Zoom all shows the whole chain: zoomX 1, indexes 0 to 1199.
        Assert.Equal({1, 0, 1199}, {frm.zoomX, CInt(Field(frm, "StIdx")), CInt(Field(frm, "EdIdx"))})
        fm.TstZoom.Text = "0.5"
        fm.TbarZoomMan.PerformClick()
        Assert.Equal(3, frm.zoomX)
        Assert.Equal(0.5F, frm.zoomRate)
        ' At 0.5 records per pixel the last index is half the graph width; for example, 800 px
        ' gives 400.
        Assert.Equal(frm.PicGraph.Width \ 2, CInt(Field(frm, "EdIdx")))
        fm.TbarZoomDot.PerformClick()
        ' Dot zoom shows one record per pixel, so the last index equals the width.
        Assert.Equal(frm.PicGraph.Width, CInt(Field(frm, "EdIdx")))
        fm.TbarZoomSel.PerformClick()
        Mouse(frm.PicGraph, "MouseDown", 100, 50)
        Mouse(frm.PicGraph, "MouseMove", 300, 50)
        Mouse(frm.PicGraph, "MouseUp", 300, 50)
        ' Dragging a selection from x = 100 to 300 makes those the first and last indexes, with
        ' zoomX 2.
        Assert.Equal({2, 100, 300}, {frm.zoomX, CInt(Field(frm, "StIdx")), CInt(Field(frm, "EdIdx"))})
    End Sub

    <Fact>
    Public Sub ZoomY()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        fm.TbarZoomY3.PerformClick()
        ' The third Y zoom halves the scale, selects combo entry 2, and gives the vertical
        ' scrollbar a range of 10.
        Assert.Equal(0.5F, frm.zoomY)
        Assert.Equal(2, fm.TscZoomY.SelectedIndex)
        Assert.Equal(10, frm.SBarY.Maximum)
        ' F1 returns to zoom 1.0, where nothing is left to scroll.
        CheckHotKey(Keys.F1)
        Assert.Equal({1.0F, 0}, {frm.zoomY, frm.SBarY.Maximum})
    End Sub

    <Fact>
    Public Sub HandMode()
        Dim frm As FormRecord = OpenRec("MNG0001.dm")
        ' The cursors ship beside the program; StartupPath here is the test runner's folder.
        For Each cur As String In {"curArrow", "curMove"}
            ' Each cursor field is pointed at the same file name in the test bin folder.
            GetType(FormRecord).GetField(cur, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(frm, Path.Combine(Bin(), Path.GetFileName(CStr(Field(frm, cur)))))
        Next
        fm.TsbDispHand.PerformClick()
        Assert.True(frm.flgTouch)
        Assert.NotEqual(Cursors.Default, frm.PicGraph.Cursor)
        ' Dragging 100 px to the left in hand mode scrolls forward, so the scrollbar moves from 0
        ' to 100.
        Mouse(frm.PicGraph, "MouseDown", 300, 50)
        Mouse(frm.PicGraph, "MouseMove", 200, 50)
        Mouse(frm.PicGraph, "MouseUp", 200, 50)
        Assert.Equal(100, frm.SBarX.Value)
    End Sub

    <Fact>
    Public Sub ShowAndHideMarkers()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        Dim marks = Function() CType(Field(frm, "icoInf"), Array).Length
        ' There are 7 markers: 2 alarms, 3 events, and 2 comments. Hiding alarms leaves 5, hiding
        ' events leaves 2, and Ctrl+C hides comments to leave 0. Showing alarms again brings back
        ' their 2.
        Assert.Equal(7, marks())
        fm.MenuEvtA.PerformClick()
        Assert.Equal(5, marks())
        fm.MenuEvtE.PerformClick()
        Assert.Equal(2, marks())
        CheckHotKey(Keys.Control Or Keys.C)
        Assert.Equal(0, marks())
        fm.MenuEvtA.PerformClick()
        Assert.Equal(2, marks())
    End Sub

    <Fact>
    Public Sub LayoutsAndPanes()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        For Each item As ToolStripMenuItem In {fm.MenuLay1, fm.MenuLay2, fm.MenuLay3, fm.MenuLay5}
            item.PerformClick()
        Next
        ' Clicking the layouts in turn leaves the last one, layout 5, in force.
        Assert.Equal(5, frm.LayoutNo)
        fm.MenuLay2.PerformClick()
        ' Layout 2 hosts the event pane in SplitContainer4.Panel2. Its close button collapses that
        ' panel, and the menu shows it again.
        Assert.Same(frm.SplitContainer4.Panel2, frm.SplitEvt.Parent)
        Assert.False(frm.SplitContainer4.Panel2Collapsed)
        frm.BtnCloseEvt.PerformClick()
        Assert.True(frm.SplitContainer4.Panel2Collapsed)
        fm.MenuDispEvt.PerformClick()
        Assert.True(frm.EvtVisible)
        fm.MenuLay4.PerformClick()
        Assert.Same(frm.SplitContainer2.Panel2, frm.SplitEvt.Parent)
        frm.BtnCloseInst.PerformClick()
        Assert.True(frm.SplitContainer2.Panel1Collapsed)
        CheckHotKey(Keys.Control Or Keys.I)
        Assert.False(frm.SplitContainer2.Panel1Collapsed)
    End Sub

    <Fact>
    Public Sub ManualScaleDialog()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        ' Low 50 above high 10 is refused with message 16, and the dialog comes back.
        Answer(Of DlgScale)(Sub(d)
                                d.RadioMan1.Checked = True
                                d.TextLo1.Text = "50"
                                d.TextHi1.Text = "10"
                                d.OK_Button.PerformClick()
                            End Sub)
        Answer(Of DlgMsgBox)()
        ' The second answer changes only the high value, so manual mode and low 50 must survive
        ' into the reopened dialog. They are stored at ten times the entry: 50 gives 500 and 90
        ' gives 900.
        Answer(Of DlgScale)(Sub(d)
                                d.TextHi1.Text = "90"
                                d.OK_Button.PerformClick()
                            End Sub)
        ' OnDoubleClick is protected, so reflection raises the double-click that opens the scale
        ' dialog.
        frm.PicScale.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm.PicScale, {EventArgs.Empty})
        AllAnswered()
        Assert.Equal(GetXmlMsg(gCulture, "msg", 16), Said.Single())
        Dim sc As DispFmtDef.stManScale = CType(Field(frm, "fLink"), DispFmtDef.stLinkData).grp(0).ch(0)
        Assert.Equal({1S, 1S, 500S, 900S}, {sc.cno, sc.man, sc.mLo, sc.mHi})
    End Sub

    <Fact>
    Public Sub AddComment()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        ' An empty text gives message 9, and CMT_STR_NUM + 1 characters give message 10. Each
        ' refusal reopens the dialog until "Valve closed" is accepted.
        For Each txt As String In {"", New String("x"c, CMT_STR_NUM + 1), "Valve closed"}
            Answer(Of DlgInputCmt)(Sub(d)
                                       d.TextCmt.Text = txt
                                       d.OK_Button.PerformClick()
                                   End Sub)
            If txt <> "Valve closed" Then Answer(Of DlgMsgBox)()
        Next
        fm.MenuCmtSet.PerformClick()
        AllAnswered()
        Assert.Equal({GetXmlMsg(gCulture, "msg", 9), GetXmlMsg(gCulture, "msg", 10)}, Said)
        ' The new comment joins the two in the file for 3 rows. It was placed at the cursor,
        ' record 0, so it sorts first.
        Assert.Equal(3, frm.DgvCmt.RowCount)
        Assert.Equal({At(0), "Valve closed"}, {frm.DgvCmt(0, 0).Value, frm.DgvCmt(2, 0).Value})
    End Sub

    <Fact>
    Public Sub EditAndDeleteComment()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        frm.DgvCmt.CurrentCell = frm.DgvCmt(2, 0)
        frm.DgvCmt.BeginEdit(True)
        Dim tb As Control = frm.DgvCmt.EditingControl
        ' With the text already at CMT_STR_NUM characters, one more key press must be swallowed.
        tb.Text = New String("y"c, CMT_STR_NUM)
        Dim key As New KeyPressEventArgs("z"c)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tb, {key})
        Assert.True(key.Handled)
        tb.Text = "Edited"
        frm.DgvCmt.EndEdit()
        ' EndEdit must write the edited text back into the first stored comment, which is the one
        ' at 250 s.
        Dim cmt As DispFmtDef.stDispCmt = CType(Field(frm, "fDispCmt"), DispFmtDef.stDispCmt())(0)
        Assert.Equal("Edited", cmt.dat)

        ' Clicking at 250 selects that comment. Deleting it asks for confirmation with its time,
        ' and only the comment at 500 s remains.
        Mouse(frm.PicIcon, "MouseClick", 250, frm.PicIcon.Height - 10)
        Answer(Of DlgMsgBox)()
        fm.MenuCmtDel.PerformClick()
        AllAnswered()
        Assert.Equal(String.Format(GetXmlMsg(gCulture, "msg", 5), At(250)), Said.Single())
        Assert.Equal(1, frm.DgvCmt.RowCount)
        Assert.Equal("Valve opened", frm.DgvCmt(2, 0).Value)
    End Sub

    <Fact>
    Public Sub JoinFilesThenOpenNextManagementFile()
        Dim frm As FormRecord = OpenRec("REC0002.dmt")
        ' Joining REC0001 in front gives 600 + 600 records, and the cursor lands on REC0001's
        ' first record.
        fm.MenuUnitePrev.PerformClick()
        Assert.Equal(1200, frm.RecCnt)
        Assert.Equal(At(0), frm.GrpCur.Text)
        Answer(Of DlgMsgBox)()
        ' Ctrl+Alt+N confirms with message 13 and then replaces the window with MNG0002.dm, whose
        ' REC0003 holds 300 records.
        CheckHotKey(Keys.Control Or Keys.Alt Or Keys.N)
        AllAnswered()
        Assert.Equal(GetXmlMsg(gCulture, "msg", 13), Said.Single())
        Dim nxt As FormRecord = CType(fm.MdiChildren.Single(), FormRecord)
        Assert.Contains("MNG0002.dm", nxt.Text)
        Assert.Equal(300, nxt.RecCnt)
    End Sub

    <Fact>
    Public Sub SaveLinkFileAndReopen()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        ' Entries 10 and 90 are stored as 100 and 900. The .dlk must carry them and both file
        ' comments back when it is reopened.
        Answer(Of DlgScale)(Sub(d)
                                d.RadioMan1.Checked = True
                                d.TextLo1.Text = "10"
                                d.TextHi1.Text = "90"
                                d.OK_Button.PerformClick()
                            End Sub)
        frm.SetRecordScale()
        Dim dlk As String = Path.Combine(dir, "REC0001.dlk")
        frm.SaveLinkFile(dlk)
        frm.Close()

        frm = Open(dlk)
        Assert.Equal(600, frm.RecCnt)
        Assert.Equal({"Sample comment", "Valve opened"}, {frm.DgvCmt(2, 0).Value, frm.DgvCmt(2, 1).Value})
        Dim sc As DispFmtDef.stManScale = CType(Field(frm, "fLink"), DispFmtDef.stLinkData).grp(0).ch(0)
        Assert.Equal({1S, 100S, 900S}, {sc.man, sc.mLo, sc.mHi})
        ' Joining the next file onto the reopened link gives 1200 records.
        fm.MenuUniteNext.PerformClick()
        Assert.Equal(1200, frm.RecCnt)
    End Sub

    <Fact>
    Public Sub CsvExport()
        Dim frm As FormRecord = OpenRec("REC0001.dmt")
        Dim csv As String = Path.Combine(dir, "all.csv")
        frm.ConvDataToCSV(csv, 1, 0, frm.GetStEdTime(0), frm.GetStEdTime(1))
        ' The export name gets _dmt, _dme, or _dmc in place of ".csv", and the records file holds
        ' all 600 rows of the day.
        Dim lines As String() = File.ReadAllLines(csv.Replace(".csv", "_dmt.csv"))
        Assert.StartsWith("Serial No.,""SN0012345""", lines(0))
        Assert.Equal(600, lines.Count(Function(l) l.StartsWith("2024/05/01")))
        Assert.Equal(5 + 5, File.ReadAllLines(csv.Replace(".csv", "_dme.csv")).Length)
        Assert.True(File.Exists(csv.Replace(".csv", "_dmc.csv")))

        Dim dcsv As New DlgCsv
        Answer(Of DlgCsv)(Sub(d)
                              d.RadioButton2.Checked = True
                              d.RadioButton4.Checked = True
                              ' A start 1 s before the file is refused with csv message 6. The
                              ' second answer then moves the start to +100 s net and the end 400 s
                              ' back from 599 s, so the range is 100 to 199 s.
                              d.TimePick1.Value = d.TimePick1.Value.AddSeconds(-1)
                              d.OK_Button.PerformClick()
                          End Sub)
        Answer(Of DlgMsgBox)()
        Answer(Of DlgCsv)(Sub(d)
                              d.TimePick1.Value = d.TimePick1.Value.AddSeconds(101)
                              d.TimePick2.Value = d.TimePick2.Value.AddSeconds(-400)
                              d.OK_Button.PerformClick()
                          End Sub)
        dcsv.ShowDialog(fm)
        AllAnswered()
        Assert.Equal(GetXmlMsg(gCulture, "csv", 6), Said.Single())
        csv = Path.Combine(dir, "range.csv")
        frm.ConvDataToCSV(csv, dcsv.hed, dcsv.rng, dcsv.stTim, dcsv.edTim)
        lines = File.ReadAllLines(csv.Replace(".csv", "_dmt.csv"))
        ' The output is 3 header lines plus 100 records, from At(100) to At(199).
        Assert.Equal(3 + 100, lines.Length)
        Assert.StartsWith(At(100).Replace(" ", ","), lines(3))
        Assert.StartsWith(At(199).Replace(" ", ","), lines.Last())

        ' A name with an upper-case extension still gives three separate files.
        frm.ConvDataToCSV(Path.Combine(dir, "UPPER.CSV"), 1, 0, frm.GetStEdTime(0), frm.GetStEdTime(1))
        For Each suffix As String In {"_dmt.csv", "_dme.csv", "_dmc.csv"}
            Assert.True(File.Exists(Path.Combine(dir, "UPPER" & suffix)), suffix)
        Next
    End Sub

    <Fact>
    Public Sub Properties()
        OpenRec("SUB0001.dst")
        Answer(Of DlgMsgBox)()
        ' Ctrl+Q shows the properties as one message: serial, version, and the sub record's cycle
        ' text.
        CheckHotKey(Keys.Control Or Keys.Q)
        AllAnswered()
        Assert.Equal("Serial No. : SN0012345" & vbCrLf & "Software version : Ver.1.00" & vbCrLf & "Record cycle : " & CycTable(0), Said.Single())
    End Sub

    <Fact>
    Public Sub DisplayOptions()
        ' The options dialog saves to FXML_SETING, so the file is restored in Finally to keep
        ' other tests on the defaults.
        Dim keep As String = File.ReadAllText(FXML_SETING)
        Try
            Dim frm As FormRecord = OpenRec("REC0001.dmt")
            Answer(Of DlgOption)(Sub(d)
                                     d.BtnBg.BackColor = Color.Black
                                     d.ComboFmt.SelectedIndex = 1
                                     d.OK_Button.PerformClick()
                                 End Sub)
            fm.MenuDispOpt.PerformClick()
            AllAnswered()
            Assert.Equal(Color.Black.ToArgb(), frm.PicGraph.BackColor.ToArgb())
            ' Date format 1 must change the cursor read-out at once.
            Assert.Equal(DateFmtConv(New DateTime(2024, 5, 1, 10, 0, 0), 1, 0), frm.GrpCur.Text)
        Finally
            File.WriteAllText(FXML_SETING, keep)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageSwitch()
        Try
            fm.MenuLangJa.PerformClick()
            Assert.Equal("ja-JP", gCulture)
            Dim frm As FormRecord = OpenRec("REC0001.dmt")
            Assert.Equal("CH1" & vbCrLf & "[degC]" & vbCrLf & "最大", frm.DgvInst.Columns(1).HeaderText)
            Assert.Equal("警報", frm.DgvAll(1, 0).Value)
            Assert.Equal("イベント", frm.TPageEvt.Text)
            ' A fresh FormMain reads the saved language, so Japanese must persist past this
            ' window.
            Using m As New FormMain     'as at the next start
                Assert.Equal("ファイル", m.MenuFile.Text)
            End Using
        Finally
            ' Switching back in Finally reloads the English tables, as RecTable(0) = "Max"
            ' confirms.
            fm.MenuLangEn.PerformClick()
        End Try
        Assert.Equal("Max", RecTable(0))
    End Sub

    <Fact>
    Public Sub About()
        Dim ver As String = ""
        ' The label is read inside the answer because the dialog is closed once OK is pressed.
        Answer(Of DlgAbout)(Sub(d)
                                ver = d.LabelVersion.Text
                                d.OKButton.PerformClick()
                            End Sub)
        fm.MenuHelpVer.PerformClick()
        AllAnswered()
        Assert.Equal(GeneralTbl(3) & " 1.0.0", ver)
    End Sub

End Class
