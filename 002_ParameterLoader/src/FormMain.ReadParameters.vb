' Copies parameter values from the CSV lookup helpers `GetCsvParam` and `GetCsvParamInt` into the
' shared global table `gParamTbl`, one section at a time: input channels, the PH block, display
' groups, auto change, recorders, schedule, calibration and the remaining settings. Most optional
' sections are guarded by testing one key for an empty result, so a section absent from the CSV
' leaves its earlier `gParamTbl` contents in place. `Option Strict Off` lets the lookup results be
' assigned straight into typed fields through implicit conversion.
Option Strict Off
Option Explicit On
Imports ParameterLoader.ParameterStructure

Partial Public Class FormMain
	Inherits System.Windows.Forms.Form

#Region "内部関数"
	''' <summary>
	''' Any non-empty `sRAI` widens the channel scan from 48 to 84 slots, and its content is
	''' otherwise unused. The CSV data must already be loaded for the lookups, and `chinf` must hold
	''' at least 84 entries when `sRAI` is non-empty.
	''' </summary>
	Private Sub SetParameterFromCSV(ByVal sRAI As String)
		Dim i As Integer
        Dim j As Integer
        ' `SchNo` is shared scratch text, used first for each channel's `SPLN` and later to build
        ' the schedule start and end strings.
        Dim SchNo As String = ""

		Dim kosu As Integer = 0
		If sRAI <> "" Then
			kosu = 84
		Else
			kosu = 48
        End If

		'-------------------------
		'  データ取出し
		'-------------------------
		'入力チャネル信号
		For i = 1 To kosu
			' An empty tag name only matters at channel 49, where it ends the loop, so channels 49
			' to 84 are read only when channel 49 has a tag. Empty tags at channels 1 to 48 or 50
			' to 84 do not stop the scan, and those slots are still filled. Example: `sRAI` is
			' non-empty and channel 49's `TAGN` is empty, so only 48 channels are read.
			If GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "CH", i, "TAGN") = "" Then
				If i = 49 Then Exit For
			End If

			' CSV channel numbers start at 1 and the array is zero-based, so channel `i` lands in
			' slot `i - 1`.
			With gParamTbl.chinf(i - 1)
				.rcd.typ = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "RANG")
				.rcd.bout = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "BOUT")
				.rcd.RJC = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "RJCM")
				.rcd.RJCch = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "RJCC")
				.scl.scalling = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SCAL")
				With .scl.rngL
					' Each `sp`/`dp` pair reads the same key twice, with first argument 0 going to
					' `.sp` and 1 going to `.dp`. The same pattern repeats for every pair below.
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "INPL")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "INPL")
				End With
				With .scl.rngH
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "INPH")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "INPH")
				End With
				With .scl.sclL
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SCLL")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SCLL")
				End With
				With .scl.sclH
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SCLH")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SCLH")
				End With
				.scl.dpt = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "DECP")
				.scl.unit = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "CH", i, "UNIT")

				.dsp.tagname = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "CH", i, "TAGN")
				.dsp.dtag = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "CH", i, "TAGL")
				.dsp.dcolor = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "COLR")

				.msr.gen = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SPMD")
				With .msr.sclL
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SPLL")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SPLL")
				End With
				With .msr.sclH
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SPLH")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SPLH")
				End With

				SchNo = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "CH", i, "SPLN")
				' An empty `SPLN` stores 0 explicitly rather than assigning the empty text to
				' `sclNo`.
				If SchNo = "" Then
					.msr.sclNo = 0
				Else
					.msr.sclNo = SchNo
				End If

				.msr.fname = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "CH", i, "SPLF")
				.msr.linecnt = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "SPPT")

				.cal.filter = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "FILT")
				.cal.typ = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "RTYP")
				With .cal.offset
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "OFST")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "OFST")
				End With
				With .cal.gain
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "GAIN")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "GAIN")
				End With

				' Four alarm slots per channel, each addressed by the same key plus the sub-index
				' `j`.
				For j = 1 To 4
					With .alm1(j - 1)
						.flg = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "ALMM", j)
						.dono = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "ALMO", j)
						With .value
							.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "ALMV", j)
							.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "ALMV", j)
						End With
					End With
				Next
				With .alm2.hys
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "ALMH")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "CH", i, "ALMH")
				End With
				.alm2.almdelay = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CH", i, "ALMD")
			End With
		Next i

		' The PH block and the DO/DI function entries are read only while `MenuDispRec` is
		' unchecked. Otherwise `phinf`, `cmn_do` and `phdi` keep their previous values.
		If MenuDispRec.Checked = False Then
			With gParamTbl.phinf
				' `PH00ELEC` is probed with the character lookup. If it is empty, the whole PH
				' block, including the group and error-detection entries, is skipped.
				Dim rtn As String = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "PH00ELEC") '電源周波数は文字のため違う型で定義
				If rtn <> "" Then
					.rcd.typ = GetCsvParamInt(0, 0, "PH00ELEC")
					.rcd.dpt = GetCsvParamInt(0, 0, "PH00DECP")
					.rcd.tmpinp = GetCsvParamInt(0, 0, "PH00TMPI")
					.rcd.tmpdsp = GetCsvParamInt(0, 0, "PH00TMPD")

					.rcd.cablerev.sp = GetCsvParamInt(0, 0, "PH00CABL")
					.rcd.cablerev.dp = GetCsvParamInt(1, 0, "PH00CABL")

					.cali.mode = GetCsvParamInt(0, 0, "PH00CALB")
					.cali.inter = GetCsvParamInt(0, 0, "PH00IVAL")

					' Entry number 0 addresses the single shared PH values, while the per-entry
					' loop below uses entry numbers 1 and 2.
					.cali.outlo.sp = GetCsvParamInt(0, 0, "PH", 0, "OUTL")
					.cali.outlo.dp = GetCsvParamInt(1, 0, "PH", 0, "OUTL")
					.cali.outhi.sp = GetCsvParamInt(0, 0, "PH", 0, "OUTH")
					.cali.outhi.dp = GetCsvParamInt(1, 0, "PH", 0, "OUTH")

					.hld.rec = GetCsvParamInt(0, 0, "PH00HLDR")
					.hld.alm = GetCsvParamInt(0, 0, "PH00HLDA")
					.hld.err = GetCsvParamInt(0, 0, "PH00HLDE")
					.hld.out = GetCsvParamInt(0, 0, "PH00HLDO")

					' Reusing `i` is harmless because the channel loop has already finished.
					For i = 1 To 2
						With .alm(i - 1)
							.flg = GetCsvParamInt(0, 0, "PH", 0, "ALMM", i)
							.value.sp = GetCsvParamInt(0, 0, "PH", 0, "ALMV", i)
							.value.dp = GetCsvParamInt(1, 0, "PH", 0, "ALMV", i)
							.hys.sp = GetCsvParamInt(0, 0, "PH", 0, "ALMH", i)
							.hys.dp = GetCsvParamInt(1, 0, "PH", 0, "ALMH", i)
							.almdelay = GetCsvParamInt(0, 0, "PH", 0, "ALMD", i)
							.interrup = GetCsvParamInt(0, 0, "PH", 0, "ALMI", i)
							.almcyc = GetCsvParamInt(0, 0, "PH", 0, "ALMS", i)
							.almontim = GetCsvParamInt(0, 0, "PH", 0, "ALMT", i)
						End With
					Next
					For i = 1 To 2
						With .dsp(i - 1)
							.dtag = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "PH", i, "TAGL")
							.dcolor = GetCsvParamInt(0, 0, "PH", i, "COLR")
						End With
						With .msr(i - 1)
							.sclL.sp = GetCsvParamInt(0, 0, "PH", i, "SPLL")
							.sclL.dp = GetCsvParamInt(1, 0, "PH", i, "SPLL")
							.sclH.sp = GetCsvParamInt(0, 0, "PH", i, "SPLH")
							.sclH.dp = GetCsvParamInt(1, 0, "PH", i, "SPLH")
							.sclNo = GetCsvParamInt(0, 0, "PH", i, "SPLN")
							.linecnt = GetCsvParamInt(0, 0, "PH", i, "SPPT")
						End With
						With .calc(i - 1)
							.filter = GetCsvParamInt(0, 0, "PH", i, "FILT")
							.type = GetCsvParamInt(0, 0, "PH", i, "RTYP")
							.shift.sp = GetCsvParamInt(0, 0, "PH", i, "OFST")
							.shift.dp = GetCsvParamInt(1, 0, "PH", i, "OFST")
						End With
					Next
					.grp.dname = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "GR", 1, "NAME")
					' These group reads pass 1 as the second argument, where the other
					' `GetCsvParamInt` calls here pass 0.
					.grp.vtrd = GetCsvParamInt(0, 1, "GR", 1, "VERT")
					.grp.htrd = GetCsvParamInt(0, 1, "GR", 1, "HORZ")
					.grp.digi = GetCsvParamInt(0, 1, "GR", 1, "DIGI")

					.err.ondelay = GetCsvParamInt(0, 0, "ERRDONDL")
					.err.cout = GetCsvParamInt(0, 0, "ERRDCURO")
					' Six error-detection entries, each with a detection value and a contact
					' output, addressed by sub-index.
					For i = 1 To 6
						.err.inf(i - 1).dect = GetCsvParamInt(0, 0, "ERRDDETC", i)
						.err.inf(i - 1).contout = GetCsvParamInt(0, 0, "ERRDCONO", i)
					Next
				End If
			End With
            With gParamTbl.elseinf
                ' Presence of `CMDO` gates both the common DO value and the two DI function
                ' entries.
                If GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "DO", 0, "CMDO") <> "" Then
                    .cmn_do = GetCsvParamInt(0, 0, "DO", 0, "CMDO")
                    For i = 1 To 2
                        .phdi(i - 1) = GetCsvParamInt(0, 0, "DI", i, "FNCT")
                    Next i
                End If
            End With
        End If

		'その他情報
		'表示タグ
		For i = 1 To 7
			' Groups are read in order until the first missing `ENAD`. Example: groups 1 to 3
			' present and 4 missing, so 5 to 7 are not read even if present, and keep their old
			' values.
			If GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "GP", i, "ENAD") = "" Then
				Exit For
			End If

			With gParamTbl.dspinf(i - 1)
				.grp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "GP", i, "ENAD")
				.dname = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "GP", i, "NAME")
				.tagflg = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "GP", i, "TAGD")
				.vtrd = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "GP", i, "VERT")
				.htrd = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "GP", i, "HORZ")
				.bar = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "GP", i, "BARG")
				.digi = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "GP", i, "DIGI")
				' Each group always reads 48 channel-enable flags, even when 84 channels were
				' scanned.
				For j = 1 To 48
					.ch(j - 1) = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "GP", i, "CHEN", j)
				Next j
			End With
		Next
		'オートチェンジ機能
		With gParamTbl.dspinf2
			' Auto change, main recorder, sub recorder, schedule and fixed calibration each use
			' the same guard: the first key of the section must be non-empty before any of its
			' fields are overwritten.
			If GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "AUTODISP") <> "" Then
				.dsp = GetCsvParamInt(0, 0, "AUTODISP")
				.cyc = GetCsvParamInt(0, 0, "AUTOCYCL")
			End If
		End With
		'レコーダー
		With gParamTbl.rcdinf.recmain
			If GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "MRECRDCY") <> "" Then
				.rcdcyc = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "MRECRDCY")
				.savecyc = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "MRECSVCY")
				.ow = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "MRECOVRT")
			End If
		End With
		'サブレコーダー
		With gParamTbl.rcdinf.recsub
			If GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SRECRDCY") <> "" Then
				.cyc = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SRECRDCY")
				.prercd = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SRECPRIR")
				.trg = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SRECCOND")
				.dino = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SRECDINO")
			End If
		End With
		'スケジュール
		With gParamTbl.rcdinf.schedule
			If GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SCHEDULE") <> "" Then
				.flg = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SCHEDULE")
				' Start and end times are the three character pieces joined with no separator.
				' Example: pieces "12", "30" and "00" give "123000".
				SchNo = ""
				For i = 1 To 3
					SchNo = SchNo & GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SCHESTAT", i)
				Next i
				.st = SchNo
				SchNo = ""
				For i = 1 To 3
					SchNo = SchNo & GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SCHEENDT", i)
				Next i
				.ed = SchNo
				' Seven weekday flags, stored at index `i - 1`.
				For i = 1 To 7
					.week(i - 1) = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SCHEWEEK", i)
				Next i
			End If
		End With

		'キャリブレーション
		With gParamTbl.calinf.fcal
			' When `FCALTEMP` is empty, all three calibration pairs keep their earlier values.
			If GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "FCALTEMP") <> "" Then
				With .stdtemp
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "FCALTEMP")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "FCALTEMP")
				End With
				With .starttemp
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "FCALSTAT")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "FCALSTAT")
				End With
				With .zval
					.sp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "FCALZVAL")
					.dp = GetCsvParam(1, CSVPRM_TYPE.TYPE_NUM, "FCALZVAL")
				End With
			End If
		End With
		' Timer 1 being present gates the reading of both timers.
		If GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CALTIMER", 1) <> "" Then
			gParamTbl.calinf.addcal.t1 = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CALTIMER", 1)
			gParamTbl.calinf.addcal.t2 = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CALTIMER", 2)
		End If
		'スレーブ
		For i = 1 To 3
			' The three slave entries are read without any presence check, so an absent address or
			' station number is assigned as whatever the lookup returns.
			With gParamTbl.calinf.slave(i - 1)
				.adrs = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "CALSLVIP", i)
				.sno = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "CALSLVST", i)
			End With
		Next i

		'その他設定
		With gParamTbl.elseinf
			'単位登録
			For i = 1 To 20
				' Twenty registered unit strings are read unconditionally.
				.unit(i - 1) = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "RGSTUNIT", i)
			Next
			'メッセージ
			For i = 1 To 20
				' Twenty message entries, each with text, timing, a channel or DI number and an
				' alarm number.
				With .msg(i - 1)
					.txt = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "MG", i, "TEXT")
					.timing = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "MG", i, "TMNG")
					.no = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "MG", i, "CHDI")
					.almno = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "MG", i, "ALRM")
				End With
			Next
			'外部接点入力
			For i = 1 To 9
				' Nine external input functions read with key `FUNC`, distinct from the `FNCT` key
				' used for the two PH DI entries.
				.di(i - 1) = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "DI", i, "FUNC")
			Next
			'プログラム表示
			With .tim
				If GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "PROGDISP") <> "" Then
					.dsp = GetCsvParamInt(0, 0, "PROGDISP")
					.cond = GetCsvParamInt(0, 0, "PROGCOND")
					.no = GetCsvParamInt(0, 0, "PROGCHNO")
					.alm = GetCsvParamInt(0, 0, "PROGALNO")
				End If
			End With

			With .tim
				.dsp = GetCsvParamInt(0, 0, "PROGDISP")
				.cond = GetCsvParamInt(0, 0, "PROGCOND")
				.no = GetCsvParamInt(0, 0, "PROGCHNO")
				.alm = GetCsvParamInt(0, 0, "PROGALNO")
			End With

			'初期表示設定  ver2.2.0
			With gParamTbl.pdspinf
				' Initial display flag plus eight title and display pairs, read without a presence
				' check.
				.flg = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "PRIFDISP")
				For i = 1 To 8
					With .inf(i - 1)
						.title = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "PRIFNAME", i)
						.disp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "PRIFVALD", i)
					End With
				Next
			End With

			'スプリット出力設定  ver2.2.0
			For i = 1 To 20
				' Twenty split output destinations, also read unconditionally.
				.spdo(i - 1) = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SP", i, "DSTN")
			Next

		End With
	End Sub
#End Region
End Class
