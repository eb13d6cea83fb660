' Holds the program-wide constants, shared global state and lookup tables used by the forms and
' the Modbus code. Count and size constants fix the bounds of the global arrays declared here.
' RET_OK and RET_NG are the status codes the communication functions return. The parameter tables,
' formula copies, culture settings, DataTables and most string arrays have no initializer here, so
' they are Nothing or empty until assigned at runtime. stInpTypTbl, stColorTbl and stFuncTbl are
' small record structures whose constructors build table entries.
Option Explicit On
Option Strict On

Imports System.Drawing
Imports System.Data
Imports ParameterLoader.SystemStructure
Imports ParameterLoader.ParameterStructure
Imports ParameterLoader.FormulaStructure

Module PublicDefine
    Public Const FID_XML = "1.41"

    ' The engineer password is kept only as its PBKDF2 hash (HMAC-SHA256, 100000 rounds, this salt),
    ' in Base64; DlgEngineer hashes the typed word, in upper case, the same way.
    Public Const PASSWORD_ENG = "lEb0hU4OyObCd9fbsLmxMDIlga7e4PMQfaLhSASZhMF="
    Public Const PASSWORD_ENG_SALT = "VRWAJf4Tp3NuybtKO53rQO=="
    Public Const PASSWORD_PH = "MODE"
    Public Const REG_PH = "mode"

    Public frmChild As FormChild        ' 子ウィンドウ
    Public gSetupPath As String         ' setupﾌｧｲﾙパス

    ''' <summary>
    ''' Each of these is a single shared instance, so a change made through one form is seen by
    ''' every module that reads it.
    ''' </summary>
    Public gSystemTbl As stSystemTbl

    Public gParamTbl As stParamTbl

    Public gFormulaTbl As stFormulaTbl

    ' 選択された数式スクラップ
    Public wkFormula As stCalFormulaCh
    ' 編集中の数式スクラップ
    Public cbFormula As stCalFormulaCh

    ''' <summary>
    ''' Holds a culture name such as CULTURE_JP. GetModbusErrStr and RcvModbusAns pass it to
    ''' GetXmlMsg to choose the message language.
    ''' </summary>
    Public gCulture As String
    Public gCultDp As String            '数値表示用小数点記号

    ' RAI有効（0:RAI無効／1:RAI有効）
    Public gRAIflg As Integer

    ' pH/RH有効（0:pH/RH無）
    Public gPHflg As Integer

    ' MS有効（0:MS無）
    Public gMSflg As Integer

    ' gMSflg の値（Modbus の機種）
    Public Enum eMachineType As Integer
        RAICHU = 0
        ACROSS = 1
        MASTER = 2
    End Enum

    ' 論理式の演算子コード（STR_OPE2 の順、1 から）
    Public Enum OPE As Integer
        Sprt = 9
    End Enum

    ''' <summary>
    ''' ModbusSendWordData can also return a positive device error code, so a result that is neither
    ''' RET_OK nor RET_NG is such a code.
    ''' </summary>
    Public Const RET_OK = 0
    Public Const RET_NG = -1

    Public Const CH_INP_MAX = 12
    Public Const CH_CAL_MAX = 36
    ''' <summary>
    ''' 12 + 36 = 48, the same value as COM_CNT.
    ''' </summary>
    Public Const CH_NML_MAX = (CH_INP_MAX + CH_CAL_MAX)
    Public Const CH_RAI_MAX = 6
    Public Const RAI_CNT = CH_RAI_MAX
    Public Const CH_MAX = 84

    Public Const CH_PH_MAX = 2
    Public Const CH_PH_ALM_MAX = CH_PH_MAX
    ''' <summary>
    ''' Three entries per pH alarm channel: 2 × 3 = 6.
    ''' </summary>
    Public Const PH_ERR_MAX = (CH_PH_ALM_MAX * 3)

    Public Const MODMST_CNT = 12
    Public Const ADRMST_CNT = 16
    Public Const PRODSP_CNT = 8

    Public Const SP_DSTN_NUM As Integer = 20   '通信ｻﾌﾞｲﾝﾀｰﾊﾞﾙ数

    Public Const MODMST1_CNT As Integer = 24
    Public Const MODMST2_CNT As Integer = 12
    Public Const MODMST3_CNT As Integer = 8
    Public Const MODMST4_CNT As Integer = 24

    Public Const USR_UNIT_NUM As Integer = 20

    ' 単位サイズ
    Public Const UNIT_SIZE As Integer = 8

    ' ファイル名サイズ
    Public Const FNAME_SIZE As Integer = 32

    Public Const TAG_SIZE As Integer = 8

    Public Const DTAG_SIZE As Integer = 52

    Public Const MSG_CNT As Integer = 20
    Public Const MSG_SIZE As Integer = 16


    Public Const FTP_CNT As Integer = 20
    Public Const URL_SIZE As Integer = 32

    '最大・最小値
    Public Const SHORT_MAX As Short = 32000
    ''' <summary>
    ''' Together with SHORT_MAX this gives limits of ±32000, narrower than the Short range of -32768
    ''' to 32767.
    ''' </summary>
    Public Const SHORT_MIN As Short = -32000

    Public Const BNAME_SIZE As Integer = 8
    Public Const K_TBL_CNT As Integer = 100
    Public Const Q_TBL_CNT As Integer = 100
    Public Const IF_TBL_CNT As Integer = 100
    Public Const DI_CNT As Integer = 9
    Public Const DO_CNT As Integer = 16

    Public Const COM_CNT = 48
    Public Const COM_CNT2 = 36
    Public Const ALM_REG_CNT = 4

    Public Const JUMP_CNT = 8
    Public Const TMR_T_CNT = 6
    Public Const TMR_U_CNT = 2

    Public Const PL_CNT = 9

    ''' <summary>
    ''' Highest station number allowed here; the Modbus functions themselves only reject stno above
    ''' 255, through CByte.
    ''' </summary>
    Public Const STNO_MAX = 247
    Public Const PH_DI_CNT = 2

    Public Const ADR_MAX = 9999
    Public Const MST_LEN_MAX = 16

    Public Const WID_MAX As Integer = 24

    ''' <summary>
    ''' These three sizes are counts of items and characters, not upper bounds of an array.
    ''' </summary>
    Public Const GRP_CNT As Integer = 7			    '表示数
    Public Const GRP_CH_CNT As Integer = 12		    '表示ch数
    Public Const GRP_NSIZE As Integer = 24			'名称長さ


    '===============================================================================================
    Public Const FNAME_SETUP As String = "Setup"                'Setup設定ファイル名
    Public Const FNAME_MODDPS As String = "modprm"              'Modbus通信設定ファイル
    Public Const EXT_DPS As String = ".dps"
    Public Const EXT_DSH As String = ".dsh"
    Public Const PGDATA_FOLDER As String = "Recorder"   'パラメータ用データ格納フォルダ
    Public Const SHDATA_FOLDER As String = "pHmeter"    'pHmeterパラメータ用データ格納フォルダ
    Public Const SHPROJT_TITLE As String = "SH2500"     'パラメータ設定可能タイトル名

    Public Const CN_ALRELIA = "Northfield Controls"
    Public Const CN_DELTA = "Bluestone Systems"
    Public Const CN_LORBEDEX = "Cedar Measurement Corp."
    Public Const CN_IXRETRO = "Redwood Sensors"
    Public Const CN_TORLAFEN = "Harbor Gauge Works"
    Public Const CN_ZENVELIA = "Summit Meters GmbH"
    Public Const CN_CALTETO = ""            'ｶｽﾀﾑ

    '===============================================================================================

    Public FMT_TIME As String = "HH:mm:ss"
    Public FMT_DATE As String = "yyyy/MM/dd"

    ''' <summary>
    ''' Windows code page numbers usable with Encoding.GetEncoding: 932 for Shift-JIS and 949 for
    ''' Korean.
    ''' </summary>
    Public Const CODE_SHIFT_JIS = 932
    Public Const CPID_KSC5601 = 949

#Region "Language"
    ''' <summary>
    ''' Standard .NET culture names in language-region form.
    ''' </summary>
    Public Const CULTURE_JP = "ja-JP"
    Public Const CULTURE_EN = "en-US"
    Public Const CULTURE_CZ = "cs-CZ"               'Czech Republic
    Public Const CULTURE_CN = "zh-CN"               'Simplified Chinese  zh-CN
    Public Const CULTURE_KR = "ko-KR"               'Korean
#End Region

#Region "Combo Table"

    ''' <summary>
    ''' Declared with upper bound COM_CNT, so it has 49 elements (0–48), one more than aryInpCh,
    ''' which is declared with bound COM_CNT - 1.
    ''' </summary>
    Public ProgChTable(COM_CNT) As String

    ''' <summary>
    ''' Upper bound CH_PH_MAX gives three elements, while the two DI tables use count - 1 and hold
    ''' exactly 9 and 2 elements.
    ''' </summary>
    Public ProgPhChTable(CH_PH_MAX) As String
    Public ProgDiTable(DI_CNT - 1) As String
    Public ProgPhDiTable(PH_DI_CNT - 1) As String

    ''' <summary>
    ''' 45 entries that are not in numeric order, so an index and its value differ: index 0 holds 2
    ''' and index 7 holds 15.
    ''' </summary>
    Public JUMPCODE As Integer() = {
       2, 3, 6, 5, 7, 8, 4,
       15, 16,
       57, 56, 58, 59, 55,
       12, 13, 14,
       62,
       9, 10, 11,
       18, 17, 20,
       63,
       22, 23, 24, 25, 26,
       28, 29,
       64,
       30, 31, 32, 33, 34, 35,
       37,
       61,
       51, 52, 53, 54
    }

    ''' <summary>
    ''' The same date shown four ways, at indexes 0 to 3 in the order of the trailing codes C0 to
    ''' C3.
    ''' </summary>
    Public DateFmtTbl As String() =
            {
                "(2009/01/31)",         ' 10-C0
                "(01/31/2009)",         ' 10-C1
                "(31-Jan-09)",          ' 10-C2
                "(Jan-31-09)"           ' 10-C3
            }

    ''' <summary>
    ''' None of these DataTables has an initializer, so each is Nothing until built.
    ''' </summary>
    Public RecTypTable As DataTable         '記録ﾀｲﾌﾟ 
    Public SclTable As DataTable            'ｽｹｰﾙNo.
    Public SclGenTable As DataTable
    Public TimingTable As DataTable
    Public GrpTable As DataTable            'ｸﾞﾙｰﾌﾟ
    Public RjcTable As DataTable            '基準接点補償
    Public AlmActTable As DataTable         'ｱﾗｰﾑ動作
    Public FtpLvTable As DataTable          'FTPログレベル
    Public SDTypeTable As DataTable
    Public CnctTypTable As DataTable        '通信機種
    Public CnctChTable As DataTable         '通信ch
    Public SclNoTable As DataTable          'スケールNo.
    Public ModeTable As DataTable           '無/有

    ' pHテーブル
    Public PhAlmTable As DataTable          'pH用アラームNo.
    Public PhCurTable As DataTable          'pH用電源周波数
    Public PhDiTable As DataTable           'pH用DINo.
    Public PhDoTable As DataTable           'pH用DONo.

#End Region

    Public UnitTbl As String()
    Public JumpTbl As String()
    Public JumpSHTbl As String()
    Public GeneralTbl As String()
    Public LogiOpeTbl As String()

#Region "Input Type"

    Public strTo As String

    Public Const CTBL_MAX = 16
    ''' <summary>
    ''' Nothing until assigned; the entries use the stInpTypTbl constructor below.
    ''' </summary>
    Public InpTypTbl As stInpTypTbl()

    Public Structure stInpTypTbl
        Public typ As String
        Public rngL As String
        Public rngH As String
        Public unit As String
        Public dpt As Integer
        Public code As Integer
        '
        ' Constructor
        '
        Sub New(ByVal a1 As String, ByVal a2 As String, ByVal a3 As String, ByVal a4 As String, ByVal a5 As String, ByVal a6 As Integer)
            ' a5 goes through CInt, so "2" gives dpt 2 and text that is not a number throws
            ' InvalidCastException.
            typ = a1
            rngL = a2
            rngH = a3
            unit = a4
            dpt = CInt(a5)
            code = a6
        End Sub

    End Structure

    ''' <summary>
    ''' These are variables rather than constants, so the file names can be reassigned at runtime.
    ''' </summary>
    Public FXML_SETING As String = "XmlSetting.xml"
    Public FNAME_XML As String = "XmlfMsg.xml"


#End Region

    ' 数値表示フォーマット
    Public FMT_DP As String() = {
        "#0",
        "#0.0",
        "#0.00",
        "#0.000",
        "#0.0000"
        }

    ''' <summary>
    ''' Whole-hour offsets from -12:00 to +14:00 fill indexes 0–26, with +00:00 at 12. The four
    ''' fractional offsets follow at 27–30, so the table is not sorted by offset.
    ''' </summary>
    Public TZONE_TBL As String() = {
        "-12:00",
        "-11:00",
        "-10:00",
        "-09:00",
        "-08:00",
        "-07:00",
        "-06:00",
        "-05:00",
        "-04:00",
        "-03:00",
        "-02:00",
        "-01:00",
        "+00:00",
        "+01:00",
        "+02:00",
        "+03:00",
        "+04:00",
        "+05:00",
        "+06:00",
        "+07:00",
        "+08:00",
        "+09:00",
        "+10:00",
        "+11:00",
        "+12:00",
        "+13:00",
        "+14:00",
        "+04:30",
        "+05:45",
        "+05:30",
        "+09:30"
        }

#Region "Color Define"
    Structure stColorTbl
        Public cname As String
        Public bgcl As Color
        Public fgcl As Color
        '
        ' Constructor
        '
        Sub New(ByVal a1 As String, ByVal a2 As Color, ByVal a3 As Color)
            cname = a1
            bgcl = a2
            fgcl = a3
        End Sub
    End Structure

    ''' <summary>
    ''' Upper bound CTBL_MAX - 1 gives exactly 16 entries, indexed 0 to 15.
    ''' </summary>
    Public ColorTbl(CTBL_MAX - 1) As stColorTbl

#End Region

    ' ｺﾝﾄﾛｰﾙﾌｧｲﾙ入力チャンネル選択肢文字列
    Public aryInpCh(COM_CNT - 1) As String
    Public aryInpDI(PL_CNT - 1) As String
    ''' <summary>
    ''' Upper bound 3 gives four elements; aryInpWNo matches it.
    ''' </summary>
    Public aryInpComNo(3) As String       'ｺﾝﾄﾛｰﾙﾌｧｲﾙ
    Public aryInpComCh(COM_CNT - 1) As String
    Public aryInpK(K_TBL_CNT - 1) As String
    Public aryInpK2(K_TBL_CNT - 1) As String
    Public aryInpS(2) As String
    Public aryInpTmr(TMR_T_CNT + TMR_U_CNT - 1) As String
    Public aryInpWCh(COM_CNT - 1) As String
    Public aryInpWNo(3) As String
    Public aryInpDO(DO_CNT - 1) As String
    Public aryInpPL(PL_CNT - 1) As String
    Public aryInpQ(IF_TBL_CNT - 1) As String
    Public aryInpIF(IF_TBL_CNT - 1) As String
    '--- Web ---
    Public aryInpAiID(5) As String
    Public aryInpAiCh(5) As String

    'ﾓﾃﾞﾑ
    Public aryInpConID(MODMST_CNT - 1) As String
    Public aryInpConAdr(ADRMST_CNT - 1) As String

    ''' <summary>
    ''' The four arithmetic operators at indexes 0 to 3.
    ''' </summary>
    Public STR_OPE As String() = {"+", "-", "*", "/"}


#Region "FunctionTable"

    Structure stFuncTbl
        Public fname As String
        Public shelp As String
        ''' <summary>
        ''' Across the table below, both arg1 and arg2 take only the values 0, 1 or 2.
        ''' </summary>
        Public arg1 As Integer
        Public arg2 As Integer
        '
        ' Constructor
        '
        Sub New(ByVal a1 As String, ByVal a2 As String, ByVal a3 As Integer, ByVal a4 As Integer)
            fname = a1
            shelp = a2
            arg1 = a3
            arg2 = a4
        End Sub
    End Structure

    ''' <summary>
    ''' 26 entries. shelp is empty in each, and arg1 is 0 only for the four PASS entries.
    ''' </summary>
    Public FuncTbl As stFuncTbl() = New stFuncTbl() {
        New stFuncTbl("ABS", "", 1, 0),
        New stFuncTbl("POW", "", 1, 1),
        New stFuncTbl("SQR", "", 1, 0),
        New stFuncTbl("LOG", "", 1, 0),
        New stFuncTbl("LN", "", 1, 0),
        New stFuncTbl("EXP", "", 1, 0),
        New stFuncTbl("RH", "", 1, 1),
        New stFuncTbl("MAXin", "", 1, 1),
        New stFuncTbl("MINin", "", 1, 1),
        New stFuncTbl("MAXto", "", 1, 1),
        New stFuncTbl("MINto", "", 1, 1),
        New stFuncTbl("AVGto", "", 1, 1),
        New stFuncTbl("MAXtm", "", 1, 2),
        New stFuncTbl("MINtm", "", 1, 2),
        New stFuncTbl("AVGtm", "", 1, 2),
        New stFuncTbl("SUM", "", 1, 2),
        New stFuncTbl("SUMsec", "", 1, 2),
        New stFuncTbl("SUMmin", "", 1, 2),
        New stFuncTbl("SUMhour", "", 1, 2),
        New stFuncTbl("FCAL", "", 1, 0),
        New stFuncTbl("RATE", "", 1, 2),
        New stFuncTbl("PASSsec", "", 0, 0),
        New stFuncTbl("PASSmin", "", 0, 0),
        New stFuncTbl("PASShour", "", 0, 0),
        New stFuncTbl("PASSday", "", 0, 0),
       New stFuncTbl("DEW", "", 1, 1)
        }

#End Region

    ''' <summary>
    ''' Each member's value equals its position, 0 to 4, and its name gives the period.
    ''' </summary>
    Public Enum PRM_FILE_CYC
        CYC_00_1hour = 0
        CYC_01_1day = 1
        CYC_02_1week = 2
        CYC_03_1month = 3
        CYC_04_1year = 4
    End Enum

    ''' <summary>
    ''' 18 members, 0 to 17, covering 100 ms to 60 min. The values are positions, not durations:
    ''' CYC_09_1min is 9.
    ''' </summary>
    Public Enum PRM_REC_CYC
    CYC_00_100ms = 0
    CYC_01_1s = 1
    CYC_02_2s = 2
    CYC_03_3s = 3
    CYC_04_5s = 4
    CYC_05_10s = 5
    CYC_06_15s = 6
    CYC_07_20s = 7
    CYC_08_30s = 8
    CYC_09_1min = 9
    CYC_10_2min = 10
    CYC_11_3min = 11
    CYC_12_5min = 12
    CYC_13_10min = 13
    CYC_14_15min = 14
    CYC_15_20min = 15
    CYC_16_30min = 16
    CYC_17_60min = 17
    End Enum


#Region "DataTable"
    Public OnOffTable As DataTable
    Public UmuTable As DataTable

    Public YesNoTable As DataTable '有無
    Public ValidTable As DataTable '無効/有効

    Public ModRegTable As DataTable   'Modbus機器指定NO

    Public DataTypeTable As DataTable 'データタイプ
#End Region

    Public gEditFlg As Boolean = True
End Module
