' Reads per-device connection settings and localized text from two XML files, and holds the
' eight-slot settings table that other modules read. ReadXmlSetup and GetXmlMsg load their file
' again on every call and build XPath queries from VM_XPATH_FMT or a node-type rule. A missing
' node makes InnerText throw, and the function catches this and returns defaults or an empty
' string. GetVersionXML first tries to add an access rule for the current account to the settings
' file, then reads its version node.
Imports System.Xml

Module XmlModule
    Public Const VM_XPATH_FMT As String = "/data/vm[@no='{0}']/{1}"
    ''' <summary>
    ''' VM_REG_CNT - 1 is the upper bound, giving slots 0 to 7. GetTabName compares names across
    ''' them.
    ''' </summary>
    Public gSetup() As stSetup = New stSetup(VM_REG_CNT - 1) {}

    Public Structure stSetup
        Public vname As String
        Public cyc As Integer
        Public stno As Integer
        Public host As String
        Public portno As Integer
        Public ftpurl As String
        Public user As String
        Public pass As String

        ''' <summary>
        ''' Default values for a slot. ReadXmlSetup falls back to them as a whole when any node read
        ''' fails.
        ''' </summary>
        Public Sub Init()
            vname = ""
            cyc = 1
            stno = 1
            host = "192.168.1.1"
            portno = 502
            ftpurl = "192.168.1.1"
            user = "user"
            pass = ""
        End Sub
    End Structure

    '設定ファイ読み込み
    Public Function ReadXmlSetup(ByVal cno As Integer) As stSetup
        Dim xmlDoc As XmlDocument = New XmlDocument()
        Dim rnode As XmlNode
        Dim buf As String
        Dim xpath As String
        Dim buf_set As stSetup = New stSetup()
        buf_set.Init()
        xmlDoc.Load(FXML_SETING)
        Try
            xpath = String.Format(VM_XPATH_FMT, cno.ToString(), "name")
            rnode = xmlDoc.SelectSingleNode(xpath)
            buf_set.vname = rnode.InnerText

            xpath = String.Format(VM_XPATH_FMT, cno.ToString(), "cyc")
            rnode = xmlDoc.SelectSingleNode(xpath)
            buf = rnode.InnerText
            buf_set.cyc = CInt(buf)

            xpath = String.Format(VM_XPATH_FMT, cno.ToString(), "stno")
            rnode = xmlDoc.SelectSingleNode(xpath)
            buf = rnode.InnerText
            buf_set.stno = CInt(buf)

            xpath = String.Format(VM_XPATH_FMT, cno.ToString(), "host")
            rnode = xmlDoc.SelectSingleNode(xpath)
            buf_set.host = rnode.InnerText

            xpath = String.Format(VM_XPATH_FMT, cno.ToString(), "ip")
            rnode = xmlDoc.SelectSingleNode(xpath)
            buf_set.ftpurl = rnode.InnerText

            xpath = String.Format(VM_XPATH_FMT, cno.ToString(), "user")
            rnode = xmlDoc.SelectSingleNode(xpath)
            buf_set.user = rnode.InnerText

            xpath = String.Format(VM_XPATH_FMT, cno.ToString(), "pass")
            rnode = xmlDoc.SelectSingleNode(xpath)
            buf_set.pass = rnode.InnerText
        Catch ex As Exception
            buf_set.Init()
        End Try
        Return (buf_set)
    End Function

    '多言語名取得
    Public Function GetXmlMsg(ByVal lng As String, ByVal node As String, Optional ByVal no As Integer = 0) As String
        Dim xmlDoc As XmlDocument = New XmlDocument()
        Dim rnode As XmlNode
        Dim xpath As String
        Dim msg As String
        Try
            lng = lng.Substring(0, 2)
            If node = "msg" Or node = "title" Or node = "ftp" Or node = "csv" Or node = "trd" _
                            Or node = "evtmsg" Or node = "csvmsg" Or node = "moderr" Then
                xpath = String.Format("/data/{0}[@no='{1}']/lng[@id='{2}']", node, Format(no, "000"), lng)
            ElseIf (node = "setup") Then
                xpath = String.Format(VM_XPATH_FMT, no.ToString(), lng)
            Else
                xpath = String.Format("/data/{0}/lng[@id='{1}']", node, lng)
            End If
            xmlDoc.Load(FXML_LANG)
            rnode = xmlDoc.SelectSingleNode(xpath)
            msg = Replace(rnode.InnerText, "$", vbCr)
        Catch ex As Exception
            msg = ""
        End Try
        Return (msg)
    End Function

    ''' <summary>
    ''' Returns the text of /data/ver. It returns an empty string after showing the error when the
    ''' file or node cannot be read.
    ''' </summary>
    Public Function GetVersionXML() As String
        Dim xmlDoc As XmlDocument = New XmlDocument()
        Try
            Dim myAccount As String = System.Environment.UserDomainName & "\" & System.Environment.UserName
            ' Grants the current user full control of the settings file before reading it. A user
            ' who may not change the access still reads the file as it is.
            Try
                AddFileSecurity(FXML_SETING, myAccount, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.AccessControlType.Allow)
            Catch uae As UnauthorizedAccessException
            End Try
            xmlDoc.Load(FXML_SETING)
            Return xmlDoc.SelectSingleNode("/data/ver").InnerText
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads the file's current access list, adds an allow or deny rule for the named account and
    ''' writes the whole list back. The new rule is added alongside the existing ones rather than
    ''' replacing them.
    ''' </summary>
    Public Sub AddFileSecurity(ByVal fname As String, ByVal account As String, ByVal rights As System.Security.AccessControl.FileSystemRights, ByVal controlType As System.Security.AccessControl.AccessControlType)

        ' Windows 以外 (Mono/Linux など) には ACL が無いので何もしない
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Exit Sub
        ' ファイルのAccessControlオブジェクトを取得する
        Dim fs As System.Security.AccessControl.FileSecurity = _
            System.IO.File.GetAccessControl(fname)


        Dim user As New System.Security.Principal.NTAccount(account)
        ' FileSystemAccessRuleオブジェクトを作成する
        Dim rule As New System.Security.AccessControl.FileSystemAccessRule(user, rights, controlType)

        ' ファイルのAccessControlオブジェクトに追加する
        fs.AddAccessRule(rule)
        ' ファイルにAccessControlオブジェクトを適用する
        System.IO.File.SetAccessControl(fname, fs)
    End Sub

End Module
