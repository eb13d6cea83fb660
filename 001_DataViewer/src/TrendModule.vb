''' <summary>
''' Keeps trend-monitor state per socket slot, using the same bound as gSocket. Each slot has its
''' settings, its collected time-stamped data with a write position, and a lock object. The
''' structures allocate their arrays only through New(n), whose argument is ignored.
''' </summary>
Module TrendModule
    ''' <summary>
    ''' Capacity passed to stRealTime when stTrendDat is constructed.
    ''' </summary>
    Public Const RT_MAX As Integer = 86400  'ファイルから読み込むデータ数
    Public gTrendSet(MAX_SOCKET - 1) As stTrendSet  ' TREND画面毎の設定
    Public gTrendDat(MAX_SOCKET - 1) As stTrendDat  ' TREND画面毎の設定
    ' 排他処理用　オブジェクト
    Public gLockObj(MAX_SOCKET - 1) As Object
    Public Structure stTrendSet
        Dim MonFlg As Boolean                               ' モニタースタートフラグ
        Dim CycSec As Integer                               ' モニター周期
        Dim StNo As Integer                                 ' ステーション設定
        Dim Host As String                                  ' ホスト接続アドレス
        Dim Ch() As DispFmtDef.stDispCh                     ' 選択CH番号
        Dim NextTim As Date                                 ' 次回収集時間 yyyy/mm/dd hh:mm:ss.xxx
        Dim err As Integer                                  ' データ収集エラー回数
        Dim Grp() As DispFmtDef.stGrpData                  ' モニターするグループ番号
      ''' <summary>
      ''' Allocates 48 channel entries and 6 group entries, building each group through stGrpData(0)
      ''' so that its own arrays exist.
      ''' </summary>
      Sub New(ByVal n As Integer)
         ReDim Ch(48 - 1)
         ReDim Grp(6 - 1)
         For i As Integer = 0 To 6 - 1 Step 1
            Grp(i) = New DispFmtDef.stGrpData(0)
         Next
      End Sub
    End Structure
    Public Structure stTrendDat
      Dim pos As Long                                     ' データーが入る位置
      Dim rt As DispFmtDef.stRealTime                     ' 時刻,データー
      ''' <summary>
      ''' rt is allocated with RT_MAX capacity only here; an stTrendDat created without New has no
      ''' data buffer.
      ''' </summary>
      Sub New(ByVal n As Integer)
         rt = New DispFmtDef.stRealTime(RT_MAX)
      End Sub
   End Structure
End Module
