<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgFormula
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    Private components As System.ComponentModel.IContainer

    ' Texts come from XmlfMsg.xml (item_chfrm, msgbox) in Load, so this form has no resx.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblCh = New System.Windows.Forms.Label()
        Me.GrpInp = New System.Windows.Forms.GroupBox()
        Me.ComboKind = New System.Windows.Forms.ComboBox()
        Me.ComboItem = New System.Windows.Forms.ComboBox()
        Me.BtnSet = New System.Windows.Forms.Button()
        Me.GrpOpe = New System.Windows.Forms.GroupBox()
        Me.BtnOpe1 = New System.Windows.Forms.Button()
        Me.BtnOpe2 = New System.Windows.Forms.Button()
        Me.BtnOpe3 = New System.Windows.Forms.Button()
        Me.BtnOpe4 = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GrpInp.SuspendLayout()
        Me.GrpOpe.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblCh
        '
        Me.LblCh.AutoSize = True
        Me.LblCh.Location = New System.Drawing.Point(12, 12)
        Me.LblCh.Name = "LblCh"
        '
        'GrpInp
        '
        Me.GrpInp.Controls.Add(Me.ComboKind)
        Me.GrpInp.Controls.Add(Me.ComboItem)
        Me.GrpInp.Controls.Add(Me.BtnSet)
        Me.GrpInp.Location = New System.Drawing.Point(12, 180)
        Me.GrpInp.Name = "GrpInp"
        Me.GrpInp.Size = New System.Drawing.Size(380, 56)
        '
        'ComboKind
        '
        Me.ComboKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboKind.Location = New System.Drawing.Point(10, 22)
        Me.ComboKind.Name = "ComboKind"
        Me.ComboKind.Size = New System.Drawing.Size(110, 20)
        '
        'ComboItem
        '
        Me.ComboItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboItem.Location = New System.Drawing.Point(128, 22)
        Me.ComboItem.Name = "ComboItem"
        Me.ComboItem.Size = New System.Drawing.Size(140, 20)
        '
        'BtnSet
        '
        Me.BtnSet.Location = New System.Drawing.Point(278, 20)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(90, 24)
        '
        'GrpOpe
        '
        Me.GrpOpe.Controls.Add(Me.BtnOpe1)
        Me.GrpOpe.Controls.Add(Me.BtnOpe2)
        Me.GrpOpe.Controls.Add(Me.BtnOpe3)
        Me.GrpOpe.Controls.Add(Me.BtnOpe4)
        Me.GrpOpe.Location = New System.Drawing.Point(400, 180)
        Me.GrpOpe.Name = "GrpOpe"
        Me.GrpOpe.Size = New System.Drawing.Size(200, 56)
        '
        'BtnOpe1
        '
        Me.BtnOpe1.Location = New System.Drawing.Point(10, 20)
        Me.BtnOpe1.Name = "BtnOpe1"
        Me.BtnOpe1.Size = New System.Drawing.Size(40, 24)
        '
        'BtnOpe2
        '
        Me.BtnOpe2.Location = New System.Drawing.Point(56, 20)
        Me.BtnOpe2.Name = "BtnOpe2"
        Me.BtnOpe2.Size = New System.Drawing.Size(40, 24)
        '
        'BtnOpe3
        '
        Me.BtnOpe3.Location = New System.Drawing.Point(102, 20)
        Me.BtnOpe3.Name = "BtnOpe3"
        Me.BtnOpe3.Size = New System.Drawing.Size(40, 24)
        '
        'BtnOpe4
        '
        Me.BtnOpe4.Location = New System.Drawing.Point(148, 20)
        Me.BtnOpe4.Name = "BtnOpe4"
        Me.BtnOpe4.Size = New System.Drawing.Size(40, 24)
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(504, 248)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(80, 26)
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(592, 248)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 26)
        '
        'DlgFormula
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(684, 286)
        Me.Controls.Add(Me.LblCh)
        Me.Controls.Add(Me.GrpInp)
        Me.Controls.Add(Me.GrpOpe)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgFormula"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.GrpInp.ResumeLayout(False)
        Me.GrpOpe.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblCh As System.Windows.Forms.Label
    Friend WithEvents GrpInp As System.Windows.Forms.GroupBox
    Friend WithEvents ComboKind As System.Windows.Forms.ComboBox
    Friend WithEvents ComboItem As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    Friend WithEvents GrpOpe As System.Windows.Forms.GroupBox
    Friend WithEvents BtnOpe1 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe2 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe3 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe4 As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
