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
        Me.PnlTool = New System.Windows.Forms.Panel()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.LblPage = New System.Windows.Forms.Label()
        Me.UpDwnPage = New System.Windows.Forms.NumericUpDown()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.ppc = New System.Windows.Forms.PrintPreviewControl()
        Me.PnlTool.SuspendLayout()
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
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(102, 5)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(90, 26)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "Update"
        '
        'LblPage
        '
        Me.LblPage.Location = New System.Drawing.Point(206, 5)
        Me.LblPage.Name = "LblPage"
        Me.LblPage.Size = New System.Drawing.Size(50, 26)
        Me.LblPage.TabIndex = 2
        Me.LblPage.Text = "Page"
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
        Me.BtnClose.Text = "Close"
        '
        'ppc
        '
        Me.ppc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppc.Location = New System.Drawing.Point(0, 36)
        Me.ppc.Name = "ppc"
        Me.ppc.Size = New System.Drawing.Size(884, 625)
        Me.ppc.TabIndex = 5
        '
        'DlgPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(884, 661)
        Me.Controls.Add(Me.ppc)
        Me.Controls.Add(Me.PnlTool)
        Me.MinimizeBox = False
        Me.Name = "DlgPreview"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Preview"
        Me.PnlTool.ResumeLayout(False)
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
End Class
