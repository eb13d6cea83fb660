<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgMsgBox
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BtnRet3 = New System.Windows.Forms.Button
        Me.BtnRet1 = New System.Windows.Forms.Button
        Me.BtnRet2 = New System.Windows.Forms.Button
        Me.LblMsg = New System.Windows.Forms.Label
        Me.FlowPnl = New System.Windows.Forms.FlowLayoutPanel
        Me.PicIcon = New System.Windows.Forms.PictureBox
        Me.FlowPnl.SuspendLayout()
        CType(Me.PicIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnRet3
        '
        Me.BtnRet3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnRet3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnRet3.Location = New System.Drawing.Point(175, 3)
        Me.BtnRet3.Name = "BtnRet3"
        Me.BtnRet3.Size = New System.Drawing.Size(80, 23)
        Me.BtnRet3.TabIndex = 2
        Me.BtnRet3.Text = "3"
        '
        'BtnRet1
        '
        Me.BtnRet1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnRet1.Location = New System.Drawing.Point(3, 3)
        Me.BtnRet1.Name = "BtnRet1"
        Me.BtnRet1.Size = New System.Drawing.Size(80, 23)
        Me.BtnRet1.TabIndex = 0
        Me.BtnRet1.Text = "1"
        '
        'BtnRet2
        '
        Me.BtnRet2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnRet2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnRet2.Location = New System.Drawing.Point(89, 3)
        Me.BtnRet2.Name = "BtnRet2"
        Me.BtnRet2.Size = New System.Drawing.Size(80, 23)
        Me.BtnRet2.TabIndex = 1
        Me.BtnRet2.Text = "2"
        '
        'LblMsg
        '
        Me.LblMsg.AutoSize = True
        Me.LblMsg.Location = New System.Drawing.Point(63, 20)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(25, 12)
        Me.LblMsg.TabIndex = 1
        Me.LblMsg.Text = "test"
        '
        'FlowPnl
        '
        Me.FlowPnl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowPnl.Controls.Add(Me.BtnRet1)
        Me.FlowPnl.Controls.Add(Me.BtnRet2)
        Me.FlowPnl.Controls.Add(Me.BtnRet3)
        Me.FlowPnl.Location = New System.Drawing.Point(89, 75)
        Me.FlowPnl.Name = "FlowPnl"
        Me.FlowPnl.Size = New System.Drawing.Size(259, 29)
        Me.FlowPnl.TabIndex = 2
        '
        'PicIcon
        '
        Me.PicIcon.BackColor = System.Drawing.Color.Transparent
        Me.PicIcon.Location = New System.Drawing.Point(12, 9)
        Me.PicIcon.Name = "PicIcon"
        Me.PicIcon.Size = New System.Drawing.Size(44, 42)
        Me.PicIcon.TabIndex = 3
        Me.PicIcon.TabStop = False
        '
        'DlgMsgBox
        '
        Me.AcceptButton = Me.BtnRet1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BtnRet2
        Me.ClientSize = New System.Drawing.Size(434, 107)
        Me.Controls.Add(Me.FlowPnl)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.PicIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgMsgBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.FlowPnl.ResumeLayout(False)
        CType(Me.PicIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnRet1 As System.Windows.Forms.Button
    Friend WithEvents BtnRet2 As System.Windows.Forms.Button
    Friend WithEvents BtnRet3 As System.Windows.Forms.Button
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents FlowPnl As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PicIcon As System.Windows.Forms.PictureBox

End Class
