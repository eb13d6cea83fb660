<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgFunc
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgFunc))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GrpVal = New System.Windows.Forms.GroupBox()
        Me.PnlTmr = New System.Windows.Forms.Panel()
        Me.ComboTmr = New System.Windows.Forms.ComboBox()
        Me.BtnSet6 = New System.Windows.Forms.Button()
        Me.LblTmr = New System.Windows.Forms.Label()
        Me.Pnl1 = New System.Windows.Forms.Panel()
        Me.PnlMst = New System.Windows.Forms.Panel()
        Me.BtnSet12 = New System.Windows.Forms.Button()
        Me.ComboSlaveID = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboSlaveAdr = New System.Windows.Forms.ComboBox()
        Me.PnlRAI = New System.Windows.Forms.Panel()
        Me.BtnSet11 = New System.Windows.Forms.Button()
        Me.ComboAiID = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboAiCH = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboQ = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BtnSet10 = New System.Windows.Forms.Button()
        Me.ComboPL = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnSet9 = New System.Windows.Forms.Button()
        Me.ComboDO = New System.Windows.Forms.ComboBox()
        Me.BtnSet8 = New System.Windows.Forms.Button()
        Me.ComboWCh = New System.Windows.Forms.ComboBox()
        Me.ComboWNo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnSet7 = New System.Windows.Forms.Button()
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
        Me.TextArg1 = New System.Windows.Forms.TextBox()
        Me.LblA = New System.Windows.Forms.Label()
        Me.LblB = New System.Windows.Forms.Label()
        Me.TextArg2 = New System.Windows.Forms.TextBox()
        Me.LblC = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PnlArg = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GrpVal.SuspendLayout()
        Me.PnlTmr.SuspendLayout()
        Me.Pnl1.SuspendLayout()
        Me.PnlMst.SuspendLayout()
        Me.PnlRAI.SuspendLayout()
        Me.PnlArg.SuspendLayout()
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
        'GrpVal
        '
        Me.GrpVal.Controls.Add(Me.PnlTmr)
        Me.GrpVal.Controls.Add(Me.Pnl1)
        resources.ApplyResources(Me.GrpVal, "GrpVal")
        Me.GrpVal.Name = "GrpVal"
        Me.GrpVal.TabStop = False
        '
        'PnlTmr
        '
        Me.PnlTmr.Controls.Add(Me.ComboTmr)
        Me.PnlTmr.Controls.Add(Me.BtnSet6)
        Me.PnlTmr.Controls.Add(Me.LblTmr)
        resources.ApplyResources(Me.PnlTmr, "PnlTmr")
        Me.PnlTmr.Name = "PnlTmr"
        '
        'ComboTmr
        '
        Me.ComboTmr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTmr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboTmr.FormattingEnabled = True
        resources.ApplyResources(Me.ComboTmr, "ComboTmr")
        Me.ComboTmr.Name = "ComboTmr"
        Me.ComboTmr.TabStop = False
        '
        'BtnSet6
        '
        resources.ApplyResources(Me.BtnSet6, "BtnSet6")
        Me.BtnSet6.Name = "BtnSet6"
        Me.BtnSet6.TabStop = False
        Me.BtnSet6.UseVisualStyleBackColor = True
        '
        'LblTmr
        '
        resources.ApplyResources(Me.LblTmr, "LblTmr")
        Me.LblTmr.Name = "LblTmr"
        '
        'Pnl1
        '
        Me.Pnl1.Controls.Add(Me.PnlMst)
        Me.Pnl1.Controls.Add(Me.PnlRAI)
        Me.Pnl1.Controls.Add(Me.Label8)
        Me.Pnl1.Controls.Add(Me.ComboQ)
        Me.Pnl1.Controls.Add(Me.Label16)
        Me.Pnl1.Controls.Add(Me.BtnSet10)
        Me.Pnl1.Controls.Add(Me.ComboPL)
        Me.Pnl1.Controls.Add(Me.Label13)
        Me.Pnl1.Controls.Add(Me.BtnSet9)
        Me.Pnl1.Controls.Add(Me.ComboDO)
        Me.Pnl1.Controls.Add(Me.BtnSet8)
        Me.Pnl1.Controls.Add(Me.ComboWCh)
        Me.Pnl1.Controls.Add(Me.ComboWNo)
        Me.Pnl1.Controls.Add(Me.Label6)
        Me.Pnl1.Controls.Add(Me.BtnSet7)
        Me.Pnl1.Controls.Add(Me.ComboComNo)
        Me.Pnl1.Controls.Add(Me.Label7)
        Me.Pnl1.Controls.Add(Me.ComboCh)
        Me.Pnl1.Controls.Add(Me.BtnSet1)
        Me.Pnl1.Controls.Add(Me.ComboDI)
        Me.Pnl1.Controls.Add(Me.Label9)
        Me.Pnl1.Controls.Add(Me.BtnSet2)
        Me.Pnl1.Controls.Add(Me.BtnSet5)
        Me.Pnl1.Controls.Add(Me.ComboComCh)
        Me.Pnl1.Controls.Add(Me.Label12)
        Me.Pnl1.Controls.Add(Me.Label10)
        Me.Pnl1.Controls.Add(Me.ComboForm)
        Me.Pnl1.Controls.Add(Me.BtnSet3)
        Me.Pnl1.Controls.Add(Me.BtnSet4)
        Me.Pnl1.Controls.Add(Me.ComboK)
        Me.Pnl1.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.Pnl1, "Pnl1")
        Me.Pnl1.Name = "Pnl1"
        '
        'PnlMst
        '
        Me.PnlMst.Controls.Add(Me.BtnSet12)
        Me.PnlMst.Controls.Add(Me.ComboSlaveID)
        Me.PnlMst.Controls.Add(Me.Label2)
        Me.PnlMst.Controls.Add(Me.ComboSlaveAdr)
        resources.ApplyResources(Me.PnlMst, "PnlMst")
        Me.PnlMst.Name = "PnlMst"
        '
        'BtnSet12
        '
        resources.ApplyResources(Me.BtnSet12, "BtnSet12")
        Me.BtnSet12.Name = "BtnSet12"
        Me.BtnSet12.TabStop = False
        Me.BtnSet12.UseVisualStyleBackColor = True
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        Me.PnlRAI.Controls.Add(Me.BtnSet11)
        Me.PnlRAI.Controls.Add(Me.ComboAiID)
        Me.PnlRAI.Controls.Add(Me.Label18)
        Me.PnlRAI.Controls.Add(Me.ComboAiCH)
        resources.ApplyResources(Me.PnlRAI, "PnlRAI")
        Me.PnlRAI.Name = "PnlRAI"
        '
        'BtnSet11
        '
        resources.ApplyResources(Me.BtnSet11, "BtnSet11")
        Me.BtnSet11.Name = "BtnSet11"
        Me.BtnSet11.TabStop = False
        Me.BtnSet11.UseVisualStyleBackColor = True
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
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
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
        'BtnSet10
        '
        resources.ApplyResources(Me.BtnSet10, "BtnSet10")
        Me.BtnSet10.Name = "BtnSet10"
        Me.BtnSet10.TabStop = False
        Me.BtnSet10.UseVisualStyleBackColor = True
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
        'BtnSet9
        '
        resources.ApplyResources(Me.BtnSet9, "BtnSet9")
        Me.BtnSet9.Name = "BtnSet9"
        Me.BtnSet9.TabStop = False
        Me.BtnSet9.UseVisualStyleBackColor = True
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
        'BtnSet8
        '
        resources.ApplyResources(Me.BtnSet8, "BtnSet8")
        Me.BtnSet8.Name = "BtnSet8"
        Me.BtnSet8.TabStop = False
        Me.BtnSet8.UseVisualStyleBackColor = True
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
        'BtnSet7
        '
        resources.ApplyResources(Me.BtnSet7, "BtnSet7")
        Me.BtnSet7.Name = "BtnSet7"
        Me.BtnSet7.TabStop = False
        Me.BtnSet7.UseVisualStyleBackColor = True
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
        'TextArg1
        '
        Me.TextArg1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextArg1, "TextArg1")
        Me.TextArg1.Name = "TextArg1"
        Me.TextArg1.ReadOnly = True
        '
        'LblA
        '
        resources.ApplyResources(Me.LblA, "LblA")
        Me.LblA.Name = "LblA"
        '
        'LblB
        '
        resources.ApplyResources(Me.LblB, "LblB")
        Me.LblB.Name = "LblB"
        '
        'TextArg2
        '
        Me.TextArg2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextArg2, "TextArg2")
        Me.TextArg2.Name = "TextArg2"
        Me.TextArg2.ReadOnly = True
        '
        'LblC
        '
        resources.ApplyResources(Me.LblC, "LblC")
        Me.LblC.Name = "LblC"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 0
        Me.ToolTip1.ReshowDelay = 100
        '
        'PnlArg
        '
        Me.PnlArg.Controls.Add(Me.Label1)
        Me.PnlArg.Controls.Add(Me.LblC)
        Me.PnlArg.Controls.Add(Me.TextArg2)
        Me.PnlArg.Controls.Add(Me.LblB)
        Me.PnlArg.Controls.Add(Me.TextArg1)
        resources.ApplyResources(Me.PnlArg, "PnlArg")
        Me.PnlArg.Name = "PnlArg"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'DlgFunc
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.PnlArg)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblA)
        Me.Controls.Add(Me.GrpVal)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgFunc"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GrpVal.ResumeLayout(False)
        Me.PnlTmr.ResumeLayout(False)
        Me.PnlTmr.PerformLayout()
        Me.Pnl1.ResumeLayout(False)
        Me.Pnl1.PerformLayout()
        Me.PnlMst.ResumeLayout(False)
        Me.PnlMst.PerformLayout()
        Me.PnlRAI.ResumeLayout(False)
        Me.PnlRAI.PerformLayout()
        Me.PnlArg.ResumeLayout(False)
        Me.PnlArg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GrpVal As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboCh As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSet1 As System.Windows.Forms.Button
    Friend WithEvents ComboTmr As System.Windows.Forms.ComboBox
    Friend WithEvents LblTmr As System.Windows.Forms.Label
    Friend WithEvents BtnSet6 As System.Windows.Forms.Button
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
    Friend WithEvents TextArg1 As System.Windows.Forms.TextBox
    Friend WithEvents LblA As System.Windows.Forms.Label
    Friend WithEvents LblB As System.Windows.Forms.Label
    Friend WithEvents TextArg2 As System.Windows.Forms.TextBox
    Friend WithEvents LblC As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboComNo As System.Windows.Forms.ComboBox
    Friend WithEvents Pnl1 As System.Windows.Forms.Panel
    Friend WithEvents PnlTmr As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ComboQ As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents BtnSet10 As System.Windows.Forms.Button
    Friend WithEvents ComboPL As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BtnSet9 As System.Windows.Forms.Button
    Friend WithEvents ComboDO As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSet8 As System.Windows.Forms.Button
    Friend WithEvents ComboWCh As System.Windows.Forms.ComboBox
    Friend WithEvents ComboWNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnSet7 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PnlArg As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSet11 As System.Windows.Forms.Button
    Friend WithEvents ComboAiID As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboAiCH As System.Windows.Forms.ComboBox
    Friend WithEvents PnlRAI As System.Windows.Forms.Panel
    Friend WithEvents PnlMst As System.Windows.Forms.Panel
    Friend WithEvents BtnSet12 As System.Windows.Forms.Button
    Friend WithEvents ComboSlaveID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboSlaveAdr As System.Windows.Forms.ComboBox
End Class
