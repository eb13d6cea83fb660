<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgPreview))
        Me.PnlTool = New System.Windows.Forms.Panel()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.LblPage = New System.Windows.Forms.Label()
        Me.UpDwnPage = New System.Windows.Forms.NumericUpDown()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.BtnPageSet = New System.Windows.Forms.Button()
        Me.ppc = New System.Windows.Forms.PrintPreviewControl()
        Me.PnlOpt = New System.Windows.Forms.Panel()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.ComboTyp = New System.Windows.Forms.ComboBox()
        Me.ChkPage = New System.Windows.Forms.CheckBox()
        Me.ChkGuide = New System.Windows.Forms.CheckBox()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TextTitle = New System.Windows.Forms.TextBox()
        Me.LblX = New System.Windows.Forms.Label()
        Me.TextX = New System.Windows.Forms.TextBox()
        Me.LblY = New System.Windows.Forms.Label()
        Me.TextY = New System.Windows.Forms.TextBox()
        Me.LblFnt = New System.Windows.Forms.Label()
        Me.ComboFnt = New System.Windows.Forms.ComboBox()
        Me.ChkAlm = New System.Windows.Forms.CheckBox()
        Me.ComboAlmPos = New System.Windows.Forms.ComboBox()
        Me.ChkMsg = New System.Windows.Forms.CheckBox()
        Me.ComboMsgPos = New System.Windows.Forms.ComboBox()
        Me.ChkCmt = New System.Windows.Forms.CheckBox()
        Me.ComboCmtPos = New System.Windows.Forms.ComboBox()
        Me.PnlTool.SuspendLayout()
        Me.PnlOpt.SuspendLayout()
        CType(Me.UpDwnPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlTool
        '
        Me.PnlTool.Controls.Add(Me.BtnPrint)
        Me.PnlTool.Controls.Add(Me.BtnOK)
        Me.PnlTool.Controls.Add(Me.LblPage)
        Me.PnlTool.Controls.Add(Me.UpDwnPage)
        Me.PnlTool.Controls.Add(Me.BtnClose)
        Me.PnlTool.Controls.Add(Me.BtnPageSet)
        Me.PnlTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTool.Location = New System.Drawing.Point(0, 0)
        Me.PnlTool.Name = "PnlTool"
        Me.PnlTool.Size = New System.Drawing.Size(884, 36)
        Me.PnlTool.TabIndex = 0
        '
        'BtnPrint
        '
        Me.BtnPrint.Image = My.Resources.ResImage.ImgPrint
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrint.Location = New System.Drawing.Point(6, 5)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(90, 26)
        Me.BtnPrint.TabIndex = 0
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(102, 5)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(90, 26)
        Me.BtnOK.TabIndex = 1
        resources.ApplyResources(Me.BtnOK, "BtnOK")
        '
        'LblPage
        '
        Me.LblPage.Location = New System.Drawing.Point(206, 5)
        Me.LblPage.Name = "LblPage"
        Me.LblPage.Size = New System.Drawing.Size(50, 26)
        Me.LblPage.TabIndex = 2
        resources.ApplyResources(Me.LblPage, "LblPage")
        Me.LblPage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UpDwnPage
        '
        Me.UpDwnPage.Location = New System.Drawing.Point(262, 8)
        Me.UpDwnPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDwnPage.Name = "UpDwnPage"
        Me.UpDwnPage.Size = New System.Drawing.Size(60, 20)
        Me.UpDwnPage.TabIndex = 3
        Me.UpDwnPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.Location = New System.Drawing.Point(336, 5)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(90, 26)
        Me.BtnClose.TabIndex = 4
        resources.ApplyResources(Me.BtnClose, "BtnClose")
        '
        'BtnPageSet
        '
        Me.BtnPageSet.Location = New System.Drawing.Point(432, 5)
        Me.BtnPageSet.Name = "BtnPageSet"
        Me.BtnPageSet.Size = New System.Drawing.Size(100, 26)
        Me.BtnPageSet.TabIndex = 5
        resources.ApplyResources(Me.BtnPageSet, "BtnPageSet")
        '
        'PnlOpt
        '
        Me.PnlOpt.Controls.Add(Me.LblTyp)
        Me.PnlOpt.Controls.Add(Me.ComboTyp)
        Me.PnlOpt.Controls.Add(Me.ChkPage)
        Me.PnlOpt.Controls.Add(Me.ChkGuide)
        Me.PnlOpt.Controls.Add(Me.LblTitle)
        Me.PnlOpt.Controls.Add(Me.TextTitle)
        Me.PnlOpt.Controls.Add(Me.LblX)
        Me.PnlOpt.Controls.Add(Me.TextX)
        Me.PnlOpt.Controls.Add(Me.LblY)
        Me.PnlOpt.Controls.Add(Me.TextY)
        Me.PnlOpt.Controls.Add(Me.LblFnt)
        Me.PnlOpt.Controls.Add(Me.ComboFnt)
        Me.PnlOpt.Controls.Add(Me.ChkAlm)
        Me.PnlOpt.Controls.Add(Me.ComboAlmPos)
        Me.PnlOpt.Controls.Add(Me.ChkMsg)
        Me.PnlOpt.Controls.Add(Me.ComboMsgPos)
        Me.PnlOpt.Controls.Add(Me.ChkCmt)
        Me.PnlOpt.Controls.Add(Me.ComboCmtPos)
        Me.PnlOpt.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlOpt.Location = New System.Drawing.Point(0, 36)
        Me.PnlOpt.Name = "PnlOpt"
        Me.PnlOpt.Size = New System.Drawing.Size(200, 625)
        Me.PnlOpt.TabIndex = 6
        '
        'LblTyp
        '
        Me.LblTyp.Location = New System.Drawing.Point(8, 8)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(78, 21)
        Me.LblTyp.TabIndex = 0
        resources.ApplyResources(Me.LblTyp, "LblTyp")
        Me.LblTyp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboTyp
        '
        Me.ComboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTyp.Items.AddRange(New Object() {resources.GetString("ComboTyp.Items"), resources.GetString("ComboTyp.Items1")})
        Me.ComboTyp.Location = New System.Drawing.Point(88, 8)
        Me.ComboTyp.Name = "ComboTyp"
        Me.ComboTyp.Size = New System.Drawing.Size(102, 21)
        Me.ComboTyp.TabIndex = 1
        '
        'ChkPage
        '
        Me.ChkPage.Location = New System.Drawing.Point(8, 36)
        Me.ChkPage.Name = "ChkPage"
        Me.ChkPage.Size = New System.Drawing.Size(182, 21)
        Me.ChkPage.TabIndex = 2
        resources.ApplyResources(Me.ChkPage, "ChkPage")
        '
        'ChkGuide
        '
        Me.ChkGuide.Location = New System.Drawing.Point(8, 60)
        Me.ChkGuide.Name = "ChkGuide"
        Me.ChkGuide.Size = New System.Drawing.Size(182, 21)
        Me.ChkGuide.TabIndex = 3
        resources.ApplyResources(Me.ChkGuide, "ChkGuide")
        '
        'LblTitle
        '
        Me.LblTitle.Location = New System.Drawing.Point(8, 88)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(182, 16)
        Me.LblTitle.TabIndex = 4
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        '
        'TextTitle
        '
        Me.TextTitle.Location = New System.Drawing.Point(8, 106)
        Me.TextTitle.Name = "TextTitle"
        Me.TextTitle.Size = New System.Drawing.Size(182, 20)
        Me.TextTitle.TabIndex = 5
        '
        'LblX
        '
        Me.LblX.Location = New System.Drawing.Point(8, 132)
        Me.LblX.Name = "LblX"
        Me.LblX.Size = New System.Drawing.Size(182, 16)
        Me.LblX.TabIndex = 6
        resources.ApplyResources(Me.LblX, "LblX")
        '
        'TextX
        '
        Me.TextX.Location = New System.Drawing.Point(8, 150)
        Me.TextX.Name = "TextX"
        Me.TextX.Size = New System.Drawing.Size(182, 20)
        Me.TextX.TabIndex = 7
        '
        'LblY
        '
        Me.LblY.Location = New System.Drawing.Point(8, 176)
        Me.LblY.Name = "LblY"
        Me.LblY.Size = New System.Drawing.Size(182, 16)
        Me.LblY.TabIndex = 8
        resources.ApplyResources(Me.LblY, "LblY")
        '
        'TextY
        '
        Me.TextY.Location = New System.Drawing.Point(8, 194)
        Me.TextY.Name = "TextY"
        Me.TextY.Size = New System.Drawing.Size(182, 20)
        Me.TextY.TabIndex = 9
        '
        'LblFnt
        '
        Me.LblFnt.Location = New System.Drawing.Point(8, 224)
        Me.LblFnt.Name = "LblFnt"
        Me.LblFnt.Size = New System.Drawing.Size(78, 21)
        Me.LblFnt.TabIndex = 10
        resources.ApplyResources(Me.LblFnt, "LblFnt")
        Me.LblFnt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboFnt
        '
        Me.ComboFnt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFnt.Items.AddRange(New Object() {"6", "6.75", "8.25", "9", "9.75", "11.25", "12"})
        Me.ComboFnt.Location = New System.Drawing.Point(88, 224)
        Me.ComboFnt.Name = "ComboFnt"
        Me.ComboFnt.Size = New System.Drawing.Size(102, 21)
        Me.ComboFnt.TabIndex = 11
        '
        'ChkAlm
        '
        Me.ChkAlm.Location = New System.Drawing.Point(8, 256)
        Me.ChkAlm.Name = "ChkAlm"
        Me.ChkAlm.Size = New System.Drawing.Size(78, 21)
        Me.ChkAlm.TabIndex = 12
        resources.ApplyResources(Me.ChkAlm, "ChkAlm")
        '
        'ComboAlmPos
        '
        Me.ComboAlmPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAlmPos.Items.AddRange(New Object() {resources.GetString("ComboAlmPos.Items"), resources.GetString("ComboAlmPos.Items1")})
        Me.ComboAlmPos.Location = New System.Drawing.Point(88, 256)
        Me.ComboAlmPos.Name = "ComboAlmPos"
        Me.ComboAlmPos.Size = New System.Drawing.Size(102, 21)
        Me.ComboAlmPos.TabIndex = 13
        '
        'ChkMsg
        '
        Me.ChkMsg.Location = New System.Drawing.Point(8, 284)
        Me.ChkMsg.Name = "ChkMsg"
        Me.ChkMsg.Size = New System.Drawing.Size(78, 21)
        Me.ChkMsg.TabIndex = 14
        resources.ApplyResources(Me.ChkMsg, "ChkMsg")
        '
        'ComboMsgPos
        '
        Me.ComboMsgPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMsgPos.Items.AddRange(New Object() {resources.GetString("ComboMsgPos.Items"), resources.GetString("ComboMsgPos.Items1")})
        Me.ComboMsgPos.Location = New System.Drawing.Point(88, 284)
        Me.ComboMsgPos.Name = "ComboMsgPos"
        Me.ComboMsgPos.Size = New System.Drawing.Size(102, 21)
        Me.ComboMsgPos.TabIndex = 15
        '
        'ChkCmt
        '
        Me.ChkCmt.Location = New System.Drawing.Point(8, 312)
        Me.ChkCmt.Name = "ChkCmt"
        Me.ChkCmt.Size = New System.Drawing.Size(78, 21)
        Me.ChkCmt.TabIndex = 16
        resources.ApplyResources(Me.ChkCmt, "ChkCmt")
        '
        'ComboCmtPos
        '
        Me.ComboCmtPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCmtPos.Items.AddRange(New Object() {resources.GetString("ComboCmtPos.Items"), resources.GetString("ComboCmtPos.Items1")})
        Me.ComboCmtPos.Location = New System.Drawing.Point(88, 312)
        Me.ComboCmtPos.Name = "ComboCmtPos"
        Me.ComboCmtPos.Size = New System.Drawing.Size(102, 21)
        Me.ComboCmtPos.TabIndex = 17
        '
        'ppc
        '
        Me.ppc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppc.Location = New System.Drawing.Point(200, 36)
        Me.ppc.Name = "ppc"
        Me.ppc.Size = New System.Drawing.Size(684, 625)
        Me.ppc.TabIndex = 5
        '
        'DlgPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(884, 661)
        Me.Controls.Add(Me.ppc)
        Me.Controls.Add(Me.PnlOpt)
        Me.Controls.Add(Me.PnlTool)
        Me.MinimizeBox = False
        Me.Name = "DlgPreview"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        resources.ApplyResources(Me, "$this")
        Me.PnlTool.ResumeLayout(False)
        Me.PnlOpt.ResumeLayout(False)
        Me.PnlOpt.PerformLayout()
        CType(Me.UpDwnPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlTool As System.Windows.Forms.Panel
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents LblPage As System.Windows.Forms.Label
    Friend WithEvents UpDwnPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents ppc As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents BtnPageSet As System.Windows.Forms.Button
    Friend WithEvents PnlOpt As System.Windows.Forms.Panel
    Friend WithEvents LblTyp As System.Windows.Forms.Label
    Friend WithEvents ComboTyp As System.Windows.Forms.ComboBox
    Friend WithEvents ChkPage As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGuide As System.Windows.Forms.CheckBox
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents TextTitle As System.Windows.Forms.TextBox
    Friend WithEvents LblX As System.Windows.Forms.Label
    Friend WithEvents TextX As System.Windows.Forms.TextBox
    Friend WithEvents LblY As System.Windows.Forms.Label
    Friend WithEvents TextY As System.Windows.Forms.TextBox
    Friend WithEvents LblFnt As System.Windows.Forms.Label
    Friend WithEvents ComboFnt As System.Windows.Forms.ComboBox
    Friend WithEvents ChkAlm As System.Windows.Forms.CheckBox
    Friend WithEvents ComboAlmPos As System.Windows.Forms.ComboBox
    Friend WithEvents ChkMsg As System.Windows.Forms.CheckBox
    Friend WithEvents ComboMsgPos As System.Windows.Forms.ComboBox
    Friend WithEvents ChkCmt As System.Windows.Forms.CheckBox
    Friend WithEvents ComboCmtPos As System.Windows.Forms.ComboBox
End Class
