' Downloads, uploads and deletes the parameter file modprm.dps on an FTP server, taking host, user
' and password from gSetup by index. Each public routine builds the server URL plus a directory
' chosen by the MenuDispRec check on the FormMain passed in. It then sends a probe request first
' (directory listing or PWD), so an unreachable server or a bad login fails early. Next it calls a
' private helper that performs the operation and maps the reply through ChkFtpSts to 0 or -1.
' Errors are shown in a message box, and a Finally block sends a last PWD through DisconnectFtp
' with KeepAlive off, so the reused connection is closed.
Imports System.IO
Imports System.Net

Public Module FtpModule

    ''' <summary>
    ''' Timeout in milliseconds, applied only to the transfer and delete requests; the probe and
    ''' disconnect requests keep the default.
    ''' </summary>
    Private Const FTP_TIMEOUT As Integer = 3000

    'Ftp経由でdspファイルのダウンロード
    Public Function DownloadDspFile(ByVal frm As Form, ByVal cno As Integer, ByVal dst As String) As Integer

        ' Returns 0 when the file was saved to dst, and -1 when the server refused it or a
        ' WebException occurred. Other exceptions, such as a failure writing dst, propagate after
        ' the Finally runs.
        Dim ret As Integer
        Dim err As String
        Dim nc As NetworkCredential
        Dim ftpurl As String
        Dim prmdir As String
        Dim targetfile As String
        Dim targeturi As Uri

        ret = 0
        err = ""
        nc = Nothing

        '接続先FTPサーバー
        ftpurl = "ftp://" & gSetup(cno).host
        ' Spaces in the configured host are dropped, so "my host" becomes "myhost" in the URL.
        ftpurl = ftpurl.Replace(" ", "")

        ' This cast runs before the Try, so a form that is not a FormMain throws
        ' InvalidCastException to the caller.
        If CType(frm, FormMain).MenuDispRec.Checked Then
            prmdir = "/Recorder/Prm"
        Else
            prmdir = "/pHmeter/Prm"
        End If

        Try

            ' nc is set first inside the Try, so the Finally disconnects even when the probe below
            ' fails. The listing result is discarded; the call only raises a WebException when the
            ' directory cannot be listed.
            nc = New NetworkCredential(gSetup(cno).user, gSetup(cno).pass)

            'パラメータディレクトリの存在確認
            Call GetFtpDirectoryList(ftpurl & prmdir, nc)

            System.Threading.Thread.Sleep(5)

            'パラメータファイルの存在確認
            targetfile = ftpurl & prmdir
            ' Appends the slash only if missing, so the path ends in .../Prm/modprm.dps.
            If Not targetfile.EndsWith("/") Then : targetfile = targetfile & "/" : End If
            targetfile = targetfile & "modprm"
            targetfile = targetfile & ".dps"
            targeturi = New Uri(targetfile)

            ret = CInt(DownloadFileFTP(dst, targeturi, nc, err))

            ' A non-zero result means the helper filled err from the server's status text, or left
            ' it empty when no usable response was obtained.
            If ret <> 0 Then
                Call PublicModule.MsgBoxEx(frm, err, MsgBoxStyle.Critical, "")
            End If

        Catch wex As WebException

            Call PublicModule.MsgBoxEx(frm, wex.Message, MsgBoxStyle.Critical, "")
            ret = -1

        Finally

            If nc IsNot Nothing Then
                Call DisconnectFtp(ftpurl & prmdir, nc)
            End If

        End Try

        Return ret

    End Function

    '-----------------------------------------------------------------------
    ' FTPリクエストのレスポンスでファイルをダウンロードする
    '-----------------------------------------------------------------------
    Private Function DownloadFileFTP(ByVal downFile As String,
                             ByVal u As Uri,
                             ByVal nc As NetworkCredential,
                             ByRef ErrMsg As String) As Long

        ' Returns 0 only when the final reply is one of the codes ChkFtpSts accepts. ErrMsg is set
        ' only when GetResponse itself failed with a server reply.
        Dim ret As Integer
        'FtpWebRequestの作成
        Dim ftpReq As FtpWebRequest =
            CType(WebRequest.Create(u), FtpWebRequest)
        'ログインユーザー名とパスワードを設定
        ftpReq.Credentials = nc
        'mathodにRETR(download)を設定
        ftpReq.Method = WebRequestMethods.Ftp.DownloadFile
        'UseBinaryをTrueに設定
        ftpReq.UseBinary = True
        'KeepAliveをTrueに設定
        ftpReq.KeepAlive = True
        'パッシブモードを有効にする
        ftpReq.UsePassive = True
        'タイムアウト
        ftpReq.Timeout = FTP_TIMEOUT

        'Respons取得
        Dim ftpRes As FtpWebResponse = Nothing
        Try
            ftpRes = CType(ftpReq.GetResponse(), FtpWebResponse)
        Catch wex As WebException
            '--------------------------------------------------------------------------
            'ファイルが存在しないときもWebExceptionが発生するので
            '--------------------------------------------------------------------------
            Dim res As FtpWebResponse
            ' Server error replies, such as one for a missing file, arrive as a WebException
            ' carrying the response. With no response (timeout, no connection), the exception is
            ' rethrown to DownloadDspFile.
            res = CType(wex.Response, FtpWebResponse)
            If res Is Nothing Then Throw
            ret = ChkFtpSts(res)
            ' If the error reply still passes ChkFtpSts, ftpRes stays Nothing and the check below
            ' returns -1 with ErrMsg unchanged.
            If ret = -1 Then
                ErrMsg = res.StatusDescription
                Return ret
            End If
        End Try
        If ftpRes Is Nothing Then
            Return -1
        End If

        'ダウンロードファイル取得
        Dim downStream As Stream = Nothing
        Dim downFs As FileStream = Nothing
        Try
            downStream = ftpRes.GetResponseStream()
            ' dst is opened with FileMode.Create only after a successful response, so it is
            ' truncated and rewritten then, while a refused request leaves an existing dst
            ' untouched.
            downFs = New FileStream(downFile, FileMode.Create, FileAccess.Write)

            'FTPサーバーから受信
            Dim buf(0 To 1023) As Byte
            ' Copies in 1024-byte blocks until Read returns 0 at the end of the data.
            While True
                Dim bytesRead As Integer =
                    downStream.Read(buf, 0, buf.Length)
                If bytesRead = 0 Then Exit While
                downFs.Write(buf, 0, bytesRead)
            End While

            downFs.Close()
            downStream.Close()

            ' The status is checked after the data stream is drained, so it reflects the end of
            ' the transfer rather than the opening reply.
            ret = ChkFtpSts(ftpRes)
        Finally
            ' Closing again is harmless after the normal path and releases the file and stream if
            ' the copy threw; ftpRes.Close frees the kept-alive connection.
            If downFs IsNot Nothing Then downFs.Close()
            If downStream IsNot Nothing Then downStream.Close()
            ftpRes.Close()
        End Try

        ftpReq = Nothing
        Return ret

    End Function

    'Ftp経由でdspファイルの転送
    Public Function UploadDspFile(ByVal frm As Form, ByVal vno As Integer, ByVal src As String) As Integer

        ' Same flow as DownloadDspFile, but the probe is a PWD via GetFtpCurrentDir, and the
        ' disconnect runs only if that probe succeeded, as tracked by isLogin. Returns 0 on
        ' success, and -1 on a refused upload or a WebException.
        Dim ret As Integer
        Dim err As String
        Dim nc As NetworkCredential
        Dim ftpurl As String
        Dim prmdir As String
        Dim targetfile As String
        Dim targeturi As Uri
        Dim isLogin As Boolean

        ret = 0
        err = ""
        nc = Nothing
        isLogin = False

        '接続先FTPサーバー
        ftpurl = "ftp://" & gSetup(vno).host
        ftpurl = ftpurl.Replace(" ", "")

        If CType(frm, FormMain).MenuDispRec.Checked Then
            prmdir = "/Recorder/Prm"
        Else
            prmdir = "/pHmeter/Prm"
        End If

        Try
            nc = New NetworkCredential(gSetup(vno).user, gSetup(vno).pass)

            targetfile = ftpurl & prmdir
            If Not targetfile.EndsWith("/") Then : targetfile = targetfile & "/" : End If

            ' The returned directory is discarded; the request serves only to raise a WebException
            ' before the upload if the server or login fails.
            Call GetFtpCurrentDir(targetfile, nc)

            System.Threading.Thread.Sleep(5)

            'Ftpログイン
            isLogin = True

            'パラメータファイルアップロード
            targetfile = targetfile & "modprm"
            targetfile = targetfile & ".dps"

            targeturi = New Uri(targetfile)

            ret = CInt(UploadFileFTP(src, targeturi, nc, err))

            If ret <> 0 Then
                Call PublicModule.MsgBoxEx(frm, err, MsgBoxStyle.Critical, "")
            End If

        Catch wex As WebException

            Call PublicModule.MsgBoxEx(frm, wex.Message, MsgBoxStyle.Critical, "")
            ret = -1

        Finally

            If (nc IsNot Nothing) And isLogin Then
                Call DisconnectFtp(ftpurl & prmdir, nc)
            End If

        End Try

        Return ret

    End Function

    '-------------------------------------------------------------------------
    ' FTPリクエストのリクエストストリームを利用してファイルをアップロードする
    '-------------------------------------------------------------------------
    Private Function UploadFileFTP(ByVal upfile As String,
                               ByVal u As Uri,
                               ByVal nc As NetworkCredential,
                               ByRef ErrMsg As String) As Long
        ' Streams the local file into the STOR request, then reads the reply, returning 0 or -1 in
        ' the same way as DownloadFileFTP.
        Dim ret As Integer
        'FtpWebRequestの作成
        Dim ftpReq As FtpWebRequest =
            CType(WebRequest.Create(u), FtpWebRequest)
        'ログインユーザー名とパスワードを設定
        ftpReq.Credentials = nc
        'ftpメソッドにSTORを設定
        ftpReq.Method = WebRequestMethods.Ftp.UploadFile
        'バイナリファイルデータは有効にする
        ftpReq.UseBinary = True
        'KeepAliveをtrueに設定
        ftpReq.KeepAlive = True
        'パッシブモードを有効にする
        ftpReq.UsePassive = True
        'タイムアウト
        ftpReq.Timeout = FTP_TIMEOUT

        'サーバーに送信するファイルを読み込む
        Dim upStream As Stream = ftpReq.GetRequestStream()
        Dim upFs As FileStream = Nothing
        Try
            ' If the source cannot be opened or read, Abort cancels the started upload and the
            ' exception is rethrown. A file error is not a WebException, so it also passes through
            ' UploadDspFile's Catch.
            upFs = New FileStream(upfile, FileMode.Open, FileAccess.Read)

            'サーバーに送信する
            Dim buf(0 To 1023) As Byte
            While True
                Dim bytesRead As Integer =
                    upFs.Read(buf, 0, buf.Length)
                If bytesRead = 0 Then Exit While
                upStream.Write(buf, 0, bytesRead)
            End While
        Catch
            ftpReq.Abort()
            Throw
        Finally
            If upFs IsNot Nothing Then upFs.Close()
        End Try
        ' Closing the request stream ends the upload data; only then is GetResponse called for the
        ' server's final reply.
        upStream.Close()

        Dim ftpRes As FtpWebResponse = Nothing
        Try
            ftpRes = CType(ftpReq.GetResponse(), FtpWebResponse)
        Catch wex As WebException
            '--------------------------------------------------------------------------
            'ファイルが存在しないときもWebExceptionが発生するので
            '--------------------------------------------------------------------------
            Dim res As FtpWebResponse
            res = CType(wex.Response, FtpWebResponse)
            If res Is Nothing Then Throw
            ret = ChkFtpSts(res)
            If ret = -1 Then
                ErrMsg = res.StatusDescription
                Return ret
            End If
        End Try
        If ftpRes Is Nothing Then
            Return -1
        End If

        ftpRes.Close()

        ftpReq = Nothing
        Return ret

    End Function

    'Ftp経由で設定ファイルの削除
    Public Function DeleteDspFile(ByVal frm As Form, ByVal cno As Integer) As Integer

        ' Deletes modprm.dps only if a listing line mentions it; when no line does, nothing is
        ' deleted and 0 is returned. Otherwise the result of the delete is returned, or -1 on a
        ' WebException.
        Dim ret As Integer
        Dim err As String
        Dim nc As NetworkCredential
        Dim files() As String
        Dim ftpurl As String
        Dim prmdir As String
        Dim targetfile As String

        ret = 0
        err = ""
        nc = Nothing
        files = Nothing

        '接続先FTPサーバー
        ftpurl = "ftp://" & gSetup(cno).host
        ftpurl = ftpurl.Replace(" ", "")

        If CType(frm, FormMain).MenuDispRec.Checked Then
            prmdir = "/Recorder/Prm"
        Else
            prmdir = "/pHmeter/Prm"
        End If

        targetfile = ftpurl & prmdir
        If Not targetfile.EndsWith("/") Then : targetfile = targetfile & "/" : End If
        Try
            ' nc and files are set in this order inside the Try. The Finally disconnects only when
            ' both exist, that is, after the listing succeeded.
            nc = New NetworkCredential(gSetup(cno).user, gSetup(cno).pass)

            '現在設定ファイルの存在確認
            files = GetFtpDirectoryList(ftpurl & prmdir, nc)
            System.Threading.Thread.Sleep(5)

            '現在設定ファイルの存在確認
            targetfile = "modprm"
            targetfile = targetfile & ".dps"

            ' Detail lines are matched by substring, so a line for a name like modprm.dps.bak also
            ' matches. The first matching line triggers one delete of the exact name modprm.dps,
            ' and the loop ends whatever the result.
            For Each llStr In files
                If llStr.IndexOf(targetfile) >= 0 Then
                    ' The URI joins directory and name with an explicit slash, since targetfile
                    ' now holds only the file name.
                    ret = CInt(DeleteFileFTP(New Uri(ftpurl & prmdir & "/" & targetfile), nc, err))
                    If ret = 0 Then
                        Exit For
                    Else
                        Call PublicModule.MsgBoxEx(frm, err, MsgBoxStyle.Critical, "")
                    End If
                    Exit For
                End If
            Next

        Catch wex As WebException

            Call PublicModule.MsgBoxEx(frm, wex.Message, MsgBoxStyle.Critical, "")
            ret = -1

        Finally

            If nc IsNot Nothing And files IsNot Nothing Then
                Call DisconnectFtp(ftpurl & prmdir, nc)
            End If

        End Try

        Return ret

    End Function

    '-----------------------------------------------------------------------
    'FTPファイルの削除
    '-----------------------------------------------------------------------
    Private Function DeleteFileFTP(ByVal u As Uri,
                          ByVal nc As NetworkCredential,
                          ByRef ErrMsg As String) As Long
        ' Sends DELE for the URI; reply handling matches DownloadFileFTP, so a missing file yields
        ' -1 with the server's status text in ErrMsg.
        Dim ret As Integer
        'FtpWebRequestの作成
        Dim ftpReq As FtpWebRequest =
            CType(WebRequest.Create(u), FtpWebRequest)
        'ログインユーザー名とパスワードを設定
        ftpReq.Credentials = nc
        'ftpメソッドにDELEを設定
        ftpReq.Method = WebRequestMethods.Ftp.DeleteFile
        'KeepAliveをtrueに設定
        ftpReq.KeepAlive = True
        'パッシブモードを有効にする
        ftpReq.UsePassive = True
        'タイムアウト
        ftpReq.Timeout = FTP_TIMEOUT

        'FTPサーバーからの応答を受信するためのFtpWebResponseオブジェクトを取得
        Dim ftpRes As FtpWebResponse = Nothing
        Try
            ftpRes = CType(ftpReq.GetResponse(), FtpWebResponse)
        Catch wex As WebException
            '--------------------------------------------------------------------------
            'ファイルが存在しないときもWebExceptionが発生するので、FtpStatusCodeを
            '調べて、ファイルが存在しないときには例外をスローしないようにする
            '--------------------------------------------------------------------------
            Dim res As FtpWebResponse
            res = CType(wex.Response, FtpWebResponse)
            If res Is Nothing Then Throw
            ret = ChkFtpSts(res)
            If ret = -1 Then
                ErrMsg = res.StatusDescription
                Return ret
            End If
        End Try
        If ftpRes Is Nothing Then
            Return -1
        End If

        '閉じる
        ftpRes.Close()

        ftpReq = Nothing
        Return ret

    End Function

    'Ftp操作するカレントディレクトリの取得
    Private Function GetFtpCurrentDir(ByVal dirUri As String,
                               ByVal nc As NetworkCredential) As String

        ' Sends PWD and returns the path from the reply. A description such as 257 "/pHmeter/Prm"
        ' is current directory splits on spaces; the second token is taken and its quotes removed,
        ' giving /pHmeter/Prm. A reply with fewer than two tokens throws IndexOutOfRangeException.
        Dim llUri As String
        Dim llReq As FtpWebRequest

        Dim llStr As String
        Dim delmtr() As String

        If Not dirUri.EndsWith("/") Then
            llUri = dirUri & "/"
        Else
            llUri = dirUri
        End If

        'FtpWebRequest作成
        llReq = CType(WebRequest.Create(llUri), FtpWebRequest)
        With llReq
            If nc IsNot Nothing Then
                .Credentials = nc
            End If
            .Method = WebRequestMethods.Ftp.PrintWorkingDirectory
            .UsePassive = True
            .KeepAlive = True
        End With

        'FTPサーバーからの応答を受信するためのFtpWebResponseオブジェクトを取得
        Using llRes As FtpWebResponse = CType(llReq.GetResponse(), FtpWebResponse)
            llStr = llRes.StatusDescription
        End Using

        delmtr = {" "}

        llStr = llStr.Split(delmtr, StringSplitOptions.RemoveEmptyEntries)(1).Replace("""", "")

        Return llStr

    End Function

    'フォルダの存在確認
    Private Function GetFtpDirectoryList(ByVal dirUri As String,
                                ByVal nc As NetworkCredential) As String()

        ' Returns each line of the detailed listing as raw text in server order, with the line
        ' format left to the server. An empty directory gives an empty array, and any request
        ' failure throws a WebException to the caller.
        Dim llUri As String
        Dim llReq As FtpWebRequest

        Dim files As List(Of String)

        If Not dirUri.EndsWith("/") Then
            llUri = dirUri & "/"
        Else
            llUri = dirUri
        End If

        'FtpWebRequest作成
        llReq = CType(WebRequest.Create(llUri), FtpWebRequest)
        With llReq
            If nc IsNot Nothing Then
                .Credentials = nc
            End If
            .Method = WebRequestMethods.Ftp.ListDirectoryDetails
            .UsePassive = True
            .KeepAlive = True
        End With

        files = New List(Of String)

        'FTPサーバーから受信
        Using llRes As FtpWebResponse = CType(llReq.GetResponse(), FtpWebResponse)
            Using dirList As New StreamReader(llRes.GetResponseStream())
                While True
                    Dim fileName As String =
                    dirList.ReadLine()
                    If fileName Is Nothing Then Exit While
                    files.Add(fileName)
                End While
            End Using
        End Using

        Return files.ToArray

    End Function


    ''' <summary>FTP接続を初期化する。</summary>
    Private Sub DisconnectFtp(ByVal dirUri As String, ByVal nc As NetworkCredential)
        ' Sends one more PWD with KeepAlive False, which makes the connection close after this
        ' request. Every exception is caught and dropped, so calling it from a Finally never
        ' raises.
        Dim llUri As String
        Dim llReq As FtpWebRequest = Nothing

        If Not dirUri.EndsWith("/") Then
            llUri = dirUri & "/"
        Else
            llUri = dirUri
        End If

        Try
            'FtpWebRequest創成
            llReq = CType(WebRequest.Create(llUri), FtpWebRequest)
            With llReq
                If nc IsNot Nothing Then
                    .Credentials = nc
                End If
                .Method = WebRequestMethods.Ftp.PrintWorkingDirectory
                .UsePassive = True
                .KeepAlive = False
            End With

            'FTPサーバーからの応答を受信するためのFtpWebResponseオブジェクトを取得
            Using llRes As FtpWebResponse = CType(llReq.GetResponse(), FtpWebResponse)
            End Using

        Catch ex As Exception

            Dim llMsg As String = ex.Message

        Finally

            If llReq IsNot Nothing Then
                llReq = Nothing
            End If

        End Try
    End Sub

    'FTPサーバーからの応答のステータスチェック
    Private Function ChkFtpSts(ByVal res As FtpWebResponse) As Integer

        ' Accepts only CommandOK (200), FileActionOK (250) and ClosingData (226); any other code,
        ' such as 550 for a missing file, gives -1.
        If (res.StatusCode <> FtpStatusCode.CommandOK) And
            (res.StatusCode <> FtpStatusCode.FileActionOK) And
            (res.StatusCode <> FtpStatusCode.ClosingData) Then
            Return -1
        End If

        Return 0

    End Function


End Module
