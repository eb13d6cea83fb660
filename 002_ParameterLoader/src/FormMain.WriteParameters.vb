' Turns the program's global parameter table, PublicDefine.gParamTbl, into lines of the form
' key,value for a CSV file, with GetCsvCmd building each key from a prefix, a number, a suffix and
' a sub-index. Both methods follow the same pattern: they fill a StringBuilder by walking
' fixed-size arrays of the table in code order, then hand the whole text to the caller's
' StreamWriter in one Write call. The check state of MenuDispRec picks the sections. When it is
' checked, the per-channel CH and GP blocks are added. When it is unchecked, the DO/operation-DI
' entries, the error-detection entries and the whole PH block from WritePHParamToCsv are written
' instead.
Imports System.IO.Ports
Imports System.Text
Imports System.Data.SqlClient


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "CSVファイル制御"
    ''' <summary>
    ''' Builds the general parameter text and writes it to writer. The caller owns the stream:
    ''' nothing here flushes or disposes it. Gated sections appear or vanish as a whole, so the set
    ''' of keys in the file differs between the two menu states, while the ungated middle sections
    ''' are always present.
    ''' </summary>
    Private Sub WriteParameterToCSV(ByVal writer As System.IO.StreamWriter)
        ' chno is the loop counter for every numbered item below, not only channels: schedule
        ' slots, slaves, messages, DI entries and pages too. gpno indexes groups and alno indexes
        ' the per-channel alarms.
        Dim chno, gpno, alno As Integer
        ' Every line collects here first. If an index or Substring call throws part way through,
        ' the writer is left untouched rather than holding a half-written section.
        Dim sb As StringBuilder = New StringBuilder

        ' CH and GP are emitted only when the menu item is checked. The DO00CMDO, DI FNCT and
        ' error-detection entries further down are emitted only when it is unchecked.
        If (Me.MenuDispRec.Checked) Then
            ' 記録する
            '-----------
            ' CH
            '-----------
            For chno = 1 To 84
                ' Keys number channels 1 to 84, but chinf is read at chno - 1, so it needs at
                ' least 84 entries. Each channel adds 38 lines: 4 input, 7 scale, 3 display, 6
                ' scale-line, 4 calculation, 4 alarms of 3 lines and 2 alarm-common lines. That
                ' gives 84 × 38 = 3192 lines in this section.
                With PublicDefine.gParamTbl.chinf(chno - 1)
                    '************* 入力rec不要
                    ' 入力種別                           "CH01RANG,xx"
                    With .rcd
                        ' Inside nested With blocks a leading dot binds to the innermost block. So
                        ' .typ here is rcd.typ, while the same name on the RTYP line is cal.typ,
                        ' and moving a line between blocks silently changes which field is
                        ' written.
                        sb.AppendLine(GetCsvCmd("CH", chno, "RANG", 0, -1) & "," & .typ)
                        ' バーンアウト（レンジがTCの場合）   "CH01BOUT,xx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "BOUT", 0, -1) & "," & .bout)
                        ' 盲検時のRJC電位（レンジがTCの場合）"CH01RJCM,xx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "RJCM", 0, -1) & "," & .RJC)
                        ' CHの接続温度                       "CH01RJCC,xx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "RJCC", 0, -1) & "," & .RJCch)
                    End With
                    ' spをexportするところ*****************

                    '表示設定
                    ' 目盛設定
                    With .scl
                        sb.AppendLine(GetCsvCmd("CH", chno, "SCAL", 0, -1) & "," & .scalling)                           ' 目盛種別                         "CH01SCAL,xx"
                        ' Values held as an sp/dp pair are written as two comma-separated fields
                        ' after the key. These lines therefore carry three fields, while
                        ' single-value lines carry two, and anything reading the file must split
                        ' them the same way.
                        sb.AppendLine(GetCsvCmd("CH", chno, "INPL", 0, -1) & "," & .rngL.sp & "," & .rngL.dp)           ' 入力数値のレンジ下限             "CH01INPL,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "INPH", 0, -1) & "," & .rngH.sp & "," & .rngH.dp)           ' 入力数値のレンジ上限             "CH01INPH,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "SCLL", 0, -1) & "," & .sclL.sp & "," & .sclL.dp)           ' 表示数値下限                     "CH01SCLL,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "SCLH", 0, -1) & "," & .sclH.sp & "," & .sclH.dp)           ' 表示数値上限                     "CH01SCLH,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "DECP", 0, -1) & "," & .dpt)                                ' 小数点位置                       "CH01DECP,x"
                        sb.AppendLine(GetCsvCmd("CH", chno, "UNIT", 0, -1) & "," & .unit)                               ' 単位                             "CH01UNIT,xxxxxxxx"
                    End With
                    ' 表示設定
                    With .dsp
                        sb.AppendLine(GetCsvCmd("CH", chno, "TAGN", 0, -1) & "," & .tagname)                            ' タグナンバー(グラフ用）          "CH01TAGN,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "TAGL", 0, -1) & "," & .dtag)                               ' タグラベル                       "CH01TAGL,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "COLR", 0, -1) & "," & .dcolor)                             ' 色設定                           "CH01COLR,xx"
                    End With
                    ' 目盛線
                    With .msr
                        sb.AppendLine(GetCsvCmd("CH", chno, "SPMD", 0, -1) & "," & .gen)                                ' 目盛線モード                     "CH01SPMD,xx"
                        ' .sclL and .sclH here are members of msr, not of the scl block above,
                        ' which has fields with the same names, because the enclosing With is now
                        ' .msr.
                        sb.AppendLine(GetCsvCmd("CH", chno, "SPLL", 0, -1) & "," & .sclL.sp & "," & .sclL.dp)           ' 目盛線最低目盛値                 "CH01SPLL,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "SPLH", 0, -1) & "," & .sclH.sp & "," & .sclH.dp)           ' 目盛線最大目盛値                 "CH01SPLH,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "SPLF", 0, -1) & "," & .fname)                              ' 目盛線テクスト                   "CH01SPLF,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "SPLN", 0, -1) & "," & .sclNo)                              ' 目盛線分割数                     "CH01SPLN,xx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "SPPT", 0, -1) & "," & .linecnt)                            ' 目盛線                           "CH01SPPT,xx"
                    End With
                    ' 演算設定
                    With .cal
                        sb.AppendLine(GetCsvCmd("CH", chno, "FILT", 0, -1) & "," & .filter)                             ' 移動平均処理 "CH01FILT,x"
                        sb.AppendLine(GetCsvCmd("CH", chno, "RTYP", 0, -1) & "," & .typ)                                ' 演算処理              "CH01RTYP,x"
                        sb.AppendLine(GetCsvCmd("CH", chno, "OFST", 0, -1) & "," & .offset.sp & "," & .offset.dp)       ' 補正値(SHIFT)                    "CH01OFST,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "GAIN", 0, -1) & "," & .gain.sp & "," & .gain.dp)           ' 比率(RATIO)                      "CH01GAIN,xxxxxx"
                    End With
                    ' 警報設定
                    For alno = 1 To 4
                        With .alm1(alno - 1)
                            ' The alarm number alno (1 to 4) goes in the fourth GetCsvCmd
                            ' argument, apart from the channel number in the second, and alm1 is
                            ' read at alno - 1.
                            sb.AppendLine(GetCsvCmd("CH", chno, "ALMM", alno, -1) & "," & .flg)                         ' 警報種別           "CH01ALMMx,x"
                            sb.AppendLine(GetCsvCmd("CH", chno, "ALMO", alno, -1) & "," & .dono)                        ' 出力先リレー番号   "CH01ALMOx,x"
                            sb.AppendLine(GetCsvCmd("CH", chno, "ALMV", alno, -1) & "," & .value.sp & "," & .value.dp)  ' 警報設定値         "CH01ALMVx,xxxxxx"
                        End With
                    Next
                    ' 警報設定
                    With .alm2
                        ' alm2 holds one hysteresis value and one delay per channel, written once
                        ' after the four alarm entries rather than once per alarm.
                        sb.AppendLine(GetCsvCmd("CH", chno, "ALMH", 0, -1) & "," & .hys.sp & "," & .hys.dp)             ' ヒステリシス値    "CH01ALMH,xxxxxx"
                        sb.AppendLine(GetCsvCmd("CH", chno, "ALMD", 0, -1) & "," & .almdelay)                           ' 警報ディレイ時間  "CH01ALMD,xx"
                    End With
                End With
            Next
            '-----------
            ' GP
            '-----------
            For gpno = 1 To 7
                ' Seven groups are read from dspinf(0) to dspinf(6). Each writes seven attribute
                ' lines plus 48 channel-assignment lines, giving 7 × 55 = 385 lines.
                With PublicDefine.gParamTbl.dspinf(gpno - 1)
                    sb.AppendLine(GetCsvCmd("GP", gpno, "ENAD", 0, -1) & "," & .grp)                               ' グループ分類       "GP4ENAD,x"
                    sb.AppendLine(GetCsvCmd("GP", gpno, "NAME", 0, -1) & "," & .dname)                             ' グループ名称       "GP4NAME,xxxxxxxx"
                    sb.AppendLine(GetCsvCmd("GP", gpno, "TAGD", 0, -1) & "," & .tagflg)                            ' タグ名表示         "GP4TAGD,x"
                    sb.AppendLine(GetCsvCmd("GP", gpno, "VERT", 0, -1) & "," & .vtrd)                              ' 縦軸境界線表示     "GP4VERT,x"
                    sb.AppendLine(GetCsvCmd("GP", gpno, "HORZ", 0, -1) & "," & .htrd)                              ' 横軸境界線表示     "GP4HORZ,x"
                    sb.AppendLine(GetCsvCmd("GP", gpno, "BARG", 0, -1) & "," & .bar)                               ' バーグラフ表示     "GP4BARG,x"
                    sb.AppendLine(GetCsvCmd("GP", gpno, "DIGI", 0, -1) & "," & .digi)                              ' ディジタル表示     "GP4DIGI,x"
                    For chno = 1 To 48
                        ' The slot number sits in the fourth argument with GP as prefix and the
                        ' group number second. Each group has only 48 assignment slots, read from
                        ' ch(0) to ch(47), fewer than the 84 channels written above.
                        sb.AppendLine(GetCsvCmd("GP", gpno, "CHEN", chno, -1) & "," & .ch(chno - 1))            ' 各CHのGR使用定義  "GP4CHEN01,xx"
                    Next
                End With
            Next
        End If
        '-----------
        ' 自動表示ページ切り替え設定
        '-----------
        ' 自動切換え設定
        With PublicDefine.gParamTbl.dspinf2
            ' Single settings pass the whole key as the first argument, with 0 and an empty
            ' suffix, so no channel number is involved. This block and the ones down to the SP
            ' entries are written in both menu states.
            sb.AppendLine(GetCsvCmd("AUTODISP", 0, "", 0, -1) & "," & .dsp)                                    ' 自動表示切り換え        "AUTODISP,x"
            sb.AppendLine(GetCsvCmd("AUTOCYCL", 0, "", 0, -1) & "," & .cyc)                                    ' 切替え周期              "AUTOCYCL,xx"
        End With

        '-----------
        ' 記録設定
        '-----------
        ' 記録設定（通常表示）(OK)
        ' 記録間隔                         "MRECRDCY,x"
        With PublicDefine.gParamTbl.rcdinf.recmain
            ' recmain and recsub name their interval fields differently (rcdcyc versus cyc), so
            ' each line must read from its own With block.
            sb.AppendLine(GetCsvCmd("MRECRDCY", 0, "", 0, -1) & "," & .rcdcyc)                                 ' 記録間隔
            ' 記録方法                         "MRECSVCY,x"
            sb.AppendLine(GetCsvCmd("MRECSVCY", 0, "", 0, -1) & "," & .savecyc)                                ' 記録方法
            ' オーバーライト                   "MRECOVRT,x"
            sb.AppendLine(GetCsvCmd("MRECOVRT", 0, "", 0, -1) & "," & .ow)                                     ' オーバーライト設定
        End With
        ' 記録設定（カスタム表示）(OK)
        ' 記録間隔                           "SRECRDCY,xx"
        With PublicDefine.gParamTbl.rcdinf.recsub
            ' The sub-display record block writes four single values from recsub in a fixed order:
            ' interval, continuation, stop condition and digital input.
            sb.AppendLine(GetCsvCmd("SRECRDCY", 0, "", 0, -1) & "," & .cyc)                                    ' 記録間隔
            ' 記録引続き設定                     "SRECPRIR,x"
            sb.AppendLine(GetCsvCmd("SRECPRIR", 0, "", 0, -1) & "," & .prercd)                                 ' 記録引続き設定
            ' 停止条件設定                       "SRECCOND,x"
            sb.AppendLine(GetCsvCmd("SRECCOND", 0, "", 0, -1) & "," & .trg)                                    ' 停止条件設定
            ' デジタル入力設定                   "SRECDINO,xx"
            sb.AppendLine(GetCsvCmd("SRECDINO", 0, "", 0, -1) & "," & .dino)                                   ' デジタル入力設定
        End With
        ' 記録スケジュール設定
        ' スケジュール実行                   "SCHEDULE,x"
        With PublicDefine.gParamTbl.rcdinf.schedule
            sb.AppendLine(GetCsvCmd("SCHEDULE", 0, "", 0, -1) & "," & .flg)                                    ' スケジュール実行
            ' 記録開始時刻                       "SCHESTATx,xx"
            For chno = 1 To 3
                ' The start time is read as a string of two-character slices: slot chno takes
                ' Substring((chno - 1) * 2, 2). Slot 1 reads indexes 0–1, slot 2 reads 2–3 and
                ' slot 3 reads 4–5. So .st must hold at least six characters, or Substring throws
                ' and nothing from this method is written.
                sb.AppendLine(GetCsvCmd("SCHESTAT", chno, "", 0, -1) & "," & .st.Substring((chno - 1) * 2, 2))     ' 記録開始時刻
            Next
            ' × "SCHESTAT11,xx" ×
            ' 記録終了時刻                       "SCHEENDTx,xx"
            For chno = 1 To 3
                ' The end time is sliced the same way: .ed needs at least six characters, and each
                ' slice becomes its own SCHEENDT key numbered 1 to 3.
                sb.AppendLine(GetCsvCmd("SCHEENDT", chno, "", 0, -1) & "," & .ed.Substring((chno - 1) * 2, 2))     ' 記録終了時刻
            Next
            ' × "SCHEENDT11,xx" ×
            ' 記録曜日
            For chno = 1 To 7
                ' Seven weekday entries are read from week(0) to week(6) and keyed 1 to 7.
                sb.AppendLine(GetCsvCmd("SCHEWEEK", chno, "", 0, -1) & "," & .week(chno - 1))                      ' 記録曜日
            Next
        End With

        '-----------
        ' CAL
        '-----------
        ' 手動校正
        ' 標準温度メモリ                     "FCALTEMP,xx.xxx"
        With PublicDefine.gParamTbl.calinf.fcal
            ' All three manual-calibration values are sp/dp pairs, so each of these lines carries
            ' two value fields.
            sb.AppendLine(GetCsvCmd("FCALTEMP", 0, "", 0, -1) & "," & .stdtemp.sp & "," & .stdtemp.dp)         ' 標準温度設定メモリ
            ' 校正開始温度設定メモリ             "FCALSTAT,x.xxx"
            sb.AppendLine(GetCsvCmd("FCALSTAT", 0, "", 0, -1) & "," & .starttemp.sp & "," & .starttemp.dp)     ' 校正開始温度設定メモリ
            ' 自動校正時間                       "FCALZVAL,xx.xxx"
            sb.AppendLine(GetCsvCmd("FCALZVAL", 0, "", 0, -1) & "," & .zval.sp & "," & .zval.dp)               ' 自動校正時間
        End With
        ' 自動校正
        ' 校正時間設定１                     "CALTIMER1,xx"
        ' 校正時間設定２                     "CALTIMER2,xx"
        With PublicDefine.gParamTbl.calinf.addcal
            ' The two timers share the CALTIMER key and differ only by the number 1 or 2 in the
            ' second argument.
            sb.AppendLine(GetCsvCmd("CALTIMER", 1, "", 0, -1) & "," & .t1)                                    ' 校正時間設定１
            sb.AppendLine(GetCsvCmd("CALTIMER", 2, "", 0, -1) & "," & .t2)                                    ' 校正時間設定２
        End With
        ' 校正対象スレーブ機器
        ' IPアドレスx                        "CALSLVIPx,xxx.xxx.xxx.xxx"
        ' 設定スロット番号                   "CALSLVSTx,xx"
        For chno = 1 To 3
            ' Three calibration slave entries, slave(0) to slave(2), each write an address and a
            ' slot number under numbers 1 to 3.
            With PublicDefine.gParamTbl.calinf.slave(chno - 1)
                sb.AppendLine(GetCsvCmd("CALSLVIP", chno, "", 0, -1) & "," & .adrs)                                    ' IPアドレス
                sb.AppendLine(GetCsvCmd("CALSLVST", chno, "", 0, -1) & "," & .sno)                                     ' 設定スロット番号
            End With
        Next

        '-----------
        ' ELSE
        '-----------
        ' 入出力
        ' ◇DO設定
        With PublicDefine.gParamTbl.elseinf
            ' アナンシェータを常時リレー設定
            ' 単位名称                           "RGSTUNITx,x"
            For chno = 1 To 20
                ' Twenty entries are read from unit(0) to unit(19). The With on elseinf stays open
                ' through the SP entries, so leading dots up to its End With refer to elseinf
                ' unless an inner With is open.
                sb.AppendLine(GetCsvCmd("RGSTUNIT", chno, "", 0, -1) & "," & .unit(chno - 1))                      ' 単位名称
            Next

            ' アナンシエータ設定
            ' 文字                               "MGxxTEXT,xxxxxxxxx"
            ' タイミング                         "MGxxTMNG,x"
            ' 対象チャネル番号                   "MGxxCHDI,xx"
            ' アラームNO                         "MGxxALRM,xx"
            For chno = 1 To 20
                ' Twenty messages are written, four lines each, 80 lines in all. The message
                ' number goes in the second argument, between the MG prefix and the suffix.
                With .msg(chno - 1)
                    sb.AppendLine(GetCsvCmd("MG", chno, "TEXT", 0, -1) & "," & .txt)                               ' 文字
                    sb.AppendLine(GetCsvCmd("MG", chno, "TMNG", 0, -1) & "," & .timing)                            ' タイミング
                    sb.AppendLine(GetCsvCmd("MG", chno, "CHDI", 0, -1) & "," & .no)                                ' 対象チャネル番号
                    sb.AppendLine(GetCsvCmd("MG", chno, "ALRM", 0, -1) & "," & .almno)                             ' アラームNO
                End With
            Next

            ' ◇DI設定
            ' DI機能 "DI01FUNC,xx"
            For chno = 1 To 9
                ' These DI entries share their prefix and numbering with the FNCT entries below,
                ' and only the suffix FUNC versus FNCT keeps the keys apart. Nine values are read,
                ' di(0) to di(8).
                sb.AppendLine(GetCsvCmd("DI", chno, "FUNC", 0, -1) & "," & .di(chno - 1))                          ' DI機能
            Next

            ' ◇フェイズ設定
            ' Cmn_DO設定                         "DO00CMDO,xx"
            If (Me.MenuDispRec.Checked = False) Then
                ' Runs only when the menu item is unchecked: one common DO value, then two
                ' operation-DI entries taken from phdi(0) and phdi(1).
                With PublicDefine.gParamTbl.elseinf
                    ' 多段設定で設定してある内容で該当項目を記録する
                    sb.AppendLine(GetCsvCmd("DO00CMDO", 0, "", 0, -1) & "," & .cmn_do)         ' DO設定
                    ' 操作DI設定                         "DI01FNCT,xx"
                    For chno = 1 To 2
                        sb.AppendLine(GetCsvCmd("DI", chno, "FNCT", 0, -1) & "," & .phdi(chno - 1))    ' 操作DI設定
                    Next
                End With
            End If

            ' プログラム表示設定
            With .tim
                ' .tim is a member of elseinf, because this block opens inside the outer elseinf
                ' With.
                sb.AppendLine(GetCsvCmd("PROGDISP", 0, "", 0, -1) & "," & .dsp)                                               ' プログラム表示設定
                sb.AppendLine(GetCsvCmd("PROGCOND", 0, "", 0, -1) & "," & .cond)                                              ' プログラム連動設定
                sb.AppendLine(GetCsvCmd("PROGCHNO", 0, "", 0, -1) & "," & .no)                                                ' 連動CH番号
                ' × "PROGCHNO,xx" ×
                sb.AppendLine(GetCsvCmd("PROGALNO", 0, "", 0, -1) & "," & .alm)                                               ' アラーム番号
                ' × "PROGALNO,x" ×
            End With

            ' 一覧表示設定
            With PublicDefine.gParamTbl.pdspinf
                ' ページ送りカーソル設定  PRIFDISPx "PRIFDISP,x"
                sb.AppendLine(GetCsvCmd("PRIFDISP", 0, "", 0, -1) & "," & .flg)           ' 一覧表示設定

                ' Eight list-display pages each write a title and a display value. Inside this
                ' nested block, .inf belongs to pdspinf, not to elseinf.
                For chno = 1 To 8
                    With .inf(chno - 1)
                        sb.AppendLine(GetCsvCmd("PRIFNAME", chno, "", 0, -1) & "," & .title)   ' 一覧表示設定タイトル
                        sb.AppendLine(GetCsvCmd("PRIFVALD", chno, "", 0, -1) & "," & .disp)    ' 一覧表示設定表示値
                    End With
                Next

            End With


            ' 特殊機能設定
            ' スーパーバイザリー DO設定 "SPxxDSTN,xx"
            For chno = 1 To 20
                ' Once the pdspinf block closes, the leading dot refers to elseinf again, so .spdo
                ' is read from elseinf for twenty entries.
                sb.AppendLine(GetCsvCmd("SP", chno, "DSTN", 0, -1) & "," & .spdo(chno - 1))        ' DO設定
            Next
        End With

        '-----------
        ' エラー検出設定
        '-----------
        If (Me.MenuDispRec.Checked = False) Then
            ' The error-detection settings live under phinf.err, next to the PH data, yet they are
            ' written by this method, and only in the unchecked state.
            With PublicDefine.gParamTbl.phinf
                ' オンディレイ                       "ERRDONDL,xx"
                sb.AppendLine(GetCsvCmd("ERRDONDL", 0, "", 0, -1) & "," & .err.ondelay)                 ' オンディレイ
                ' 電流出力                           "ERRDCURO,x"
                sb.AppendLine(GetCsvCmd("ERRDCURO", 0, "", 0, -1) & "," & .err.cout)                    ' 電流出力
                ' Six detection entries, err.inf(0) to err.inf(5), each give a detection line and
                ' a contact-output line, 12 lines in all.
                For chno = 1 To 6
                    ' 検出設定                       "ERRDDETCx,x"
                    sb.AppendLine(GetCsvCmd("ERRDDETC", chno, "", 0, -1) & "," & .err.inf(chno - 1).dect)       ' 検出設定
                    ' 接点出力                       "ERRDCONOx,x"
                    sb.AppendLine(GetCsvCmd("ERRDCONO", chno, "", 0, -1) & "," & .err.inf(chno - 1).contout)    ' 接点出力
                Next
            End With
        End If

        ' The whole buffer goes out in one write; the writer receives nothing from this method
        ' before this point.
        writer.Write(sb.ToString)

    End Sub

    ''' <summary>
    ''' Writes the PH parameter block only when MenuDispRec is unchecked. When it is checked, the
    ''' StringBuilder stays empty and the method writes nothing at all.
    ''' </summary>
    Private Sub WritePHParamToCsv(ByVal writer As System.IO.StreamWriter)
        Dim chno As Integer
        Dim sb As StringBuilder = New StringBuilder

        '-----------
        ' PH
        '-----------
        ' 各パラメータをWrite
        If (Me.MenuDispRec.Checked = False) Then
            ' 記録ボードモード以外では入力単位情報が有効なので記録する
            With PublicDefine.gParamTbl.phinf
                '************* 入力rec不要
                ' 入力単位                           "PH00ELEC,x"
                sb.AppendLine(GetCsvCmd("PH00ELEC", 0, "", 0, -1) & "," & .rcd.typ)                               ' 入力単位
                ' 小数点位置                         "PH00DECP,x"
                sb.AppendLine(GetCsvCmd("PH00DECP", 0, "", 0, -1) & "," & .rcd.dpt)                               ' 小数点位置
                ' 基準温度入力                       "PH00TMPI,x"
                sb.AppendLine(GetCsvCmd("PH00TMPI", 0, "", 0, -1) & "," & .rcd.tmpinp)                            ' 基準温度入力
                ' 基準温度表示                       "PH00TMPD,xx.xxx"
                sb.AppendLine(GetCsvCmd("PH00TMPD", 0, "", 0, -1) & "," & .rcd.tmpdsp)                            ' 基準温度表示
                ' ケーブルコンペンセーション         "PH00CABL,xxx.xxx"
                sb.AppendLine(GetCsvCmd("PH00CABL", 0, "", 0, -1) & "," & .rcd.cablerev.sp & "," & .rcd.cablerev.dp)   ' ケーブルコンペンセーション

                ' 校正設定（多段設定）（OK）
                ' 校正設定種別                           "PH00CALB,xx"
                sb.AppendLine(GetCsvCmd("PH00CALB", 0, "", 0, -1) & "," & .cali.mode)                       ' 校正設定種別
                ' パルス出力INT時間                      "PH00IVAL,x"
                sb.AppendLine(GetCsvCmd("PH00IVAL", 0, "", 0, -1) & "," & .cali.inter)                      ' パルス出力INT時間
                ' パルス出力下限値                       "PH00OUTL,xx.xxx"
                sb.AppendLine(GetCsvCmd("PH", 0, "OUTL", 0, -1) & "," & .cali.outlo.sp & "," & .cali.outlo.dp)       ' パルス出力下限値
                ' パルス出力上限値                       "PH00OUTH,xx.xxx"
                sb.AppendLine(GetCsvCmd("PH", 0, "OUTH", 0, -1) & "," & .cali.outhi.sp & "," & .cali.outhi.dp)       ' パルス出力上限値

                ' Two PH alarms, seven lines each. The alarm number goes in the fourth argument
                ' while the second stays 0, matching the PH00ALMMx sample key.
                For chno = 1 To 2
                    ' アラーム設定（多段設定でOK）
                    With .alm(chno - 1)
                        ' アラーム
                        ' 設定項目                "PH00ALMMx,x"
                        sb.AppendLine(GetCsvCmd("PH", 0, "ALMM", chno, -1) & "," & .flg)                    ' 設定項目
                        ' アラーム設定値          "PH00ALMVx,xx.xxx"
                        sb.AppendLine(GetCsvCmd("PH", 0, "ALMV", chno, -1) & "," & .value.sp & "," & .value.dp)    ' アラーム設定値
                        ' 解除値                  "PH00ALMHx,xx.xxx"
                        sb.AppendLine(GetCsvCmd("PH", 0, "ALMH", chno, -1) & "," & .hys.sp & "," & .hys.dp)    ' 解除値
                        ' ディレイ時間設定        "PH00ALMDx,xx" RT200Sはディレイなし
                        sb.AppendLine(GetCsvCmd("PH", 0, "ALMD", chno, -1) & "," & .almdelay)         ' ディレイ時間設定
                        ' アラームリレー動作      "PH00ALMIx,x"
                        sb.AppendLine(GetCsvCmd("PH", 0, "ALMI", chno, -1) & "," & .interrup)         ' アラームリレー動作
                        ' スーパーバイザリータイマ "PH00ALMSx,x"
                        sb.AppendLine(GetCsvCmd("PH", 0, "ALMS", chno, -1) & "," & .almcyc)         ' スーパーバイザリータイマ
                        ' スーパーバイザリータイマ時の動作    "PH00ALMTx,xx"
                        sb.AppendLine(GetCsvCmd("PH", 0, "ALMT", chno, -1) & "," & .almontim)         ' スーパーバイザリータイマ時の動作
                    End With
                Next

                ' ホールド設定
                ' 記録ホールド設定       "PH00HLDR,x"
                sb.AppendLine(GetCsvCmd("PH00HLDR", 0, "", 0, -1) & "," & .hld.rec)                           ' 記録ホールド設定
                ' アラームホールド設定   "PH00HLDA,x"
                sb.AppendLine(GetCsvCmd("PH00HLDA", 0, "", 0, -1) & "," & .hld.alm)                           ' アラームホールド設定
                ' エラーホールド設定     "PH00HLDE,xxxx"
                sb.AppendLine(GetCsvCmd("PH00HLDE", 0, "", 0, -1) & "," & .hld.err)                           ' エラーホールド設定
                ' アナログ出力ホールド設定   "PH00HLDO,x"
                sb.AppendLine(GetCsvCmd("PH00HLDO", 0, "", 0, -1) & "," & .hld.out)                           ' アナログ出力ホールド設定

                ' Two PH channels, nine lines each, are read at index chno - 1 from three parallel
                ' arrays, dsp, msr and calc. All three need at least two entries.
                For chno = 1 To 2
                    ' 各CHの設定  x=1〜2

                    ' 名称設定（多段設定でOK）
                    ' 測定値名称     "PHxTAGL,xxxxxxxx"
                    sb.AppendLine(GetCsvCmd("PH", chno, "TAGL", 0, -1) & "," & .dsp(chno - 1).dtag)                                                  ' 測定値名称

                    ' 表示色設定     "PHxCOLR,xx"
                    sb.AppendLine(GetCsvCmd("PH", chno, "COLR", 0, -1) & "," & .dsp(chno - 1).dcolor)                                                ' 表示色設定

                    ' 下限値         "PHxSPLL,xxx.xxx"
                    sb.AppendLine(GetCsvCmd("PH", chno, "SPLL", 0, -1) & "," & .msr(chno - 1).sclL.sp & "," & .msr(chno - 1).sclL.dp)                ' 下限値
                    ' 上限値         "PHxSPLH,xx.xxx"
                    sb.AppendLine(GetCsvCmd("PH", chno, "SPLH", 0, -1) & "," & .msr(chno - 1).sclH.sp & "," & .msr(chno - 1).sclH.dp)                ' 上限値
                    ' 目盛数         "PHxSPLN,xx"
                    sb.AppendLine(GetCsvCmd("PH", chno, "SPLN", 0, -1) & "," & .msr(chno - 1).sclNo)                                                 ' 目盛数
                    ' 目盛線         "PHxSPPT,x"
                    sb.AppendLine(GetCsvCmd("PH", chno, "SPPT", 0, -1) & "," & .msr(chno - 1).linecnt)                                               ' 目盛線

                    ' 演算設定（多段設定でOK）
                    ' フィルター     "PHxFILT,x"
                    sb.AppendLine(GetCsvCmd("PH", chno, "FILT", 0, -1) & "," & .calc(chno - 1).filter)                                               ' フィルター
                    ' ラジオ測定     "PHxRTYP,x"
                    sb.AppendLine(GetCsvCmd("PH", chno, "RTYP", 0, -1) & "," & .calc(chno - 1).type)                                                 ' ラジオ測定
                    ' シフト値       "PHxOFST,xx.xxx"
                    sb.AppendLine(GetCsvCmd("PH", chno, "OFST", 0, -1) & "," & .calc(chno - 1).shift.sp & "," & .calc(chno - 1).shift.dp)            ' シフト値
                Next


                ' グループ設定（1個のパラメータとして扱う）
                ' グループ名設定 "GR1NAME,xxxxxxxx"
                sb.AppendLine(GetCsvCmd("GR", 1, "NAME", 0, -1) & "," & .grp.dname)                                                                  ' グループ名設定
                ' 縦軸境界線表示 "GR1VERT,x"
                sb.AppendLine(GetCsvCmd("GR", 1, "VERT", 0, -1) & "," & .grp.vtrd)                                                                   ' 縦軸境界線表示
                ' 横軸境界線表示 "GR1HORZ,x"
                sb.AppendLine(GetCsvCmd("GR", 1, "HORZ", 0, -1) & "," & .grp.htrd)                                                                   ' 横軸境界線表示
                ' ディジタル表示     "GR1DIGI,x"
                sb.AppendLine(GetCsvCmd("GR", 1, "DIGI", 0, -1) & "," & .grp.digi)                                                                   ' ディジタル表示

            End With

            ' This write sits inside the If, so in the checked state the caller gets no output at
            ' all from this method.
            writer.Write(sb.ToString)
        End If

    End Sub
#End Region

End Class
