<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFileCsv = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFilePrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFilePro = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileFtp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFileEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDispTbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDispInst = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDispEvt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuLay1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLay2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLay3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLay4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLay5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDispOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbarZoomDot = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbarZoomAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbarZoomSel = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbarZoomMan = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuZoomDef = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TbarZoomY1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbarZoomY2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbarZoomY3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbarZoomY4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TbarZoomY5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEvtCmt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEvtA = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEvtE = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEvtC = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEvtHand = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSchPrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSchNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCmtSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCmtDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuUnitePrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuUniteNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLang = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLangJa = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLangEn = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLangZh = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLangKo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuWin = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuWinCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuWinTile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelpVer = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tsbar1 = New System.Windows.Forms.ToolStrip()
        Me.TsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.TsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.TsbPrev = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbZoomDot = New System.Windows.Forms.ToolStripButton()
        Me.TsbZoomAll = New System.Windows.Forms.ToolStripButton()
        Me.TsbZoomSel = New System.Windows.Forms.ToolStripButton()
        Me.TsbZoomMan = New System.Windows.Forms.ToolStripButton()
        Me.TstZoom = New System.Windows.Forms.ToolStripTextBox()
        Me.TscZoomY = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbDispAlm = New System.Windows.Forms.ToolStripButton()
        Me.TsbDispEvt = New System.Windows.Forms.ToolStripButton()
        Me.TsbDispCmt = New System.Windows.Forms.ToolStripButton()
        Me.TsbDispHand = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbSchPrev = New System.Windows.Forms.ToolStripButton()
        Me.TsbSchNext = New System.Windows.Forms.ToolStripButton()
        Me.TsbCmtSet = New System.Windows.Forms.ToolStripButton()
        Me.TsbCmtDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsbUnitePrev = New System.Windows.Forms.ToolStripButton()
        Me.TsbUniteNext = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.Tsbar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuDisp, Me.MenuZoom, Me.MenuEvtCmt, Me.MenuLang, Me.MenuWin, Me.MenuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.MenuWin
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileOpen, Me.MenuFileSave, Me.ToolStripSeparator1, Me.MenuFileCsv, Me.MenuFilePrint, Me.MenuFilePrev, Me.ToolStripSeparator2, Me.MenuFilePro, Me.MenuFileFtp, Me.ToolStripSeparator3, Me.MenuFileEnd})
        Me.MenuFile.Name = "MenuFile"
        resources.ApplyResources(Me.MenuFile, "MenuFile")
        '
        'MenuFileOpen
        '
        Me.MenuFileOpen.Image = My.Resources.ResImage.IcoOpen
        Me.MenuFileOpen.Name = "MenuFileOpen"
        Me.MenuFileOpen.ShortcutKeyDisplayString = "Ctrl+O"
        resources.ApplyResources(Me.MenuFileOpen, "MenuFileOpen")
        '
        'MenuFileSave
        '
        Me.MenuFileSave.Name = "MenuFileSave"
        Me.MenuFileSave.ShortcutKeyDisplayString = "Ctrl+S"
        resources.ApplyResources(Me.MenuFileSave, "MenuFileSave")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'MenuFileCsv
        '
        Me.MenuFileCsv.Name = "MenuFileCsv"
        resources.ApplyResources(Me.MenuFileCsv, "MenuFileCsv")
        '
        'MenuFilePrint
        '
        Me.MenuFilePrint.Image = My.Resources.ResImage.ImgPrint
        Me.MenuFilePrint.Name = "MenuFilePrint"
        Me.MenuFilePrint.ShortcutKeyDisplayString = "Ctrl+P"
        resources.ApplyResources(Me.MenuFilePrint, "MenuFilePrint")
        '
        'MenuFilePrev
        '
        Me.MenuFilePrev.Image = My.Resources.ResImage.ImgPrintZoom
        Me.MenuFilePrev.Name = "MenuFilePrev"
        resources.ApplyResources(Me.MenuFilePrev, "MenuFilePrev")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'MenuFilePro
        '
        Me.MenuFilePro.Name = "MenuFilePro"
        Me.MenuFilePro.ShortcutKeyDisplayString = "Ctrl+Q"
        resources.ApplyResources(Me.MenuFilePro, "MenuFilePro")
        '
        'MenuFileFtp
        '
        Me.MenuFileFtp.Image = My.Resources.ResImage.IcoDL
        Me.MenuFileFtp.Name = "MenuFileFtp"
        resources.ApplyResources(Me.MenuFileFtp, "MenuFileFtp")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'MenuFileEnd
        '
        Me.MenuFileEnd.Name = "MenuFileEnd"
        Me.MenuFileEnd.ShortcutKeyDisplayString = "Alt+F4"
        resources.ApplyResources(Me.MenuFileEnd, "MenuFileEnd")
        '
        'MenuDisp
        '
        Me.MenuDisp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDispTbar, Me.MenuDispInst, Me.MenuDispEvt, Me.ToolStripSeparator4, Me.MenuLay1, Me.MenuLay2, Me.MenuLay3, Me.MenuLay4, Me.MenuLay5, Me.ToolStripSeparator5, Me.MenuDispOpt})
        Me.MenuDisp.Name = "MenuDisp"
        resources.ApplyResources(Me.MenuDisp, "MenuDisp")
        '
        'MenuDispTbar
        '
        Me.MenuDispTbar.Checked = True
        Me.MenuDispTbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuDispTbar.Name = "MenuDispTbar"
        Me.MenuDispTbar.ShortcutKeyDisplayString = "Ctrl+Alt+T"
        resources.ApplyResources(Me.MenuDispTbar, "MenuDispTbar")
        '
        'MenuDispInst
        '
        Me.MenuDispInst.Name = "MenuDispInst"
        Me.MenuDispInst.ShortcutKeyDisplayString = "Ctrl+I"
        resources.ApplyResources(Me.MenuDispInst, "MenuDispInst")
        '
        'MenuDispEvt
        '
        Me.MenuDispEvt.Name = "MenuDispEvt"
        Me.MenuDispEvt.ShortcutKeyDisplayString = "Ctrl+E"
        resources.ApplyResources(Me.MenuDispEvt, "MenuDispEvt")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'MenuLay1
        '
        Me.MenuLay1.Image = My.Resources.ResImage.IcoLay1
        Me.MenuLay1.Name = "MenuLay1"
        resources.ApplyResources(Me.MenuLay1, "MenuLay1")
        '
        'MenuLay2
        '
        Me.MenuLay2.Image = My.Resources.ResImage.IcoLay2
        Me.MenuLay2.Name = "MenuLay2"
        resources.ApplyResources(Me.MenuLay2, "MenuLay2")
        '
        'MenuLay3
        '
        Me.MenuLay3.Image = My.Resources.ResImage.IcoLay3
        Me.MenuLay3.Name = "MenuLay3"
        resources.ApplyResources(Me.MenuLay3, "MenuLay3")
        '
        'MenuLay4
        '
        Me.MenuLay4.Image = My.Resources.ResImage.IcoLay4
        Me.MenuLay4.Name = "MenuLay4"
        resources.ApplyResources(Me.MenuLay4, "MenuLay4")
        '
        'MenuLay5
        '
        Me.MenuLay5.Image = My.Resources.ResImage.IcoLay5
        Me.MenuLay5.Name = "MenuLay5"
        resources.ApplyResources(Me.MenuLay5, "MenuLay5")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'MenuDispOpt
        '
        Me.MenuDispOpt.Name = "MenuDispOpt"
        Me.MenuDispOpt.ShortcutKeyDisplayString = "Ctrl+Alt+O"
        resources.ApplyResources(Me.MenuDispOpt, "MenuDispOpt")
        '
        'MenuZoom
        '
        Me.MenuZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbarZoomDot, Me.TbarZoomAll, Me.TbarZoomSel, Me.TbarZoomMan, Me.MenuZoomDef, Me.ToolStripSeparator6, Me.TbarZoomY1, Me.TbarZoomY2, Me.TbarZoomY3, Me.TbarZoomY4, Me.TbarZoomY5})
        Me.MenuZoom.Name = "MenuZoom"
        resources.ApplyResources(Me.MenuZoom, "MenuZoom")
        '
        'TbarZoomDot
        '
        Me.TbarZoomDot.Image = My.Resources.ResImage.ImgZoomDot
        Me.TbarZoomDot.Name = "TbarZoomDot"
        Me.TbarZoomDot.ShortcutKeyDisplayString = "Ctrl+D"
        resources.ApplyResources(Me.TbarZoomDot, "TbarZoomDot")
        '
        'TbarZoomAll
        '
        Me.TbarZoomAll.Image = My.Resources.ResImage.ImgZoomAll
        Me.TbarZoomAll.Name = "TbarZoomAll"
        Me.TbarZoomAll.ShortcutKeyDisplayString = "Ctrl+Z"
        resources.ApplyResources(Me.TbarZoomAll, "TbarZoomAll")
        '
        'TbarZoomSel
        '
        Me.TbarZoomSel.Image = My.Resources.ResImage.ImgZoomSel
        Me.TbarZoomSel.Name = "TbarZoomSel"
        Me.TbarZoomSel.ShortcutKeyDisplayString = "Ctrl+T"
        resources.ApplyResources(Me.TbarZoomSel, "TbarZoomSel")
        '
        'TbarZoomMan
        '
        Me.TbarZoomMan.Image = My.Resources.ResImage.ImgZoomMan
        Me.TbarZoomMan.Name = "TbarZoomMan"
        Me.TbarZoomMan.ShortcutKeyDisplayString = "Ctrl+N"
        resources.ApplyResources(Me.TbarZoomMan, "TbarZoomMan")
        '
        'MenuZoomDef
        '
        Me.MenuZoomDef.Name = "MenuZoomDef"
        Me.MenuZoomDef.ShortcutKeyDisplayString = "Ctrl+R"
        resources.ApplyResources(Me.MenuZoomDef, "MenuZoomDef")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'TbarZoomY1
        '
        Me.TbarZoomY1.Name = "TbarZoomY1"
        Me.TbarZoomY1.ShortcutKeyDisplayString = "F1"
        Me.TbarZoomY1.Text = "Y ×1"
        '
        'TbarZoomY2
        '
        Me.TbarZoomY2.Name = "TbarZoomY2"
        Me.TbarZoomY2.ShortcutKeyDisplayString = "F2"
        Me.TbarZoomY2.Text = "Y ×0.75"
        '
        'TbarZoomY3
        '
        Me.TbarZoomY3.Name = "TbarZoomY3"
        Me.TbarZoomY3.ShortcutKeyDisplayString = "F3"
        Me.TbarZoomY3.Text = "Y ×0.5"
        '
        'TbarZoomY4
        '
        Me.TbarZoomY4.Name = "TbarZoomY4"
        Me.TbarZoomY4.ShortcutKeyDisplayString = "F4"
        Me.TbarZoomY4.Text = "Y ×0.25"
        '
        'TbarZoomY5
        '
        Me.TbarZoomY5.Name = "TbarZoomY5"
        Me.TbarZoomY5.ShortcutKeyDisplayString = "F5"
        Me.TbarZoomY5.Text = "Y ×0.1"
        '
        'MenuEvtCmt
        '
        Me.MenuEvtCmt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEvtA, Me.MenuEvtE, Me.MenuEvtC, Me.MenuEvtHand, Me.ToolStripSeparator7, Me.MenuSchPrev, Me.MenuSchNext, Me.ToolStripSeparator8, Me.MenuCmtSet, Me.MenuCmtDel, Me.ToolStripSeparator9, Me.MenuUnitePrev, Me.MenuUniteNext})
        Me.MenuEvtCmt.Name = "MenuEvtCmt"
        resources.ApplyResources(Me.MenuEvtCmt, "MenuEvtCmt")
        '
        'MenuEvtA
        '
        Me.MenuEvtA.Image = My.Resources.ResImage.IcoAlm
        Me.MenuEvtA.Name = "MenuEvtA"
        Me.MenuEvtA.ShortcutKeyDisplayString = "Ctrl+A"
        resources.ApplyResources(Me.MenuEvtA, "MenuEvtA")
        '
        'MenuEvtE
        '
        Me.MenuEvtE.Image = My.Resources.ResImage.IcoMsg
        Me.MenuEvtE.Name = "MenuEvtE"
        Me.MenuEvtE.ShortcutKeyDisplayString = "Ctrl+M"
        resources.ApplyResources(Me.MenuEvtE, "MenuEvtE")
        '
        'MenuEvtC
        '
        Me.MenuEvtC.Image = My.Resources.ResImage.IcoCmt
        Me.MenuEvtC.Name = "MenuEvtC"
        Me.MenuEvtC.ShortcutKeyDisplayString = "Ctrl+C"
        resources.ApplyResources(Me.MenuEvtC, "MenuEvtC")
        '
        'MenuEvtHand
        '
        Me.MenuEvtHand.Image = My.Resources.ResImage.ImgHand
        Me.MenuEvtHand.Name = "MenuEvtHand"
        resources.ApplyResources(Me.MenuEvtHand, "MenuEvtHand")
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'MenuSchPrev
        '
        Me.MenuSchPrev.Image = My.Resources.ResImage.ImgCmtPrev
        Me.MenuSchPrev.Name = "MenuSchPrev"
        Me.MenuSchPrev.ShortcutKeyDisplayString = "Ctrl+Left"
        resources.ApplyResources(Me.MenuSchPrev, "MenuSchPrev")
        '
        'MenuSchNext
        '
        Me.MenuSchNext.Image = My.Resources.ResImage.ImgCmtNext
        Me.MenuSchNext.Name = "MenuSchNext"
        Me.MenuSchNext.ShortcutKeyDisplayString = "Ctrl+Right"
        resources.ApplyResources(Me.MenuSchNext, "MenuSchNext")
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'MenuCmtSet
        '
        Me.MenuCmtSet.Image = My.Resources.ResImage.IcoCmtSet
        Me.MenuCmtSet.Name = "MenuCmtSet"
        Me.MenuCmtSet.ShortcutKeyDisplayString = "Ctrl++"
        resources.ApplyResources(Me.MenuCmtSet, "MenuCmtSet")
        '
        'MenuCmtDel
        '
        Me.MenuCmtDel.Image = My.Resources.ResImage.IcoCmtDel
        Me.MenuCmtDel.Name = "MenuCmtDel"
        Me.MenuCmtDel.ShortcutKeyDisplayString = "Ctrl+-"
        resources.ApplyResources(Me.MenuCmtDel, "MenuCmtDel")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'MenuUnitePrev
        '
        Me.MenuUnitePrev.Image = My.Resources.ResImage.ImgUntPrev
        Me.MenuUnitePrev.Name = "MenuUnitePrev"
        Me.MenuUnitePrev.ShortcutKeyDisplayString = "Ctrl+Alt+P"
        resources.ApplyResources(Me.MenuUnitePrev, "MenuUnitePrev")
        '
        'MenuUniteNext
        '
        Me.MenuUniteNext.Image = My.Resources.ResImage.ImgUntNext
        Me.MenuUniteNext.Name = "MenuUniteNext"
        Me.MenuUniteNext.ShortcutKeyDisplayString = "Ctrl+Alt+N"
        resources.ApplyResources(Me.MenuUniteNext, "MenuUniteNext")
        '
        'MenuLang
        '
        Me.MenuLang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuLangJa, Me.MenuLangEn, Me.MenuLangZh, Me.MenuLangKo})
        Me.MenuLang.Name = "MenuLang"
        resources.ApplyResources(Me.MenuLang, "MenuLang")
        '
        'MenuLangJa
        '
        Me.MenuLangJa.Image = My.Resources.ResImage.FLG_JPN
        Me.MenuLangJa.Name = "MenuLangJa"
        Me.MenuLangJa.Text = "日本語"
        '
        'MenuLangEn
        '
        Me.MenuLangEn.Image = My.Resources.ResImage.FLG_UK
        Me.MenuLangEn.Name = "MenuLangEn"
        Me.MenuLangEn.Text = "English"
        '
        'MenuLangZh
        '
        Me.MenuLangZh.Image = My.Resources.ResImage.FLG_CN
        Me.MenuLangZh.Name = "MenuLangZh"
        Me.MenuLangZh.Text = "中文"
        '
        'MenuLangKo
        '
        Me.MenuLangKo.Image = My.Resources.ResImage.FLG_KOR
        Me.MenuLangKo.Name = "MenuLangKo"
        Me.MenuLangKo.Text = "한국어"
        '
        'MenuWin
        '
        Me.MenuWin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuWinCascade, Me.MenuWinTile})
        Me.MenuWin.Name = "MenuWin"
        resources.ApplyResources(Me.MenuWin, "MenuWin")
        '
        'MenuWinCascade
        '
        Me.MenuWinCascade.Name = "MenuWinCascade"
        resources.ApplyResources(Me.MenuWinCascade, "MenuWinCascade")
        '
        'MenuWinTile
        '
        Me.MenuWinTile.Name = "MenuWinTile"
        resources.ApplyResources(Me.MenuWinTile, "MenuWinTile")
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuHelpVer})
        Me.MenuHelp.Name = "MenuHelp"
        resources.ApplyResources(Me.MenuHelp, "MenuHelp")
        '
        'MenuHelpVer
        '
        Me.MenuHelpVer.Name = "MenuHelpVer"
        resources.ApplyResources(Me.MenuHelpVer, "MenuHelpVer")
        '
        'Tsbar1
        '
        Me.Tsbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbOpen, Me.TsbPrint, Me.TsbPrev, Me.ToolStripSeparator10, Me.TsbZoomDot, Me.TsbZoomAll, Me.TsbZoomSel, Me.TsbZoomMan, Me.TstZoom, Me.TscZoomY, Me.ToolStripSeparator11, Me.TsbDispAlm, Me.TsbDispEvt, Me.TsbDispCmt, Me.TsbDispHand, Me.ToolStripSeparator12, Me.TsbSchPrev, Me.TsbSchNext, Me.TsbCmtSet, Me.TsbCmtDel, Me.ToolStripSeparator13, Me.TsbUnitePrev, Me.TsbUniteNext})
        Me.Tsbar1.Location = New System.Drawing.Point(0, 24)
        Me.Tsbar1.Name = "Tsbar1"
        Me.Tsbar1.Size = New System.Drawing.Size(1000, 25)
        Me.Tsbar1.TabIndex = 1
        '
        'TsbOpen
        '
        Me.TsbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbOpen.Image = My.Resources.ResImage.IcoOpen
        Me.TsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbOpen.Name = "TsbOpen"
        Me.TsbOpen.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbOpen, "TsbOpen")
        '
        'TsbPrint
        '
        Me.TsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbPrint.Image = My.Resources.ResImage.ImgPrint
        Me.TsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbPrint.Name = "TsbPrint"
        Me.TsbPrint.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbPrint, "TsbPrint")
        '
        'TsbPrev
        '
        Me.TsbPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbPrev.Image = My.Resources.ResImage.ImgPrintZoom
        Me.TsbPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbPrev.Name = "TsbPrev"
        Me.TsbPrev.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbPrev, "TsbPrev")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'TsbZoomDot
        '
        Me.TsbZoomDot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbZoomDot.Image = My.Resources.ResImage.ImgZoomDot
        Me.TsbZoomDot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbZoomDot.Name = "TsbZoomDot"
        Me.TsbZoomDot.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbZoomDot, "TsbZoomDot")
        '
        'TsbZoomAll
        '
        Me.TsbZoomAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbZoomAll.Image = My.Resources.ResImage.ImgZoomAll
        Me.TsbZoomAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbZoomAll.Name = "TsbZoomAll"
        Me.TsbZoomAll.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbZoomAll, "TsbZoomAll")
        '
        'TsbZoomSel
        '
        Me.TsbZoomSel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbZoomSel.Image = My.Resources.ResImage.ImgZoomSel
        Me.TsbZoomSel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbZoomSel.Name = "TsbZoomSel"
        Me.TsbZoomSel.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbZoomSel, "TsbZoomSel")
        '
        'TsbZoomMan
        '
        Me.TsbZoomMan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbZoomMan.Image = My.Resources.ResImage.ImgZoomMan
        Me.TsbZoomMan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbZoomMan.Name = "TsbZoomMan"
        Me.TsbZoomMan.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbZoomMan, "TsbZoomMan")
        '
        'TstZoom
        '
        Me.TstZoom.Name = "TstZoom"
        Me.TstZoom.Size = New System.Drawing.Size(40, 25)
        Me.TstZoom.Text = "1.0"
        Me.TstZoom.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        resources.ApplyResources(Me.TstZoom, "TstZoom")
        '
        'TscZoomY
        '
        Me.TscZoomY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TscZoomY.Items.AddRange(New Object() {"×1", "×0.75", "×0.5", "×0.25", "×0.1"})
        Me.TscZoomY.Name = "TscZoomY"
        Me.TscZoomY.Size = New System.Drawing.Size(70, 25)
        resources.ApplyResources(Me.TscZoomY, "TscZoomY")
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'TsbDispAlm
        '
        Me.TsbDispAlm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbDispAlm.Image = My.Resources.ResImage.IcoAlm
        Me.TsbDispAlm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbDispAlm.Name = "TsbDispAlm"
        Me.TsbDispAlm.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbDispAlm, "TsbDispAlm")
        '
        'TsbDispEvt
        '
        Me.TsbDispEvt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbDispEvt.Image = My.Resources.ResImage.IcoMsg
        Me.TsbDispEvt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbDispEvt.Name = "TsbDispEvt"
        Me.TsbDispEvt.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbDispEvt, "TsbDispEvt")
        '
        'TsbDispCmt
        '
        Me.TsbDispCmt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbDispCmt.Image = My.Resources.ResImage.IcoCmt
        Me.TsbDispCmt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbDispCmt.Name = "TsbDispCmt"
        Me.TsbDispCmt.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbDispCmt, "TsbDispCmt")
        '
        'TsbDispHand
        '
        Me.TsbDispHand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbDispHand.Image = My.Resources.ResImage.ImgHand
        Me.TsbDispHand.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbDispHand.Name = "TsbDispHand"
        Me.TsbDispHand.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbDispHand, "TsbDispHand")
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'TsbSchPrev
        '
        Me.TsbSchPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbSchPrev.Image = My.Resources.ResImage.ImgCmtPrev
        Me.TsbSchPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbSchPrev.Name = "TsbSchPrev"
        Me.TsbSchPrev.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbSchPrev, "TsbSchPrev")
        '
        'TsbSchNext
        '
        Me.TsbSchNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbSchNext.Image = My.Resources.ResImage.ImgCmtNext
        Me.TsbSchNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbSchNext.Name = "TsbSchNext"
        Me.TsbSchNext.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbSchNext, "TsbSchNext")
        '
        'TsbCmtSet
        '
        Me.TsbCmtSet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbCmtSet.Image = My.Resources.ResImage.ImgCmtSet
        Me.TsbCmtSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbCmtSet.Name = "TsbCmtSet"
        Me.TsbCmtSet.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbCmtSet, "TsbCmtSet")
        '
        'TsbCmtDel
        '
        Me.TsbCmtDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbCmtDel.Image = My.Resources.ResImage.ImgCmtDel
        Me.TsbCmtDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbCmtDel.Name = "TsbCmtDel"
        Me.TsbCmtDel.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbCmtDel, "TsbCmtDel")
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'TsbUnitePrev
        '
        Me.TsbUnitePrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbUnitePrev.Image = My.Resources.ResImage.ImgUntPrev
        Me.TsbUnitePrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbUnitePrev.Name = "TsbUnitePrev"
        Me.TsbUnitePrev.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbUnitePrev, "TsbUnitePrev")
        '
        'TsbUniteNext
        '
        Me.TsbUniteNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbUniteNext.Image = My.Resources.ResImage.ImgUntNext
        Me.TsbUniteNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbUniteNext.Name = "TsbUniteNext"
        Me.TsbUniteNext.Size = New System.Drawing.Size(23, 22)
        resources.ApplyResources(Me.TsbUniteNext, "TsbUniteNext")
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.Tsbar1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = My.Resources.ResImage.IcoMain
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormMain"
        Me.Text = "Data Viewer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Tsbar1.ResumeLayout(False)
        Me.Tsbar1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFileCsv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilePrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFilePro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileFtp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFileEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDisp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDispTbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDispInst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDispEvt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuLay1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLay2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLay3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLay4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLay5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuDispOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbarZoomDot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbarZoomAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbarZoomSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbarZoomMan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZoomDef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbarZoomY1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbarZoomY2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbarZoomY3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbarZoomY4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbarZoomY5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEvtCmt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEvtA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEvtE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEvtC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEvtHand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSchPrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSchNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCmtSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCmtDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuUnitePrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUniteNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLangJa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLangEn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLangZh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLangKo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuWin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuWinCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuWinTile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelpVer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tsbar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbZoomDot As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbZoomAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbZoomSel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbZoomMan As System.Windows.Forms.ToolStripButton
    Friend WithEvents TstZoom As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TscZoomY As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbDispAlm As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbDispEvt As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbDispCmt As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbDispHand As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbSchPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbSchNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbCmtSet As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbCmtDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbUnitePrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbUniteNext As System.Windows.Forms.ToolStripButton
End Class
