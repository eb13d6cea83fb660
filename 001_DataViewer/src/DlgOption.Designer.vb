<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgOption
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgOption))
        Me.LblBg = New System.Windows.Forms.Label()
        Me.BtnBg = New System.Windows.Forms.Button()
        Me.LblGrid = New System.Windows.Forms.Label()
        Me.BtnGrid = New System.Windows.Forms.Button()
        Me.LblFmt = New System.Windows.Forms.Label()
        Me.ComboFmt = New System.Windows.Forms.ComboBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblBg
        '
        Me.LblBg.Location = New System.Drawing.Point(12, 15)
        Me.LblBg.Name = "LblBg"
        Me.LblBg.Size = New System.Drawing.Size(120, 23)
        Me.LblBg.TabIndex = 0
        resources.ApplyResources(Me.LblBg, "LblBg")
        Me.LblBg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnBg
        '
        Me.BtnBg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBg.Location = New System.Drawing.Point(140, 15)
        Me.BtnBg.Name = "BtnBg"
        Me.BtnBg.Size = New System.Drawing.Size(80, 23)
        Me.BtnBg.TabIndex = 1
        '
        'LblGrid
        '
        Me.LblGrid.Location = New System.Drawing.Point(12, 47)
        Me.LblGrid.Name = "LblGrid"
        Me.LblGrid.Size = New System.Drawing.Size(120, 23)
        Me.LblGrid.TabIndex = 2
        resources.ApplyResources(Me.LblGrid, "LblGrid")
        Me.LblGrid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnGrid
        '
        Me.BtnGrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGrid.Location = New System.Drawing.Point(140, 47)
        Me.BtnGrid.Name = "BtnGrid"
        Me.BtnGrid.Size = New System.Drawing.Size(80, 23)
        Me.BtnGrid.TabIndex = 3
        '
        'LblFmt
        '
        Me.LblFmt.Location = New System.Drawing.Point(12, 79)
        Me.LblFmt.Name = "LblFmt"
        Me.LblFmt.Size = New System.Drawing.Size(120, 23)
        Me.LblFmt.TabIndex = 4
        resources.ApplyResources(Me.LblFmt, "LblFmt")
        Me.LblFmt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboFmt
        '
        Me.ComboFmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFmt.Location = New System.Drawing.Point(140, 80)
        Me.ComboFmt.Name = "ComboFmt"
        Me.ComboFmt.Size = New System.Drawing.Size(180, 21)
        Me.ComboFmt.TabIndex = 5
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(164, 118)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 6
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(245, 118)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 7
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        '
        'DlgOption
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(332, 153)
        Me.Controls.Add(Me.LblBg)
        Me.Controls.Add(Me.BtnBg)
        Me.Controls.Add(Me.LblGrid)
        Me.Controls.Add(Me.BtnGrid)
        Me.Controls.Add(Me.LblFmt)
        Me.Controls.Add(Me.ComboFmt)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgOption"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblBg As System.Windows.Forms.Label
    Friend WithEvents BtnBg As System.Windows.Forms.Button
    Friend WithEvents LblGrid As System.Windows.Forms.Label
    Friend WithEvents BtnGrid As System.Windows.Forms.Button
    Friend WithEvents LblFmt As System.Windows.Forms.Label
    Friend WithEvents ComboFmt As System.Windows.Forms.ComboBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
