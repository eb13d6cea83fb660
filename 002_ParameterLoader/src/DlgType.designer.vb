<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgType))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnTyp7 = New System.Windows.Forms.Button
        Me.BtnTyp6 = New System.Windows.Forms.Button
        Me.BtnTyp5 = New System.Windows.Forms.Button
        Me.BtnTyp4 = New System.Windows.Forms.Button
        Me.BtnTyp3 = New System.Windows.Forms.Button
        Me.BtnTyp2 = New System.Windows.Forms.Button
        Me.BtnTyp1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BtnTyp8 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BtnTyp29 = New System.Windows.Forms.Button
        Me.BtnTyp30 = New System.Windows.Forms.Button
        Me.BtnTyp28 = New System.Windows.Forms.Button
        Me.BtnTyp27 = New System.Windows.Forms.Button
        Me.BtnTyp26 = New System.Windows.Forms.Button
        Me.BtnTyp25 = New System.Windows.Forms.Button
        Me.BtnTyp24 = New System.Windows.Forms.Button
        Me.BtnTyp23 = New System.Windows.Forms.Button
        Me.BtnTyp22 = New System.Windows.Forms.Button
        Me.BtnTyp21 = New System.Windows.Forms.Button
        Me.BtnTyp20 = New System.Windows.Forms.Button
        Me.BtnTyp19 = New System.Windows.Forms.Button
        Me.BtnTyp18 = New System.Windows.Forms.Button
        Me.BtnTyp17 = New System.Windows.Forms.Button
        Me.BtnTyp16 = New System.Windows.Forms.Button
        Me.BtnTyp12 = New System.Windows.Forms.Button
        Me.BtnTyp15 = New System.Windows.Forms.Button
        Me.BtnTyp14 = New System.Windows.Forms.Button
        Me.BtnTyp13 = New System.Windows.Forms.Button
        Me.BtnTyp11 = New System.Windows.Forms.Button
        Me.BtnTyp10 = New System.Windows.Forms.Button
        Me.BtnTyp9 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.BtnTyp34 = New System.Windows.Forms.Button
        Me.BtnTyp33 = New System.Windows.Forms.Button
        Me.BtnTyp32 = New System.Windows.Forms.Button
        Me.BtnTyp31 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.BtnTyp7)
        Me.GroupBox1.Controls.Add(Me.BtnTyp6)
        Me.GroupBox1.Controls.Add(Me.BtnTyp5)
        Me.GroupBox1.Controls.Add(Me.BtnTyp4)
        Me.GroupBox1.Controls.Add(Me.BtnTyp3)
        Me.GroupBox1.Controls.Add(Me.BtnTyp2)
        Me.GroupBox1.Controls.Add(Me.BtnTyp1)
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'BtnTyp7
        '
        Me.BtnTyp7.AccessibleDescription = Nothing
        Me.BtnTyp7.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp7, "BtnTyp7")
        Me.BtnTyp7.BackgroundImage = Nothing
        Me.BtnTyp7.Name = "BtnTyp7"
        Me.BtnTyp7.UseVisualStyleBackColor = True
        '
        'BtnTyp6
        '
        Me.BtnTyp6.AccessibleDescription = Nothing
        Me.BtnTyp6.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp6, "BtnTyp6")
        Me.BtnTyp6.BackgroundImage = Nothing
        Me.BtnTyp6.Name = "BtnTyp6"
        Me.BtnTyp6.UseVisualStyleBackColor = True
        '
        'BtnTyp5
        '
        Me.BtnTyp5.AccessibleDescription = Nothing
        Me.BtnTyp5.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp5, "BtnTyp5")
        Me.BtnTyp5.BackgroundImage = Nothing
        Me.BtnTyp5.Name = "BtnTyp5"
        Me.BtnTyp5.UseVisualStyleBackColor = True
        '
        'BtnTyp4
        '
        Me.BtnTyp4.AccessibleDescription = Nothing
        Me.BtnTyp4.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp4, "BtnTyp4")
        Me.BtnTyp4.BackgroundImage = Nothing
        Me.BtnTyp4.Name = "BtnTyp4"
        Me.BtnTyp4.UseVisualStyleBackColor = True
        '
        'BtnTyp3
        '
        Me.BtnTyp3.AccessibleDescription = Nothing
        Me.BtnTyp3.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp3, "BtnTyp3")
        Me.BtnTyp3.BackgroundImage = Nothing
        Me.BtnTyp3.Name = "BtnTyp3"
        Me.BtnTyp3.UseVisualStyleBackColor = True
        '
        'BtnTyp2
        '
        Me.BtnTyp2.AccessibleDescription = Nothing
        Me.BtnTyp2.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp2, "BtnTyp2")
        Me.BtnTyp2.BackgroundImage = Nothing
        Me.BtnTyp2.Name = "BtnTyp2"
        Me.BtnTyp2.UseVisualStyleBackColor = True
        '
        'BtnTyp1
        '
        Me.BtnTyp1.AccessibleDescription = Nothing
        Me.BtnTyp1.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp1, "BtnTyp1")
        Me.BtnTyp1.BackgroundImage = Nothing
        Me.BtnTyp1.Name = "BtnTyp1"
        Me.BtnTyp1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleDescription = Nothing
        Me.GroupBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackgroundImage = Nothing
        Me.GroupBox2.Controls.Add(Me.BtnTyp8)
        Me.GroupBox2.Font = Nothing
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'BtnTyp8
        '
        Me.BtnTyp8.AccessibleDescription = Nothing
        Me.BtnTyp8.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp8, "BtnTyp8")
        Me.BtnTyp8.BackgroundImage = Nothing
        Me.BtnTyp8.Name = "BtnTyp8"
        Me.BtnTyp8.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleDescription = Nothing
        Me.GroupBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackgroundImage = Nothing
        Me.GroupBox3.Controls.Add(Me.BtnTyp29)
        Me.GroupBox3.Controls.Add(Me.BtnTyp30)
        Me.GroupBox3.Controls.Add(Me.BtnTyp28)
        Me.GroupBox3.Controls.Add(Me.BtnTyp27)
        Me.GroupBox3.Controls.Add(Me.BtnTyp26)
        Me.GroupBox3.Controls.Add(Me.BtnTyp25)
        Me.GroupBox3.Controls.Add(Me.BtnTyp24)
        Me.GroupBox3.Controls.Add(Me.BtnTyp23)
        Me.GroupBox3.Controls.Add(Me.BtnTyp22)
        Me.GroupBox3.Controls.Add(Me.BtnTyp21)
        Me.GroupBox3.Controls.Add(Me.BtnTyp20)
        Me.GroupBox3.Controls.Add(Me.BtnTyp19)
        Me.GroupBox3.Controls.Add(Me.BtnTyp18)
        Me.GroupBox3.Controls.Add(Me.BtnTyp17)
        Me.GroupBox3.Controls.Add(Me.BtnTyp16)
        Me.GroupBox3.Controls.Add(Me.BtnTyp12)
        Me.GroupBox3.Controls.Add(Me.BtnTyp15)
        Me.GroupBox3.Controls.Add(Me.BtnTyp14)
        Me.GroupBox3.Controls.Add(Me.BtnTyp13)
        Me.GroupBox3.Controls.Add(Me.BtnTyp11)
        Me.GroupBox3.Controls.Add(Me.BtnTyp10)
        Me.GroupBox3.Controls.Add(Me.BtnTyp9)
        Me.GroupBox3.Font = Nothing
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'BtnTyp29
        '
        Me.BtnTyp29.AccessibleDescription = Nothing
        Me.BtnTyp29.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp29, "BtnTyp29")
        Me.BtnTyp29.BackgroundImage = Nothing
        Me.BtnTyp29.Name = "BtnTyp29"
        Me.BtnTyp29.UseVisualStyleBackColor = True
        '
        'BtnTyp30
        '
        Me.BtnTyp30.AccessibleDescription = Nothing
        Me.BtnTyp30.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp30, "BtnTyp30")
        Me.BtnTyp30.BackgroundImage = Nothing
        Me.BtnTyp30.Name = "BtnTyp30"
        Me.BtnTyp30.UseVisualStyleBackColor = True
        '
        'BtnTyp28
        '
        Me.BtnTyp28.AccessibleDescription = Nothing
        Me.BtnTyp28.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp28, "BtnTyp28")
        Me.BtnTyp28.BackgroundImage = Nothing
        Me.BtnTyp28.Name = "BtnTyp28"
        Me.BtnTyp28.UseVisualStyleBackColor = True
        '
        'BtnTyp27
        '
        Me.BtnTyp27.AccessibleDescription = Nothing
        Me.BtnTyp27.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp27, "BtnTyp27")
        Me.BtnTyp27.BackgroundImage = Nothing
        Me.BtnTyp27.Name = "BtnTyp27"
        Me.BtnTyp27.UseVisualStyleBackColor = True
        '
        'BtnTyp26
        '
        Me.BtnTyp26.AccessibleDescription = Nothing
        Me.BtnTyp26.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp26, "BtnTyp26")
        Me.BtnTyp26.BackgroundImage = Nothing
        Me.BtnTyp26.Name = "BtnTyp26"
        Me.BtnTyp26.UseVisualStyleBackColor = True
        '
        'BtnTyp25
        '
        Me.BtnTyp25.AccessibleDescription = Nothing
        Me.BtnTyp25.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp25, "BtnTyp25")
        Me.BtnTyp25.BackgroundImage = Nothing
        Me.BtnTyp25.Name = "BtnTyp25"
        Me.BtnTyp25.UseVisualStyleBackColor = True
        '
        'BtnTyp24
        '
        Me.BtnTyp24.AccessibleDescription = Nothing
        Me.BtnTyp24.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp24, "BtnTyp24")
        Me.BtnTyp24.BackgroundImage = Nothing
        Me.BtnTyp24.Name = "BtnTyp24"
        Me.BtnTyp24.UseVisualStyleBackColor = True
        '
        'BtnTyp23
        '
        Me.BtnTyp23.AccessibleDescription = Nothing
        Me.BtnTyp23.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp23, "BtnTyp23")
        Me.BtnTyp23.BackgroundImage = Nothing
        Me.BtnTyp23.Name = "BtnTyp23"
        Me.BtnTyp23.UseVisualStyleBackColor = True
        '
        'BtnTyp22
        '
        Me.BtnTyp22.AccessibleDescription = Nothing
        Me.BtnTyp22.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp22, "BtnTyp22")
        Me.BtnTyp22.BackgroundImage = Nothing
        Me.BtnTyp22.Name = "BtnTyp22"
        Me.BtnTyp22.UseVisualStyleBackColor = True
        '
        'BtnTyp21
        '
        Me.BtnTyp21.AccessibleDescription = Nothing
        Me.BtnTyp21.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp21, "BtnTyp21")
        Me.BtnTyp21.BackgroundImage = Nothing
        Me.BtnTyp21.Name = "BtnTyp21"
        Me.BtnTyp21.UseVisualStyleBackColor = True
        '
        'BtnTyp20
        '
        Me.BtnTyp20.AccessibleDescription = Nothing
        Me.BtnTyp20.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp20, "BtnTyp20")
        Me.BtnTyp20.BackgroundImage = Nothing
        Me.BtnTyp20.Name = "BtnTyp20"
        Me.BtnTyp20.UseVisualStyleBackColor = True
        '
        'BtnTyp19
        '
        Me.BtnTyp19.AccessibleDescription = Nothing
        Me.BtnTyp19.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp19, "BtnTyp19")
        Me.BtnTyp19.BackgroundImage = Nothing
        Me.BtnTyp19.Name = "BtnTyp19"
        Me.BtnTyp19.UseVisualStyleBackColor = True
        '
        'BtnTyp18
        '
        Me.BtnTyp18.AccessibleDescription = Nothing
        Me.BtnTyp18.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp18, "BtnTyp18")
        Me.BtnTyp18.BackgroundImage = Nothing
        Me.BtnTyp18.Name = "BtnTyp18"
        Me.BtnTyp18.UseVisualStyleBackColor = True
        '
        'BtnTyp17
        '
        Me.BtnTyp17.AccessibleDescription = Nothing
        Me.BtnTyp17.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp17, "BtnTyp17")
        Me.BtnTyp17.BackgroundImage = Nothing
        Me.BtnTyp17.Name = "BtnTyp17"
        Me.BtnTyp17.UseVisualStyleBackColor = True
        '
        'BtnTyp16
        '
        Me.BtnTyp16.AccessibleDescription = Nothing
        Me.BtnTyp16.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp16, "BtnTyp16")
        Me.BtnTyp16.BackgroundImage = Nothing
        Me.BtnTyp16.Name = "BtnTyp16"
        Me.BtnTyp16.UseVisualStyleBackColor = True
        '
        'BtnTyp12
        '
        Me.BtnTyp12.AccessibleDescription = Nothing
        Me.BtnTyp12.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp12, "BtnTyp12")
        Me.BtnTyp12.BackgroundImage = Nothing
        Me.BtnTyp12.Name = "BtnTyp12"
        Me.BtnTyp12.UseVisualStyleBackColor = True
        '
        'BtnTyp15
        '
        Me.BtnTyp15.AccessibleDescription = Nothing
        Me.BtnTyp15.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp15, "BtnTyp15")
        Me.BtnTyp15.BackgroundImage = Nothing
        Me.BtnTyp15.Name = "BtnTyp15"
        Me.BtnTyp15.UseVisualStyleBackColor = True
        '
        'BtnTyp14
        '
        Me.BtnTyp14.AccessibleDescription = Nothing
        Me.BtnTyp14.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp14, "BtnTyp14")
        Me.BtnTyp14.BackgroundImage = Nothing
        Me.BtnTyp14.Name = "BtnTyp14"
        Me.BtnTyp14.UseVisualStyleBackColor = True
        '
        'BtnTyp13
        '
        Me.BtnTyp13.AccessibleDescription = Nothing
        Me.BtnTyp13.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp13, "BtnTyp13")
        Me.BtnTyp13.BackgroundImage = Nothing
        Me.BtnTyp13.Name = "BtnTyp13"
        Me.BtnTyp13.UseVisualStyleBackColor = True
        '
        'BtnTyp11
        '
        Me.BtnTyp11.AccessibleDescription = Nothing
        Me.BtnTyp11.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp11, "BtnTyp11")
        Me.BtnTyp11.BackgroundImage = Nothing
        Me.BtnTyp11.Name = "BtnTyp11"
        Me.BtnTyp11.UseVisualStyleBackColor = True
        '
        'BtnTyp10
        '
        Me.BtnTyp10.AccessibleDescription = Nothing
        Me.BtnTyp10.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp10, "BtnTyp10")
        Me.BtnTyp10.BackgroundImage = Nothing
        Me.BtnTyp10.Name = "BtnTyp10"
        Me.BtnTyp10.UseVisualStyleBackColor = True
        '
        'BtnTyp9
        '
        Me.BtnTyp9.AccessibleDescription = Nothing
        Me.BtnTyp9.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp9, "BtnTyp9")
        Me.BtnTyp9.BackgroundImage = Nothing
        Me.BtnTyp9.Name = "BtnTyp9"
        Me.BtnTyp9.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.AccessibleDescription = Nothing
        Me.GroupBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.BackgroundImage = Nothing
        Me.GroupBox4.Controls.Add(Me.BtnTyp34)
        Me.GroupBox4.Controls.Add(Me.BtnTyp33)
        Me.GroupBox4.Controls.Add(Me.BtnTyp32)
        Me.GroupBox4.Controls.Add(Me.BtnTyp31)
        Me.GroupBox4.Font = Nothing
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'BtnTyp34
        '
        Me.BtnTyp34.AccessibleDescription = Nothing
        Me.BtnTyp34.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp34, "BtnTyp34")
        Me.BtnTyp34.BackgroundImage = Nothing
        Me.BtnTyp34.Name = "BtnTyp34"
        Me.BtnTyp34.UseVisualStyleBackColor = True
        '
        'BtnTyp33
        '
        Me.BtnTyp33.AccessibleDescription = Nothing
        Me.BtnTyp33.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp33, "BtnTyp33")
        Me.BtnTyp33.BackgroundImage = Nothing
        Me.BtnTyp33.Name = "BtnTyp33"
        Me.BtnTyp33.UseVisualStyleBackColor = True
        '
        'BtnTyp32
        '
        Me.BtnTyp32.AccessibleDescription = Nothing
        Me.BtnTyp32.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp32, "BtnTyp32")
        Me.BtnTyp32.BackgroundImage = Nothing
        Me.BtnTyp32.Name = "BtnTyp32"
        Me.BtnTyp32.UseVisualStyleBackColor = True
        '
        'BtnTyp31
        '
        Me.BtnTyp31.AccessibleDescription = Nothing
        Me.BtnTyp31.AccessibleName = Nothing
        resources.ApplyResources(Me.BtnTyp31, "BtnTyp31")
        Me.BtnTyp31.BackgroundImage = Nothing
        Me.BtnTyp31.Name = "BtnTyp31"
        Me.BtnTyp31.UseVisualStyleBackColor = True
        '
        'DlgType
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgType"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    Friend WithEvents BtnTyp4 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp3 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp2 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp1 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp7 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp6 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnTyp8 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnTyp29 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp30 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp28 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp27 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp26 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp25 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp24 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp23 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp22 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp21 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp20 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp19 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp18 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp17 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp16 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp12 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp15 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp14 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp13 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp11 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp10 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp9 As System.Windows.Forms.Button

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnTyp34 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp33 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp32 As System.Windows.Forms.Button
    Friend WithEvents BtnTyp31 As System.Windows.Forms.Button
End Class
