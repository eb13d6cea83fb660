<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgScale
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgScale))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboCH = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblName1 = New System.Windows.Forms.Label()
        Me.RadioAuto1 = New System.Windows.Forms.RadioButton()
        Me.RadioMan1 = New System.Windows.Forms.RadioButton()
        Me.TextLo1 = New System.Windows.Forms.TextBox()
        Me.TextHi1 = New System.Windows.Forms.TextBox()
        Me.LblTo1 = New System.Windows.Forms.Label()
        Me.PnlCh1 = New System.Windows.Forms.Panel()
        Me.PnlCh2 = New System.Windows.Forms.Panel()
        Me.LblTo2 = New System.Windows.Forms.Label()
        Me.TextHi2 = New System.Windows.Forms.TextBox()
        Me.TextLo2 = New System.Windows.Forms.TextBox()
        Me.RadioMan2 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto2 = New System.Windows.Forms.RadioButton()
        Me.LblName2 = New System.Windows.Forms.Label()
        Me.PnlCh3 = New System.Windows.Forms.Panel()
        Me.LblTo3 = New System.Windows.Forms.Label()
        Me.TextHi3 = New System.Windows.Forms.TextBox()
        Me.TextLo3 = New System.Windows.Forms.TextBox()
        Me.RadioMan3 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto3 = New System.Windows.Forms.RadioButton()
        Me.LblName3 = New System.Windows.Forms.Label()
        Me.PnlCh4 = New System.Windows.Forms.Panel()
        Me.LblTo4 = New System.Windows.Forms.Label()
        Me.TextHi4 = New System.Windows.Forms.TextBox()
        Me.TextLo4 = New System.Windows.Forms.TextBox()
        Me.RadioMan4 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto4 = New System.Windows.Forms.RadioButton()
        Me.LblName4 = New System.Windows.Forms.Label()
        Me.PnlCh8 = New System.Windows.Forms.Panel()
        Me.LblTo8 = New System.Windows.Forms.Label()
        Me.TextHi8 = New System.Windows.Forms.TextBox()
        Me.TextLo8 = New System.Windows.Forms.TextBox()
        Me.RadioMan8 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto8 = New System.Windows.Forms.RadioButton()
        Me.LblName8 = New System.Windows.Forms.Label()
        Me.PnlCh7 = New System.Windows.Forms.Panel()
        Me.LblTo7 = New System.Windows.Forms.Label()
        Me.TextHi7 = New System.Windows.Forms.TextBox()
        Me.TextLo7 = New System.Windows.Forms.TextBox()
        Me.RadioMan7 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto7 = New System.Windows.Forms.RadioButton()
        Me.LblName7 = New System.Windows.Forms.Label()
        Me.PnlCh6 = New System.Windows.Forms.Panel()
        Me.LblTo6 = New System.Windows.Forms.Label()
        Me.TextHi6 = New System.Windows.Forms.TextBox()
        Me.TextLo6 = New System.Windows.Forms.TextBox()
        Me.RadioMan6 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto6 = New System.Windows.Forms.RadioButton()
        Me.LblName6 = New System.Windows.Forms.Label()
        Me.PnlCh5 = New System.Windows.Forms.Panel()
        Me.LblTo5 = New System.Windows.Forms.Label()
        Me.TextHi5 = New System.Windows.Forms.TextBox()
        Me.TextLo5 = New System.Windows.Forms.TextBox()
        Me.RadioMan5 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto5 = New System.Windows.Forms.RadioButton()
        Me.LblName5 = New System.Windows.Forms.Label()
        Me.PnlCh12 = New System.Windows.Forms.Panel()
        Me.LblTo12 = New System.Windows.Forms.Label()
        Me.TextHi12 = New System.Windows.Forms.TextBox()
        Me.TextLo12 = New System.Windows.Forms.TextBox()
        Me.RadioMan12 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto12 = New System.Windows.Forms.RadioButton()
        Me.LblName12 = New System.Windows.Forms.Label()
        Me.PnlCh11 = New System.Windows.Forms.Panel()
        Me.LblTo11 = New System.Windows.Forms.Label()
        Me.TextHi11 = New System.Windows.Forms.TextBox()
        Me.TextLo11 = New System.Windows.Forms.TextBox()
        Me.RadioMan11 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto11 = New System.Windows.Forms.RadioButton()
        Me.LblName11 = New System.Windows.Forms.Label()
        Me.PnlCh10 = New System.Windows.Forms.Panel()
        Me.LblTo10 = New System.Windows.Forms.Label()
        Me.TextHi10 = New System.Windows.Forms.TextBox()
        Me.TextLo10 = New System.Windows.Forms.TextBox()
        Me.RadioMan10 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto10 = New System.Windows.Forms.RadioButton()
        Me.LblName10 = New System.Windows.Forms.Label()
        Me.PnlCh9 = New System.Windows.Forms.Panel()
        Me.LblTo9 = New System.Windows.Forms.Label()
        Me.TextHi9 = New System.Windows.Forms.TextBox()
        Me.TextLo9 = New System.Windows.Forms.TextBox()
        Me.RadioMan9 = New System.Windows.Forms.RadioButton()
        Me.RadioAuto9 = New System.Windows.Forms.RadioButton()
        Me.LblName9 = New System.Windows.Forms.Label()
        Me.GrpScl = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PnlCh1.SuspendLayout()
        Me.PnlCh2.SuspendLayout()
        Me.PnlCh3.SuspendLayout()
        Me.PnlCh4.SuspendLayout()
        Me.PnlCh8.SuspendLayout()
        Me.PnlCh7.SuspendLayout()
        Me.PnlCh6.SuspendLayout()
        Me.PnlCh5.SuspendLayout()
        Me.PnlCh12.SuspendLayout()
        Me.PnlCh11.SuspendLayout()
        Me.PnlCh10.SuspendLayout()
        Me.PnlCh9.SuspendLayout()
        Me.GrpScl.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AccessibleDescription = Nothing
        Me.TableLayoutPanel1.AccessibleName = Nothing
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackgroundImage = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Font = Nothing
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        Me.OK_Button.AccessibleDescription = Nothing
        Me.OK_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.BackgroundImage = Nothing
        Me.OK_Button.Font = Nothing
        Me.OK_Button.Name = "OK_Button"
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
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'ComboCH
        '
        Me.ComboCH.AccessibleDescription = Nothing
        Me.ComboCH.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboCH, "ComboCH")
        Me.ComboCH.BackgroundImage = Nothing
        Me.ComboCH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCH.Font = Nothing
        Me.ComboCH.FormattingEnabled = True
        Me.ComboCH.Items.AddRange(New Object() {resources.GetString("ComboCH.Items"), resources.GetString("ComboCH.Items1")})
        Me.ComboCH.Name = "ComboCH"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        '
        'LblName1
        '
        Me.LblName1.AccessibleDescription = Nothing
        Me.LblName1.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName1, "LblName1")
        Me.LblName1.Font = Nothing
        Me.LblName1.Name = "LblName1"
        '
        'RadioAuto1
        '
        Me.RadioAuto1.AccessibleDescription = Nothing
        Me.RadioAuto1.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto1, "RadioAuto1")
        Me.RadioAuto1.BackgroundImage = Nothing
        Me.RadioAuto1.Font = Nothing
        Me.RadioAuto1.Name = "RadioAuto1"
        Me.RadioAuto1.UseVisualStyleBackColor = True
        '
        'RadioMan1
        '
        Me.RadioMan1.AccessibleDescription = Nothing
        Me.RadioMan1.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan1, "RadioMan1")
        Me.RadioMan1.BackgroundImage = Nothing
        Me.RadioMan1.Font = Nothing
        Me.RadioMan1.Name = "RadioMan1"
        Me.RadioMan1.UseVisualStyleBackColor = True
        '
        'TextLo1
        '
        Me.TextLo1.AccessibleDescription = Nothing
        Me.TextLo1.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo1, "TextLo1")
        Me.TextLo1.BackgroundImage = Nothing
        Me.TextLo1.Font = Nothing
        Me.TextLo1.Name = "TextLo1"
        '
        'TextHi1
        '
        Me.TextHi1.AccessibleDescription = Nothing
        Me.TextHi1.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi1, "TextHi1")
        Me.TextHi1.BackgroundImage = Nothing
        Me.TextHi1.Font = Nothing
        Me.TextHi1.Name = "TextHi1"
        '
        'LblTo1
        '
        Me.LblTo1.AccessibleDescription = Nothing
        Me.LblTo1.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo1, "LblTo1")
        Me.LblTo1.Font = Nothing
        Me.LblTo1.Name = "LblTo1"
        '
        'PnlCh1
        '
        Me.PnlCh1.AccessibleDescription = Nothing
        Me.PnlCh1.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh1, "PnlCh1")
        Me.PnlCh1.BackgroundImage = Nothing
        Me.PnlCh1.Controls.Add(Me.LblTo1)
        Me.PnlCh1.Controls.Add(Me.TextHi1)
        Me.PnlCh1.Controls.Add(Me.TextLo1)
        Me.PnlCh1.Controls.Add(Me.RadioMan1)
        Me.PnlCh1.Controls.Add(Me.RadioAuto1)
        Me.PnlCh1.Controls.Add(Me.LblName1)
        Me.PnlCh1.Font = Nothing
        Me.PnlCh1.Name = "PnlCh1"
        '
        'PnlCh2
        '
        Me.PnlCh2.AccessibleDescription = Nothing
        Me.PnlCh2.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh2, "PnlCh2")
        Me.PnlCh2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PnlCh2.BackgroundImage = Nothing
        Me.PnlCh2.Controls.Add(Me.LblTo2)
        Me.PnlCh2.Controls.Add(Me.TextHi2)
        Me.PnlCh2.Controls.Add(Me.TextLo2)
        Me.PnlCh2.Controls.Add(Me.RadioMan2)
        Me.PnlCh2.Controls.Add(Me.RadioAuto2)
        Me.PnlCh2.Controls.Add(Me.LblName2)
        Me.PnlCh2.Font = Nothing
        Me.PnlCh2.Name = "PnlCh2"
        '
        'LblTo2
        '
        Me.LblTo2.AccessibleDescription = Nothing
        Me.LblTo2.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo2, "LblTo2")
        Me.LblTo2.Font = Nothing
        Me.LblTo2.Name = "LblTo2"
        '
        'TextHi2
        '
        Me.TextHi2.AccessibleDescription = Nothing
        Me.TextHi2.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi2, "TextHi2")
        Me.TextHi2.BackgroundImage = Nothing
        Me.TextHi2.Font = Nothing
        Me.TextHi2.Name = "TextHi2"
        '
        'TextLo2
        '
        Me.TextLo2.AccessibleDescription = Nothing
        Me.TextLo2.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo2, "TextLo2")
        Me.TextLo2.BackgroundImage = Nothing
        Me.TextLo2.Font = Nothing
        Me.TextLo2.Name = "TextLo2"
        '
        'RadioMan2
        '
        Me.RadioMan2.AccessibleDescription = Nothing
        Me.RadioMan2.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan2, "RadioMan2")
        Me.RadioMan2.BackgroundImage = Nothing
        Me.RadioMan2.Font = Nothing
        Me.RadioMan2.Name = "RadioMan2"
        Me.RadioMan2.UseVisualStyleBackColor = True
        '
        'RadioAuto2
        '
        Me.RadioAuto2.AccessibleDescription = Nothing
        Me.RadioAuto2.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto2, "RadioAuto2")
        Me.RadioAuto2.BackgroundImage = Nothing
        Me.RadioAuto2.Font = Nothing
        Me.RadioAuto2.Name = "RadioAuto2"
        Me.RadioAuto2.UseVisualStyleBackColor = True
        '
        'LblName2
        '
        Me.LblName2.AccessibleDescription = Nothing
        Me.LblName2.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName2, "LblName2")
        Me.LblName2.Font = Nothing
        Me.LblName2.Name = "LblName2"
        '
        'PnlCh3
        '
        Me.PnlCh3.AccessibleDescription = Nothing
        Me.PnlCh3.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh3, "PnlCh3")
        Me.PnlCh3.BackgroundImage = Nothing
        Me.PnlCh3.Controls.Add(Me.LblTo3)
        Me.PnlCh3.Controls.Add(Me.TextHi3)
        Me.PnlCh3.Controls.Add(Me.TextLo3)
        Me.PnlCh3.Controls.Add(Me.RadioMan3)
        Me.PnlCh3.Controls.Add(Me.RadioAuto3)
        Me.PnlCh3.Controls.Add(Me.LblName3)
        Me.PnlCh3.Font = Nothing
        Me.PnlCh3.Name = "PnlCh3"
        '
        'LblTo3
        '
        Me.LblTo3.AccessibleDescription = Nothing
        Me.LblTo3.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo3, "LblTo3")
        Me.LblTo3.Font = Nothing
        Me.LblTo3.Name = "LblTo3"
        '
        'TextHi3
        '
        Me.TextHi3.AccessibleDescription = Nothing
        Me.TextHi3.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi3, "TextHi3")
        Me.TextHi3.BackgroundImage = Nothing
        Me.TextHi3.Font = Nothing
        Me.TextHi3.Name = "TextHi3"
        '
        'TextLo3
        '
        Me.TextLo3.AccessibleDescription = Nothing
        Me.TextLo3.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo3, "TextLo3")
        Me.TextLo3.BackgroundImage = Nothing
        Me.TextLo3.Font = Nothing
        Me.TextLo3.Name = "TextLo3"
        '
        'RadioMan3
        '
        Me.RadioMan3.AccessibleDescription = Nothing
        Me.RadioMan3.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan3, "RadioMan3")
        Me.RadioMan3.BackgroundImage = Nothing
        Me.RadioMan3.Font = Nothing
        Me.RadioMan3.Name = "RadioMan3"
        Me.RadioMan3.TabStop = True
        Me.RadioMan3.UseVisualStyleBackColor = True
        '
        'RadioAuto3
        '
        Me.RadioAuto3.AccessibleDescription = Nothing
        Me.RadioAuto3.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto3, "RadioAuto3")
        Me.RadioAuto3.BackgroundImage = Nothing
        Me.RadioAuto3.Font = Nothing
        Me.RadioAuto3.Name = "RadioAuto3"
        Me.RadioAuto3.TabStop = True
        Me.RadioAuto3.UseVisualStyleBackColor = True
        '
        'LblName3
        '
        Me.LblName3.AccessibleDescription = Nothing
        Me.LblName3.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName3, "LblName3")
        Me.LblName3.Font = Nothing
        Me.LblName3.Name = "LblName3"
        '
        'PnlCh4
        '
        Me.PnlCh4.AccessibleDescription = Nothing
        Me.PnlCh4.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh4, "PnlCh4")
        Me.PnlCh4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PnlCh4.BackgroundImage = Nothing
        Me.PnlCh4.Controls.Add(Me.LblTo4)
        Me.PnlCh4.Controls.Add(Me.TextHi4)
        Me.PnlCh4.Controls.Add(Me.TextLo4)
        Me.PnlCh4.Controls.Add(Me.RadioMan4)
        Me.PnlCh4.Controls.Add(Me.RadioAuto4)
        Me.PnlCh4.Controls.Add(Me.LblName4)
        Me.PnlCh4.Font = Nothing
        Me.PnlCh4.Name = "PnlCh4"
        '
        'LblTo4
        '
        Me.LblTo4.AccessibleDescription = Nothing
        Me.LblTo4.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo4, "LblTo4")
        Me.LblTo4.Font = Nothing
        Me.LblTo4.Name = "LblTo4"
        '
        'TextHi4
        '
        Me.TextHi4.AccessibleDescription = Nothing
        Me.TextHi4.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi4, "TextHi4")
        Me.TextHi4.BackgroundImage = Nothing
        Me.TextHi4.Font = Nothing
        Me.TextHi4.Name = "TextHi4"
        '
        'TextLo4
        '
        Me.TextLo4.AccessibleDescription = Nothing
        Me.TextLo4.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo4, "TextLo4")
        Me.TextLo4.BackgroundImage = Nothing
        Me.TextLo4.Font = Nothing
        Me.TextLo4.Name = "TextLo4"
        '
        'RadioMan4
        '
        Me.RadioMan4.AccessibleDescription = Nothing
        Me.RadioMan4.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan4, "RadioMan4")
        Me.RadioMan4.BackgroundImage = Nothing
        Me.RadioMan4.Font = Nothing
        Me.RadioMan4.Name = "RadioMan4"
        Me.RadioMan4.TabStop = True
        Me.RadioMan4.UseVisualStyleBackColor = True
        '
        'RadioAuto4
        '
        Me.RadioAuto4.AccessibleDescription = Nothing
        Me.RadioAuto4.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto4, "RadioAuto4")
        Me.RadioAuto4.BackgroundImage = Nothing
        Me.RadioAuto4.Font = Nothing
        Me.RadioAuto4.Name = "RadioAuto4"
        Me.RadioAuto4.TabStop = True
        Me.RadioAuto4.UseVisualStyleBackColor = True
        '
        'LblName4
        '
        Me.LblName4.AccessibleDescription = Nothing
        Me.LblName4.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName4, "LblName4")
        Me.LblName4.Font = Nothing
        Me.LblName4.Name = "LblName4"
        '
        'PnlCh8
        '
        Me.PnlCh8.AccessibleDescription = Nothing
        Me.PnlCh8.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh8, "PnlCh8")
        Me.PnlCh8.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PnlCh8.BackgroundImage = Nothing
        Me.PnlCh8.Controls.Add(Me.LblTo8)
        Me.PnlCh8.Controls.Add(Me.TextHi8)
        Me.PnlCh8.Controls.Add(Me.TextLo8)
        Me.PnlCh8.Controls.Add(Me.RadioMan8)
        Me.PnlCh8.Controls.Add(Me.RadioAuto8)
        Me.PnlCh8.Controls.Add(Me.LblName8)
        Me.PnlCh8.Font = Nothing
        Me.PnlCh8.Name = "PnlCh8"
        '
        'LblTo8
        '
        Me.LblTo8.AccessibleDescription = Nothing
        Me.LblTo8.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo8, "LblTo8")
        Me.LblTo8.Font = Nothing
        Me.LblTo8.Name = "LblTo8"
        '
        'TextHi8
        '
        Me.TextHi8.AccessibleDescription = Nothing
        Me.TextHi8.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi8, "TextHi8")
        Me.TextHi8.BackgroundImage = Nothing
        Me.TextHi8.Font = Nothing
        Me.TextHi8.Name = "TextHi8"
        '
        'TextLo8
        '
        Me.TextLo8.AccessibleDescription = Nothing
        Me.TextLo8.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo8, "TextLo8")
        Me.TextLo8.BackgroundImage = Nothing
        Me.TextLo8.Font = Nothing
        Me.TextLo8.Name = "TextLo8"
        '
        'RadioMan8
        '
        Me.RadioMan8.AccessibleDescription = Nothing
        Me.RadioMan8.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan8, "RadioMan8")
        Me.RadioMan8.BackgroundImage = Nothing
        Me.RadioMan8.Font = Nothing
        Me.RadioMan8.Name = "RadioMan8"
        Me.RadioMan8.TabStop = True
        Me.RadioMan8.UseVisualStyleBackColor = True
        '
        'RadioAuto8
        '
        Me.RadioAuto8.AccessibleDescription = Nothing
        Me.RadioAuto8.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto8, "RadioAuto8")
        Me.RadioAuto8.BackgroundImage = Nothing
        Me.RadioAuto8.Font = Nothing
        Me.RadioAuto8.Name = "RadioAuto8"
        Me.RadioAuto8.TabStop = True
        Me.RadioAuto8.UseVisualStyleBackColor = True
        '
        'LblName8
        '
        Me.LblName8.AccessibleDescription = Nothing
        Me.LblName8.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName8, "LblName8")
        Me.LblName8.Font = Nothing
        Me.LblName8.Name = "LblName8"
        '
        'PnlCh7
        '
        Me.PnlCh7.AccessibleDescription = Nothing
        Me.PnlCh7.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh7, "PnlCh7")
        Me.PnlCh7.BackgroundImage = Nothing
        Me.PnlCh7.Controls.Add(Me.LblTo7)
        Me.PnlCh7.Controls.Add(Me.TextHi7)
        Me.PnlCh7.Controls.Add(Me.TextLo7)
        Me.PnlCh7.Controls.Add(Me.RadioMan7)
        Me.PnlCh7.Controls.Add(Me.RadioAuto7)
        Me.PnlCh7.Controls.Add(Me.LblName7)
        Me.PnlCh7.Font = Nothing
        Me.PnlCh7.Name = "PnlCh7"
        '
        'LblTo7
        '
        Me.LblTo7.AccessibleDescription = Nothing
        Me.LblTo7.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo7, "LblTo7")
        Me.LblTo7.Font = Nothing
        Me.LblTo7.Name = "LblTo7"
        '
        'TextHi7
        '
        Me.TextHi7.AccessibleDescription = Nothing
        Me.TextHi7.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi7, "TextHi7")
        Me.TextHi7.BackgroundImage = Nothing
        Me.TextHi7.Font = Nothing
        Me.TextHi7.Name = "TextHi7"
        '
        'TextLo7
        '
        Me.TextLo7.AccessibleDescription = Nothing
        Me.TextLo7.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo7, "TextLo7")
        Me.TextLo7.BackgroundImage = Nothing
        Me.TextLo7.Font = Nothing
        Me.TextLo7.Name = "TextLo7"
        '
        'RadioMan7
        '
        Me.RadioMan7.AccessibleDescription = Nothing
        Me.RadioMan7.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan7, "RadioMan7")
        Me.RadioMan7.BackgroundImage = Nothing
        Me.RadioMan7.Font = Nothing
        Me.RadioMan7.Name = "RadioMan7"
        Me.RadioMan7.TabStop = True
        Me.RadioMan7.UseVisualStyleBackColor = True
        '
        'RadioAuto7
        '
        Me.RadioAuto7.AccessibleDescription = Nothing
        Me.RadioAuto7.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto7, "RadioAuto7")
        Me.RadioAuto7.BackgroundImage = Nothing
        Me.RadioAuto7.Font = Nothing
        Me.RadioAuto7.Name = "RadioAuto7"
        Me.RadioAuto7.TabStop = True
        Me.RadioAuto7.UseVisualStyleBackColor = True
        '
        'LblName7
        '
        Me.LblName7.AccessibleDescription = Nothing
        Me.LblName7.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName7, "LblName7")
        Me.LblName7.Font = Nothing
        Me.LblName7.Name = "LblName7"
        '
        'PnlCh6
        '
        Me.PnlCh6.AccessibleDescription = Nothing
        Me.PnlCh6.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh6, "PnlCh6")
        Me.PnlCh6.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PnlCh6.BackgroundImage = Nothing
        Me.PnlCh6.Controls.Add(Me.LblTo6)
        Me.PnlCh6.Controls.Add(Me.TextHi6)
        Me.PnlCh6.Controls.Add(Me.TextLo6)
        Me.PnlCh6.Controls.Add(Me.RadioMan6)
        Me.PnlCh6.Controls.Add(Me.RadioAuto6)
        Me.PnlCh6.Controls.Add(Me.LblName6)
        Me.PnlCh6.Font = Nothing
        Me.PnlCh6.Name = "PnlCh6"
        '
        'LblTo6
        '
        Me.LblTo6.AccessibleDescription = Nothing
        Me.LblTo6.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo6, "LblTo6")
        Me.LblTo6.Font = Nothing
        Me.LblTo6.Name = "LblTo6"
        '
        'TextHi6
        '
        Me.TextHi6.AccessibleDescription = Nothing
        Me.TextHi6.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi6, "TextHi6")
        Me.TextHi6.BackgroundImage = Nothing
        Me.TextHi6.Font = Nothing
        Me.TextHi6.Name = "TextHi6"
        '
        'TextLo6
        '
        Me.TextLo6.AccessibleDescription = Nothing
        Me.TextLo6.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo6, "TextLo6")
        Me.TextLo6.BackgroundImage = Nothing
        Me.TextLo6.Font = Nothing
        Me.TextLo6.Name = "TextLo6"
        '
        'RadioMan6
        '
        Me.RadioMan6.AccessibleDescription = Nothing
        Me.RadioMan6.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan6, "RadioMan6")
        Me.RadioMan6.BackgroundImage = Nothing
        Me.RadioMan6.Font = Nothing
        Me.RadioMan6.Name = "RadioMan6"
        Me.RadioMan6.TabStop = True
        Me.RadioMan6.UseVisualStyleBackColor = True
        '
        'RadioAuto6
        '
        Me.RadioAuto6.AccessibleDescription = Nothing
        Me.RadioAuto6.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto6, "RadioAuto6")
        Me.RadioAuto6.BackgroundImage = Nothing
        Me.RadioAuto6.Font = Nothing
        Me.RadioAuto6.Name = "RadioAuto6"
        Me.RadioAuto6.TabStop = True
        Me.RadioAuto6.UseVisualStyleBackColor = True
        '
        'LblName6
        '
        Me.LblName6.AccessibleDescription = Nothing
        Me.LblName6.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName6, "LblName6")
        Me.LblName6.Font = Nothing
        Me.LblName6.Name = "LblName6"
        '
        'PnlCh5
        '
        Me.PnlCh5.AccessibleDescription = Nothing
        Me.PnlCh5.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh5, "PnlCh5")
        Me.PnlCh5.BackgroundImage = Nothing
        Me.PnlCh5.Controls.Add(Me.LblTo5)
        Me.PnlCh5.Controls.Add(Me.TextHi5)
        Me.PnlCh5.Controls.Add(Me.TextLo5)
        Me.PnlCh5.Controls.Add(Me.RadioMan5)
        Me.PnlCh5.Controls.Add(Me.RadioAuto5)
        Me.PnlCh5.Controls.Add(Me.LblName5)
        Me.PnlCh5.Font = Nothing
        Me.PnlCh5.Name = "PnlCh5"
        '
        'LblTo5
        '
        Me.LblTo5.AccessibleDescription = Nothing
        Me.LblTo5.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo5, "LblTo5")
        Me.LblTo5.Font = Nothing
        Me.LblTo5.Name = "LblTo5"
        '
        'TextHi5
        '
        Me.TextHi5.AccessibleDescription = Nothing
        Me.TextHi5.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi5, "TextHi5")
        Me.TextHi5.BackgroundImage = Nothing
        Me.TextHi5.Font = Nothing
        Me.TextHi5.Name = "TextHi5"
        '
        'TextLo5
        '
        Me.TextLo5.AccessibleDescription = Nothing
        Me.TextLo5.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo5, "TextLo5")
        Me.TextLo5.BackgroundImage = Nothing
        Me.TextLo5.Font = Nothing
        Me.TextLo5.Name = "TextLo5"
        '
        'RadioMan5
        '
        Me.RadioMan5.AccessibleDescription = Nothing
        Me.RadioMan5.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan5, "RadioMan5")
        Me.RadioMan5.BackgroundImage = Nothing
        Me.RadioMan5.Font = Nothing
        Me.RadioMan5.Name = "RadioMan5"
        Me.RadioMan5.TabStop = True
        Me.RadioMan5.UseVisualStyleBackColor = True
        '
        'RadioAuto5
        '
        Me.RadioAuto5.AccessibleDescription = Nothing
        Me.RadioAuto5.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto5, "RadioAuto5")
        Me.RadioAuto5.BackgroundImage = Nothing
        Me.RadioAuto5.Font = Nothing
        Me.RadioAuto5.Name = "RadioAuto5"
        Me.RadioAuto5.TabStop = True
        Me.RadioAuto5.UseVisualStyleBackColor = True
        '
        'LblName5
        '
        Me.LblName5.AccessibleDescription = Nothing
        Me.LblName5.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName5, "LblName5")
        Me.LblName5.Font = Nothing
        Me.LblName5.Name = "LblName5"
        '
        'PnlCh12
        '
        Me.PnlCh12.AccessibleDescription = Nothing
        Me.PnlCh12.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh12, "PnlCh12")
        Me.PnlCh12.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PnlCh12.BackgroundImage = Nothing
        Me.PnlCh12.Controls.Add(Me.LblTo12)
        Me.PnlCh12.Controls.Add(Me.TextHi12)
        Me.PnlCh12.Controls.Add(Me.TextLo12)
        Me.PnlCh12.Controls.Add(Me.RadioMan12)
        Me.PnlCh12.Controls.Add(Me.RadioAuto12)
        Me.PnlCh12.Controls.Add(Me.LblName12)
        Me.PnlCh12.Font = Nothing
        Me.PnlCh12.Name = "PnlCh12"
        '
        'LblTo12
        '
        Me.LblTo12.AccessibleDescription = Nothing
        Me.LblTo12.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo12, "LblTo12")
        Me.LblTo12.Font = Nothing
        Me.LblTo12.Name = "LblTo12"
        '
        'TextHi12
        '
        Me.TextHi12.AccessibleDescription = Nothing
        Me.TextHi12.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi12, "TextHi12")
        Me.TextHi12.BackgroundImage = Nothing
        Me.TextHi12.Font = Nothing
        Me.TextHi12.Name = "TextHi12"
        '
        'TextLo12
        '
        Me.TextLo12.AccessibleDescription = Nothing
        Me.TextLo12.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo12, "TextLo12")
        Me.TextLo12.BackgroundImage = Nothing
        Me.TextLo12.Font = Nothing
        Me.TextLo12.Name = "TextLo12"
        '
        'RadioMan12
        '
        Me.RadioMan12.AccessibleDescription = Nothing
        Me.RadioMan12.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan12, "RadioMan12")
        Me.RadioMan12.BackgroundImage = Nothing
        Me.RadioMan12.Font = Nothing
        Me.RadioMan12.Name = "RadioMan12"
        Me.RadioMan12.TabStop = True
        Me.RadioMan12.UseVisualStyleBackColor = True
        '
        'RadioAuto12
        '
        Me.RadioAuto12.AccessibleDescription = Nothing
        Me.RadioAuto12.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto12, "RadioAuto12")
        Me.RadioAuto12.BackgroundImage = Nothing
        Me.RadioAuto12.Font = Nothing
        Me.RadioAuto12.Name = "RadioAuto12"
        Me.RadioAuto12.TabStop = True
        Me.RadioAuto12.UseVisualStyleBackColor = True
        '
        'LblName12
        '
        Me.LblName12.AccessibleDescription = Nothing
        Me.LblName12.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName12, "LblName12")
        Me.LblName12.Font = Nothing
        Me.LblName12.Name = "LblName12"
        '
        'PnlCh11
        '
        Me.PnlCh11.AccessibleDescription = Nothing
        Me.PnlCh11.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh11, "PnlCh11")
        Me.PnlCh11.BackgroundImage = Nothing
        Me.PnlCh11.Controls.Add(Me.LblTo11)
        Me.PnlCh11.Controls.Add(Me.TextHi11)
        Me.PnlCh11.Controls.Add(Me.TextLo11)
        Me.PnlCh11.Controls.Add(Me.RadioMan11)
        Me.PnlCh11.Controls.Add(Me.RadioAuto11)
        Me.PnlCh11.Controls.Add(Me.LblName11)
        Me.PnlCh11.Font = Nothing
        Me.PnlCh11.Name = "PnlCh11"
        '
        'LblTo11
        '
        Me.LblTo11.AccessibleDescription = Nothing
        Me.LblTo11.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo11, "LblTo11")
        Me.LblTo11.Font = Nothing
        Me.LblTo11.Name = "LblTo11"
        '
        'TextHi11
        '
        Me.TextHi11.AccessibleDescription = Nothing
        Me.TextHi11.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi11, "TextHi11")
        Me.TextHi11.BackgroundImage = Nothing
        Me.TextHi11.Font = Nothing
        Me.TextHi11.Name = "TextHi11"
        '
        'TextLo11
        '
        Me.TextLo11.AccessibleDescription = Nothing
        Me.TextLo11.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo11, "TextLo11")
        Me.TextLo11.BackgroundImage = Nothing
        Me.TextLo11.Font = Nothing
        Me.TextLo11.Name = "TextLo11"
        '
        'RadioMan11
        '
        Me.RadioMan11.AccessibleDescription = Nothing
        Me.RadioMan11.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan11, "RadioMan11")
        Me.RadioMan11.BackgroundImage = Nothing
        Me.RadioMan11.Font = Nothing
        Me.RadioMan11.Name = "RadioMan11"
        Me.RadioMan11.TabStop = True
        Me.RadioMan11.UseVisualStyleBackColor = True
        '
        'RadioAuto11
        '
        Me.RadioAuto11.AccessibleDescription = Nothing
        Me.RadioAuto11.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto11, "RadioAuto11")
        Me.RadioAuto11.BackgroundImage = Nothing
        Me.RadioAuto11.Font = Nothing
        Me.RadioAuto11.Name = "RadioAuto11"
        Me.RadioAuto11.TabStop = True
        Me.RadioAuto11.UseVisualStyleBackColor = True
        '
        'LblName11
        '
        Me.LblName11.AccessibleDescription = Nothing
        Me.LblName11.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName11, "LblName11")
        Me.LblName11.Font = Nothing
        Me.LblName11.Name = "LblName11"
        '
        'PnlCh10
        '
        Me.PnlCh10.AccessibleDescription = Nothing
        Me.PnlCh10.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh10, "PnlCh10")
        Me.PnlCh10.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PnlCh10.BackgroundImage = Nothing
        Me.PnlCh10.Controls.Add(Me.LblTo10)
        Me.PnlCh10.Controls.Add(Me.TextHi10)
        Me.PnlCh10.Controls.Add(Me.TextLo10)
        Me.PnlCh10.Controls.Add(Me.RadioMan10)
        Me.PnlCh10.Controls.Add(Me.RadioAuto10)
        Me.PnlCh10.Controls.Add(Me.LblName10)
        Me.PnlCh10.Font = Nothing
        Me.PnlCh10.Name = "PnlCh10"
        '
        'LblTo10
        '
        Me.LblTo10.AccessibleDescription = Nothing
        Me.LblTo10.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo10, "LblTo10")
        Me.LblTo10.Font = Nothing
        Me.LblTo10.Name = "LblTo10"
        '
        'TextHi10
        '
        Me.TextHi10.AccessibleDescription = Nothing
        Me.TextHi10.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi10, "TextHi10")
        Me.TextHi10.BackgroundImage = Nothing
        Me.TextHi10.Font = Nothing
        Me.TextHi10.Name = "TextHi10"
        '
        'TextLo10
        '
        Me.TextLo10.AccessibleDescription = Nothing
        Me.TextLo10.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo10, "TextLo10")
        Me.TextLo10.BackgroundImage = Nothing
        Me.TextLo10.Font = Nothing
        Me.TextLo10.Name = "TextLo10"
        '
        'RadioMan10
        '
        Me.RadioMan10.AccessibleDescription = Nothing
        Me.RadioMan10.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan10, "RadioMan10")
        Me.RadioMan10.BackgroundImage = Nothing
        Me.RadioMan10.Font = Nothing
        Me.RadioMan10.Name = "RadioMan10"
        Me.RadioMan10.TabStop = True
        Me.RadioMan10.UseVisualStyleBackColor = True
        '
        'RadioAuto10
        '
        Me.RadioAuto10.AccessibleDescription = Nothing
        Me.RadioAuto10.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto10, "RadioAuto10")
        Me.RadioAuto10.BackgroundImage = Nothing
        Me.RadioAuto10.Font = Nothing
        Me.RadioAuto10.Name = "RadioAuto10"
        Me.RadioAuto10.TabStop = True
        Me.RadioAuto10.UseVisualStyleBackColor = True
        '
        'LblName10
        '
        Me.LblName10.AccessibleDescription = Nothing
        Me.LblName10.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName10, "LblName10")
        Me.LblName10.Font = Nothing
        Me.LblName10.Name = "LblName10"
        '
        'PnlCh9
        '
        Me.PnlCh9.AccessibleDescription = Nothing
        Me.PnlCh9.AccessibleName = Nothing
        resources.ApplyResources(Me.PnlCh9, "PnlCh9")
        Me.PnlCh9.BackgroundImage = Nothing
        Me.PnlCh9.Controls.Add(Me.LblTo9)
        Me.PnlCh9.Controls.Add(Me.TextHi9)
        Me.PnlCh9.Controls.Add(Me.TextLo9)
        Me.PnlCh9.Controls.Add(Me.RadioMan9)
        Me.PnlCh9.Controls.Add(Me.RadioAuto9)
        Me.PnlCh9.Controls.Add(Me.LblName9)
        Me.PnlCh9.Font = Nothing
        Me.PnlCh9.Name = "PnlCh9"
        '
        'LblTo9
        '
        Me.LblTo9.AccessibleDescription = Nothing
        Me.LblTo9.AccessibleName = Nothing
        resources.ApplyResources(Me.LblTo9, "LblTo9")
        Me.LblTo9.Font = Nothing
        Me.LblTo9.Name = "LblTo9"
        '
        'TextHi9
        '
        Me.TextHi9.AccessibleDescription = Nothing
        Me.TextHi9.AccessibleName = Nothing
        resources.ApplyResources(Me.TextHi9, "TextHi9")
        Me.TextHi9.BackgroundImage = Nothing
        Me.TextHi9.Font = Nothing
        Me.TextHi9.Name = "TextHi9"
        '
        'TextLo9
        '
        Me.TextLo9.AccessibleDescription = Nothing
        Me.TextLo9.AccessibleName = Nothing
        resources.ApplyResources(Me.TextLo9, "TextLo9")
        Me.TextLo9.BackgroundImage = Nothing
        Me.TextLo9.Font = Nothing
        Me.TextLo9.Name = "TextLo9"
        '
        'RadioMan9
        '
        Me.RadioMan9.AccessibleDescription = Nothing
        Me.RadioMan9.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioMan9, "RadioMan9")
        Me.RadioMan9.BackgroundImage = Nothing
        Me.RadioMan9.Font = Nothing
        Me.RadioMan9.Name = "RadioMan9"
        Me.RadioMan9.TabStop = True
        Me.RadioMan9.UseVisualStyleBackColor = True
        '
        'RadioAuto9
        '
        Me.RadioAuto9.AccessibleDescription = Nothing
        Me.RadioAuto9.AccessibleName = Nothing
        resources.ApplyResources(Me.RadioAuto9, "RadioAuto9")
        Me.RadioAuto9.BackgroundImage = Nothing
        Me.RadioAuto9.Font = Nothing
        Me.RadioAuto9.Name = "RadioAuto9"
        Me.RadioAuto9.TabStop = True
        Me.RadioAuto9.UseVisualStyleBackColor = True
        '
        'LblName9
        '
        Me.LblName9.AccessibleDescription = Nothing
        Me.LblName9.AccessibleName = Nothing
        resources.ApplyResources(Me.LblName9, "LblName9")
        Me.LblName9.Font = Nothing
        Me.LblName9.Name = "LblName9"
        '
        'GrpScl
        '
        Me.GrpScl.AccessibleDescription = Nothing
        Me.GrpScl.AccessibleName = Nothing
        resources.ApplyResources(Me.GrpScl, "GrpScl")
        Me.GrpScl.BackgroundImage = Nothing
        Me.GrpScl.Controls.Add(Me.PnlCh12)
        Me.GrpScl.Controls.Add(Me.PnlCh11)
        Me.GrpScl.Controls.Add(Me.PnlCh10)
        Me.GrpScl.Controls.Add(Me.PnlCh9)
        Me.GrpScl.Controls.Add(Me.PnlCh8)
        Me.GrpScl.Controls.Add(Me.PnlCh7)
        Me.GrpScl.Controls.Add(Me.PnlCh6)
        Me.GrpScl.Controls.Add(Me.PnlCh5)
        Me.GrpScl.Controls.Add(Me.PnlCh4)
        Me.GrpScl.Controls.Add(Me.PnlCh3)
        Me.GrpScl.Controls.Add(Me.PnlCh2)
        Me.GrpScl.Controls.Add(Me.PnlCh1)
        Me.GrpScl.Controls.Add(Me.Label5)
        Me.GrpScl.Controls.Add(Me.Label4)
        Me.GrpScl.Controls.Add(Me.Label3)
        Me.GrpScl.Controls.Add(Me.Label2)
        Me.GrpScl.Controls.Add(Me.ComboCH)
        Me.GrpScl.Font = Nothing
        Me.GrpScl.Name = "GrpScl"
        Me.GrpScl.TabStop = False
        '
        'DlgScale
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.GrpScl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgScale"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PnlCh1.ResumeLayout(False)
        Me.PnlCh1.PerformLayout()
        Me.PnlCh2.ResumeLayout(False)
        Me.PnlCh2.PerformLayout()
        Me.PnlCh3.ResumeLayout(False)
        Me.PnlCh3.PerformLayout()
        Me.PnlCh4.ResumeLayout(False)
        Me.PnlCh4.PerformLayout()
        Me.PnlCh8.ResumeLayout(False)
        Me.PnlCh8.PerformLayout()
        Me.PnlCh7.ResumeLayout(False)
        Me.PnlCh7.PerformLayout()
        Me.PnlCh6.ResumeLayout(False)
        Me.PnlCh6.PerformLayout()
        Me.PnlCh5.ResumeLayout(False)
        Me.PnlCh5.PerformLayout()
        Me.PnlCh12.ResumeLayout(False)
        Me.PnlCh12.PerformLayout()
        Me.PnlCh11.ResumeLayout(False)
        Me.PnlCh11.PerformLayout()
        Me.PnlCh10.ResumeLayout(False)
        Me.PnlCh10.PerformLayout()
        Me.PnlCh9.ResumeLayout(False)
        Me.PnlCh9.PerformLayout()
        Me.GrpScl.ResumeLayout(False)
        Me.GrpScl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboCH As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblName1 As System.Windows.Forms.Label
    Friend WithEvents RadioAuto1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioMan1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextLo1 As System.Windows.Forms.TextBox
    Friend WithEvents TextHi1 As System.Windows.Forms.TextBox
    Friend WithEvents LblTo1 As System.Windows.Forms.Label
    Friend WithEvents PnlCh1 As System.Windows.Forms.Panel
    Friend WithEvents PnlCh2 As System.Windows.Forms.Panel
    Friend WithEvents LblTo2 As System.Windows.Forms.Label
    Friend WithEvents TextHi2 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo2 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto2 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName2 As System.Windows.Forms.Label
    Friend WithEvents PnlCh3 As System.Windows.Forms.Panel
    Friend WithEvents LblTo3 As System.Windows.Forms.Label
    Friend WithEvents TextHi3 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo3 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto3 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName3 As System.Windows.Forms.Label
    Friend WithEvents PnlCh4 As System.Windows.Forms.Panel
    Friend WithEvents LblTo4 As System.Windows.Forms.Label
    Friend WithEvents TextHi4 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo4 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto4 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName4 As System.Windows.Forms.Label
    Friend WithEvents PnlCh8 As System.Windows.Forms.Panel
    Friend WithEvents LblTo8 As System.Windows.Forms.Label
    Friend WithEvents TextHi8 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo8 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto8 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName8 As System.Windows.Forms.Label
    Friend WithEvents PnlCh7 As System.Windows.Forms.Panel
    Friend WithEvents LblTo7 As System.Windows.Forms.Label
    Friend WithEvents TextHi7 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo7 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto7 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName7 As System.Windows.Forms.Label
    Friend WithEvents PnlCh6 As System.Windows.Forms.Panel
    Friend WithEvents LblTo6 As System.Windows.Forms.Label
    Friend WithEvents TextHi6 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo6 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto6 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName6 As System.Windows.Forms.Label
    Friend WithEvents PnlCh5 As System.Windows.Forms.Panel
    Friend WithEvents LblTo5 As System.Windows.Forms.Label
    Friend WithEvents TextHi5 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo5 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto5 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName5 As System.Windows.Forms.Label
    Friend WithEvents PnlCh12 As System.Windows.Forms.Panel
    Friend WithEvents LblTo12 As System.Windows.Forms.Label
    Friend WithEvents TextHi12 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo12 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto12 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName12 As System.Windows.Forms.Label
    Friend WithEvents PnlCh11 As System.Windows.Forms.Panel
    Friend WithEvents LblTo11 As System.Windows.Forms.Label
    Friend WithEvents TextHi11 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo11 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto11 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName11 As System.Windows.Forms.Label
    Friend WithEvents PnlCh10 As System.Windows.Forms.Panel
    Friend WithEvents LblTo10 As System.Windows.Forms.Label
    Friend WithEvents TextHi10 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo10 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto10 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName10 As System.Windows.Forms.Label
    Friend WithEvents PnlCh9 As System.Windows.Forms.Panel
    Friend WithEvents LblTo9 As System.Windows.Forms.Label
    Friend WithEvents TextHi9 As System.Windows.Forms.TextBox
    Friend WithEvents TextLo9 As System.Windows.Forms.TextBox
    Friend WithEvents RadioMan9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto9 As System.Windows.Forms.RadioButton
    Friend WithEvents LblName9 As System.Windows.Forms.Label
    Friend WithEvents GrpScl As System.Windows.Forms.GroupBox
End Class
