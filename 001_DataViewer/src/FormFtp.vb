' Runs an FTP browser window: the user picks a setup entry, the form lists that server's folder in
' dgvList, lets the user step into folders and back up, and downloads selected files into a local
' folder kept in the settings XML. Each listing goes through DispListData, which sends LIST via
' GetFtpDirectoryList and then PWD via GetFtpCurrentDir to record CurUri. Double-click and the up
' button both build new URIs from sURL plus the tracked paths CurUri and OldUri. ftpNc doubles as
' the connected flag: connect sets it, and TsbDisconnect_Click clears it and resets the toolbar
' and grid. SetMethodRequiresCWD is run from Load before any request is sent.
Imports System.IO
Imports System.Net
Imports System.Globalization
Imports System.Threading
Imports System.Security.AccessControl
Imports System.Xml

Public Class FormFtp

#Region "宣言"
    ''' <summary>
    ''' Type tags stored in grid column 4; the download filter compares against 1, which is
    ''' TYPE_FILE, and double-click compares against TYPE_DIR.
    ''' </summary>
    Private Const TYPE_DIR As Integer = 0
    Private Const TYPE_FILE As Integer = 1
    ''' <summary>
    ''' Timeout in milliseconds, applied only to download requests; listing, PWD and disconnect
    ''' requests keep the default.
    ''' </summary>
    Private Const FTP_TIMEOUT As Integer = 3000
    ''' <summary>
    ''' Server path reported by PWD for the folder last listed; downloads and disconnects append it
    ''' to sURL.
    ''' </summary>
    Private CurUri As String
    ''' <summary>
    ''' Folder the user left on the last double-click, which the up button lists; TsbUp_Click then
    ''' cuts it by one level after each use.
    ''' </summary>
    Private OldUri As String
    ''' <summary>
    ''' Credential of the open session; Nothing means not connected, which connect, disconnect and
    ''' the close handler all test.
    ''' </summary>
    Private ftpNc As NetworkCredential
    Private sUSER As String
    Private sPASS As String
    Private sURL As String
    ''' <summary>
    ''' Index into gSetup chosen in DlgSelect.
    ''' </summary>
    Private VmNo As Integer
    ''' <summary>
    ''' Caption at load time, restored on disconnect and shown before the server URL while
    ''' connected.
    ''' </summary>
    Private sTitle As String
    ' True once SetMethodRequiresCWD has set the flags, so PWD reports the folder of its URI.
    Private Shared bPwdCwd As Boolean
#End Region

    ''' <summary>
    ''' コンストラクター
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' スレッドのカルチャを変更している場合
        ' InitializeComponent() コールの前に以下の設定を追加してください。

        Thread.CurrentThread.CurrentUICulture = New CultureInfo(PublicDefine.gCulture)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' フォームクローズ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormFtp_FormClosed(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                   Handles Me.FormClosed


        ' Closing while connected sends the same final request as the disconnect button, so the
        ' kept-alive session is released.
        If Not (ftpNc Is Nothing) Then
            '接続解除
            DisconnectFtp(sURL & CurUri, ftpNc)
        End If

    End Sub

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormFtp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CurUri = ""
        OldUri = ""
        ftpNc = Nothing
        TsbDisconnect.Enabled = True
        TsbDL.Enabled = False
        TsbUp.Enabled = False
        sTitle = Me.Text
        Dim sFol As String = ""

        'XML読込
        Dim xmlDoc As New XmlDocument
        ' A missing settings file or /data/copy node lands here; the message is shown and sFol
        ' stays empty so the defaults below apply.
        Try
            xmlDoc.Load(FXML_SETING)
            sFol = _
            xmlDoc.SelectSingleNode("/data/copy").InnerText
        Catch ex As System.Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

        ' An empty setting falls back to the Documents folder, and a folder that Dir cannot find
        ' falls back to the program's startup folder.
        If sFol = "" Then
            'ドキュメント
            sFol = _
            System.Environment.GetFolderPath( _
            System.Environment.SpecialFolder.Personal)
        End If
        'VB6 の Dir関数
        If Dir(sFol, vbDirectory) = "" Then
            'カレントパス
            sFol = Application.StartupPath
        End If

        ' Runs on every load; ORing the same value into the flags again changes nothing further,
        ' so opening the form repeatedly is fine.
        SetMethodRequiresCWD()
        TsText.Text = sFol

    End Sub

    ''' <summary>
    ''' 接続
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TsbConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                    Handles TsbConnect.Click

        ' Clicks while a session exists are ignored.
        If ftpNc IsNot Nothing Then
            Exit Sub
        End If
        Dim sMsg As String

        '選択ウインドウ
        Dim dSelect As New DlgSelect
        If dSelect.ShowDialog(Me) = DialogResult.OK Then
            VmNo = dSelect.vno
            dSelect.Dispose()
        Else
            dSelect.Dispose()
            Exit Sub
        End If

        With gSetup(VmNo)
            sUSER = .user
            sPASS = .pass
            sURL = .ftpurl
        End With

        If sURL = "" Then
            '入力エラー
            sMsg = GetXmlMsg(gCulture, "ftp", 8)
            MsgBoxEx(Me, sMsg, _
                    MsgBoxStyle.Exclamation, "")
            '終了
            Exit Sub
        End If
        sURL = "ftp://" & sURL

        'ネットワーク接続
        Try
            ' The credential is set before the first listing because every request helper attaches
            ' ftpNc only when it is not Nothing. The download and up buttons are enabled only
            ' after that listing succeeds.
            ftpNc = New NetworkCredential(sUSER, sPASS)
            DispListData(sURL)
            TsbConnect.Checked = True
            TsbDisconnect.Enabled = True
            TsbDL.Enabled = True
            TsbUp.Enabled = True
            Me.Text = String.Format("{0} - {1}", sTitle, sURL)

        Catch webEx As WebException
            ' Only WebException is caught here. ftpNc is cleared first, so the disconnect click
            ' below resets the UI without sending a disconnect request.
            sMsg = GetXmlMsg(gCulture, "ftp", 8)
            MsgBoxEx(Me, sMsg, _
                    MsgBoxStyle.Exclamation, "")
            ftpNc = Nothing
            TsbDisconnect.PerformClick()
        End Try

    End Sub

    ''' <summary>
    ''' ダウンロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TsbDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles TsbDL.Click

        ' An empty target folder shows message 1 and stops.
        If TsText.Text = "" Then
            '入力エラー
            Dim sMsg As String = GetXmlMsg(gCulture, "ftp", 1)
            MsgBoxEx(Me, sMsg, _
                    MsgBoxStyle.Exclamation, "")
            '終了
            Exit Sub
        End If

        ' A target folder that does not exist shows message 7 and stops.
        If Dir(TsText.Text, vbDirectory) = "" Then
            '入力エラー
            Dim sMsg As String = GetXmlMsg(gCulture, "ftp", 7)
            MsgBoxEx(Me, sMsg, _
                    MsgBoxStyle.Exclamation, "")
            '終了
            Exit Sub
        End If

        'ダウンロード結果
        Dim lngResult As Long
        Dim targetArray As List(Of String) = New List(Of String)
        'リストデータの中から選択されたファイルだけを抽出
        For ln As Integer = 0 To dgvList.Rows.Count - 1
            ' Column 1 holds the name and column 4 the type tag; only selected rows tagged 1 are
            ' queued, so selected folders are skipped.
            If dgvList.Rows(ln).Selected And dgvList.Item(4, ln).Value = 1 _
            Then
                targetArray.Add(dgvList.Item(1, ln).Value)
            End If
        Next

        'ダウンロードされるファイルがない場合は終了。
        If targetArray.ToArray().Length = 0 Then
            ' Nothing selected, or only folders selected, shows message 2.
            Dim sMsg As String = GetXmlMsg(gCulture, "ftp", 2)
            MsgBoxEx(Me, sMsg, _
                    MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        Dim sUri As String = sURL & CurUri  'ディレクトリの最後に「/」を付ける
        If sUri.LastIndexOf("/") <> sUri.Length - 1 Then
            sUri = sUri & "/"
        End If

        ' The local folder also gets a trailing "\" so DownloadFileFTP can combine names with it
        ' and compare paths against it.
        Dim sdir As String = TsText.Text
        If sdir.LastIndexOf("\") <> sdir.Length - 1 Then
            sdir = sdir & "\"
        End If

        Try
            'カーソル変更
            Cursor.Current = Cursors.WaitCursor

            'プログレスバー初期化
            Pbar.Minimum = 0
            ' The bar counts files, not bytes: with three files it steps 1, 2, 3, and Value is set
            ' before each download starts.
            Pbar.Maximum = targetArray.ToArray().Length
            Pbar.Value = 0
            Pbar.Visible = True
            Dim sMsg As String = GetXmlMsg(gCulture, "ftp", 3)

            For ln As Integer = 0 To targetArray.ToArray().Length - 1
                Pbar.Value = (ln + 1)
                TslFile.Text = targetArray(ln).ToString() & sMsg

                Dim u As New Uri(sUri & targetArray(ln).ToString)

                ' Short pause before each transfer.
                Threading.Thread.Sleep(100)

                'ダウンロード
                lngResult = DownloadFileFTP(targetArray(ln).ToString, u, sdir)
                ' A nonzero result stops the batch, so later files are not attempted and lngResult
                ' keeps that value, which skips the completion message.
                If (lngResult) Then Exit For
            Next ln

            'タイトル等々クリア
            TslFile.Text = ""
            Pbar.Visible = False
            Cursor.Current = Cursors.Default

            ' The completion message appears only when the last download returned 0.
            If lngResult = 0 Then
                sMsg = GetXmlMsg(gCulture, "ftp", 4)
                MsgBoxEx(Me, sMsg, _
                        MsgBoxStyle.Information, "")
            End If

        Catch ex As System.Exception
            ' Exceptions rethrown by DownloadFileFTP, such as a failed local write, end here; the
            ' session is then dropped through the disconnect button.
            Pbar.Visible = False
            Cursor.Current = Cursors.Default
            MsgBoxEx(Me, ex.Message, _
                    MsgBoxStyle.Critical, "")
            TsbDisconnect.PerformClick()
        End Try


    End Sub

    ''' <summary>
    ''' 切断
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TsbDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles TsbDisconnect.Click

        ' The disconnect request is sent only while connected, but the reset below runs in every
        ' case, so other handlers use this click as their error cleanup.
        If Not (ftpNc Is Nothing) Then
            '接続解除
            DisconnectFtp(sURL & CurUri, ftpNc)
        End If
        ftpNc = Nothing
        CurUri = ""
        OldUri = ""
        TslDir.Text = ""
        TsbConnect.Checked = False
        ' The disconnect button stays enabled in both states.
        TsbDisconnect.Enabled = True
        TsbDL.Enabled = False
        TsbUp.Enabled = False
        Me.Text = sTitle

        dgvList.Rows.Clear()

    End Sub

    ''' <summary>
    ''' ひとつ上のディレクトリ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TsbUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles TsbUp.Click

        Try
            ' Lists OldUri first, then cuts its last segment so the next click goes one level
            ' higher. Example: "//pub/data" becomes "//pub/" and then "//pub"; "//pub" becomes
            ' "//" and then "", which lists the server root. If the listing throws, OldUri is left
            ' unchanged.
            DispListData(sURL & OldUri)
            Dim i As Integer = OldUri.LastIndexOf("/")
            OldUri = OldUri.Remove(i + 1, OldUri.Length - 1 - i)
            If OldUri.LastIndexOf("/") = OldUri.Length - 1 Then _
                OldUri = OldUri.TrimEnd("/"c)
        Catch ex As System.Exception
            ' Any failure shows the message and drops the session.
            MsgBoxEx(Me, ex.Message, _
                    MsgBoxStyle.Critical, "")
            TsbDisconnect.PerformClick()
        End Try

    End Sub

    ''' <summary>
    ''' フォルダー選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TsbFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                Handles TsbFolder.Click

        GetXmlMsg(gCulture, "ftp", 4)
        Dim folderDlg As New FolderBrowserDialog()

        'ダイアログのタイトルを指定する
        folderDlg.Description = GetXmlMsg(gCulture, "ftp", 5)

        'ダイアログを表示する
        If folderDlg.ShowDialog(Me) = DialogResult.OK Then
            '選択したフォルダを表示する
            TsText.Text = folderDlg.SelectedPath

            Dim xmlDoc As New XmlDocument
            Try
                Dim userName As String = _
                System.Environment.UserDomainName & "\" _
                    & System.Environment.UserName
                'ファイルセキュリティ
                AddFileSecurity(FXML_SETING, userName, _
                    System.Security.AccessControl.FileSystemRights.FullControl, _
                    System.Security.AccessControl.AccessControlType.Allow)

                xmlDoc.Load(FXML_SETING)
                '・保存
                xmlDoc.SelectSingleNode("/data/copy").InnerText = TsText.Text
                xmlDoc.Save(FXML_SETING)

            Catch ex As System.Exception
                MsgBoxEx(Me, ex.Message, _
                        MsgBoxStyle.Critical, "")
            End Try
        End If

    End Sub


    ''' <summary>
    ''' フォルダー・ファイルのダブルクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvList_CellDoubleClick(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellDoubleClick

        '   ディレクトリ選択
        If dgvList.RowCount <> 0 _
            AndAlso dgvList.Item(4, dgvList.CurrentRow.Index).Value = TYPE_DIR Then

            ' OldUri takes the folder being left, read back by PWD, so the up button can return to
            ' it. Prefixing "/" turns a PWD path such as "/pub" into "//pub", which
            ' GetFtpCurrentDir treats as absolute rather than under the login folder. With the
            ' name "data" the new URI is sURL & "//pub/data"; from the root it is sURL & "//data".
            Try
                'ディレクトリ取得～セットでカレント移動
                OldUri = GetFtpCurrentDir(sURL & CurUri)
                If OldUri <> "/" Then OldUri = "/" & OldUri
                Dim str As String = _
                  dgvList.Item(1, dgvList.CurrentRow.Index).Value

                str = sURL & OldUri & "/" & str
                ' sendByte(256) holds 257 bytes; the path is written into it with SetStrToByte and
                ' read back with SetByteToStr before being listed.
                Dim sendByte(256) As Byte
                SetStrToByte(sendByte, str)
                str = SetByteToStr(sendByte)

                ' DispListData records the new CurUri from PWD.
                DispListData(str)

            Catch ex As System.Exception
                MsgBoxEx(Me, ex.Message, _
                        MsgBoxStyle.Critical, "")
                TsbDisconnect.PerformClick()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' リストデータ表示
    ''' </summary>
    ''' <param name="uri"></param>
    ''' <remarks></remarks>
    Private Sub DispListData(ByVal uri As String)

        'ファイルサイズとファイル名は少なくともどこかで分割しないといけないけど
        'デフォルトは半角スペース
        Dim str() As String = New String() {" "}
        Dim smlResult() As String
        ' Rows are cleared before the request, so a failed listing leaves the grid empty and the
        ' exception goes to the caller.
        dgvList.Rows.Clear()

        'Ftpリスト取得
        smlResult = GetFtpDirectoryList(uri)

        'カレントディレクトリを取得（一つ上のディレクトリ移動に使用）
        CurUri = GetFtpCurrentDir(uri)

        ' The status label shows the PWD path with two spaces on each side.
        Me.TslDir.Text = Space(2) & CurUri & Space(2)

        '結果が空の場合はすぐに終了
        If smlResult.Length = 0 Then Exit Sub

        ' An empty listing has already returned with CurUri updated. A parse error inside the
        ' loop, such as a size that is not a number, shows a message and stops adding rows,
        ' keeping the rows added so far.
        Try
            For Each s As String In smlResult
                ' The line is split on spaces into at most 9 fields, so sp(8) keeps the rest of
                ' the line, spaces included, as the name. For "drwxr-xr-x 2 u g 4096 Mon dd hh:mm
                ' docs", sp(0) is the mode, sp(4) the size, sp(5..7) the date and sp(8) "docs". A
                ' line with fewer fields, such as a summary line, is skipped.
                Dim sp() As String = _
                s.Split(str, 9, StringSplitOptions.RemoveEmptyEntries)
                If sp.Length < 9 Then Continue For

                Dim newRow As New DataGridViewRow
                With newRow
                    .CreateCells(dgvList)
                    '名前
                    .Cells(1).Value = sp(8)
                    'date
                    .Cells(3).Value = sp(5) & " " & sp(6) & " " & sp(7)

                    'DIRの場合、ファイルサイズは取得できないからそのようにフォーマットする
                    If sp(0).StartsWith("d") Then
                        ' Folder rows show "<DIR> " instead of a size and are tagged TYPE_DIR,
                        ' which double-click looks for.
                        .Cells(0).Value = My.Resources.ResImage.IcoFolder
                        .Cells(2).Value = "<DIR> "
                        .Cells(4).Value = TYPE_DIR 'Tag
                    Else
                        'ファイル
                        .Cells(0).Value = My.Resources.ResImage.IcoFile
                        ' sp(4) must convert to Long; "2048" is shown as "2.0 KB ".
                        .Cells(2).Value = CnvFileSize(CType(sp(4), Long))
                        .Cells(4).Value = TYPE_FILE 'Tag
                    End If
                    dgvList.Rows.Add(newRow)
                    .Dispose()
                End With
            Next

        Catch ex As System.Exception
            MsgBoxEx(Me, ex.Message, _
            MsgBoxStyle.Critical, "")
        End Try

    End Sub

    ''' <summary>
    ''' Ftpカレントディレクトリリスト情報を取得する
    ''' </summary>
    ''' <param name="dirUri">取得先のUri</param>
    ''' <returns>カレントディレクトリリスト</returns>
    Private Function GetFtpDirectoryList(ByVal dirUri As String) As String()
        'ディレクトリ指定がない場合は、ルートの情報を取得(Uriの最後に「/」を追加)
        If dirUri.EndsWith("/") = False Then
            dirUri &= "/"
        End If

        'FtpWebRequest作成
        Dim req As FtpWebRequest = _
        CType(WebRequest.Create(dirUri), FtpWebRequest)

        'ユーザー名とパスワードを指定
        If (ftpNc IsNot Nothing) Then

            'ユーザー名とパスワードを指定
            req.Credentials = ftpNc

        End If
        'メソッドを指定
        req.Method = "LIST"
        'UsePassive=true この設定のみ必須
        req.UsePassive = True
        'KeepAlive=true
        req.KeepAlive = True

        '結果を受け取る変数
        Dim resultList As List(Of String) = New List(Of String)
        'ダウンロード
        Using res As FtpWebResponse = CType(req.GetResponse(), FtpWebResponse)
            ' Each line of the raw LIST reply becomes one array entry, in server order, until
            ' ReadLine returns Nothing; a failed GetResponse propagates to the caller as
            ' WebException.
            Using reader As StreamReader = New StreamReader(res.GetResponseStream())
                While True
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit While
                    resultList.Add(line)
                End While
            End Using
        End Using
        Return resultList.ToArray()
    End Function

    ''' <summary>
    ''' Ftpカレントディレクトリ情報を取得する
    ''' </summary>
    ''' <param name="dirUri">取得先のUri</param>
    ''' <returns>カレントディレクトリ</returns>
    Private Function GetFtpCurrentDir(ByVal dirUri As String) As String
        'ディレクトリ指定がない場合は、ルートの情報を取得(Uriの最後に「/」を追加)
        If dirUri.EndsWith("/") = False Then
            dirUri &= "/"
        End If

        'FtpWebRequest作成
        Dim req As FtpWebRequest = _
        CType(WebRequest.Create(dirUri), FtpWebRequest)
        'ユーザー名とパスワードを指定
        If (ftpNc IsNot Nothing) Then

            'ユーザー名とパスワードを指定
            req.Credentials = ftpNc

        End If
        'メソッドを指定
        req.Method = "PWD"
        'UsePassive=true この設定のみ必須
        req.UsePassive = True
        'KeepAlive=true
        req.KeepAlive = True

        '結果を受け取る変数
        Dim CurrentDir As String

        Using res As FtpWebResponse = CType(req.GetResponse(), FtpWebResponse)
            ' PWD carries its answer in the status line, so no response stream is read.
            CurrentDir = res.StatusDescription

        End Using

        'ゴミをクリアする
        Dim str() As String = New String() {" "}
        ' A reply such as 257 "/home/u" is current directory is split on spaces; field 1 with its
        ' quotes removed gives /home/u.
        CurrentDir = _
        CurrentDir.Split(str, StringSplitOptions.RemoveEmptyEntries)(1).Replace("""", "")
        ' Without the flags (Mono) PWD reports the login folder, so the URI's folder is added to it
        ' as a CWD would: a path starting with "//" is absolute, any other is under the login folder.
        Dim sPath As String = Uri.UnescapeDataString(New Uri(dirUri).AbsolutePath).Substring(1).TrimEnd("/"c)
        If Not bPwdCwd AndAlso sPath.StartsWith("/") Then
            CurrentDir = sPath
        ElseIf Not bPwdCwd AndAlso sPath <> "" Then
            CurrentDir = CurrentDir.TrimEnd("/"c) & "/" & sPath
        End If
        '結果を返す
        Return CurrentDir
    End Function

    ''' <summary>
    ''' ftpダウン
    ''' </summary>
    ''' <param name="fname">ファイル</param>
    ''' <param name="u"></param>
    ''' <returns>0 正常 0以外 異常終了</returns>
    Private Function DownloadFileFTP(ByVal fname As String, ByVal u As Uri, ByVal sdir As String) As Long

        ' Returns 0 on success or when there is no session, and 1 on any reported failure;
        ' TsbDL_Click stops its batch on nonzero.
        DownloadFileFTP = 0

        If ftpNc IsNot Nothing Then
            '保存先がダウンロードフォルダ内であることを確認
            Dim baseDir As String = Path.GetFullPath(sdir)
            If Not baseDir.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                baseDir &= Path.DirectorySeparatorChar
            End If
            Dim localPath As String = Path.GetFullPath(Path.Combine(baseDir, fname))
            If Not localPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) _
                OrElse localPath.Length <= baseDir.Length Then
                MsgBoxEx(Me, GetXmlMsg(gCulture, "ftp", 6), MsgBoxStyle.Critical, "")
                Return 1
            End If
            'FtpWebRequestの作成
            Dim reqFTP As FtpWebRequest = DirectCast(FtpWebRequest.Create(u), FtpWebRequest)

            'ユーザー名とパスワードを指定
            'ftpNcの後、書式いくつか存在。
            reqFTP.Credentials = ftpNc

            'ダウンロードするファイルをURIで指定
            reqFTP.Method = WebRequestMethods.Ftp.DownloadFile

            '要求終了後に接続を閉じるかどうかを指定
            reqFTP.KeepAlive = True

            'バイナリモードで転送する
            reqFTP.UseBinary = True

            'PASVモードにする
            reqFTP.UsePassive = True

            'タイムアウト時間 ミリ秒単位で指定
            reqFTP.Timeout = FTP_TIMEOUT

            'ファイルをダウンロードするためのFtpWebResponseの取得
            Dim resFTP As FtpWebResponse
            resFTP = Nothing
            Try
                resFTP = CType(reqFTP.GetResponse(), FtpWebResponse)
            Catch wex As WebException

                'ファイルダウンロードエラーコード出力
                Dim response As FtpWebResponse = CType(wex.Response, FtpWebResponse)
                ' A WebException without a response, such as a timeout or a refused connection,
                ' has no status to check, so its own message is shown.
                If response Is Nothing Then
                    MsgBoxEx(Me, wex.Message, MsgBoxStyle.Critical, "")
                    Return 1
                End If

                'ダウンロードエラーコード時の処理分岐
                DownloadFileFTP = ErrMsgFTP(response)
                ' ErrMsgFTP has already shown the server's text and returned 1 for any status
                ' outside its accepted set.
                If DownloadFileFTP Then Exit Function
            End Try

            'ファイルをダウンロードするためのStreamを取得
            Dim ftpStream As Stream = resFTP.GetResponseStream()
            Dim outputStream As FileStream = Nothing
            Try
                ' FileMode.Create replaces a local file of the same name.
                outputStream = _
                    New FileStream(localPath, FileMode.Create, FileAccess.Write)
                '受信データ最大バイト設定
                Dim buffer As Byte() = New Byte(1023) {}
                ' Copies in 1024-byte chunks until Read returns 0 at the end of the stream.
                Do
                    '受信データ取得 0はストリームの終わり
                    Dim readBytes As Integer = ftpStream.Read(buffer, 0, buffer.Length)
                    If readBytes = 0 Then
                        Exit Do
                    End If
                    outputStream.Write(buffer, 0, readBytes)
                Loop
            Catch
                ' If opening the file or copying fails, the response is closed and the exception
                ' rethrown to TsbDL_Click; Finally still closes the local file and the FTP stream.
                resFTP.Close()
                Throw
            Finally
                If outputStream IsNot Nothing Then outputStream.Close()
                ftpStream.Close()
            End Try

            'ファイルダウンロードエラーコード出力
            DownloadFileFTP = ErrMsgFTP(resFTP)

            ' The response is closed only after ErrMsgFTP has read its final status.
            resFTP.Close()
            reqFTP = Nothing
        End If

    End Function

    ''' <summary>
    ''' FTP 接続解除 Disconnect
    ''' </summary>
    ''' <param name="dirUri"></param>
    ''' <param name="nc">接続認証情報</param>
    ''' <remarks></remarks>
    Private Sub DisconnectFtp(ByVal dirUri As String, ByVal nc As System.Net.NetworkCredential)
        'ディレクトリ指定がない場合は、ルートの情報を取得(Uriの最後に「/」を追加)
        If dirUri.EndsWith("/") = False Then
            dirUri &= "/"
        End If

        'FtpWebRequest作成
        Dim req As FtpWebRequest = Nothing
        ' PWD with KeepAlive False lets FtpWebRequest close the control connection once the reply
        ' arrives, ending the session the kept-alive requests reused. Every failure is swallowed,
        ' so closing the form or disconnecting does not stop on a network error.
        Try

            req = DirectCast(WebRequest.Create(dirUri), FtpWebRequest)
            'ユーザー名とパスワードを指定
            If (nc IsNot Nothing) Then

                'ユーザー名とパスワードを指定
                req.Credentials = nc

            End If
            'メソッドを指定
            req.Method = "PWD"
            'UsePassive=true この設定でないと接続解除されません。
            req.UsePassive = True
            'KeepAlive=false
            req.KeepAlive = False

            '切断はレスポンスを取得しないと切断されないっぽいので
            Using res As FtpWebResponse = DirectCast(req.GetResponse(), FtpWebResponse)
            End Using

        Catch ex As Exception
            'エラー発生時は無視
        Finally
            If req IsNot Nothing Then
                req = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' エラーコードチェック
    ''' </summary>
    ''' <param name="res"></param>
    ''' <returns>0 正常 0以外 異常終了</returns>
    Private Function ErrMsgFTP(ByVal res As System.Net.FtpWebResponse) As Long

        'true 取得可能
        If Not (res.StatusCode = FtpStatusCode.CommandOK _
              Or res.StatusCode = FtpStatusCode.FileActionOK _
              Or res.StatusCode = FtpStatusCode.ClosingData) Then
            ' Accepted statuses are CommandOK (200), FileActionOK (250) and ClosingData (226).
            ' Anything else shows the server text, or message 6 when that text is blank, and
            ' returns 1.
            Dim str As String = res.StatusDescription
            If Trim(str) = "" Then
                str = GetXmlMsg(gCulture, "ftp", 6)
            End If
            MsgBoxEx(Me, str, MsgBoxStyle.Critical, "")
            Return 1
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' ファイルサイズ変換 文字変換
    ''' </summary>
    ''' <param name="n">バイト単位の変換単位</param>
    ''' <returns>変換後の文字列</returns>
    Private Function CnvFileSize(ByVal n As Long) As String
        ' Always shown in KB with one decimal: 1536 gives "1.5 KB " and 500 gives "0.5 KB ".
        Return Format(n / 1024, "0.0") & " KB "
    End Function

    ''' <summary>
    ''' ダミーデータ表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DummyDataDisp()

        ' Fills the grid from the local current directory rather than the server: an up row, then
        ' one row per folder and one per file. Column 4 is not set on these rows, so they carry no
        ' type tag for the download filter or double-click.
        Dim newRow As DataGridViewRow = New DataGridViewRow
        With newRow
            .CreateCells(dgvList)
            .Cells(0).Value = My.Resources.ResImage.IcoUp
            .Cells(1).Value = "1つ上のフォルダへ"
            .Cells(2).Value = ""
            .Cells(3).Value = ""
            dgvList.Rows.Add(newRow)
            .Dispose()
        End With

        For Each Folder As String In Directory.GetDirectories(CurDir())
            Dim newRow2 As DataGridViewRow = New DataGridViewRow
            With newRow2
                .CreateCells(dgvList)
                .Cells(0).Value = My.Resources.ResImage.IcoFolder
                .Cells(1).Value = Path.GetFileName(Folder)
                .Cells(2).Value = "<DIR> "
                .Cells(3).Value = " " & CType(File.GetLastWriteTime(Folder), String)
                dgvList.Rows.Add(newRow2)

                .Dispose()
            End With

        Next

        Dim sha As String

        For Each sha In Directory.GetFiles(CurDir())
            Dim newRow3 As DataGridViewRow = New DataGridViewRow
            With newRow3
                .CreateCells(dgvList)
                .Cells(0).Value = My.Resources.ResImage.IcoFile
                .Cells(1).Value = Path.GetFileName(sha)
                ' Sizes come from FileLen in bytes and go through the same KB format as server
                ' files.
                .Cells(2).Value = CnvFileSize(FileLen(sha)) & " "
                .Cells(3).Value = " " & CType(File.GetLastWriteTime(sha), String)
                dgvList.Rows.Add(newRow3)
                .Dispose()
            End With
        Next

    End Sub

    ''' <summary>
    ''' ツールバーサイズ変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>入力ボックスを広げることで、他の項目を出来るだけ左に寄せる</remarks>
    Private Sub ToolStrip1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles ToolStrip1.SizeChanged

        ' Keeps about 300 pixels for the other toolbar items and gives the rest of the width to
        ' the path box.
        TsText.Width = ToolStrip1.Width - 300
    End Sub

    ''' <summary>
    ''' FtpWebRequest の全メソッドにカレントディレクトリ変更フラグを立てる
    ''' Request後、Timeoutと同じレスポンスを返す対策
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub SetMethodRequiresCWD()

        ' This reads a private field of FtpWebRequest by name through reflection. GetField returns
        ' Nothing when no such field exists (Mono), and then no flag is set.
        Dim methodField As System.Reflection.FieldInfo = _
        GetType(FtpWebRequest).GetField("m_MethodInfo", _
         System.Reflection.BindingFlags.NonPublic Or _
         System.Reflection.BindingFlags.Instance)
        ' An early exit leaves bPwdCwd False, and GetFtpCurrentDir then builds the folder path
        ' itself.
        If methodField Is Nothing Then Exit Sub
        ' FieldType gives the type of that private field; its static KnownMethodInfo array and
        ' instance Flags field are looked up on that type.
        Dim methodInfo As Object = methodField.FieldType


        Dim knownMethodInfo As System.Array = _
        methodInfo.GetField("KnownMethodInfo", _
         System.Reflection.BindingFlags.NonPublic Or _
         System.Reflection.BindingFlags.Static).GetValue(Nothing)

        Dim flagsField As Object = _
        methodInfo.GetField("Flags", _
         System.Reflection.BindingFlags.NonPublic Or _
         System.Reflection.BindingFlags.Instance)

        ' This value is ORed into the Flags of each entry.
        Dim mustChangeWorkingDirectoryToPath As Object = CInt(256)

        Dim Method As Object

        ' The entries come from a static array, so the changed flags are shared across the process
        ' rather than owned by this form.
        For Each Method In knownMethodInfo

            Dim val As Object = _
            CInt(flagsField.GetValue(Method))

            val = val Or mustChangeWorkingDirectoryToPath

            flagsField.SetValue(Method, val)

        Next
        ' Set only after every entry has been updated.
        bPwdCwd = True

    End Sub
End Class
