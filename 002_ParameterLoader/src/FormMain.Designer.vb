Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileName = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFileRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileWrite = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFileEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDisp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDispOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDispEng = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDispRec = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDispPh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDispTbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLang = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLangJa = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLangEn = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLangCs = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLangZh = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLangKo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelpVer = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SbarLang = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tbar1 = New System.Windows.Forms.ToolStrip()
        Me.TbarOpen = New System.Windows.Forms.ToolStripButton()
        Me.TbarSave = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.TbarCopy = New System.Windows.Forms.ToolStripButton()
        Me.TbarPaste = New System.Windows.Forms.ToolStripButton()
        Me.DlgColor = New System.Windows.Forms.ColorDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Tbar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuEdit, Me.MenuDisp, Me.MenuLang, Me.MenuHelp})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileNew, Me.MenuFileOpen, Me.toolStripSeparator2, Me.MenuFileSave, Me.MenuFileName, Me.toolStripSeparator4, Me.MenuFileRead, Me.MenuFileWrite, Me.ToolStripSeparator3, Me.MenuFileEnd})
        resources.ApplyResources(Me.MenuFile, "MenuFile")
        Me.MenuFile.Name = "MenuFile"
        '
        'MenuFileNew
        '
        resources.ApplyResources(Me.MenuFileNew, "MenuFileNew")
        Me.MenuFileNew.Name = "MenuFileNew"
        '
        'MenuFileOpen
        '
        resources.ApplyResources(Me.MenuFileOpen, "MenuFileOpen")
        Me.MenuFileOpen.Name = "MenuFileOpen"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        resources.ApplyResources(Me.toolStripSeparator2, "toolStripSeparator2")
        '
        'MenuFileSave
        '
        resources.ApplyResources(Me.MenuFileSave, "MenuFileSave")
        Me.MenuFileSave.Name = "MenuFileSave"
        '
        'MenuFileName
        '
        Me.MenuFileName.Name = "MenuFileName"
        resources.ApplyResources(Me.MenuFileName, "MenuFileName")
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        resources.ApplyResources(Me.toolStripSeparator4, "toolStripSeparator4")
        '
        'MenuFileRead
        '
        Me.MenuFileRead.Name = "MenuFileRead"
        resources.ApplyResources(Me.MenuFileRead, "MenuFileRead")
        '
        'MenuFileWrite
        '
        Me.MenuFileWrite.Name = "MenuFileWrite"
        resources.ApplyResources(Me.MenuFileWrite, "MenuFileWrite")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'MenuFileEnd
        '
        Me.MenuFileEnd.Name = "MenuFileEnd"
        resources.ApplyResources(Me.MenuFileEnd, "MenuFileEnd")
        '
        'MenuEdit
        '
        Me.MenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEditCopy, Me.MenuEditPaste})
        resources.ApplyResources(Me.MenuEdit, "MenuEdit")
        Me.MenuEdit.Name = "MenuEdit"
        '
        'MenuEditCopy
        '
        resources.ApplyResources(Me.MenuEditCopy, "MenuEditCopy")
        Me.MenuEditCopy.Name = "MenuEditCopy"
        '
        'MenuEditPaste
        '
        resources.ApplyResources(Me.MenuEditPaste, "MenuEditPaste")
        Me.MenuEditPaste.Name = "MenuEditPaste"
        '
        'MenuDisp
        '
        Me.MenuDisp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDispOpt, Me.MenuDispEng, Me.ToolStripSeparator5, Me.MenuDispRec, Me.MenuDispPh, Me.ToolStripSeparator1, Me.MenuDispTbar})
        resources.ApplyResources(Me.MenuDisp, "MenuDisp")
        Me.MenuDisp.Name = "MenuDisp"
        '
        'MenuDispOpt
        '
        Me.MenuDispOpt.Name = "MenuDispOpt"
        resources.ApplyResources(Me.MenuDispOpt, "MenuDispOpt")
        '
        'MenuDispEng
        '
        Me.MenuDispEng.Name = "MenuDispEng"
        resources.ApplyResources(Me.MenuDispEng, "MenuDispEng")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'MenuDispRec
        '
        Me.MenuDispRec.Checked = True
        Me.MenuDispRec.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuDispRec.Name = "MenuDispRec"
        resources.ApplyResources(Me.MenuDispRec, "MenuDispRec")
        '
        'MenuDispPh
        '
        Me.MenuDispPh.Name = "MenuDispPh"
        resources.ApplyResources(Me.MenuDispPh, "MenuDispPh")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'MenuDispTbar
        '
        Me.MenuDispTbar.Name = "MenuDispTbar"
        resources.ApplyResources(Me.MenuDispTbar, "MenuDispTbar")
        '
        'MenuLang
        '
        Me.MenuLang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuLangJa, Me.MenuLangEn, Me.MenuLangCs, Me.MenuLangZh, Me.MenuLangKo})
        resources.ApplyResources(Me.MenuLang, "MenuLang")
        Me.MenuLang.Name = "MenuLang"
        '
        'MenuLangJa
        '
        Me.MenuLangJa.Image = My.Resources.ResImg.FLG_JPN
        Me.MenuLangJa.Name = "MenuLangJa"
        resources.ApplyResources(Me.MenuLangJa, "MenuLangJa")
        '
        'MenuLangEn
        '
        Me.MenuLangEn.Image = My.Resources.ResImg.FLG_UK
        Me.MenuLangEn.Name = "MenuLangEn"
        resources.ApplyResources(Me.MenuLangEn, "MenuLangEn")
        '
        'MenuLangCs
        '
        Me.MenuLangCs.Image = My.Resources.ResImg.FLG_CZ
        Me.MenuLangCs.Name = "MenuLangCs"
        resources.ApplyResources(Me.MenuLangCs, "MenuLangCs")
        '
        'MenuLangZh
        '
        Me.MenuLangZh.Image = My.Resources.ResImg.FLG_CN
        Me.MenuLangZh.Name = "MenuLangZh"
        resources.ApplyResources(Me.MenuLangZh, "MenuLangZh")
        '
        'MenuLangKo
        '
        Me.MenuLangKo.Image = My.Resources.ResImg.FLG_KOR
        Me.MenuLangKo.Name = "MenuLangKo"
        resources.ApplyResources(Me.MenuLangKo, "MenuLangKo")
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuHelpVer})
        resources.ApplyResources(Me.MenuHelp, "MenuHelp")
        Me.MenuHelp.Name = "MenuHelp"
        '
        'MenuHelpVer
        '
        Me.MenuHelpVer.Name = "MenuHelpVer"
        resources.ApplyResources(Me.MenuHelpVer, "MenuHelpVer")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel5, Me.SbarLang, Me.ToolStripStatusLabel4})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.SizingGrip = False
        '
        'ToolStripStatusLabel5
        '
        resources.ApplyResources(Me.ToolStripStatusLabel5, "ToolStripStatusLabel5")
        Me.ToolStripStatusLabel5.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        '
        'SbarLang
        '
        resources.ApplyResources(Me.SbarLang, "SbarLang")
        Me.SbarLang.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.SbarLang.Name = "SbarLang"
        '
        'ToolStripStatusLabel4
        '
        resources.ApplyResources(Me.ToolStripStatusLabel4, "ToolStripStatusLabel4")
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Spring = True
        '
        'Tbar1
        '
        Me.Tbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbarOpen, Me.TbarSave, Me.toolStripSeparator, Me.TbarCopy, Me.TbarPaste})
        resources.ApplyResources(Me.Tbar1, "Tbar1")
        Me.Tbar1.Name = "Tbar1"
        '
        'TbarOpen
        '
        resources.ApplyResources(Me.TbarOpen, "TbarOpen")
        Me.TbarOpen.Name = "TbarOpen"
        '
        'TbarSave
        '
        resources.ApplyResources(Me.TbarSave, "TbarSave")
        Me.TbarSave.Name = "TbarSave"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        resources.ApplyResources(Me.toolStripSeparator, "toolStripSeparator")
        '
        'TbarCopy
        '
        resources.ApplyResources(Me.TbarCopy, "TbarCopy")
        Me.TbarCopy.Name = "TbarCopy"
        '
        'TbarPaste
        '
        resources.ApplyResources(Me.TbarPaste, "TbarPaste")
        Me.TbarPaste.Name = "TbarPaste"
        '
        'FormMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.Tbar1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormMain"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Tbar1.ResumeLayout(False)
        Me.Tbar1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuDisp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Tbar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelpVer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbarOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbarSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbarCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbarPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents DlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFileEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDispTbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SbarLang As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLangJa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLangEn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLangCs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLangZh As System.Windows.Forms.ToolStripMenuItem

End Class
