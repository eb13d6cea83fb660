<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgEngineer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgEngineer))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextPass = New System.Windows.Forms.TextBox()
        Me.LblPass = New System.Windows.Forms.Label()
        Me.ComboRai = New System.Windows.Forms.ComboBox()
        Me.LblRai = New System.Windows.Forms.Label()
        Me.ComboPh = New System.Windows.Forms.ComboBox()
        Me.LblPh = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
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
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TextPass
        '
        resources.ApplyResources(Me.TextPass, "TextPass")
        Me.TextPass.Name = "TextPass"
        Me.TextPass.ShortcutsEnabled = False
        '
        'LblPass
        '
        resources.ApplyResources(Me.LblPass, "LblPass")
        Me.LblPass.Name = "LblPass"
        '
        'ComboRai
        '
        Me.ComboRai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRai.FormattingEnabled = True
        resources.ApplyResources(Me.ComboRai, "ComboRai")
        Me.ComboRai.Name = "ComboRai"
        '
        'LblRai
        '
        resources.ApplyResources(Me.LblRai, "LblRai")
        Me.LblRai.Name = "LblRai"
        '
        'ComboPh
        '
        Me.ComboPh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPh.FormattingEnabled = True
        resources.ApplyResources(Me.ComboPh, "ComboPh")
        Me.ComboPh.Name = "ComboPh"
        '
        'LblPh
        '
        resources.ApplyResources(Me.LblPh, "LblPh")
        Me.LblPh.Name = "LblPh"
        '
        'DlgEngineer
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.ComboPh)
        Me.Controls.Add(Me.LblPh)
        Me.Controls.Add(Me.ComboRai)
        Me.Controls.Add(Me.LblRai)
        Me.Controls.Add(Me.TextPass)
        Me.Controls.Add(Me.LblPass)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgEngineer"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextPass As System.Windows.Forms.TextBox
    Friend WithEvents LblPass As System.Windows.Forms.Label
    Friend WithEvents ComboRai As System.Windows.Forms.ComboBox
    Friend WithEvents LblRai As System.Windows.Forms.Label
    Friend WithEvents ComboPh As System.Windows.Forms.ComboBox
    Friend WithEvents LblPh As System.Windows.Forms.Label

End Class
