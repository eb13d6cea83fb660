' Exports the form's loaded trend records, events and comments to CSV files, and prints or
' previews the graph. Each export picks ';' as the field separator when the decimal mark is a
' comma, and ',' otherwise. It then deletes any existing file, opens a StreamWriter whose code
' page depends on gCulture, builds text in a StringBuilder, and returns 0 or -1 after showing any
' exception message. PrintGraph works out the page count from RecCnt and the visible span
' StIdx..EdIdx and saves that span in bakStIdx/bakEdIdx. It then opens either the preview, whose
' Closed handler calls PrintGraph again, or the print dialog. PrintDoc_PrintPage moves StIdx/EdIdx
' one span per page and restores them after the last page.
Partial Public Class FormRecord
    Inherits System.Windows.Forms.Form

    '***************************************************************************************************
    '  [ ﾌｧｲﾙ出力処理 ]
    '***************************************************************************************************
    '---------------------------------------------------------------------------------------------------
    '   概要:時系列ﾃﾞｰﾀCSV出力
    '   引数: FPath     (I)出力ﾌｧｲﾙﾊﾟｽ
    '       : Hed       (I)ﾍｯﾀﾞ出力選択
    '       : Rng       (I)出力範囲指定 0:全データ 1:範囲指定出力
    '       : StTim     (I)範囲指定の開始
    '       : EdTim     (I)範囲指定の終了
    '   戻値: 0:正常 負:エラー
    '---------------------------------------------------------------------------------------------------
    Public Function OutputTrendCSV(ByVal fpath As String, ByVal hed As Integer,
                                   ByVal rng As Integer, ByVal sttim As Date, ByVal edtim As Date) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim Dat As String = ""
        Dim da As Date
        Dim err As Integer = 0
        Dim sb As New System.Text.StringBuilder()
        Dim screenLCID As Integer = PublicModule.GetUserLCID()
        Dim Sprt As String

        ' The separator is chosen against the user's decimal mark, so a value such as 1,5 written
        ' for a comma-decimal locale stays in one field instead of splitting into two columns.
        If New System.Globalization.CultureInfo(screenLCID).NumberFormat.NumberDecimalSeparator = "," Then
            Sprt = ";"
        Else
            Sprt = ","
        End If

        Try
            ' A file that cannot be deleted (locked, read-only) is reported and -1 is returned
            ' before any writer exists, so no writer is left open on this path.
            If System.IO.File.Exists(fpath) = True Then Kill(fpath)
        Catch ex As Exception
            PublicModule.MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation)
            Return -1
        End Try

        Dim sw As System.IO.StreamWriter
        ' The code page follows gCulture: 949 for ko-KR, 65001 (UTF-8) for zh-CN, and 932 for
        ' every other culture. The writer is created outside the Try below, so an exception while
        ' opening it is not caught here and reaches the caller.
        If gCulture = "ko-KR" Then
            sw = New System.IO.StreamWriter(fpath, False, System.Text.Encoding.GetEncoding(949))
        ElseIf gCulture = "zh-CN" Then
            sw = New System.IO.StreamWriter(fpath, False, System.Text.Encoding.GetEncoding(65001))
        Else
            sw = New System.IO.StreamWriter(fpath, False, System.Text.Encoding.GetEncoding(932))
        End If

        Try
            ' The header block is written only when hed is 1. It holds the serial number, the
            ' software version, the cycle text, the channel table and the group table, each table
            ' followed by a blank line. It is flushed to sw before the column headings.
            If hed = 1 Then
                Dim ly As DispFmtDef.stLinkData = fLink
                Dim aXmlMsg() As String

                ' GetXmlMsg returns captions joined by commas. They are split on "," whatever Sprt
                ' is, and message 8 must supply at least three captions for the indexes below.
                aXmlMsg = Split(GetXmlMsg(gCulture, "csv", 8), ",")
                sb.Append(aXmlMsg(0))
                sb.Append(Sprt)
                sb.Append("""" & ly.serialno & """")
                sb.AppendLine()
                sb.Append(aXmlMsg(1))
                sb.Append(Sprt)
                sb.Append("""" & ly.softversion & """")
                sb.AppendLine()
                sb.Append(aXmlMsg(2))
                sb.Append(Sprt)
                sb.Append(GetCycStr())
                sb.AppendLine()

                aXmlMsg = Split(GetXmlMsg(gCulture, "csv", 2), ",")
                For i = 0 To aXmlMsg.Length - 1
                    sb.Append(aXmlMsg(i))
                    sb.Append(Sprt)
                Next
                ' Only the last character is examined, so the trailing separator left by the loop
                ' is dropped; e.g. "A;B;" becomes "A;B". This works because Sprt is always one
                ' character.
                sb.Replace(Sprt, "", sb.Length - 1, 1)
                sb.AppendLine()

                ' One row is written for each channel whose typ is non-zero. The number is the
                ' index plus one in two digits, so index 4 gives "05". Text fields are quoted with
                ' inner quotes doubled, so a unit 5"in is written as "5""in".
                For i = 0 To ly.ch.Length - 1
                    With ly.ch(i)
                        If .typ <> 0 Then
                            sb.Append(Format(CInt(i + 1), "00"))
                            sb.Append(Sprt)
                            sb.Append(GetRecTypStr(.typ))
                            sb.Append(Sprt)
                            ' cidx indexes ColorTbl directly, so it must lie within that table.
                            sb.Append(ColorTbl(.cidx).cname)
                            sb.Append(Sprt)
                            sb.Append(.dpt)
                            sb.Append(Sprt)
                            sb.Append(.recrngL)
                            sb.Append(Sprt)
                            sb.Append(.recrngH)
                            sb.Append(Sprt)
                            Dat = """" & Replace(.unit, """", """""") & """"
                            sb.Append(Dat)
                            sb.Append(Sprt)
                            Dat = """" & Replace(.tagno, """", """""") & """"
                            sb.Append(Dat)
                            sb.Append(Sprt)
                            Dat = """" & Replace(.longtag, """", """""") & """"
                            sb.Append(Dat)
                            sb.AppendLine()
                        End If
                    End With
                Next
                sb.AppendLine()

                aXmlMsg = Split(GetXmlMsg(gCulture, "csv", 9), ",")
                For i = 0 To aXmlMsg.Length - 1
                    sb.Append(aXmlMsg(i))
                    sb.Append(Sprt)
                Next
                sb.Replace(Sprt, "", sb.Length - 1, 1)
                sb.AppendLine()

                ' One row is written for each visible group button. The first cell is "Sub" when
                ' rectyp is 2 and the two-digit group number otherwise. It is followed by the
                ' twelve channel numbers tagdat(i, 0..11) and the quoted button caption.
                For i = 0 To RadioGrp.Length - 1
                    If RadioGrp(i).Visible = True Then
                        If fLink.rectyp = 2 Then
                            sb.Append("Sub")
                            sb.Append(Sprt)
                        Else
                            sb.Append(Format(CInt(i + 1), "00"))
                            sb.Append(Sprt)
                        End If
                        For j = 0 To 11
                            sb.Append(Format(tagdat(i, j).ch, "00"))
                            sb.Append(Sprt)
                        Next
                        Dat = """" & Replace(RadioGrp(i).Text, """", """""") & """"
                        sb.Append(Dat)
                        sb.AppendLine()
                    End If
                Next
                sb.AppendLine()

                sw.Write(sb.ToString())
            End If

            ' The column-heading section is written whether or not the header was, starting from a
            ' cleared builder.
            sb.Length = 0
            Dim aXmlMsg2() As String = Split(GetXmlMsg(gCulture, "csv", 3), ",")
            For i = 0 To aXmlMsg2.Length - 1
                sb.Append(aXmlMsg2(i))
                sb.Append(Sprt)
            Next

            sb.Append("[ms]")
            sb.Append(Sprt)
            ' The heading loops stop at index 47, while the data rows below loop over
            ' fLink.ch.Length. Headings and data therefore line up when ch has 48 entries.
            For i = 0 To 47
                With fLink.ch(i)
                    If .typ <> 0 Then
                        ' The label is GeneralTbl(0) followed by the channel number, e.g. the
                        ' prefix plus "3" for index 2. A typ 1 channel gets the label twice
                        ' because each of its records carries two values, dat(ridx, 0) and
                        ' dat(ridx, 1).
                        Dat = GeneralTbl(0) & (i + 1).ToString()
                        sb.Append(Dat)
                        sb.Append(Sprt)
                        If .typ = 1 Then
                            sb.Append(Dat)
                            sb.Append(Sprt)
                        End If
                    End If
                End With
            Next
            sb.Replace(Sprt, "", sb.Length - 1, 1)
            sb.AppendLine()
            ' The three leading empty cells sit above the date, time and [ms] columns of the data
            ' rows, so the units fall under their channel columns.
            sb.Append(Sprt & Sprt & Sprt)
            For i = 0 To 47
                With fLink.ch(i)
                    If .typ <> 0 Then
                        Dat = """" & Replace(.unit, """", """""") & """"
                        sb.Append(Dat)
                        sb.Append(Sprt)
                        If .typ = 1 Then
                            sb.Append(Dat)
                            sb.Append(Sprt)
                        End If
                    End If
                End With
            Next
            sb.Replace(Sprt, "", sb.Length - 1, 1)
            sb.AppendLine()
            sb.Append(Sprt & Sprt & Sprt)
            ' The type row follows the same column layout: typ 1 fills its two columns with
            ' GetRecTbl(0) and GetRecTbl(1), and typ 2 and 3 fill one column each.
            For i = 0 To 47
                Select Case fLink.ch(i).typ
                    Case 1
                        sb.Append(GetRecTbl(0))
                        sb.Append(Sprt)
                        sb.Append(GetRecTbl(1))
                        sb.Append(Sprt)
                    Case 2
                        sb.Append(GetRecTbl(2))
                        sb.Append(Sprt)
                    Case 3
                        sb.Append(GetRecTbl(3))
                        sb.Append(Sprt)
                End Select
            Next
            sb.Replace(Sprt, "", sb.Length - 1, 1)
            sb.AppendLine()


            sw.Write(sb.ToString())   'ﾌｧｲﾙ出力

            Dim GrHMrgn As Integer
            ' Max with 1 keeps the Mod below from dividing by zero when PBar.Maximum is smaller
            ' than GRH_MRG. With a Maximum of 1000 and a GRH_MRG of 10, the bar is refreshed every
            ' 100 rows.
            GrHMrgn = dlgRead.PBar.Maximum \ GRH_MRG            'ﾌﾟﾛｸﾞﾚｽﾊﾞｰを10等分にする
            GrHMrgn = Math.Max(GrHMrgn, 1)

            For i = 0 To fDispRec.Length - 1
                da = fDispRec(i).rectime
                ' Records are kept when sttim <= rectime <= edtim at whole-second resolution, both
                ' ends included. rng is not consulted, so the caller's times always bound the
                ' export; GetStEdTime supplies the first and last record times for a full export.
                If DateDiff(DateInterval.Second, sttim, da) >= 0& And DateDiff(DateInterval.Second, da, edtim) >= 0& Then
                    sb.Length = 0
                    With fDispRec(i)
                        ' Each record becomes one line of date, time and a three-digit millisecond
                        ' field, followed by the channel values.
                        sb.Append(PublicModule.DateFmtConv(.rectime, DateFmt, 1))
                        sb.Append(Sprt)
                        sb.Append(Format(.rectime, PublicDefine.FMT_TIME))
                        sb.Append(Sprt)
                        ' When reccyc is 1, the stored msec is treated as tenths of a second, so 5
                        ' becomes "500". Every other cycle writes "000".
                        If fLink.reccyc = 1 Then
                            sb.Append(Format(.msec, "") & "00")
                        Else
                            sb.Append("000")
                        End If
                        sb.Append(Sprt)
                        For j = 0 To fLink.ch.Length - 1
                            With fLink.ch(j)
                                If .typ <> 0 Then
                                    ' ridx selects the record's row in dat. ChDatCnvCSV formats
                                    ' the value with the channel's decimal places dpt and its
                                    ' index j.
                                    sb.Append(ChDatCnvCSV(fDispRec(i).dat(.ridx, 0), .dpt, j))
                                    sb.Append(Sprt)
                                    If .typ = 1 Then
                                        sb.Append(ChDatCnvCSV(fDispRec(i).dat(.ridx, 1), .dpt, j))
                                        sb.Append(Sprt)
                                    End If
                                End If
                            End With
                        Next
                        sb.Replace(Sprt, "", sb.Length - 1, 1)
                    End With
                    sb.AppendLine()
                    ' Each row goes to the file as soon as it is built, so the builder only ever
                    ' holds one row at a time.
                    sw.Write(sb.ToString())   'ﾌｧｲﾙ出力
                    m += 1
                    If m Mod GrHMrgn = 0 Then
                        dlgRead.PBar.Value = m
                        dlgRead.Refresh()
                    End If
                End If
            Next

        Catch ex As Exception
            ' Rows written before the failure remain in the file. Finally closes the writer on
            ' both the success and the failure path.
            PublicModule.MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation)
            err = -1
        Finally
            sw.Close()
        End Try
        Return err
    End Function
    '---------------------------------------------------------------------------------------------------
    '   概要:ｲﾍﾞﾝﾄCSV出力
    '   引数: FPath     (I)出力ﾌｧｲﾙﾊﾟｽ
    '       : StTim     (I)範囲指定の開始
    '       : EdTim     (I)範囲指定の終了
    '       : Rng       (I)出力範囲指定 0:全データ 1:範囲指定出力
    '   戻値: 0:正常 負:エラー
    '---------------------------------------------------------------------------------------------------
    Public Function OutputEventCSV(ByVal fpath As String, ByVal sttim As Date,
                              ByVal edtim As Date, ByVal rng As Integer) As Integer
        Dim i As Integer
        Dim n As Integer
        Dim da As Date
        Dim err As Integer = 0
        Dim sb As New System.Text.StringBuilder()

        ' The gate is the grid's row count, while the rows themselves come from fEvtRec. An empty
        ' grid returns 0 without deleting or creating the file.
        If DgvAll.RowCount = 0 Then Return 0    'ﾚｺｰﾄﾞ無しは処理しない

        Dim screenLCID As Integer = PublicModule.GetUserLCID()
        Dim Sprt As String

        If New System.Globalization.CultureInfo(screenLCID).NumberFormat.NumberDecimalSeparator = "," Then
            Sprt = ";"
        Else
            Sprt = ","
        End If

        Try
            If System.IO.File.Exists(fpath) = True Then Kill(fpath)
        Catch ex As Exception
            PublicModule.MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation)
            Return -1
        End Try

        Dim sw As System.IO.StreamWriter
        If gCulture = "ko-KR" Then
            sw = New System.IO.StreamWriter(fpath, False, System.Text.Encoding.GetEncoding(949))
        ElseIf gCulture = "zh-CN" Then
            sw = New System.IO.StreamWriter(fpath, False, System.Text.Encoding.GetEncoding(65001))
        Else
            sw = New System.IO.StreamWriter(fpath, False, System.Text.Encoding.GetEncoding(932))
        End If
        sb.Length = 0

        Try
            Dim aXmlMsg() As String
            ' The event header carries serial number and version only, with no cycle line. A blank
            ' line and two caption rows from messages 4 and 10 follow it.
            aXmlMsg = Split(GetXmlMsg(gCulture, "csv", 8), ",")
            sb.Append(aXmlMsg(0))
            sb.Append(Sprt)
            sb.Append("""" & fLink.serialno & """")
            sb.AppendLine()
            sb.Append(aXmlMsg(1))
            sb.Append(Sprt)
            sb.Append("""" & fLink.softversion & """")
            sb.AppendLine()

            sb.AppendLine()
            aXmlMsg = Split(GetXmlMsg(gCulture, "csv", 4), ",")
            For i = 0 To aXmlMsg.Length - 1
                sb.Append(aXmlMsg(i))
                sb.Append(Sprt)
            Next
            sb.Replace(Sprt, "", sb.Length - 1, 1)
            sb.AppendLine()
            aXmlMsg = Split(GetXmlMsg(gCulture, "csv", 10), ",")
            For i = 0 To aXmlMsg.Length - 1
                sb.Append(aXmlMsg(i))
                sb.Append(Sprt)
            Next
            sb.Replace(Sprt, "", sb.Length - 1, 1)
            sb.AppendLine()

            sw.Write(sb.ToString())
            sb.Length = 0
            ' Unlike the trend export, the rows collect in sb and are written in one call after
            ' the loop.
            For i = 0 To fEvtRec.Length - 1
                With fEvtRec(i)
                    da = PublicModule.ConvToDate(.rectime)
                    ' And binds tighter than Or, so rng = 0 alone selects every record. Otherwise
                    ' both bounds must hold, e.g. with sttim 10:00:00 and edtim 10:05:00 a record
                    ' at 10:05:01 is skipped.
                    If rng = 0 Or DateDiff(DateInterval.Second, sttim, da) >= 0& And DateDiff(DateInterval.Second, da, edtim) >= 0& Then
                        sb.Append(PublicModule.DateFmtConv(da, DateFmt, 1))
                        sb.Append(Sprt)
                        sb.Append(Format(da, PublicDefine.FMT_TIME))
                        sb.Append(Sprt)
                        n = .evtno
                        ' Type 0 is an alarm row: kind, two-digit number, two-digit alarm level
                        ' and quoted status text. Type 2 looks up its text by number in the
                        ' "csvmsg" messages, and type 1 uses GetMsgStr. Any other type writes only
                        ' date and time.
                        If .evttyp = 0 Then
                            sb.Append(GetEvtCSV(0))
                            sb.Append(Sprt)
                            sb.Append(Format(n, "00"))
                            sb.Append(Sprt)
                            sb.Append(Format(CInt(.almlv), "00"))
                            sb.Append(Sprt)
                            sb.Append("""" & GetAlmCSV(.evtsts) & """")
                        ElseIf .evttyp = 2 Then
                            sb.Append(GetEvtCSV(2))
                            sb.Append(Sprt)
                            sb.Append("""" & GetXmlMsg(gCulture, "csvmsg", n) & """")
                        ElseIf .evttyp = 1 Then
                            sb.Append(GetEvtCSV(1))
                            sb.Append(Sprt)
                            sb.Append("""" & GetMsgStr(n) & """")
                        End If
                        sb.AppendLine()
                    End If
                End With
            Next
            sw.Write(sb.ToString())

        Catch ex As Exception
            PublicModule.MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation)
            err = -1
        Finally
            sw.Close()
        End Try
        Return err
    End Function
    '---------------------------------------------------------------------------------------------------
    '   概要:操作履歴/ｺﾒﾝﾄCSV出力
    '   引数: FPath     (I)出力ﾌｧｲﾙﾊﾟｽ
    '       : StTim     (I)範囲指定の開始
    '       : EdTim     (I)範囲指定の終了
    '       : Rng       (I)出力範囲指定 0:全データ 1:範囲指定出力
    '   戻値: 0:正常 負:エラー
    '---------------------------------------------------------------------------------------------------
    Public Function OutputCommentCSV(ByVal fpath As String, ByVal sttim As Date,
                                     ByVal edtim As Date, ByVal rng As Integer) As Integer
        Dim i As Integer
        Dim da As Date
        Dim err As Integer = 0
        Dim sb As New System.Text.StringBuilder()
        ' The row count of DgvCmt gates the export, and an empty grid returns 0 with the file
        ' untouched.
        If DgvCmt.RowCount = 0 Then Return 0    'ﾚｺｰﾄﾞ無しは処理しない

        Dim sprt As String
        ' The separator comes from CurrentUICulture here, not from the user LCID used by the other
        ' two exports. The same decimal mark is reused in the time column.
        Dim sysSprt As String = System.Globalization.CultureInfo.CurrentUICulture.NumberFormat.NumberDecimalSeparator
        If sysSprt = "," Then               'OSの小数点記号
            sprt = ";"
        Else
            sprt = ","
        End If

        Try
            If System.IO.File.Exists(fpath) = True Then Kill(fpath)
        Catch ex As Exception
            PublicModule.MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation)
            Return -1
        End Try

        Dim sw As System.IO.StreamWriter
        If gCulture = "ko-KR" Then
            sw = New System.IO.StreamWriter(fpath, False, System.Text.Encoding.GetEncoding(949))
        ElseIf gCulture = "zh-CN" Then
            sw = New System.IO.StreamWriter(fpath, False, System.Text.Encoding.GetEncoding(65001))
        Else
            sw = New System.IO.StreamWriter(fpath, False, System.Text.Encoding.GetEncoding(932))
        End If
        sb.Length = 0

        Try
            Dim aXmlMsg() As String

            aXmlMsg = Split(GetXmlMsg(gCulture, "csv", 8), ",")
            sb.Append(aXmlMsg(0))
            sb.Append(sprt)
            sb.Append("""" & fLink.serialno & """")
            sb.AppendLine()
            sb.Append(aXmlMsg(1))
            sb.Append(sprt)
            sb.Append("""" & fLink.softversion & """")
            sb.AppendLine()

            sb.AppendLine()
            aXmlMsg = Split(GetXmlMsg(gCulture, "csv", 5), ",")
            For i = 0 To aXmlMsg.Length - 1
                sb.Append(aXmlMsg(i))
                sb.Append(sprt)
            Next
            sb.Replace(sprt, "", sb.Length - 1, 1)
            sb.AppendLine()

            sw.Write(sb.ToString())
            sb.Length = 0
            For i = 0 To fDispCmt.Length - 1
                With fDispCmt(i)
                    ' Only entries with flg = 1 are exported.
                    If .flg = 1 Then
                        da = .rectime
                        If rng = 0 Or DateDiff(DateInterval.Second, sttim, da) >= 0& And DateDiff(DateInterval.Second, da, edtim) >= 0& Then
                            sb.Append(PublicModule.DateFmtConv(da, DateFmt, 1))
                            sb.Append(sprt)
                            ' The time column joins the formatted time, the decimal mark and msec.
                            ' With a comma mark, for example, it ends in ",7" for msec 7, and the
                            ' field separator is then ';'.
                            sb.Append(Format(da, PublicDefine.FMT_TIME) & sysSprt & Format(.msec, ""))
                            sb.Append(sprt)
                            sb.Append(Format(.chid, "00"))
                            sb.Append(sprt)
                            ' The comment text is quoted with inner quotes doubled, so commas,
                            ' semicolons and quotes inside it stay in one field.
                            sb.Append("""" & Replace(.dat, """", """""") & """")
                            sb.AppendLine()
                        End If
                    End If
                End With
            Next
            sw.Write(sb.ToString())   'ﾌｧｲﾙ出力
        Catch ex As Exception
            PublicModule.MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation)
            err = -1
        Finally
            sw.Close()
        End Try
        Return err
    End Function

    ''' <summary>
    ''' Returns the first record's time for n = 0 and the last record's time for any other n.
    ''' fDispRec must hold at least one record, or the index fails.
    ''' </summary>
    Public Function GetStEdTime(ByVal n As Integer) As Date
        If n = 0 Then
            Return fDispRec(0).rectime
        Else
            Return fDispRec(fDispRec.Length - 1).rectime
        End If
    End Function

    '***************************************************************************************************
    ' 【 ﾌﾟﾘﾝﾄ処理 】 Printing Process
    '***************************************************************************************************
    '''=========================================================================
    '''<summary>ｸﾞﾗﾌを印刷する</summary>
    '''<param name="preview"> プレビュー(1) グラフ印刷(0)</param>
    '''=========================================================================
    Public Sub PrintGraph(ByVal preview As Integer)
        ' Each call builds a fresh PrintDocument with the page handler attached, and the document
        ' is disposed at the end of this Sub.
        PrintDoc = New System.Drawing.Printing.PrintDocument
        AddHandler PrintDoc.PrintPage, AddressOf PrintDoc_PrintPage

        PrintDoc.DefaultPageSettings = PageSet
        PrintDoc.DefaultPageSettings.Landscape = True                '（縦横逆）
        ' StandardPrintController prints without the page-progress dialog that the default
        ' controller shows.
        PrintDoc.PrintController = New System.Drawing.Printing.StandardPrintController

        If fLink.prt.typ = 1 Then                               ' レポート印刷ならページは１
            PrintPageMax = 1
        Else                                                    ' グラフ印刷ならレコード件数からページ数を算出
            ' The page count is the ceiling of RecCnt divided by the visible span. For example,
            ' RecCnt 1000 with StIdx 0 and EdIdx 299 gives 1000 \ 300 = 3, plus 1 for the
            ' remainder of 100, so 4 pages.
            PrintPageMax = RecCnt \ (EdIdx - StIdx + 1)
            If (RecCnt Mod (EdIdx - StIdx + 1)) > 0 Then
                PrintPageMax += 1
            End If
        End If
        ' bakStIdx and bakEdIdx keep the screen span. PrintDoc_PrintPage computes every page from
        ' them and puts StIdx/EdIdx back after the last page.
        CurrentPage = 1                                         'ﾜｰｸのページ数（現在印刷中のページ）をクリア
        bakStIdx = StIdx
        bakEdIdx = EdIdx

        Try
            If preview = 1 Then
                '/* プレビュー表示するとき */
                PublicDefine.wkPrintOpt = fLink.prt                         '印刷設定
                Dim prev As New DlgPreview()
                With prev
                    .ppc.Document = PrintDoc                                    '印刷対象を通知
                    With .ppc.Document.PrinterSettings
                        '※プレビュー画面で現在設定されている印刷ページ範囲の初期値を反映するために必要
                        .MinimumPage = 1
                        .MaximumPage = PrintPageMax
                        .FromPage = .MinimumPage
                        .ToPage = .MaximumPage
                    End With
                    '※カレントのPrintDocumentの印刷ページ範囲設定を変更（コピーしてから操作しないと反映されない）
                    With .ppc.Document
                        .DefaultPageSettings.PrinterSettings.FromPage = .PrinterSettings.FromPage
                        .DefaultPageSettings.PrinterSettings.ToPage = .PrinterSettings.ToPage
                    End With

                    .ppc.Zoom = 1
                    .ppc.AutoZoom = True

                    .UpDwnPage.Maximum = PrintPageMax
                    ' A report is always one page, so the page spinner is disabled for it.
                    .UpDwnPage.Enabled = IIf(fLink.prt.typ = 1, False, True)

                    AddHandler prev.Closed, AddressOf DlgPreview_Closed         'dialogが閉じた後の処理を指定
                    ' The preview is modeless, so the parent form stays disabled until
                    ' DlgPreview_Closed enables it again.
                    MyBase.ParentForm.Enabled = False

                    .Show(Me)
                End With
            Else
                '/* ﾌﾟﾘﾝﾄﾀﾞｲｱﾛｸﾞの表示*/
                Dim PDialog As New System.Windows.Forms.PrintDialog
                With PDialog
                    .Document = PrintDoc
                    .UseEXDialog = True
                    .AllowSelection = False
                    If fLink.prt.typ = 1 Then
                        .AllowSomePages = False
                    Else
                        .AllowSomePages = True
                        With .PrinterSettings                               'ｸﾞﾗﾌ印刷のときは
                            .MinimumPage = 1
                            .MaximumPage = PrintPageMax
                            .FromPage = .MinimumPage
                            .ToPage = .MaximumPage
                        End With
                    End If
                End With

                If PDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The printer, copies and range chosen in the dialog become the document's
                    ' settings before printing.
                    PrintDoc.DefaultPageSettings.PrinterSettings = PDialog.PrinterSettings
                    With PDialog.PrinterSettings
                        If .PrintRange = Printing.PrintRange.SomePages Then
                            ' A range is rejected when both pages are below 1, both are above
                            ' PrintPageMax, or From exceeds To. Exit Try then skips Print. A
                            ' partly valid range such as 0 to 3 passes and is limited while
                            ' printing.
                            If (.FromPage < 1 And .ToPage < 1) _
                            Or (PrintPageMax < .FromPage And PrintPageMax < .ToPage) _
                            Or .FromPage > .ToPage Then        '入力された値の範囲が不正範囲の場合

                                Dim aXmlMsg As String = GetXmlMsg(gCulture, "msg", 18)          '指定した範囲に一致する頁は存在しません
                                MsgBoxEx(Me, aXmlMsg, MsgBoxStyle.Exclamation)
                                Exit Try
                            End If
                        End If
                        ' Print raises PrintPage once per page for as long as the handler sets
                        ' HasMorePages.
                        PrintDoc.Print()                                'ON_PRINTPAGE & ON_ENDPRINTが発生
                    End With
                End If
            End If
        Catch ex As Exception
            MsgBoxEx(Me, Err.Description, MsgBoxStyle.Critical)
        End Try
        ' The document and the last page bitmap are released on every path through this Sub.
        PrintDoc.Dispose()
        If imgPrint IsNot Nothing Then
            imgPrint.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' After the preview closes, the parent form is enabled and the work settings are applied. OK
    ''' opens the preview again with a recomputed page count, and Yes opens the print dialog through
    ''' PrintGraph(0). Any other result just ends.
    ''' </summary>
    Private Sub DlgPreview_Closed(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ParentForm.Enabled = True            '親フォームのdisableの解除
        fLink.prt = PublicDefine.wkPrintOpt                  'ワークの印刷設定を適用
        PageSet = PublicDefine.wkPageSet

        Dim result As DialogResult = CType(sender, DlgPreview).DialogResult
        Select Case result
            Case System.Windows.Forms.DialogResult.OK
                Call PrintGraph(1)
            Case System.Windows.Forms.DialogResult.Yes              '「印刷」ボタンが押された
                Call PrintGraph(0)                                  '真の印刷開始（全ページ）
        End Select
    End Sub

    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' For a page range, the first call moves CurrentPage to FromPage. Printing pages 3 to 4
        ' therefore starts at page 3 instead of 1.
        If fLink.prt.typ = 0 Then                                           'ｸﾞﾗﾌ印刷の場合
            If e.PageSettings.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.SomePages _
            And CurrentPage = 1 Then                                        'ページ指定印刷なら、現在印刷中のページを最初は指定されたページに設定
                CurrentPage = e.PageSettings.PrinterSettings.FromPage
            End If
        End If

        If imgPrint IsNot Nothing Then
            imgPrint.Dispose()
        End If
        ' The bitmap is sized to the margin area. Its size defines the rectangle that the white
        ' fill below leaves untouched.
        imgPrint = New Bitmap(e.MarginBounds.Width, e.MarginBounds.Height)
        e.Graphics.DrawImage(imgPrint, e.MarginBounds.Left, e.MarginBounds.Top)    '全体基準値をセット

        With e
            Dim g As System.Drawing.Graphics = e.Graphics
            Try
                If fLink.prt.typ = 0 Then                                    'ｸﾞﾗﾌ印刷の場合
                    ' Each page advances by the saved span, e.g. 0 to 299 gives page 2 as 300 to
                    ' 599, and the end is clipped to the last record RecCnt - 1.
                    StIdx = (CurrentPage - 1) * (bakEdIdx - bakStIdx + 1)
                    EdIdx = System.Math.Min(StIdx + (bakEdIdx - bakStIdx), RecCnt - 1)
                End If

                ' The translation puts the drawing origin at the top-left of the margins. It is
                ' reset before the fill so that the fill uses page coordinates.
                g.TranslateTransform(e.MarginBounds.Left, e.MarginBounds.Top)
                PrintImageDraw(g, e.MarginBounds.Left, e.MarginBounds.Top)
                g.ResetTransform()

                Dim dst As Drawing.Rectangle = .PageBounds
                ' Mono gives the portrait PageBounds for a landscape page; turned here so the fill
                ' below does not cover the right part of the graph.
                If .PageSettings.Landscape And dst.Width < dst.Height Then dst.Size = New Drawing.Size(dst.Height, dst.Width)
                Dim src As Drawing.Rectangle = New Drawing.Rectangle(.MarginBounds.Left, .MarginBounds.Top, imgPrint.Width + 1, imgPrint.Height + 1)
                Dim region As New Drawing.Region(dst)
                ' src lies inside the page, so the XOR leaves the page minus the margin area plus
                ' one pixel. Filling that area white clears anything drawn outside the margins.
                region.Xor(src)

                g.FillRegion(Brushes.White, region)             '上ｷﾞﾘｷﾞﾘ行の問題対応
                region.Dispose()

            Catch ex As Exception
                MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical)
            End Try

            ' e.Graphics belongs to the print controller, which still ends the page with it, so it is
            ' not disposed here.
            If fLink.prt.typ = 0 Then                               'ｸﾞﾗﾌ印刷の場合
                ' Printing stops at PrintPageMax or at the range's ToPage, and StIdx/EdIdx return
                ' to the screen span. For pages 2 to 3 of 4, page 2 asks for more, and page 3
                ' meets ToPage 3 and stops.
                If CurrentPage >= PrintPageMax _
                Or (.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages _
                    And .PageSettings.PrinterSettings.ToPage <= CurrentPage) Then
                    .HasMorePages = False
                    StIdx = bakStIdx
                    EdIdx = bakEdIdx
                Else
                    .HasMorePages = True
                    CurrentPage += 1
                End If
            Else
                ' A report is a single page.
                .HasMorePages = False
            End If
        End With
    End Sub

#Region "プリント変数"
#End Region

End Class
