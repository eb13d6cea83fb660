' Copies what the user entered in this form's grids, combo boxes, up-down controls and text boxes
' into the global tables gParamTbl, gSystemTbl and gFormulaTbl. DispParamChCalQ is the one method
' that goes the other way and writes formula text into a grid. Numeric settings are stored as a
' pair: sp holds the number produced by ShiftDecPt from the entered text, narrowed to Short, and
' dp holds the decimal-place count that goes with it. Combo settings are stored by SelectedIndex,
' which is -1 when nothing is selected. GetParamCh writes channel entries below OFFSET_CAL, or a
' block of six for the RAI grid. GetParamChCal writes the entries from OFFSET_CAL up and reuses
' each entry's stored rcd.typ.
Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

    Private Sub GetParamCh(ByVal dgv As ClsDgvEx, Optional ByVal rid As Integer = 0)
        Dim i, j, frow, frowofs, scalling_dpt As Integer

        ' The six-row RAI grid writes block rid of six entries, so rid = 2 fills chinf(OFFSET_RAI
        ' + 12) to chinf(OFFSET_RAI + 17). Any other grid writes OFFSET_CAL rows starting at
        ' chinf(0).
        If dgv.Name = "dgvExAiCh" Then
            frow = 6
            frowofs = OFFSET_RAI + (rid * 6)
        Else
            frow = OFFSET_CAL
            frowofs = 0
        End If

        dgv.SuspendLayout()
        For j = 0 To frow - 1
            scalling_dpt = CInt(dgv(9, j).Value)
            With gParamTbl.chinf(j + frowofs)
                .rcd.typ = CInt(dgv(0, j).Tag)
                .rcd.bout = CInt(dgv(1, j).Value)
                .rcd.RJC = CInt(dgv(2, j).Value)
                ' The grid shows the reference channel one higher than the stored number, so a
                ' cell value of 3 is stored as 2.
                .rcd.RJCch = CInt(dgv(3, j).Value - 1)
                .scl.scalling = CInt(dgv(4, j).Value)
                With .scl.rngL
                    ' CShort throws OverflowException if the converted value falls outside -32768
                    ' to 32767, so every sp field is limited to that range.
                    .sp = CShort(ShiftDecPt(CStr(dgv(5, j).Value), 0))
                    ' The input range takes its decimal places from the row's input type (the Tag
                    ' of column 0), not from the scaling decimal-place column.
                    .dp = InpTypTbl(CInt(dgv(0, j).Tag)).dpt
                End With
                With .scl.rngH
                    .sp = CShort(ShiftDecPt(CStr(dgv(6, j).Value), 0))
                    .dp = InpTypTbl(CInt(dgv(0, j).Tag)).dpt
                End With

                With .scl.sclL
                    .sp = CShort(ShiftDecPt(CStr(dgv(7, j).Value), 0))
                    ' The scaling limits and .scl.dpt keep the decimal places from column 9, even
                    ' when scaling is off.
                    .dp = scalling_dpt
                End With
                With .scl.sclH
                    .sp = CShort(ShiftDecPt(CStr(dgv(8, j).Value), 0))
                    .dp = scalling_dpt
                End With
                .scl.dpt = scalling_dpt
                .scl.unit = CStr(dgv(10, j).Value)

                .dsp.tagname = CStr(dgv(11, j).Value)
                .dsp.dtag = CStr(dgv(OFFSET_CAL, j).Value)
                .dsp.dcolor = CInt(dgv(13, j).Tag)

                'CH共通設定（凡例書式）
                If .scl.scalling = 0 Then
                    scalling_dpt = InpTypTbl(CInt(dgv(0, j).Tag)).dpt
                End If

                .msr.gen = CInt(dgv(14, j).Value)
                With .msr.sclL
                    .sp = CShort(ShiftDecPt(CStr(dgv(15, j).Value), 0))
                    .dp = scalling_dpt
                End With
                With .msr.sclH
                    .sp = CShort(ShiftDecPt(CStr(dgv(16, j).Value), 0))
                    .dp = scalling_dpt
                End With

                .msr.sclNo = CInt(dgv(SBAR_HI, j).Value)
                .msr.linecnt = CInt(dgv(18, j).Value)

                'CH個別設定（自動校正書式）
                .cal.filter = CInt(dgv(19, j).Value)
                .cal.typ = CInt(dgv(20, j).Value)
                With .cal.offset
                    .sp = CShort(ShiftDecPt(CStr(dgv(ROW_HI, j).Value), 0))
                    .dp = scalling_dpt
                End With
                With .cal.gain
                    .sp = CShort(ShiftDecPt(CStr(dgv(22, j).Value), 0))
                    ' Gain always has two decimal places, whatever the scaling.
                    .dp = 2
                End With

                ' Each of the four alarm slots takes three adjacent columns: flag, DO number (from
                ' the cell Tag) and value. Slot i = 2 reads columns 29, 30 and 31.
                For i = 0 To 3
                    .alm1(i).flg = CInt(dgv(23 + (i * 3), j).Value)
                    .alm1(i).dono = CInt(dgv(24 + (i * 3), j).Tag)
                    With .alm1(i).value
                        .sp = CShort(ShiftDecPt(CStr(dgv(25 + (i * 3), j).Value), 0))
                        .dp = scalling_dpt
                    End With
                Next

                'CH個別設定（警報２）
                With .alm2.hys
                    .sp = CShort(ShiftDecPt(CStr(dgv(COL_HED_HI, j).Value), 0))
                    ' Hysteresis always has one decimal place.
                    .dp = 1
                End With
                .alm2.almdelay = CInt(dgv(36, j).Value)

            End With
        Next
        dgv.ResumeLayout()
    End Sub

    Private Sub GetParamChCal()
        Dim i, j, cmn_dpt As Integer
        Dim dp As Integer

        dgvExCal.SuspendLayout()
        ' Each grid row j goes to channel entry j + OFFSET_CAL, just above the entries filled by
        ' the non-RAI call of GetParamCh.
        For j = 0 To COL_HED_HI
            ' Column 0 holds this row's decimal places. Unlike GetParamCh, nothing replaces it, so
            ' it applies to the scale limits, the offset and the alarm values alike.
            dp = CInt(dgvExCal(0, j).Value)
            With gParamTbl.chinf(j + OFFSET_CAL)
                ' rcd.typ is not read from this grid. The input type already stored in the entry
                ' picks the InpTypTbl row, so that value must be set before this runs.
                cmn_dpt = .rcd.typ
                With .scl
                    .rngL.dp = InpTypTbl(cmn_dpt).dpt
                    .rngH.dp = InpTypTbl(cmn_dpt).dpt

                    .sclL.dp = dp
                    .sclH.dp = dp
                    .dpt = dp
                    .unit = CStr(dgvExCal(1, j).Value)
                End With

                .dsp.tagname = CStr(dgvExCal(2, j).Value)
                .dsp.dtag = CStr(dgvExCal(3, j).Value)
                .dsp.dcolor = CInt(dgvExCal(4, j).Tag)

                'CH共通設定（凡例書式）
                .msr.gen = CInt(dgvExCal(5, j).Value)
                With .msr.sclL
                    .sp = CShort(ShiftDecPt(CStr(dgvExCal(6, j).Value), 0))
                    .dp = dp
                End With
                With .msr.sclH
                    .sp = CShort(ShiftDecPt(CStr(dgvExCal(7, j).Value), 0))
                    .dp = dp
                End With
                .msr.sclNo = CInt(dgvExCal(8, j).Value)
                .msr.linecnt = CInt(dgvExCal(9, j).Value)

                'CH個別設定（自動校正書式）
                .cal.filter = CInt(dgvExCal(10, j).Value)
                .cal.typ = CInt(dgvExCal(11, j).Value)

                With .cal.offset
                    .sp = CShort(ShiftDecPt(CStr(dgvExCal(OFFSET_CAL, j).Value), 0))
                    .dp = dp
                End With

                With .cal.gain
                    .sp = CShort(ShiftDecPt(CStr(dgvExCal(13, j).Value), 0))
                    .dp = 2
                End With

                For i = 0 To 3
                    .alm1(i).flg = CInt(dgvExCal(14 + (i * 3), j).Value)
                    ' Same three-column layout per alarm slot as in GetParamCh, starting here at
                    ' column 14, so slot 3 reads columns 23, 24 and 25.
                    .alm1(i).dono = CInt(dgvExCal(15 + (i * 3), j).Tag)
                    With .alm1(i).value
                        .sp = CShort(ShiftDecPt(CStr(dgvExCal(16 + (i * 3), j).Value), 0))
                        .dp = dp
                    End With
                Next

                'CH個別設定（警報２）
                With .alm2.hys
                    .sp = CShort(ShiftDecPt(CStr(dgvExCal(26, j).Value), 0))
                    .dp = 1
                End With
                .alm2.almdelay = CInt(dgvExCal(27, j).Value)

            End With
        Next
        dgvExCal.ResumeLayout()

        ' The 100 constants bypass ShiftDecPt: column 0 must already hold the integer form, and
        ' column 1 its decimal places.
        For i = 0 To 99
            With gFormulaTbl.K(i)
                .sp = CShort(dgvExConst(0, i).Value)
                .dp = CInt(dgvExConst(1, i).Value)
            End With
        Next

    End Sub

    Private Sub DispParamChCalQ()
        Dim i As Integer
        Dim bufq As String
        dgvExQfrm.SuspendLayout()
        For i = 0 To 99
            With gFormulaTbl.Q(i)
                ' The Sprt operator shows as a one-operand form ("op exp1"). Every other operator
                ' shows as "exp1 op exp2".
                If .ope = OPE.Sprt Then
                    ' exp1 and exp2 go through CShort before FCodeToStr, so codes outside the
                    ' Short range throw OverflowException.
                    bufq = ConvOpe2(.ope) & " " & FCodeToStr(CShort(.exp1))
                Else
                    bufq = FCodeToStr(CShort(.exp1)) & " " & ConvOpe2(.ope) & " " & FCodeToStr(CShort(.exp2))
                End If
                dgvExQfrm(0, i).Value = bufq
            End With
        Next
        dgvExQfrm.ResumeLayout()
    End Sub

    Private Sub GetParamCal()
        Dim i As Integer
        Dim Work As String

        With gParamTbl.calinf.fcal
            ' Formatting with FMT_DP(1) first makes the text carry one decimal place, which is why
            ' dp is set to 1 for each of the three temperatures.
            Work = Format(UpdCalStd.Value, FMT_DP(1))
            .stdtemp.sp = CShort(CInt(ShiftDecPt(Work, 0)))
            .stdtemp.dp = 1
            Work = Format(UpdCalZval.Value, FMT_DP(1))
            .zval.sp = CShort(CInt(ShiftDecPt(Work, 0)))
            .zval.dp = 1
            Work = Format(UpdCalStart.Value, FMT_DP(1))
            .starttemp.sp = CShort(CInt(ShiftDecPt(Work, 0)))
            .starttemp.dp = 1
        End With

        With gParamTbl.calinf.addcal
            .t1 = Convert.ToInt32(UpdCalT1.Value)
            .t2 = Convert.ToInt32(UpdCalT2.Value)
        End With
        With gParamTbl.calinf
            ' The three slave addresses come from three fixed text boxes. The station numbers
            ' below are read for every slave element, so UpdCalSno must have at least
            ' .slave.Length entries.
            .slave(0).adrs = BuildIpAdrs(TextSlvA)
            .slave(1).adrs = BuildIpAdrs(TextSlvB)
            .slave(2).adrs = BuildIpAdrs(TextSlvC)
            For i = 0 To .slave.Length - 1
                .slave(i).sno = Convert.ToInt32(UpdCalSno(i).Value)
            Next
        End With
    End Sub


    Private Sub GetParamDisp()
        Dim i, j As Integer
        With gParamTbl
            ' Seven display groups, one grid row each. Channel assignments sit in columns 7 to 54,
            ' 48 per group, and are read from the cell Tag, not the shown text.
            For j = 0 To 6
                With .dspinf(j)
                    .grp = CInt(dgvExGrp(0, j).Value)
                    .dname = CStr(dgvExGrp(1, j).Value)
                    .tagflg = CInt(dgvExGrp(2, j).Value)
                    .vtrd = CInt(dgvExGrp(3, j).Value)
                    .htrd = CInt(dgvExGrp(4, j).Value)
                    .bar = CInt(dgvExGrp(5, j).Value)
                    .digi = CInt(dgvExGrp(6, j).Value)
                    For i = 0 To 47
                        .ch(i) = CInt(dgvExGrp(i + 7, j).Tag)
                    Next
                End With
            Next
            With .dspinf2
                .dsp = ComboAutoChg.SelectedIndex
                .cyc = ComboAutoCyc.SelectedIndex
            End With

        End With
    End Sub

    Private Sub GetParamRcd()
        Dim i As Integer

        With gParamTbl.rcdinf
            With .recmain
                ' The cycle combos store SelectedIndex + 1, so the first item is stored as 1 and
                ' an unselected combo as 0. The overwrite setting stores the index as is.
                .rcdcyc = ComboRcdMainCyc.SelectedIndex + 1
                .savecyc = ComboRcdMainFile.SelectedIndex + 1
                .ow = ComboRcdMainOW.SelectedIndex
            End With
            With .recsub
                .cyc = ComboRcdSubCyc.SelectedIndex + 1
                .prercd = ComboRcdSubPre.SelectedIndex
                .trg = ComboRcdSubTmg.SelectedIndex
                .dino = Convert.ToInt32(UpdRcdSubDI.Value)
            End With

            With .schedule
                .flg = ComboRcdScdFlg.SelectedIndex
                ' Only the time of day is kept, as six digits: 08:30:00 becomes "083000".
                .st = Format(DatePickSt.Value, "HHmmss")
                .ed = Format(DatePickEd.Value, "HHmmss")
                For i = 0 To .week.Length - 1
                    ' Each weekday is stored as 1 when its check box is ticked and 0 otherwise.
                    ' Index i matches CBoxWeek(i).
                    .week(i) = CInt(IIf(CBoxWeek(i).Checked, 1, 0))
                Next
            End With
        End With

    End Sub

    Private Sub GetParamElse()
        Dim i As Integer

        With gParamTbl.elseinf
            For i = 0 To 19
                .unit(i) = CStr(dgvExUnit(0, i).Value)
            Next

            For i = 0 To 19
                .msg(i).txt = CStr(dgvExMsg(0, i).Value)
                .msg(i).timing = CInt(dgvExMsg(1, i).Value)
                ' Message number and alarm number are shown one higher than stored: a cell value
                ' of 1 is stored as 0.
                .msg(i).no = CInt(dgvExMsg(2, i).Value - 1)
                .msg(i).almno = CInt(dgvExMsg(3, i).Value - 1)
            Next

            For i = 0 To .di.Length - 1
                .di(i) = ComboDi(i).SelectedIndex
            Next


            With .tim
                .dsp = ComboProgDisp.SelectedIndex
                .cond = ComboProgCond.SelectedIndex
                .no = ComboProgNo.SelectedIndex
                .alm = ComboProgAlm.SelectedIndex
            End With

            For i = 0 To 19
                ' The special DO assignments are read from the cell Tag of 20 rows.
                .spdo(i) = CInt(dgvExSpDO(0, i).Tag)
            Next

        End With

    End Sub


    Private Sub GetParamSystem()
        Dim i As Integer


        With gSystemTbl.ethernet1
            .ip = BuildIpAdrs(TextIP)
            .subnet = BuildIpAdrs(TextSnet)
            .gateway = BuildIpAdrs(TextGw)
            .dns = BuildIpAdrs(TextDns)
        End With

        With gSystemTbl.ethernet2
            .ka = ComboKa.SelectedIndex
            .kacyc = Convert.ToInt32(UpdKaCyc.Value)
        End With

        For i = 0 To 19
            With gSystemTbl.ftp(i)
                .user = CStr(dgvExFtp(0, i).Value)
                ' The password is taken from the cell Tag rather than its shown Value, converted
                ' to upper case. The Tag must hold an object, or ToString throws.
                .pass = dgvExFtp(1, i).Tag.ToString.ToUpper
                .level = CInt(dgvExFtp(2, i).Value)
            End With
        Next


        With gSystemTbl.sntp1
            .func = ComboSntpFunc.SelectedIndex
            .adrs = TextSntpAdrs.Text
            .cyc = Convert.ToInt32(UpdSntpCyc.Value)
        End With
        With gSystemTbl.sntp2
            .setboot = ComboSntpBoot.SelectedIndex
            .timezone = ComboSntpUTC.SelectedIndex
        End With
        gSystemTbl.sntp3.func = ComboSntpdFunc.SelectedIndex


        With gSystemTbl.lcd
            .offtime = Convert.ToInt32(UpdLcdOff.Value)
            .actbright = Convert.ToInt32(UpdLcdActive.Value)
            .sleepbright = Convert.ToInt32(UpdLcdSleep.Value)
            .almrecover = ComboLCD.SelectedIndex
        End With

        With gSystemTbl.other
            .movemode = ComboActMode.SelectedIndex
            .funckey = ComboFKey.SelectedIndex
            .filefmt = ComboFileFmt.SelectedIndex
        End With

        ' One jump-menu entry is read per array element, so dgvExJump needs at least
        ' .jumpmenu.Length rows.
        With gSystemTbl.other
            For i = 0 To .jumpmenu.Length - 1
                .jumpmenu(i) = CInt(dgvExJump(0, i).Tag)
            Next
        End With


    End Sub

    Private Sub GetParamRAI()
        Dim i As Integer

        With gSystemTbl.modbus
            .mode = ComboMbMode.SelectedIndex
            .sno = Convert.ToInt32(UpdMbSt.Value)
            .rcvtout = Convert.ToInt32(UpdMbTout.Value)
            ' How the selection is stored depends on raiflag: index 0 is stored as 1 when raiflag
            ' is 0, and as 0 otherwise.
            If raiflag = 0 Then
                .ms = ComboMbMS.SelectedIndex + 1
            Else
                .ms = ComboMbMS.SelectedIndex
            End If
            .sndtout = ComboMbTout.SelectedIndex
            .recnct = ComboMbConct.SelectedIndex
            .cycle = ComboMbCyc.SelectedIndex
        End With
        With gSystemTbl.rs485
            .speed = Combo485Spd.SelectedIndex
            .parity = Combo485Parity.SelectedIndex
            .stopbit = Combo485Stb.SelectedIndex
        End With
        ' Six rows of remote-input settings, one per gSystemTbl.rai element.
        For i = 0 To 5
            With gSystemTbl.rai(i)
                .sno = CInt(dgvExAiSys(0, i).Value)
                .cnct = CInt(dgvExAiSys(1, i).Value)
                .typ = CInt(dgvExAiSys(2, i).Value)
                .ch = CInt(dgvExAiSys(3, i).Value)
            End With
        Next
    End Sub


    Private Sub GetParamPH()
        Dim i As Integer
        Dim col As Integer

        With gParamTbl.phinf
            .rcd.typ = ComboElectrode.SelectedIndex
            .rcd.dpt = Convert.ToInt32(UpdPhDp.Value)
            .rcd.tmpinp = ComboTempInp.SelectedIndex
            .rcd.tmpdsp = ComboTempDsp.SelectedIndex

            .rcd.cablerev.sp = CShort(ShiftDecPt(UpdCableRev.Text, 0))
            ' The decimal places come from the control itself, so dp matches the digits shown in
            ' the text passed to ShiftDecPt.
            .rcd.cablerev.dp = UpdCableRev.DecimalPlaces

            'キャリブレーションモード
            .cali.mode = ComboCalibMode.SelectedIndex
            'キャリブレーション間隔
            .cali.inter = Convert.ToInt32(UpdCalibInter.Value)
            'キャリブレーション出力１
            .cali.outlo.sp = CShort(ShiftDecPt(UpdOutputLo.Text, 0))

            'キャリブレーション出力２
            .cali.outhi.sp = CShort(ShiftDecPt(UpdOutputHi.Text, 0))

            ' Electrode type 2 gives the calibration outputs one decimal place. Every other type,
            ' including an unselected combo (-1), gives none.
            If .rcd.typ <> 2 Then
                .cali.outlo.dp = 0
                .cali.outhi.dp = 0
            Else
                .cali.outlo.dp = 1
                .cali.outhi.dp = 1
            End If

            'ホールド
            .hld.rec = ComboHoldRecord.SelectedIndex
            .hld.alm = ComboHoldAlarm.SelectedIndex
            .hld.err = ComboHoldError.SelectedIndex
            .hld.out = ComboHoldCrrOut.SelectedIndex

            'グループ
            With .grp
                .dname = TextDispName.Text
                .vtrd = ComboVertica.SelectedIndex
                .htrd = ComboHorizon.SelectedIndex
                .digi = ComboDigital.SelectedIndex
            End With

            'ペンチ/チャネル個別設定（凡例書式）
            For i = 0 To 1
                .dsp(i).dtag = CStr(dgvExPhCh(0, i).Value)
                .dsp(i).dcolor = CInt(dgvExPhCh(1, i).Tag)

                'ペンチ/チャネル個別設定（測定書式）
                .msr(i).sclL.sp = CShort(ShiftDecPt(CStr(dgvExPhCh(2, i).Value), 0))
                .msr(i).sclH.sp = CShort(ShiftDecPt(CStr(dgvExPhCh(3, i).Value), 0))

                ' Channel 0 uses the decimal-place setting from UpdPhDp. Channel 1 always uses
                ' one.
                If i = 0 Then
                    .msr(i).sclL.dp = Convert.ToInt32(UpdPhDp.Value)
                    .msr(i).sclH.dp = Convert.ToInt32(UpdPhDp.Value)
                Else
                    .msr(i).sclL.dp = 1
                    .msr(i).sclH.dp = 1
                End If

                .msr(i).sclNo = CInt(dgvExPhCh(4, i).Value)
                .msr(i).linecnt = CInt(dgvExPhCh(5, i).Value)

                'ペンチ/チャネル個別設定（自動校正書式）
                .calc(i).filter = CInt(dgvExPhCh(6, i).Value)
                .calc(i).type = CInt(dgvExPhCh(7, i).Value)
                .calc(i).shift.sp = CShort(ShiftDecPt(CStr(dgvExPhCh(8, i).Value), 0))
                ' The channel-0 shift has two decimal places for electrode types 0 and 1 and three
                ' otherwise. Channel 1 always has one.
                If i = 0 Then
                    If .rcd.typ = 0 Or .rcd.typ = 1 Then
                        .calc(i).shift.dp = 2
                    Else
                        .calc(i).shift.dp = 3
                    End If
                Else
                    .calc(i).shift.dp = 1
                End If
            Next

            'ペンチ/チャネル個別設定（警報１）
            For i = 0 To 1
                .alm(i).flg = CInt(dgvExPhAlm(0, i).Value)
                .alm(i).value.sp = CShort(ShiftDecPt(CStr(dgvExPhAlm(1, i).Value), 0))
                .alm(i).hys.sp = CShort(ShiftDecPt(CStr(dgvExPhAlm(2, i).Value), 0))

                ' Both channels' alarm value and hysteresis follow the electrode type: two decimal
                ' places for types 0 and 1, three otherwise.
                If .rcd.typ = 0 Or .rcd.typ = 1 Then
                    .alm(i).value.dp = 2
                    .alm(i).hys.dp = 2
                Else
                    .alm(i).value.dp = 3
                    .alm(i).hys.dp = 3
                End If
                .alm(i).almdelay = CInt(dgvExPhAlm(3, i).Value)
                ' The interrupt, cycle and on-time settings for alarm i come from a separate grid,
                ' dgvExPhInt, row i.
                .alm(i).interrup = CInt(dgvExPhInt(0, i).Value)
                .alm(i).almcyc = CInt(dgvExPhInt(1, i).Value)
                .alm(i).almontim = CInt(dgvExPhInt(2, i).Value)
            Next

            'エラー
            col = 0
            ' All error settings sit in row 0, with col advancing one cell at a time. ondelay is
            ' column 0 and cout column 1. Each of the six detection/output pairs follows, so
            ' inf(5) reads columns 12 and 13.
            .err.ondelay = CInt(dgvExPhErr(col, 0).Value)
            col = col + 1
            .err.cout = CInt(dgvExPhErr(col, 0).Value)
            col = col + 1

            For i = 0 To 5
                .err.inf(i).dect = CInt(dgvExPhErr(col, 0).Value)
                col = col + 1
                .err.inf(i).contout = CInt(dgvExPhErr(col, 0).Value)
                col = col + 1
            Next

            'その他
            With gParamTbl.elseinf
                .cmn_do = ComboPhDO.SelectedIndex
                For i = 0 To 1
                    .phdi(i) = ComboPhDi(i).SelectedIndex
                Next
            End With
        End With
    End Sub


End Class
