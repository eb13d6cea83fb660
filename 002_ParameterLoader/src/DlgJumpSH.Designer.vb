<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgJumpSH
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgJumpSH))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CBoxJump1 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump12 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump11 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump10 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump9 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump8 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump7 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump14 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump13 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump6 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump5 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump4 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump3 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump2 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump29 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump30 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump27 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump28 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump26 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CBoxJump31 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump23 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump25 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump24 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CBoxJump33 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CBoxJump19 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump18 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump17 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump16 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump22 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump21 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump20 = New System.Windows.Forms.CheckBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblCnt = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBoxJump32 = New System.Windows.Forms.CheckBox()
        Me.CBoxJump15 = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBoxJump15)
        Me.GroupBox2.Controls.Add(Me.CBoxJump1)
        Me.GroupBox2.Controls.Add(Me.CBoxJump12)
        Me.GroupBox2.Controls.Add(Me.CBoxJump11)
        Me.GroupBox2.Controls.Add(Me.CBoxJump10)
        Me.GroupBox2.Controls.Add(Me.CBoxJump9)
        Me.GroupBox2.Controls.Add(Me.CBoxJump8)
        Me.GroupBox2.Controls.Add(Me.CBoxJump7)
        Me.GroupBox2.Controls.Add(Me.CBoxJump14)
        Me.GroupBox2.Controls.Add(Me.CBoxJump13)
        Me.GroupBox2.Controls.Add(Me.CBoxJump6)
        Me.GroupBox2.Controls.Add(Me.CBoxJump5)
        Me.GroupBox2.Controls.Add(Me.CBoxJump4)
        Me.GroupBox2.Controls.Add(Me.CBoxJump3)
        Me.GroupBox2.Controls.Add(Me.CBoxJump2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'CBoxJump1
        '
        resources.ApplyResources(Me.CBoxJump1, "CBoxJump1")
        Me.CBoxJump1.Name = "CBoxJump1"
        Me.CBoxJump1.UseVisualStyleBackColor = True
        '
        'CBoxJump12
        '
        resources.ApplyResources(Me.CBoxJump12, "CBoxJump12")
        Me.CBoxJump12.Name = "CBoxJump12"
        Me.CBoxJump12.UseVisualStyleBackColor = True
        '
        'CBoxJump11
        '
        resources.ApplyResources(Me.CBoxJump11, "CBoxJump11")
        Me.CBoxJump11.Name = "CBoxJump11"
        Me.CBoxJump11.UseVisualStyleBackColor = True
        '
        'CBoxJump10
        '
        resources.ApplyResources(Me.CBoxJump10, "CBoxJump10")
        Me.CBoxJump10.Name = "CBoxJump10"
        Me.CBoxJump10.UseVisualStyleBackColor = True
        '
        'CBoxJump9
        '
        resources.ApplyResources(Me.CBoxJump9, "CBoxJump9")
        Me.CBoxJump9.Name = "CBoxJump9"
        Me.CBoxJump9.UseVisualStyleBackColor = True
        '
        'CBoxJump8
        '
        resources.ApplyResources(Me.CBoxJump8, "CBoxJump8")
        Me.CBoxJump8.Name = "CBoxJump8"
        Me.CBoxJump8.UseVisualStyleBackColor = True
        '
        'CBoxJump7
        '
        resources.ApplyResources(Me.CBoxJump7, "CBoxJump7")
        Me.CBoxJump7.Name = "CBoxJump7"
        Me.CBoxJump7.UseVisualStyleBackColor = True
        '
        'CBoxJump14
        '
        resources.ApplyResources(Me.CBoxJump14, "CBoxJump14")
        Me.CBoxJump14.Name = "CBoxJump14"
        Me.CBoxJump14.UseVisualStyleBackColor = True
        '
        'CBoxJump13
        '
        resources.ApplyResources(Me.CBoxJump13, "CBoxJump13")
        Me.CBoxJump13.Name = "CBoxJump13"
        Me.CBoxJump13.UseVisualStyleBackColor = True
        '
        'CBoxJump6
        '
        resources.ApplyResources(Me.CBoxJump6, "CBoxJump6")
        Me.CBoxJump6.Name = "CBoxJump6"
        Me.CBoxJump6.UseVisualStyleBackColor = True
        '
        'CBoxJump5
        '
        resources.ApplyResources(Me.CBoxJump5, "CBoxJump5")
        Me.CBoxJump5.Name = "CBoxJump5"
        Me.CBoxJump5.UseVisualStyleBackColor = True
        '
        'CBoxJump4
        '
        resources.ApplyResources(Me.CBoxJump4, "CBoxJump4")
        Me.CBoxJump4.Name = "CBoxJump4"
        Me.CBoxJump4.UseVisualStyleBackColor = True
        '
        'CBoxJump3
        '
        resources.ApplyResources(Me.CBoxJump3, "CBoxJump3")
        Me.CBoxJump3.Name = "CBoxJump3"
        Me.CBoxJump3.UseVisualStyleBackColor = True
        '
        'CBoxJump2
        '
        resources.ApplyResources(Me.CBoxJump2, "CBoxJump2")
        Me.CBoxJump2.Name = "CBoxJump2"
        Me.CBoxJump2.UseVisualStyleBackColor = True
        '
        'CBoxJump29
        '
        resources.ApplyResources(Me.CBoxJump29, "CBoxJump29")
        Me.CBoxJump29.Name = "CBoxJump29"
        Me.CBoxJump29.UseVisualStyleBackColor = True
        '
        'CBoxJump30
        '
        resources.ApplyResources(Me.CBoxJump30, "CBoxJump30")
        Me.CBoxJump30.Name = "CBoxJump30"
        Me.CBoxJump30.UseVisualStyleBackColor = True
        '
        'CBoxJump27
        '
        resources.ApplyResources(Me.CBoxJump27, "CBoxJump27")
        Me.CBoxJump27.Name = "CBoxJump27"
        Me.CBoxJump27.UseVisualStyleBackColor = True
        '
        'CBoxJump28
        '
        resources.ApplyResources(Me.CBoxJump28, "CBoxJump28")
        Me.CBoxJump28.Name = "CBoxJump28"
        Me.CBoxJump28.UseVisualStyleBackColor = True
        '
        'CBoxJump26
        '
        resources.ApplyResources(Me.CBoxJump26, "CBoxJump26")
        Me.CBoxJump26.Name = "CBoxJump26"
        Me.CBoxJump26.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CBoxJump32)
        Me.GroupBox3.Controls.Add(Me.CBoxJump31)
        Me.GroupBox3.Controls.Add(Me.CBoxJump30)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'CBoxJump31
        '
        resources.ApplyResources(Me.CBoxJump31, "CBoxJump31")
        Me.CBoxJump31.Name = "CBoxJump31"
        Me.CBoxJump31.UseVisualStyleBackColor = True
        '
        'CBoxJump23
        '
        resources.ApplyResources(Me.CBoxJump23, "CBoxJump23")
        Me.CBoxJump23.Name = "CBoxJump23"
        Me.CBoxJump23.UseVisualStyleBackColor = True
        '
        'CBoxJump25
        '
        resources.ApplyResources(Me.CBoxJump25, "CBoxJump25")
        Me.CBoxJump25.Name = "CBoxJump25"
        Me.CBoxJump25.UseVisualStyleBackColor = True
        '
        'CBoxJump24
        '
        resources.ApplyResources(Me.CBoxJump24, "CBoxJump24")
        Me.CBoxJump24.Name = "CBoxJump24"
        Me.CBoxJump24.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CBoxJump33)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'CBoxJump33
        '
        resources.ApplyResources(Me.CBoxJump33, "CBoxJump33")
        Me.CBoxJump33.Name = "CBoxJump33"
        Me.CBoxJump33.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBoxJump29)
        Me.GroupBox1.Controls.Add(Me.CBoxJump27)
        Me.GroupBox1.Controls.Add(Me.CBoxJump28)
        Me.GroupBox1.Controls.Add(Me.CBoxJump25)
        Me.GroupBox1.Controls.Add(Me.CBoxJump23)
        Me.GroupBox1.Controls.Add(Me.CBoxJump19)
        Me.GroupBox1.Controls.Add(Me.CBoxJump24)
        Me.GroupBox1.Controls.Add(Me.CBoxJump18)
        Me.GroupBox1.Controls.Add(Me.CBoxJump17)
        Me.GroupBox1.Controls.Add(Me.CBoxJump16)
        Me.GroupBox1.Controls.Add(Me.CBoxJump26)
        Me.GroupBox1.Controls.Add(Me.CBoxJump22)
        Me.GroupBox1.Controls.Add(Me.CBoxJump21)
        Me.GroupBox1.Controls.Add(Me.CBoxJump20)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'CBoxJump19
        '
        resources.ApplyResources(Me.CBoxJump19, "CBoxJump19")
        Me.CBoxJump19.Name = "CBoxJump19"
        Me.CBoxJump19.UseVisualStyleBackColor = True
        '
        'CBoxJump18
        '
        resources.ApplyResources(Me.CBoxJump18, "CBoxJump18")
        Me.CBoxJump18.Name = "CBoxJump18"
        Me.CBoxJump18.UseVisualStyleBackColor = True
        '
        'CBoxJump17
        '
        resources.ApplyResources(Me.CBoxJump17, "CBoxJump17")
        Me.CBoxJump17.Name = "CBoxJump17"
        Me.CBoxJump17.UseVisualStyleBackColor = True
        '
        'CBoxJump16
        '
        resources.ApplyResources(Me.CBoxJump16, "CBoxJump16")
        Me.CBoxJump16.Name = "CBoxJump16"
        Me.CBoxJump16.UseVisualStyleBackColor = True
        '
        'CBoxJump22
        '
        resources.ApplyResources(Me.CBoxJump22, "CBoxJump22")
        Me.CBoxJump22.Name = "CBoxJump22"
        Me.CBoxJump22.UseVisualStyleBackColor = True
        '
        'CBoxJump21
        '
        resources.ApplyResources(Me.CBoxJump21, "CBoxJump21")
        Me.CBoxJump21.Name = "CBoxJump21"
        Me.CBoxJump21.UseVisualStyleBackColor = True
        '
        'CBoxJump20
        '
        resources.ApplyResources(Me.CBoxJump20, "CBoxJump20")
        Me.CBoxJump20.Name = "CBoxJump20"
        Me.CBoxJump20.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'LblCnt
        '
        Me.LblCnt.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.LblCnt, "LblCnt")
        Me.LblCnt.Name = "LblCnt"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'CBoxJump32
        '
        resources.ApplyResources(Me.CBoxJump32, "CBoxJump32")
        Me.CBoxJump32.Name = "CBoxJump32"
        Me.CBoxJump32.UseVisualStyleBackColor = True
        '
        'CBoxJump15
        '
        resources.ApplyResources(Me.CBoxJump15, "CBoxJump15")
        Me.CBoxJump15.Name = "CBoxJump15"
        Me.CBoxJump15.UseVisualStyleBackColor = True
        '
        'DlgJumpSH
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblCnt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgJumpSH"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CBoxJump12 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump11 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump10 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump9 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump8 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump7 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump14 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump13 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump6 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump5 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump4 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump3 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump2 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CBoxJump25 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump24 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CBoxJump28 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump26 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CBoxJump23 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump19 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump18 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump17 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump16 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump22 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump21 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump20 As System.Windows.Forms.CheckBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents CBoxJump27 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblCnt As System.Windows.Forms.Label
    Friend WithEvents CBoxJump29 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump30 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBoxJump31 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump33 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump32 As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxJump15 As System.Windows.Forms.CheckBox
End Class
