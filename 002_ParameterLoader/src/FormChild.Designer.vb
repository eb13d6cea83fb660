Partial Class FormChild
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormChild))
        Me.SplitConst = New System.Windows.Forms.SplitContainer
        Me.SplitCal = New System.Windows.Forms.SplitContainer
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer
        Me.GrpConst = New System.Windows.Forms.GroupBox
        Me.GrpQfrm = New System.Windows.Forms.GroupBox
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.GBoxUnit = New System.Windows.Forms.GroupBox
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.GboxMsg = New System.Windows.Forms.GroupBox
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer
        Me.GBoxDI = New System.Windows.Forms.GroupBox
        Me.ComboDi9 = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.ComboDi8 = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.ComboDi7 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.ComboDi6 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.ComboDi5 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboDi4 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ComboDi3 = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.ComboDi2 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ComboDi1 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.ComboProgAlm = New System.Windows.Forms.ComboBox
        Me.ComboProgNo = New System.Windows.Forms.ComboBox
        Me.LblProgAlm = New System.Windows.Forms.Label
        Me.LblProgNo = New System.Windows.Forms.Label
        Me.ComboProgCond = New System.Windows.Forms.ComboBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.ComboProgDisp = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.GBoxPhDI = New System.Windows.Forms.GroupBox
        Me.ComboPhDi2 = New System.Windows.Forms.ComboBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.ComboPhDi1 = New System.Windows.Forms.ComboBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.ComboPhDO = New System.Windows.Forms.ComboBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.GBoxSpDO = New System.Windows.Forms.GroupBox
        Me.SplitFtp = New System.Windows.Forms.SplitContainer
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.TextDns4 = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.TextDns3 = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.TextDns2 = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.TextDns1 = New System.Windows.Forms.TextBox
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextGw4 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.TextGw3 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.TextIP1 = New System.Windows.Forms.TextBox
        Me.TextGw2 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.TextIP2 = New System.Windows.Forms.TextBox
        Me.TextGw1 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.TextIP3 = New System.Windows.Forms.TextBox
        Me.TextSnet4 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextIP4 = New System.Windows.Forms.TextBox
        Me.TextSnet3 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.TextSnet1 = New System.Windows.Forms.TextBox
        Me.TextSnet2 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.UpdKaCyc = New System.Windows.Forms.NumericUpDown
        Me.ComboKa = New System.Windows.Forms.ComboBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.ComboSntpdFunc = New System.Windows.Forms.ComboBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.ComboSntpUTC = New System.Windows.Forms.ComboBox
        Me.UpdSntpCyc = New System.Windows.Forms.NumericUpDown
        Me.Label72 = New System.Windows.Forms.Label
        Me.ComboSntpFunc = New System.Windows.Forms.ComboBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.ComboSntpBoot = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.TextSntpAdrs = New System.Windows.Forms.TextBox
        Me.GrpFtp = New System.Windows.Forms.GroupBox
        Me.SplitPh = New System.Windows.Forms.SplitContainer
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.TextDispName = New System.Windows.Forms.TextBox
        Me.ComboDigital = New System.Windows.Forms.ComboBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.ComboHorizon = New System.Windows.Forms.ComboBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.ComboVertica = New System.Windows.Forms.ComboBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.ComboHoldCrrOut = New System.Windows.Forms.ComboBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.ComboHoldError = New System.Windows.Forms.ComboBox
        Me.Label109 = New System.Windows.Forms.Label
        Me.ComboHoldAlarm = New System.Windows.Forms.ComboBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.ComboHoldRecord = New System.Windows.Forms.ComboBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.UpdOutputHi = New System.Windows.Forms.NumericUpDown
        Me.UpdOutputLo = New System.Windows.Forms.NumericUpDown
        Me.Label88 = New System.Windows.Forms.Label
        Me.UpdCalibInter = New System.Windows.Forms.NumericUpDown
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.ComboCalibMode = New System.Windows.Forms.ComboBox
        Me.LblCalibMode = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.UpdPhDp = New System.Windows.Forms.NumericUpDown
        Me.ComboTempDsp = New System.Windows.Forms.ComboBox
        Me.LblTempDsp = New System.Windows.Forms.Label
        Me.UpdCableRev = New System.Windows.Forms.NumericUpDown
        Me.LblCableRev = New System.Windows.Forms.Label
        Me.ComboTempInp = New System.Windows.Forms.ComboBox
        Me.LblTempInp = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.ComboElectrode = New System.Windows.Forms.ComboBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.SplitPhAlarm = New System.Windows.Forms.SplitContainer
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label101 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Label1 = New System.Windows.Forms.Label
        Me.PnlCh = New System.Windows.Forms.Panel
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Label49 = New System.Windows.Forms.Label
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer
        Me.Label83 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabRID = New System.Windows.Forms.TabControl
        Me.TpRID1 = New System.Windows.Forms.TabPage
        Me.TpRID2 = New System.Windows.Forms.TabPage
        Me.TpRID3 = New System.Windows.Forms.TabPage
        Me.TpRID4 = New System.Windows.Forms.TabPage
        Me.TpRID5 = New System.Windows.Forms.TabPage
        Me.TpRID6 = New System.Windows.Forms.TabPage
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer
        Me.GBoxMMWInf = New System.Windows.Forms.GroupBox
        Me.GBoxModMst3 = New System.Windows.Forms.GroupBox
        Me.GBoxModMst4 = New System.Windows.Forms.GroupBox
        Me.GBoxModMst2 = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.Combo485Stb = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Combo485Parity = New System.Windows.Forms.ComboBox
        Me.PnlMbRTU = New System.Windows.Forms.Panel
        Me.PnlMbCycle = New System.Windows.Forms.Panel
        Me.Label107 = New System.Windows.Forms.Label
        Me.ComboMbCyc = New System.Windows.Forms.ComboBox
        Me.PnlMbMaster = New System.Windows.Forms.Panel
        Me.Label69 = New System.Windows.Forms.Label
        Me.ComboMbConct = New System.Windows.Forms.ComboBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.ComboMbTout = New System.Windows.Forms.ComboBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.ComboMbMS = New System.Windows.Forms.ComboBox
        Me.UpdMbTout = New System.Windows.Forms.NumericUpDown
        Me.Label27 = New System.Windows.Forms.Label
        Me.Combo485Spd = New System.Windows.Forms.ComboBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.UpdMbSt = New System.Windows.Forms.NumericUpDown
        Me.LblMbSt = New System.Windows.Forms.Label
        Me.ComboMbMode = New System.Windows.Forms.ComboBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.TabSelect = New System.Windows.Forms.TabControl
        Me.TpMenu1 = New System.Windows.Forms.TabPage
        Me.TpMenu2 = New System.Windows.Forms.TabPage
        Me.TpMenu3 = New System.Windows.Forms.TabPage
        Me.TpMenu4 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.UpdCalT2 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.UpdCalT1 = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.UpdCalStart = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.UpdCalZval = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.UpdCalStd = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.UpdCalSno3 = New System.Windows.Forms.NumericUpDown
        Me.UpdCalSno2 = New System.Windows.Forms.NumericUpDown
        Me.Label75 = New System.Windows.Forms.Label
        Me.UpdCalSno1 = New System.Windows.Forms.NumericUpDown
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.TextSlvC4 = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.TextSlvC3 = New System.Windows.Forms.TextBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.TextSlvA1 = New System.Windows.Forms.TextBox
        Me.TextSlvC2 = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.TextSlvA2 = New System.Windows.Forms.TextBox
        Me.TextSlvC1 = New System.Windows.Forms.TextBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.TextSlvA3 = New System.Windows.Forms.TextBox
        Me.TextSlvB4 = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.TextSlvA4 = New System.Windows.Forms.TextBox
        Me.TextSlvB3 = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.TextSlvB1 = New System.Windows.Forms.TextBox
        Me.TextSlvB2 = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.TextBox24 = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.TpMenu5 = New System.Windows.Forms.TabPage
        Me.PnlDisp = New System.Windows.Forms.Panel
        Me.GrpAuto = New System.Windows.Forms.GroupBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.ComboAutoCyc = New System.Windows.Forms.ComboBox
        Me.ComboAutoChg = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.GrpAct = New System.Windows.Forms.GroupBox
        Me.BtnGrpExe = New System.Windows.Forms.Button
        Me.ComboGrpAct = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboGrpNo = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.TpMenu11 = New System.Windows.Forms.TabPage
        Me.PnlPh = New System.Windows.Forms.Panel
        Me.Label84 = New System.Windows.Forms.Label
        Me.TpMenu12 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label100 = New System.Windows.Forms.Label
        Me.TpMenu6 = New System.Windows.Forms.TabPage
        Me.GBoxRcdSub = New System.Windows.Forms.GroupBox
        Me.UpdRcdSubDI = New System.Windows.Forms.NumericUpDown
        Me.Label58 = New System.Windows.Forms.Label
        Me.LblSubDI = New System.Windows.Forms.Label
        Me.ComboRcdSubTmg = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.ComboRcdSubPre = New System.Windows.Forms.ComboBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.ComboRcdSubCyc = New System.Windows.Forms.ComboBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.GBoxRcdScd = New System.Windows.Forms.GroupBox
        Me.DatePickEd = New System.Windows.Forms.DateTimePicker
        Me.DatePickSt = New System.Windows.Forms.DateTimePicker
        Me.Label57 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.CboxEveryday = New System.Windows.Forms.CheckBox
        Me.CBoxWeek7 = New System.Windows.Forms.CheckBox
        Me.CBoxWeek6 = New System.Windows.Forms.CheckBox
        Me.CBoxWeek5 = New System.Windows.Forms.CheckBox
        Me.CBoxWeek4 = New System.Windows.Forms.CheckBox
        Me.CBoxWeek1 = New System.Windows.Forms.CheckBox
        Me.CBoxWeek3 = New System.Windows.Forms.CheckBox
        Me.CBoxWeek2 = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboRcdScdFlg = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.ComboRcdMainCyc = New System.Windows.Forms.ComboBox
        Me.ComboRcdMainOW = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboRcdMainFile = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TpMenu7 = New System.Windows.Forms.TabPage
        Me.Label31 = New System.Windows.Forms.Label
        Me.TpMenu8 = New System.Windows.Forms.TabPage
        Me.Label44 = New System.Windows.Forms.Label
        Me.TpMenu9 = New System.Windows.Forms.TabPage
        Me.GrpAiSys = New System.Windows.Forms.GroupBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.GrpModMst = New System.Windows.Forms.GroupBox
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.Label118 = New System.Windows.Forms.Label
        Me.TpMenu10 = New System.Windows.Forms.TabPage
        Me.GBoxJump = New System.Windows.Forms.GroupBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.ComboTimeFmt = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboSecurity = New System.Windows.Forms.ComboBox
        Me.ComboLang = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.ComboActMode = New System.Windows.Forms.ComboBox
        Me.ComboFileFmt = New System.Windows.Forms.ComboBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.ComboFKey = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.ComboLCD = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.UpdLcdOff = New System.Windows.Forms.NumericUpDown
        Me.UpdLcdActive = New System.Windows.Forms.NumericUpDown
        Me.Label81 = New System.Windows.Forms.Label
        Me.UpdLcdSleep = New System.Windows.Forms.NumericUpDown
        Me.Label82 = New System.Windows.Forms.Label
        Me.TabMenu11 = New System.Windows.Forms.TabPage
        Me.ComboProDisp = New System.Windows.Forms.ComboBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.GBoxProDisp = New System.Windows.Forms.GroupBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label116 = New System.Windows.Forms.Label
        Me.CMenuDgv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMenuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.CMenuPaste = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.SplitConst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitConst.Panel1.SuspendLayout()
        Me.SplitConst.Panel2.SuspendLayout()
        Me.SplitConst.SuspendLayout()
        CType(Me.SplitCal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitCal.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        Me.GBoxDI.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GBoxPhDI.SuspendLayout()
        CType(Me.SplitFtp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitFtp.Panel1.SuspendLayout()
        Me.SplitFtp.Panel2.SuspendLayout()
        Me.SplitFtp.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.UpdKaCyc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.UpdSntpCyc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPh.Panel1.SuspendLayout()
        Me.SplitPh.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.UpdOutputHi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdOutputLo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdCalibInter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.UpdPhDp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdCableRev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPhAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPhAlarm.Panel1.SuspendLayout()
        Me.SplitPhAlarm.Panel2.SuspendLayout()
        Me.SplitPhAlarm.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabRID.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.PnlMbRTU.SuspendLayout()
        Me.PnlMbCycle.SuspendLayout()
        Me.PnlMbMaster.SuspendLayout()
        CType(Me.UpdMbTout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdMbSt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSelect.SuspendLayout()
        Me.TpMenu1.SuspendLayout()
        Me.TpMenu2.SuspendLayout()
        Me.TpMenu3.SuspendLayout()
        Me.TpMenu4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.UpdCalT2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdCalT1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.UpdCalStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdCalZval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdCalStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.UpdCalSno3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdCalSno2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdCalSno1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TpMenu5.SuspendLayout()
        Me.PnlDisp.SuspendLayout()
        Me.GrpAuto.SuspendLayout()
        Me.GrpAct.SuspendLayout()
        Me.TpMenu11.SuspendLayout()
        Me.PnlPh.SuspendLayout()
        Me.TpMenu12.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TpMenu6.SuspendLayout()
        Me.GBoxRcdSub.SuspendLayout()
        CType(Me.UpdRcdSubDI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBoxRcdScd.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TpMenu7.SuspendLayout()
        Me.TpMenu8.SuspendLayout()
        Me.TpMenu9.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TpMenu10.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        CType(Me.UpdLcdOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdLcdActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpdLcdSleep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMenu11.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.CMenuDgv.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitConst
        '
        Me.SplitConst.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitConst, "SplitConst")
        Me.SplitConst.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitConst.Name = "SplitConst"
        '
        'SplitConst.Panel1
        '
        Me.SplitConst.Panel1.Controls.Add(Me.SplitCal)
        '
        'SplitConst.Panel2
        '
        Me.SplitConst.Panel2.Controls.Add(Me.SplitContainer5)
        resources.ApplyResources(Me.SplitConst.Panel2, "SplitConst.Panel2")
        '
        'SplitCal
        '
        Me.SplitCal.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitCal, "SplitCal")
        Me.SplitCal.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitCal.Name = "SplitCal"
        '
        'SplitCal.Panel1
        '
        resources.ApplyResources(Me.SplitCal.Panel1, "SplitCal.Panel1")
        '
        'SplitCal.Panel2
        '
        resources.ApplyResources(Me.SplitCal.Panel2, "SplitCal.Panel2")
        '
        'SplitContainer5
        '
        resources.ApplyResources(Me.SplitContainer5, "SplitContainer5")
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.GrpConst)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.GrpQfrm)
        '
        'GrpConst
        '
        resources.ApplyResources(Me.GrpConst, "GrpConst")
        Me.GrpConst.Name = "GrpConst"
        Me.GrpConst.TabStop = False
        '
        'GrpQfrm
        '
        resources.ApplyResources(Me.GrpQfrm, "GrpQfrm")
        Me.GrpQfrm.Name = "GrpQfrm"
        Me.GrpQfrm.TabStop = False
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer3.Panel1.Controls.Add(Me.GBoxUnit)
        resources.ApplyResources(Me.SplitContainer3.Panel1, "SplitContainer3.Panel1")
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        '
        'GBoxUnit
        '
        Me.GBoxUnit.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.GBoxUnit, "GBoxUnit")
        Me.GBoxUnit.Name = "GBoxUnit"
        Me.GBoxUnit.TabStop = False
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitContainer4, "SplitContainer4")
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.GboxMsg)
        resources.ApplyResources(Me.SplitContainer4.Panel1, "SplitContainer4.Panel1")
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer8)
        resources.ApplyResources(Me.SplitContainer4.Panel2, "SplitContainer4.Panel2")
        '
        'GboxMsg
        '
        Me.GboxMsg.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.GboxMsg, "GboxMsg")
        Me.GboxMsg.Name = "GboxMsg"
        Me.GboxMsg.TabStop = False
        '
        'SplitContainer8
        '
        resources.ApplyResources(Me.SplitContainer8, "SplitContainer8")
        Me.SplitContainer8.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer8.Name = "SplitContainer8"
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.GBoxDI)
        Me.SplitContainer8.Panel1.Controls.Add(Me.GroupBox8)
        Me.SplitContainer8.Panel1.Controls.Add(Me.GBoxPhDI)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.GBoxSpDO)
        '
        'GBoxDI
        '
        Me.GBoxDI.BackColor = System.Drawing.SystemColors.Control
        Me.GBoxDI.Controls.Add(Me.ComboDi9)
        Me.GBoxDI.Controls.Add(Me.Label23)
        Me.GBoxDI.Controls.Add(Me.ComboDi8)
        Me.GBoxDI.Controls.Add(Me.Label24)
        Me.GBoxDI.Controls.Add(Me.ComboDi7)
        Me.GBoxDI.Controls.Add(Me.Label25)
        Me.GBoxDI.Controls.Add(Me.ComboDi6)
        Me.GBoxDI.Controls.Add(Me.Label26)
        Me.GBoxDI.Controls.Add(Me.ComboDi5)
        Me.GBoxDI.Controls.Add(Me.Label21)
        Me.GBoxDI.Controls.Add(Me.ComboDi4)
        Me.GBoxDI.Controls.Add(Me.Label20)
        Me.GBoxDI.Controls.Add(Me.ComboDi3)
        Me.GBoxDI.Controls.Add(Me.Label19)
        Me.GBoxDI.Controls.Add(Me.ComboDi2)
        Me.GBoxDI.Controls.Add(Me.Label15)
        Me.GBoxDI.Controls.Add(Me.ComboDi1)
        Me.GBoxDI.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.GBoxDI, "GBoxDI")
        Me.GBoxDI.Name = "GBoxDI"
        Me.GBoxDI.TabStop = False
        '
        'ComboDi9
        '
        Me.ComboDi9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDi9.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDi9, "ComboDi9")
        Me.ComboDi9.Name = "ComboDi9"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'ComboDi8
        '
        Me.ComboDi8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDi8.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDi8, "ComboDi8")
        Me.ComboDi8.Name = "ComboDi8"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'ComboDi7
        '
        Me.ComboDi7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDi7.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDi7, "ComboDi7")
        Me.ComboDi7.Name = "ComboDi7"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'ComboDi6
        '
        Me.ComboDi6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDi6.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDi6, "ComboDi6")
        Me.ComboDi6.Name = "ComboDi6"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'ComboDi5
        '
        Me.ComboDi5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDi5.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDi5, "ComboDi5")
        Me.ComboDi5.Name = "ComboDi5"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'ComboDi4
        '
        Me.ComboDi4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDi4.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDi4, "ComboDi4")
        Me.ComboDi4.Name = "ComboDi4"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'ComboDi3
        '
        Me.ComboDi3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDi3.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDi3, "ComboDi3")
        Me.ComboDi3.Name = "ComboDi3"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'ComboDi2
        '
        Me.ComboDi2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDi2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDi2, "ComboDi2")
        Me.ComboDi2.Name = "ComboDi2"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'ComboDi1
        '
        Me.ComboDi1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDi1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDi1, "ComboDi1")
        Me.ComboDi1.Name = "ComboDi1"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.ComboProgAlm)
        Me.GroupBox8.Controls.Add(Me.ComboProgNo)
        Me.GroupBox8.Controls.Add(Me.LblProgAlm)
        Me.GroupBox8.Controls.Add(Me.LblProgNo)
        Me.GroupBox8.Controls.Add(Me.ComboProgCond)
        Me.GroupBox8.Controls.Add(Me.Label52)
        Me.GroupBox8.Controls.Add(Me.ComboProgDisp)
        Me.GroupBox8.Controls.Add(Me.Label51)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'ComboProgAlm
        '
        Me.ComboProgAlm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProgAlm.FormattingEnabled = True
        Me.ComboProgAlm.Items.AddRange(New Object() {resources.GetString("ComboProgAlm.Items"), resources.GetString("ComboProgAlm.Items1")})
        resources.ApplyResources(Me.ComboProgAlm, "ComboProgAlm")
        Me.ComboProgAlm.Name = "ComboProgAlm"
        '
        'ComboProgNo
        '
        Me.ComboProgNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProgNo.FormattingEnabled = True
        Me.ComboProgNo.Items.AddRange(New Object() {resources.GetString("ComboProgNo.Items"), resources.GetString("ComboProgNo.Items1")})
        resources.ApplyResources(Me.ComboProgNo, "ComboProgNo")
        Me.ComboProgNo.Name = "ComboProgNo"
        '
        'LblProgAlm
        '
        resources.ApplyResources(Me.LblProgAlm, "LblProgAlm")
        Me.LblProgAlm.Name = "LblProgAlm"
        '
        'LblProgNo
        '
        resources.ApplyResources(Me.LblProgNo, "LblProgNo")
        Me.LblProgNo.Name = "LblProgNo"
        '
        'ComboProgCond
        '
        Me.ComboProgCond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProgCond.FormattingEnabled = True
        Me.ComboProgCond.Items.AddRange(New Object() {resources.GetString("ComboProgCond.Items"), resources.GetString("ComboProgCond.Items1")})
        resources.ApplyResources(Me.ComboProgCond, "ComboProgCond")
        Me.ComboProgCond.Name = "ComboProgCond"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'ComboProgDisp
        '
        Me.ComboProgDisp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProgDisp.FormattingEnabled = True
        Me.ComboProgDisp.Items.AddRange(New Object() {resources.GetString("ComboProgDisp.Items"), resources.GetString("ComboProgDisp.Items1")})
        resources.ApplyResources(Me.ComboProgDisp, "ComboProgDisp")
        Me.ComboProgDisp.Name = "ComboProgDisp"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'GBoxPhDI
        '
        Me.GBoxPhDI.BackColor = System.Drawing.SystemColors.Control
        Me.GBoxPhDI.Controls.Add(Me.ComboPhDi2)
        Me.GBoxPhDI.Controls.Add(Me.Label119)
        Me.GBoxPhDI.Controls.Add(Me.ComboPhDi1)
        Me.GBoxPhDI.Controls.Add(Me.Label120)
        Me.GBoxPhDI.Controls.Add(Me.ComboPhDO)
        Me.GBoxPhDI.Controls.Add(Me.Label121)
        resources.ApplyResources(Me.GBoxPhDI, "GBoxPhDI")
        Me.GBoxPhDI.Name = "GBoxPhDI"
        Me.GBoxPhDI.TabStop = False
        '
        'ComboPhDi2
        '
        Me.ComboPhDi2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPhDi2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboPhDi2, "ComboPhDi2")
        Me.ComboPhDi2.Name = "ComboPhDi2"
        '
        'Label119
        '
        resources.ApplyResources(Me.Label119, "Label119")
        Me.Label119.Name = "Label119"
        '
        'ComboPhDi1
        '
        Me.ComboPhDi1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPhDi1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboPhDi1, "ComboPhDi1")
        Me.ComboPhDi1.Name = "ComboPhDi1"
        '
        'Label120
        '
        resources.ApplyResources(Me.Label120, "Label120")
        Me.Label120.Name = "Label120"
        '
        'ComboPhDO
        '
        Me.ComboPhDO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPhDO.FormattingEnabled = True
        resources.ApplyResources(Me.ComboPhDO, "ComboPhDO")
        Me.ComboPhDO.Name = "ComboPhDO"
        '
        'Label121
        '
        resources.ApplyResources(Me.Label121, "Label121")
        Me.Label121.Name = "Label121"
        '
        'GBoxSpDO
        '
        Me.GBoxSpDO.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.GBoxSpDO, "GBoxSpDO")
        Me.GBoxSpDO.Name = "GBoxSpDO"
        Me.GBoxSpDO.TabStop = False
        '
        'SplitFtp
        '
        Me.SplitFtp.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitFtp, "SplitFtp")
        Me.SplitFtp.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitFtp.Name = "SplitFtp"
        '
        'SplitFtp.Panel1
        '
        Me.SplitFtp.Panel1.Controls.Add(Me.GroupBox12)
        Me.SplitFtp.Panel1.Controls.Add(Me.GroupBox14)
        Me.SplitFtp.Panel1.Controls.Add(Me.GroupBox10)
        '
        'SplitFtp.Panel2
        '
        Me.SplitFtp.Panel2.Controls.Add(Me.GrpFtp)
        resources.ApplyResources(Me.SplitFtp.Panel2, "SplitFtp.Panel2")
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.TextDns4)
        Me.GroupBox12.Controls.Add(Me.Label60)
        Me.GroupBox12.Controls.Add(Me.Label61)
        Me.GroupBox12.Controls.Add(Me.TextDns3)
        Me.GroupBox12.Controls.Add(Me.Label62)
        Me.GroupBox12.Controls.Add(Me.TextDns2)
        Me.GroupBox12.Controls.Add(Me.Label63)
        Me.GroupBox12.Controls.Add(Me.TextDns1)
        Me.GroupBox12.Controls.Add(Me.TextBox20)
        Me.GroupBox12.Controls.Add(Me.Label32)
        Me.GroupBox12.Controls.Add(Me.TextGw4)
        Me.GroupBox12.Controls.Add(Me.Label33)
        Me.GroupBox12.Controls.Add(Me.Label41)
        Me.GroupBox12.Controls.Add(Me.Label34)
        Me.GroupBox12.Controls.Add(Me.TextGw3)
        Me.GroupBox12.Controls.Add(Me.Label42)
        Me.GroupBox12.Controls.Add(Me.TextIP1)
        Me.GroupBox12.Controls.Add(Me.TextGw2)
        Me.GroupBox12.Controls.Add(Me.Label35)
        Me.GroupBox12.Controls.Add(Me.Label43)
        Me.GroupBox12.Controls.Add(Me.TextIP2)
        Me.GroupBox12.Controls.Add(Me.TextGw1)
        Me.GroupBox12.Controls.Add(Me.Label36)
        Me.GroupBox12.Controls.Add(Me.TextBox15)
        Me.GroupBox12.Controls.Add(Me.TextIP3)
        Me.GroupBox12.Controls.Add(Me.TextSnet4)
        Me.GroupBox12.Controls.Add(Me.Label37)
        Me.GroupBox12.Controls.Add(Me.Label38)
        Me.GroupBox12.Controls.Add(Me.TextIP4)
        Me.GroupBox12.Controls.Add(Me.TextSnet3)
        Me.GroupBox12.Controls.Add(Me.Label39)
        Me.GroupBox12.Controls.Add(Me.TextSnet1)
        Me.GroupBox12.Controls.Add(Me.TextSnet2)
        Me.GroupBox12.Controls.Add(Me.Label40)
        Me.GroupBox12.Controls.Add(Me.TextBox1)
        Me.GroupBox12.Controls.Add(Me.TextBox10)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'TextDns4
        '
        Me.TextDns4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextDns4, "TextDns4")
        Me.TextDns4.Name = "TextDns4"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.BackColor = System.Drawing.SystemColors.Window
        Me.Label60.Name = "Label60"
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'TextDns3
        '
        Me.TextDns3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextDns3, "TextDns3")
        Me.TextDns3.Name = "TextDns3"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.BackColor = System.Drawing.SystemColors.Window
        Me.Label62.Name = "Label62"
        '
        'TextDns2
        '
        Me.TextDns2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextDns2, "TextDns2")
        Me.TextDns2.Name = "TextDns2"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.BackColor = System.Drawing.SystemColors.Window
        Me.Label63.Name = "Label63"
        '
        'TextDns1
        '
        Me.TextDns1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextDns1, "TextDns1")
        Me.TextDns1.Name = "TextDns1"
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox20, "TextBox20")
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.ShortcutsEnabled = False
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'TextGw4
        '
        Me.TextGw4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextGw4, "TextGw4")
        Me.TextGw4.Name = "TextGw4"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.BackColor = System.Drawing.SystemColors.Window
        Me.Label41.Name = "Label41"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'TextGw3
        '
        Me.TextGw3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextGw3, "TextGw3")
        Me.TextGw3.Name = "TextGw3"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.BackColor = System.Drawing.SystemColors.Window
        Me.Label42.Name = "Label42"
        '
        'TextIP1
        '
        Me.TextIP1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextIP1, "TextIP1")
        Me.TextIP1.Name = "TextIP1"
        '
        'TextGw2
        '
        Me.TextGw2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextGw2, "TextGw2")
        Me.TextGw2.Name = "TextGw2"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.BackColor = System.Drawing.SystemColors.Window
        Me.Label35.Name = "Label35"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.BackColor = System.Drawing.SystemColors.Window
        Me.Label43.Name = "Label43"
        '
        'TextIP2
        '
        Me.TextIP2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextIP2, "TextIP2")
        Me.TextIP2.Name = "TextIP2"
        '
        'TextGw1
        '
        Me.TextGw1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextGw1, "TextGw1")
        Me.TextGw1.Name = "TextGw1"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.BackColor = System.Drawing.SystemColors.Window
        Me.Label36.Name = "Label36"
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox15, "TextBox15")
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.ShortcutsEnabled = False
        '
        'TextIP3
        '
        Me.TextIP3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextIP3, "TextIP3")
        Me.TextIP3.Name = "TextIP3"
        '
        'TextSnet4
        '
        Me.TextSnet4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSnet4, "TextSnet4")
        Me.TextSnet4.Name = "TextSnet4"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.BackColor = System.Drawing.SystemColors.Window
        Me.Label37.Name = "Label37"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.BackColor = System.Drawing.SystemColors.Window
        Me.Label38.Name = "Label38"
        '
        'TextIP4
        '
        Me.TextIP4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextIP4, "TextIP4")
        Me.TextIP4.Name = "TextIP4"
        '
        'TextSnet3
        '
        Me.TextSnet3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSnet3, "TextSnet3")
        Me.TextSnet3.Name = "TextSnet3"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.BackColor = System.Drawing.SystemColors.Window
        Me.Label39.Name = "Label39"
        '
        'TextSnet1
        '
        Me.TextSnet1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSnet1, "TextSnet1")
        Me.TextSnet1.Name = "TextSnet1"
        '
        'TextSnet2
        '
        Me.TextSnet2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSnet2, "TextSnet2")
        Me.TextSnet2.Name = "TextSnet2"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.BackColor = System.Drawing.SystemColors.Window
        Me.Label40.Name = "Label40"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ShortcutsEnabled = False
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox10, "TextBox10")
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.ShortcutsEnabled = False
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.UpdKaCyc)
        Me.GroupBox14.Controls.Add(Me.ComboKa)
        Me.GroupBox14.Controls.Add(Me.Label77)
        Me.GroupBox14.Controls.Add(Me.Label78)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'UpdKaCyc
        '
        resources.ApplyResources(Me.UpdKaCyc, "UpdKaCyc")
        Me.UpdKaCyc.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.UpdKaCyc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpdKaCyc.Name = "UpdKaCyc"
        Me.UpdKaCyc.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ComboKa
        '
        Me.ComboKa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboKa.FormattingEnabled = True
        Me.ComboKa.Items.AddRange(New Object() {resources.GetString("ComboKa.Items"), resources.GetString("ComboKa.Items1")})
        resources.ApplyResources(Me.ComboKa, "ComboKa")
        Me.ComboKa.Name = "ComboKa"
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.Name = "Label77"
        '
        'Label78
        '
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.Name = "Label78"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ComboSntpdFunc)
        Me.GroupBox10.Controls.Add(Me.Label79)
        Me.GroupBox10.Controls.Add(Me.ComboSntpUTC)
        Me.GroupBox10.Controls.Add(Me.UpdSntpCyc)
        Me.GroupBox10.Controls.Add(Me.Label72)
        Me.GroupBox10.Controls.Add(Me.ComboSntpFunc)
        Me.GroupBox10.Controls.Add(Me.Label71)
        Me.GroupBox10.Controls.Add(Me.Label47)
        Me.GroupBox10.Controls.Add(Me.Label67)
        Me.GroupBox10.Controls.Add(Me.ComboSntpBoot)
        Me.GroupBox10.Controls.Add(Me.Label48)
        Me.GroupBox10.Controls.Add(Me.TextSntpAdrs)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'ComboSntpdFunc
        '
        Me.ComboSntpdFunc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSntpdFunc.FormattingEnabled = True
        Me.ComboSntpdFunc.Items.AddRange(New Object() {resources.GetString("ComboSntpdFunc.Items"), resources.GetString("ComboSntpdFunc.Items1")})
        resources.ApplyResources(Me.ComboSntpdFunc, "ComboSntpdFunc")
        Me.ComboSntpdFunc.Name = "ComboSntpdFunc"
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'ComboSntpUTC
        '
        Me.ComboSntpUTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSntpUTC.FormattingEnabled = True
        resources.ApplyResources(Me.ComboSntpUTC, "ComboSntpUTC")
        Me.ComboSntpUTC.Name = "ComboSntpUTC"
        '
        'UpdSntpCyc
        '
        resources.ApplyResources(Me.UpdSntpCyc, "UpdSntpCyc")
        Me.UpdSntpCyc.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.UpdSntpCyc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpdSntpCyc.Name = "UpdSntpCyc"
        Me.UpdSntpCyc.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'ComboSntpFunc
        '
        Me.ComboSntpFunc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSntpFunc.FormattingEnabled = True
        Me.ComboSntpFunc.Items.AddRange(New Object() {resources.GetString("ComboSntpFunc.Items"), resources.GetString("ComboSntpFunc.Items1")})
        resources.ApplyResources(Me.ComboSntpFunc, "ComboSntpFunc")
        Me.ComboSntpFunc.Name = "ComboSntpFunc"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'ComboSntpBoot
        '
        Me.ComboSntpBoot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSntpBoot.FormattingEnabled = True
        Me.ComboSntpBoot.Items.AddRange(New Object() {resources.GetString("ComboSntpBoot.Items"), resources.GetString("ComboSntpBoot.Items1")})
        resources.ApplyResources(Me.ComboSntpBoot, "ComboSntpBoot")
        Me.ComboSntpBoot.Name = "ComboSntpBoot"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'TextSntpAdrs
        '
        Me.TextSntpAdrs.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextSntpAdrs, "TextSntpAdrs")
        Me.TextSntpAdrs.Name = "TextSntpAdrs"
        Me.TextSntpAdrs.ShortcutsEnabled = False
        '
        'GrpFtp
        '
        resources.ApplyResources(Me.GrpFtp, "GrpFtp")
        Me.GrpFtp.Name = "GrpFtp"
        Me.GrpFtp.TabStop = False
        '
        'SplitPh
        '
        resources.ApplyResources(Me.SplitPh, "SplitPh")
        Me.SplitPh.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitPh.Name = "SplitPh"
        '
        'SplitPh.Panel1
        '
        Me.SplitPh.Panel1.Controls.Add(Me.GroupBox13)
        Me.SplitPh.Panel1.Controls.Add(Me.GroupBox9)
        Me.SplitPh.Panel1.Controls.Add(Me.GroupBox7)
        Me.SplitPh.Panel1.Controls.Add(Me.GroupBox6)
        '
        'SplitPh.Panel2
        '
        resources.ApplyResources(Me.SplitPh.Panel2, "SplitPh.Panel2")
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox13.Controls.Add(Me.Label108)
        Me.GroupBox13.Controls.Add(Me.TextDispName)
        Me.GroupBox13.Controls.Add(Me.ComboDigital)
        Me.GroupBox13.Controls.Add(Me.Label113)
        Me.GroupBox13.Controls.Add(Me.ComboHorizon)
        Me.GroupBox13.Controls.Add(Me.Label114)
        Me.GroupBox13.Controls.Add(Me.ComboVertica)
        Me.GroupBox13.Controls.Add(Me.Label115)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'Label108
        '
        resources.ApplyResources(Me.Label108, "Label108")
        Me.Label108.Name = "Label108"
        '
        'TextDispName
        '
        resources.ApplyResources(Me.TextDispName, "TextDispName")
        Me.TextDispName.Name = "TextDispName"
        '
        'ComboDigital
        '
        Me.ComboDigital.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDigital.FormattingEnabled = True
        resources.ApplyResources(Me.ComboDigital, "ComboDigital")
        Me.ComboDigital.Name = "ComboDigital"
        '
        'Label113
        '
        resources.ApplyResources(Me.Label113, "Label113")
        Me.Label113.Name = "Label113"
        '
        'ComboHorizon
        '
        Me.ComboHorizon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHorizon.FormattingEnabled = True
        Me.ComboHorizon.Items.AddRange(New Object() {resources.GetString("ComboHorizon.Items"), resources.GetString("ComboHorizon.Items1")})
        resources.ApplyResources(Me.ComboHorizon, "ComboHorizon")
        Me.ComboHorizon.Name = "ComboHorizon"
        '
        'Label114
        '
        resources.ApplyResources(Me.Label114, "Label114")
        Me.Label114.Name = "Label114"
        '
        'ComboVertica
        '
        Me.ComboVertica.BackColor = System.Drawing.SystemColors.Window
        Me.ComboVertica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboVertica.FormattingEnabled = True
        Me.ComboVertica.Items.AddRange(New Object() {resources.GetString("ComboVertica.Items"), resources.GetString("ComboVertica.Items1"), resources.GetString("ComboVertica.Items2"), resources.GetString("ComboVertica.Items3"), resources.GetString("ComboVertica.Items4"), resources.GetString("ComboVertica.Items5"), resources.GetString("ComboVertica.Items6"), resources.GetString("ComboVertica.Items7"), resources.GetString("ComboVertica.Items8"), resources.GetString("ComboVertica.Items9"), resources.GetString("ComboVertica.Items10"), resources.GetString("ComboVertica.Items11"), resources.GetString("ComboVertica.Items12"), resources.GetString("ComboVertica.Items13"), resources.GetString("ComboVertica.Items14"), resources.GetString("ComboVertica.Items15"), resources.GetString("ComboVertica.Items16"), resources.GetString("ComboVertica.Items17")})
        resources.ApplyResources(Me.ComboVertica, "ComboVertica")
        Me.ComboVertica.Name = "ComboVertica"
        '
        'Label115
        '
        resources.ApplyResources(Me.Label115, "Label115")
        Me.Label115.Name = "Label115"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.ComboHoldCrrOut)
        Me.GroupBox9.Controls.Add(Me.Label104)
        Me.GroupBox9.Controls.Add(Me.ComboHoldError)
        Me.GroupBox9.Controls.Add(Me.Label109)
        Me.GroupBox9.Controls.Add(Me.ComboHoldAlarm)
        Me.GroupBox9.Controls.Add(Me.Label111)
        Me.GroupBox9.Controls.Add(Me.ComboHoldRecord)
        Me.GroupBox9.Controls.Add(Me.Label112)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'ComboHoldCrrOut
        '
        Me.ComboHoldCrrOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHoldCrrOut.FormattingEnabled = True
        resources.ApplyResources(Me.ComboHoldCrrOut, "ComboHoldCrrOut")
        Me.ComboHoldCrrOut.Name = "ComboHoldCrrOut"
        '
        'Label104
        '
        resources.ApplyResources(Me.Label104, "Label104")
        Me.Label104.Name = "Label104"
        '
        'ComboHoldError
        '
        Me.ComboHoldError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHoldError.FormattingEnabled = True
        resources.ApplyResources(Me.ComboHoldError, "ComboHoldError")
        Me.ComboHoldError.Name = "ComboHoldError"
        '
        'Label109
        '
        resources.ApplyResources(Me.Label109, "Label109")
        Me.Label109.Name = "Label109"
        '
        'ComboHoldAlarm
        '
        Me.ComboHoldAlarm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHoldAlarm.FormattingEnabled = True
        Me.ComboHoldAlarm.Items.AddRange(New Object() {resources.GetString("ComboHoldAlarm.Items"), resources.GetString("ComboHoldAlarm.Items1")})
        resources.ApplyResources(Me.ComboHoldAlarm, "ComboHoldAlarm")
        Me.ComboHoldAlarm.Name = "ComboHoldAlarm"
        '
        'Label111
        '
        resources.ApplyResources(Me.Label111, "Label111")
        Me.Label111.Name = "Label111"
        '
        'ComboHoldRecord
        '
        Me.ComboHoldRecord.BackColor = System.Drawing.SystemColors.Window
        Me.ComboHoldRecord.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHoldRecord.FormattingEnabled = True
        Me.ComboHoldRecord.Items.AddRange(New Object() {resources.GetString("ComboHoldRecord.Items"), resources.GetString("ComboHoldRecord.Items1"), resources.GetString("ComboHoldRecord.Items2"), resources.GetString("ComboHoldRecord.Items3"), resources.GetString("ComboHoldRecord.Items4"), resources.GetString("ComboHoldRecord.Items5"), resources.GetString("ComboHoldRecord.Items6"), resources.GetString("ComboHoldRecord.Items7"), resources.GetString("ComboHoldRecord.Items8"), resources.GetString("ComboHoldRecord.Items9"), resources.GetString("ComboHoldRecord.Items10"), resources.GetString("ComboHoldRecord.Items11"), resources.GetString("ComboHoldRecord.Items12"), resources.GetString("ComboHoldRecord.Items13"), resources.GetString("ComboHoldRecord.Items14"), resources.GetString("ComboHoldRecord.Items15"), resources.GetString("ComboHoldRecord.Items16"), resources.GetString("ComboHoldRecord.Items17")})
        resources.ApplyResources(Me.ComboHoldRecord, "ComboHoldRecord")
        Me.ComboHoldRecord.Name = "ComboHoldRecord"
        '
        'Label112
        '
        resources.ApplyResources(Me.Label112, "Label112")
        Me.Label112.Name = "Label112"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.UpdOutputHi)
        Me.GroupBox7.Controls.Add(Me.UpdOutputLo)
        Me.GroupBox7.Controls.Add(Me.Label88)
        Me.GroupBox7.Controls.Add(Me.UpdCalibInter)
        Me.GroupBox7.Controls.Add(Me.Label105)
        Me.GroupBox7.Controls.Add(Me.Label106)
        Me.GroupBox7.Controls.Add(Me.ComboCalibMode)
        Me.GroupBox7.Controls.Add(Me.LblCalibMode)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'UpdOutputHi
        '
        resources.ApplyResources(Me.UpdOutputHi, "UpdOutputHi")
        Me.UpdOutputHi.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.UpdOutputHi.Name = "UpdOutputHi"
        '
        'UpdOutputLo
        '
        resources.ApplyResources(Me.UpdOutputLo, "UpdOutputLo")
        Me.UpdOutputLo.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.UpdOutputLo.Name = "UpdOutputLo"
        '
        'Label88
        '
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'UpdCalibInter
        '
        resources.ApplyResources(Me.UpdCalibInter, "UpdCalibInter")
        Me.UpdCalibInter.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.UpdCalibInter.Name = "UpdCalibInter"
        '
        'Label105
        '
        resources.ApplyResources(Me.Label105, "Label105")
        Me.Label105.Name = "Label105"
        '
        'Label106
        '
        resources.ApplyResources(Me.Label106, "Label106")
        Me.Label106.Name = "Label106"
        '
        'ComboCalibMode
        '
        Me.ComboCalibMode.BackColor = System.Drawing.SystemColors.Window
        Me.ComboCalibMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCalibMode.FormattingEnabled = True
        Me.ComboCalibMode.Items.AddRange(New Object() {resources.GetString("ComboCalibMode.Items"), resources.GetString("ComboCalibMode.Items1"), resources.GetString("ComboCalibMode.Items2"), resources.GetString("ComboCalibMode.Items3"), resources.GetString("ComboCalibMode.Items4"), resources.GetString("ComboCalibMode.Items5"), resources.GetString("ComboCalibMode.Items6"), resources.GetString("ComboCalibMode.Items7"), resources.GetString("ComboCalibMode.Items8"), resources.GetString("ComboCalibMode.Items9"), resources.GetString("ComboCalibMode.Items10"), resources.GetString("ComboCalibMode.Items11"), resources.GetString("ComboCalibMode.Items12"), resources.GetString("ComboCalibMode.Items13"), resources.GetString("ComboCalibMode.Items14"), resources.GetString("ComboCalibMode.Items15"), resources.GetString("ComboCalibMode.Items16"), resources.GetString("ComboCalibMode.Items17")})
        resources.ApplyResources(Me.ComboCalibMode, "ComboCalibMode")
        Me.ComboCalibMode.Name = "ComboCalibMode"
        '
        'LblCalibMode
        '
        resources.ApplyResources(Me.LblCalibMode, "LblCalibMode")
        Me.LblCalibMode.Name = "LblCalibMode"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.UpdPhDp)
        Me.GroupBox6.Controls.Add(Me.ComboTempDsp)
        Me.GroupBox6.Controls.Add(Me.LblTempDsp)
        Me.GroupBox6.Controls.Add(Me.UpdCableRev)
        Me.GroupBox6.Controls.Add(Me.LblCableRev)
        Me.GroupBox6.Controls.Add(Me.ComboTempInp)
        Me.GroupBox6.Controls.Add(Me.LblTempInp)
        Me.GroupBox6.Controls.Add(Me.Label102)
        Me.GroupBox6.Controls.Add(Me.ComboElectrode)
        Me.GroupBox6.Controls.Add(Me.Label103)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'UpdPhDp
        '
        resources.ApplyResources(Me.UpdPhDp, "UpdPhDp")
        Me.UpdPhDp.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.UpdPhDp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpdPhDp.Name = "UpdPhDp"
        Me.UpdPhDp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ComboTempDsp
        '
        Me.ComboTempDsp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTempDsp.FormattingEnabled = True
        resources.ApplyResources(Me.ComboTempDsp, "ComboTempDsp")
        Me.ComboTempDsp.Name = "ComboTempDsp"
        '
        'LblTempDsp
        '
        resources.ApplyResources(Me.LblTempDsp, "LblTempDsp")
        Me.LblTempDsp.Name = "LblTempDsp"
        '
        'UpdCableRev
        '
        Me.UpdCableRev.DecimalPlaces = 2
        Me.UpdCableRev.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.UpdCableRev, "UpdCableRev")
        Me.UpdCableRev.Name = "UpdCableRev"
        '
        'LblCableRev
        '
        resources.ApplyResources(Me.LblCableRev, "LblCableRev")
        Me.LblCableRev.Name = "LblCableRev"
        '
        'ComboTempInp
        '
        Me.ComboTempInp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTempInp.FormattingEnabled = True
        resources.ApplyResources(Me.ComboTempInp, "ComboTempInp")
        Me.ComboTempInp.Name = "ComboTempInp"
        '
        'LblTempInp
        '
        resources.ApplyResources(Me.LblTempInp, "LblTempInp")
        Me.LblTempInp.Name = "LblTempInp"
        '
        'Label102
        '
        resources.ApplyResources(Me.Label102, "Label102")
        Me.Label102.Name = "Label102"
        '
        'ComboElectrode
        '
        Me.ComboElectrode.BackColor = System.Drawing.SystemColors.Window
        Me.ComboElectrode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboElectrode.FormattingEnabled = True
        Me.ComboElectrode.Items.AddRange(New Object() {resources.GetString("ComboElectrode.Items"), resources.GetString("ComboElectrode.Items1"), resources.GetString("ComboElectrode.Items2"), resources.GetString("ComboElectrode.Items3"), resources.GetString("ComboElectrode.Items4"), resources.GetString("ComboElectrode.Items5"), resources.GetString("ComboElectrode.Items6"), resources.GetString("ComboElectrode.Items7"), resources.GetString("ComboElectrode.Items8"), resources.GetString("ComboElectrode.Items9"), resources.GetString("ComboElectrode.Items10"), resources.GetString("ComboElectrode.Items11"), resources.GetString("ComboElectrode.Items12"), resources.GetString("ComboElectrode.Items13"), resources.GetString("ComboElectrode.Items14"), resources.GetString("ComboElectrode.Items15"), resources.GetString("ComboElectrode.Items16"), resources.GetString("ComboElectrode.Items17")})
        resources.ApplyResources(Me.ComboElectrode, "ComboElectrode")
        Me.ComboElectrode.Name = "ComboElectrode"
        '
        'Label103
        '
        resources.ApplyResources(Me.Label103, "Label103")
        Me.Label103.Name = "Label103"
        '
        'SplitPhAlarm
        '
        resources.ApplyResources(Me.SplitPhAlarm, "SplitPhAlarm")
        Me.SplitPhAlarm.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitPhAlarm.Name = "SplitPhAlarm"
        '
        'SplitPhAlarm.Panel1
        '
        Me.SplitPhAlarm.Panel1.Controls.Add(Me.SplitContainer7)
        resources.ApplyResources(Me.SplitPhAlarm.Panel1, "SplitPhAlarm.Panel1")
        '
        'SplitPhAlarm.Panel2
        '
        Me.SplitPhAlarm.Panel2.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.SplitPhAlarm.Panel2, "SplitPhAlarm.Panel2")
        '
        'SplitContainer7
        '
        resources.ApplyResources(Me.SplitContainer7, "SplitContainer7")
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.Panel4)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.Panel7)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Panel6)
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label101)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'Label101
        '
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.ForeColor = System.Drawing.Color.Red
        Me.Label101.Name = "Label101"
        '
        'Panel6
        '
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PnlCh)
        Me.SplitContainer1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PnlCh
        '
        Me.PnlCh.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.PnlCh, "PnlCh")
        Me.PnlCh.Name = "PnlCh"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label49)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitConst)
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'SplitContainer6
        '
        Me.SplitContainer6.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitContainer6, "SplitContainer6")
        Me.SplitContainer6.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer6.Name = "SplitContainer6"
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.Label83)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer6.TabStop = False
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.Name = "Label83"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.TabRID)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TabRID
        '
        Me.TabRID.Controls.Add(Me.TpRID1)
        Me.TabRID.Controls.Add(Me.TpRID2)
        Me.TabRID.Controls.Add(Me.TpRID3)
        Me.TabRID.Controls.Add(Me.TpRID4)
        Me.TabRID.Controls.Add(Me.TpRID5)
        Me.TabRID.Controls.Add(Me.TpRID6)
        resources.ApplyResources(Me.TabRID, "TabRID")
        Me.TabRID.Name = "TabRID"
        Me.TabRID.SelectedIndex = 0
        '
        'TpRID1
        '
        Me.TpRID1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TpRID1, "TpRID1")
        Me.TpRID1.Name = "TpRID1"
        Me.TpRID1.UseVisualStyleBackColor = True
        '
        'TpRID2
        '
        Me.TpRID2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TpRID2, "TpRID2")
        Me.TpRID2.Name = "TpRID2"
        Me.TpRID2.UseVisualStyleBackColor = True
        '
        'TpRID3
        '
        Me.TpRID3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TpRID3, "TpRID3")
        Me.TpRID3.Name = "TpRID3"
        Me.TpRID3.UseVisualStyleBackColor = True
        '
        'TpRID4
        '
        Me.TpRID4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TpRID4, "TpRID4")
        Me.TpRID4.Name = "TpRID4"
        Me.TpRID4.UseVisualStyleBackColor = True
        '
        'TpRID5
        '
        Me.TpRID5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TpRID5, "TpRID5")
        Me.TpRID5.Name = "TpRID5"
        Me.TpRID5.UseVisualStyleBackColor = True
        '
        'TpRID6
        '
        Me.TpRID6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TpRID6, "TpRID6")
        Me.TpRID6.Name = "TpRID6"
        Me.TpRID6.UseVisualStyleBackColor = True
        '
        'SplitContainer9
        '
        Me.SplitContainer9.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitContainer9, "SplitContainer9")
        Me.SplitContainer9.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer9.Name = "SplitContainer9"
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.GBoxMMWInf)
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.GBoxModMst3)
        Me.SplitContainer9.Panel2.Controls.Add(Me.GBoxModMst4)
        Me.SplitContainer9.Panel2.Controls.Add(Me.GBoxModMst2)
        '
        'GBoxMMWInf
        '
        resources.ApplyResources(Me.GBoxMMWInf, "GBoxMMWInf")
        Me.GBoxMMWInf.Name = "GBoxMMWInf"
        Me.GBoxMMWInf.TabStop = False
        '
        'GBoxModMst3
        '
        resources.ApplyResources(Me.GBoxModMst3, "GBoxModMst3")
        Me.GBoxModMst3.Name = "GBoxModMst3"
        Me.GBoxModMst3.TabStop = False
        '
        'GBoxModMst4
        '
        resources.ApplyResources(Me.GBoxModMst4, "GBoxModMst4")
        Me.GBoxModMst4.Name = "GBoxModMst4"
        Me.GBoxModMst4.TabStop = False
        '
        'GBoxModMst2
        '
        resources.ApplyResources(Me.GBoxModMst2, "GBoxModMst2")
        Me.GBoxModMst2.Name = "GBoxModMst2"
        Me.GBoxModMst2.TabStop = False
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox16.Controls.Add(Me.Label110)
        Me.GroupBox16.Controls.Add(Me.Combo485Stb)
        Me.GroupBox16.Controls.Add(Me.Label29)
        Me.GroupBox16.Controls.Add(Me.Combo485Parity)
        Me.GroupBox16.Controls.Add(Me.PnlMbRTU)
        Me.GroupBox16.Controls.Add(Me.UpdMbTout)
        Me.GroupBox16.Controls.Add(Me.Label27)
        Me.GroupBox16.Controls.Add(Me.Combo485Spd)
        Me.GroupBox16.Controls.Add(Me.Label76)
        Me.GroupBox16.Controls.Add(Me.UpdMbSt)
        Me.GroupBox16.Controls.Add(Me.LblMbSt)
        Me.GroupBox16.Controls.Add(Me.ComboMbMode)
        Me.GroupBox16.Controls.Add(Me.Label80)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'Label110
        '
        resources.ApplyResources(Me.Label110, "Label110")
        Me.Label110.Name = "Label110"
        '
        'Combo485Stb
        '
        Me.Combo485Stb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo485Stb.FormattingEnabled = True
        Me.Combo485Stb.Items.AddRange(New Object() {resources.GetString("Combo485Stb.Items"), resources.GetString("Combo485Stb.Items1"), resources.GetString("Combo485Stb.Items2")})
        resources.ApplyResources(Me.Combo485Stb, "Combo485Stb")
        Me.Combo485Stb.Name = "Combo485Stb"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Combo485Parity
        '
        Me.Combo485Parity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo485Parity.FormattingEnabled = True
        resources.ApplyResources(Me.Combo485Parity, "Combo485Parity")
        Me.Combo485Parity.Name = "Combo485Parity"
        '
        'PnlMbRTU
        '
        Me.PnlMbRTU.Controls.Add(Me.PnlMbCycle)
        Me.PnlMbRTU.Controls.Add(Me.PnlMbMaster)
        Me.PnlMbRTU.Controls.Add(Me.Label65)
        Me.PnlMbRTU.Controls.Add(Me.ComboMbMS)
        resources.ApplyResources(Me.PnlMbRTU, "PnlMbRTU")
        Me.PnlMbRTU.Name = "PnlMbRTU"
        '
        'PnlMbCycle
        '
        Me.PnlMbCycle.Controls.Add(Me.Label107)
        Me.PnlMbCycle.Controls.Add(Me.ComboMbCyc)
        resources.ApplyResources(Me.PnlMbCycle, "PnlMbCycle")
        Me.PnlMbCycle.Name = "PnlMbCycle"
        '
        'Label107
        '
        resources.ApplyResources(Me.Label107, "Label107")
        Me.Label107.Name = "Label107"
        '
        'ComboMbCyc
        '
        Me.ComboMbCyc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMbCyc.FormattingEnabled = True
        resources.ApplyResources(Me.ComboMbCyc, "ComboMbCyc")
        Me.ComboMbCyc.Name = "ComboMbCyc"
        '
        'PnlMbMaster
        '
        Me.PnlMbMaster.Controls.Add(Me.Label69)
        Me.PnlMbMaster.Controls.Add(Me.ComboMbConct)
        Me.PnlMbMaster.Controls.Add(Me.Label68)
        Me.PnlMbMaster.Controls.Add(Me.ComboMbTout)
        resources.ApplyResources(Me.PnlMbMaster, "PnlMbMaster")
        Me.PnlMbMaster.Name = "PnlMbMaster"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'ComboMbConct
        '
        Me.ComboMbConct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMbConct.FormattingEnabled = True
        resources.ApplyResources(Me.ComboMbConct, "ComboMbConct")
        Me.ComboMbConct.Name = "ComboMbConct"
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'ComboMbTout
        '
        Me.ComboMbTout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMbTout.FormattingEnabled = True
        resources.ApplyResources(Me.ComboMbTout, "ComboMbTout")
        Me.ComboMbTout.Name = "ComboMbTout"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'ComboMbMS
        '
        Me.ComboMbMS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMbMS.FormattingEnabled = True
        resources.ApplyResources(Me.ComboMbMS, "ComboMbMS")
        Me.ComboMbMS.Name = "ComboMbMS"
        '
        'UpdMbTout
        '
        resources.ApplyResources(Me.UpdMbTout, "UpdMbTout")
        Me.UpdMbTout.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.UpdMbTout.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpdMbTout.Name = "UpdMbTout"
        Me.UpdMbTout.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Combo485Spd
        '
        Me.Combo485Spd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo485Spd.FormattingEnabled = True
        Me.Combo485Spd.Items.AddRange(New Object() {resources.GetString("Combo485Spd.Items"), resources.GetString("Combo485Spd.Items1"), resources.GetString("Combo485Spd.Items2")})
        resources.ApplyResources(Me.Combo485Spd, "Combo485Spd")
        Me.Combo485Spd.Name = "Combo485Spd"
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'UpdMbSt
        '
        resources.ApplyResources(Me.UpdMbSt, "UpdMbSt")
        Me.UpdMbSt.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.UpdMbSt.Name = "UpdMbSt"
        '
        'LblMbSt
        '
        resources.ApplyResources(Me.LblMbSt, "LblMbSt")
        Me.LblMbSt.Name = "LblMbSt"
        '
        'ComboMbMode
        '
        Me.ComboMbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMbMode.FormattingEnabled = True
        Me.ComboMbMode.Items.AddRange(New Object() {resources.GetString("ComboMbMode.Items"), resources.GetString("ComboMbMode.Items1")})
        resources.ApplyResources(Me.ComboMbMode, "ComboMbMode")
        Me.ComboMbMode.Name = "ComboMbMode"
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        '
        'TabSelect
        '
        Me.TabSelect.Controls.Add(Me.TpMenu1)
        Me.TabSelect.Controls.Add(Me.TpMenu2)
        Me.TabSelect.Controls.Add(Me.TpMenu3)
        Me.TabSelect.Controls.Add(Me.TpMenu4)
        Me.TabSelect.Controls.Add(Me.TpMenu5)
        Me.TabSelect.Controls.Add(Me.TpMenu11)
        Me.TabSelect.Controls.Add(Me.TpMenu12)
        Me.TabSelect.Controls.Add(Me.TpMenu6)
        Me.TabSelect.Controls.Add(Me.TpMenu7)
        Me.TabSelect.Controls.Add(Me.TpMenu8)
        Me.TabSelect.Controls.Add(Me.TpMenu9)
        Me.TabSelect.Controls.Add(Me.TabPage12)
        Me.TabSelect.Controls.Add(Me.TpMenu10)
        Me.TabSelect.Controls.Add(Me.TabMenu11)
        resources.ApplyResources(Me.TabSelect, "TabSelect")
        Me.TabSelect.Name = "TabSelect"
        Me.TabSelect.SelectedIndex = 0
        '
        'TpMenu1
        '
        Me.TpMenu1.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu1.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.TpMenu1, "TpMenu1")
        Me.TpMenu1.Name = "TpMenu1"
        Me.TpMenu1.UseVisualStyleBackColor = True
        '
        'TpMenu2
        '
        Me.TpMenu2.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu2.Controls.Add(Me.SplitContainer2)
        resources.ApplyResources(Me.TpMenu2, "TpMenu2")
        Me.TpMenu2.Name = "TpMenu2"
        Me.TpMenu2.UseVisualStyleBackColor = True
        '
        'TpMenu3
        '
        Me.TpMenu3.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu3.Controls.Add(Me.SplitContainer6)
        resources.ApplyResources(Me.TpMenu3, "TpMenu3")
        Me.TpMenu3.Name = "TpMenu3"
        Me.TpMenu3.UseVisualStyleBackColor = True
        '
        'TpMenu4
        '
        Me.TpMenu4.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu4.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.TpMenu4, "TpMenu4")
        Me.TpMenu4.Name = "TpMenu4"
        Me.TpMenu4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox11)
        Me.Panel1.Controls.Add(Me.Label70)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.UpdCalT2)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.UpdCalT1)
        Me.GroupBox3.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'UpdCalT2
        '
        resources.ApplyResources(Me.UpdCalT2, "UpdCalT2")
        Me.UpdCalT2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.UpdCalT2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpdCalT2.Name = "UpdCalT2"
        Me.UpdCalT2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'UpdCalT1
        '
        resources.ApplyResources(Me.UpdCalT1, "UpdCalT1")
        Me.UpdCalT1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.UpdCalT1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpdCalT1.Name = "UpdCalT1"
        Me.UpdCalT1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.UpdCalStart)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.UpdCalZval)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.UpdCalStd)
        Me.GroupBox4.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'UpdCalStart
        '
        Me.UpdCalStart.DecimalPlaces = 1
        resources.ApplyResources(Me.UpdCalStart, "UpdCalStart")
        Me.UpdCalStart.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.UpdCalStart.Maximum = New Decimal(New Integer() {3200, 0, 0, 0})
        Me.UpdCalStart.Minimum = New Decimal(New Integer() {3200, 0, 0, -2147483648})
        Me.UpdCalStart.Name = "UpdCalStart"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'UpdCalZval
        '
        Me.UpdCalZval.DecimalPlaces = 1
        resources.ApplyResources(Me.UpdCalZval, "UpdCalZval")
        Me.UpdCalZval.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.UpdCalZval.Maximum = New Decimal(New Integer() {3200, 0, 0, 0})
        Me.UpdCalZval.Minimum = New Decimal(New Integer() {3200, 0, 0, -2147483648})
        Me.UpdCalZval.Name = "UpdCalZval"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'UpdCalStd
        '
        Me.UpdCalStd.DecimalPlaces = 1
        resources.ApplyResources(Me.UpdCalStd, "UpdCalStd")
        Me.UpdCalStd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.UpdCalStd.Maximum = New Decimal(New Integer() {32000, 0, 0, 65536})
        Me.UpdCalStd.Minimum = New Decimal(New Integer() {32000, 0, 0, -2147418112})
        Me.UpdCalStd.Name = "UpdCalStd"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.UpdCalSno3)
        Me.GroupBox11.Controls.Add(Me.UpdCalSno2)
        Me.GroupBox11.Controls.Add(Me.Label75)
        Me.GroupBox11.Controls.Add(Me.UpdCalSno1)
        Me.GroupBox11.Controls.Add(Me.Label73)
        Me.GroupBox11.Controls.Add(Me.Label85)
        Me.GroupBox11.Controls.Add(Me.TextSlvC4)
        Me.GroupBox11.Controls.Add(Me.Label86)
        Me.GroupBox11.Controls.Add(Me.Label90)
        Me.GroupBox11.Controls.Add(Me.Label91)
        Me.GroupBox11.Controls.Add(Me.TextSlvC3)
        Me.GroupBox11.Controls.Add(Me.Label92)
        Me.GroupBox11.Controls.Add(Me.TextSlvA1)
        Me.GroupBox11.Controls.Add(Me.TextSlvC2)
        Me.GroupBox11.Controls.Add(Me.Label93)
        Me.GroupBox11.Controls.Add(Me.Label94)
        Me.GroupBox11.Controls.Add(Me.TextSlvA2)
        Me.GroupBox11.Controls.Add(Me.TextSlvC1)
        Me.GroupBox11.Controls.Add(Me.Label95)
        Me.GroupBox11.Controls.Add(Me.TextBox14)
        Me.GroupBox11.Controls.Add(Me.TextSlvA3)
        Me.GroupBox11.Controls.Add(Me.TextSlvB4)
        Me.GroupBox11.Controls.Add(Me.Label96)
        Me.GroupBox11.Controls.Add(Me.Label97)
        Me.GroupBox11.Controls.Add(Me.TextSlvA4)
        Me.GroupBox11.Controls.Add(Me.TextSlvB3)
        Me.GroupBox11.Controls.Add(Me.Label98)
        Me.GroupBox11.Controls.Add(Me.TextSlvB1)
        Me.GroupBox11.Controls.Add(Me.TextSlvB2)
        Me.GroupBox11.Controls.Add(Me.Label99)
        Me.GroupBox11.Controls.Add(Me.TextBox23)
        Me.GroupBox11.Controls.Add(Me.TextBox24)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'UpdCalSno3
        '
        resources.ApplyResources(Me.UpdCalSno3, "UpdCalSno3")
        Me.UpdCalSno3.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.UpdCalSno3.Name = "UpdCalSno3"
        '
        'UpdCalSno2
        '
        resources.ApplyResources(Me.UpdCalSno2, "UpdCalSno2")
        Me.UpdCalSno2.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.UpdCalSno2.Name = "UpdCalSno2"
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Name = "Label75"
        '
        'UpdCalSno1
        '
        resources.ApplyResources(Me.UpdCalSno1, "UpdCalSno1")
        Me.UpdCalSno1.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.UpdCalSno1.Name = "UpdCalSno1"
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.ForeColor = System.Drawing.Color.Blue
        Me.Label73.Name = "Label73"
        '
        'Label85
        '
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.Name = "Label85"
        '
        'TextSlvC4
        '
        Me.TextSlvC4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvC4, "TextSlvC4")
        Me.TextSlvC4.Name = "TextSlvC4"
        '
        'Label86
        '
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        '
        'Label90
        '
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.BackColor = System.Drawing.SystemColors.Window
        Me.Label90.Name = "Label90"
        '
        'Label91
        '
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        '
        'TextSlvC3
        '
        Me.TextSlvC3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvC3, "TextSlvC3")
        Me.TextSlvC3.Name = "TextSlvC3"
        '
        'Label92
        '
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.BackColor = System.Drawing.SystemColors.Window
        Me.Label92.Name = "Label92"
        '
        'TextSlvA1
        '
        Me.TextSlvA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvA1, "TextSlvA1")
        Me.TextSlvA1.Name = "TextSlvA1"
        '
        'TextSlvC2
        '
        Me.TextSlvC2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvC2, "TextSlvC2")
        Me.TextSlvC2.Name = "TextSlvC2"
        '
        'Label93
        '
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.BackColor = System.Drawing.SystemColors.Window
        Me.Label93.Name = "Label93"
        '
        'Label94
        '
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.BackColor = System.Drawing.SystemColors.Window
        Me.Label94.Name = "Label94"
        '
        'TextSlvA2
        '
        Me.TextSlvA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvA2, "TextSlvA2")
        Me.TextSlvA2.Name = "TextSlvA2"
        '
        'TextSlvC1
        '
        Me.TextSlvC1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvC1, "TextSlvC1")
        Me.TextSlvC1.Name = "TextSlvC1"
        '
        'Label95
        '
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.BackColor = System.Drawing.SystemColors.Window
        Me.Label95.Name = "Label95"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox14, "TextBox14")
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.ShortcutsEnabled = False
        '
        'TextSlvA3
        '
        Me.TextSlvA3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvA3, "TextSlvA3")
        Me.TextSlvA3.Name = "TextSlvA3"
        '
        'TextSlvB4
        '
        Me.TextSlvB4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvB4, "TextSlvB4")
        Me.TextSlvB4.Name = "TextSlvB4"
        '
        'Label96
        '
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.BackColor = System.Drawing.SystemColors.Window
        Me.Label96.Name = "Label96"
        '
        'Label97
        '
        resources.ApplyResources(Me.Label97, "Label97")
        Me.Label97.BackColor = System.Drawing.SystemColors.Window
        Me.Label97.Name = "Label97"
        '
        'TextSlvA4
        '
        Me.TextSlvA4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvA4, "TextSlvA4")
        Me.TextSlvA4.Name = "TextSlvA4"
        '
        'TextSlvB3
        '
        Me.TextSlvB3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvB3, "TextSlvB3")
        Me.TextSlvB3.Name = "TextSlvB3"
        '
        'Label98
        '
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.BackColor = System.Drawing.SystemColors.Window
        Me.Label98.Name = "Label98"
        '
        'TextSlvB1
        '
        Me.TextSlvB1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvB1, "TextSlvB1")
        Me.TextSlvB1.Name = "TextSlvB1"
        '
        'TextSlvB2
        '
        Me.TextSlvB2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextSlvB2, "TextSlvB2")
        Me.TextSlvB2.Name = "TextSlvB2"
        '
        'Label99
        '
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.BackColor = System.Drawing.SystemColors.Window
        Me.Label99.Name = "Label99"
        '
        'TextBox23
        '
        Me.TextBox23.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox23, "TextBox23")
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.ShortcutsEnabled = False
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox24, "TextBox24")
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.ShortcutsEnabled = False
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'TpMenu5
        '
        Me.TpMenu5.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu5.Controls.Add(Me.PnlDisp)
        Me.TpMenu5.Controls.Add(Me.Label30)
        resources.ApplyResources(Me.TpMenu5, "TpMenu5")
        Me.TpMenu5.Name = "TpMenu5"
        Me.TpMenu5.UseVisualStyleBackColor = True
        '
        'PnlDisp
        '
        Me.PnlDisp.BackColor = System.Drawing.SystemColors.Control
        Me.PnlDisp.Controls.Add(Me.GrpAuto)
        Me.PnlDisp.Controls.Add(Me.GrpAct)
        resources.ApplyResources(Me.PnlDisp, "PnlDisp")
        Me.PnlDisp.Name = "PnlDisp"
        '
        'GrpAuto
        '
        Me.GrpAuto.Controls.Add(Me.Label50)
        Me.GrpAuto.Controls.Add(Me.ComboAutoCyc)
        Me.GrpAuto.Controls.Add(Me.ComboAutoChg)
        Me.GrpAuto.Controls.Add(Me.Label46)
        resources.ApplyResources(Me.GrpAuto, "GrpAuto")
        Me.GrpAuto.Name = "GrpAuto"
        Me.GrpAuto.TabStop = False
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'ComboAutoCyc
        '
        Me.ComboAutoCyc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAutoCyc.FormattingEnabled = True
        Me.ComboAutoCyc.Items.AddRange(New Object() {resources.GetString("ComboAutoCyc.Items"), resources.GetString("ComboAutoCyc.Items1")})
        resources.ApplyResources(Me.ComboAutoCyc, "ComboAutoCyc")
        Me.ComboAutoCyc.Name = "ComboAutoCyc"
        '
        'ComboAutoChg
        '
        Me.ComboAutoChg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAutoChg.FormattingEnabled = True
        Me.ComboAutoChg.Items.AddRange(New Object() {resources.GetString("ComboAutoChg.Items"), resources.GetString("ComboAutoChg.Items1")})
        resources.ApplyResources(Me.ComboAutoChg, "ComboAutoChg")
        Me.ComboAutoChg.Name = "ComboAutoChg"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'GrpAct
        '
        Me.GrpAct.Controls.Add(Me.BtnGrpExe)
        Me.GrpAct.Controls.Add(Me.ComboGrpAct)
        Me.GrpAct.Controls.Add(Me.Label9)
        Me.GrpAct.Controls.Add(Me.ComboGrpNo)
        Me.GrpAct.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.GrpAct, "GrpAct")
        Me.GrpAct.Name = "GrpAct"
        Me.GrpAct.TabStop = False
        '
        'BtnGrpExe
        '
        resources.ApplyResources(Me.BtnGrpExe, "BtnGrpExe")
        Me.BtnGrpExe.Name = "BtnGrpExe"
        Me.BtnGrpExe.UseVisualStyleBackColor = True
        '
        'ComboGrpAct
        '
        Me.ComboGrpAct.DropDownHeight = 160
        Me.ComboGrpAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGrpAct.FormattingEnabled = True
        resources.ApplyResources(Me.ComboGrpAct, "ComboGrpAct")
        Me.ComboGrpAct.Name = "ComboGrpAct"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'ComboGrpNo
        '
        Me.ComboGrpNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGrpNo.FormattingEnabled = True
        resources.ApplyResources(Me.ComboGrpNo, "ComboGrpNo")
        Me.ComboGrpNo.Name = "ComboGrpNo"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'TpMenu11
        '
        Me.TpMenu11.Controls.Add(Me.PnlPh)
        Me.TpMenu11.Controls.Add(Me.Label84)
        resources.ApplyResources(Me.TpMenu11, "TpMenu11")
        Me.TpMenu11.Name = "TpMenu11"
        Me.TpMenu11.UseVisualStyleBackColor = True
        '
        'PnlPh
        '
        Me.PnlPh.BackColor = System.Drawing.SystemColors.Control
        Me.PnlPh.Controls.Add(Me.SplitPh)
        resources.ApplyResources(Me.PnlPh, "PnlPh")
        Me.PnlPh.Name = "PnlPh"
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        '
        'TpMenu12
        '
        Me.TpMenu12.Controls.Add(Me.Panel3)
        Me.TpMenu12.Controls.Add(Me.Label100)
        resources.ApplyResources(Me.TpMenu12, "TpMenu12")
        Me.TpMenu12.Name = "TpMenu12"
        Me.TpMenu12.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.SplitPhAlarm)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.Name = "Label100"
        '
        'TpMenu6
        '
        Me.TpMenu6.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu6.Controls.Add(Me.GBoxRcdSub)
        Me.TpMenu6.Controls.Add(Me.GBoxRcdScd)
        Me.TpMenu6.Controls.Add(Me.Label2)
        Me.TpMenu6.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.TpMenu6, "TpMenu6")
        Me.TpMenu6.Name = "TpMenu6"
        Me.TpMenu6.UseVisualStyleBackColor = True
        '
        'GBoxRcdSub
        '
        Me.GBoxRcdSub.BackColor = System.Drawing.SystemColors.Control
        Me.GBoxRcdSub.Controls.Add(Me.UpdRcdSubDI)
        Me.GBoxRcdSub.Controls.Add(Me.Label58)
        Me.GBoxRcdSub.Controls.Add(Me.LblSubDI)
        Me.GBoxRcdSub.Controls.Add(Me.ComboRcdSubTmg)
        Me.GBoxRcdSub.Controls.Add(Me.Label55)
        Me.GBoxRcdSub.Controls.Add(Me.ComboRcdSubPre)
        Me.GBoxRcdSub.Controls.Add(Me.Label54)
        Me.GBoxRcdSub.Controls.Add(Me.ComboRcdSubCyc)
        Me.GBoxRcdSub.Controls.Add(Me.Label53)
        resources.ApplyResources(Me.GBoxRcdSub, "GBoxRcdSub")
        Me.GBoxRcdSub.Name = "GBoxRcdSub"
        Me.GBoxRcdSub.TabStop = False
        '
        'UpdRcdSubDI
        '
        resources.ApplyResources(Me.UpdRcdSubDI, "UpdRcdSubDI")
        Me.UpdRcdSubDI.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.UpdRcdSubDI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpdRcdSubDI.Name = "UpdRcdSubDI"
        Me.UpdRcdSubDI.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.ForeColor = System.Drawing.Color.Red
        Me.Label58.Name = "Label58"
        '
        'LblSubDI
        '
        resources.ApplyResources(Me.LblSubDI, "LblSubDI")
        Me.LblSubDI.Name = "LblSubDI"
        '
        'ComboRcdSubTmg
        '
        Me.ComboRcdSubTmg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRcdSubTmg.FormattingEnabled = True
        resources.ApplyResources(Me.ComboRcdSubTmg, "ComboRcdSubTmg")
        Me.ComboRcdSubTmg.Name = "ComboRcdSubTmg"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'ComboRcdSubPre
        '
        Me.ComboRcdSubPre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRcdSubPre.FormattingEnabled = True
        Me.ComboRcdSubPre.Items.AddRange(New Object() {resources.GetString("ComboRcdSubPre.Items"), resources.GetString("ComboRcdSubPre.Items1")})
        resources.ApplyResources(Me.ComboRcdSubPre, "ComboRcdSubPre")
        Me.ComboRcdSubPre.Name = "ComboRcdSubPre"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'ComboRcdSubCyc
        '
        Me.ComboRcdSubCyc.BackColor = System.Drawing.SystemColors.Window
        Me.ComboRcdSubCyc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRcdSubCyc.FormattingEnabled = True
        Me.ComboRcdSubCyc.Items.AddRange(New Object() {resources.GetString("ComboRcdSubCyc.Items"), resources.GetString("ComboRcdSubCyc.Items1"), resources.GetString("ComboRcdSubCyc.Items2"), resources.GetString("ComboRcdSubCyc.Items3"), resources.GetString("ComboRcdSubCyc.Items4"), resources.GetString("ComboRcdSubCyc.Items5"), resources.GetString("ComboRcdSubCyc.Items6"), resources.GetString("ComboRcdSubCyc.Items7"), resources.GetString("ComboRcdSubCyc.Items8"), resources.GetString("ComboRcdSubCyc.Items9"), resources.GetString("ComboRcdSubCyc.Items10"), resources.GetString("ComboRcdSubCyc.Items11"), resources.GetString("ComboRcdSubCyc.Items12"), resources.GetString("ComboRcdSubCyc.Items13"), resources.GetString("ComboRcdSubCyc.Items14"), resources.GetString("ComboRcdSubCyc.Items15"), resources.GetString("ComboRcdSubCyc.Items16"), resources.GetString("ComboRcdSubCyc.Items17")})
        resources.ApplyResources(Me.ComboRcdSubCyc, "ComboRcdSubCyc")
        Me.ComboRcdSubCyc.Name = "ComboRcdSubCyc"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'GBoxRcdScd
        '
        Me.GBoxRcdScd.BackColor = System.Drawing.SystemColors.Control
        Me.GBoxRcdScd.Controls.Add(Me.DatePickEd)
        Me.GBoxRcdScd.Controls.Add(Me.DatePickSt)
        Me.GBoxRcdScd.Controls.Add(Me.Label57)
        Me.GBoxRcdScd.Controls.Add(Me.GroupBox19)
        Me.GBoxRcdScd.Controls.Add(Me.Label10)
        Me.GBoxRcdScd.Controls.Add(Me.Label6)
        Me.GBoxRcdScd.Controls.Add(Me.ComboRcdScdFlg)
        Me.GBoxRcdScd.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.GBoxRcdScd, "GBoxRcdScd")
        Me.GBoxRcdScd.Name = "GBoxRcdScd"
        Me.GBoxRcdScd.TabStop = False
        '
        'DatePickEd
        '
        resources.ApplyResources(Me.DatePickEd, "DatePickEd")
        Me.DatePickEd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePickEd.MaxDate = New Date(2099, OFFSET_CAL, 31, 0, 0, 0, 0)
        Me.DatePickEd.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DatePickEd.Name = "DatePickEd"
        Me.DatePickEd.ShowUpDown = True
        Me.DatePickEd.Value = New Date(2009, 7, 22, 0, 0, 0, 0)
        '
        'DatePickSt
        '
        resources.ApplyResources(Me.DatePickSt, "DatePickSt")
        Me.DatePickSt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePickSt.MaxDate = New Date(2099, OFFSET_CAL, 31, 0, 0, 0, 0)
        Me.DatePickSt.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DatePickSt.Name = "DatePickSt"
        Me.DatePickSt.ShowUpDown = True
        Me.DatePickSt.Value = New Date(2009, 7, 22, 0, 0, 0, 0)
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.ForeColor = System.Drawing.Color.Red
        Me.Label57.Name = "Label57"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.CboxEveryday)
        Me.GroupBox19.Controls.Add(Me.CBoxWeek7)
        Me.GroupBox19.Controls.Add(Me.CBoxWeek6)
        Me.GroupBox19.Controls.Add(Me.CBoxWeek5)
        Me.GroupBox19.Controls.Add(Me.CBoxWeek4)
        Me.GroupBox19.Controls.Add(Me.CBoxWeek1)
        Me.GroupBox19.Controls.Add(Me.CBoxWeek3)
        Me.GroupBox19.Controls.Add(Me.CBoxWeek2)
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'CboxEveryday
        '
        resources.ApplyResources(Me.CboxEveryday, "CboxEveryday")
        Me.CboxEveryday.Name = "CboxEveryday"
        Me.CboxEveryday.UseVisualStyleBackColor = True
        '
        'CBoxWeek7
        '
        resources.ApplyResources(Me.CBoxWeek7, "CBoxWeek7")
        Me.CBoxWeek7.Name = "CBoxWeek7"
        Me.CBoxWeek7.UseVisualStyleBackColor = True
        '
        'CBoxWeek6
        '
        resources.ApplyResources(Me.CBoxWeek6, "CBoxWeek6")
        Me.CBoxWeek6.Name = "CBoxWeek6"
        Me.CBoxWeek6.UseVisualStyleBackColor = True
        '
        'CBoxWeek5
        '
        resources.ApplyResources(Me.CBoxWeek5, "CBoxWeek5")
        Me.CBoxWeek5.Name = "CBoxWeek5"
        Me.CBoxWeek5.UseVisualStyleBackColor = True
        '
        'CBoxWeek4
        '
        resources.ApplyResources(Me.CBoxWeek4, "CBoxWeek4")
        Me.CBoxWeek4.Name = "CBoxWeek4"
        Me.CBoxWeek4.UseVisualStyleBackColor = True
        '
        'CBoxWeek1
        '
        resources.ApplyResources(Me.CBoxWeek1, "CBoxWeek1")
        Me.CBoxWeek1.Name = "CBoxWeek1"
        Me.CBoxWeek1.UseVisualStyleBackColor = True
        '
        'CBoxWeek3
        '
        resources.ApplyResources(Me.CBoxWeek3, "CBoxWeek3")
        Me.CBoxWeek3.Name = "CBoxWeek3"
        Me.CBoxWeek3.UseVisualStyleBackColor = True
        '
        'CBoxWeek2
        '
        resources.ApplyResources(Me.CBoxWeek2, "CBoxWeek2")
        Me.CBoxWeek2.Name = "CBoxWeek2"
        Me.CBoxWeek2.UseVisualStyleBackColor = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'ComboRcdScdFlg
        '
        Me.ComboRcdScdFlg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRcdScdFlg.FormattingEnabled = True
        Me.ComboRcdScdFlg.Items.AddRange(New Object() {resources.GetString("ComboRcdScdFlg.Items"), resources.GetString("ComboRcdScdFlg.Items1")})
        resources.ApplyResources(Me.ComboRcdScdFlg, "ComboRcdScdFlg")
        Me.ComboRcdScdFlg.Name = "ComboRcdScdFlg"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.ComboRcdMainCyc)
        Me.GroupBox2.Controls.Add(Me.ComboRcdMainOW)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ComboRcdMainFile)
        Me.GroupBox2.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'ComboRcdMainCyc
        '
        Me.ComboRcdMainCyc.BackColor = System.Drawing.SystemColors.Window
        Me.ComboRcdMainCyc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRcdMainCyc.FormattingEnabled = True
        Me.ComboRcdMainCyc.Items.AddRange(New Object() {resources.GetString("ComboRcdMainCyc.Items"), resources.GetString("ComboRcdMainCyc.Items1"), resources.GetString("ComboRcdMainCyc.Items2"), resources.GetString("ComboRcdMainCyc.Items3"), resources.GetString("ComboRcdMainCyc.Items4"), resources.GetString("ComboRcdMainCyc.Items5"), resources.GetString("ComboRcdMainCyc.Items6"), resources.GetString("ComboRcdMainCyc.Items7"), resources.GetString("ComboRcdMainCyc.Items8"), resources.GetString("ComboRcdMainCyc.Items9"), resources.GetString("ComboRcdMainCyc.Items10"), resources.GetString("ComboRcdMainCyc.Items11"), resources.GetString("ComboRcdMainCyc.Items12"), resources.GetString("ComboRcdMainCyc.Items13"), resources.GetString("ComboRcdMainCyc.Items14"), resources.GetString("ComboRcdMainCyc.Items15"), resources.GetString("ComboRcdMainCyc.Items16"), resources.GetString("ComboRcdMainCyc.Items17")})
        resources.ApplyResources(Me.ComboRcdMainCyc, "ComboRcdMainCyc")
        Me.ComboRcdMainCyc.Name = "ComboRcdMainCyc"
        '
        'ComboRcdMainOW
        '
        Me.ComboRcdMainOW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRcdMainOW.FormattingEnabled = True
        Me.ComboRcdMainOW.Items.AddRange(New Object() {resources.GetString("ComboRcdMainOW.Items"), resources.GetString("ComboRcdMainOW.Items1")})
        resources.ApplyResources(Me.ComboRcdMainOW, "ComboRcdMainOW")
        Me.ComboRcdMainOW.Name = "ComboRcdMainOW"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'ComboRcdMainFile
        '
        Me.ComboRcdMainFile.BackColor = System.Drawing.SystemColors.Window
        Me.ComboRcdMainFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRcdMainFile.FormattingEnabled = True
        resources.ApplyResources(Me.ComboRcdMainFile, "ComboRcdMainFile")
        Me.ComboRcdMainFile.Name = "ComboRcdMainFile"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TpMenu7
        '
        Me.TpMenu7.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu7.Controls.Add(Me.SplitContainer3)
        Me.TpMenu7.Controls.Add(Me.Label31)
        resources.ApplyResources(Me.TpMenu7, "TpMenu7")
        Me.TpMenu7.Name = "TpMenu7"
        Me.TpMenu7.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'TpMenu8
        '
        Me.TpMenu8.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu8.Controls.Add(Me.SplitFtp)
        Me.TpMenu8.Controls.Add(Me.Label44)
        Me.TpMenu8.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.TpMenu8, "TpMenu8")
        Me.TpMenu8.Name = "TpMenu8"
        Me.TpMenu8.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'TpMenu9
        '
        Me.TpMenu9.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu9.Controls.Add(Me.GrpAiSys)
        Me.TpMenu9.Controls.Add(Me.Label59)
        Me.TpMenu9.Controls.Add(Me.GroupBox16)
        Me.TpMenu9.Controls.Add(Me.GrpModMst)
        resources.ApplyResources(Me.TpMenu9, "TpMenu9")
        Me.TpMenu9.Name = "TpMenu9"
        Me.TpMenu9.UseVisualStyleBackColor = True
        '
        'GrpAiSys
        '
        Me.GrpAiSys.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.GrpAiSys, "GrpAiSys")
        Me.GrpAiSys.Name = "GrpAiSys"
        Me.GrpAiSys.TabStop = False
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'GrpModMst
        '
        Me.GrpModMst.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.GrpModMst, "GrpModMst")
        Me.GrpModMst.Name = "GrpModMst"
        Me.GrpModMst.TabStop = False
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.SplitContainer9)
        Me.TabPage12.Controls.Add(Me.Label118)
        resources.ApplyResources(Me.TabPage12, "TabPage12")
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label118, "Label118")
        Me.Label118.Name = "Label118"
        '
        'TpMenu10
        '
        Me.TpMenu10.BackColor = System.Drawing.Color.Transparent
        Me.TpMenu10.Controls.Add(Me.GBoxJump)
        Me.TpMenu10.Controls.Add(Me.GroupBox17)
        Me.TpMenu10.Controls.Add(Me.Label45)
        Me.TpMenu10.Controls.Add(Me.GroupBox22)
        resources.ApplyResources(Me.TpMenu10, "TpMenu10")
        Me.TpMenu10.Name = "TpMenu10"
        Me.TpMenu10.UseVisualStyleBackColor = True
        '
        'GBoxJump
        '
        Me.GBoxJump.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.GBoxJump, "GBoxJump")
        Me.GBoxJump.Name = "GBoxJump"
        Me.GBoxJump.TabStop = False
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox17.Controls.Add(Me.ComboTimeFmt)
        Me.GroupBox17.Controls.Add(Me.Label4)
        Me.GroupBox17.Controls.Add(Me.ComboSecurity)
        Me.GroupBox17.Controls.Add(Me.ComboLang)
        Me.GroupBox17.Controls.Add(Me.Label17)
        Me.GroupBox17.Controls.Add(Me.Label89)
        Me.GroupBox17.Controls.Add(Me.ComboActMode)
        Me.GroupBox17.Controls.Add(Me.ComboFileFmt)
        Me.GroupBox17.Controls.Add(Me.Label64)
        Me.GroupBox17.Controls.Add(Me.Label87)
        Me.GroupBox17.Controls.Add(Me.Label66)
        Me.GroupBox17.Controls.Add(Me.Label74)
        Me.GroupBox17.Controls.Add(Me.ComboFKey)
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'ComboTimeFmt
        '
        Me.ComboTimeFmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTimeFmt.FormattingEnabled = True
        Me.ComboTimeFmt.Items.AddRange(New Object() {resources.GetString("ComboTimeFmt.Items"), resources.GetString("ComboTimeFmt.Items1"), resources.GetString("ComboTimeFmt.Items2"), resources.GetString("ComboTimeFmt.Items3")})
        resources.ApplyResources(Me.ComboTimeFmt, "ComboTimeFmt")
        Me.ComboTimeFmt.Name = "ComboTimeFmt"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'ComboSecurity
        '
        Me.ComboSecurity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSecurity.FormattingEnabled = True
        Me.ComboSecurity.Items.AddRange(New Object() {resources.GetString("ComboSecurity.Items"), resources.GetString("ComboSecurity.Items1")})
        resources.ApplyResources(Me.ComboSecurity, "ComboSecurity")
        Me.ComboSecurity.Name = "ComboSecurity"
        '
        'ComboLang
        '
        Me.ComboLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLang.FormattingEnabled = True
        resources.ApplyResources(Me.ComboLang, "ComboLang")
        Me.ComboLang.Name = "ComboLang"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label89
        '
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'ComboActMode
        '
        Me.ComboActMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboActMode.FormattingEnabled = True
        resources.ApplyResources(Me.ComboActMode, "ComboActMode")
        Me.ComboActMode.Name = "ComboActMode"
        '
        'ComboFileFmt
        '
        Me.ComboFileFmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFileFmt.FormattingEnabled = True
        resources.ApplyResources(Me.ComboFileFmt, "ComboFileFmt")
        Me.ComboFileFmt.Name = "ComboFileFmt"
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'Label87
        '
        resources.ApplyResources(Me.Label87, "Label87")
        Me.Label87.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label87.Name = "Label87"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'ComboFKey
        '
        Me.ComboFKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFKey.FormattingEnabled = True
        resources.ApplyResources(Me.ComboFKey, "ComboFKey")
        Me.ComboFKey.Name = "ComboFKey"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox22.Controls.Add(Me.ComboLCD)
        Me.GroupBox22.Controls.Add(Me.Label22)
        Me.GroupBox22.Controls.Add(Me.Label28)
        Me.GroupBox22.Controls.Add(Me.UpdLcdOff)
        Me.GroupBox22.Controls.Add(Me.UpdLcdActive)
        Me.GroupBox22.Controls.Add(Me.Label81)
        Me.GroupBox22.Controls.Add(Me.UpdLcdSleep)
        Me.GroupBox22.Controls.Add(Me.Label82)
        resources.ApplyResources(Me.GroupBox22, "GroupBox22")
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.TabStop = False
        '
        'ComboLCD
        '
        Me.ComboLCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLCD.FormattingEnabled = True
        Me.ComboLCD.Items.AddRange(New Object() {resources.GetString("ComboLCD.Items"), resources.GetString("ComboLCD.Items1")})
        resources.ApplyResources(Me.ComboLCD, "ComboLCD")
        Me.ComboLCD.Name = "ComboLCD"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'UpdLcdOff
        '
        resources.ApplyResources(Me.UpdLcdOff, "UpdLcdOff")
        Me.UpdLcdOff.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UpdLcdOff.Name = "UpdLcdOff"
        Me.UpdLcdOff.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'UpdLcdActive
        '
        resources.ApplyResources(Me.UpdLcdActive, "UpdLcdActive")
        Me.UpdLcdActive.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.UpdLcdActive.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.UpdLcdActive.Name = "UpdLcdActive"
        Me.UpdLcdActive.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label81
        '
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'UpdLcdSleep
        '
        resources.ApplyResources(Me.UpdLcdSleep, "UpdLcdSleep")
        Me.UpdLcdSleep.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.UpdLcdSleep.Name = "UpdLcdSleep"
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        '
        'TabMenu11
        '
        Me.TabMenu11.Controls.Add(Me.ComboProDisp)
        Me.TabMenu11.Controls.Add(Me.Label117)
        Me.TabMenu11.Controls.Add(Me.GBoxProDisp)
        Me.TabMenu11.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.TabMenu11, "TabMenu11")
        Me.TabMenu11.Name = "TabMenu11"
        Me.TabMenu11.UseVisualStyleBackColor = True
        '
        'ComboProDisp
        '
        Me.ComboProDisp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProDisp.FormattingEnabled = True
        resources.ApplyResources(Me.ComboProDisp, "ComboProDisp")
        Me.ComboProDisp.Name = "ComboProDisp"
        '
        'Label117
        '
        resources.ApplyResources(Me.Label117, "Label117")
        Me.Label117.BackColor = System.Drawing.SystemColors.Control
        Me.Label117.Name = "Label117"
        '
        'GBoxProDisp
        '
        Me.GBoxProDisp.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.GBoxProDisp, "GBoxProDisp")
        Me.GBoxProDisp.Name = "GBoxProDisp"
        Me.GBoxProDisp.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.Panel8.Controls.Add(Me.Label116)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Label116, "Label116")
        Me.Label116.Name = "Label116"
        '
        'CMenuDgv
        '
        Me.CMenuDgv.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMenuDgv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMenuCopy, Me.CMenuPaste})
        Me.CMenuDgv.Name = "CMenuDgv"
        resources.ApplyResources(Me.CMenuDgv, "CMenuDgv")
        '
        'CMenuCopy
        '
        Me.CMenuCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMenuCopy.Name = "CMenuCopy"
        resources.ApplyResources(Me.CMenuCopy, "CMenuCopy")
        '
        'CMenuPaste
        '
        Me.CMenuPaste.Name = "CMenuPaste"
        resources.ApplyResources(Me.CMenuPaste, "CMenuPaste")
        '
        'FormChild
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ControlBox = False
        Me.Controls.Add(Me.TabSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormChild"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitConst.Panel1.ResumeLayout(False)
        Me.SplitConst.Panel2.ResumeLayout(False)
        CType(Me.SplitConst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitConst.ResumeLayout(False)
        CType(Me.SplitCal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitCal.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        Me.GBoxDI.ResumeLayout(False)
        Me.GBoxDI.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GBoxPhDI.ResumeLayout(False)
        Me.GBoxPhDI.PerformLayout()
        Me.SplitFtp.Panel1.ResumeLayout(False)
        Me.SplitFtp.Panel2.ResumeLayout(False)
        CType(Me.SplitFtp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitFtp.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.UpdKaCyc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.UpdSntpCyc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPh.Panel1.ResumeLayout(False)
        CType(Me.SplitPh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPh.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.UpdOutputHi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdOutputLo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdCalibInter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.UpdPhDp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdCableRev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPhAlarm.Panel1.ResumeLayout(False)
        Me.SplitPhAlarm.Panel2.ResumeLayout(False)
        CType(Me.SplitPhAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPhAlarm.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabRID.ResumeLayout(False)
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.PnlMbRTU.ResumeLayout(False)
        Me.PnlMbRTU.PerformLayout()
        Me.PnlMbCycle.ResumeLayout(False)
        Me.PnlMbCycle.PerformLayout()
        Me.PnlMbMaster.ResumeLayout(False)
        Me.PnlMbMaster.PerformLayout()
        CType(Me.UpdMbTout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdMbSt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSelect.ResumeLayout(False)
        Me.TpMenu1.ResumeLayout(False)
        Me.TpMenu2.ResumeLayout(False)
        Me.TpMenu3.ResumeLayout(False)
        Me.TpMenu4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.UpdCalT2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdCalT1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.UpdCalStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdCalZval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdCalStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.UpdCalSno3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdCalSno2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdCalSno1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TpMenu5.ResumeLayout(False)
        Me.PnlDisp.ResumeLayout(False)
        Me.GrpAuto.ResumeLayout(False)
        Me.GrpAuto.PerformLayout()
        Me.GrpAct.ResumeLayout(False)
        Me.GrpAct.PerformLayout()
        Me.TpMenu11.ResumeLayout(False)
        Me.PnlPh.ResumeLayout(False)
        Me.TpMenu12.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TpMenu6.ResumeLayout(False)
        Me.GBoxRcdSub.ResumeLayout(False)
        Me.GBoxRcdSub.PerformLayout()
        CType(Me.UpdRcdSubDI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBoxRcdScd.ResumeLayout(False)
        Me.GBoxRcdScd.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TpMenu7.ResumeLayout(False)
        Me.TpMenu8.ResumeLayout(False)
        Me.TpMenu9.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TpMenu10.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        CType(Me.UpdLcdOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdLcdActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpdLcdSleep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMenu11.ResumeLayout(False)
        Me.TabMenu11.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.CMenuDgv.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
