' Exports the global system table to CSV lines of the form "command,value", appends a four-digit
' CRC line, and reads "command,value" entries back out of a keyed table with defaults for missing
' keys. GetCsvCmd builds every command key, so the writer and the readers must use the same key
' names and indices to match. The rest of the file handles the main form's menus and toolbar: copy
' and paste on the focused grid, option and engineering dialogs, the recorder or phase view
' switch, the display language and the window title. Language changes rewrite a settings XML file
' and restart the application, asking twice when there are unsaved edits.
Option Explicit On
Imports System.Xml
Imports System.Text
Imports System.IO
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.Security

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "STATIC"

#End Region

#Region "機能ファンクション"


    ''' <summary>
    ''' システムテーブルをCSV出力
    ''' </summary>
    ''' <param name="writer"></param>
    ''' <remarks></remarks>
    Private Sub WriteSystemToCSV(ByVal writer As StreamWriter)

        ' Loop counter reused by every array section; most sections number their keys i + 1 so the
        ' CSV indices start at 1.
        Dim i As Integer
        ' The whole table is built here and written with a single Write at the end, so nothing
        ' reaches the file if a property access throws part way through.
        Dim buf As StringBuilder
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'イーサネット設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'マスタ局ネットワークパラメータ
        buf = New StringBuilder


        ' Each entry becomes one line, e.g. GetCsvCmd("SYSTIPAD", 0) gives "SYSTIPAD00", so the
        ' line reads "SYSTIPAD00,<ip>". AppendLine ends it with Environment.NewLine.
        With gSystemTbl.ethernet1
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTIPAD", 0), .ip)
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTSNMK", 0), .subnet)
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTDFGY", 0), .gateway)
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTDNSS", 0), .dns)
            buf.AppendLine()
        End With
        'KeepAlive
        With gSystemTbl.ethernet2
            ' Numeric fields go through CStr so the value is written in its plain text form.
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTKPEN", 0), CStr(.ka))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTKPCY", 0), CStr(.kacyc))
            buf.AppendLine()
        End With
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'FTPユーザー登録設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        For i = 1 To 20
            ' FTP users are written for exactly 20 slots, keys 01 to 20 mapping to ftp(0) to
            ' ftp(19). This count is fixed, unlike the later sections, which follow each array's
            ' Length.
            With gSystemTbl.ftp(i - 1)
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTFTPU", i), .user)
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTFTPP", i), .pass)
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTFTPL", i), CStr(.level))
                buf.AppendLine()
            End With
        Next
        'SNTP設定
        With gSystemTbl.sntp3
            ' The sntp3 function flag is written before the sntp1 and sntp2 entries. The order
            ' only sets the line order in the file, because every line carries its own key.
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTNTPD", 0), CStr(.func))
            buf.AppendLine()
        End With

        With gSystemTbl.sntp1
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTSNTP", 0), CStr(.func))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTSNPS", 0), .adrs)
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTSNPC", 0), CStr(.cyc))
            buf.AppendLine()
        End With
        With gSystemTbl.sntp2
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTSNPB", 0), CStr(.setboot))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTSNPT", 0), CStr(.timezone))
            buf.AppendLine()
        End With

        'Modbus設定
        With gSystemTbl.modbus
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMBMD", 0), CStr(.mode))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMBST", 0), CStr(.sno))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTTCPT", 0), CStr(.rcvtout))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMBMS", 0), CStr(.ms))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMBSO", 0), CStr(.sndtout))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMBRC", 0), CStr(.recnct))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMBCY", 0), CStr(.cycle))
            buf.AppendLine()
        End With

        'RS485設定
        With gSystemTbl.rs485
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYST485S", 0), CStr(.speed))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYST485P", 0), CStr(.parity))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYST485B", 0), CStr(.stopbit))
            buf.AppendLine()
        End With


        'AI細目設定
        For i = 0 To gSystemTbl.rai.Length - 1
            ' AI detail entries use keys from i + 1, so rai(0) produces SYSTRACN01, SYSTRAST01,
            ' SYSTRATP01 and SYSTRACH01.
            With gSystemTbl.rai(i)
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTRACN", i + 1), CStr(.cnct))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTRAST", i + 1), CStr(.sno))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTRATP", i + 1), CStr(.typ))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTRACH", i + 1), CStr(.ch))
                buf.AppendLine()
            End With
        Next

        'Modbusマスタ設定
        For i = 0 To gSystemTbl.modmst.Length - 1
            With gSystemTbl.modmst(i)
                ' Six lines are written per Modbus master entry; an array of length 3 yields keys
                ' 01 to 03 for each of the six commands.
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMMST", i + 1), CStr(.sno))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMMAD", i + 1), CStr(.radr))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMMRK", i + 1), CStr(.rkind))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMMRT", i + 1), CStr(.rtyp))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMMDP", i + 1), CStr(.dpt))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMMRN", i + 1), CStr(.rnum))
                buf.AppendLine()
            End With
        Next

        'Modbusマスタデバイス設定
        For i = 0 To gSystemTbl.modmst1.Length - 1
            With gSystemTbl.modmst1(i)
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWIST", i + 1), CStr(.sno))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWIAD", i + 1), CStr(.adr))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWITY", i + 1), CStr(.styp))
                buf.AppendLine()
                ' SYSTWINO is filled from sch when styp is 0 and from scon otherwise, and the
                ' written value is one less than the stored one. For example, styp 0 with sch 5
                ' writes "SYSTWINO01,4". SYSTWITY is written just before it, so the type sits next
                ' to the number.
                If .styp = 0 Then
                    buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWINO", i + 1), CStr(.sch - 1))
                Else
                    buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWINO", i + 1), CStr(.scon - 1))
                End If
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWIRN", i + 1), CStr(.len))
                buf.AppendLine()
            End With
        Next

        'Modbusマスタコイル書込設定
        For i = 0 To gSystemTbl.modmst2.Length - 1
            With gSystemTbl.modmst2(i)
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWCVL", i + 1), CStr(.wrt))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWCWI", i + 1), CStr(.wid))
                buf.AppendLine()
            End With
        Next

        'Modbusマスタデータ書込設定
        For i = 0 To gSystemTbl.modmst3.Length - 1
            With gSystemTbl.modmst3(i)
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWDVL", i + 1), CStr(.wrt))
                buf.AppendLine()
                ' bnam is written without conversion. A comma inside it would add an extra field
                ' to this line.
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWDNM", i + 1), .bnam)
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWDWI", i + 1), CStr(.wid))
                buf.AppendLine()
            End With
        Next

        'Modbusマスタ拡張書込設定
        For i = 0 To gSystemTbl.modmst4.Length - 1
            With gSystemTbl.modmst4(i)
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWETM", i + 1), CStr(.tmg))
                buf.AppendLine()
                ' dchno and ano are written one lower than stored, the same offset used for
                ' SYSTWINO above.
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWENO", i + 1), CStr(.dchno - 1))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWEAL", i + 1), CStr(.ano - 1))
                buf.AppendLine()
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTWEWI", i + 1), CStr(.wid))
                buf.AppendLine()
            End With
        Next


        'LCD設定
        With gSystemTbl.lcd
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTLCDT", 0), CStr(.offtime))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTLCDA", 0), CStr(.actbright))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTLCDS", 0), CStr(.sleepbright))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTLCDR", 0), CStr(.almrecover))
            buf.AppendLine()
        End With

        'その他のパラメータ
        With gSystemTbl.other
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTFUNC", 0), CStr(.funckey))
            buf.AppendLine()
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTTYPE", 0), CStr(.filefmt))
            buf.AppendLine()
            ' Runs from 1 to Length so that each index i reads jumpmenu(i - 1) while the key
            ' counts from 01. A five-element array gives SYSTJMNU01 to SYSTJMNU05.
            For i = 1 To .jumpmenu.Length          ' .jumpmenu は 0から始まっているので「.jumpmenu.Length」はMAX+1
                buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTJMNU", i), CStr(.jumpmenu(i - 1)))
                buf.AppendLine()
            Next
            buf.AppendFormat("{0},{1}", GetCsvCmd("SYSTMODE", 0), CStr(.movemode))
            buf.AppendLine()
        End With


        ' Only writes into the caller's StreamWriter. Flushing and closing stay with the caller,
        ' which must happen before WriteCRC reopens the same file for appending.
        writer.Write(buf.ToString())

    End Sub


    ''' <summary>
    ''' CSV書き込み時のCRC書き込み
    ''' </summary>
    ''' <param name="fname"></param>
    ''' <remarks></remarks>
    Private Sub WriteCRC(ByVal fname As String)
        ' Takes the CRC value from GetCrcValue for the file as it stands, then appends it as the
        ' last entry. Anything written to the file after this call falls outside that value.
        Dim crcval As UInt16 = GetCrcValue(fname, 0)
        ' Hex gives uppercase digits with no padding. Prefixing four zeros and keeping the last
        ' four characters pads it, e.g. 0x1A3 gives "00001A3" and then "01A3". A UInt16 never
        ' needs more than four digits.
        Dim strval As String = "0000" + Hex(crcval)
        strval = strval.Substring(strval.Length - 4, 4)         ' 下位4桁を取得
        Dim writer As StreamWriter
        ' The file is reopened in append mode with the same code page choice as the culture: 949
        ' for Korean, and 932, the Japanese code page, for every other culture.
        If gCulture = "ko-KR" Then
            writer = New StreamWriter(fname, True, System.Text.Encoding.GetEncoding(949))
        Else        ' その他は日本語コードページを指定
            writer = New StreamWriter(fname, True, System.Text.Encoding.GetEncoding(932))
        End If
        ' The CRC line is written with no line break after it, so it is the file's final text.
        writer.Write(GetCsvCmd("ETCRCDAT", 0) + "," + strval)
        writer.Close()
    End Sub

    ''' <summary>
    ''' CSVから高速パラメータ取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCsvParam(ByVal idx As Integer, ByVal typ As CSVPRM_TYPE, ByVal key1 As String, Optional ByVal no1 As Integer = 0, Optional ByVal key2 As String = "", Optional ByVal no2 As Integer = 0, Optional ByVal no3 As Integer = -1) As String
        ' Looks up one field of a stored CSV entry. The key comes from GetCsvCmd with the same
        ' arguments the writer used, the entry is split on commas, and field idx is returned as
        ' text. A missing key gives "" for text or "0" for numbers, and any exception gives "".
        Dim cmd As String
        Dim param As String = ""
        Dim cols() As String

        ' e.g. key1 "SYSTFTPU" and no1 3 look up "SYSTFTPU03".
        cmd = GetCsvCmd(key1, no1, key2, no2, no3)
        Try
            'キーからパラメータ取得
            param = CStr(htParam.Item(cmd))
            ' In VB a string compared with Nothing is compared as "", so a stored empty value is
            ' treated the same as a missing key and falls through to the default.
            If param <> Nothing Then
                If typ = CSVPRM_TYPE.TYPE_CHAR Then
                    ' テキスト用（",1')
                    cols = param.Split(",", 1, StringSplitOptions.RemoveEmptyEntries)
                Else
                    ' Numeric entries are split on every comma, so idx selects one column, e.g.
                    ' "10,20,30" with idx 1 gives "20".
                    cols = Split(param, ",")                ' 分割
                End If
                ' An idx beyond the split fields throws. The Catch below turns that into "", which
                ' GetCsvParamInt then maps to 0.
                param = cols(idx)
            Else                                        ' 未登録項目はデフォルト値を設定
                If typ = CSVPRM_TYPE.TYPE_CHAR Then ' char型はブランク
                    param = ""
                Else                        '  int型は0
                    ' Split("0", ",")(0) is simply "0", the default for numeric fields.
                    param = Split("0", ",")(0)
                End If
            End If
        Catch ex As Exception
            param = ""
        End Try

        Return param

    End Function

    ''' <summary>
    ''' CSVからパラメータ取得(Int型)
    ''' </summary>
    ''' <param name="key1"></param>
    ''' <param name="no1"></param>
    ''' <param name="key2"></param>
    ''' <param name="no2"></param>
    ''' <param name="no3"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCsvParamInt(ByVal idx As Integer, ByVal typ As Integer, ByVal key1 As String, Optional ByVal no1 As Integer = 0, Optional ByVal key2 As String = "", Optional ByVal no2 As Integer = 0, Optional ByVal no3 As Integer = -1) As Integer

        ' Converts the text from GetCsvParam to Integer. Anything IsNumeric rejects, including ""
        ' from a missing text field or a failed lookup, becomes 0.
        Dim ret As Integer
        Dim val As String

        val = GetCsvParam(idx, typ, key1, no1, key2, no2, no3)
        ' IsNumeric accepts forms such as "1.5", which CInt then rounds, so a non-integer stored
        ' value is read as the nearest integer.
        If IsNumeric(val) Then
            ret = CInt(val)
        Else
            ret = 0
        End If

        Return ret
    End Function

    ''' <summary>
    ''' パラメータコマンド文字列作成
    ''' </summary>
    ''' <param name="key1"></param>
    ''' <param name="no1"></param>
    ''' <param name="key2"></param>
    ''' <param name="no2"></param>
    ''' <param name="no3"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCsvCmd(ByVal key1 As String, ByVal no1 As Integer, Optional ByVal key2 As String = "", Optional ByVal no2 As Integer = 0, Optional ByVal no3 As Integer = -1) As String
        ' Builds the lookup and output key: key1 plus no1, then optionally key2 plus no2, then
        ' optionally no3. "CNSTDAT" and "LOGCDAT" use three-digit numbers and the rest use two;
        ' values too large for the format print in full, e.g. 120 gives "120".
        Dim cmd As StringBuilder = New StringBuilder()
        ' Example: ("CNSTDAT", 5, "AB", 2, 7) gives "CNSTDAT005AB0207", while ("SYSTLCDT", 0)
        ' gives "SYSTLCDT00".
        If key1 = "CNSTDAT" Or key1 = "LOGCDAT" Then
            cmd.Append(key1 + no1.ToString("000"))
        Else
            cmd.Append(key1 + no1.ToString("00"))
        End If
        ' key2 is skipped when empty, and no2 is then ignored even if given.
        If key2 <> "" Then
            cmd.Append(key2 + no2.ToString("00"))
        End If
        ' no3 defaults to -1 so that it is left out. Passing 0 appends "00".
        If no3 >= 0 Then
            cmd.Append(no3.ToString("00"))
        End If

        Return cmd.ToString()
    End Function

#End Region

#Region "メニュー操作イベント"


    ''' <summary>
    ''' Walks every control collected from frmChild and copies from the ClsDgvEx grid that has
    ''' focus. If no grid has focus, nothing is copied.
    ''' </summary>
    Private Sub MenuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditCopy.Click
        Dim ctls() As Control

        ctls = GetAllControls(frmChild)
        For Each ctl As Control In ctls
            ' ClsDgvExタイプのコントロールに対してのみ処理実行
            If TypeOf ctl Is ClsDgvEx Then
                If ctl.Focused Then
                    ' フォーカスを持つコントロールが複数存在することはないはず
                    ' クリップボードへセットする文字列取得
                    frmChild.CopyToClipborad(CType(ctl, ClsDgvEx))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pastes into the focused ClsDgvEx grid only when the clipboard holds text starting with that
    ''' grid's Name. This keeps data copied from one grid out of a differently named grid.
    ''' </summary>
    Private Sub MenuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditPaste.Click
        Dim ctls() As Control
        Dim str As String

        ctls = GetAllControls(frmChild)
        For Each ctl As Control In ctls
            ' ClsDgvExタイプのコントロールに対してのみ処理実行
            If TypeOf ctl Is ClsDgvEx Then
                If ctl.Focused Then
                    ' フォーカスを持つコントロールが複数存在することはないはず
                    ' クリップボードデータとセル名が一致した場合のみペーストOK
                    ' クリップボードからテキストデータ取得
                    If Clipboard.ContainsText = False Then
                        ' Any failed check ends the search without pasting and without a message.
                        Exit For
                    Else
                        str = Clipboard.GetText()
                    End If
                    If String.IsNullOrEmpty(str) Then
                        Exit For
                    Else
                        If str.StartsWith(ctl.Name) = False Then
                            Exit For
                        End If
                    End If
                    frmChild.PasteFromClipborad(CType(ctl, ClsDgvEx))
                    ' Returns right after the paste so no further controls are examined.
                    Exit Sub
                End If
            End If
        Next
    End Sub

#End Region

#Region "操作イベント(オプション)"



    ''' <summary>
    ''' オプション設定メニュー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuDispOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDispOpt.Click
        ' The option dialog is shown modally and disposed here. Its result is not checked.
        Dim dlg As DlgOption = New DlgOption
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' エンジニアリングモード表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuDispEng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDispEng.Click
        ' The engineering dialog starts from the current measurement and phase flags. Only values
        ' changed under OK are applied, persisted and pushed to the views.
        Dim dlg As DlgEngineer = New DlgEngineer
        ' 計測モード
        dlg.EngMode = gRAIflg
        ' 位相モード
        dlg.PhMode = gPHflg


        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' 計測モード
            If gRAIflg <> dlg.EngMode Then
                gRAIflg = dlg.EngMode
                ' The global flag is updated and the child view refreshed before the registry
                ' write. A registry failure therefore leaves the new mode active for this session,
                ' with only an error message shown.
                CType(Me.ActiveMdiChild, FormChild).ChangeVisibleRAI()
                Try
                    Dim strReg As String = GetRegistryDir()
                    ' Stored under the value name "rai" in the key from GetRegistryDir, so the
                    ' setting can be read back on a later start.
                    My.Computer.Registry.SetValue(strReg, "rai", gRAIflg)
                Catch ex As Exception
                    MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
                End Try
            End If
            ' 位相モード
            If gPHflg <> dlg.PhMode Then
                gPHflg = dlg.PhMode
                ' ChangeVisibleMode sets the recorder or phase check from the new flag before the
                ' child view is told which one is selected.
                ChangeVisibleMode()
                CType(Me.ActiveMdiChild, FormChild).ChangeVisiblePh(MenuDispRec.Checked)
                Try
                    Dim strReg As String = GetRegistryDir()
                    My.Computer.Registry.SetValue(strReg, "mode", gPHflg)
                Catch ex As Exception
                    MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
                End Try
            End If

        End If

        dlg.Dispose()

    End Sub

    ''' <summary>
    ''' Hides and disables the recorder and phase menu items and their separator in every case, then
    ''' sets their checks from gPHflg. 0 selects recorder, and 1 or 2 select phase. Any other value
    ''' leaves the checks and the child view unchanged.
    ''' </summary>
    Private Sub ChangeVisibleMode()
        ToolStripSeparator5.Visible = False
        MenuDispRec.Enabled = False
        MenuDispPh.Enabled = False
        MenuDispRec.Visible = False
        MenuDispPh.Visible = False
        Select Case gPHflg
            Case 0
                MenuDispRec.Checked = True
                MenuDispPh.Checked = Not MenuDispRec.Checked
                CType(Me.ActiveMdiChild, FormChild).ChangeVisiblePh(MenuDispRec.Checked)
            Case 1
                MenuDispPh.Checked = True
                MenuDispRec.Checked = Not MenuDispPh.Checked
                CType(Me.ActiveMdiChild, FormChild).ChangeVisiblePh(MenuDispRec.Checked)
            Case 2
                MenuDispPh.Checked = True
                MenuDispRec.Checked = Not MenuDispPh.Checked
                CType(Me.ActiveMdiChild, FormChild).ChangeVisiblePh(MenuDispRec.Checked)
        End Select
    End Sub

    ''' <summary>
    ''' ツールバー表示メニュー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuDispTbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDispTbar.Click
        ' Flips the menu check and the toolbar's visibility together, so the two stay in step.
        Dim f As Boolean = Not MenuDispTbar.Checked
        MenuDispTbar.Checked = f
        Tbar1.Visible = f
    End Sub

    ''' <summary>
    ''' レコーダ表示ボタン押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuDispRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDispRec.Click
        ' Recorder and phase are exclusive: selecting one unchecks the other. The child view
        ' receives True for recorder and False for phase.
        MenuDispRec.Checked = True
        MenuDispPh.Checked = Not MenuDispRec.Checked
        CType(Me.ActiveMdiChild, FormChild).ChangeVisiblePh(MenuDispRec.Checked)
    End Sub

    ''' <summary>
    ''' 位相表示ボタン押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuDispPh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDispPh.Click
        MenuDispPh.Checked = True
        MenuDispRec.Checked = Not MenuDispPh.Checked
        CType(Me.ActiveMdiChild, FormChild).ChangeVisiblePh(MenuDispRec.Checked)
    End Sub

#End Region

#Region "操作イベント(表示言語)"


    ''' <summary>
    ''' 日本語表示メニュー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuLangJa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLangJa.Click

        ' Picking the language already in use does nothing. The same flow repeats for each
        ' language: confirm restart, confirm loss of edits when gEditFlg is set, write the code,
        ' restart.
        If MenuLangJa.Checked = True Then
            Exit Sub
        End If

        ' 再起動メッセージ
        Dim strmsg As String = GetXmlMsg(gCulture, "msg", 5)

        If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "") = Windows.Forms.DialogResult.OK Then
            ' 編集中なら再度メッセージ表示
            If gEditFlg = True Then
                ' 編集中です。変更内容が失われます。継続しますか？
                strmsg = GetXmlMsg(gCulture, "msg", 4)
                If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "") = Windows.Forms.DialogResult.OK Then
                    ' Clearing the edit flag records that the user accepted losing the unsaved
                    ' changes before the restart.
                    gEditFlg = False
                Else
                    Exit Sub
                End If
            End If
            ' The restart happens only when the settings file was written; on failure SetXmlLang
            ' has already shown the error.
            If SetXmlLang("ja-JP") = True Then
                Application.Restart()
            End If
        End If
    End Sub

    ''' <summary>
    ''' 英語表示メニュー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuLangEn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLangEn.Click

        If MenuLangEn.Checked = True Then
            Exit Sub
        End If

        ' 再起動メッセージ
        Dim strmsg As String = GetXmlMsg(gCulture, "msg", 5)

        If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "") = Windows.Forms.DialogResult.OK Then
            ' 編集中なら再度メッセージ表示
            If gEditFlg = True Then
                ' 編集中です。変更内容が失われます。継続しますか？
                strmsg = GetXmlMsg(gCulture, "msg", 4)
                If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "") = Windows.Forms.DialogResult.OK Then
                    gEditFlg = False
                Else
                    Exit Sub
                End If
            End If
            ' Same flow as the Japanese handler, writing "en-US".
            If SetXmlLang("en-US") = True Then
                Application.Restart()
            End If
        End If
    End Sub


    ''' <summary>
    ''' チェコ語表示メニュー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuLangCs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLangCs.Click

        If MenuLangCs.Checked = True Then
            Exit Sub
        End If

        ' 再起動メッセージ
        Dim strmsg As String = GetXmlMsg(gCulture, "msg", 5)

        If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "") = Windows.Forms.DialogResult.OK Then
            ' 編集中なら再度メッセージ表示
            If gEditFlg = True Then
                ' 編集中です。変更内容が失われます。継続しますか？
                strmsg = GetXmlMsg(gCulture, "msg", 4)
                If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "") = Windows.Forms.DialogResult.OK Then
                    gEditFlg = False
                Else
                    Exit Sub
                End If
            End If
            ' Same flow, writing "cs-CZ".
            If SetXmlLang("cs-CZ") = True Then
                Application.Restart()
            End If
        End If
    End Sub

    ''' <summary>
    ''' 中国語(中国)表示メニュー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuLangZh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLangZh.Click

        If MenuLangZh.Checked = True Then
            Exit Sub
        End If

        ' 再起動メッセージ
        Dim strmsg As String = GetXmlMsg(gCulture, "msg", 5)

        If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "") = Windows.Forms.DialogResult.OK Then
            ' 編集中なら再度メッセージ表示
            If gEditFlg = True Then
                ' 編集中です。変更内容が失われます。継続しますか？
                strmsg = GetXmlMsg(gCulture, "msg", 4)
                If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "") = Windows.Forms.DialogResult.OK Then
                    gEditFlg = False
                Else
                    Exit Sub
                End If
            End If
            ' Same flow, writing "zh-CN".
            If SetXmlLang("zh-CN") = True Then
                Application.Restart()
            End If
        End If
    End Sub

    ''' <summary>
    ''' 韓国語表示メニュー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuLangKo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLangKo.Click

        If MenuLangKo.Checked = True Then
            Exit Sub
        End If

        ' 再起動メッセージ
        Dim strmsg As String = GetXmlMsg(gCulture, "msg", 5)

        If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "") = Windows.Forms.DialogResult.OK Then
            ' 編集中なら再度メッセージ表示
            If gEditFlg = True Then
                ' 編集中です。変更内容が失われます。継続しますか？
                strmsg = GetXmlMsg(gCulture, "msg", 4)
                If MsgBoxEx(Me, strmsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "") = Windows.Forms.DialogResult.OK Then
                    gEditFlg = False
                Else
                    Exit Sub
                End If
            End If
            ' Same flow, writing "ko-KR". WriteCRC checks this culture string to pick its code
            ' page.
            If SetXmlLang("ko-KR") = True Then
                Application.Restart()
            End If
        End If
    End Sub

    ''' <summary>
    ''' 表示言語設定（XMLファイル書き換え）
    ''' </summary>
    ''' <param name="code"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetXmlLang(ByVal code As String) As Boolean
        ' Writes the culture code into the /data/lang node of the settings file, returning True on
        ' success. Any failure shows the exception message and returns False, so the caller skips
        ' the restart.
        Dim mydoc As XmlDocument = New XmlDocument
        Dim strUser As String

        ' With no resolver, the document does not fetch external resources such as DTDs while
        ' loading.
        mydoc.XmlResolver = Nothing
        Try
            strUser = Environment.UserDomainName + "\" + Environment.UserName
            ' AddFileSecurity is called with full control for the current domain user before the
            ' file is loaded and saved.
            AddFileSecurity(FXML_SETING, strUser, FileSystemRights.FullControl, AccessControlType.Allow)
            mydoc.Load(FXML_SETING)
            ' If the file has no /data/lang node, SelectSingleNode returns Nothing and the
            ' assignment throws. The Catch reports that and the method returns False.
            mydoc.SelectSingleNode("/data/lang").InnerText = code
            mydoc.Save(FXML_SETING)
            Return True
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            Return False
        End Try
    End Function

    Private Sub MenuHelpVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpVer.Click
        ' Uses the form's default instance, shown modally.
        DlgAbout.ShowDialog()
    End Sub
#End Region

#Region "操作イベント（ToolBar）"

    Private Sub TbarOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbarOpen.Click
        ' Each toolbar button triggers the matching menu item's click, so the menu handlers hold
        ' the only copy of the logic.
        MenuFileOpen.PerformClick()
    End Sub

    Private Sub TbarSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbarSave.Click
        MenuFileSave.PerformClick()
    End Sub

    Private Sub TbarCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbarCopy.Click
        MenuEditCopy.PerformClick()
    End Sub

    Private Sub TbarPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbarPaste.Click
        MenuEditPaste.PerformClick()
    End Sub

#End Region

#Region "フォームタイトル設定"

    ''' <summary>
    ''' フォームタイトル設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DispTitle()

        ' The title shows the loaded setup path after the application title when a path is set,
        ' and only the title when it is empty.
        If gSetupPath <> "" Then
            Me.Text = String.Format("{0} - {1}", MyTitle, gSetupPath)
        Else
            Me.Text = MyTitle
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Disposes the designer's component container, and the Finally makes sure the base form is
    ''' disposed even if that throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
