<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgCsv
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgCsv))
        Me.GrpOpt1 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GrpOpt2 = New System.Windows.Forms.GroupBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.GrpRange = New System.Windows.Forms.GroupBox
        Me.TimePick2 = New System.Windows.Forms.DateTimePicker
        Me.TimePick1 = New System.Windows.Forms.DateTimePicker
        Me.DatePick2 = New System.Windows.Forms.DateTimePicker
        Me.DatePick1 = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LblTime = New System.Windows.Forms.Label
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.ComboEnc = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GrpOpt1.SuspendLayout()
        Me.GrpOpt2.SuspendLayout()
        Me.GrpRange.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpOpt1
        '
        Me.GrpOpt1.Controls.Add(Me.RadioButton2)
        Me.GrpOpt1.Controls.Add(Me.RadioButton1)
        resources.ApplyResources(Me.GrpOpt1, "GrpOpt1")
        Me.GrpOpt1.Name = "GrpOpt1"
        Me.GrpOpt1.TabStop = False
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GrpOpt2
        '
        Me.GrpOpt2.Controls.Add(Me.RadioButton4)
        Me.GrpOpt2.Controls.Add(Me.GrpRange)
        Me.GrpOpt2.Controls.Add(Me.LblTime)
        Me.GrpOpt2.Controls.Add(Me.RadioButton3)
        resources.ApplyResources(Me.GrpOpt2, "GrpOpt2")
        Me.GrpOpt2.Name = "GrpOpt2"
        Me.GrpOpt2.TabStop = False
        '
        'RadioButton4
        '
        resources.ApplyResources(Me.RadioButton4, "RadioButton4")
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'GrpRange
        '
        Me.GrpRange.Controls.Add(Me.TimePick2)
        Me.GrpRange.Controls.Add(Me.TimePick1)
        Me.GrpRange.Controls.Add(Me.DatePick2)
        Me.GrpRange.Controls.Add(Me.DatePick1)
        Me.GrpRange.Controls.Add(Me.Label6)
        Me.GrpRange.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.GrpRange, "GrpRange")
        Me.GrpRange.Name = "GrpRange"
        Me.GrpRange.TabStop = False
        '
        'TimePick2
        '
        resources.ApplyResources(Me.TimePick2, "TimePick2")
        Me.TimePick2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimePick2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.TimePick2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.TimePick2.Name = "TimePick2"
        Me.TimePick2.ShowUpDown = True
        '
        'TimePick1
        '
        resources.ApplyResources(Me.TimePick1, "TimePick1")
        Me.TimePick1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimePick1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.TimePick1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.TimePick1.Name = "TimePick1"
        Me.TimePick1.ShowUpDown = True
        '
        'DatePick2
        '
        Me.DatePick2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.DatePick2, "DatePick2")
        Me.DatePick2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DatePick2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DatePick2.Name = "DatePick2"
        '
        'DatePick1
        '
        Me.DatePick1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.DatePick1, "DatePick1")
        Me.DatePick1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DatePick1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DatePick1.Name = "DatePick1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'LblTime
        '
        resources.ApplyResources(Me.LblTime, "LblTime")
        Me.LblTime.Name = "LblTime"
        '
        'RadioButton3
        '
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.UseVisualStyleBackColor = True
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
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'ComboEnc
        '
        Me.ComboEnc.FormattingEnabled = True
        resources.ApplyResources(Me.ComboEnc, "ComboEnc")
        Me.ComboEnc.Name = "ComboEnc"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'DlgCsv
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboEnc)
        Me.Controls.Add(Me.GrpOpt2)
        Me.Controls.Add(Me.GrpOpt1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "DlgCsv"
        Me.ShowIcon = False
        Me.GrpOpt1.ResumeLayout(False)
        Me.GrpOpt1.PerformLayout()
        Me.GrpOpt2.ResumeLayout(False)
        Me.GrpOpt2.PerformLayout()
        Me.GrpRange.ResumeLayout(False)
        Me.GrpRange.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrpOpt1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GrpOpt2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GrpRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblTime As System.Windows.Forms.Label
    Friend WithEvents DatePick1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DatePick2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimePick1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimePick2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboEnc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
