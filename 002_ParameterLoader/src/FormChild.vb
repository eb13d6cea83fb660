' Declares, for a Windows Forms form, the control fields the designer sets up and the private
' state the form's own code keeps between events. That state is a few layout constants, short
' aliases for grid cell alignments, references to grid text editing controls, arrays that group
' same-kind controls so they can be handled by index, and a few saved values. The designer's
' control fields are all WithEvents, so handlers bind to them with Handles clauses. The unbounded
' arrays and the editing-control references start as Nothing and must be assigned before use.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a different control to one of them detaches
    ''' any Handles-bound handler from the old control and attaches it to the new one.
    ''' </summary>
    Friend WithEvents UpdCalibInter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents ComboCalibMode As System.Windows.Forms.ComboBox
    Friend WithEvents LblCalibMode As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents UpdPhDp As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboTempDsp As System.Windows.Forms.ComboBox
    Friend WithEvents LblTempDsp As System.Windows.Forms.Label
    Friend WithEvents UpdCableRev As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblCableRev As System.Windows.Forms.Label
    Friend WithEvents ComboTempInp As System.Windows.Forms.ComboBox
    Friend WithEvents LblTempInp As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents ComboElectrode As System.Windows.Forms.ComboBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents TpMenu12 As System.Windows.Forms.TabPage
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents SplitPhAlarm As System.Windows.Forms.SplitContainer
    Friend WithEvents GBoxPhDI As System.Windows.Forms.GroupBox
    Friend WithEvents ComboPhDi2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents ComboPhDi1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents ComboPhDO As System.Windows.Forms.ComboBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents GBoxRcdScd As System.Windows.Forms.GroupBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer7 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents PnlMbCycle As System.Windows.Forms.Panel
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents ComboMbCyc As System.Windows.Forms.ComboBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Combo485Stb As System.Windows.Forms.ComboBox
    Friend WithEvents GrpModMst As System.Windows.Forms.GroupBox
    Friend WithEvents TabMenu11 As System.Windows.Forms.TabPage
    Friend WithEvents GBoxProDisp As System.Windows.Forms.GroupBox
    Friend WithEvents ComboProDisp As System.Windows.Forms.ComboBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer8 As System.Windows.Forms.SplitContainer
    Friend WithEvents GBoxSpDO As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer9 As System.Windows.Forms.SplitContainer
    Friend WithEvents GBoxMMWInf As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxModMst2 As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxModMst3 As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxModMst4 As System.Windows.Forms.GroupBox

#Region "変数定義"
    Private Const COL_HED_HI As Integer = 35    'コラムヘッダーの高さ
    Private Const ROW_HI As Integer = 21        'コラムの高さ
    Private Const SBAR_HI As Integer = 17        '横スクロールバーの高さ
    Private Const OFFSET_CAL As Integer = 12     'スケール選択度の幅+α
    Private Const OFFSET_RAI As Integer = 48     'ローカルアドレス画面のレコード長さ選択度の幅+α

    ''' <summary>
    ''' These Const aliases let cell styles name an alignment briefly. Each is vertically centred,
    ''' with left, right or centre horizontal placement, and as compile-time constants they cannot
    ''' be reassigned.
    ''' </summary>
    Private Const dgaL As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft
    Private Const dgaR As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleRight
    Private Const dgaC As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleCenter

    ''' <summary>
    ''' These are plain fields rather than WithEvents, so events on an editing control held here
    ''' must be attached with AddHandler. A DataGridView can reuse its editing control, so handlers
    ''' also need RemoveHandler to avoid being added twice.
    ''' </summary>
    Private dgvText As DataGridViewTextBoxEditingControl
    Private dgvText2 As DataGridViewTextBoxEditingControl

    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing until it is assigned or
    ''' ReDim'd. Reading an element before that raises NullReferenceException. Grouping controls
    ''' this way lets loops address them by index instead of by field name.
    ''' </summary>
    Private CBoxWeek() As CheckBox      'チェックボックス（ＰＧ選択）
    Private ComboDi() As ComboBox       '接点入力（Ｍｅｎｕ４）
    Private ComboPhDi() As ComboBox     '接点入力（ｐＨモード）
    Private TextIP() As TextBox         'ＩＰアドレス
    Private TextSnet() As TextBox       'サブネットマスク
    Private TextGw() As TextBox         'ゲートウェイ
    Private TextDns() As TextBox        'DNS
    Private UpdCalSno() As NumericUpDown 'スケール選択
    Private TextSlvA() As TextBox       'スレイブアドレス
    Private TextSlvB() As TextBox       'レジスタタイプ
    Private TextSlvC() As TextBox       'データサイズ
    Private TpRID() As TabPage          '記録設定
    Private TpMenu() As TabPage         'データビルダー選択タブ

    Private ComboEdit() As ComboBox     'データビルダー用コンボボックス
    Private UpdEdit() As NumericUpDown  'データビルダー用更新アップダウン

    ''' <summary>
    ''' As an Integer field it reads 0 until first assigned, so any comparison made before a cell
    ''' value has been saved compares against 0.
    ''' </summary>
    Private bakVal As Integer           '直前のセル値

    ''' <summary>
    ''' This array is also Nothing until it is filled, like the control arrays above.
    ''' </summary>
    Private aryCyc() As String          '計算周期

    ''' <summary>
    ''' This Integer field starts at 0 until a selection is stored in it.
    ''' </summary>
    Private SelRID As Integer           '選択された記録周期
    ''' <summary>
    ''' As a SizeF structure it starts as SizeF.Empty, with width and height 0, rather than Nothing,
    ''' and keeps those values until code assigns it.
    ''' </summary>
    Private staticASFactor As SizeF
#End Region

End Class
