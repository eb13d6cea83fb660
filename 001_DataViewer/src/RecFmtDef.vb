''' <summary>
''' 記録ファイル関連の定義。値は読込処理(FormRecord.Commands/ReadMain)と PublicDefine の定数に合わせる。
''' </summary>
Module RecFmtDef

    ''' <summary>
    ''' fLink.rectyp の値。RTYPE_MAIN / RTYPE_SUB と同じ。
    ''' </summary>
    Public Enum RecFileAddress As Integer
        main = 1    'メイン記録 (.dm/.dmt)
        relay = 2   'サブ記録 (.ds/.dst)
    End Enum

    ''' <summary>
    ''' イベント種別 (evttyp)。EVT_TYP_ALM/MSG/SYS と同じ。
    ''' </summary>
    Public Enum RecTypEvt As Integer
        Alarm = 0       '警報
        General = 1     '全般イベント
        Comment = 2     '任意コメント
        Calibration = 3 '校正
    End Enum

    ''' <summary>
    ''' 記録周期 (fLink.reccyc、1 始まり)。1 はミリ秒表示。
    ''' </summary>
    Public Enum enumReccyc As Integer
        Reccyc_msec = 1
    End Enum

    ''' <summary>
    ''' 記録方式。enmRecType.AVE と同じ。
    ''' </summary>
    Public Enum enumReccomp As Integer
        ReccompAvg = 2
    End Enum

    ''' <summary>
    ''' チャンネル記録種別 (ch.typ)。1 は最大/最小の組。
    ''' </summary>
    Public Enum enumChTyp As Integer
        ChTypRange = 1
    End Enum

    '接続数 (VM_REG_CNT と同じ)
    Public Const MAX_SOCKET As Integer = VM_REG_CNT
    '印刷時のカーソル値表 (DgvCur と同じ 4 列 x 3 行)
    Public Const CH_MAX_X As Integer = 4
    Public Const CH_MAX_Y As Integer = 3
    'CSV 値の桁数 (ChDatCnv と同じ)
    Public Const CHDAT_STR_LEN As Integer = 8

End Module
