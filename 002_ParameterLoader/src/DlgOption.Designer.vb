<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgOption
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' The texts come from the message file at Load, so the form needs no .resx.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DgvSetup = New System.Windows.Forms.DataGridView()
        Me.ColStno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.DgvSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvSetup
        '
        Me.DgvSetup.AllowUserToAddRows = False
        Me.DgvSetup.AllowUserToDeleteRows = False
        Me.DgvSetup.AllowUserToResizeRows = False
        Me.DgvSetup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvSetup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColStno, Me.ColHost, Me.ColUser, Me.ColPass})
        Me.DgvSetup.Location = New System.Drawing.Point(12, 12)
        Me.DgvSetup.MultiSelect = False
        Me.DgvSetup.Name = "DgvSetup"
        Me.DgvSetup.RowHeadersWidth = 50
        Me.DgvSetup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvSetup.Size = New System.Drawing.Size(516, 222)
        Me.DgvSetup.TabIndex = 0
        '
        'ColStno
        '
        Me.ColStno.MaxInputLength = 3
        Me.ColStno.Name = "ColStno"
        Me.ColStno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColStno.Width = 80
        '
        'ColHost
        '
        Me.ColHost.Name = "ColHost"
        Me.ColHost.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColHost.Width = 160
        '
        'ColUser
        '
        Me.ColUser.Name = "ColUser"
        Me.ColUser.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColUser.Width = 110
        '
        'ColPass
        '
        Me.ColPass.Name = "ColPass"
        Me.ColPass.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColPass.Width = 110
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(372, 244)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 24)
        Me.OK_Button.TabIndex = 1
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.CausesValidation = False
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(453, 244)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 24)
        Me.Cancel_Button.TabIndex = 2
        Me.Cancel_Button.Text = "Cancel"
        '
        'DlgOption
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(540, 280)
        Me.Controls.Add(Me.DgvSetup)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.DgvSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgvSetup As System.Windows.Forms.DataGridView
    Friend WithEvents ColStno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
