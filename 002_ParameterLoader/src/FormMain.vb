' Sets up the main MDI window. The constructor prepares per-user copies of the settings and name
' XML files, refreshes them when the shipped settings version differs, and applies the stored UI
' language before the designer builds the controls. The Load handler then builds the global tables
' and rejects a settings file with an unexpected fid by deleting it and restarting. It also reads
' the connection setups, opens the child form and chooses the visible language menus from a
' registry value. Closing asks for confirmation while gEditFlg is set.
Imports System.Globalization
Imports System.Threading
Imports System.IO
Imports System.Security.AccessControl
Imports System.Xml

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Dim htParam As New Hashtable
    ''' <summary>
    ''' Holds the form caption as it stood when Load ran.
    ''' </summary>
    Dim MyTitle As String

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuLangKo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDispOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFileRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileWrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuDispEng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuDispRec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDispPh As System.Windows.Forms.ToolStripMenuItem

    Public Sub New()

        ' 全体 1 フラグを立てる 1ch 単独 0
        gRAIflg = 1
        gPHflg = 0

        '/***  XMLファイル初期セットアップ 2021/10/23 ***/
        Dim mySoureFXML = Path.Combine(Application.StartupPath, FXML_SETING)
        Dim mySourFname = Path.Combine(Application.StartupPath, FNAME_XML)

        ' When the assembly path contains the marker text, the files go under the "pHmeter"
        ' app-data folder; otherwise they go under "Recorder". Both global file names become full
        ' paths there.
        If System.Reflection.Assembly.GetExecutingAssembly().Location.IndexOf("SH2500") = -1 Then
            FXML_SETING = Path.Combine(GetAppDataPath("Recorder", My.Application.Info.AssemblyName), FXML_SETING)
            FNAME_XML = Path.Combine(GetAppDataPath("Recorder", My.Application.Info.AssemblyName), FNAME_XML)
        Else
            FXML_SETING = Path.Combine(GetAppDataPath("pHmeter", My.Application.Info.AssemblyName), FXML_SETING)
            FNAME_XML = Path.Combine(GetAppDataPath("pHmeter", My.Application.Info.AssemblyName), FNAME_XML)
        End If

        Try
            ' A missing per-user file is seeded from the template, and an existing one is left
            ' alone so user settings survive.
            If My.Computer.FileSystem.FileExists(FXML_SETING) = False Then
                System.IO.File.Copy(mySoureFXML, FXML_SETING)
            End If

            If My.Computer.FileSystem.FileExists(FNAME_XML) = False Then
                System.IO.File.Copy(mySourFname, FNAME_XML)
            End If

            Dim xmlDoc As New Xml.XmlDocument
            xmlDoc.Load(mySoureFXML)
            'Xmlパース（Xmlから子ノードの親にあたるノードを検索してくる）
            Dim xRoot As System.Xml.XmlNode = xmlDoc.SelectSingleNode("/data/ver")

            xmlDoc.Load(FXML_SETING)
            Dim xRoot2 As System.Xml.XmlNode = xmlDoc.SelectSingleNode("/data/ver")

            ' If the template's /data/ver text differs from the user copy's, both user files are
            ' overwritten by the templates, discarding any user changes.
            If xRoot.InnerText <> xRoot2.InnerText Then
                My.Computer.FileSystem.CopyFile(mySoureFXML, FXML_SETING, True)
                My.Computer.FileSystem.CopyFile(mySourFname, FNAME_XML, True)
            End If

        Catch ex As Exception
            ' Any failure here ends the program, because every later step reads these files.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            End
        End Try

        '/***  XMLファイル初期セットアップ ここまで 2021/10/23  ***/

        Dim xmlDoc2 As New Xml.XmlDocument
        Try
            '現在のドメイン名と現在のログインユーザー名を得る
            Dim mInfo2 As String = Environment.UserDomainName & "\" & Environment.UserName

            AddFileSecurity(FXML_SETING, mInfo2, FileSystemRights.FullControl, AccessControlType.Allow)
            xmlDoc2.Load(FXML_SETING)

            ' The /data/lang text must be a valid culture name. A missing node or a bad name
            ' throws and ends the program. The UI culture is set before InitializeComponent, so
            ' the designer resources load in that language.
            Dim xmlNode As XmlNode = xmlDoc2.SelectSingleNode("/data/lang")

            ' Records the number decimal separator of the current culture, for example "," under a
            ' culture that uses a decimal comma.
            gCultDp = Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
            ' 表示言語を設定
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(xmlNode.InnerText)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            End
        End Try

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If gPHflg = 1 Then
            MenuDispEng.Visible = False
        End If
        MenuDispEng.Visible = False

    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '----- Ctrl+V,⇒:F8 Ctrl+C,←:F7 HOT KEY定義 ---------------
        CheckHotKey(e.KeyData)
    End Sub

    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim xmlDoc As Xml.XmlDocument
        Dim i As Integer

        ' タイトル文字列を獲得
        MyTitle = Me.Text

        gCulture = Thread.CurrentThread.CurrentUICulture.Name

        ' Only the first two letters of the culture name are used, so "zh-CN" checks MenuLangZh.
        ' Any other prefix leaves every language item unchecked.
        Select Case gCulture.Substring(0, 2)
            Case "ja"
                MenuLangJa.Checked = True
            Case "en"
                MenuLangEn.Checked = True
            Case "cs"
                MenuLangCs.Checked = True
            Case "zh"
                MenuLangZh.Checked = True
            Case "ko"
                MenuLangKo.Checked = True
        End Select

        ' 96dpi画面対応　1003
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96, 96)

        '*--------------------------------------------* 
        gParamTbl = New ParameterStructure.stParamTbl(0)
        ' These tables are created before GetRangeCode and the two initializers run, since those
        ' steps may fill them.
        gSystemTbl = New SystemStructure.stSystemTbl(0)
        gFormulaTbl = New FormulaStructure.stFormulaTbl(0)
        wkFormula = New FormulaStructure.stCalFormulaCh(0)
        cbFormula = New FormulaStructure.stCalFormulaCh(0)
        '*--------------------------------------------* 

        GetRangeCode()
        DataSourceInitialize()
        CalInputTblInitialize()

        ' Cleared so that the initial population is not treated as an unsaved edit. It is cleared
        ' again after ChangeVisibleMode.
        gEditFlg = False

        xmlDoc = New Xml.XmlDocument
        Try
            ' If the fid text is not "1.41", or loading or the lookup throws, the file is deleted,
            ' message 16 is shown and the app restarts. The constructor then finds the file
            ' missing and copies a fresh template.
            xmlDoc.Load(FXML_SETING)

            'バージョンが異なっていればxmlファイルを削除
            If xmlDoc.SelectSingleNode("/data/fid").InnerText <> "1.41" Then
                System.IO.File.Delete(FXML_SETING)
                MsgBox(GetXmlMsg(gCulture, "msg", 16), MsgBoxStyle.OkOnly)
                Application.Restart()
                Exit Sub
            End If

        Catch ex As Exception
            System.IO.File.Delete(FXML_SETING)
            MsgBox(GetXmlMsg(gCulture, "msg", 16), MsgBoxStyle.OkOnly)
            Application.Restart()
            Exit Sub
        End Try

        'Connection
        For i = 0 To gSetup.Length - 1
            ' Setup numbers are 1-based: gSetup(0) receives ReadXmlSetup(1).
            gSetup(i) = ReadXmlSetup(i + 1)
        Next

        ' The toolbar stays hidden while the child form and the menus are built. It is shown at
        ' the end with its menu item checked.
        Tbar1.Visible = False

        'MDItop
        frmChild = New FormChild
        frmChild.MdiParent = Me
        frmChild.Show()

        'Version
        Dim ver = My.Application.Info.Version
        ' The status text is GeneralTbl(3), one space, then the version read from XML.
        ToolStripStatusLabel5.Text = GeneralTbl(3) & Space(1) & GetVersionXML()

        Call ChangeVisibleMode()

        gEditFlg = False

        Dim strReg As String = GetRegistryDir()

        ' The registry value "cn" selects which language menus appear. English is shown in every
        ' branch and Czech is hidden in every branch. An empty value shows English, Japanese,
        ' Chinese and Korean. An unlisted value shows only English and Japanese.
        Select Case My.Computer.Registry.GetValue(strReg, "cn", "")
            Case "Pririlio Electric Co.,Ltd."
                MenuLangEn.Visible = True
                MenuLangJa.Visible = True
                MenuLangCs.Visible = False
                MenuLangZh.Visible = True
                MenuLangKo.Visible = True
            Case "ALRELIA Electronics Inc."
                MenuLangEn.Visible = True
                MenuLangJa.Visible = True
                MenuLangCs.Visible = False
                MenuLangZh.Visible = False
                MenuLangKo.Visible = False
            Case "ZENVELIA ELECTRONICS Ltd."
                MenuLangEn.Visible = True
                MenuLangJa.Visible = True
                MenuLangCs.Visible = False
                MenuLangZh.Visible = True
                MenuLangKo.Visible = True
            Case "TC Direct"
                MenuLangEn.Visible = True
                MenuLangJa.Visible = False
                MenuLangCs.Visible = False
                MenuLangZh.Visible = False
                MenuLangKo.Visible = False
            Case "LORBEDEX INSTRUMENT INC."
                MenuLangEn.Visible = True
                MenuLangJa.Visible = True
                MenuLangCs.Visible = False
                MenuLangZh.Visible = False
                MenuLangKo.Visible = False
            Case "DELTA I/O CO. LTD."
                MenuLangEn.Visible = True
                MenuLangJa.Visible = True
                MenuLangCs.Visible = False
                MenuLangZh.Visible = False
                MenuLangKo.Visible = False
            Case ""
                MenuLangEn.Visible = True
                MenuLangJa.Visible = True
                MenuLangCs.Visible = False
                MenuLangZh.Visible = True
                MenuLangKo.Visible = True
            Case Else
                MenuLangEn.Visible = True
                MenuLangJa.Visible = True
                MenuLangCs.Visible = False
                MenuLangZh.Visible = False
                MenuLangKo.Visible = False
        End Select

        MenuDispTbar.Checked = True
        Tbar1.Visible = True
    End Sub

    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim mMsg As String

        ' While edits are unsaved, any answer other than OK cancels the close.
        If gEditFlg = True Then
            mMsg = GetXmlMsg(gCulture, "msg", 4)

            Dim btn As DialogResult = MsgBoxEx(Me, mMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "")
            If btn <> System.Windows.Forms.DialogResult.OK Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub


    ''' <summary>
    ''' Reads five parallel comma-separated lists from the "rng" entries 1 to 5: codes, low bounds,
    ''' high bounds, units and decimal places. The table is sized from the first list. If another
    ''' list is shorter, or a decimal entry is not numeric, an exception stops the loop. The message
    ''' is shown and later entries stay unset. For example, an entry 1 of "A,B" gives a table of
    ''' length 2.
    ''' </summary>
    Private Sub GetRangeCode()
        Dim i, p As Integer
        Dim mDat() As String
        Dim mRngLAry() As String
        Dim mRngHAry() As String
        Dim mUnitAry() As String
        Dim mDecPnt() As String

        Try
            '------------------------------------------------
            ' Set code
            '------------------------------------------------
            mDat = Split(GetXmlMsg(gCulture, "rng", 1), ",")
            mRngLAry = Split(GetXmlMsg(gCulture, "rng", 2), ",")
            mRngHAry = Split(GetXmlMsg(gCulture, "rng", 3), ",")
            mUnitAry = Split(GetXmlMsg(gCulture, "rng", 4), ",")
            mDecPnt = Split(GetXmlMsg(gCulture, "rng", 5), ",")

            ReDim InpTypTbl(mDat.Length - 1)

            For i = 0 To InpTypTbl.Length - 1
                ' The fifth list gives each entry's decimal places. The same value is applied to
                ' the range's low and high values and is stored as text.
                p = CInt(mDecPnt(i))
                mRngLAry(i) = ShiftDecPt(mRngLAry(i), p)
                mRngHAry(i) = ShiftDecPt(mRngHAry(i), p)
                ' Each entry takes the i-th item of every list, and i is passed as its position.
                InpTypTbl(i) = New stInpTypTbl(mDat(i), mRngLAry(i), mRngHAry(i), mUnitAry(i), CStr(p), i)
            Next

        Catch exc As Exception
            MsgBoxEx(Me, exc.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "")
        End Try

    End Sub

End Class
