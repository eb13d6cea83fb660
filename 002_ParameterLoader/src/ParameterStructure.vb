' Defines the value-type records that hold one unit's settings: 84 input channels, a pH/ORP block
' with two-entry arrays, seven direct-display groups, and recording, calculation, extra-display
' and miscellaneous settings, all collected in stParamTbl. Structures that contain arrays get them
' only through their Sub New(n) overloads. stParamTbl's constructor calls those overloads for
' every nested record and then calls Initialize, which writes the default values into the fields.
' Arrays are reference types, so copying an stParamTbl copies only the array references, and the
' copy shares channel and display data with the original. Initialize can be called again to reset
' values, but it never reallocates arrays.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices

Module ParameterStructure
    '
    ' ユニット構造体の定義
    '

    '入力設定
    <StructLayout(LayoutKind.Sequential)> _
    Structure stChSetup
        Dim rcd As stInputSetup             '入力設定
        Dim scl As stScalingVal             'スケーリング設定用変数
        Dim dsp As stChDisp                 '表示設定用変数
        Dim msr As stChScale                'メジャースケール構造体
        Dim cal As stChCalclation           '演算設定構造体
        ''' <summary>
        ''' Holds four alarm entries once New(n) has run. A stChSetup made with the implicit default
        ''' constructor leaves this array Nothing, and Initialize would then fail at alm1(cnt2).
        ''' </summary>
        Dim alm1() As stChAlarm1            '警報設定構造体１
        Dim alm2 As stChAlarm2              '警報設定構造体２

        ''' <summary>
        ''' A Structure cannot declare a parameterless Sub New, so callers pass a dummy Integer such
        ''' as 0. The argument is not read.
        ''' </summary>
        Sub New(ByVal n As Integer)
            ' ReDim takes the upper bound, so 3 gives indices 0 to 3. This matches the 0 To 3 loop
            ' in Initialize.
            ReDim Me.alm1(3)
        End Sub
    End Structure
    ''' <summary>
    ''' Pairs sp with dp for settings such as spans, offsets, gains and alarm levels. sp is a Short,
    ''' so every default written to it must stay within -32768 to 32767; -32000 and 32000 are the
    ''' widest values used. The defaults set dp to 0, 1 or 2.
    ''' </summary>
    Structure stNumericData
        Dim sp As Short
        Dim dp As Integer
    End Structure

    '入力設定構造体
    Structure stInputSetup
        Dim typ As Integer          '入力タイプ
        Dim bout As Integer         'ビッカース出力
        Dim RJC As Integer          'RJC設定
        Dim RJCch As Integer        'RJC CH
    End Structure
    'スケーリング値構造体
    Structure stScalingVal
        Dim scalling As Integer     '温度スケーリング
        Dim rngL As stNumericData   '入力スパン下限	$A106～A110
        Dim rngH As stNumericData   '入力スパン上限	$A111～A115
        Dim sclL As stNumericData   'スケーリングスパン下限	$A116～A120
        Dim sclH As stNumericData   'スケーリングスパン上限	$A121～A125
        Dim dpt As Integer          '小数点位置	$CF126
        Dim unit As String          '単位	$CS206～215
    End Structure
    '表示設定構造体
    Structure stChDisp
        Dim tagname As String
        Dim dtag As String
        Dim dcolor As Integer
    End Structure
    'メジャースケール構造体
    Structure stChScale
        Dim gen As Integer
        Dim sclL As stNumericData
        Dim sclH As stNumericData
        Dim fname As String
        Dim linecnt As Integer
        Dim sclNo As Integer
    End Structure
    '演算設定構造体
    Structure stChCalclation
        Dim filter As Integer       'テレイタンクフィルタ
        Dim typ As Integer          'アラームタイプ
        Dim offset As stNumericData 'オフセット
        Dim gain As stNumericData   'ゲイン
    End Structure
    '警報設定構造体１
    Structure stChAlarm1
        Dim flg As Integer          '警報タイプ
        Dim dono As Integer         '出力割付
        Dim value As stNumericData  'アラームレベル
    End Structure
    '警報設定構造体２
    Structure stChAlarm2
        Dim hys As stNumericData    'アラームヒ゛ット
        Dim almdelay As Integer     '警報ディレイ
    End Structure

    'pH Error
    Structure stPhError
        Dim ondelay As Integer      'ディレイ時間
        Dim cout As Integer         'コンタクトタイプ
        ''' <summary>
        ''' Empty until New(n) runs.
        ''' </summary>
        Dim inf() As stPhErrorCont

        Sub New(ByVal n As Integer)
            ' Upper bound 5 gives six entries. Initialize clears them with a 0 To 5 loop.
            ReDim Me.inf(5)
        End Sub
    End Structure

    Structure stPhErrorCont
        Dim dect As Integer     '検出
        Dim contout As Integer 'コンタクト出力
    End Structure

    'pH Input Setup
    Structure stPhInputSetup
        Dim typ As Integer          '入力設定
        Dim dpt As Integer          '小数点
        Dim tmpinp As Integer       'Temperature Input
        Dim tmpdsp As Integer       'Temperature Display
        Dim cablerev As stNumericData    '極性補正
    End Structure

    Structure stPhDisp
        Dim dtag As String      '表示用TAG
        Dim dcolor As Integer   '色設定
    End Structure

    'phスケール
    Structure stPhScale
        Dim sclL As stNumericData    'SCALE LOW
        Dim sclH As stNumericData    'SCALE HIGH
        Dim sclNo As Integer   'SCALE NO
        Dim linecnt As Integer 'LINE COUNT
    End Structure

    'pHアラーム
    Structure stPhAlarm
        Dim flg As Integer          'Alarm Type
        Dim value As stNumericData  'Alarm Level
        Dim hys As stNumericData    'Alarm Height
        Dim almdelay As Integer     'Alarm Delay
        Dim interrup As Integer     'Interrupt
        Dim almcyc As Integer       'Alarm Cycle
        Dim almontim As Integer     'Alarm On Time
    End Structure

    Structure stPhCalc
        Dim filter As Integer       'Filter
        Dim [type] As Integer       'Type
        Dim shift As stNumericData       'Shift
    End Structure

    Structure stPhCalibSetup
        Dim mode As Integer         '校正モード
        Dim inter As Integer        '演算間隔
        Dim outlo As stNumericData      '安定化判定幅
        Dim outhi As stNumericData      '安定化判定時間
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Structure stPhSetup
        Dim rcd As stPhInputSetup
        Dim cali As stPhCalibSetup
        Dim dsp() As stPhDisp
        Dim msr() As stPhScale
        Dim alm() As stPhAlarm
        Dim calc() As stPhCalc
        Dim hld As stPhHold
        Dim err As stPhError
        Dim grp As stPhGraph

        ''' <summary>
        ''' Gives dsp, msr, alm and calc two elements each (upper bound 1). It also builds err
        ''' through its own New so that err.inf exists. hld and grp contain no arrays and need no
        ''' construction.
        ''' </summary>
        Sub New(ByVal n As Integer)
            ReDim Me.dsp(1)
            ReDim Me.msr(1)
            ReDim Me.alm(1)
            ReDim Me.calc(1)
            Me.err = New stPhError(0)
        End Sub
    End Structure

    'ダイレクトコントロールでのグラフ
    <StructLayout(LayoutKind.Sequential)> _
    Structure stDispSetup
        Dim grp As Integer          'Use/NonUse
        Dim dname As String         '表示タイトル(Replace($_DISP_GRP1))
        Dim tagflg As Integer
        Dim vtrd As Integer         '縦波形
        Dim htrd As Integer         '横波形
        Dim bar As Integer          'ﾊﾞｰグラフ
        Dim digi As Integer         'デジタル
        ''' <summary>
        ''' Per-channel selection flags for the group. They exist only after New(n).
        ''' </summary>
        Dim ch() As Integer
        Sub New(ByVal n As Integer)
            ' 48 entries (0 to 47), fewer than the 84 channels in stParamTbl.chinf. Initialize
            ' fills them with a matching 0 To 47 loop.
            ReDim ch(47)
        End Sub
    End Structure

    'データログのスケジュール
    Structure stSchedule
        Dim flg As Integer       'Schedule
        Dim st As String         'Start Time
        Dim ed As String         'End Time
        Dim week() As Integer    '曜日設定
        Sub New(ByVal n As Integer)
            ' Seven entries, 0 to 6.
            ReDim Me.week(6)
        End Sub
    End Structure

    '記録設定パラメータ
    '-------------------------------------------------------------------------------
    ' sCh1
    '	記録周期                        RC        $CF651
    '  保存周期                        SC        $CF652 ※$VT652は1か2のどれか
    Structure stRcdMain
        Dim rcdcyc As Integer
        Dim savecyc As Integer
        Dim ow As Integer
    End Structure
    '-------------------------------------------------------------------------------
    ' sCh1
    '	記録間隔                        RI        $CF653
    '  プレリコード ON/OFF             PRE       $CF654
    '  トリガ ON/OFF                   TR        $CF655
    '	デジタル信号線数                DINO      $CF656
    Structure stRcdSub
        Dim cyc As Integer
        Dim prercd As Integer
        Dim trg As Integer
        Dim dino As Integer
    End Structure

    '記録タイマーパラメータ
    '有(1)/無(0)
    '/フラグ	状態変数($CT00xx)   $CT0801
    '        Sch1.Rec.Schedule.flg	$CT0801
    '/Start	Sch1.Rec.Schedule.st	$CA2065
    '/End	Sch1.Rec.Schedule.ed	$CA2065
    '/Monday Sch1.Rec.Schedule.mo	$CT0802～$CT0808
    '/Tuesday Sch1.Rec.Schedule.tu	$CT0802～$CT0808
    '/Wednesday Sch1.Rec.Schedule.we    $CT0802～$CT0808
    '/Thursday Sch1.Rec.Schedule.th     $CT0802～$CT0808
    '/Friday Sch1.Rec.Schedule.fr   $CT0802～$CT0808
    '/Saturday Sch1.Rec.Schedule.sa     $CT0802～$CT0808
    '/Sunday Sch1.Rec.Schedule.su   $CT0802～$CT0808
    Structure stRecordSetup
        Dim recmain As stRcdMain    '記録設定
        Dim recsub As stRcdSub      '記録設定
        Dim schedule As stSchedule   '記録スケジュール設定
        Sub New(ByVal n As Integer)
            ' The schedule must be built through its own New so that week is allocated; a default
            ' value would leave week Nothing.
            Me.schedule = New stSchedule(0)
        End Sub
    End Structure

    Structure stElseSetup
        Dim unit() As String                    '単位
        Dim msg() As stMsgSup
        Dim di() As Integer                     '入力機能
        Dim tim As stProgTim                    '自動データログ
        Dim cmn_do As Integer                   '共通端子アラーム
        Dim phdi() As Integer                   'pH DI割付
        Dim spdo() As Integer

        ''' <summary>
        ''' Allocates unit with 20 entries, msg with 20, di with 9, phdi with 2 and spdo with 20.
        ''' Initialize clears these with hard-coded bounds (0 To 19, 0 To 8, 0 To 1) rather than
        ''' Length, so a size changed here needs the matching loop changed too.
        ''' </summary>
        Sub New(ByVal n As Integer)
            ReDim Me.unit(19)
            ReDim Me.msg(19)
            ReDim Me.di(8)
            ReDim Me.phdi(1)
            ReDim Me.spdo(19)
        End Sub
    End Structure

    Structure stProgTim
        Dim dsp As Integer      '自動切り替え時間
        Dim cond As Integer     'Condition
        Dim no As Integer       'DO No.
        Dim alm As Integer      'Alarm Confirmation
    End Structure

    Structure stMsgSup
        Dim txt As String   'Text
        Dim timing As Integer 'タイミング
        Dim no As Integer   'DO No.
        Dim almno As Integer 'アラーム番号
    End Structure

    Structure stCalcSetup
        Dim fcal As stCalFval   'Function Calculation
        Dim addcal As stCalTimer 'Add Calculation

        Dim slave() As stCalSlave 'Calclation Slave

        Sub New(ByVal n As Integer)
            ' Three slave entries. Initialize walks them by Length.
            ReDim Me.slave(2)
        End Sub
    End Structure

    Structure stCalFval
        Dim stdtemp As stNumericData    'Standard Temp
        Dim zval As stNumericData       'Zero ORP Value
        Dim starttemp As stNumericData   'Current Temp pH/mV
    End Structure

    Structure stCalTimer
        Dim t1 As Integer
        Dim t2 As Integer
    End Structure

    Structure stCalSlave
        Dim adrs As String     'Current Temp pH/mV
        Dim sno As Integer     'Slave No.
    End Structure

    Structure stPDisp
        Dim disp As Integer     '表示ON/OFF
        Dim title As String     '表示タイトル
    End Structure

    Structure stPDispSetup
        Dim flg As Integer      '基本画面に表示ON/OFF 
        Dim inf() As stPDisp

        Sub New(ByVal n As Integer)
            ' Eight entries. Initialize writes all eight and gives each one a title.
            ReDim Me.inf(7)
        End Sub
    End Structure

    Structure stPhGraph
        Dim dname As String     '表示タイトル
        Dim vtrd As Integer     '縦波形
        Dim htrd As Integer     '横波形
        Dim digi As Integer     'デジタル
    End Structure

    Structure stPhHold
        Dim rec As Integer      '記録
        Dim alm As Integer      '警報
        Dim err As Integer      'エラー
        Dim [out] As Integer    'アナログ出力
    End Structure

    Structure stAutoChg
        Dim dsp As Integer      'Display Change
        Dim cyc As Integer      'Cycle
    End Structure

    ' ======================================================================
    ' Unit Define
    <StructLayout(LayoutKind.Sequential)> _
    Structure stParamTbl
        Dim chinf() As stChSetup
        Dim phinf As stPhSetup
        Dim dspinf() As stDispSetup                         'Display Setting
        Dim dspinf2 As stAutoChg                            '自動画面切り替え設定
        Dim rcdinf As stRecordSetup                         'Record Setting
        Dim calinf As stCalcSetup                           'Calculation Setting
        Dim pdspinf As stPDispSetup
        Dim elseinf As stElseSetup                          'Else Setting

        ''' <summary>
        ''' Allocates every array and nested record, then fills in defaults. Each chinf and dspinf
        ''' element is rebuilt with New because ReDim fills an array of structures with default
        ''' values whose own arrays are Nothing.
        ''' </summary>
        Sub New(ByVal n As Integer)
            ReDim Me.chinf(83)
            For cnt = 0 To 83
                Me.chinf(cnt) = New stChSetup(0)
            Next
            ReDim Me.dspinf(6)
            For cnt = 0 To 6
                Me.dspinf(cnt) = New stDispSetup(0)
            Next
            ' Like the array elements above, these nested records are built through their New
            ' overloads so that their inner arrays exist before Initialize writes into them.
            Me.phinf = New stPhSetup(0)
            Me.rcdinf = New stRecordSetup(0)   'Record Setting
            Me.calinf = New stCalcSetup(0)       'Calculation Setting
            Me.elseinf = New stElseSetup(0)                 'Else Setting
            Me.pdspinf = New stPDispSetup(0)

            ' Runs last because it writes into alm1, ch, dsp, err.inf, week, slave, unit, msg, di,
            ' spdo and inf, which must already be allocated.
            Call Initialize()
        End Sub

        ''' <summary>
        ''' Overwrites the settings with defaults without resizing anything. It therefore needs
        ''' New(n) to have run; on a default stParamTbl, chinf is Nothing and the first loop throws.
        ''' </summary>
        Public Sub Initialize()
            Dim cnt1 As Integer
            Dim cnt2 As Integer
            ' Colour table of 48 entries: the same 16 values (1 to 16) repeated three times.
            ' Callers subtract 1, so stored colours run from 0 to 15. For example, index 5 reads
            ' coltbl(5) = 13 and stores dcolor 12.
            Dim coltbl As Integer() = {4, 1, 2, 3, 12, 13, 5, 6, 7, 8, 9, 16, 10, 11, 14, 15, _
                                       4, 1, 2, 3, 12, 13, 5, 6, 7, 8, 9, 16, 10, 11, 14, 15, _
                                       4, 1, 2, 3, 12, 13, 5, 6, 7, 8, 9, 16, 10, 11, 14, 15}

            'Input
            For cnt1 = 0 To 83
                With Me.chinf(cnt1).rcd
                    .typ = 5
                    .bout = 0
                    .RJC = 1
                    .RJCch = 0
                End With
                With Me.chinf(cnt1).scl
                    .scalling = 1
                    .rngL.sp = -1000
                    .rngL.dp = 2
                    .rngH.sp = 1000
                    .rngH.dp = 2
                    ' Indices 0-11 get a 0 to 10000 scaling span. Indices 12-83 get -32000 to
                    ' 32000, which still fits in the Short sp.
                    If cnt1 <= 11 Then
                        .sclL.sp = 0
                        .sclL.dp = 2
                        .sclH.sp = 10000
                        .sclH.dp = 2
                    Else
                        .sclL.sp = -32000
                        .sclL.dp = 2
                        .sclH.sp = 32000
                        .sclH.dp = 2
                    End If
                    .dpt = 2
                    .unit = "%"
                End With
                With Me.chinf(cnt1).dsp
                    ' The "00" format pads to two digits, so index 0 becomes TAG01 and index 83
                    ' becomes TAG84.
                    .tagname = "TAG" & Format(cnt1 + 1, "00")
                    .dtag = ""
                    ' coltbl has only 48 entries, so indices 48-83 wrap with Mod 6 instead of
                    ' reading past the end. For example, index 50 gives 50 Mod 6 = 2, coltbl(2) =
                    ' 3 and dcolor 2. Those channels reuse only the first six table values.
                    If cnt1 >= 48 Then
                        .dcolor = coltbl((cnt1 Mod 6)) - 1
                    Else
                        .dcolor = coltbl(cnt1) - 1
                    End If
                End With
                With Me.chinf(cnt1).msr
                    .gen = 0
                    .sclL.sp = 0
                    .sclL.dp = 2
                    .sclH.sp = 10000
                    .sclH.dp = 2
                    .fname = ""
                    .linecnt = 4
                    .sclNo = 0
                End With
                With Me.chinf(cnt1).cal
                    .filter = 0
                    ' Follows the same split as the spans above: only the first 12 channels
                    ' default to calculation type 3.
                    If cnt1 < 12 Then
                        .typ = 3
                    Else
                        .typ = 0
                    End If
                    .offset.sp = 0
                    .offset.dp = 2
                    .gain.sp = 10000
                    .gain.dp = 2
                End With
                ' All four alarm slots start with flg 0 and output 16, the same value Initialize
                ' later gives every spdo entry. After the loop, slots 0 and 1 get sp 10000 and
                ' slots 2 and 3 get sp 0.
                For cnt2 = 0 To 3
                    With Me.chinf(cnt1).alm1(cnt2)
                        .flg = 0
                        .dono = 16
                        .value.dp = 2
                    End With
                Next
                Me.chinf(cnt1).alm1(0).value.sp = 10000
                Me.chinf(cnt1).alm1(1).value.sp = 10000
                Me.chinf(cnt1).alm1(2).value.sp = 0
                Me.chinf(cnt1).alm1(3).value.sp = 0
                With Me.chinf(cnt1).alm2
                    ' The hysteresis default uses dp 1, unlike the dp 2 used by the other channel
                    ' values.
                    .hys.sp = 5
                    .hys.dp = 1
                    .almdelay = 0
                End With
            Next

            '22-35
            With Me.phinf
                .rcd.typ = 0
                .rcd.dpt = 2
                ' The pH defaults are written the same way on every call, whatever gPHflg holds.
                .rcd.tmpinp = 4
                .rcd.tmpdsp = 2
                .rcd.cablerev.sp = 0
                .rcd.cablerev.dp = 2

                .cali.mode = 0
                .cali.inter = 0
                .cali.outlo.sp = 0
                .cali.outlo.dp = 0
                .cali.outhi.sp = 14
                .cali.outhi.dp = 0

                For cnt = 0 To 1
                    .dsp(cnt).dtag = ""
                Next
                ' The two pH display colours reuse coltbl entries 0 and 2, giving 3 and 1.
                .dsp(0).dcolor = coltbl(0) - 1
                .dsp(1).dcolor = coltbl(2) - 1

                ' The two scales differ in dp: entry 0 uses dp 2 with an upper sp of 1400, and
                ' entry 1 uses dp 1 with 1000. The calc shift below follows the same 2-then-1
                ' split of dp.
                .msr(0).sclL.sp = 0
                .msr(0).sclL.dp = 2
                .msr(0).sclH.sp = 1400
                .msr(0).sclH.dp = 2
                .msr(1).sclL.sp = 0
                .msr(1).sclL.dp = 1
                .msr(1).sclH.sp = 1000
                .msr(1).sclH.dp = 1
                For cnt = 0 To 1
                    ' Each scale number equals its array index, so entry 0 gets 0 and entry 1 gets
                    ' 1.
                    .msr(cnt).sclNo = cnt
                Next
                .msr(0).linecnt = 13
                .msr(1).linecnt = 4

                ' The alarm levels match the scale ends of entry 0: 1400 for alarm 0 and 0 for
                ' alarm 1, both with dp 2.
                .alm(0).value.sp = 1400
                .alm(0).value.dp = 2
                .alm(1).value.sp = 0
                .alm(1).value.dp = 2
                For cnt = 0 To 1
                    .alm(cnt).flg = 0
                    .alm(cnt).hys.sp = 0
                    .alm(cnt).hys.dp = 2
                    .alm(cnt).almdelay = 0
                    .alm(cnt).interrup = 0
                    .alm(cnt).almcyc = 600
                    .alm(cnt).almontim = 600
                Next

                For cnt = 0 To 1
                    .calc(cnt).filter = 0
                    .calc(cnt).type = 1
                    .calc(cnt).shift.sp = 0
                Next
                .calc(0).shift.dp = 2
                .calc(1).shift.dp = 1

                .hld.rec = 0
                .hld.alm = 0
                .hld.err = 0
                .hld.out = 0

                .err.ondelay = 0
                .err.cout = 0
                ' Clears the six err.inf entries that stPhError.New allocated.
                For cnt = 0 To 5
                    .err.inf(cnt).dect = 0
                    .err.inf(cnt).contout = 0
                Next

                .grp.dname = "pH/ORP"
                .grp.vtrd = 1
                .grp.htrd = 1
                .grp.digi = 1
            End With

            'Direct Display
            For cnt = 0 To 6
                With Me.dspinf(cnt)
                    ' Only groups 0 and 6 start enabled. Group 6 is named DISP_GRP_SUB, while
                    ' groups 0-5 are numbered from 1, giving DISP_GRP_1 to DISP_GRP_6.
                    If cnt = 0 Or cnt = 6 Then
                        .grp = 1
                    Else
                        .grp = 0
                    End If
                    If cnt = 6 Then
                        .dname = String.Format("DISP_GRP_{0}", "SUB")
                    Else
                        .dname = String.Format("DISP_GRP_{0}", cnt + 1)
                    End If
                    .tagflg = 0
                    .vtrd = 1
                    .htrd = 1
                    .bar = 1
                    .digi = 1

                    For cnt2 = 0 To 47
                        ' Each group starts with channels 0-11 selected and 12-47 cleared,
                        ' matching the 12-channel split used for the channel defaults.
                        If cnt2 < 12 Then
                            .ch(cnt2) = 1
                        Else
                            .ch(cnt2) = 0
                        End If
                    Next
                End With
            Next

            With Me.dspinf2
                .dsp = 0
                .cyc = 0
            End With

            'rcdinf
            With Me.rcdinf.recmain
                .rcdcyc = 2
                .savecyc = 1
                .ow = 0
            End With
            With Me.rcdinf.recsub
                .cyc = 1
                .prercd = 0
                .trg = 0
                .dino = 1
            End With
            With Me.rcdinf.schedule
                .flg = 0
                .st = "000000"
                .ed = "000000"
                ' Uses week.Length, so the loop follows whatever size stSchedule.New allocates.
                For cnt = 0 To .week.Length - 1
                    .week(cnt) = 0
                Next
            End With

            'Calc
            With Me.calinf.fcal
                .stdtemp.sp = 0
                .stdtemp.dp = 1
                .starttemp.sp = 0
                .starttemp.dp = 1
                .zval.sp = 0
                .zval.dp = 1
            End With
            With Me.calinf.addcal
                .t1 = 1
                .t2 = 1
            End With
            ' Bounded by slave.Length, so the loop follows the size set in stCalcSetup.New.
            For cnt = 0 To Me.calinf.slave.Length - 1
                With Me.calinf.slave(cnt)
                    .adrs = ""
                    .sno = 0
                End With
            Next

            'ELSE
            For cnt = 0 To 19
                Me.elseinf.unit(cnt) = ""
            Next
            ' gPHflg is read each time Initialize runs. When it is 1, the first three unit entries
            ' get pH, V and a degree-Celsius label; otherwise all 20 stay empty.
            If gPHflg = 1 Then
                Me.elseinf.unit(0) = "pH"
                Me.elseinf.unit(1) = "V"
                Me.elseinf.unit(2) = "ﾟC"
            End If

            For cnt = 0 To 19
                With Me.elseinf.msg(cnt)
                    .txt = ""
                    .timing = 0
                    .no = 0
                    .almno = 0
                End With
            Next
            ' di has nine entries, so this bound is 8 rather than the 19 used for the other
            ' arrays.
            For cnt = 0 To 8
                Me.elseinf.di(cnt) = 0
            Next
            With Me.elseinf.tim
                .dsp = 0
                .cond = 0
                .no = 1
                .alm = 1
            End With
            Me.elseinf.cmn_do = 0
            '
            For cnt = 0 To 1
                Me.elseinf.phdi(cnt) = 0 'NON
            Next
            ' SPARE DO
            For cnt = 0 To 19 '$A4700
                ' Every spare output gets 16, the value the code marks NON, the same as the
                ' default alm1 output.
                Me.elseinf.spdo(cnt) = 16 'NON
            Next

            '20130124
            Me.pdspinf.flg = 0
            ' All eight extra display items start switched on, while the pdspinf.flg set just
            ' above stays 0. Each item gets the fixed title assigned below.
            For cnt = 0 To 7
                Me.pdspinf.inf(cnt).disp = 1
            Next

            Me.pdspinf.inf(0).title = "Model"
            Me.pdspinf.inf(1).title = "Batch"
            Me.pdspinf.inf(2).title = "Serial"
            Me.pdspinf.inf(3).title = "Operator"
            Me.pdspinf.inf(4).title = "Note1"
            Me.pdspinf.inf(5).title = "Note2"
            Me.pdspinf.inf(6).title = "Note3"
            Me.pdspinf.inf(7).title = "Note4"
        End Sub
    End Structure
End Module
