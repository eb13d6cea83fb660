<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgUnit
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgUnit))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnUnit7 = New System.Windows.Forms.Button
        Me.BtnUnit6 = New System.Windows.Forms.Button
        Me.BtnUnit5 = New System.Windows.Forms.Button
        Me.BtnUnit4 = New System.Windows.Forms.Button
        Me.BtnUnit3 = New System.Windows.Forms.Button
        Me.BtnUnit2 = New System.Windows.Forms.Button
        Me.BtnUnit1 = New System.Windows.Forms.Button
        Me.BtnUnit25 = New System.Windows.Forms.Button
        Me.BtnUnit24 = New System.Windows.Forms.Button
        Me.BtnUnit23 = New System.Windows.Forms.Button
        Me.BtnUnit22 = New System.Windows.Forms.Button
        Me.BtnUnit21 = New System.Windows.Forms.Button
        Me.BtnUnit20 = New System.Windows.Forms.Button
        Me.BtnUnit19 = New System.Windows.Forms.Button
        Me.BtnUnit18 = New System.Windows.Forms.Button
        Me.BtnUnit17 = New System.Windows.Forms.Button
        Me.BtnUnit16 = New System.Windows.Forms.Button
        Me.BtnUnit15 = New System.Windows.Forms.Button
        Me.BtnUnit14 = New System.Windows.Forms.Button
        Me.BtnUnit13 = New System.Windows.Forms.Button
        Me.BtnUnit12 = New System.Windows.Forms.Button
        Me.BtnUnit11 = New System.Windows.Forms.Button
        Me.BtnUnit8 = New System.Windows.Forms.Button
        Me.BtnUnit10 = New System.Windows.Forms.Button
        Me.BtnUnit9 = New System.Windows.Forms.Button
        Me.BtnUnit27 = New System.Windows.Forms.Button
        Me.BtnUnit26 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.BtnUnit7)
        Me.GroupBox1.Controls.Add(Me.BtnUnit6)
        Me.GroupBox1.Controls.Add(Me.BtnUnit5)
        Me.GroupBox1.Controls.Add(Me.BtnUnit4)
        Me.GroupBox1.Controls.Add(Me.BtnUnit3)
        Me.GroupBox1.Controls.Add(Me.BtnUnit2)
        Me.GroupBox1.Controls.Add(Me.BtnUnit1)
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'BtnUnit7
        '
        Me.BtnUnit7.AccessibleDescription = Nothing
        Me.BtnUnit7.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit7, "BtnUnit7")
        Me.BtnUnit7.BackgroundImage = Nothing
        Me.BtnUnit7.Name = "BtnUnit7"
        Me.BtnUnit7.UseVisualStyleBackColor = True
        '
        'BtnUnit6
        '
        Me.BtnUnit6.AccessibleDescription = Nothing
        Me.BtnUnit6.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit6, "BtnUnit6")
        Me.BtnUnit6.BackgroundImage = Nothing
        Me.BtnUnit6.Name = "BtnUnit6"
        Me.BtnUnit6.UseVisualStyleBackColor = True
        '
        'BtnUnit5
        '
        Me.BtnUnit5.AccessibleDescription = Nothing
        Me.BtnUnit5.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit5, "BtnUnit5")
        Me.BtnUnit5.BackgroundImage = Nothing
        Me.BtnUnit5.Name = "BtnUnit5"
        Me.BtnUnit5.UseVisualStyleBackColor = True
        '
        'BtnUnit4
        '
        Me.BtnUnit4.AccessibleDescription = Nothing
        Me.BtnUnit4.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit4, "BtnUnit4")
        Me.BtnUnit4.BackgroundImage = Nothing
        Me.BtnUnit4.Name = "BtnUnit4"
        Me.BtnUnit4.UseVisualStyleBackColor = True
        '
        'BtnUnit3
        '
        Me.BtnUnit3.AccessibleDescription = Nothing
        Me.BtnUnit3.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit3, "BtnUnit3")
        Me.BtnUnit3.BackgroundImage = Nothing
        Me.BtnUnit3.Name = "BtnUnit3"
        Me.BtnUnit3.UseVisualStyleBackColor = True
        '
        'BtnUnit2
        '
        Me.BtnUnit2.AccessibleDescription = Nothing
        Me.BtnUnit2.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit2, "BtnUnit2")
        Me.BtnUnit2.BackgroundImage = Nothing
        Me.BtnUnit2.Name = "BtnUnit2"
        Me.BtnUnit2.UseVisualStyleBackColor = True
        '
        'BtnUnit1
        '
        Me.BtnUnit1.AccessibleDescription = Nothing
        Me.BtnUnit1.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit1, "BtnUnit1")
        Me.BtnUnit1.BackgroundImage = Nothing
        Me.BtnUnit1.Name = "BtnUnit1"
        Me.BtnUnit1.UseVisualStyleBackColor = True
        '
        'BtnUnit25
        '
        Me.BtnUnit25.AccessibleDescription = Nothing
        Me.BtnUnit25.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit25, "BtnUnit25")
        Me.BtnUnit25.BackgroundImage = Nothing
        Me.BtnUnit25.Name = "BtnUnit25"
        Me.BtnUnit25.UseVisualStyleBackColor = True
        '
        'BtnUnit24
        '
        Me.BtnUnit24.AccessibleDescription = Nothing
        Me.BtnUnit24.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit24, "BtnUnit24")
        Me.BtnUnit24.BackgroundImage = Nothing
        Me.BtnUnit24.Name = "BtnUnit24"
        Me.BtnUnit24.UseVisualStyleBackColor = True
        '
        'BtnUnit23
        '
        Me.BtnUnit23.AccessibleDescription = Nothing
        Me.BtnUnit23.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit23, "BtnUnit23")
        Me.BtnUnit23.BackgroundImage = Nothing
        Me.BtnUnit23.Name = "BtnUnit23"
        Me.BtnUnit23.UseVisualStyleBackColor = True
        '
        'BtnUnit22
        '
        Me.BtnUnit22.AccessibleDescription = Nothing
        Me.BtnUnit22.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit22, "BtnUnit22")
        Me.BtnUnit22.BackgroundImage = Nothing
        Me.BtnUnit22.Name = "BtnUnit22"
        Me.BtnUnit22.UseVisualStyleBackColor = True
        '
        'BtnUnit21
        '
        Me.BtnUnit21.AccessibleDescription = Nothing
        Me.BtnUnit21.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit21, "BtnUnit21")
        Me.BtnUnit21.BackgroundImage = Nothing
        Me.BtnUnit21.Name = "BtnUnit21"
        Me.BtnUnit21.UseVisualStyleBackColor = True
        '
        'BtnUnit20
        '
        Me.BtnUnit20.AccessibleDescription = Nothing
        Me.BtnUnit20.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit20, "BtnUnit20")
        Me.BtnUnit20.BackgroundImage = Nothing
        Me.BtnUnit20.Name = "BtnUnit20"
        Me.BtnUnit20.UseVisualStyleBackColor = True
        '
        'BtnUnit19
        '
        Me.BtnUnit19.AccessibleDescription = Nothing
        Me.BtnUnit19.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit19, "BtnUnit19")
        Me.BtnUnit19.BackgroundImage = Nothing
        Me.BtnUnit19.Name = "BtnUnit19"
        Me.BtnUnit19.UseVisualStyleBackColor = True
        '
        'BtnUnit18
        '
        Me.BtnUnit18.AccessibleDescription = Nothing
        Me.BtnUnit18.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit18, "BtnUnit18")
        Me.BtnUnit18.BackgroundImage = Nothing
        Me.BtnUnit18.Name = "BtnUnit18"
        Me.BtnUnit18.UseVisualStyleBackColor = True
        '
        'BtnUnit17
        '
        Me.BtnUnit17.AccessibleDescription = Nothing
        Me.BtnUnit17.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit17, "BtnUnit17")
        Me.BtnUnit17.BackgroundImage = Nothing
        Me.BtnUnit17.Name = "BtnUnit17"
        Me.BtnUnit17.UseVisualStyleBackColor = True
        '
        'BtnUnit16
        '
        Me.BtnUnit16.AccessibleDescription = Nothing
        Me.BtnUnit16.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit16, "BtnUnit16")
        Me.BtnUnit16.BackgroundImage = Nothing
        Me.BtnUnit16.Name = "BtnUnit16"
        Me.BtnUnit16.UseVisualStyleBackColor = True
        '
        'BtnUnit15
        '
        Me.BtnUnit15.AccessibleDescription = Nothing
        Me.BtnUnit15.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit15, "BtnUnit15")
        Me.BtnUnit15.BackgroundImage = Nothing
        Me.BtnUnit15.Name = "BtnUnit15"
        Me.BtnUnit15.UseVisualStyleBackColor = True
        '
        'BtnUnit14
        '
        Me.BtnUnit14.AccessibleDescription = Nothing
        Me.BtnUnit14.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit14, "BtnUnit14")
        Me.BtnUnit14.BackgroundImage = Nothing
        Me.BtnUnit14.Name = "BtnUnit14"
        Me.BtnUnit14.UseVisualStyleBackColor = True
        '
        'BtnUnit13
        '
        Me.BtnUnit13.AccessibleDescription = Nothing
        Me.BtnUnit13.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit13, "BtnUnit13")
        Me.BtnUnit13.BackgroundImage = Nothing
        Me.BtnUnit13.Name = "BtnUnit13"
        Me.BtnUnit13.UseVisualStyleBackColor = True
        '
        'BtnUnit12
        '
        Me.BtnUnit12.AccessibleDescription = Nothing
        Me.BtnUnit12.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit12, "BtnUnit12")
        Me.BtnUnit12.BackgroundImage = Nothing
        Me.BtnUnit12.Name = "BtnUnit12"
        Me.BtnUnit12.UseVisualStyleBackColor = True
        '
        'BtnUnit11
        '
        Me.BtnUnit11.AccessibleDescription = Nothing
        Me.BtnUnit11.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit11, "BtnUnit11")
        Me.BtnUnit11.BackgroundImage = Nothing
        Me.BtnUnit11.Name = "BtnUnit11"
        Me.BtnUnit11.UseVisualStyleBackColor = True
        '
        'BtnUnit8
        '
        Me.BtnUnit8.AccessibleDescription = Nothing
        Me.BtnUnit8.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit8, "BtnUnit8")
        Me.BtnUnit8.BackgroundImage = Nothing
        Me.BtnUnit8.Name = "BtnUnit8"
        Me.BtnUnit8.UseVisualStyleBackColor = True
        '
        'BtnUnit10
        '
        Me.BtnUnit10.AccessibleDescription = Nothing
        Me.BtnUnit10.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit10, "BtnUnit10")
        Me.BtnUnit10.BackgroundImage = Nothing
        Me.BtnUnit10.Name = "BtnUnit10"
        Me.BtnUnit10.UseVisualStyleBackColor = True
        '
        'BtnUnit9
        '
        Me.BtnUnit9.AccessibleDescription = Nothing
        Me.BtnUnit9.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit9, "BtnUnit9")
        Me.BtnUnit9.BackgroundImage = Nothing
        Me.BtnUnit9.Name = "BtnUnit9"
        Me.BtnUnit9.UseVisualStyleBackColor = True
        '
        'BtnUnit27
        '
        Me.BtnUnit27.AccessibleDescription = Nothing
        Me.BtnUnit27.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit27, "BtnUnit27")
        Me.BtnUnit27.BackgroundImage = Nothing
        Me.BtnUnit27.Name = "BtnUnit27"
        Me.BtnUnit27.UseVisualStyleBackColor = True
        '
        'BtnUnit26
        '
        Me.BtnUnit26.AccessibleDescription = Nothing
        Me.BtnUnit26.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnUnit26, "BtnUnit26")
        Me.BtnUnit26.BackgroundImage = Nothing
        Me.BtnUnit26.Name = "BtnUnit26"
        Me.BtnUnit26.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleDescription = Nothing
        Me.GroupBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackgroundImage = Nothing
        Me.GroupBox2.Controls.Add(Me.BtnUnit25)
        Me.GroupBox2.Controls.Add(Me.BtnUnit8)
        Me.GroupBox2.Controls.Add(Me.BtnUnit24)
        Me.GroupBox2.Controls.Add(Me.BtnUnit9)
        Me.GroupBox2.Controls.Add(Me.BtnUnit23)
        Me.GroupBox2.Controls.Add(Me.BtnUnit10)
        Me.GroupBox2.Controls.Add(Me.BtnUnit22)
        Me.GroupBox2.Controls.Add(Me.BtnUnit11)
        Me.GroupBox2.Controls.Add(Me.BtnUnit21)
        Me.GroupBox2.Controls.Add(Me.BtnUnit12)
        Me.GroupBox2.Controls.Add(Me.BtnUnit20)
        Me.GroupBox2.Controls.Add(Me.BtnUnit13)
        Me.GroupBox2.Controls.Add(Me.BtnUnit19)
        Me.GroupBox2.Controls.Add(Me.BtnUnit14)
        Me.GroupBox2.Controls.Add(Me.BtnUnit27)
        Me.GroupBox2.Controls.Add(Me.BtnUnit15)
        Me.GroupBox2.Controls.Add(Me.BtnUnit18)
        Me.GroupBox2.Controls.Add(Me.BtnUnit16)
        Me.GroupBox2.Controls.Add(Me.BtnUnit26)
        Me.GroupBox2.Controls.Add(Me.BtnUnit17)
        Me.GroupBox2.Font = Nothing
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.AccessibleDescription = Nothing
        Me.Cancel_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.BackgroundImage = Nothing
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = Nothing
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'DlgUnit
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgUnit"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnUnit25 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit24 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit23 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit22 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit21 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit20 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit19 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit18 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit17 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit16 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit15 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit14 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit13 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit12 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit11 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit8 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit7 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit6 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit5 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit4 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit3 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit10 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit9 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit2 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit1 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit27 As System.Windows.Forms.Button
    Friend WithEvents BtnUnit26 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
