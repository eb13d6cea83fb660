' Shared helpers used across the viewer. They convert between fixed-width byte fields and strings
' under a code page chosen by gCulture, decode six-byte timestamps, and turn raw 16-bit channel
' counts into scaled text, including reserved error codes and extended-offset ranges. They also
' map display values back to counts for plotting. Other helpers map keyboard shortcuts onto the
' main form's menu and toolbar items, build tab captions from the gSetup slots that XmlModule
' fills, and resolve platform, registry and application-data paths. gCulture and the PublicDefine
' string tables must be set before the text routines run.
Imports System.Drawing
Imports System.Text
Imports System.Globalization
Imports System.IO

Module PublicModule

    ''' <summary>
    ''' Calls the Win32 GetUserDefaultLCID through platform invoke and returns the current user's
    ''' numeric locale identifier.
    ''' </summary>
    Public Declare Auto Function GetUserLCID Lib "kernel32.dll" Alias "GetUserDefaultLCID" () As Integer

    ''' <summary>
    ''' Counts encoded bytes rather than characters, so a double-byte character counts as 2.
    ''' SetStrToByte relies on this to work out how much padding a fixed-width field needs.
    ''' </summary>
    Public Function LenB(ByVal str As String) As Integer
        Dim ret As Integer
        If gCulture = CULTURE_KR Then
            ret = Encoding.GetEncoding(CPID_KSC5601).GetByteCount(str)
        Else
            ret = Encoding.GetEncoding(CODE_SHIFT_JIS).GetByteCount(str)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Decodes with the same culture-chosen code page as LenB. NUL padding becomes spaces before
    ''' trimming, so padding never reaches the caller.
    ''' </summary>
    Public Function SetByteToStr(ByRef barray As Byte()) As String
        Dim tstr As String
        Dim ret As String

        If gCulture = CULTURE_KR Then
            tstr = Encoding.GetEncoding(CPID_KSC5601).GetString(barray)
        Else
            tstr = Encoding.GetEncoding(CODE_SHIFT_JIS).GetString(barray)
        End If

        ret = tstr.Replace(vbNullChar, " ")

        Return Trim(ret)
    End Function

    ''' <summary>
    ''' Takes the array ByRef because it is replaced by a newly encoded array rather than written
    ''' into. The string is first padded with spaces to the old byte length, so a 10-byte field
    ''' holding a 3-byte value gets 7 spaces. A value longer than the field is not shortened, which
    ''' yields a longer array.
    ''' </summary>
    Public Sub SetStrToByte(ByRef barray As Byte(), ByVal buf As String)
        Dim llen As Integer = barray.Length() - LenB(buf)
        If llen > 0 Then
            buf = buf & Space(llen)
        End If
        If gCulture = CULTURE_KR Then
            barray = Encoding.GetEncoding(CPID_KSC5601).GetBytes(buf)
        Else
            barray = Encoding.GetEncoding(CODE_SHIFT_JIS).GetBytes(buf)
        End If

    End Sub

    '指定ビット情報のチェック
    Public Function IntBitChk(ByVal dat As Short, ByVal pos As Short) As Integer
        ' Tests one bit of a 16-bit value: pos 3 uses mask 8, so dat 12 gives FLG_ON. Positions
        ' outside 0 to 14 return 0, which equals FLG_OFF.
        If pos >= 0 And pos <= 14 Then
            If (dat And 2 ^ pos) <> 0 Then
                Return FLG_ON
            Else
                Return FLG_OFF
            End If
        End If
        Return 0
    End Function

    'オブジェクト一括操作用
    Public Function GetControlArrayByName(ByVal frm As Form, ByVal name As String) As Object
        Dim ctlList As New ArrayList
        Dim ctl As Object
        Dim i As Integer = 1

        While True
            ctl = FindControlByFieldName(frm, name & i.ToString)
            i += 1
            If ctl Is Nothing Then
                Exit While
            End If
            ctlList.Add(ctl)
        End While
        If ctlList.Count = 0 Then Return Nothing
        Return ctlList.ToArray(ctlList.Item(0).GetType)
    End Function

    'オブジェクト一括操作用
    Public Function FindControlByFieldName(ByVal frm As Form, ByVal name As String) As Object
        Dim type = frm.GetType()

        Dim prop = type.GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly)
        If prop IsNot Nothing Then
            Return prop.GetValue(frm, Nothing) 'プロパティがある場合はそれを返す
        End If

        Dim field = type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly)
        If field Is Nothing Then
            Return Nothing
        End If
        Return field.GetValue(frm)            'フィールドを返す
    End Function

    '結合データから日付型へ変換
    Public Function ConvToDate(ByRef barray As Byte()) As DateTime
        Dim rtim As DateTime
        Try
            rtim = New DateTime(2000 + barray(0), barray(1), barray(2), barray(3), barray(4), barray(5))
            Return rtim
        Catch ex As Exception
            rtim = New DateTime(0)
            Return rtim
        End Try
    End Function

    Public Function DateFmtAddMsec(ByVal dat As String, ByVal ms As Byte) As String
        ' The ms byte holds tenths of a second, so 7 becomes "700" and "12:00:00" becomes
        ' "12:00:00.700".
        Return (dat & "." & Format(ms * 100, "000"))
    End Function

    '日付の文字列変換
    Public Function DateFmtConv(ByRef tm As DateTime, ByVal typ As Integer, Optional ByVal onlyDate As Integer = 0) As String
        Dim sform As String
        Dim rdate As String
        If onlyDate = 1 Then
            sform = FMT_DATE(typ)
        Else
            sform = FMT_DATE(typ) & " " & FMT_TIME
        End If
        If typ = 2 Or typ = 3 Then
            Dim dtFormat As DateTimeFormatInfo = New CultureInfo("en-us").DateTimeFormat
            rdate = tm.ToString(sform, dtFormat)
        Else
            rdate = Format(tm, sform)
        End If
        Return rdate
    End Function

    '入力データ補正
    Public Function ChDatCnv(ByVal dat As Short, ByVal dp As Integer) As String
        Dim buf As Double
        buf = dat / 10 ^ dp
        Return buf.ToString(FMT_DP(dp)).PadLeft(8)
    End Function

    ''' <summary>
    ''' The Single and Double overloads repeat the same scaling. The extended-offset conversions
    ''' reach the Double one with values already mapped onto the recording range.
    ''' </summary>
    Public Function ChDatCnv(ByVal dat As Single, ByVal dp As Integer) As String
        Dim buf As Double
        buf = dat / 10 ^ dp
        Return buf.ToString(FMT_DP(dp)).PadLeft(8)
    End Function

    Public Function ChDatCnv(ByVal dat As Double, ByVal dp As Integer) As String
        Dim buf As Double
        buf = dat / 10 ^ dp
        Return buf.ToString(FMT_DP(dp)).PadLeft(8)
    End Function

    ''' <summary>
    ''' Round-trips through the display text: it formats the count, parses the text back and
    ''' multiplies by 10^dp. For extended-offset channels this gives the range-mapped value as an
    ''' integer count. Error labels from ChErrTable do not parse, so in that case the raw count is
    ''' returned unchanged.
    ''' </summary>
    Public Function ChDatCnvDigiInt(ByVal dat As Short, ByVal dp As Integer, ByVal ch As DispFmtDef.stDispCh) As Integer
        Dim dval As String = ChDatCnvDigi(dat, dp, ch)
        Dim rtn As Double
        If (Double.TryParse(dval, rtn) = True) Then
            Return CInt(dval * 10 ^ dp)
        Else
            Return dat
        End If
    End Function

    Public Function ChDatCnvDigi(ByVal dat As Short, ByVal dp As Integer, ByVal ch As DispFmtDef.stDispCh) As String
        ChDatCnvDigi = ""
        ' The top and bottom codes of the 16-bit range are reserved. They are shown as status
        ' labels from ChErrTable rather than numbers.
        Select Case dat
            Case -32768
                ChDatCnvDigi = ChErrTable(1)
            Case -32767
                ChDatCnvDigi = ChErrTable(4)
            Case 32767
                ChDatCnvDigi = ChErrTable(0)
            Case 32766
                ChDatCnvDigi = ChErrTable(2)
            Case 32765
                ChDatCnvDigi = ChErrTable(3)
            Case Else
                ' burnout 0 to 128 means plain decimal scaling, 129 means signed extended offset,
                ' and 130 reads the same bits as unsigned. Any other value leaves the empty string
                ' set above.
                Select Case ch.burnout
                    Case 0 To 128
                        ChDatCnvDigi = ChDatCnv(dat, dp)

                    Case PH_EXT_OFF     '拡張オフセット
                        ChDatCnvDigi = ChDatCnvExt(dat, dp, ch.recrngL, ch.recrngH)

                    Case 130               '拡張オフセット	u16
                        ' Reinterprets the 16-bit pattern as unsigned through its hex text: -1
                        ' becomes "ffff", which parses to 65535.
                        ChDatCnvDigi = ChDatCnvExt(UShort.Parse(Convert.ToString(dat, 16), NumberStyles.HexNumber), dp, ch.recrngL, ch.recrngH)
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Maps the signed count range -30000..30000 linearly onto Lo..Hi before the decimal shift. The
    ''' offset term reduces to (Hi+Lo)/2, so with Lo 0 and Hi 1000, dat 0 gives 500, dat 30000 gives
    ''' 1000 and dat -30000 gives 0.
    ''' </summary>
    Function ChDatCnvExt(ByVal dat As Short, ByVal dp As Integer, ByVal Lo As Integer, ByVal Hi As Integer) As String
        ChDatCnvExt = CStr(ChDatCnv((dat * (CDbl(Hi) - Lo)) / EXOUT_RES - (EXOUT_MIN * Hi - EXOUT_MAX * Lo) / EXOUT_RES, dp))       '拡張オフセット
    End Function

    ''' <summary>
    ''' Here the offset term reduces to Lo, so count 0 maps to Lo and 60000 to Hi. With Lo 0 and Hi
    ''' 1400, dat 30000 gives 700.
    ''' </summary>
    Function ChDatCnvExt(ByVal dat As UShort, ByVal dp As Integer, ByVal Lo As Integer, ByVal Hi As Integer) As String
        ChDatCnvExt = CStr(ChDatCnv((dat * (CDbl(Hi) - Lo)) / EXOUT_URES - (EXOUT_UMIN * Hi - EXOUT_UMAX * Lo) / EXOUT_URES, dp))       '拡張オフセット
    End Function

    'フォーマット定義レコードの座標データ取得
    Public Function GetScaleVal(ByVal dval As Short, ByVal cinf As DispFmtDef.stDispCh) As Integer
        Select Case cinf.burnout
            Case PH_EXT_OFF
                GetScaleVal = CnvExtToCnt(dval, cinf.dpt, cinf.recrngL, cinf.recrngH)
            Case 130
                GetScaleVal = CnvExtToUCnt(dval, cinf.dpt, cinf.recrngL, cinf.recrngH)
            Case Else
                GetScaleVal = dval
        End Select
    End Function

    '拡張アウトタイプの場合のカウント値への変換処理
    Function CnvExtToCnt(ByVal dat As Short, ByVal dp As Integer, ByVal Lo As Integer, ByVal Hi As Integer) As Integer
        ' The inverse of the signed ChDatCnvExt map. With Lo 0, Hi 1000 and dat 500,
        ' 500*60000/1000 = 30000 plus (-30000*1000)/1000 = -30000 gives 0. The result is rounded
        ' and clamped by LimitInt32.
        CnvExtToCnt = LimitInt32(((dat * EXOUT_RES) / (CDbl(Hi) - Lo)) + ((EXOUT_MIN * Hi - EXOUT_MAX * Lo) / (CDbl(Hi) - Lo)))       '拡張オフセット
    End Function

    '拡張アウトタイプの場合のカウント値への変換処理
    Function CnvExtToUCnt(ByVal dat As Short, ByVal dp As Integer, ByVal Lo As Integer, ByVal Hi As Integer) As Integer
        ' Lo maps to 0 and Hi to 60000. With Lo 0, Hi 1400 and dat 700, 700*60000/1400 gives 30000
        ' and the offset adds nothing.
        CnvExtToUCnt = LimitInt32(((dat * EXOUT_URES) / (CDbl(Hi) - Lo)) + ((EXOUT_UMIN * Hi - EXOUT_UMAX * Lo) / (CDbl(Hi) - Lo)))       '拡張オフセット
    End Function

    ''' <summary>
    ''' Rounds half away from zero by adding or subtracting 0.5 and then truncating with Fix, so 2.5
    ''' gives 3 and -2.5 gives -3. It clamps to the Int32 range rather than letting CInt overflow.
    ''' </summary>
    Public Function LimitInt32(ByVal dval As Double) As Integer
        If (dval < 0) Then
            dval = dval - 0.5
        Else
            dval = dval + 0.5
        End If
        If (dval < Int32.MinValue) Then
            LimitInt32 = Int32.MinValue
        ElseIf (dval > Int32.MaxValue) Then
            LimitInt32 = Int32.MaxValue
        Else
            LimitInt32 = CInt(Fix(dval))
        End If
    End Function

    '時間間隔を規定変換
    Public Function TimeSpanChange(ByVal spn As Long) As Long
        ' Rounds a span up to the next step of 1, 2, 5, 10, 15, 30 or 60, so 7 gives 10 and 16
        ' gives 30. Values of 0 or below, or above 60, match no branch and return the Long default
        ' of 0.
        If (spn > 0 And spn <= 1) Then
            Return 1
        ElseIf (spn > 1 And spn <= 2) Then
            Return 2
        ElseIf (spn > 2 And spn <= 5) Then
            Return 5
        ElseIf (spn > 5 And spn <= 10) Then
            Return 10
        ElseIf (spn > 10 And spn <= 15) Then
            Return 15
        ElseIf (spn > 15 And spn <= 30) Then
            Return 30
        ElseIf (spn > 30 And spn <= 60) Then
            Return 60
        End If
    End Function

    '指定パス名からディレクトリパスの取得
    Public Function GetDir(ByVal spath As String) As String
        ' The trailing separator lets callers append a file name directly.
        Return Path.GetDirectoryName(spath) & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Reverses four bytes in place by swapping the outer pair and then the inner pair, so 1,2,3,4
    ''' becomes 4,3,2,1.
    ''' </summary>
    Public Sub SwapInt32(ByRef a1 As Byte, ByRef a2 As Byte, ByRef a3 As Byte, ByRef a4 As Byte)
        SwapInt16(a1, a4)
        SwapInt16(a2, a3)
    End Sub

    Public Sub SwapInt16(ByRef a1 As Byte, ByRef a2 As Byte)
        Dim tmp As Byte
        tmp = a1
        a1 = a2
        a2 = tmp
    End Sub

    ''' <summary>
    ''' Shows the dialog modally over frm and disposes it before returning the button result. An
    ''' empty title falls back to GeneralTbl(4), so that table must be loaded first.
    ''' </summary>
    Public Function MsgBoxEx(ByVal frm As Form, ByVal msg As String, ByVal styl As MsgBoxStyle, Optional ByVal title As String = "") As DialogResult
        Dim dlg As New DlgMsgBox
        dlg.LblMsg.Text = msg
        dlg.mbStyle = styl
        If title = "" Then title = PublicDefine.GeneralTbl(4)
        dlg.ttl = title
        Dim rval As DialogResult = dlg.ShowDialog(frm)
        dlg.Dispose()
        Return rval
    End Function

    'ホットキー捕捉
    Public Sub CheckHotKey(ByVal key_data As Keys)
        Dim MOD_KEY As Keys = (Keys.Control Or Keys.Alt)
        Dim KEY_MASK As Keys = Keys.KeyCode
        ' The KeyCode mask strips the modifier bits so key can be compared against plain key
        ' values.
        Dim key As Keys = key_data And KEY_MASK
        Dim fm As FormMain = FormMain
        If (key_data And MOD_KEY) = MOD_KEY Then
            Select Case key
                Case Keys.P '< - Ctrl+Alt+P 前の統合データ
                    fm.MenuUnitePrev.PerformClick()
                Case Keys.N '< - Ctrl+Alt+N 次の統合データ
                    fm.MenuUniteNext.PerformClick()
                Case Keys.T '< - Ctrl+Alt+T ツールバー
                    fm.MenuDispTbar.PerformClick()
                Case Keys.O '< - Ctrl+Alt+O 表示オプション
                    fm.MenuDispOpt.PerformClick()
            End Select

        ElseIf (key_data And Keys.Alt) = Keys.Alt Then
            Select Case key
                Case Keys.F '< - Alt+F ファイル
                    fm.MenuFile.ShowDropDown()
                Case Keys.V '< - Alt+V 表示
                    fm.MenuDisp.ShowDropDown()
                Case Keys.Z '< - Alt+Z 拡大
                    fm.MenuZoom.ShowDropDown()
                Case Keys.E '< - Alt+E 注釈
                    fm.MenuEvtCmt.ShowDropDown()
                Case Keys.L '< - Alt+L 言語
                    fm.MenuLang.ShowDropDown()
                Case Keys.W '< - Alt+W ウィンドウ
                    fm.MenuWin.ShowDropDown()
                Case Keys.H '< - Alt+H ヘルプ
                    fm.MenuHelp.ShowDropDown()
                Case Keys.F4 '< - Alt+F4 閉じる
                    fm.MenuFileEnd.PerformClick()
            End Select

        ElseIf (key_data And Keys.Control) = Keys.Control Then
            Select Case key
                Case Keys.O '< - Ctrl+O 開く
                    fm.MenuFileOpen.PerformClick()
                Case Keys.S '< - Ctrl+S 上書き保存
                    fm.MenuFileSave.PerformClick()
                Case Keys.P '< - Ctrl+P 印刷
                    fm.MenuFilePrint.PerformClick()
                Case Keys.Q '< - Ctrl+Q プロパティ
                    fm.MenuFilePro.PerformClick()
                Case Keys.I '< - Ctrl+I 計器間隔
                    fm.MenuDispInst.PerformClick()
                Case Keys.E '< - Ctrl+E 注釈
                    fm.MenuDispEvt.PerformClick()
                Case Keys.D '< - Ctrl+D ドット
                    fm.TbarZoomDot.PerformClick()
                Case Keys.Z '< - Ctrl+Z 全体
                    fm.TbarZoomAll.PerformClick()
                Case Keys.T '< - Ctrl+T 選択範囲
                    fm.TbarZoomSel.PerformClick()
                Case Keys.N '< - Ctrl+N 任意範囲
                    fm.TbarZoomMan.PerformClick()
                Case Keys.R '< - Ctrl+R 既定枠
                    fm.MenuZoomDef.PerformClick()
                Case Keys.Oemplus '< - Ctrl+Plus 幅広
                    fm.MenuCmtSet.PerformClick()
                Case Keys.OemMinus '< - Ctrl+Mns 幅狭
                    fm.MenuCmtDel.PerformClick()
                Case Keys.A '< - Ctrl+A 警報表示
                    fm.MenuEvtA.PerformClick()
                Case Keys.M '< - Ctrl+M メッセージ表示
                    fm.MenuEvtE.PerformClick()
                Case Keys.C '< - Ctrl+C 注釈表示
                    fm.MenuEvtC.PerformClick()
                Case Keys.Left '< - Ctrl+矢印左 検索前へ
                    fm.MenuSchPrev.PerformClick()
                Case Keys.Right '< - Ctrl+矢印右 検索後へ
                    fm.MenuSchNext.PerformClick()

            End Select
        Else
            ' With no Ctrl or Alt held, F1 to F5 click the five Y-zoom toolbar buttons.
            Select Case key
                Case Keys.F1
                    fm.TbarZoomY1.PerformClick()
                Case Keys.F2
                    fm.TbarZoomY2.PerformClick()
                Case Keys.F3
                    fm.TbarZoomY3.PerformClick()
                Case Keys.F4
                    fm.TbarZoomY4.PerformClick()
                Case Keys.F5
                    fm.TbarZoomY5.PerformClick()
            End Select
        End If
        fm = Nothing
    End Sub

    ''' <summary>
    ''' Builds the caption for setup slot vno. When other slots share the same nonempty name, the
    ''' prefix is one plus the number of matching slots with a lower index. Three slots named A at
    ''' 0, 2 and 5 give 1_A, 2_A and 3_A. An empty name gives GeneralTbl(1) followed by vno+1.
    ''' </summary>
    Public Function GetTabName(ByVal vno As Integer) As String
        Dim tno As Integer = 1
        Dim sts As Boolean = False

        If gSetup(vno).vname <> "" Then
            For i As Integer = 0 To VM_REG_CNT - 1
                If vno <> i Then
                    If gSetup(vno).vname = gSetup(i).vname Then
                        sts = True
                        If vno > i Then
                            tno = tno + 1
                        End If
                    End If
                End If
            Next
            If sts Then
                Return String.Format("{0}_{1}", tno, gSetup(vno).vname)
            Else
                Return gSetup(vno).vname
            End If
        End If
        Return PublicDefine.GeneralTbl(1) & (vno + 1).ToString()
    End Function

    Public Function Is64BitOS() As Boolean
        ' A 32-bit process on 64-bit Windows sees x86 here, so the WOW64 variable is checked next.
        ' The OS is treated as 32-bit only when both variables are missing or x86.
        Dim buf = System.Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE")
        If (buf Is Nothing) OrElse (buf = "x86") Then
            buf = System.Environment.GetEnvironmentVariable("PROCESSOR_ARCHITEW6432")
            If (buf Is Nothing) OrElse (buf = "x86") Then
                'Native x86
                Return False
            Else
                'x86 process but x64 OS
                Return True
            End If
        Else
            'Native x64
            Return True
        End If
    End Function

    Public Function GetRegistryDir() As String
        ' 64-bit Windows keeps 32-bit application keys under Wow6432Node, so the key path depends
        ' on Is64BitOS.
        If Is64BitOS() Then
            Return "HKEY_LOCAL_MACHINE\Software\Wow6432Node\VM7000"
        End If
        Return "HKEY_LOCAL_MACHINE\Software\VM7000"
    End Function

    'アプリケーション関連のデータフォルダパスを返す
    Public Function GetAppDataPath(Optional ByVal folder1 As String = "", Optional ByVal folder2 As String = "") As String
        Dim Ret As String = Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
        If folder1 <> "" Then
            Ret = Path.Combine(Ret, folder1)
        End If
        If folder2 <> "" Then
            Ret = Path.Combine(Ret, folder2)
        End If
        '存在しない場合は作成
        Try
            If Not (Directory.Exists(Ret)) Then
                Directory.CreateDirectory(Ret)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return Ret
    End Function

    Public Function AutoScaleCalHeight(ByVal inputHeight As Integer, ByVal staticASFactor As SizeF) As Integer
        ' Scales a design-time height by the form's auto-scale factor. CInt rounds a half to the
        ' nearest even integer.
        Return CInt(inputHeight * staticASFactor.Height)
    End Function

    Public Function AutoScaleCalWidth(ByVal inputWidth As Integer, ByVal staticASFactor As SizeF) As Integer
        Return CInt(inputWidth * staticASFactor.Width)
    End Function

End Module
