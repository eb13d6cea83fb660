Imports System.Reflection
Imports System.Text
Imports ParameterLoader

''' <summary>
''' The FormChild pages outside the channel grids: a setup file shown on every page and saved back
''' unchanged, and the rules that decide which cells and controls can be edited.
''' </summary>
Public Class FormChildPagesTests
    Inherits LoaderWindow

    ' Values on every non-channel page (none of them the default).
    Private Shared ReadOnly Changes As String() = {
        "GP02ENAD00,1", "GP02NAME00,Boiler", "GP02TAGD00,1", "GP02VERT00,0", "GP02BARG00,0", "GP02CHEN01,0", "GP02CHEN48,1",
        "AUTODISP00,1", "AUTOCYCL00,3",
        "MRECRDCY00,10", "MRECSVCY00,4", "MRECOVRT00,1", "SRECRDCY00,5", "SRECPRIR00,1", "SRECCOND00,2", "SRECDINO00,7",
        "SCHEDULE00,1", "SCHESTAT01,08", "SCHESTAT02,30", "SCHESTAT03,15", "SCHEENDT01,17", "SCHEENDT02,45", "SCHEENDT03,05",
        "SCHEWEEK01,1", "SCHEWEEK03,1", "SCHEWEEK05,1",
        "FCALTEMP00,253,1", "FCALSTAT00,-15,1", "FCALZVAL00,7,1", "CALTIMER01,12", "CALTIMER02,34",
        "CALSLVIP01,127.0.0.1", "CALSLVST01,5", "CALSLVIP03,10.1.2.3", "CALSLVST03,247",
        "RGSTUNIT01,kPa", "RGSTUNIT20,m3/h",
        "MG01TEXT00,Pump start", "MG01TMNG00,2", "MG01CHDI00,4", "MG01ALRM00,1", "MG02TEXT00,Door", "MG02TMNG00,4", "MG02CHDI00,8",
        "DI01FUNC00,3", "DI02FUNC00,5", "DI09FUNC00,9",
        "PROGDISP00,1", "PROGCOND00,1", "PROGCHNO00,12", "PROGALNO00,3",
        "PRIFDISP00,1", "PRIFNAME01,Lot", "PRIFVALD01,0", "PRIFNAME08,Shift", "SP01DSTN00,5", "SP20DSTN00,12",
        "SYSTIPAD00,127.0.0.1", "SYSTSNMK00,255.255.0.0", "SYSTDFGY00,127.0.0.254", "SYSTDNSS00,127.0.0.53",
        "SYSTKPEN00,0", "SYSTKPCY00,30",
        "SYSTFTPU01,ADMIN", "SYSTFTPP01,SECRET1", "SYSTFTPL01,1", "SYSTFTPU20,VIEW", "SYSTFTPP20,X9", "SYSTFTPL20,2",
        "SYSTNTPD00,1", "SYSTSNTP00,1", "SYSTSNPS00,127.0.0.1", "SYSTSNPC00,60", "SYSTSNPB00,1", "SYSTSNPT00,9",
        "SYSTMBMD00,1", "SYSTMBST00,17", "SYSTTCPT00,20", "SYSTMBMS00,2", "SYSTMBSO00,3", "SYSTMBRC00,2", "SYSTMBCY00,1",
        "SYST485S00,2", "SYST485P00,1", "SYST485B00,1",
        "SYSTRACN02,1", "SYSTRAST02,3", "SYSTRATP02,1", "SYSTRACH02,2",
        "SYSTMMST01,5", "SYSTMMAD01,100", "SYSTMMRK01,1", "SYSTMMRT01,2", "SYSTMMDP01,1", "SYSTMMRN01,8",
        "SYSTWIST03,9", "SYSTWIAD03,200", "SYSTWITY03,1", "SYSTWINO03,4", "SYSTWIRN03,2",
        "SYSTWCVL02,1", "SYSTWCWI02,10", "SYSTWDVL01,1", "SYSTWDNM01,BATCH", "SYSTWDWI01,5",
        "SYSTWETM01,2", "SYSTWENO01,6", "SYSTWEAL01,1", "SYSTWEWI01,3",
        "SYSTLCDT00,10", "SYSTLCDA00,3", "SYSTLCDS00,1", "SYSTLCDR00,1", "SYSTFUNC00,5", "SYSTTYPE00,1",
        "SYSTJMNU01,2", "SYSTJMNU02,15", "SYSTMODE00,1"}

    ' A grid event handler of FormChild (the grids raise them only on screen input).
    Private Shared Function Handler(ByVal name As String) As MethodInfo
        ' The grid handlers are private instance methods of FormChild, so they are looked up with
        ' NonPublic and Instance flags. GetMethod returns Nothing for a name that is not found,
        ' and the later Invoke then fails.
        Return GetType(ParameterLoader.FormChild).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    ' Open: every page shows the file's values; Save: the file written equals the one opened.
    <Fact>
    Public Sub PagesShowAFileAndSaveItBackUnchanged()
        ' Saves what the fresh window shows, then overwrites or adds each entry of Changes, so the
        ' file holds every key the program writes.
        Dim src As String = ProgramFile(frm, "pages.dps", Changes)
        ' Reading the file back also checks its CRC line and drops it. That leaves exactly the
        ' key/value pairs that the saved file must reproduce.
        Dim keys As Dictionary(Of String, String) = ReadDps(src)

        ' Opening a file must not count as an edit, which the check after the With block confirms.
        gEditFlg = False
        frm.OpenFileCmdLine(src)
        With frmChild
            Assert.Equal("Boiler", .dgvExGrp(1, 1).Value)
            ' Column 7 holds channel 1, so column 7 + 47 is channel 48. Row 1 is group 2, which
            ' GP02CHEN48,1 switched on. The on/off state sits in Tag.
            Assert.Equal(1, .dgvExGrp(7 + 47, 1).Tag)
            Assert.Equal(3, .ComboRcdMainFile.SelectedIndex)
            ' The start time is built from SCHESTAT01 to 03 (08, 30, 15).
            Assert.Equal("08:30:15", .DatePickSt.Value.ToString("HH:mm:ss"))
            Assert.True(.CBoxWeek3.Checked And Not .CBoxWeek2.Checked)
            ' FCALTEMP00,253,1 carries one decimal place, so 253 is shown as 25.3.
            Assert.Equal(25.3D, .UpdCalStd.Value)
            Assert.Equal("2", .TextSlvC3.Text)
            ' Row 19 is unit 20, from RGSTUNIT20.
            Assert.Equal("m3/h", .dgvExUnit(0, 19).Value)
            Assert.Equal(5, .dgvExMsg(2, 0).Value)
            Assert.Equal(5, .dgvExSpDO(0, 0).Tag)
            Assert.Equal("254", .TextGw4.Text)
            ' The password cell shows a mask, while the real text is kept in Tag. Save must
            ' therefore write the Tag, or SECRET1 would be lost.
            Assert.Equal("*******", .dgvExFtp(1, 0).Value)
            Assert.Equal("SECRET1", .dgvExFtp(1, 0).Tag)
            Assert.Equal(2, gMSflg)
            Assert.Equal(15, .dgvExJump(0, 1).Tag)
            ' The jump cell keeps the code (15) in Tag and shows the entry of JumpSHTbl at that
            ' code's position in JUMPCODE.
            Assert.Equal(JumpSHTbl(Array.IndexOf(JUMPCODE, 15)), .dgvExJump(0, 1).Value)
            Assert.Equal("BATCH", .dgvExMMGWrt(1, 0).Value)
            Assert.Equal("Shift", .dgvExPDsp(0, 7).Value)
        End With
        Assert.False(gEditFlg)

        ' what is saved comes from the screen, not from the tables the file was read into
        gParamTbl.Initialize()
        gSystemTbl.Initialize()
        Dim saved As Dictionary(Of String, String) = ReadDps(SaveFile(frm, "pages.dps"))
        ' Every key must come back with the same text. The count check after the loop also rules
        ' out added keys.
        For Each kv In keys
            Assert.True(saved.ContainsKey(kv.Key), kv.Key)
            Assert.True(kv.Value = saved(kv.Key), kv.Key & ": " & kv.Value & " <> " & saved(kv.Key))
        Next
        Assert.Equal(keys.Count, saved.Count)
    End Sub

    ' The pH pages are not in a recorder file: shown from the table and read back into it.
    <Fact>
    Public Sub PhPagesReadBackWhatTheyShow()
        ' Each field gets a distinct value, and the two array entries differ by i. A value
        ' dropped, swapped between entries or misplaced on screen then changes the text that
        ' PhText builds.
        With gParamTbl.phinf
            .rcd.typ = 0 : .rcd.dpt = 1 : .rcd.tmpinp = 1 : .rcd.tmpdsp = 1
            .rcd.cablerev.sp = 25 : .rcd.cablerev.dp = 2
            .cali.mode = 2 : .cali.inter = 7 : .cali.outlo.sp = 2 : .cali.outhi.sp = 12
            .hld.rec = 1 : .hld.err = 1 : .grp.dname = "pH-A" : .grp.htrd = 0 : .grp.digi = 0
            For i As Integer = 0 To 1
                .dsp(i).dtag = "PH" & i : .dsp(i).dcolor = 5 + i
                .msr(i).sclL.sp = CShort(-100 + i) : .msr(i).sclH.sp = CShort(1234 + i) : .msr(i).sclL.dp = 1 : .msr(i).sclH.dp = 1
                .msr(i).sclNo = 2 + i : .msr(i).linecnt = 5 + i
                .calc(i).filter = 3 + i : .calc(i).type = i : .calc(i).shift.sp = CShort(12 - i)
                .alm(i).flg = 1 - i : .alm(i).value.sp = CShort(1200 + i) : .alm(i).hys.sp = 10
                .alm(i).almdelay = 30 + i : .alm(i).interrup = i : .alm(i).almcyc = 100 + i : .alm(i).almontim = 50 + i
            Next
            .calc(0).shift.dp = 2 : .calc(1).shift.dp = 1
            ' Only inf(3) and inf(4) are set, so the other error entries must round-trip their
            ' default values too.
            .err.ondelay = 60 : .err.cout = 2 : .err.inf(3).dect = 1 : .err.inf(4).contout = 1
        End With
        gParamTbl.elseinf.cmn_do = 1 : gParamTbl.elseinf.phdi(1) = 1
        ' Snapshot of every pH field that the pages are expected to show, taken before the round
        ' trip.
        Dim before As String = PhText()
        frmChild.DispParamData()
        ' Replacing the whole structure and zeroing the two elseinf fields means GetParamData can
        ' only restore them from the controls.
        gParamTbl.phinf = New ParameterStructure.stPhSetup(0)
        gParamTbl.elseinf.cmn_do = 0 : gParamTbl.elseinf.phdi(1) = 0
        frmChild.GetParamData()
        Assert.Equal(before, PhText())
    End Sub

    ''' <summary>
    ''' Flattens the pH table and the two elseinf fields into one string, so a single Assert.Equal
    ''' compares the whole round trip. It includes fields the test never sets, such as hld.alm,
    ''' hld.out and grp.vtrd.
    ''' </summary>
    Private Function PhText() As String
        Dim sb As New StringBuilder
        With gParamTbl.phinf
            sb.AppendFormat("{0} {1} {2} {3} {4},{5} {6} {7} {8} {9} ", .rcd.typ, .rcd.dpt, .rcd.tmpinp, .rcd.tmpdsp, .rcd.cablerev.sp, .rcd.cablerev.dp, .cali.mode, .cali.inter, .cali.outlo.sp, .cali.outhi.sp)
            sb.AppendFormat("{0} {1} {2} {3} {4} {5} {6} {7}|", .hld.rec, .hld.alm, .hld.err, .hld.out, .grp.dname, .grp.vtrd, .grp.htrd, .grp.digi)
            For i As Integer = 0 To 1
                sb.AppendFormat("{0} {1} {2},{3} {4},{5} {6} {7} ", .dsp(i).dtag, .dsp(i).dcolor, .msr(i).sclL.sp, .msr(i).sclL.dp, .msr(i).sclH.sp, .msr(i).sclH.dp, .msr(i).sclNo, .msr(i).linecnt)
                sb.AppendFormat("{0} {1} {2},{3} ", .calc(i).filter, .calc(i).type, .calc(i).shift.sp, .calc(i).shift.dp)
                sb.AppendFormat("{0} {1} {2} {3} {4} {5} {6}|", .alm(i).flg, .alm(i).value.sp, .alm(i).hys.sp, .alm(i).almdelay, .alm(i).interrup, .alm(i).almcyc, .alm(i).almontim)
            Next
            sb.AppendFormat("{0} {1} ", .err.ondelay, .err.cout)
            For i As Integer = 0 To 5
                sb.AppendFormat("{0}{1} ", .err.inf(i).dect, .err.inf(i).contout)
            Next
        End With
        sb.AppendFormat("{0} {1} {2}", gParamTbl.elseinf.cmn_do, gParamTbl.elseinf.phdi(0), gParamTbl.elseinf.phdi(1))
        Return sb.ToString
    End Function

    ' Message timing (TimingTable): alarm timings take a CH and an alarm number, DI timings a DI number only.
    <Fact>
    Public Sub MessageTimingDecidesWhichNumbersAreEditable()
        ' One row for each timing 0 to 5, so every branch of the rule is checked.
        Dim tmg As Integer() = {0, 1, 2, 3, 4, 5}
        For i As Integer = 0 To tmg.Length - 1
            gParamTbl.elseinf.msg(i).timing = tmg(i)
        Next
        frmChild.DispParamData()
        With frmChild.dgvExMsg
            For i As Integer = 0 To tmg.Length - 1
                ' Column 2 (the number) is locked for timings 0 and 1. Column 3 (the alarm No.) is
                ' open only for timings 2 and 3. For example, timing 4 has column 2 open and
                ' column 3 locked.
                Assert.Equal(tmg(i) < 2, .Item(2, i).ReadOnly)
                Assert.Equal(tmg(i) < 2 Or tmg(i) > 3, .Item(3, i).ReadOnly)
                ' A locked alarm-number cell is painted gray and an open one white.
                Assert.Equal(If(.Item(3, i).ReadOnly, Color.Gray, Color.White), .Item(3, i).Style.BackColor)
            Next
            ' chosen in the grid's combo: committed and applied when the choice is made
            frmChild.TabSelect.SelectedTab = frmChild.TpMenu7
            .CurrentCell = .Item(1, 0)
            Assert.True(.BeginEdit(False))
            Dim cb As ComboBox = CType(.EditingControl, ComboBox)
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted. The protected
            ' OnSelectionChangeCommitted is therefore called by reflection, as a user's choice
            ' would.
            cb.SelectedIndex = 2
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cb, {EventArgs.Empty})
            .EndEdit()
            Assert.Equal(2, .Item(1, 0).Value)
            ' Row 0 went from timing 0 to 2, so its alarm-number cell is now editable.
            Assert.False(.Item(3, 0).ReadOnly)
        End With
    End Sub

    ' Program display condition (item_cond): none, alarm (CH list and alarm No.), DI (DI list only).
    <Fact>
    Public Sub ProgramConditionChoosesTheNumberList()
        With frmChild
            .ComboProgCond.SelectedIndex = 1
            ' With the alarm condition, the number list holds CH_NML_MAX + 1 entries and the
            ' alarm-number combo is enabled too.
            Assert.Equal(CH_NML_MAX + 1, .ComboProgNo.Items.Count)
            Assert.True(.ComboProgNo.Enabled And .ComboProgAlm.Enabled)
            .ComboProgNo.SelectedIndex = 20
            .ComboProgCond.SelectedIndex = 2
            Assert.Equal(DI_CNT, .ComboProgNo.Items.Count)
            ' Channel 20 was chosen under the alarm condition. After the switch to DI, the
            ' selection is expected on the last DI entry.
            Assert.Equal(DI_CNT - 1, .ComboProgNo.SelectedIndex)
            Assert.True(.ComboProgNo.Enabled And Not .ComboProgAlm.Enabled)
            .ComboProgCond.SelectedIndex = 0
            Assert.False(.ComboProgNo.Enabled Or .ComboProgAlm.Enabled)
        End With
    End Sub

    ' Modbus mode RTU shows the master/slave choice; the choice sets gMSflg and shows its settings.
    <Fact>
    Public Sub ModbusModeAndMasterSlaveShowTheirPanels()
        With frmChild
            .TabSelect.SelectedTab = .TpMenu9
            ' Mode index 1 shows the RTU panel and the master/slave choice. Index 0 hides them
            ' again at the end of the test.
            .ComboMbMode.SelectedIndex = 1
            .ComboMbMS.SelectedIndex = eMachineType.MASTER
            ' Lets queued UI events run before the panels and gMSflg are checked.
            Application.DoEvents()
            Assert.Equal(eMachineType.MASTER, CType(gMSflg, eMachineType))
            Assert.True(.PnlMbRTU.Visible And .PnlMbMaster.Visible And .GrpModMst.Visible)
            Assert.False(.GrpAiSys.Visible)
            Assert.True(.TabSelect.TabPages.Contains(.TabPage12))
            ' Master and the RAICHU choice swap tab pages: master adds TabPage12 and removes
            ' TpMenu3, and RAICHU does the reverse.
            Assert.False(.TabSelect.TabPages.Contains(.TpMenu3))

            .ComboMbMS.SelectedIndex = eMachineType.RAICHU
            Assert.True(.GrpAiSys.Visible And Not .GrpModMst.Visible)
            Assert.True(.TabSelect.TabPages.Contains(.TpMenu3))
            Assert.False(.TabSelect.TabPages.Contains(.TabPage12))

            .ComboMbMode.SelectedIndex = 0
            Assert.False(.PnlMbRTU.Visible Or .GrpAiSys.Visible Or .Combo485Spd.Enabled)
            Assert.False(.TabSelect.TabPages.Contains(.TpMenu3))
        End With
    End Sub

    ' A fast record cycle leaves only the short file cycles; the chosen one stays valid.
    <Fact>
    Public Sub RecordCycleLimitsTheFileCycle()
        With frmChild
            .ComboRcdMainCyc.SelectedIndex = PRM_REC_CYC.CYC_17_60min
            ' A one-year file cycle is valid with the 60-minute record cycle. Switching to the 1 s
            ' cycle afterwards must shrink the list.
            .ComboRcdMainFile.SelectedIndex = PRM_FILE_CYC.CYC_04_1year
            .ComboRcdMainCyc.SelectedIndex = PRM_REC_CYC.CYC_01_1s
            Assert.Equal(PRM_FILE_CYC.CYC_01_1day + 1, .ComboRcdMainFile.Items.Count)
            ' The one-year choice is no longer in the list and is expected to fall back to one
            ' day, the last entry left.
            Assert.Equal(PRM_FILE_CYC.CYC_01_1day, CType(.ComboRcdMainFile.SelectedIndex, PRM_FILE_CYC))
            .ComboRcdSubTmg.SelectedIndex = 2
            ' Sub-record timing 2 enables the DI number and timing 1 disables it.
            Assert.True(.UpdRcdSubDI.Enabled)
            .ComboRcdSubTmg.SelectedIndex = 1
            Assert.False(.UpdRcdSubDI.Enabled)
        End With
    End Sub

    ' Remote AI device and Modbus master data type gate their dependent cells.
    <Fact>
    Public Sub DeviceAndDataTypeGateTheirCells()
        ' Row 0 gets device type 0 and row 1 gets type 1. The same pairing is used for the Modbus
        ' data types 4 and 2, so each grid has one locked row and one open row.
        gSystemTbl.rai(0).typ = 0 : gSystemTbl.rai(1).typ = 1
        gSystemTbl.modmst(0).rtyp = 4 : gSystemTbl.modmst(1).rtyp = 2
        frmChild.DispParamData()
        With frmChild
            Assert.True(.dgvExAiSys(3, 0).ReadOnly)
            Assert.False(.dgvExAiSys(3, 1).ReadOnly)
            Assert.True(.dgvExModMst(4, 0).ReadOnly)
            Assert.False(.dgvExModMst(4, 1).ReadOnly)
        End With
    End Sub

    ' Group page: a click toggles one channel, the group action sets or clears them all.
    <Fact>
    Public Sub GroupChannelsToggleAndGroupActionRuns()
        Dim click As MethodInfo = Handler("dgvExGrp_CellClick")
        With frmChild
            gEditFlg = False
            ' The channel state is 0 or 1 in Tag, so a click must flip it to 1 - was and show the
            ' matching OnOffTable text.
            Dim was As Integer = CInt(.dgvExGrp(7, 2).Tag)
            click.Invoke(frmChild, {.dgvExGrp, New DataGridViewCellEventArgs(7, 2)})
            Assert.Equal(1 - was, .dgvExGrp(7, 2).Tag)
            Assert.Equal(OnOffTable.Rows(1 - was)(0), .dgvExGrp(7, 2).Value)
            ' A click is an edit, unlike displaying a file.
            Assert.True(gEditFlg)

            .TabSelect.SelectedTab = .TpMenu5
            ' Group number index 2 is grid row 2. Action 0 sets every channel column from 7
            ' onward, and action 1 clears them.
            .ComboGrpNo.SelectedIndex = 2
            .ComboGrpAct.SelectedIndex = 0
            .BtnGrpExe.PerformClick()
            For c As Integer = 7 To .dgvExGrp.ColumnCount - 1
                Assert.Equal(1, .dgvExGrp(c, 2).Tag)
            Next
            .ComboGrpAct.SelectedIndex = 1
            .BtnGrpExe.PerformClick()
            .GetParamData()
            ' After the clear, reading the screen back must leave every channel of group 3 (index
            ' 2) at 0.
            Assert.True(gParamTbl.dspinf(2).ch.All(Function(v) v = 0))
        End With
    End Sub

    ' Copy a row and paste it on another: values, hidden Tags and editability follow.
    <Fact>
    Public Sub CopiedRowPastesOnAnotherRow()
        gParamTbl.elseinf.msg(0).txt = "Hi" : gParamTbl.elseinf.msg(0).timing = 4 : gParamTbl.elseinf.msg(0).no = 6
        gSystemTbl.ftp(0).user = "OPS" : gSystemTbl.ftp(0).pass = "PW7" : gSystemTbl.ftp(0).level = 1
        gSystemTbl.modmst(0).sno = 9 : gSystemTbl.modmst(0).rtyp = 4
        ' The group grid copies row 1, since channel 31 is switched on only in group 2.
        gParamTbl.dspinf(1).ch(30) = 1
        frmChild.DispParamData()
        Dim grids As ClsDgvEx() = {frmChild.dgvExMsg, frmChild.dgvExFtp, frmChild.dgvExModMst, frmChild.dgvExGrp}
        For g As Integer = 0 To grids.Length - 1
            ' Each grid copies its source row onto row 3. The paste starts at column 1 but must
            ' fill the whole row.
            Dim dgv As ClsDgvEx = grids(g), src As Integer = If(g = 3, 1, 0)
            dgv.CurrentCell = dgv(0, src)
            frmChild.CopyToClipborad(dgv)
            dgv.CurrentCell = dgv(1, 3)
            frmChild.PasteFromClipborad(dgv)
            For c As Integer = 0 To dgv.ColumnCount - 1
                ' FormattedValue compares what is shown, so a masked password only checks the
                ' mask. The checks after the loop confirm the hidden Tags and the locks carried
                ' over.
                Assert.Equal(dgv(c, src).FormattedValue, dgv(c, 3).FormattedValue)
                Assert.Equal(dgv(c, src).ReadOnly, dgv(c, 3).ReadOnly)
            Next
        Next
        frmChild.GetParamData()
        ' Reading the screen back proves the pasted Tags (password, message number, data type and
        ' channel state) reached the tables.
        Assert.Equal("PW7", gSystemTbl.ftp(3).pass)
        Assert.Equal(6, gParamTbl.elseinf.msg(3).no)
        Assert.Equal(4, gSystemTbl.modmst(3).rtyp)
        Assert.Equal(1, gParamTbl.dspinf(3).ch(30))
    End Sub

End Class
