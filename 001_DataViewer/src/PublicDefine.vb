''' <summary>
''' Holds the program-wide shared state and constants. It has the current culture string, which
''' other modules compare against the culture codes here, and display-string tables that are filled
''' at run time. It also has number and date format patterns indexed by a setting value, file names
''' and extensions, and limits for channels and output ranges. The only logic is the color-entry
''' constructor, so every other value is read or assigned by other code. The arrays declared without
''' a size stay Nothing until something assigns them.
''' </summary>
Module PublicDefine
    ''' <summary>
    ''' Compared with the CULTURE_ constants below. The byte and string conversion routines choose
    ''' the Korean code page only when this equals CULTURE_KR, and use Shift-JIS for every other
    ''' value.
    ''' </summary>
    Public gCulture As String

    Public Structure stColorTbl
        Public cname As String
        Public bgcl As System.Drawing.Color
        Public fgcl As System.Drawing.Color
        'コンストラクタ
        Public Sub New(ByVal a1 As String, ByVal a2 As System.Drawing.Color, ByVal a3 As System.Drawing.Color)
            Me.cname = a1
            Me.bgcl = a2
            Me.fgcl = a3
        End Sub
    End Structure

    ''' <summary>
    ''' An upper bound of 15 gives 16 entries, the same count as CTBL_MAX.
    ''' </summary>
    Public ColorTbl(15) As stColorTbl

    '計測表示用色テーブル
    Public EvtTable() As String
    ''' <summary>
    ''' These tables have no size here and must be assigned before use. For example, the channel
    ''' formatter indexes ChErrTable from 0 to 4, and GeneralTbl is read at 1 for default tab names
    ''' and at 4 for default dialog titles.
    ''' </summary>
    Public AlmTable() As String
    Public OnOffTable() As String
    Public GeneralTbl() As String
    Public SubTable() As String
    Public RecTable() As String
    Public ChErrTable() As String
    Public CycTable() As String
    ''' <summary>
    ''' Indexed by a decimal-point count, so index 2 gives "0.00". The channel formatters therefore
    ''' accept counts 0 through 4 only.
    ''' </summary>
    Public FMT_DP() As String = {"0", "0.0", "0.00", "0.000", "0.0000"}
    ''' <summary>
    ''' Indexed by a date-style setting. DateFmtConv formats styles 2 and 3, which contain month
    ''' abbreviations, with US-English rules.
    ''' </summary>
    Public FMT_DATE() As String = {"yyyy/MM/dd", "dd/MM/yyyy", "d-MMM-yy", "MMM-d-yy"}
    Public FMT_TIME As String = "HH:mm:ss"

    ''' <summary>
    ''' These are relative file names, so they resolve against the process working directory when
    ''' loaded.
    ''' </summary>
    Public FXML_SETING As String = "XmlSetting.xml"
    Public FXML_LANG As String = "XmlMultiLang.xml"

    '選択リンクデータ
    Public wkLink As New DispFmtDef.stLinkData(1, 1)
    Public wkPrintOpt As DispFmtDef.stPrintOpt
    Public wkPageSet As New Drawing.Printing.PageSettings

    Public Enum enmRecType As Integer
        NONE = 0
        MAXMIN = 1
        AVE = 2
        INST = 3
    End Enum

    Public Enum enmFileType As Integer
        MAIN_MNG = 5
        MAIN_TRD = 6
        MAIN_EVT = 7
        MIAN_CMT = 8
        SUN_MNG = 9
        SUB_TRD = 10
    End Enum

    Public gEditFlg As Boolean = False

    '共通定数
    Public Const FID_XML As String = "1.41"
    Public Const RET_OK As Integer = 0
    Public Const RET_NG As Integer = -1
    Public Const FLG_ON As Integer = 1
    Public Const FLG_OFF As Integer = 0
    Public Const VM_REG_CNT As Integer = 8
    ''' <summary>
    ''' A burnout value of 129 selects signed extended-offset scaling. The formatter treats 130 as
    ''' the unsigned variant and 0 to 128 as plain decimal scaling.
    ''' </summary>
    Public Const PH_EXT_OFF As Integer = 129
    Public Const CH_INP_MAX As Integer = 12
    Public Const CH_CAL_MAX As Integer = 36
    ''' <summary>
    ''' 12 input channels plus 36 calculated channels gives 48.
    ''' </summary>
    Public Const CH_MAX As Integer = CH_INP_MAX + CH_CAL_MAX
    Public Const CH_ALM_CNT As Integer = 4
    Public Const GRP_CH_MAX As Integer = 12
    Public Const GRP_MAX As Integer = 6
    Public Const MSG_REG_MAX As Integer = 20
    Public Const CMT_STR_NUM As Integer = 52
    ''' <summary>
    ''' The signed extended-output span is 30000 - (-30000) = 60000. It is the divisor when a count
    ''' is mapped onto a channel's recording range.
    ''' </summary>
    Public Const EXOUT_MAX As Double = 30000
    Public Const EXOUT_MIN As Double = -30000
    Public Const EXOUT_RES As Double = (EXOUT_MAX - EXOUT_MIN)
    ''' <summary>
    ''' The unsigned counterpart runs from 0 to 60000, so its span EXOUT_URES equals EXOUT_UMAX.
    ''' </summary>
    Public Const EXOUT_UMAX As Double = 60000
    Public Const EXOUT_UMIN As Double = 0
    Public Const EXOUT_URES As Double = EXOUT_UMAX

    Public Const CHR_DQ As Char = """"c
    Public Const CN_ALRELIA As String = "Alder Gauge Works"
    Public Const CN_DELTA As String = "Birch Meter Company"
    Public Const CN_LORBEDEX As String = "Cedar Sensor Group"
    Public Const CN_TCD As String = "Elm Thermo Supply"
    Public Const CN_OEC As String = "Fir Recording Systems"
    Public Const CN_ZENVELIA As String = "Hazel Measurement Labs"
    Public Const CN_ACCU As String = ""
    '国籍関連
    Public Const CULTURE_JP As String = "ja-JP"
    Public Const CULTURE_EN As String = "en-US"
    Public Const CULTURE_CZ As String = "cs-CZ"
    Public Const CULTURE_CN As String = "zh-CN"
    Public Const CULTURE_KR As String = "ko-KR"

    'windows code ID
    Public Const CODE_SHIFT_JIS As Integer = 932
    Public Const CPID_KSC5601 As Integer = 949
    Public Const CPID_UTF_8 As Integer = 65001
    Public Const FONT_MS_GOTHIC As String = "ＭＳ ゴシック"

    Public Const RTYPE_MAIN As Integer = 1
    Public Const RTYPE_SUB As Integer = 2
    Public Const EXT_MAIN_MNG As String = ".dm"
    Public Const EXT_MAIN_TRD As String = ".dmt"
    Public Const EXT_MAIN_EVT As String = ".dme"
    Public Const EXT_MAIN_CMT As String = ".dmc"
    Public Const EXT_SUB_MNG As String = ".ds"
    Public Const EXT_SUB_TRD As String = ".dst"
    Public Const EXT_LNK_FILE As String = ".dlk"
    Public Const EXT_CSV_FILE As String = ".csv"
    Public Const PGDATA_FOLDER As String = "Recorder"
    Public Const SHDATA_FOLDER As String = "pHmeter"
    Public Const SHPROJT_TITLE As String = "SH2500"

    '**EVENT TYPE**
    Public Const EVT_TYP_ALM As Integer = 0
    Public Const EVT_TYP_MSG As Integer = 1
    Public Const EVT_TYP_SYS As Integer = 2

    '**CHECK Config Setting
    Public Const CHK_FALSE As Integer = 0
    Public Const CHK_TRUE As Integer = 1
    Public Const CHK_INDTM As Integer = 2

    ''' <summary>
    ''' Private, so it is visible only inside this module. It repeats the ColorTbl size.
    ''' </summary>
    Private Const CTBL_MAX As Integer = 16
End Module
