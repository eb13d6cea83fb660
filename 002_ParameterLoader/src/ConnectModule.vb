' Holds per-index connection settings (station number, host, user, password) and reads them from
' the XML settings file named by FXML_SETING. ReadXmlSetup selects each value with an XPath built
' from VM_XPATH_FMT and returns a filled stSetup. gSetup keeps one such value per index, and the
' FTP routines read host and credentials from it.
Option Strict On
Option Explicit On
Imports System.Xml

Module ConnectModule

    Public Const VM_REG_CNT As Integer = 8    'ch * 2 カード数
    Public Const VM_PORT_NO As Integer = 502
    Public Const VM_XPATH_FMT As String = "/data/vm[@no='{0}']/{1}"

    Public gSetup(VM_REG_CNT - 1) As stSetup

    Structure stSetup
        Public stno As Integer
        Public host As String
        Public user As String
        Public pass As String

        Public Sub Init()
            stno = 1
            host = "192.168.1.1"
            user = "user"
            pass = ""
        End Sub

    End Structure

    Public Function ReadXmlSetup(ByVal cno As Integer) As stSetup

        Dim cdoc As XmlDocument
        Dim xpath As String
        Dim str As String
        Dim node As XmlNode
        Dim setup As stSetup

        cdoc = New XmlDocument()
        cdoc.XmlResolver = Nothing
        ' Load sits outside the Try, so a missing or malformed file throws to the caller instead
        ' of giving defaults.
        cdoc.Load(FXML_SETING)

        Try

            xpath = String.Format(VM_XPATH_FMT, cno.ToString, "stno")
            node = cdoc.SelectSingleNode(xpath)
            ' A missing element gives Nothing here, and a non-numeric stno fails the CType. Either
            ' exception resets all four fields to the same defaults Init uses.
            str = node.InnerText
            setup.stno = CType(str, Integer)

            xpath = String.Format(VM_XPATH_FMT, cno.ToString, "host")
            node = cdoc.SelectSingleNode(xpath)
            setup.host = node.InnerText

            xpath = String.Format(VM_XPATH_FMT, cno.ToString, "user")
            node = cdoc.SelectSingleNode(xpath)
            setup.user = node.InnerText

            xpath = String.Format(VM_XPATH_FMT, cno.ToString, "pass")
            node = cdoc.SelectSingleNode(xpath)
            setup.pass = node.InnerText

        Catch ex As Exception

            setup.stno = 1
            setup.host = "192.168.1.1"
            setup.user = "user"
            setup.pass = ""

        End Try

        Return setup

    End Function

End Module
