<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgDoNo
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgDoNo))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BtnDo7 = New System.Windows.Forms.Button()
        Me.BtnDo6 = New System.Windows.Forms.Button()
        Me.BtnDo5 = New System.Windows.Forms.Button()
        Me.BtnDo4 = New System.Windows.Forms.Button()
        Me.BtnDo3 = New System.Windows.Forms.Button()
        Me.BtnDo2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnDo19 = New System.Windows.Forms.Button()
        Me.BtnDo18 = New System.Windows.Forms.Button()
        Me.BtnDo17 = New System.Windows.Forms.Button()
        Me.BtnDo16 = New System.Windows.Forms.Button()
        Me.BtnDo15 = New System.Windows.Forms.Button()
        Me.BtnDo14 = New System.Windows.Forms.Button()
        Me.BtnDo13 = New System.Windows.Forms.Button()
        Me.BtnDo12 = New System.Windows.Forms.Button()
        Me.BtnDo11 = New System.Windows.Forms.Button()
        Me.BtnDo10 = New System.Windows.Forms.Button()
        Me.BtnDo9 = New System.Windows.Forms.Button()
        Me.BtnDo8 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnDo1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnDo20 = New System.Windows.Forms.Button()
        Me.GroupBox4.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.SuspendLayout
        '
        'GroupBox4
        '
        Me.GroupBox4.AccessibleDescription = Nothing
        Me.GroupBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.BackgroundImage = Nothing
        Me.GroupBox4.Controls.Add(Me.BtnDo7)
        Me.GroupBox4.Controls.Add(Me.BtnDo6)
        Me.GroupBox4.Controls.Add(Me.BtnDo5)
        Me.GroupBox4.Controls.Add(Me.BtnDo4)
        Me.GroupBox4.Controls.Add(Me.BtnDo3)
        Me.GroupBox4.Controls.Add(Me.BtnDo2)
        Me.GroupBox4.Font = Nothing
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = false
        '
        'BtnDo7
        '
        Me.BtnDo7.AccessibleDescription = Nothing
        Me.BtnDo7.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo7, "BtnDo7")
        Me.BtnDo7.BackgroundImage = Nothing
        Me.BtnDo7.Name = "BtnDo7"
        Me.BtnDo7.Tag = "6"
        Me.BtnDo7.UseVisualStyleBackColor = true
        '
        'BtnDo6
        '
        Me.BtnDo6.AccessibleDescription = Nothing
        Me.BtnDo6.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo6, "BtnDo6")
        Me.BtnDo6.BackgroundImage = Nothing
        Me.BtnDo6.Name = "BtnDo6"
        Me.BtnDo6.Tag = "5"
        Me.BtnDo6.UseVisualStyleBackColor = true
        '
        'BtnDo5
        '
        Me.BtnDo5.AccessibleDescription = Nothing
        Me.BtnDo5.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo5, "BtnDo5")
        Me.BtnDo5.BackgroundImage = Nothing
        Me.BtnDo5.Name = "BtnDo5"
        Me.BtnDo5.Tag = "4"
        Me.BtnDo5.UseVisualStyleBackColor = true
        '
        'BtnDo4
        '
        Me.BtnDo4.AccessibleDescription = Nothing
        Me.BtnDo4.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo4, "BtnDo4")
        Me.BtnDo4.BackgroundImage = Nothing
        Me.BtnDo4.Name = "BtnDo4"
        Me.BtnDo4.Tag = "3"
        Me.BtnDo4.UseVisualStyleBackColor = true
        '
        'BtnDo3
        '
        Me.BtnDo3.AccessibleDescription = Nothing
        Me.BtnDo3.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo3, "BtnDo3")
        Me.BtnDo3.BackgroundImage = Nothing
        Me.BtnDo3.Name = "BtnDo3"
        Me.BtnDo3.Tag = "2"
        Me.BtnDo3.UseVisualStyleBackColor = true
        '
        'BtnDo2
        '
        Me.BtnDo2.AccessibleDescription = Nothing
        Me.BtnDo2.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo2, "BtnDo2")
        Me.BtnDo2.BackgroundImage = Nothing
        Me.BtnDo2.Name = "BtnDo2"
        Me.BtnDo2.Tag = "1"
        Me.BtnDo2.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.BtnDo19)
        Me.GroupBox1.Controls.Add(Me.BtnDo18)
        Me.GroupBox1.Controls.Add(Me.BtnDo17)
        Me.GroupBox1.Controls.Add(Me.BtnDo16)
        Me.GroupBox1.Controls.Add(Me.BtnDo15)
        Me.GroupBox1.Controls.Add(Me.BtnDo14)
        Me.GroupBox1.Controls.Add(Me.BtnDo13)
        Me.GroupBox1.Controls.Add(Me.BtnDo12)
        Me.GroupBox1.Controls.Add(Me.BtnDo11)
        Me.GroupBox1.Controls.Add(Me.BtnDo10)
        Me.GroupBox1.Controls.Add(Me.BtnDo9)
        Me.GroupBox1.Controls.Add(Me.BtnDo8)
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = false
        '
        'BtnDo19
        '
        Me.BtnDo19.AccessibleDescription = Nothing
        Me.BtnDo19.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo19, "BtnDo19")
        Me.BtnDo19.BackgroundImage = Nothing
        Me.BtnDo19.Name = "BtnDo19"
        Me.BtnDo19.Tag = "12"
        Me.BtnDo19.UseVisualStyleBackColor = true
        '
        'BtnDo18
        '
        Me.BtnDo18.AccessibleDescription = Nothing
        Me.BtnDo18.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo18, "BtnDo18")
        Me.BtnDo18.BackgroundImage = Nothing
        Me.BtnDo18.Name = "BtnDo18"
        Me.BtnDo18.Tag = "11"
        Me.BtnDo18.UseVisualStyleBackColor = true
        '
        'BtnDo17
        '
        Me.BtnDo17.AccessibleDescription = Nothing
        Me.BtnDo17.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo17, "BtnDo17")
        Me.BtnDo17.BackgroundImage = Nothing
        Me.BtnDo17.Name = "BtnDo17"
        Me.BtnDo17.Tag = "10"
        Me.BtnDo17.UseVisualStyleBackColor = true
        '
        'BtnDo16
        '
        Me.BtnDo16.AccessibleDescription = Nothing
        Me.BtnDo16.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo16, "BtnDo16")
        Me.BtnDo16.BackgroundImage = Nothing
        Me.BtnDo16.Name = "BtnDo16"
        Me.BtnDo16.Tag = "9"
        Me.BtnDo16.UseVisualStyleBackColor = true
        '
        'BtnDo15
        '
        Me.BtnDo15.AccessibleDescription = Nothing
        Me.BtnDo15.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo15, "BtnDo15")
        Me.BtnDo15.BackgroundImage = Nothing
        Me.BtnDo15.Name = "BtnDo15"
        Me.BtnDo15.Tag = "8"
        Me.BtnDo15.UseVisualStyleBackColor = true
        '
        'BtnDo14
        '
        Me.BtnDo14.AccessibleDescription = Nothing
        Me.BtnDo14.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo14, "BtnDo14")
        Me.BtnDo14.BackgroundImage = Nothing
        Me.BtnDo14.Name = "BtnDo14"
        Me.BtnDo14.Tag = "7"
        Me.BtnDo14.UseVisualStyleBackColor = true
        '
        'BtnDo13
        '
        Me.BtnDo13.AccessibleDescription = Nothing
        Me.BtnDo13.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo13, "BtnDo13")
        Me.BtnDo13.BackgroundImage = Nothing
        Me.BtnDo13.Name = "BtnDo13"
        Me.BtnDo13.Tag = "6"
        Me.BtnDo13.UseVisualStyleBackColor = true
        '
        'BtnDo12
        '
        Me.BtnDo12.AccessibleDescription = Nothing
        Me.BtnDo12.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo12, "BtnDo12")
        Me.BtnDo12.BackgroundImage = Nothing
        Me.BtnDo12.Name = "BtnDo12"
        Me.BtnDo12.Tag = "5"
        Me.BtnDo12.UseVisualStyleBackColor = true
        '
        'BtnDo11
        '
        Me.BtnDo11.AccessibleDescription = Nothing
        Me.BtnDo11.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo11, "BtnDo11")
        Me.BtnDo11.BackgroundImage = Nothing
        Me.BtnDo11.Name = "BtnDo11"
        Me.BtnDo11.Tag = "4"
        Me.BtnDo11.UseVisualStyleBackColor = true
        '
        'BtnDo10
        '
        Me.BtnDo10.AccessibleDescription = Nothing
        Me.BtnDo10.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo10, "BtnDo10")
        Me.BtnDo10.BackgroundImage = Nothing
        Me.BtnDo10.Name = "BtnDo10"
        Me.BtnDo10.Tag = "3"
        Me.BtnDo10.UseVisualStyleBackColor = true
        '
        'BtnDo9
        '
        Me.BtnDo9.AccessibleDescription = Nothing
        Me.BtnDo9.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo9, "BtnDo9")
        Me.BtnDo9.BackgroundImage = Nothing
        Me.BtnDo9.Name = "BtnDo9"
        Me.BtnDo9.Tag = "2"
        Me.BtnDo9.UseVisualStyleBackColor = true
        '
        'BtnDo8
        '
        Me.BtnDo8.AccessibleDescription = Nothing
        Me.BtnDo8.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo8, "BtnDo8")
        Me.BtnDo8.BackgroundImage = Nothing
        Me.BtnDo8.Name = "BtnDo8"
        Me.BtnDo8.Tag = "1"
        Me.BtnDo8.UseVisualStyleBackColor = true
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleDescription = Nothing
        Me.GroupBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackgroundImage = Nothing
        Me.GroupBox2.Controls.Add(Me.BtnDo1)
        Me.GroupBox2.Font = Nothing
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = false
        '
        'BtnDo1
        '
        Me.BtnDo1.AccessibleDescription = Nothing
        Me.BtnDo1.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo1, "BtnDo1")
        Me.BtnDo1.BackgroundImage = Nothing
        Me.BtnDo1.Name = "BtnDo1"
        Me.BtnDo1.Tag = "1"
        Me.BtnDo1.UseVisualStyleBackColor = true
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleDescription = Nothing
        Me.GroupBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackgroundImage = Nothing
        Me.GroupBox3.Font = Nothing
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = false
        '
        'BtnDo20
        '
        Me.BtnDo20.AccessibleDescription = Nothing
        Me.BtnDo20.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnDo20, "BtnDo20")
        Me.BtnDo20.BackgroundImage = Nothing
        Me.BtnDo20.Name = "BtnDo20"
        Me.BtnDo20.Tag = "1"
        Me.BtnDo20.UseVisualStyleBackColor = true
        '
        'DlgDoNo
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.BtnDo20)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "DlgDoNo"
        Me.ShowInTaskbar = false
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox2.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDo7 As System.Windows.Forms.Button
    Friend WithEvents BtnDo6 As System.Windows.Forms.Button
    Friend WithEvents BtnDo5 As System.Windows.Forms.Button
    Friend WithEvents BtnDo4 As System.Windows.Forms.Button
    Friend WithEvents BtnDo3 As System.Windows.Forms.Button
    Friend WithEvents BtnDo2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDo19 As System.Windows.Forms.Button
    Friend WithEvents BtnDo18 As System.Windows.Forms.Button
    Friend WithEvents BtnDo17 As System.Windows.Forms.Button
    Friend WithEvents BtnDo16 As System.Windows.Forms.Button
    Friend WithEvents BtnDo15 As System.Windows.Forms.Button
    Friend WithEvents BtnDo14 As System.Windows.Forms.Button
    Friend WithEvents BtnDo13 As System.Windows.Forms.Button
    Friend WithEvents BtnDo12 As System.Windows.Forms.Button
    Friend WithEvents BtnDo11 As System.Windows.Forms.Button
    Friend WithEvents BtnDo10 As System.Windows.Forms.Button
    Friend WithEvents BtnDo9 As System.Windows.Forms.Button
    Friend WithEvents BtnDo8 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDo1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDo20 As System.Windows.Forms.Button
End Class
