Partial Class FormRecord
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRecord))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.PicIcon = New System.Windows.Forms.PictureBox
        Me.GrpCur = New System.Windows.Forms.GroupBox
        Me.DgvCur = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SBarY = New System.Windows.Forms.VScrollBar
        Me.PnlTime = New System.Windows.Forms.Panel
        Me.PicTime = New System.Windows.Forms.PictureBox
        Me.SBarX = New System.Windows.Forms.HScrollBar
        Me.PnlScale = New System.Windows.Forms.Panel
        Me.PicScale = New System.Windows.Forms.PictureBox
        Me.PicGraph = New System.Windows.Forms.PictureBox
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.SplitInst = New System.Windows.Forms.SplitContainer
        Me.BtnCloseInst = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboPage = New System.Windows.Forms.ComboBox
        Me.LblPage = New System.Windows.Forms.Label
        Me.DgvInst = New System.Windows.Forms.DataGridView
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SplitEvt = New System.Windows.Forms.SplitContainer
        Me.BtnCloseEvt = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabEvt = New System.Windows.Forms.TabControl
        Me.TPageAlm = New System.Windows.Forms.TabPage
        Me.DgvAlm = New System.Windows.Forms.DataGridView
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPageEvt = New System.Windows.Forms.TabPage
        Me.DgvEvt = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPageAll = New System.Windows.Forms.TabPage
        Me.DgvAll = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TPageCmt = New System.Windows.Forms.TabPage
        Me.DgvCmt = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextCmt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsmCmtDel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.PicIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCur.SuspendLayout()
        CType(Me.DgvCur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTime.SuspendLayout()
        CType(Me.PicTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlScale.SuspendLayout()
        CType(Me.PicScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitInst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitInst.Panel1.SuspendLayout()
        Me.SplitInst.Panel2.SuspendLayout()
        Me.SplitInst.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DgvInst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitEvt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitEvt.Panel1.SuspendLayout()
        Me.SplitEvt.Panel2.SuspendLayout()
        Me.SplitEvt.SuspendLayout()
        Me.TabEvt.SuspendLayout()
        Me.TPageAlm.SuspendLayout()
        CType(Me.DgvAlm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPageEvt.SuspendLayout()
        CType(Me.DgvEvt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPageAll.SuspendLayout()
        CType(Me.DgvAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TPageCmt.SuspendLayout()
        CType(Me.DgvCmt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextCmt.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer8
        '
        resources.ApplyResources(Me.SplitContainer8, "SplitContainer8")
        Me.SplitContainer8.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer8.Name = "SplitContainer8"
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SplitContainer4, "SplitContainer4")
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer4.Panel1.Controls.Add(Me.PicIcon)
        Me.SplitContainer4.Panel1.Controls.Add(Me.GrpCur)
        Me.SplitContainer4.Panel1.Controls.Add(Me.SBarY)
        Me.SplitContainer4.Panel1.Controls.Add(Me.PnlTime)
        Me.SplitContainer4.Panel1.Controls.Add(Me.PnlScale)
        Me.SplitContainer4.Panel1.Controls.Add(Me.PicGraph)
        Me.SplitContainer4.Panel2Collapsed = True
        '
        'PicIcon
        '
        resources.ApplyResources(Me.PicIcon, "PicIcon")
        Me.PicIcon.Name = "PicIcon"
        Me.PicIcon.TabStop = False
        '
        'GrpCur
        '
        Me.GrpCur.Controls.Add(Me.DgvCur)
        resources.ApplyResources(Me.GrpCur, "GrpCur")
        Me.GrpCur.Name = "GrpCur"
        Me.GrpCur.TabStop = False
        '
        'DgvCur
        '
        Me.DgvCur.AllowUserToAddRows = False
        Me.DgvCur.AllowUserToDeleteRows = False
        Me.DgvCur.AllowUserToResizeColumns = False
        Me.DgvCur.AllowUserToResizeRows = False
        Me.DgvCur.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DgvCur.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCur.ColumnHeadersVisible = False
        Me.DgvCur.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column7, Me.Column2, Me.Column3, Me.Column8, Me.Column4, Me.Column5, Me.Column9, Me.Column6, Me.Column13, Me.Column18, Me.Column19})
        resources.ApplyResources(Me.DgvCur, "DgvCur")
        Me.DgvCur.MultiSelect = False
        Me.DgvCur.Name = "DgvCur"
        Me.DgvCur.RowHeadersVisible = False
        Me.DgvCur.RowTemplate.Height = 21
        Me.DgvCur.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'Column1
        '
        Me.Column1.FalseValue = "0"
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.IndeterminateValue = "2"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.ThreeState = True
        Me.Column1.TrueValue = "1"
        '
        'Column7
        '
        resources.ApplyResources(Me.Column7, "Column7")
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.DividerWidth = 2
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.FalseValue = "0"
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.IndeterminateValue = "2"
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.ThreeState = True
        Me.Column3.TrueValue = "1"
        '
        'Column8
        '
        resources.ApplyResources(Me.Column8, "Column8")
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        Me.Column4.DividerWidth = 2
        resources.ApplyResources(Me.Column4, "Column4")
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.FalseValue = "0"
        resources.ApplyResources(Me.Column5, "Column5")
        Me.Column5.IndeterminateValue = "2"
        Me.Column5.Name = "Column5"
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.ThreeState = True
        Me.Column5.TrueValue = "1"
        '
        'Column9
        '
        resources.ApplyResources(Me.Column9, "Column9")
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column6
        '
        Me.Column6.DividerWidth = 2
        resources.ApplyResources(Me.Column6, "Column6")
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column13
        '
        Me.Column13.FalseValue = "0"
        resources.ApplyResources(Me.Column13, "Column13")
        Me.Column13.IndeterminateValue = "2"
        Me.Column13.Name = "Column13"
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.ThreeState = True
        Me.Column13.TrueValue = "1"
        '
        'Column18
        '
        resources.ApplyResources(Me.Column18, "Column18")
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column19
        '
        resources.ApplyResources(Me.Column19, "Column19")
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SBarY
        '
        Me.SBarY.LargeChange = 1
        resources.ApplyResources(Me.SBarY, "SBarY")
        Me.SBarY.Maximum = 0
        Me.SBarY.Name = "SBarY"
        '
        'PnlTime
        '
        resources.ApplyResources(Me.PnlTime, "PnlTime")
        Me.PnlTime.Controls.Add(Me.PicTime)
        Me.PnlTime.Controls.Add(Me.SBarX)
        Me.PnlTime.Name = "PnlTime"
        '
        'PicTime
        '
        Me.PicTime.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.PicTime, "PicTime")
        Me.PicTime.Name = "PicTime"
        Me.PicTime.TabStop = False
        '
        'SBarX
        '
        resources.ApplyResources(Me.SBarX, "SBarX")
        Me.SBarX.LargeChange = 1
        Me.SBarX.Maximum = 0
        Me.SBarX.Name = "SBarX"
        '
        'PnlScale
        '
        Me.PnlScale.Controls.Add(Me.PicScale)
        resources.ApplyResources(Me.PnlScale, "PnlScale")
        Me.PnlScale.Name = "PnlScale"
        '
        'PicScale
        '
        Me.PicScale.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.PicScale, "PicScale")
        Me.PicScale.Name = "PicScale"
        Me.PicScale.TabStop = False
        '
        'PicGraph
        '
        Me.PicGraph.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PicGraph, "PicGraph")
        Me.PicGraph.Name = "PicGraph"
        Me.PicGraph.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitInst)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitEvt)
        '
        'SplitInst
        '
        resources.ApplyResources(Me.SplitInst, "SplitInst")
        Me.SplitInst.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitInst.Name = "SplitInst"
        '
        'SplitInst.Panel1
        '
        Me.SplitInst.Panel1.BackColor = System.Drawing.Color.PaleTurquoise
        Me.SplitInst.Panel1.Controls.Add(Me.BtnCloseInst)
        Me.SplitInst.Panel1.Controls.Add(Me.Label1)
        '
        'SplitInst.Panel2
        '
        Me.SplitInst.Panel2.Controls.Add(Me.SplitContainer3)
        '
        'BtnCloseInst
        '
        resources.ApplyResources(Me.BtnCloseInst, "BtnCloseInst")
        Me.BtnCloseInst.FlatAppearance.BorderSize = 0
        Me.BtnCloseInst.Name = "BtnCloseInst"
        Me.BtnCloseInst.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'SplitContainer3
        '
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer3.Panel1.Controls.Add(Me.ComboPage)
        Me.SplitContainer3.Panel1.Controls.Add(Me.LblPage)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.DgvInst)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ComboPage
        '
        resources.ApplyResources(Me.ComboPage, "ComboPage")
        Me.ComboPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPage.FormattingEnabled = True
        Me.ComboPage.Name = "ComboPage"
        '
        'LblPage
        '
        resources.ApplyResources(Me.LblPage, "LblPage")
        Me.LblPage.Name = "LblPage"
        '
        'DgvInst
        '
        Me.DgvInst.AllowUserToAddRows = False
        Me.DgvInst.AllowUserToDeleteRows = False
        Me.DgvInst.AllowUserToResizeColumns = False
        Me.DgvInst.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvInst.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvInst.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DgvInst, "DgvInst")
        Me.DgvInst.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvInst.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column17})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvInst.DefaultCellStyle = DataGridViewCellStyle3
        Me.DgvInst.Name = "DgvInst"
        Me.DgvInst.RowHeadersVisible = False
        Me.DgvInst.RowTemplate.Height = 21
        Me.DgvInst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Column17
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column17.Frozen = True
        resources.ApplyResources(Me.Column17, "Column17")
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SplitEvt
        '
        resources.ApplyResources(Me.SplitEvt, "SplitEvt")
        Me.SplitEvt.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitEvt.Name = "SplitEvt"
        '
        'SplitEvt.Panel1
        '
        Me.SplitEvt.Panel1.BackColor = System.Drawing.Color.PaleTurquoise
        Me.SplitEvt.Panel1.Controls.Add(Me.BtnCloseEvt)
        Me.SplitEvt.Panel1.Controls.Add(Me.Label2)
        '
        'SplitEvt.Panel2
        '
        Me.SplitEvt.Panel2.Controls.Add(Me.TabEvt)
        '
        'BtnCloseEvt
        '
        resources.ApplyResources(Me.BtnCloseEvt, "BtnCloseEvt")
        Me.BtnCloseEvt.FlatAppearance.BorderSize = 0
        Me.BtnCloseEvt.Name = "BtnCloseEvt"
        Me.BtnCloseEvt.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TabEvt
        '
        Me.TabEvt.Controls.Add(Me.TPageAlm)
        Me.TabEvt.Controls.Add(Me.TPageEvt)
        Me.TabEvt.Controls.Add(Me.TPageAll)
        Me.TabEvt.Controls.Add(Me.TPageCmt)
        resources.ApplyResources(Me.TabEvt, "TabEvt")
        Me.TabEvt.Name = "TabEvt"
        Me.TabEvt.SelectedIndex = 0
        '
        'TPageAlm
        '
        Me.TPageAlm.BackColor = System.Drawing.Color.Transparent
        Me.TPageAlm.Controls.Add(Me.DgvAlm)
        resources.ApplyResources(Me.TPageAlm, "TPageAlm")
        Me.TPageAlm.Name = "TPageAlm"
        Me.TPageAlm.UseVisualStyleBackColor = True
        '
        'DgvAlm
        '
        Me.DgvAlm.AllowUserToAddRows = False
        Me.DgvAlm.AllowUserToDeleteRows = False
        Me.DgvAlm.AllowUserToResizeColumns = False
        Me.DgvAlm.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvAlm.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvAlm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvAlm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10, Me.Column11, Me.Column12, Me.Column14})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvAlm.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DgvAlm, "DgvAlm")
        Me.DgvAlm.Name = "DgvAlm"
        Me.DgvAlm.RowHeadersVisible = False
        Me.DgvAlm.RowTemplate.Height = 21
        Me.DgvAlm.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Column10
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column10.Frozen = True
        resources.ApplyResources(Me.Column10, "Column10")
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column11
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Column11, "Column11")
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column12
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Column12, "Column12")
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column14
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Column14, "Column14")
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TPageEvt
        '
        Me.TPageEvt.Controls.Add(Me.DgvEvt)
        resources.ApplyResources(Me.TPageEvt, "TPageEvt")
        Me.TPageEvt.Name = "TPageEvt"
        Me.TPageEvt.UseVisualStyleBackColor = True
        '
        'DgvEvt
        '
        Me.DgvEvt.AllowUserToAddRows = False
        Me.DgvEvt.AllowUserToDeleteRows = False
        Me.DgvEvt.AllowUserToResizeColumns = False
        Me.DgvEvt.AllowUserToResizeRows = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvEvt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DgvEvt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvEvt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column23, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvEvt.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DgvEvt, "DgvEvt")
        Me.DgvEvt.Name = "DgvEvt"
        Me.DgvEvt.RowHeadersVisible = False
        Me.DgvEvt.RowTemplate.Height = 21
        Me.DgvEvt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column23
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column23.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Column23, "Column23")
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TPageAll
        '
        Me.TPageAll.Controls.Add(Me.DgvAll)
        resources.ApplyResources(Me.TPageAll, "TPageAll")
        Me.TPageAll.Name = "TPageAll"
        Me.TPageAll.UseVisualStyleBackColor = True
        '
        'DgvAll
        '
        Me.DgvAll.AllowUserToAddRows = False
        Me.DgvAll.AllowUserToDeleteRows = False
        Me.DgvAll.AllowUserToResizeColumns = False
        Me.DgvAll.AllowUserToResizeRows = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvAll.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DgvAll.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvAll.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.Column20, Me.Column22})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvAll.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.DgvAll, "DgvAll")
        Me.DgvAll.Name = "DgvAll"
        Me.DgvAll.RowHeadersVisible = False
        Me.DgvAll.RowTemplate.Height = 21
        Me.DgvAll.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn9.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column20
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column20.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Column20, "Column20")
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column22
        '
        resources.ApplyResources(Me.Column22, "Column22")
        Me.Column22.Name = "Column22"
        '
        'TPageCmt
        '
        Me.TPageCmt.Controls.Add(Me.DgvCmt)
        resources.ApplyResources(Me.TPageCmt, "TPageCmt")
        Me.TPageCmt.Name = "TPageCmt"
        Me.TPageCmt.UseVisualStyleBackColor = True
        '
        'DgvCmt
        '
        Me.DgvCmt.AllowUserToAddRows = False
        Me.DgvCmt.AllowUserToDeleteRows = False
        Me.DgvCmt.AllowUserToResizeColumns = False
        Me.DgvCmt.AllowUserToResizeRows = False
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCmt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DgvCmt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCmt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.Column16, Me.DataGridViewTextBoxColumn4, Me.Column21})
        Me.DgvCmt.ContextMenuStrip = Me.ContextCmt
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvCmt.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.DgvCmt, "DgvCmt")
        Me.DgvCmt.Name = "DgvCmt"
        Me.DgvCmt.RowHeadersVisible = False
        Me.DgvCmt.RowTemplate.Height = 21
        Me.DgvCmt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column16
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.Column16, "Column16")
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 52
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column21
        '
        resources.ApplyResources(Me.Column21, "Column21")
        Me.Column21.Name = "Column21"
        Me.Column21.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ContextCmt
        '
        Me.ContextCmt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmCmtDel})
        Me.ContextCmt.Name = "ContextCmt"
        Me.ContextCmt.ShowImageMargin = False
        Me.ContextCmt.ShowItemToolTips = False
        resources.ApplyResources(Me.ContextCmt, "ContextCmt")
        '
        'TsmCmtDel
        '
        Me.TsmCmtDel.Name = "TsmCmtDel"
        resources.ApplyResources(Me.TsmCmtDel, "TsmCmtDel")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 100
        '
        'FormRecord
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.SplitContainer8)
        Me.Name = "FormRecord"
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.PicIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCur.ResumeLayout(False)
        CType(Me.DgvCur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTime.ResumeLayout(False)
        CType(Me.PicTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlScale.ResumeLayout(False)
        CType(Me.PicScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitInst.Panel1.ResumeLayout(False)
        Me.SplitInst.Panel1.PerformLayout()
        Me.SplitInst.Panel2.ResumeLayout(False)
        CType(Me.SplitInst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitInst.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DgvInst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitEvt.Panel1.ResumeLayout(False)
        Me.SplitEvt.Panel1.PerformLayout()
        Me.SplitEvt.Panel2.ResumeLayout(False)
        CType(Me.SplitEvt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitEvt.ResumeLayout(False)
        Me.TabEvt.ResumeLayout(False)
        Me.TPageAlm.ResumeLayout(False)
        CType(Me.DgvAlm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPageEvt.ResumeLayout(False)
        CType(Me.DgvEvt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPageAll.ResumeLayout(False)
        CType(Me.DgvAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TPageCmt.ResumeLayout(False)
        CType(Me.DgvCmt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextCmt.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
