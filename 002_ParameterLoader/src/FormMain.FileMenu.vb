' Builds the lookup data that the main form's combo boxes and grids bind to, and carries out the
' File menu's New, Open, command-line open and Save commands. DataSourceInitialize reads
' comma-separated localized lists through GetXmlMsg for the current gCulture. It turns each list
' into either a two-column Display/Value DataTable or a plain string array, while
' CalInputTblInitialize fills the CALIBRATE input arrays with numbered labels. The file commands
' share the globals gEditFlg, gSetupPath and the parameter, system and formula tables. New and
' Open ask first when gEditFlg is set, replace the data, and then refresh frmChild and the window
' title; Save sends a file with no path to Save As and makes the file extension match the
' MenuDispRec display mode.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''データソースの初期化
    '''<para>機能:コンボボックス、グリッドで使用するデータソースの初期化を行う</para>
    '''<para>引数:なし</para>
    '''<para>戻値:なし</para>
    '''</summary>
    Private Sub DataSourceInitialize()

        ' Every statement runs inside one Try, so an exception at any step (for example a list
        ' with too few items) shows a message box and skips all the later steps. Tables built
        ' before the failure stay set and the rest keep their earlier values.
        Try
            Dim ary As String()
            Dim value As Integer

            ' ON/OFF
            ary = Split(GetXmlMsg(gCulture, "ds", 1), ",")
            ' Each list becomes a table whose row value is the item's zero-based position. The
            ' string "A,B,C" gives the rows ("A",0), ("B",1) and ("C",2), so a bound control's
            ' selected value is the index into the localized list.
            OnOffTable = New DataTable
            With OnOffTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                ' The loop bound follows the length of the split array, so the number of rows
                ' comes from the message text and not from a fixed count.
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ' Clearing ary between blocks means each block works only on the array it has just
            ' split.
            ary = Nothing

            ' 有効/無効
            ary = Split(GetXmlMsg(gCulture, "ds", 2), ",")
            UmuTable = New DataTable
            With UmuTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' 記録種類
            ary = Split(GetXmlMsg(gCulture, "ds", 3), ",")
            RecTypTable = New DataTable
            With RecTypTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' レンジ
            ary = Split(GetXmlMsg(gCulture, "ds", 4), ",")
            SclTable = New DataTable
            With SclTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' レンジ（General）
            ary = Split(GetXmlMsg(gCulture, "ds", 5), ",")
            SclGenTable = New DataTable
            With SclGenTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' タイミング
            ary = Split(GetXmlMsg(gCulture, "ds", 6), ",")
            TimingTable = New DataTable
            With TimingTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' エミュレータユニット
            UnitTbl = Split(GetXmlMsg(gCulture, "ds", 10), ",")

            ' カラーテーブル
            ary = Split(GetXmlMsg(gCulture, "ds", 11), ",")
            ' The colour list must hold at least 16 items, because indexes 0 to 15 are read
            ' directly. Each entry pairs the localized label with two fixed colors parsed from
            ' ARGB hex strings by ColorTranslator.FromHtml.
            ColorTbl(0) = New stColorTbl(ary(0), ColorTranslator.FromHtml("#FFFF0000"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(1) = New stColorTbl(ary(1), ColorTranslator.FromHtml("#FF008000"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(2) = New stColorTbl(ary(2), ColorTranslator.FromHtml("#FF0000FF"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(3) = New stColorTbl(ary(3), ColorTranslator.FromHtml("#FF800080"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(4) = New stColorTbl(ary(4), ColorTranslator.FromHtml("#FFDCDC00"), ColorTranslator.FromHtml("#FF000000"))
            ColorTbl(5) = New stColorTbl(ary(5), ColorTranslator.FromHtml("#FF00FFFF"), ColorTranslator.FromHtml("#FF000000"))
            ColorTbl(6) = New stColorTbl(ary(6), ColorTranslator.FromHtml("#FF800000"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(7) = New stColorTbl(ary(7), ColorTranslator.FromHtml("#FF00FF00"), ColorTranslator.FromHtml("#FF000000"))
            ColorTbl(8) = New stColorTbl(ary(8), ColorTranslator.FromHtml("#FF000080"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(9) = New stColorTbl(ary(9), ColorTranslator.FromHtml("#FFFF00FF"), ColorTranslator.FromHtml("#FF000000"))
            ColorTbl(10) = New stColorTbl(ary(10), ColorTranslator.FromHtml("#FF008080"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(11) = New stColorTbl(ary(11), ColorTranslator.FromHtml("#FF808000"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(12) = New stColorTbl(ary(12), ColorTranslator.FromHtml("#FF808080"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(13) = New stColorTbl(ary(13), ColorTranslator.FromHtml("#FFC3B091"), ColorTranslator.FromHtml("#FF000000"))
            ColorTbl(14) = New stColorTbl(ary(14), ColorTranslator.FromHtml("#FF994C00"), ColorTranslator.FromHtml("#FFFFFFFF"))
            ColorTbl(15) = New stColorTbl(ary(15), ColorTranslator.FromHtml("#FFEF8105"), ColorTranslator.FromHtml("#FF000000"))
            ary = Nothing

            ' エミュレータグループ
            ary = Split(GetXmlMsg(gCulture, "ds", 12), ",")
            GrpTable = New DataTable
            With GrpTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' エミュレータ比率
            ary = Split(GetXmlMsg(gCulture, "ds", 13), ",")
            RjcTable = New DataTable
            With RjcTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' To
            strTo = GetXmlMsg(gCulture, "ds", 14)

            ' 警報動作
            ary = Split(GetXmlMsg(gCulture, "ds", 15), ",")
            AlmActTable = New DataTable
            With AlmActTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' レベル
            ary = Split(GetXmlMsg(gCulture, "ds", 22), ",")
            FtpLvTable = New DataTable
            With FtpLvTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' Yes/No
            ary = Split(GetXmlMsg(gCulture, "ds", 23), ",")
            YesNoTable = New DataTable
            With YesNoTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            'ジャンプテーブル
            JumpTbl = Split(GetXmlMsg(gCulture, "item_jump", 0), ",")
            ary = Nothing

            'ジャンプテーブル
            JumpSHTbl = Split(GetXmlMsg(gCulture, "item_sh_jump", 0), ",")
            ary = Nothing

            'General項目テーブル
            GeneralTbl = Split(GetXmlMsg(gCulture, "ds", 25), ",")
            ary = Nothing

            ' General時　入力チェック
            ary = Split(GetXmlMsg(gCulture, "ds", 27), ",")
            ValidTable = New DataTable
            With ValidTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' プログラムCH
            ProgChTable(0) = GeneralTbl(5)
            ' Index 0 of the program CH list reuses the sixth General item (GeneralTbl(5)), so
            ' GeneralTbl must be split first and have at least six items. Indexes 1 to 48 (&H30)
            ' hold "1" to "48", so the number shown equals the index.
            For value = 1 To &H30
                ProgChTable(value) = value.ToString
            Next value

            ' 第2プログラムCH
            ProgPhChTable(0) = GeneralTbl(5)
            For value = 1 To &H2
                ProgPhChTable(value) = value.ToString
            Next value

            ' プログラムDI
            For value = 1 To 9
                ' The DI lists have no General entry at index 0. Index i holds (i + 1), so
                ' ProgDiTable runs from "1" at index 0 to "9" at index 8, and ProgPhDiTable holds
                ' "1" and "2".
                ProgDiTable(value - 1) = value.ToString
            Next value

            ' 第2プログラムDI
            For value = 1 To 2
                ProgPhDiTable(value - 1) = value.ToString
            Next value

            ' 論理演算子
            LogiOpeTbl = Split(GetXmlMsg(gCulture, "ds", 28), ",")

            ' ﾘﾝｸ種類
            ary = Split(GetXmlMsg(gCulture, "ds", 30), ",")
            CnctTypTable = New DataTable
            With CnctTypTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' 一次CH
            ary = Split(GetXmlMsg(gCulture, "ds", 31), ",")
            CnctChTable = New DataTable
            With CnctChTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' 拡張柱数
            ary = Split(GetXmlMsg(gCulture, "ds", 32), ",")
            SclNoTable = New DataTable
            With SclNoTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' モード
            ary = Split(GetXmlMsg(gCulture, "ds", 33), ",")
            ModeTable = New DataTable
            With ModeTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' 第2主警報種類
            ary = Split(GetXmlMsg(gCulture, "ds", 34), ",")
            PhAlmTable = New DataTable
            With PhAlmTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' 第2現在値主体
            ary = Split(GetXmlMsg(gCulture, "ds", 35), ",")
            PhCurTable = New DataTable
            With PhCurTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' 現在値主体
            ary = Split(GetXmlMsg(gCulture, "ds", 38), ",")
            ModRegTable = New DataTable
            With ModRegTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' データタイプ
            ary = Split(GetXmlMsg(gCulture, "ds", 39), ",")
            DataTypeTable = New DataTable
            With DataTypeTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

            ' S/D言語
            ary = Split(GetXmlMsg(gCulture, "ds", 40), ",")
            SDTypeTable = New DataTable
            With SDTypeTable
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                For value = 0 To ary.Length - 1
                    .Rows.Add(ary(value), value)
                Next value
            End With
            ary = Nothing

        Catch ex As Exception
            ' The error message is shown with plain MsgBox, not with the MsgBoxEx owner form used
            ' by the file commands.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    '''<summary>
    '''CALIBRATE入力テーブル初期化
    '''<para>機能:後から変更があった場合、Rev.Noを1UPすること</para>
    '''<para>引数:なし</para>
    '''<para>戻値:なし</para>
    '''</summary>
    Private Sub CalInputTblInitialize()
        ' Each loop except Timer takes its bound from the array's own length, so resizing an array
        ' changes how many labels are made. Numbers are one-based and zero-padded by the format
        ' string.
        Dim i As Integer

        ' CH
        For i = 0 To aryInpCh.Length - 1
            ' With i = 0 the result is "CH01", and with i = 9 it is "CH10"; the "00" format only
            ' pads, so index 99 would give "CH100".
            aryInpCh(i) = "CH" & (i + 1).ToString("00")
        Next

        ' DI
        For i = 0 To aryInpDI.Length - 1
            aryInpDI(i) = "DI" & (i + 1).ToString("00")
        Next

        ' COM_No
        For i = 0 To aryInpComNo.Length - 1
            aryInpComNo(i) = "CM" & (i + 1).ToString("0")
        Next

        ' COM内CH
        For i = 0 To aryInpComCh.Length - 1
            aryInpComCh(i) = (i + 1).ToString("00")
        Next

        ' 収集
        For i = 0 To aryInpK.Length - 1
            ' The "{0}" stays in each label as a placeholder for a later String.Format call: index
            ' 0 gives "K001({0})". aryInpK2 holds the same names without the placeholder.
            aryInpK(i) = "K" & (i + 1).ToString("000") & "({0})"
        Next

        ' 収集
        For i = 0 To aryInpK2.Length - 1
            aryInpK2(i) = "K" & (i + 1).ToString("000")
        Next

        ' S
        For i = 0 To aryInpS.Length - 1
            aryInpS(i) = "S" & (i + 1).ToString("00")
        Next

        ' Timer
        For i = 0 To &H5
            ' The Timer array has fixed bounds and needs at least 8 slots. Indexes 0 to 5 hold
            ' "T01" to "T06", and indexes 6 and 7 hold "U1" and "U2", because the second loop adds
            ' an offset of 6 and uses a one-digit format.
            aryInpTmr(i) = "T" & (i + 1).ToString("00")
        Next
        For i = 0 To &H1
            aryInpTmr(i + &H6) = "U" & (i + 1).ToString("0")
        Next

        ' WindowCH
        For i = 0 To aryInpWCh.Length - 1
            aryInpWCh(i) = "AL" & (i + 1).ToString("00")
        Next

        ' WindowNo
        For i = 0 To aryInpWNo.Length - 1
            aryInpWNo(i) = (i + 1).ToString("00")
        Next

        ' DO
        For i = 0 To aryInpDO.Length - 1
            ' DO labels are numbered from zero, unlike the other arrays: index 0 gives "DO00" and
            ' index 1 gives "DO01".
            aryInpDO(i) = "DO" & i.ToString("00")
        Next

        ' PL
        For i = 0 To aryInpPL.Length - 1
            aryInpPL(i) = "PL" & (i + 1).ToString("00")
        Next

        ' Q
        For i = 0 To aryInpQ.Length - 1
            aryInpQ(i) = "Q" & (i + 1).ToString("000")
        Next

        ' IF
        For i = 0 To aryInpIF.Length - 1
            aryInpIF(i) = "IF" & (i + 1).ToString("000")
        Next

        ' AI ID
        For i = 0 To aryInpAiID.Length - 1
            ' The AI and MODBUS ID labels use different widths: "RID1" has one digit and "MID01"
            ' has two. The channel and register arrays hold bare numbers such as "01".
            aryInpAiID(i) = "RID" & (i + 1).ToString("0")
        Next

        ' AI CH
        For i = 0 To aryInpAiCh.Length - 1
            aryInpAiCh(i) = (i + 1).ToString("00")
        Next

        ' MODBUS ID
        For i = 0 To aryInpConID.Length - 1
            aryInpConID(i) = "MID" & (i + 1).ToString("00")
        Next

        ' MODBUS Register
        For i = 0 To aryInpConAdr.Length - 1
            aryInpConAdr(i) = (i + 1).ToString("00")
        Next

    End Sub

    ''' <summary>
    ''' Starts a fresh, unnamed setup. Unsaved edits are only put at risk after the user confirms
    ''' the prompt with OK.
    ''' </summary>
    Private Sub MenuFileNew_Click(eventSender As Object, eventArgs As EventArgs) Handles MenuFileNew.Click
        Dim strMsg As String

        ' セットアップファイル変更の確認
        If gEditFlg Then
            strMsg = GetXmlMsg(gCulture, "msg", 3)
            ' Any answer other than OK, including closing the box, leaves the current data and
            ' path unchanged.
            If (MsgBoxEx(Me, strMsg, MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "") <> System.Windows.Forms.DialogResult.OK) Then Exit Sub
        End If

        ' 初期化
        gParamTbl = New ParameterStructure.stParamTbl(0)
        ' The parameter, system and formula globals, plus the work and copy formula buffers, are
        ' all replaced together so that no table still holds data from the earlier file.
        gSystemTbl = New SystemStructure.stSystemTbl(0)
        gFormulaTbl = New FormulaStructure.stFormulaTbl(0)

        wkFormula = New FormulaStructure.stCalFormulaCh(0)
        cbFormula = New FormulaStructure.stCalFormulaCh(0)

        ' An empty gSetupPath is what later makes MenuFileSave_Click open Save As instead of
        ' overwriting a file.
        gSetupPath = ""

        ' The child form is redrawn before the title, so the display matches the new empty tables.
        frmChild.DispParamData()
        DispTitle()

    End Sub

    ''' <summary>
    ''' Opens a setup file chosen in a dialog, after the same unsaved-changes check as New.
    ''' </summary>
    Private Sub MenuFileOpen_Click(eventSender As Object, eventArgs As EventArgs) Handles MenuFileOpen.Click
        Dim strMsg As String

        ' セットアップファイル変更の確認
        If gEditFlg Then
            strMsg = GetXmlMsg(gCulture, "msg", 3)
            If (MsgBoxEx(Me, strMsg, MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "") <> System.Windows.Forms.DialogResult.OK) Then Exit Sub
        End If

        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.FileName = ""
        ' The file filter follows the MenuDispRec check state, so the dialog offers only the file
        ' type that matches the current display mode.
        If Me.MenuDispRec.Checked() Then
            OpenFileDialog1.Filter = GetXmlMsg(gCulture, "filter_dps", 0)
        Else
            OpenFileDialog1.Filter = GetXmlMsg(gCulture, "filter_dsh", 0)
        End If
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.Title = GetXmlMsg(gCulture, "title", 1)
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim result As Integer
            ' The chosen path is stored only after the file is read.
            Try
                result = OpenSetupFile(OpenFileDialog1.FileName)
                ' Only a return of 0 counts as success. Any other result leaves gSetupPath and the
                ' display as they were, and any message about the failure is left to
                ' OpenSetupFile.
                If result = 0 Then
                    ' オープン成功
                    gSetupPath = OpenFileDialog1.FileName
                    frmChild.DispParamData()
                    DispTitle()
                End If
            Catch ex As Exception
                MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            End Try
        End If

        ' The dialog is disposed on every path, whether the user cancelled or the open failed.
        OpenFileDialog1.Dispose()
        OpenFileDialog1 = Nothing

    End Sub

    ''' <summary>
    ''' Opens a file given on the command line, using the same steps as MenuFileOpen_Click but
    ''' without a dialog.
    ''' </summary>
    Public Sub OpenFileCmdLine(ByVal fname As String)
        Dim strMsg As String

        ' An empty name or a path that does not exist returns silently, so no prompt or error
        ' appears at startup.
        If fname = "" Then Exit Sub
        If Not System.IO.File.Exists(fname) Then Exit Sub

        ' Refresh repaints the form at once, so the main window is drawn before any confirmation
        ' box or error message shows over it.
        Me.Refresh()

        ' セットアップファイル変更の確認
        If gEditFlg Then
            strMsg = GetXmlMsg(gCulture, "msg", 3)
            If (MsgBoxEx(Me, strMsg, MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "") <> System.Windows.Forms.DialogResult.OK) Then Exit Sub
        End If

        Dim result As Integer
        Try
            ' On success the path is stored and the display refreshed, just as in the menu
            ' command. Exceptions are shown in a message box and leave the earlier path in place.
            result = OpenSetupFile(fname)
            If result = 0 Then
                ' オープン成功
                gSetupPath = fname
                frmChild.DispParamData()
                DispTitle()
            End If
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub

    Private Sub MenuFileSave_Click(eventSender As Object, eventArgs As EventArgs) Handles MenuFileSave.Click
        Dim fname As String

        ' A setup that has never been saved has no path, so the click is passed to the Save As
        ' menu item and this handler stops.
        If gSetupPath = "" Then
            ' 名前を付けて保存
            MenuFileName.PerformClick()
            Exit Sub
        End If

        ' パラメータ記録データUPDATE
        If frmChild.ChkParamData() = -1 Then Exit Sub

        ' The extension is rebuilt from the display mode rather than kept from the old path: with
        ' MenuDispRec unchecked, C:\data\line.dps becomes C:\data\line.dsh.
        fname = System.IO.Path.GetFileNameWithoutExtension(gSetupPath)
        If Me.MenuDispRec.Checked() Then
            fname = fname & ".dps"
        Else
            fname = fname & ".dsh"
        End If
        ' gSetupPath is updated to the rewritten name before the save, so later saves and opens
        ' use the new file. The title is not redrawn here.
        gSetupPath = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(gSetupPath), fname)

        ' The file is written to the rewritten path, which can be a new file beside the one that
        ' was opened.
        SaveSetupFile(gSetupPath)

    End Sub

End Class
