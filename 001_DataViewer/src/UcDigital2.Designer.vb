<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcDigital2
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblPV = New System.Windows.Forms.Label()
        Me.LblUnit = New System.Windows.Forms.Label()
        Me.LblCh = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblPV, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblUnit, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblCh, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1, 3, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(240, 44)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'LblPV
        '
        Me.LblPV.AutoSize = True
        Me.LblPV.BackColor = System.Drawing.SystemColors.Window
        Me.LblPV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPV.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblPV.Location = New System.Drawing.Point(66, 3)
        Me.LblPV.Name = "LblPV"
        Me.LblPV.Size = New System.Drawing.Size(94, 38)
        Me.LblPV.TabIndex = 2
        Me.LblPV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblUnit
        '
        Me.LblUnit.AutoSize = True
        Me.LblUnit.BackColor = System.Drawing.SystemColors.Window
        Me.LblUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblUnit.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblUnit.Location = New System.Drawing.Point(166, 3)
        Me.LblUnit.Name = "LblUnit"
        Me.LblUnit.Size = New System.Drawing.Size(68, 38)
        Me.LblUnit.TabIndex = 1
        Me.LblUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCh
        '
        Me.LblCh.AutoSize = True
        Me.LblCh.BackColor = System.Drawing.Color.LightCyan
        Me.LblCh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCh.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCh.Location = New System.Drawing.Point(6, 3)
        Me.LblCh.Name = "LblCh"
        Me.LblCh.Size = New System.Drawing.Size(54, 38)
        Me.LblCh.TabIndex = 0
        Me.LblCh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UcDigital2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "UcDigital2"
        Me.Size = New System.Drawing.Size(240, 44)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblUnit As Label
    Friend WithEvents LblCh As Label
    Friend WithEvents LblPV As Label
End Class
