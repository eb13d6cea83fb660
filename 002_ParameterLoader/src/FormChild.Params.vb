Option Strict Off
Option Explicit On

Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

#Region "パラメータ表示"
    '******************************************************************************
    '　機能：校正（GetParamCal の逆）
    '******************************************************************************
    Private Sub DispParamCal()
        ' Copies the saved settings in gParamTbl and gSystemTbl onto this form's controls and
        ' grids, writes the Modbus master grids back into gSystemTbl, and keeps cell editability,
        ' colours, option lists and tab pages in step with the choices made. Each Disp routine
        ' assigns selector combos before the controls they govern, because those assignments raise
        ' SelectedIndexChanged handlers that rebuild lists, write defaults or lock cells. The
        ' handlers share gMSflg, gEditFlg and phiniflg with the display routines, and phiniflg at
        ' 1 makes the pH handlers skip rescaling and range checks. Numeric settings are kept as an
        ' integer sp with a decimal count dp and are shown through ShiftDecPt.
        Dim i As Integer

        With gParamTbl.calinf.fcal
            ' ShiftDecPt turns the sp/dp pair into a decimal string, and CDec converts it for the
            ' NumericUpDown. A value outside the control's Minimum..Maximum throws
            ' ArgumentOutOfRangeException.
            UpdCalStd.Value = CDec(ShiftDecPt(CStr(.stdtemp.sp), .stdtemp.dp))
            UpdCalZval.Value = CDec(ShiftDecPt(CStr(.zval.sp), .zval.dp))
            UpdCalStart.Value = CDec(ShiftDecPt(CStr(.starttemp.sp), .starttemp.dp))
        End With
        With gParamTbl.calinf.addcal
            UpdCalT1.Value = .t1
            UpdCalT2.Value = .t2
        End With
        With gParamTbl.calinf
            ' Only the first three slaves get address boxes, so .slave needs at least three
            ' entries. The serial-number loop below runs over every slave, so UpdCalSno needs as
            ' many entries as .slave.
            DispIpAdrs(TextSlvA, .slave(0).adrs)
            DispIpAdrs(TextSlvB, .slave(1).adrs)
            DispIpAdrs(TextSlvC, .slave(2).adrs)
            For i = 0 To .slave.Length - 1
                UpdCalSno(i).Value = .slave(i).sno
            Next
        End With
    End Sub

    '******************************************************************************
    '　機能：表示グループ（GetParamDisp の逆）
    '******************************************************************************
    Private Sub DispParamDisp()
        Dim i, j As Integer

        ' Rows 0 to 6 are the seven groups. Columns 0 to 6 hold the group settings, and columns 7
        ' to 54 hold the 48 channel cells.
        For j = 0 To 6
            With gParamTbl.dspinf(j)
                dgvExGrp(0, j).Value = .grp
                dgvExGrp(1, j).Value = .dname
                dgvExGrp(2, j).Value = .tagflg
                dgvExGrp(3, j).Value = .vtrd
                dgvExGrp(4, j).Value = .htrd
                dgvExGrp(5, j).Value = .bar
                dgvExGrp(6, j).Value = .digi
                For i = 0 To 47
                    ' The Tag keeps the raw on/off value that BtnGrpExe_Click also writes. The
                    ' Value shows the text from the OnOffTable row with that index, so .ch(i) must
                    ' be a valid row number there.
                    dgvExGrp(i + 7, j).Tag = .ch(i)
                    dgvExGrp(i + 7, j).Value = OnOffTable.Rows(.ch(i))(0)
                    ChangeActDispCH(.ch(i), i + 7, j)
                Next
            End With
        Next
        ' グループ１とSUBは常に使用（貼り付けと同じ）
        SetCellAct(dgvExGrp(ClsDgvEx.COL_GRP_USE, 0), False)
        ' This runs after the loop, so a reload never leaves the use cell of row 0 or row 6
        ' editable. SetCellAct with False makes a cell read-only and grey.
        SetCellAct(dgvExGrp(ClsDgvEx.COL_GRP_USE, 6), False)

        With gParamTbl.dspinf2
            ' Stored values are used directly as list indices. A value beyond the item count makes
            ' the ComboBox throw ArgumentOutOfRangeException.
            ComboAutoChg.SelectedIndex = .dsp
            ComboAutoCyc.SelectedIndex = .cyc
        End With
    End Sub

    '******************************************************************************
    '　機能：記録設定（GetParamRcd の逆）
    '******************************************************************************
    Private Sub DispParamRcd()
        Dim i As Integer
        ' Starts True and turns False as soon as one weekday is 0. An empty week array leaves it
        ' True.
        Dim allday As Boolean = True

        With gParamTbl.rcdinf
            With .recmain
                ' 記録周期を先に設定（ファイル周期の選択肢が決まる）
                ComboRcdMainCyc.SelectedIndex = .rcdcyc - 1
                ' Stored cycles count from 1, so 1 is subtracted. The assignment above rebuilds
                ' this list through ComboRcdMainCyc_SelectedIndexChanged, and Math.Min clamps to
                ' the last remaining entry. For example, if only two file cycles are offered and
                ' savecyc is 4, index 1 is chosen. The rebuild happens only when the record-cycle
                ' index actually changes.
                ComboRcdMainFile.SelectedIndex = Math.Min(.savecyc - 1, ComboRcdMainFile.Items.Count - 1)
                ComboRcdMainOW.SelectedIndex = .ow
            End With
            With .recsub
                ComboRcdSubCyc.SelectedIndex = .cyc - 1
                ComboRcdSubPre.SelectedIndex = .prercd
                ComboRcdSubTmg.SelectedIndex = .trg
                UpdRcdSubDI.Value = .dino
            End With
            With .schedule
                ComboRcdScdFlg.SelectedIndex = .flg
                ' st and ed must be six-digit HHmmss strings, or ParseExact throws
                ' FormatException. Only the time of day is kept, and it is attached to today's
                ' date for the picker.
                DatePickSt.Value = Date.Today.Add(Date.ParseExact(.st, "HHmmss", Nothing).TimeOfDay)
                DatePickEd.Value = Date.Today.Add(Date.ParseExact(.ed, "HHmmss", Nothing).TimeOfDay)
                For i = 0 To .week.Length - 1
                    If .week(i) = 0 Then allday = False
                Next
                ' 毎日を先に設定（変更時に全曜日を設定するため）
                CboxEveryday.Checked = allday
                ' A change to CboxEveryday also sets gEditFlg through its handler, so loading a
                ' schedule can mark the form as edited. These per-day assignments then overwrite
                ' what that handler set.
                For i = 0 To .week.Length - 1
                    CBoxWeek(i).Checked = (.week(i) <> 0)
                Next
            End With
        End With
    End Sub

    '******************************************************************************
    '　機能：その他設定（GetParamElse の逆）
    '******************************************************************************
    Private Sub DispParamElse()
        Dim i As Integer

        With gParamTbl.elseinf
            ' The unit and message grids must each have 20 rows.
            For i = 0 To 19
                dgvExUnit(0, i).Value = .unit(i)
            Next

            For i = 0 To 19
                dgvExMsg(0, i).Value = .msg(i).txt
                dgvExMsg(1, i).Value = .msg(i).timing
                ' 番号は1から表示
                dgvExMsg(2, i).Value = .msg(i).no + 1
                dgvExMsg(3, i).Value = .msg(i).almno + 1
                ' This runs after the numbers are written, because for DI timings it may clamp
                ' column 2 to PH_DI_CNT.
                ChangeActMsg(.msg(i).timing, i)
            Next

            For i = 0 To .di.Length - 1
                ' ComboDi needs at least as many entries as .di.
                ComboDi(i).SelectedIndex = .di(i)
            Next

            With .tim
                ComboProgDisp.SelectedIndex = .dsp
                ' 条件を先に設定（番号の選択肢が決まる）
                ComboProgCond.SelectedIndex = .cond
                ComboProgNo.SelectedIndex = .no
                ComboProgAlm.SelectedIndex = .alm
            End With

            For i = 0 To 19
                SetDoCell(dgvExSpDO(0, i), .spdo(i))
            Next
        End With
    End Sub

    '******************************************************************************
    '　機能：システム設定（GetParamSystem の逆）
    '******************************************************************************
    Private Sub DispParamSystem()
        Dim i As Integer

        With gSystemTbl.ethernet1
            ' Each address goes through DispIpAdrs, so a malformed stored address shows as four
            ' empty boxes, not an error.
            DispIpAdrs(TextIP, .ip)
            DispIpAdrs(TextSnet, .subnet)
            DispIpAdrs(TextGw, .gateway)
            DispIpAdrs(TextDns, .dns)
        End With
        With gSystemTbl.ethernet2
            ComboKa.SelectedIndex = .ka
            UpdKaCyc.Value = .kacyc
        End With

        For i = 0 To 19
            With gSystemTbl.ftp(i)
                dgvExFtp(0, i).Value = .user
                ' パスワードは伏字で表示し、値はTagに持つ
                dgvExFtp(1, i).Tag = .pass
                ' Len of Nothing is 0, so a missing password shows as an empty cell. The mask has
                ' the same length as the real password.
                dgvExFtp(1, i).Value = New String("*"c, Len(.pass))
                dgvExFtp(2, i).Value = .level
            End With
        Next

        With gSystemTbl.sntp1
            ComboSntpFunc.SelectedIndex = .func
            TextSntpAdrs.Text = .adrs
            UpdSntpCyc.Value = .cyc
        End With
        With gSystemTbl.sntp2
            ComboSntpBoot.SelectedIndex = .setboot
            ComboSntpUTC.SelectedIndex = .timezone
        End With
        ComboSntpdFunc.SelectedIndex = gSystemTbl.sntp3.func

        With gSystemTbl.lcd
            UpdLcdOff.Value = .offtime
            UpdLcdActive.Value = .actbright
            UpdLcdSleep.Value = .sleepbright
            ComboLCD.SelectedIndex = .almrecover
        End With

        With gSystemTbl.other
            ComboActMode.SelectedIndex = .movemode
            ComboFKey.SelectedIndex = .funckey
            ComboFileFmt.SelectedIndex = .filefmt
            For i = 0 To .jumpmenu.Length - 1
                ' dgvExJump needs at least as many rows as jumpmenu has entries.
                SetJumpCell(dgvExJump(0, i), .jumpmenu(i))
            Next
        End With
    End Sub

    '******************************************************************************
    '　機能：Modbus/RS485/リモートAI/Modbusマスタ（GetParamRAI, GetParamModMst の逆）
    '******************************************************************************
    Private Sub DispParamRAI()
        Dim i As Integer

        With gSystemTbl.modbus
            ' 機種を先に決める（モード変更時のパネル表示に使う）
            gMSflg = .ms
            ' With raiflag 0 the combo lacks the first type, so the stored type is shifted down by
            ' one. For example, .ms 2 selects index 1, and the handler adds 1 back to get the same
            ' gMSflg.
            If raiflag = 0 Then
                ComboMbMS.SelectedIndex = .ms - 1
            Else
                ComboMbMS.SelectedIndex = .ms
            End If
            ' ComboMbMS_SelectedIndexChanged reads ComboMbMode, so when it ran above it used the
            ' old mode. If this index changes, its handler calls ComboMbMS_SelectedIndexChanged
            ' again with the new mode. If it does not change, the old mode was already correct.
            ' Either way the panels end up matching.
            ComboMbMode.SelectedIndex = .mode
            UpdMbSt.Value = .sno
            UpdMbTout.Value = .rcvtout
            ComboMbTout.SelectedIndex = .sndtout
            ComboMbConct.SelectedIndex = .recnct
            ComboMbCyc.SelectedIndex = .cycle
        End With
        With gSystemTbl.rs485
            Combo485Spd.SelectedIndex = .speed
            Combo485Parity.SelectedIndex = .parity
            Combo485Stb.SelectedIndex = .stopbit
        End With
        ' Six remote AI rows are fixed. ChangeActAiSys locks the CH cell of each row whose type is
        ' 0.
        For i = 0 To 5
            With gSystemTbl.rai(i)
                dgvExAiSys(0, i).Value = .sno
                dgvExAiSys(1, i).Value = .cnct
                dgvExAiSys(2, i).Value = .typ
                dgvExAiSys(3, i).Value = .ch
                ChangeActAiSys(.typ, i)
            End With
        Next

        For i = 0 To gSystemTbl.modmst.Length - 1
            With gSystemTbl.modmst(i)
                dgvExModMst(0, i).Value = .sno
                dgvExModMst(1, i).Value = .radr
                dgvExModMst(2, i).Value = .rkind
                dgvExModMst(3, i).Value = .rtyp
                dgvExModMst(4, i).Value = .dpt
                dgvExModMst(5, i).Value = .rnum
                ' This runs after the row is filled, so the decimal-point cell of a type-4 row is
                ' greyed out even though a value has been written to it.
                ChangeDataType(.rtyp, i)
            End With
        Next
        For i = 0 To gSystemTbl.modmst1.Length - 1
            With gSystemTbl.modmst1(i)
                dgvExMMWInf(0, i).Value = .sno
                dgvExMMWInf(1, i).Value = .adr
                dgvExMMWInf(2, i).Value = .styp
                dgvExMMWInf(3, i).Value = .sch
                dgvExMMWInf(4, i).Value = .scon
                dgvExMMWInf(5, i).Value = .len
                ChangeActMMWI(.styp, i)
            End With
        Next
        For i = 0 To gSystemTbl.modmst2.Length - 1
            With gSystemTbl.modmst2(i)
                dgvExMMRwrt(0, i).Value = .wrt
                dgvExMMRwrt(1, i).Value = .wid
            End With
        Next
        For i = 0 To gSystemTbl.modmst3.Length - 1
            With gSystemTbl.modmst3(i)
                dgvExMMGWrt(0, i).Value = .wrt
                dgvExMMGWrt(1, i).Value = .bnam
                dgvExMMGWrt(2, i).Value = .wid
            End With
        Next
        For i = 0 To gSystemTbl.modmst4.Length - 1
            With gSystemTbl.modmst4(i)
                dgvExMMEWrt(0, i).Value = .tmg
                ' dchno is stored as text, so it is converted to an integer for the grid.
                ' GetParamModMst reverses this with CStr(CInt(...)).
                dgvExMMEWrt(1, i).Value = CInt(.dchno)
                dgvExMMEWrt(2, i).Value = .ano
                dgvExMMEWrt(3, i).Value = .wid
                ChangeActMMEW(.tmg, i)
            End With
        Next
    End Sub

    '******************************************************************************
    '　機能：pH設定（GetParamPH の逆）
    '******************************************************************************
    Private Sub DispParamPH()
        Dim i, col As Integer

        With gParamTbl.phinf
            ' 検出器を先に設定（既定値を書き込むので、その後で値を表示する）
            ComboElectrode.SelectedIndex = .rcd.typ
            ' 小数点桁数の変更で目盛値を換算させない
            phiniflg = 1
            ' The electrode handler fired above resets phiniflg to 0 on exit, so it is set to 1
            ' again just before this line. While it is 1, this decimal-count change does not
            ' rescale the stored scale values, and the output bounds below skip CheckUpdOutput's
            ' span check.
            UpdPhDp.Value = .rcd.dpt
            ' Its handler selects a display index of 2 or 0, and the next line then overwrites it
            ' with the stored value.
            ComboTempInp.SelectedIndex = .rcd.tmpinp
            ComboTempDsp.SelectedIndex = .rcd.tmpdsp
            UpdCableRev.Value = CDec(ShiftDecPt(CStr(.rcd.cablerev.sp), .rcd.cablerev.dp))

            ComboCalibMode.SelectedIndex = .cali.mode
            UpdCalibInter.Value = .cali.inter
            ' These bounds must fall inside the Minimum..Maximum that the electrode handler just
            ' set, or the NumericUpDown throws.
            UpdOutputLo.Value = CDec(ShiftDecPt(CStr(.cali.outlo.sp), .cali.outlo.dp))
            UpdOutputHi.Value = CDec(ShiftDecPt(CStr(.cali.outhi.sp), .cali.outhi.dp))

            ComboHoldRecord.SelectedIndex = .hld.rec
            ComboHoldAlarm.SelectedIndex = .hld.alm
            ComboHoldError.SelectedIndex = .hld.err
            ComboHoldCrrOut.SelectedIndex = .hld.out

            TextDispName.Text = .grp.dname
            ComboVertica.SelectedIndex = .grp.vtrd
            ComboHorizon.SelectedIndex = .grp.htrd
            ComboDigital.SelectedIndex = .grp.digi

            For i = 0 To 1
                dgvExPhCh(0, i).Value = .dsp(i).dtag
                SetColorCell(dgvExPhCh(ClsDgvEx.COL_PHCH_NO, i), .dsp(i).dcolor)
                ' Grid scale cells receive the ShiftDecPt string itself, while the NumericUpDowns
                ' above receive a Decimal.
                dgvExPhCh(2, i).Value = ShiftDecPt(CStr(.msr(i).sclL.sp), .msr(i).sclL.dp)
                dgvExPhCh(3, i).Value = ShiftDecPt(CStr(.msr(i).sclH.sp), .msr(i).sclH.dp)
                dgvExPhCh(4, i).Value = .msr(i).sclNo
                dgvExPhCh(5, i).Value = .msr(i).linecnt
                dgvExPhCh(6, i).Value = .calc(i).filter
                dgvExPhCh(7, i).Value = .calc(i).type
                dgvExPhCh(8, i).Value = ShiftDecPt(CStr(.calc(i).shift.sp), .calc(i).shift.dp)
            Next

            For i = 0 To 1
                dgvExPhAlm(0, i).Value = .alm(i).flg
                dgvExPhAlm(1, i).Value = ShiftDecPt(CStr(.alm(i).value.sp), .alm(i).value.dp)
                dgvExPhAlm(2, i).Value = ShiftDecPt(CStr(.alm(i).hys.sp), .alm(i).hys.dp)
                dgvExPhAlm(3, i).Value = .alm(i).almdelay
                dgvExPhInt(0, i).Value = .alm(i).interrup
                dgvExPhInt(1, i).Value = .alm(i).almcyc
                dgvExPhInt(2, i).Value = .alm(i).almontim
            Next

            ' col walks row 0 of the error grid. The first two settings go to columns 0 and 1,
            ' then six pairs of dect and contout fill columns 2 to 13. These are the columns that
            ' the electrode handler locks and unlocks.
            col = 0
            dgvExPhErr(col, 0).Value = .err.ondelay
            col += 1
            dgvExPhErr(col, 0).Value = .err.cout
            col += 1
            For i = 0 To 5
                dgvExPhErr(col, 0).Value = .err.inf(i).dect
                col += 1
                dgvExPhErr(col, 0).Value = .err.inf(i).contout
                col += 1
            Next
            ' This is reached only if nothing above throws. After an exception phiniflg stays 1,
            ' so rescaling and output-span checks stay off.
            phiniflg = 0
        End With

        With gParamTbl.elseinf
            ComboPhDO.SelectedIndex = .cmn_do
            For i = 0 To 1
                ComboPhDi(i).SelectedIndex = .phdi(i)
            Next
        End With
    End Sub

    '******************************************************************************
    '　機能：一覧表示（GetParamPDisp の逆）
    '******************************************************************************
    Private Sub DispParamPDisp()
        Dim i As Integer
        With gParamTbl.pdspinf
            ComboProDisp.SelectedIndex = .flg
            For i = 0 To .inf.Length - 1
                dgvExPDsp(0, i).Value = .inf(i).title
                dgvExPDsp(1, i).Value = .inf(i).disp
            Next
        End With
    End Sub

    ''' <summary>
    ''' IPアドレスを４つのテキストボックスに分けて表示（BuildIpAdrs の逆）
    ''' </summary>
    Private Sub DispIpAdrs(ByVal tbox() As TextBox, ByVal adrs As String)
        Dim i As Integer
        Dim s() As String = Split(adrs, ".")
        ' A stored address fills the boxes only when it splits into exactly as many dot-separated
        ' parts as there are boxes. Any other count clears every box, so partial addresses are
        ' never shown.
        For i = 0 To tbox.Length - 1
            If s.Length = tbox.Length Then
                tbox(i).Text = s(i)
            Else
                tbox(i).Text = ""
            End If
        Next
    End Sub
#End Region

#Region "パラメータ取得"
    '******************************************************************************
    '　機能：画面の全設定をパラメータテーブルに取り込む（保存前に呼ばれる）
    '******************************************************************************
    Public Sub GetParamData()
        ' Each page's collector runs in turn and writes its own part of the tables. Nothing here
        ' catches errors, so an exception in one collector leaves the later pages unread.
        GetParamCh(dgvExCh)
        GetParamChCal()
        GetParamCh(dgvExAiCh, SelRID)
        GetParamCal()
        GetParamDisp()
        GetParamRcd()
        GetParamElse()
        GetParamSystem()
        GetParamRAI()
        GetParamModMst()
        GetParamPH()
        GetParamPDisp()
    End Sub

    '******************************************************************************
    '　機能：Modbusマスタ設定（WriteSystemToCSV の SYSTMM*, SYSTWI*, SYSTWC*, SYSTWD*, SYSTWE*）
    '　　　　表の番号（sch, scon, dchno, ano）は1から。ファイルへは-1して書かれる。
    '******************************************************************************
    Private Sub GetParamModMst()
        Dim i As Integer

        For i = 0 To gSystemTbl.modmst.Length - 1
            With gSystemTbl.modmst(i)
                ' Under Option Strict Off, CInt of an empty cell gives 0 and a non-numeric string
                ' throws InvalidCastException. This applies to every cell read in this routine.
                .sno = CInt(dgvExModMst(0, i).Value)
                .radr = CInt(dgvExModMst(1, i).Value)
                .rkind = CInt(dgvExModMst(2, i).Value)
                .rtyp = CInt(dgvExModMst(3, i).Value)
                .dpt = CInt(dgvExModMst(4, i).Value)
                .rnum = CInt(dgvExModMst(5, i).Value)
            End With
        Next
        For i = 0 To gSystemTbl.modmst1.Length - 1
            With gSystemTbl.modmst1(i)
                .sno = CInt(dgvExMMWInf(0, i).Value)
                .adr = CInt(dgvExMMWInf(1, i).Value)
                .styp = CInt(dgvExMMWInf(2, i).Value)
                .sch = CInt(dgvExMMWInf(3, i).Value)
                .scon = CInt(dgvExMMWInf(4, i).Value)
                .len = CInt(dgvExMMWInf(5, i).Value)
            End With
        Next
        For i = 0 To gSystemTbl.modmst2.Length - 1
            With gSystemTbl.modmst2(i)
                .wrt = CInt(dgvExMMRwrt(0, i).Value)
                .wid = CInt(dgvExMMRwrt(1, i).Value)
            End With
        Next
        For i = 0 To gSystemTbl.modmst3.Length - 1
            With gSystemTbl.modmst3(i)
                .wrt = CInt(dgvExMMGWrt(0, i).Value)
                .bnam = CStr(dgvExMMGWrt(1, i).Value)
                .wid = CInt(dgvExMMGWrt(2, i).Value)
            End With
        Next
        For i = 0 To gSystemTbl.modmst4.Length - 1
            With gSystemTbl.modmst4(i)
                .tmg = CInt(dgvExMMEWrt(0, i).Value)
                ' The round trip through CInt stores a normalised number string. For example, a
                ' cell value of "07" is stored as "7".
                .dchno = CStr(CInt(dgvExMMEWrt(1, i).Value))
                .ano = CInt(dgvExMMEWrt(2, i).Value)
                .wid = CInt(dgvExMMEWrt(3, i).Value)
            End With
        Next
    End Sub
#End Region

#Region "入力可否の切替え"
    ''' <summary>
    ''' セルの入力可否と見た目（可：白、不可：グレー）
    ''' </summary>
    Private Sub SetCellAct(ByVal cell As DataGridViewCell, ByVal act As Boolean)
        ' Every caller in this file uses the same convention: editable cells are white and locked
        ' cells are grey.
        cell.ReadOnly = Not act
        If act Then
            cell.Style.BackColor = Color.White
        Else
            cell.Style.BackColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' 表示グループのCHセル：ON はオレンジ、OFF は白
    ''' </summary>
    Private Sub ChangeActDispCH(ByVal tag As Integer, ByVal col As Integer, ByVal row As Integer)
        If tag <> 0 Then
            dgvExGrp(col, row).Style.BackColor = Color.Orange
        Else
            dgvExGrp(col, row).Style.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' メッセージのタイミング（TimingTable）：2,3（警報）は CH番号と警報番号、4,5（DI）は DI番号のみ、
    ''' その他はどちらも入力不可。ChangeActMMEW と同じ分け方。
    ''' </summary>
    Private Sub ChangeActMsg(ByVal tmg As Integer, ByVal row As Integer)
        ' Example: tmg 4 leaves column 2 (DI number) editable and greys column 3. tmg 2 leaves
        ' both editable, and tmg 0 locks both.
        Dim alm As Boolean = (tmg = 2 Or tmg = 3)
        Dim di As Boolean = (tmg = 4 Or tmg = 5)

        SetCellAct(dgvExMsg(2, row), alm Or di)
        SetCellAct(dgvExMsg(3, row), alm)
        ' pH表示ではDIは２点
        If di And Not CType(ParentForm, FormMain).MenuDispRec.Checked Then
            ' The value is compared late-bound under Option Strict Off. For example, if PH_DI_CNT
            ' is 2 and the cell holds 5, the cell is set to 2.
            If PH_DI_CNT < dgvExMsg(2, row).Value Then
                dgvExMsg(2, row).Value = PH_DI_CNT
            End If
        End If
    End Sub

    ''' <summary>
    ''' リモートAIの機種（CnctTypTable）：0 のときは CH 選択不可。
    ''' </summary>
    Private Sub ChangeActAiSys(ByVal typ As Integer, ByVal row As Integer)
        SetCellAct(dgvExAiSys(3, row), typ <> 0)
    End Sub

    ''' <summary>
    ''' Modbusマスタのデータタイプ（DataTypeTable）：浮動小数点（4）は小数点位置が入力不可。
    ''' </summary>
    Private Sub ChangeDataType(ByVal dtype As Integer, ByVal row As Integer)
        SetCellAct(dgvExModMst(4, row), dtype <> 4)
    End Sub

    ''' <summary>
    ''' プログラム表示の条件（item_cond）：0 なし（番号・警報番号とも不可）、1 警報（番号は CH、警報番号あり）、
    ''' 2 DI（番号は DI、警報番号なし）。pH表示では pH 用の CH/DI 表を使う。
    ''' </summary>
    Private Sub ChangeActProgTim(ByVal cond As Integer)
        ' The index is saved before Clear resets it. It is then clamped to the new list, so an
        ' index of 30 becomes 7 when only 8 items remain, and an empty list gives -1.
        Dim idx As Integer = ComboProgNo.SelectedIndex
        Dim rec As Boolean = CType(ParentForm, FormMain).MenuDispRec.Checked

        ComboProgNo.Items.Clear()
        If cond = 2 Then
            ' IIf evaluates both tables and returns Object, and AddRange accepts it late-bound.
            ComboProgNo.Items.AddRange(IIf(rec, ProgDiTable, ProgPhDiTable))
        Else
            ComboProgNo.Items.AddRange(IIf(rec, ProgChTable, ProgPhChTable))
        End If
        ComboProgNo.SelectedIndex = Math.Min(idx, ComboProgNo.Items.Count - 1)
        ComboProgNo.Enabled = (cond = 1 Or cond = 2)
        LblProgNo.Enabled = ComboProgNo.Enabled
        ComboProgAlm.Enabled = (cond = 1)
        LblProgAlm.Enabled = ComboProgAlm.Enabled
    End Sub
#End Region

#Region "コントロールイベント"
    ' グループ操作の実行（ds 16）：0 は全CH ON、1 は全CH OFF
    Private Sub BtnGrpExe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGrpExe.Click
        Dim i As Integer
        Dim row As Integer = ComboGrpNo.SelectedIndex
        ' Action index 0 means all on (tag 1), and any other index means all off (tag 0). tag is
        ' computed before the guard below, but it is not used when that guard exits.
        Dim tag As Integer = IIf(ComboGrpAct.SelectedIndex = 0, 1, 0)

        If (row < 0) Or (ComboGrpAct.SelectedIndex < 0) Then Exit Sub
        ' Only the channel columns from 7 onward change, and the group settings in columns 0 to 6
        ' are left as they are.
        For i = 7 To dgvExGrp.ColumnCount - 1
            dgvExGrp(i, row).Tag = tag
            dgvExGrp(i, row).Value = OnOffTable.Rows(tag)(0)
            ChangeActDispCH(tag, i, row)
        Next
        gEditFlg = True
    End Sub

    ' 毎日：全曜日をチェック状態に合わせる
    Private Sub CboxEveryday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboxEveryday.CheckedChanged
        Dim i As Integer
        For i = 0 To CBoxWeek.Length - 1
            CBoxWeek(i).Checked = CboxEveryday.Checked
        Next
        gEditFlg = True
    End Sub

    ' Modbus 機種（マスタ／スレーブ）：gMSflg を設定し、機種ごとの設定を表示
    Private Sub ComboMbMS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMbMS.SelectedIndexChanged
        Dim rtu As Boolean = (ComboMbMode.SelectedIndex = 1)
        Dim rai, mst As Boolean

        ' raiflag=0 では先頭（RAI）の項目がない
        If raiflag = 0 Then
            gMSflg = ComboMbMS.SelectedIndex + 1
        Else
            gMSflg = ComboMbMS.SelectedIndex
        End If
        ' Both flags need RTU mode, so in TCP mode every Modbus master and remote AI panel and tab
        ' is hidden. The remote AI view also needs gRAIflg to be 1.
        rai = rtu And (gMSflg = eMachineType.RAICHU) And (gRAIflg = 1)
        mst = rtu And (gMSflg = eMachineType.MASTER)

        PnlMbMaster.Visible = rai Or mst
        PnlMbCycle.Visible = mst
        GrpAiSys.Visible = rai
        GrpModMst.Visible = mst
        ' リモートAI CH は記録表示（TpMenu2 がある）ときのみ
        ShowTabPage(TpMenu3, TpMenu2, rai And TabSelect.TabPages.Contains(TpMenu2))
        ' The Modbus master page is placed right after TpMenu9 when shown.
        ShowTabPage(TabPage12, TpMenu9, mst)
    End Sub

    ' Modbus モード：0 は TCP、1 は RTU（RS485）。RTU のときのみ RS485 とマスタ／スレーブを設定
    ' （ChangeVisibleRAI から sender, e なしで呼ばれる）
    Private Sub ComboMbMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMbMode.SelectedIndexChanged
        Dim rtu As Boolean = (ComboMbMode.SelectedIndex = 1)

        PnlMbRTU.Visible = rtu
        Combo485Spd.Enabled = rtu
        Combo485Parity.Enabled = rtu
        Combo485Stb.Enabled = rtu
        ' The MS handler reads only the combos and ignores its arguments, so passing Nothing is
        ' enough to refresh the panels after a mode change.
        Call ComboMbMS_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ' プログラム表示の条件
    Private Sub ComboProgCond_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboProgCond.SelectedIndexChanged
        ChangeActProgTim(ComboProgCond.SelectedIndex)
    End Sub

    ' 記録周期：ファイル周期の選択肢を制限する
    Private Sub ComboRcdMainCyc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboRcdMainCyc.SelectedIndexChanged
        Dim i As Integer
        ' The selection is saved before Clear, because Clear resets SelectedIndex to -1.
        Dim idx As Integer = ComboRcdMainFile.SelectedIndex
        Dim fmax As PRM_FILE_CYC

        ' １ファイル 10 万記録程度まで
        Select Case CType(ComboRcdMainCyc.SelectedIndex, PRM_REC_CYC)
            Case PRM_REC_CYC.CYC_00_100ms
                fmax = PRM_FILE_CYC.CYC_00_1hour
            Case PRM_REC_CYC.CYC_01_1s To PRM_REC_CYC.CYC_04_5s
                fmax = PRM_FILE_CYC.CYC_01_1day
            Case PRM_REC_CYC.CYC_05_10s To PRM_REC_CYC.CYC_07_20s
                fmax = PRM_FILE_CYC.CYC_02_1week
            Case PRM_REC_CYC.CYC_08_30s To PRM_REC_CYC.CYC_12_5min
                fmax = PRM_FILE_CYC.CYC_03_1month
            Case Else
                fmax = PRM_FILE_CYC.CYC_04_1year
        End Select

        ComboRcdMainFile.Items.Clear()
        ' The items run from 0 to fmax inclusive, so fmax+1 entries are offered. The Math.Min
        ' keeps the loop inside aryCyc if the array is shorter.
        For i = 0 To Math.Min(fmax, aryCyc.Length - 1)
            ComboRcdMainFile.Items.Add(aryCyc(i))
        Next
        ' The old choice is kept when still offered, and otherwise the longest cycle still allowed
        ' is chosen.
        ComboRcdMainFile.SelectedIndex = Math.Min(idx, ComboRcdMainFile.Items.Count - 1)
    End Sub

    ' 記録トリガ：DI（2）のときのみ DI 番号を入力
    Private Sub ComboRcdSubTmg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboRcdSubTmg.SelectedIndexChanged
        ' Index 2 means a DI trigger. Other triggers only disable the DI number; its value is left
        ' unchanged.
        Dim di As Boolean = (ComboRcdSubTmg.SelectedIndex = 2)
        UpdRcdSubDI.Enabled = di
        LblSubDI.Enabled = di
    End Sub

    ''' <summary>
    ''' タブページの表示／非表示（after の次に挿入）
    ''' </summary>
    Private Sub ShowTabPage(ByVal tp As TabPage, ByVal after As TabPage, ByVal show As Boolean)
        ' The current page is remembered, because inserting or removing a page before it shifts
        ' the selection.
        Dim cur As TabPage = TabSelect.SelectedTab
        With TabSelect.TabPages
            If show Then
                ' If after is not in the collection, IndexOf returns -1 and the page is inserted
                ' at the front. Inserting happens only once, because Contains is checked first.
                If Not .Contains(tp) Then .Insert(.IndexOf(after) + 1, tp)
            ElseIf .Contains(tp) Then
                .Remove(tp)
            End If
        End With
        ' 選択中のページを選び直す（前に挿入・削除すると見出しがずれる）
        If (cur IsNot Nothing) AndAlso (cur IsNot tp) Then TabSelect.SelectedTab = cur
    End Sub
#End Region

End Class
