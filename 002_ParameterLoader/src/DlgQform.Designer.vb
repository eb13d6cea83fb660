<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgQform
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgQform))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GrpVal = New System.Windows.Forms.GroupBox()
        Me.PnlMask = New System.Windows.Forms.Panel()
        Me.PnlMst = New System.Windows.Forms.Panel()
        Me.BtnSet11 = New System.Windows.Forms.Button()
        Me.ComboSlaveID = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboSlaveAdr = New System.Windows.Forms.ComboBox()
        Me.PnlRAI = New System.Windows.Forms.Panel()
        Me.BtnSet10 = New System.Windows.Forms.Button()
        Me.ComboAiID = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboAiCH = New System.Windows.Forms.ComboBox()
        Me.ComboPL = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnSet8 = New System.Windows.Forms.Button()
        Me.ComboDO = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtnSet7 = New System.Windows.Forms.Button()
        Me.ComboWCh = New System.Windows.Forms.ComboBox()
        Me.ComboWNo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnSet6 = New System.Windows.Forms.Button()
        Me.ComboComNo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboCh = New System.Windows.Forms.ComboBox()
        Me.BtnSet1 = New System.Windows.Forms.Button()
        Me.ComboDI = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnSet2 = New System.Windows.Forms.Button()
        Me.BtnSet5 = New System.Windows.Forms.Button()
        Me.ComboComCh = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboForm = New System.Windows.Forms.ComboBox()
        Me.BtnSet3 = New System.Windows.Forms.Button()
        Me.BtnSet4 = New System.Windows.Forms.Button()
        Me.ComboK = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboQ = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BtnSet9 = New System.Windows.Forms.Button()
        Me.GrpOpe = New System.Windows.Forms.GroupBox()
        Me.BtnOpe9 = New System.Windows.Forms.Button()
        Me.BtnOpe10 = New System.Windows.Forms.Button()
        Me.BtnOpe5 = New System.Windows.Forms.Button()
        Me.BtnOpe6 = New System.Windows.Forms.Button()
        Me.BtnOpe7 = New System.Windows.Forms.Button()
        Me.BtnOpe8 = New System.Windows.Forms.Button()
        Me.BtnOpe1 = New System.Windows.Forms.Button()
        Me.BtnOpe2 = New System.Windows.Forms.Button()
        Me.BtnOpe3 = New System.Windows.Forms.Button()
        Me.BtnOpe4 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GrpVal.SuspendLayout()
        Me.PnlMask.SuspendLayout()
        Me.PnlMst.SuspendLayout()
        Me.PnlRAI.SuspendLayout()
        Me.GrpOpe.SuspendLayout()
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'GrpVal
        '
        Me.GrpVal.Controls.Add(Me.PnlMask)
        Me.GrpVal.Controls.Add(Me.ComboQ)
        Me.GrpVal.Controls.Add(Me.Label16)
        Me.GrpVal.Controls.Add(Me.BtnSet9)
        resources.ApplyResources(Me.GrpVal, "GrpVal")
        Me.GrpVal.Name = "GrpVal"
        Me.GrpVal.TabStop = False
        '
        'PnlMask
        '
        Me.PnlMask.Controls.Add(Me.PnlMst)
        Me.PnlMask.Controls.Add(Me.PnlRAI)
        Me.PnlMask.Controls.Add(Me.ComboPL)
        Me.PnlMask.Controls.Add(Me.Label13)
        Me.PnlMask.Controls.Add(Me.BtnSet8)
        Me.PnlMask.Controls.Add(Me.ComboDO)
        Me.PnlMask.Controls.Add(Me.Label8)
        Me.PnlMask.Controls.Add(Me.BtnSet7)
        Me.PnlMask.Controls.Add(Me.ComboWCh)
        Me.PnlMask.Controls.Add(Me.ComboWNo)
        Me.PnlMask.Controls.Add(Me.Label6)
        Me.PnlMask.Controls.Add(Me.BtnSet6)
        Me.PnlMask.Controls.Add(Me.ComboComNo)
        Me.PnlMask.Controls.Add(Me.Label7)
        Me.PnlMask.Controls.Add(Me.ComboCh)
        Me.PnlMask.Controls.Add(Me.BtnSet1)
        Me.PnlMask.Controls.Add(Me.ComboDI)
        Me.PnlMask.Controls.Add(Me.Label9)
        Me.PnlMask.Controls.Add(Me.BtnSet2)
        Me.PnlMask.Controls.Add(Me.BtnSet5)
        Me.PnlMask.Controls.Add(Me.ComboComCh)
        Me.PnlMask.Controls.Add(Me.Label12)
        Me.PnlMask.Controls.Add(Me.Label10)
        Me.PnlMask.Controls.Add(Me.ComboForm)
        Me.PnlMask.Controls.Add(Me.BtnSet3)
        Me.PnlMask.Controls.Add(Me.BtnSet4)
        Me.PnlMask.Controls.Add(Me.ComboK)
        Me.PnlMask.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.PnlMask, "PnlMask")
        Me.PnlMask.Name = "PnlMask"
        '
        'PnlMst
        '
        Me.PnlMst.Controls.Add(Me.BtnSet11)
        Me.PnlMst.Controls.Add(Me.ComboSlaveID)
        Me.PnlMst.Controls.Add(Me.Label19)
        Me.PnlMst.Controls.Add(Me.ComboSlaveAdr)
        resources.ApplyResources(Me.PnlMst, "PnlMst")
        Me.PnlMst.Name = "PnlMst"
        '
        'BtnSet11
        '
        resources.ApplyResources(Me.BtnSet11, "BtnSet11")
        Me.BtnSet11.Name = "BtnSet11"
        Me.BtnSet11.TabStop = False
        Me.BtnSet11.UseVisualStyleBackColor = True
        '
        'ComboSlaveID
        '
        Me.ComboSlaveID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSlaveID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboSlaveID.FormattingEnabled = True
        resources.ApplyResources(Me.ComboSlaveID, "ComboSlaveID")
        Me.ComboSlaveID.Name = "ComboSlaveID"
        Me.ComboSlaveID.TabStop = False
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'ComboSlaveAdr
        '
        Me.ComboSlaveAdr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSlaveAdr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboSlaveAdr.FormattingEnabled = True
        resources.ApplyResources(Me.ComboSlaveAdr, "ComboSlaveAdr")
        Me.ComboSlaveAdr.Name = "ComboSlaveAdr"
        Me.ComboSlaveAdr.TabStop = False
        '
        'PnlRAI
        '
        Me.PnlRAI.Controls.Add(Me.BtnSet10)
        Me.PnlRAI.Controls.Add(Me.ComboAiID)
        Me.PnlRAI.Controls.Add(Me.Label18)
        Me.PnlRAI.Controls.Add(Me.ComboAiCH)
        resources.ApplyResources(Me.PnlRAI, "PnlRAI")
        Me.PnlRAI.Name = "PnlRAI"
        '
        'BtnSet10
        '
        resources.ApplyResources(Me.BtnSet10, "BtnSet10")
        Me.BtnSet10.Name = "BtnSet10"
        Me.BtnSet10.TabStop = False
        Me.BtnSet10.UseVisualStyleBackColor = True
        '
        'ComboAiID
        '
        Me.ComboAiID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAiID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboAiID.FormattingEnabled = True
        resources.ApplyResources(Me.ComboAiID, "ComboAiID")
        Me.ComboAiID.Name = "ComboAiID"
        Me.ComboAiID.TabStop = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'ComboAiCH
        '
        Me.ComboAiCH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAiCH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboAiCH.FormattingEnabled = True
        resources.ApplyResources(Me.ComboAiCH, "ComboAiCH")
        Me.ComboAiCH.Name = "ComboAiCH"
        Me.ComboAiCH.TabStop = False
        '
        'ComboPL
        '
        Me.ComboPL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboPL.FormattingEnabled = True
        resources.ApplyResources(Me.ComboPL, "ComboPL")
        Me.ComboPL.Name = "ComboPL"
        Me.ComboPL.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'BtnSet8
        '
        resources.ApplyResources(Me.BtnSet8, "BtnSet8")
        Me.BtnSet8.Name = "BtnSet8"
        Me.BtnSet8.TabStop = False
        Me.BtnSet8.UseVisualStyleBackColor = True
        '
        'ComboDO
        '
        Me.ComboDO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDO.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDO, "ComboDO")
        Me.ComboDO.Name = "ComboDO"
        Me.ComboDO.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'BtnSet7
        '
        resources.ApplyResources(Me.BtnSet7, "BtnSet7")
        Me.BtnSet7.Name = "BtnSet7"
        Me.BtnSet7.TabStop = False
        Me.BtnSet7.UseVisualStyleBackColor = True
        '
        'ComboWCh
        '
        Me.ComboWCh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWCh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboWCh.FormattingEnabled = True
        resources.ApplyResources(Me.ComboWCh, "ComboWCh")
        Me.ComboWCh.Name = "ComboWCh"
        Me.ComboWCh.TabStop = False
        '
        'ComboWNo
        '
        Me.ComboWNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboWNo.FormattingEnabled = True
        resources.ApplyResources(Me.ComboWNo, "ComboWNo")
        Me.ComboWNo.Name = "ComboWNo"
        Me.ComboWNo.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'BtnSet6
        '
        resources.ApplyResources(Me.BtnSet6, "BtnSet6")
        Me.BtnSet6.Name = "BtnSet6"
        Me.BtnSet6.TabStop = False
        Me.BtnSet6.UseVisualStyleBackColor = True
        '
        'ComboComNo
        '
        Me.ComboComNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboComNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboComNo.FormattingEnabled = True
        resources.ApplyResources(Me.ComboComNo, "ComboComNo")
        Me.ComboComNo.Name = "ComboComNo"
        Me.ComboComNo.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'ComboCh
        '
        Me.ComboCh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboCh.FormattingEnabled = True
        resources.ApplyResources(Me.ComboCh, "ComboCh")
        Me.ComboCh.Name = "ComboCh"
        Me.ComboCh.TabStop = False
        '
        'BtnSet1
        '
        resources.ApplyResources(Me.BtnSet1, "BtnSet1")
        Me.BtnSet1.Name = "BtnSet1"
        Me.BtnSet1.TabStop = False
        Me.BtnSet1.UseVisualStyleBackColor = True
        '
        'ComboDI
        '
        Me.ComboDI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDI.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDI, "ComboDI")
        Me.ComboDI.Name = "ComboDI"
        Me.ComboDI.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'BtnSet2
        '
        resources.ApplyResources(Me.BtnSet2, "BtnSet2")
        Me.BtnSet2.Name = "BtnSet2"
        Me.BtnSet2.TabStop = False
        Me.BtnSet2.UseVisualStyleBackColor = True
        '
        'BtnSet5
        '
        resources.ApplyResources(Me.BtnSet5, "BtnSet5")
        Me.BtnSet5.Name = "BtnSet5"
        Me.BtnSet5.TabStop = False
        Me.BtnSet5.UseVisualStyleBackColor = True
        '
        'ComboComCh
        '
        Me.ComboComCh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboComCh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboComCh.FormattingEnabled = True
        resources.ApplyResources(Me.ComboComCh, "ComboComCh")
        Me.ComboComCh.Name = "ComboComCh"
        Me.ComboComCh.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'ComboForm
        '
        Me.ComboForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboForm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboForm.FormattingEnabled = True
        resources.ApplyResources(Me.ComboForm, "ComboForm")
        Me.ComboForm.Name = "ComboForm"
        Me.ComboForm.TabStop = False
        '
        'BtnSet3
        '
        resources.ApplyResources(Me.BtnSet3, "BtnSet3")
        Me.BtnSet3.Name = "BtnSet3"
        Me.BtnSet3.TabStop = False
        Me.BtnSet3.UseVisualStyleBackColor = True
        '
        'BtnSet4
        '
        resources.ApplyResources(Me.BtnSet4, "BtnSet4")
        Me.BtnSet4.Name = "BtnSet4"
        Me.BtnSet4.TabStop = False
        Me.BtnSet4.UseVisualStyleBackColor = True
        '
        'ComboK
        '
        Me.ComboK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboK.FormattingEnabled = True
        resources.ApplyResources(Me.ComboK, "ComboK")
        Me.ComboK.Name = "ComboK"
        Me.ComboK.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'ComboQ
        '
        Me.ComboQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboQ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboQ.FormattingEnabled = True
        resources.ApplyResources(Me.ComboQ, "ComboQ")
        Me.ComboQ.Name = "ComboQ"
        Me.ComboQ.TabStop = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'BtnSet9
        '
        resources.ApplyResources(Me.BtnSet9, "BtnSet9")
        Me.BtnSet9.Name = "BtnSet9"
        Me.BtnSet9.TabStop = False
        Me.BtnSet9.UseVisualStyleBackColor = True
        '
        'GrpOpe
        '
        Me.GrpOpe.Controls.Add(Me.BtnOpe9)
        Me.GrpOpe.Controls.Add(Me.BtnOpe10)
        Me.GrpOpe.Controls.Add(Me.BtnOpe5)
        Me.GrpOpe.Controls.Add(Me.BtnOpe6)
        Me.GrpOpe.Controls.Add(Me.BtnOpe7)
        Me.GrpOpe.Controls.Add(Me.BtnOpe8)
        Me.GrpOpe.Controls.Add(Me.BtnOpe1)
        Me.GrpOpe.Controls.Add(Me.BtnOpe2)
        Me.GrpOpe.Controls.Add(Me.BtnOpe3)
        Me.GrpOpe.Controls.Add(Me.BtnOpe4)
        resources.ApplyResources(Me.GrpOpe, "GrpOpe")
        Me.GrpOpe.Name = "GrpOpe"
        Me.GrpOpe.TabStop = False
        '
        'BtnOpe9
        '
        Me.BtnOpe9.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe9, "BtnOpe9")
        Me.BtnOpe9.Name = "BtnOpe9"
        Me.BtnOpe9.TabStop = False
        Me.BtnOpe9.UseVisualStyleBackColor = True
        '
        'BtnOpe10
        '
        Me.BtnOpe10.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe10, "BtnOpe10")
        Me.BtnOpe10.Name = "BtnOpe10"
        Me.BtnOpe10.TabStop = False
        Me.BtnOpe10.UseVisualStyleBackColor = True
        '
        'BtnOpe5
        '
        Me.BtnOpe5.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe5, "BtnOpe5")
        Me.BtnOpe5.Name = "BtnOpe5"
        Me.BtnOpe5.TabStop = False
        Me.BtnOpe5.UseVisualStyleBackColor = True
        '
        'BtnOpe6
        '
        Me.BtnOpe6.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe6, "BtnOpe6")
        Me.BtnOpe6.Name = "BtnOpe6"
        Me.BtnOpe6.TabStop = False
        Me.BtnOpe6.UseVisualStyleBackColor = True
        '
        'BtnOpe7
        '
        Me.BtnOpe7.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe7, "BtnOpe7")
        Me.BtnOpe7.Name = "BtnOpe7"
        Me.BtnOpe7.TabStop = False
        Me.BtnOpe7.UseVisualStyleBackColor = True
        '
        'BtnOpe8
        '
        Me.BtnOpe8.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe8, "BtnOpe8")
        Me.BtnOpe8.Name = "BtnOpe8"
        Me.BtnOpe8.TabStop = False
        Me.BtnOpe8.UseVisualStyleBackColor = True
        '
        'BtnOpe1
        '
        Me.BtnOpe1.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe1, "BtnOpe1")
        Me.BtnOpe1.Name = "BtnOpe1"
        Me.BtnOpe1.TabStop = False
        Me.BtnOpe1.UseVisualStyleBackColor = True
        '
        'BtnOpe2
        '
        Me.BtnOpe2.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe2, "BtnOpe2")
        Me.BtnOpe2.Name = "BtnOpe2"
        Me.BtnOpe2.TabStop = False
        Me.BtnOpe2.UseVisualStyleBackColor = True
        '
        'BtnOpe3
        '
        Me.BtnOpe3.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe3, "BtnOpe3")
        Me.BtnOpe3.Name = "BtnOpe3"
        Me.BtnOpe3.TabStop = False
        Me.BtnOpe3.UseVisualStyleBackColor = True
        '
        'BtnOpe4
        '
        Me.BtnOpe4.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnOpe4, "BtnOpe4")
        Me.BtnOpe4.Name = "BtnOpe4"
        Me.BtnOpe4.TabStop = False
        Me.BtnOpe4.UseVisualStyleBackColor = True
        '
        'DlgQform
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.GrpOpe)
        Me.Controls.Add(Me.GrpVal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgQform"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GrpVal.ResumeLayout(False)
        Me.GrpVal.PerformLayout()
        Me.PnlMask.ResumeLayout(False)
        Me.PnlMask.PerformLayout()
        Me.PnlMst.ResumeLayout(False)
        Me.PnlMst.PerformLayout()
        Me.PnlRAI.ResumeLayout(False)
        Me.PnlRAI.PerformLayout()
        Me.GrpOpe.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GrpVal As System.Windows.Forms.GroupBox
    Friend WithEvents ComboComNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboCh As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSet1 As System.Windows.Forms.Button
    Friend WithEvents ComboDI As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnSet2 As System.Windows.Forms.Button
    Friend WithEvents BtnSet5 As System.Windows.Forms.Button
    Friend WithEvents ComboComCh As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboForm As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSet3 As System.Windows.Forms.Button
    Friend WithEvents BtnSet4 As System.Windows.Forms.Button
    Friend WithEvents ComboK As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GrpOpe As System.Windows.Forms.GroupBox
    Friend WithEvents BtnOpe1 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe2 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe3 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe4 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe5 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe6 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe7 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe8 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe9 As System.Windows.Forms.Button
    Friend WithEvents BtnOpe10 As System.Windows.Forms.Button
    Friend WithEvents ComboQ As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents BtnSet9 As System.Windows.Forms.Button
    Friend WithEvents ComboPL As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BtnSet8 As System.Windows.Forms.Button
    Friend WithEvents ComboDO As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnSet7 As System.Windows.Forms.Button
    Friend WithEvents ComboWCh As System.Windows.Forms.ComboBox
    Friend WithEvents ComboWNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnSet6 As System.Windows.Forms.Button
    Friend WithEvents PnlMask As System.Windows.Forms.Panel
    Friend WithEvents BtnSet10 As System.Windows.Forms.Button
    Friend WithEvents ComboAiID As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboAiCH As System.Windows.Forms.ComboBox
    Friend WithEvents PnlRAI As System.Windows.Forms.Panel
    Friend WithEvents PnlMst As System.Windows.Forms.Panel
    Friend WithEvents BtnSet11 As System.Windows.Forms.Button
    Friend WithEvents ComboSlaveID As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComboSlaveAdr As System.Windows.Forms.ComboBox
End Class
