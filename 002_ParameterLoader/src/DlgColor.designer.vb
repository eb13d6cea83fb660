<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgColor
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgColor))
        Me.BtnColor16 = New System.Windows.Forms.Button
        Me.BtnColor9 = New System.Windows.Forms.Button
        Me.BtnColor8 = New System.Windows.Forms.Button
        Me.BtnColor7 = New System.Windows.Forms.Button
        Me.BtnColor6 = New System.Windows.Forms.Button
        Me.BtnColor5 = New System.Windows.Forms.Button
        Me.BtnColor13 = New System.Windows.Forms.Button
        Me.BtnColor12 = New System.Windows.Forms.Button
        Me.BtnColor3 = New System.Windows.Forms.Button
        Me.BtnColor2 = New System.Windows.Forms.Button
        Me.BtnColor1 = New System.Windows.Forms.Button
        Me.BtnColor4 = New System.Windows.Forms.Button
        Me.BtnColor14 = New System.Windows.Forms.Button
        Me.BtnColor15 = New System.Windows.Forms.Button
        Me.BtnColor10 = New System.Windows.Forms.Button
        Me.BtnColor11 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'BtnColor16
        '
        Me.BtnColor16.AccessibleDescription = Nothing
        Me.BtnColor16.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor16, "BtnColor16")
        Me.BtnColor16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnColor16.BackgroundImage = Nothing
        Me.BtnColor16.Font = Nothing
        Me.BtnColor16.Name = "BtnColor16"
        Me.BtnColor16.UseVisualStyleBackColor = False
        '
        'BtnColor9
        '
        Me.BtnColor9.AccessibleDescription = Nothing
        Me.BtnColor9.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor9, "BtnColor9")
        Me.BtnColor9.BackColor = System.Drawing.Color.Navy
        Me.BtnColor9.BackgroundImage = Nothing
        Me.BtnColor9.Font = Nothing
        Me.BtnColor9.Name = "BtnColor9"
        Me.BtnColor9.UseVisualStyleBackColor = False
        '
        'BtnColor8
        '
        Me.BtnColor8.AccessibleDescription = Nothing
        Me.BtnColor8.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor8, "BtnColor8")
        Me.BtnColor8.BackColor = System.Drawing.Color.Lime
        Me.BtnColor8.BackgroundImage = Nothing
        Me.BtnColor8.Font = Nothing
        Me.BtnColor8.Name = "BtnColor8"
        Me.BtnColor8.UseVisualStyleBackColor = False
        '
        'BtnColor7
        '
        Me.BtnColor7.AccessibleDescription = Nothing
        Me.BtnColor7.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor7, "BtnColor7")
        Me.BtnColor7.BackColor = System.Drawing.Color.Maroon
        Me.BtnColor7.BackgroundImage = Nothing
        Me.BtnColor7.Font = Nothing
        Me.BtnColor7.Name = "BtnColor7"
        Me.BtnColor7.UseVisualStyleBackColor = False
        '
        'BtnColor6
        '
        Me.BtnColor6.AccessibleDescription = Nothing
        Me.BtnColor6.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor6, "BtnColor6")
        Me.BtnColor6.BackColor = System.Drawing.Color.Cyan
        Me.BtnColor6.BackgroundImage = Nothing
        Me.BtnColor6.Font = Nothing
        Me.BtnColor6.Name = "BtnColor6"
        Me.BtnColor6.UseVisualStyleBackColor = False
        '
        'BtnColor5
        '
        Me.BtnColor5.AccessibleDescription = Nothing
        Me.BtnColor5.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor5, "BtnColor5")
        Me.BtnColor5.BackColor = System.Drawing.Color.Yellow
        Me.BtnColor5.BackgroundImage = Nothing
        Me.BtnColor5.Font = Nothing
        Me.BtnColor5.Name = "BtnColor5"
        Me.BtnColor5.UseVisualStyleBackColor = False
        '
        'BtnColor13
        '
        Me.BtnColor13.AccessibleDescription = Nothing
        Me.BtnColor13.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor13, "BtnColor13")
        Me.BtnColor13.BackColor = System.Drawing.Color.Gray
        Me.BtnColor13.BackgroundImage = Nothing
        Me.BtnColor13.Font = Nothing
        Me.BtnColor13.Name = "BtnColor13"
        Me.BtnColor13.UseVisualStyleBackColor = False
        '
        'BtnColor12
        '
        Me.BtnColor12.AccessibleDescription = Nothing
        Me.BtnColor12.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor12, "BtnColor12")
        Me.BtnColor12.BackColor = System.Drawing.Color.Olive
        Me.BtnColor12.BackgroundImage = Nothing
        Me.BtnColor12.Font = Nothing
        Me.BtnColor12.Name = "BtnColor12"
        Me.BtnColor12.UseVisualStyleBackColor = False
        '
        'BtnColor3
        '
        Me.BtnColor3.AccessibleDescription = Nothing
        Me.BtnColor3.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor3, "BtnColor3")
        Me.BtnColor3.BackColor = System.Drawing.Color.Blue
        Me.BtnColor3.BackgroundImage = Nothing
        Me.BtnColor3.Font = Nothing
        Me.BtnColor3.Name = "BtnColor3"
        Me.BtnColor3.UseVisualStyleBackColor = False
        '
        'BtnColor2
        '
        Me.BtnColor2.AccessibleDescription = Nothing
        Me.BtnColor2.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor2, "BtnColor2")
        Me.BtnColor2.BackColor = System.Drawing.Color.Green
        Me.BtnColor2.BackgroundImage = Nothing
        Me.BtnColor2.Font = Nothing
        Me.BtnColor2.Name = "BtnColor2"
        Me.BtnColor2.UseVisualStyleBackColor = False
        '
        'BtnColor1
        '
        Me.BtnColor1.AccessibleDescription = Nothing
        Me.BtnColor1.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor1, "BtnColor1")
        Me.BtnColor1.BackColor = System.Drawing.Color.Red
        Me.BtnColor1.BackgroundImage = Nothing
        Me.BtnColor1.Font = Nothing
        Me.BtnColor1.Name = "BtnColor1"
        Me.BtnColor1.UseVisualStyleBackColor = False
        '
        'BtnColor4
        '
        Me.BtnColor4.AccessibleDescription = Nothing
        Me.BtnColor4.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor4, "BtnColor4")
        Me.BtnColor4.BackColor = System.Drawing.Color.Purple
        Me.BtnColor4.BackgroundImage = Nothing
        Me.BtnColor4.Font = Nothing
        Me.BtnColor4.Name = "BtnColor4"
        Me.BtnColor4.UseVisualStyleBackColor = False
        '
        'BtnColor14
        '
        Me.BtnColor14.AccessibleDescription = Nothing
        Me.BtnColor14.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor14, "BtnColor14")
        Me.BtnColor14.BackColor = System.Drawing.Color.Black
        Me.BtnColor14.BackgroundImage = Nothing
        Me.BtnColor14.Font = Nothing
        Me.BtnColor14.Name = "BtnColor14"
        Me.BtnColor14.UseVisualStyleBackColor = False
        '
        'BtnColor15
        '
        Me.BtnColor15.AccessibleDescription = Nothing
        Me.BtnColor15.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor15, "BtnColor15")
        Me.BtnColor15.BackColor = System.Drawing.Color.Brown
        Me.BtnColor15.BackgroundImage = Nothing
        Me.BtnColor15.Font = Nothing
        Me.BtnColor15.Name = "BtnColor15"
        Me.BtnColor15.UseVisualStyleBackColor = False
        '
        'BtnColor10
        '
        Me.BtnColor10.AccessibleDescription = Nothing
        Me.BtnColor10.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor10, "BtnColor10")
        Me.BtnColor10.BackColor = System.Drawing.Color.Fuchsia
        Me.BtnColor10.BackgroundImage = Nothing
        Me.BtnColor10.Font = Nothing
        Me.BtnColor10.Name = "BtnColor10"
        Me.BtnColor10.UseVisualStyleBackColor = False
        '
        'BtnColor11
        '
        Me.BtnColor11.AccessibleDescription = Nothing
        Me.BtnColor11.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnColor11, "BtnColor11")
        Me.BtnColor11.BackColor = System.Drawing.Color.Teal
        Me.BtnColor11.BackgroundImage = Nothing
        Me.BtnColor11.Font = Nothing
        Me.BtnColor11.Name = "BtnColor11"
        Me.BtnColor11.UseVisualStyleBackColor = False
        '
        'DlgColor
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.BtnColor11)
        Me.Controls.Add(Me.BtnColor10)
        Me.Controls.Add(Me.BtnColor15)
        Me.Controls.Add(Me.BtnColor14)
        Me.Controls.Add(Me.BtnColor16)
        Me.Controls.Add(Me.BtnColor9)
        Me.Controls.Add(Me.BtnColor4)
        Me.Controls.Add(Me.BtnColor8)
        Me.Controls.Add(Me.BtnColor1)
        Me.Controls.Add(Me.BtnColor7)
        Me.Controls.Add(Me.BtnColor2)
        Me.Controls.Add(Me.BtnColor6)
        Me.Controls.Add(Me.BtnColor3)
        Me.Controls.Add(Me.BtnColor5)
        Me.Controls.Add(Me.BtnColor12)
        Me.Controls.Add(Me.BtnColor13)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgColor"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnColor16 As System.Windows.Forms.Button
    Friend WithEvents BtnColor9 As System.Windows.Forms.Button
    Friend WithEvents BtnColor8 As System.Windows.Forms.Button
    Friend WithEvents BtnColor7 As System.Windows.Forms.Button
    Friend WithEvents BtnColor6 As System.Windows.Forms.Button
    Friend WithEvents BtnColor5 As System.Windows.Forms.Button
    Friend WithEvents BtnColor13 As System.Windows.Forms.Button
    Friend WithEvents BtnColor12 As System.Windows.Forms.Button
    Friend WithEvents BtnColor3 As System.Windows.Forms.Button
    Friend WithEvents BtnColor2 As System.Windows.Forms.Button
    Friend WithEvents BtnColor1 As System.Windows.Forms.Button
    Friend WithEvents BtnColor4 As System.Windows.Forms.Button
    Friend WithEvents BtnColor14 As System.Windows.Forms.Button
    Friend WithEvents BtnColor15 As System.Windows.Forms.Button
    Friend WithEvents BtnColor10 As System.Windows.Forms.Button
    Friend WithEvents BtnColor11 As System.Windows.Forms.Button
End Class
