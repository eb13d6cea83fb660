' Handles the File menu of the main form. It saves the parameter setup to a local file, and it
' reads or writes that setup on a device over Modbus TCP. SaveSetupFile pulls the values from the
' child form, writes four sections in a code page chosen by culture, appends a CRC, and records
' success in mSetupSaved. Reading sends command 111, downloads a file into the app data folder,
' and hands it to OpenSetupFile, which rebuilds the global tables only when the CRC matches.
' Writing saves that same temporary file, uploads it and then sends command 112, and
' SendParameterCmd runs the Modbus handshake for both commands.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set False at the start of every SaveSetupFile and True only after the CRC is written.
    ''' SaveSetupFile reports errors only by message box, so MenuFileWrite_Click reads this flag to
    ''' skip the upload after a failed save.
    ''' </summary>
    Private mSetupSaved As Boolean = False

    Private Sub MenuFileName_Click(sender As Object, e As EventArgs) Handles MenuFileName.Click

        ' A result of -1 from the child form's check stops the save before any dialog opens.
        If frmChild.ChkParamData() = -1 Then
            Exit Sub
        End If

        Dim sfile As New SaveFileDialog()

        sfile.Title = GetXmlMsg(gCulture, "title", 2)

        If MenuDispRec.Checked Then
            sfile.Filter = GetXmlMsg(gCulture, "filter_dps", 0)
        Else
            sfile.Filter = GetXmlMsg(gCulture, "filter_dsh", 0)
        End If

        sfile.FilterIndex = 1
        sfile.RestoreDirectory = True

        ' With no earlier path, the dialog suggests "Setup" plus the mode's extension. Otherwise
        ' it keeps the earlier name and folder but forces the extension to the current mode, so a
        ' previous "x.dsh" becomes "x.dps" when MenuDispRec is checked.
        If gSetupPath = "" Then
            Dim filename As String = "Setup"
            If MenuDispRec.Checked Then
                filename += ".dps"
            Else
                filename += ".dsh"
            End If
            sfile.FileName = filename
        Else
            sfile.FileName = Path.GetFileNameWithoutExtension(gSetupPath)
            sfile.InitialDirectory = Path.GetFullPath(Path.GetDirectoryName(gSetupPath))
            If MenuDispRec.Checked Then
                sfile.FileName += ".dps"
            Else
                sfile.FileName += ".dsh"
            End If
        End If

        If sfile.ShowDialog() = DialogResult.OK Then

            ' The path and title are updated even if the save below fails, because SaveSetupFile
            ' only shows the error.
            gSetupPath = sfile.FileName
            SaveSetupFile(gSetupPath)
            DispTitle()

        End If

        sfile.Dispose()
        sfile = Nothing

    End Sub

    Private Sub SaveSetupFile(ByVal spath As String)

        Dim stw As StreamWriter = Nothing
        mSetupSaved = False

        Try
            ' Copies the current edits from the child form into the tables before anything is
            ' written.
            frmChild.GetParamData()

            If Dir(spath) <> "" Then Kill(spath)

            ' Korean culture writes code page 949 and every other culture writes 932.
            ' OpenSetupFile makes the same choice, so a file reads correctly only under the
            ' culture that wrote it.
            If gCulture = "ko-KR" Then
                stw = New StreamWriter(spath, False, Encoding.GetEncoding(949))
            Else
                stw = New StreamWriter(spath, False, Encoding.GetEncoding(932))
            End If

            ' PARAMETER 出力
            WriteParameterToCSV(stw)

            ' 計算ch 出力
            WriteFormulaToCSV(stw)

            ' PH・ORP計算 出力
            WritePHParamToCsv(stw)

            ' システム 出力
            WriteSystemToCSV(stw)

            ' The writer is closed first so all text is on disk before WriteCRC processes the file
            ' by its path.
            stw.Close()

            WriteCRC(spath)

            gEditFlg = False
            mSetupSaved = True

        Catch ex As Exception
            ' mSetupSaved stays False here, which tells callers the file is missing or incomplete.
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            If stw IsNot Nothing Then
                stw.Close()
            End If
        End Try

    End Sub

    Private Sub MenuFileEnd_Click(sender As Object, e As EventArgs) Handles MenuFileEnd.Click

        Me.Close()

    End Sub

    Private Sub MenuFileRead_Click(sender As Object, e As EventArgs) Handles MenuFileRead.Click

        Dim DlgModbus As New DlgModbus()

        DlgModbus.rw = 0
        If DlgModbus.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Me.Cursor = Cursors.WaitCursor

            Dim cno As Integer = (DlgModbus.cno)

            ' AndAlso sends command 111 only when the old device file was deleted, and the
            ' download is tried only if both calls return 0.
            If (DeleteDspFile(Me, cno) = 0) AndAlso (SendParameterCmd(cno, 111) = 0) Then

                Dim sfile As String = "modprm"

                If MenuDispRec.Checked Then
                    sfile += ".dps"
                Else
                    sfile += ".dsh"
                End If

                ' The download goes to a fixed temporary name, "modprm" plus the mode's extension,
                ' in the app data folder, and MenuFileWrite_Click uses the same name.
                Dim pdir As String = GetAppDataPath("Recorder", My.Application.Info.AssemblyName)
                Dim spath As String = Path.Combine(pdir, sfile)

                If DownloadDspFile(Me, cno, spath) = 0 Then

                    Dim msg As String = GetXmlMsg(gCulture, "msg", 17)
                    MsgBoxEx(Me, msg, MsgBoxStyle.Information, "")

                    Try
                        ' OpenSetupFile returns 0 only after a full parse and a matching CRC, so
                        ' the child form is refreshed only with valid data.
                        If OpenSetupFile(spath) = 0 Then
                            frmChild.DispParamData()
                        End If

                    Catch ex As Exception
                        MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
                    End Try

                End If

            End If

            Me.Cursor = Cursors.Default

        End If

        DlgModbus.Dispose()

    End Sub

    Private Sub MenuFileWrite_Click(sender As Object, e As EventArgs) Handles MenuFileWrite.Click

        If frmChild.ChkParamData() = -1 Then
            Exit Sub
        End If

        Dim DlgModbus As New DlgModbus()

        DlgModbus.rw = 1
        If DlgModbus.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Me.Cursor = Cursors.WaitCursor

            Dim cno As Integer = (DlgModbus.cno)

            Dim sfile As String = "modprm"

            If MenuDispRec.Checked Then
                sfile += ".dps"
            Else
                sfile += ".dsh"
            End If

            Dim pdir As String = GetAppDataPath("Recorder", My.Application.Info.AssemblyName)
            Dim spath As String = Path.Combine(pdir, sfile)

            ' This save builds the exact file that is then uploaded.
            SaveSetupFile(spath)

            If mSetupSaved AndAlso UploadDspFile(Me, cno, spath) = 0 Then

                If SendParameterCmd(cno, 112) = 0 Then

                    Dim msg As String = GetXmlMsg(gCulture, "msg", 17)
                    MsgBoxEx(Me, msg, MsgBoxStyle.Information, "")

                Else
                    ' If the device rejects command 112, the uploaded file is removed from the
                    ' device again.
                    DeleteDspFile(Me, cno)
                End If

            End If

            Me.Cursor = Cursors.Default

        End If

        DlgModbus.Dispose()

    End Sub

    Private Function SendParameterCmd(ByVal vno As Integer, ByVal adrs As Short) As Integer

        Dim idat As UInt16
        Dim retc, i, j As Integer
        Dim msg As String
        Dim cl As TcpClient = Nothing

        Try
            ' tcpへ接続
            cl = New TcpClient(gSetup(vno).host, 502)
            Dim st As NetworkStream = cl.GetStream()

            ' 応答データフラグ(=0)要求
            retc = ModbusGetWordData(Me, st, gSetup(vno).stno, &H4, 24, idat)
            If retc <> 0 Then
                MsgBoxEx(Me, GetModbusErrStr(retc), MsgBoxStyle.Critical, "")
                Exit Try
            End If
            If MenuDispRec.Checked Then
                ' The value read at 24 must lie in 1..1000 in the .dps mode and in 2001..3000
                ' otherwise. For example, 1500 fails both ranges and gives -1 with a message.
                If (idat < 1 Or 1000 < idat) Then retc = -1
            Else
                If (idat < 2001 Or 3000 < idat) Then retc = -1
            End If
            If retc <> 0 Then
                msg = GetXmlMsg(gCulture, "modbus", 7)
                MsgBoxEx(Me, msg, MsgBoxStyle.Critical, "")
                Exit Try
            End If

            ' リードファイル要求
            retc = ModbusSendWordData(Me, st, gSetup(vno).stno, 0, 111)
            If retc <> 0 Then
                MsgBoxEx(Me, GetModbusErrStr(retc), MsgBoxStyle.Critical, "")
                Exit Try
            End If

            ' ライトファイル要求
            retc = ModbusSendWordData(Me, st, gSetup(vno).stno, 0, 112)
            If retc <> 0 Then
                MsgBoxEx(Me, GetModbusErrStr(retc), MsgBoxStyle.Critical, "")
                Exit Try
            End If

            ' 応答データフラグ(=0)確認
            For i = 111 To 112
                For j = 0 To 20

                    retc = ModbusGetWordData(Me, st, gSetup(vno).stno, &H3, i, idat)
                    If retc <> 0 Then
                        MsgBoxEx(Me, GetModbusErrStr(retc), MsgBoxStyle.Critical, "")
                        Exit Try
                    End If
                    If idat = 0 Then Exit For
                    ' j reaches 20 only when the 21st read is still non-zero, which is the timeout
                    ' case.
                    If j >= 20 Then
                        msg = GetXmlMsg(gCulture, "modbus", 1)
                        MsgBoxEx(Me, msg, MsgBoxStyle.Critical, "")
                        retc = -1
                        Exit Try
                    End If
                    Threading.Thread.Sleep(200)
                Next
            Next

            ' コマンド送信
            retc = ModbusSendWordData(Me, st, gSetup(vno).stno, 43521, adrs)
            If retc <> 0 Then
                MsgBoxEx(Me, GetModbusErrStr(retc), MsgBoxStyle.Critical, "")
                Exit Try
            End If

            ' レスポンス確認
            For i = 0 To 20
                retc = ModbusGetWordData(Me, st, gSetup(vno).stno, &H3, adrs, idat)
                If retc <> 0 Then
                    MsgBoxEx(Me, GetModbusErrStr(retc), MsgBoxStyle.Critical, "")
                    Exit Try
                End If
                ' 0 and &H5500 mean the device has not finished, so polling continues every 500 ms
                ' for up to 21 reads.
                If idat = 0 Or idat = &H5500 Then
                    ' データ無し、処理中
                Else
                    Select Case idat
                        Case &H5501
                            ' 正常終了
                            retc = 0
                            Exit For
                        Case &H5510 ' リードエラー
                            ' The read and write error messages differ for command 111 and for any
                            ' other command value.
                            If adrs = 111 Then msg = GetXmlMsg(gCulture, "modbus", 3) Else msg = GetXmlMsg(gCulture, "modbus", 5)
                            MsgBoxEx(Me, msg, MsgBoxStyle.Critical, "")
                            retc = -1
                            Exit Try
                        Case &H5511 ' ライトエラー
                            If adrs = 111 Then msg = GetXmlMsg(gCulture, "modbus", 4) Else msg = GetXmlMsg(gCulture, "modbus", 6)
                            MsgBoxEx(Me, msg, MsgBoxStyle.Critical, "")
                            retc = -1
                            Exit Try
                        Case Else
                            ' Any other code is shown in hex; for example, &H5512 shows
                            ' "Error:5512".
                            MsgBoxEx(Me, "Error:" & Hex(idat), MsgBoxStyle.Critical, "")
                            retc = -1
                            Exit Try
                    End Select
                End If
                If i >= 20 Then
                    msg = GetXmlMsg(gCulture, "modbus", 2)
                    MsgBoxEx(Me, msg, MsgBoxStyle.Critical, "")
                    retc = -1
                    Exit Try
                End If
                Threading.Thread.Sleep(500)
            Next

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation, "")
            retc = -1
        End Try

        ' Each Exit Try and each exception lands here, so the TCP client is closed on every path.
        If cl IsNot Nothing Then
            cl.Close()
            cl = Nothing
        End If

        ' Returns 0 on success, and otherwise -1 or the nonzero Modbus error code.
        Return retc

    End Function

    Private Function OpenSetupFile(ByVal spath As String) As Integer

        ' The hashtable is emptied before reading, so a failed load leaves it partly filled rather
        ' than holding the old file.
        htParam.Clear()

        Dim stm As StreamReader = Nothing

        Try
            If gCulture = "ko-KR" Then
                stm = New StreamReader(spath, Encoding.GetEncoding(949))
            Else
                stm = New StreamReader(spath, Encoding.GetEncoding(932))
            End If

            While (stm.Peek() > -1)
                Dim line As String
                line = stm.ReadLine()    ' １行読み込む
                ' The first 10 characters are the key and the character at index 10 is skipped as
                ' a separator. "ABCDEFGHIJ,12" gives the key "ABCDEFGHIJ" and the value "12". A
                ' shorter line or a duplicate key throws, and the Catch below returns -1.
                htParam.Add(line.Substring(0, 10), line.Substring(11))
            End While

            stm.Close()

            ' The tables are reset and reloaded only after the CRC matches. A mismatch keeps the
            ' previous table contents but returns -1.
            If CheckCRC(spath) Then
                ' The SYSTRACN value is read once and passed to both the parameter loader and the
                ' system loader.
                Dim addrstr As String = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SYSTRACN", 1, "", 0, -1)
                gParamTbl.Initialize()
                gFormulaTbl.Initialize()
                gSystemTbl.Initialize()
                SetParameterFromCSV(addrstr)
                SetFormulaFromCSV()
                SetSystemFromCSV(addrstr)

            Else
                Dim msg As String = GetXmlMsg(gCulture, "msg", 10)
                MsgBoxEx(Me, msg, MsgBoxStyle.Critical, "")
                Return -1
            End If

        Catch ex As Exception
            If stm IsNot Nothing Then
                stm.Close()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return -1
        End Try

        Return 0

    End Function

End Class
