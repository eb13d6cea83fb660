Imports System.Globalization
Imports System.Threading
Imports System.IO

''' <summary>
''' MDI 親フォーム。メニューとツールバーの操作をアクティブな FormRecord に渡す。
''' </summary>
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'Y 方向倍率 (TscZoomY / TbarZoomY1-5 の順)
    Private ReadOnly ZOOM_Y As Single() = {1.0F, 0.75F, 0.5F, 0.25F, 0.1F}

    ''' <summary>
    ''' 表示言語は各フォームの生成前に決める (各コンストラクタが gCulture を使う)。
    ''' </summary>
    Public Sub New()
        '表示言語 (前回の選択、無ければ OS の言語)
        gCulture = My.Settings.Culture
        ' An empty saved value falls back to the thread's UI culture name, for example "ja-JP".
        If gCulture = "" Then gCulture = Thread.CurrentThread.CurrentUICulture.Name
        ' Only the first two letters decide. Math.Min keeps Substring from throwing on names
        ' shorter than two characters. "ko-KR" passes unchanged, while "fr-FR" or an empty name
        ' becomes CULTURE_EN.
        Select Case gCulture.Substring(0, Math.Min(2, gCulture.Length))
            Case "ja", "en", "zh", "ko"
            Case Else
                gCulture = CULTURE_EN
        End Select
        ' The culture is set before InitializeComponent, so the components below are created under
        ' it.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)

        '設定ファイルは実行ファイルと同じフォルダ
        Dim dir As String = Path.GetDirectoryName(New Uri(GetType(FormMain).Assembly.CodeBase).LocalPath)
        ' Until here FXML_SETING and FXML_LANG hold bare file names. These lines rewrite them to
        ' full paths in the executable's folder.
        FXML_SETING = Path.Combine(dir, FXML_SETING)
        FXML_LANG = Path.Combine(dir, FXML_LANG)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

#Region "Form Event"
    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The text tables are built before the setups are read or any record window opens.
        InitTables()
        '接続先 (XML は 1 から)
        For i As Integer = 0 To gSetup.Length - 1
            ' Array slot i holds XML setup number i + 1, so gSetup(0) is setup 1.
            gSetup(i) = ReadXmlSetup(i + 1)
        Next
        ' This raises SelectedIndexChanged. No record window is active yet, so ChangeZoomY returns
        ' at once.
        TscZoomY.SelectedIndex = 0
    End Sub

    Private Sub FormMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyData carries the key together with its modifier flags, so CheckHotKey can tell Ctrl+S
        ' apart from S.
        CheckHotKey(e.KeyData)
    End Sub
#End Region

#Region "Function"
    ''' <summary>
    ''' 表示用テーブルを XmlMultiLang.xml の現在の言語から作る。
    ''' </summary>
    Private Sub InitTables()
        ' An exception stops the remaining steps of the Try. For example, a color list with fewer
        ' than 16 names throws at the missing index, and later ColorTbl entries keep their old
        ' values.
        Try
            ' Each message is one comma-separated list. Split makes an array indexed by position
            ' in that list.
            GeneralTbl = Split(GetXmlMsg(gCulture, "general"), ",")
            EvtTable = Split(GetXmlMsg(gCulture, "evttyp"), ",")
            AlmTable = Split(GetXmlMsg(gCulture, "almtyp"), ",")
            RecTable = Split(GetXmlMsg(gCulture, "rectyp"), ",")
            ChErrTable = Split(GetXmlMsg(gCulture, "cherr"), ",")
            CycTable = Split(GetXmlMsg(gCulture, "cyc"), ",")

            ' カラーテーブル (名前は XML、色は固定)
            Dim ary As String() = Split(GetXmlMsg(gCulture, "color"), ",")
            ' ColorTbl(n) pairs name n from the color list with a fixed fill color. The third
            ' argument is black or white.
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
        Catch ex As Exception
            ' Only the message is shown, and the method continues, so the title and menu checks
            ' below still run.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Me.Text = GeneralTbl(4)
        ' Each language item is checked when the first two letters of gCulture equal its code, so
        ' switching languages moves the check mark.
        MenuLangJa.Checked = (gCulture.Substring(0, 2) = "ja")
        MenuLangEn.Checked = (gCulture.Substring(0, 2) = "en")
        MenuLangZh.Checked = (gCulture.Substring(0, 2) = "zh")
        MenuLangKo.Checked = (gCulture.Substring(0, 2) = "ko")
    End Sub

    ''' <summary>
    ''' 記録ファイルを MDI 子ウィンドウで開く。
    ''' </summary>
    Public Sub OpenFileMdiChild(ByVal fpath As String)
        ' Every call creates a new window, even for a path that is already open. FilePath is
        ' assigned before Show, so it is set before the form's Load event runs.
        Dim frm As New FormRecord
        frm.FilePath = fpath
        frm.MdiParent = Me
        frm.Show()
    End Sub

    'アクティブな記録ウィンドウ (無ければ Nothing)
    Private Function ActiveRecord() As FormRecord
        ' TryCast gives Nothing when no child is active or the active child is not a FormRecord.
        ' The commands below then return early.
        Return TryCast(Me.ActiveMdiChild, FormRecord)
    End Function

    'X 方向拡大 0:等倍 1:全体 2:部分拡大 3:手動倍率
    Private Sub ChangeZoomX(ByVal no As Integer)
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        If no = 3 Then
            ' Val reads leading digits and gives 0 for text that starts with none. The box is then
            ' rewritten with the value ManualZoomChange returns, formatted with one decimal.
            TstZoom.Text = Format(frm.ManualZoomChange(CSng(Val(TstZoom.Text))), "#0.0")
        End If
        frm.ChangeZoom(no)
        ' Exactly one of the four X mode buttons ends up checked, matching no.
        TsbZoomDot.Checked = (no = 0)
        TsbZoomAll.Checked = (no = 1)
        TsbZoomSel.Checked = (no = 2)
        TsbZoomMan.Checked = (no = 3)
    End Sub

    'Y 方向倍率 (ZOOM_Y の番号)
    Private Sub ChangeZoomY(ByVal idx As Integer)
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' FormRecord_Activated が TscZoomY を合わせた時は同じ値なので何もしない。
        If frm.zoomY = ZOOM_Y(idx) Then Exit Sub
        frm.zoomY = ZOOM_Y(idx)
        ' -1 is passed instead of an X mode number. The X mode buttons are not touched here.
        frm.ChangeZoom(-1)
        TscZoomY.SelectedIndex = idx
    End Sub
#End Region

#Region "File"
    Private Sub MenuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileOpen.Click, TsbOpen.Click
        Using dlg As New OpenFileDialog
            ' "All files" lets any extension through. An extension TrendFileRead does not know
            ' makes the read return -1.
            dlg.Filter = "Record files (*.dmt;*.dst;*.dm;*.ds;*.dlk)|*.dmt;*.dst;*.dm;*.ds;*.dlk|All files (*.*)|*.*"
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                OpenFileMdiChild(dlg.FileName)
            End If
        End Using
    End Sub

    Private Sub MenuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileSave.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        Using dlg As New SaveFileDialog
            dlg.Filter = "Link file (*.dlk)|*.dlk"
            dlg.InitialDirectory = Path.GetDirectoryName(frm.FilePath)
            ' The suggested name is the current base name plus EXT_LNK_FILE, in the current file's
            ' folder.
            dlg.FileName = Path.GetFileNameWithoutExtension(frm.FilePath) & EXT_LNK_FILE
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                frm.SaveLinkFile(dlg.FileName)
            End If
        End Using
    End Sub

    Private Sub MenuFileCsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileCsv.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' DlgCsv collects the header choice, the range and the start and end times. The export
        ' below reads these from the closed dialog, before it is disposed.
        Dim dcsv As New DlgCsv
        If dcsv.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' 出力名は拡張子を _dmt.csv 等に置き換えて作る。
            Using dlg As New SaveFileDialog
                dlg.Filter = "CSV (*.csv)|*.csv"
                dlg.InitialDirectory = Path.GetDirectoryName(frm.FilePath)
                dlg.FileName = Path.GetFileNameWithoutExtension(frm.FilePath) & EXT_CSV_FILE
                If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    frm.ConvDataToCSV(dlg.FileName, dcsv.hed, dcsv.rng, dcsv.stTim, dcsv.edTim)
                End If
            End Using
        End If
        ' The dialog is disposed whether or not the user confirmed.
        dcsv.Dispose()
    End Sub

    Private Sub MenuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilePrint.Click, TsbPrint.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' Print passes 0 and preview passes 1 to the same PrintGraph.
        frm.PrintGraph(0)
    End Sub

    Private Sub MenuFilePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilePrev.Click, TsbPrev.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        frm.PrintGraph(1)
    End Sub

    'プロパティ (シリアル番号、ソフトウェアバージョン、記録周期。見出しは CSV と同じ)
    Private Sub MenuFilePro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilePro.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' Appending ",," makes Split return at least three items, so hed(1) and hed(2) always
        ' exist. A message "Serial" gives {"Serial", "", ""}.
        Dim hed As String() = Split(GetXmlMsg(gCulture, "csv", 8) & ",,", ",")
        Dim msg As String = hed(0) & " : " & frm.GetSerialNo() & vbCrLf & _
                            hed(1) & " : " & frm.GetSoftwareVersion() & vbCrLf & _
                            hed(2) & " : " & frm.GetCycStr()
        ' The record window's title is used as the box caption.
        MsgBoxEx(Me, msg, MsgBoxStyle.Information, frm.Text)
    End Sub

    Private Sub MenuFileFtp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileFtp.Click
        Dim frm As New FormFtp
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub MenuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileEnd.Click
        Me.Close()
    End Sub
#End Region

#Region "View"
    Private Sub MenuDisp_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDisp.DropDownOpening
        Dim frm As FormRecord = ActiveRecord()
        ' The checks are refreshed just before the menu opens. With no active record window, both
        ' items show unchecked.
        MenuDispInst.Checked = (frm IsNot Nothing AndAlso frm.InstVisible)
        MenuDispEvt.Checked = (frm IsNot Nothing AndAlso frm.EvtVisible)
    End Sub

    Private Sub MenuDispTbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDispTbar.Click
        Tsbar1.Visible = Not Tsbar1.Visible
        ' The menu check always follows the toolbar's new visibility.
        MenuDispTbar.Checked = Tsbar1.Visible
    End Sub

    Private Sub MenuDispInst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDispInst.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' The form receives the opposite of its current state, so each click toggles the panel.
        frm.SplitInst_VisibleChanged(Not frm.InstVisible)
    End Sub

    Private Sub MenuDispEvt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDispEvt.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        frm.SplitEvt_VisibleChanged(Not frm.EvtVisible)
    End Sub

    'レイアウト 1-5
    Private Sub MenuLay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLay1.Click, MenuLay2.Click, MenuLay3.Click, MenuLay4.Click, MenuLay5.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' The sender's position in the array plus one gives the layout number, so MenuLay3 gives
        ' 3.
        frm.PanelLayoutChange(Array.IndexOf(New Object() {MenuLay1, MenuLay2, MenuLay3, MenuLay4, MenuLay5}, sender) + 1)
    End Sub

    '表示オプション
    Private Sub MenuDispOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDispOpt.Click
        Dim dlg As New DlgOption
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Only after the options were saved, each FormRecord child gets OptionSettingUpdate.
            ' Other MDI children are skipped.
            For Each frm As Form In Me.MdiChildren
                If TypeOf frm Is FormRecord Then
                    CType(frm, FormRecord).OptionSettingUpdate()
                End If
            Next
        End If
        dlg.Dispose()
    End Sub
#End Region

#Region "Zoom"
    ''' <summary>
    ''' The menu item and the toolbar button share one handler for each X mode.
    ''' </summary>
    Private Sub TbarZoomDot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbarZoomDot.Click, TsbZoomDot.Click
        ChangeZoomX(0)
    End Sub

    Private Sub TbarZoomAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbarZoomAll.Click, TsbZoomAll.Click
        ChangeZoomX(1)
    End Sub

    Private Sub TbarZoomSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbarZoomSel.Click, TsbZoomSel.Click
        ChangeZoomX(2)
    End Sub

    Private Sub TbarZoomMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbarZoomMan.Click, TsbZoomMan.Click
        ChangeZoomX(3)
    End Sub

    Private Sub TstZoom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TstZoom.KeyDown
        ' Enter in the rate box applies the typed rate, the same as pressing the manual zoom
        ' button.
        If e.KeyCode = Keys.Enter Then
            ChangeZoomX(3)
        End If
    End Sub

    '既定 (等倍、Y 倍率 1)
    Private Sub MenuZoomDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuZoomDef.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' The rate is reset and the box shows "1.0". Then Y goes back to 1 and X to mode 0.
        ' ChangeZoomY redraws only if the Y zoom was not already 1.
        frm.zoomRate = 1.0F
        TstZoom.Text = Format(frm.zoomRate, "#0.0")
        ChangeZoomY(0)
        ChangeZoomX(0)
    End Sub

    Private Sub TscZoomY_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TscZoomY.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected. That case is skipped because ZOOM_Y(-1)
        ' would throw.
        If TscZoomY.SelectedIndex >= 0 Then
            ChangeZoomY(TscZoomY.SelectedIndex)
        End If
    End Sub

    Private Sub TbarZoomY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbarZoomY1.Click, TbarZoomY2.Click, TbarZoomY3.Click, TbarZoomY4.Click, TbarZoomY5.Click
        ' Positions 0 to 4 match ZOOM_Y, so TbarZoomY3 selects 0.5.
        ChangeZoomY(Array.IndexOf(New Object() {TbarZoomY1, TbarZoomY2, TbarZoomY3, TbarZoomY4, TbarZoomY5}, sender))
    End Sub
#End Region

#Region "Event / Comment"
    Private Sub MenuEvtCmt_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEvtCmt.DropDownOpening
        Dim frm As FormRecord = ActiveRecord()
        ' As with the View menu, the checks show the active window's flags, or off when there is
        ' none.
        MenuEvtA.Checked = (frm IsNot Nothing AndAlso frm.dspAlm)
        MenuEvtE.Checked = (frm IsNot Nothing AndAlso frm.dspEvt)
        MenuEvtC.Checked = (frm IsNot Nothing AndAlso frm.dspCmt)
        MenuEvtHand.Checked = (frm IsNot Nothing AndAlso frm.flgTouch)
    End Sub

    '警報表示
    Private Sub MenuEvtA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEvtA.Click, TsbDispAlm.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' Only the active window's flag flips. The toolbar button is synced, then
        ' OptionSettingUpdate applies the change.
        frm.dspAlm = Not frm.dspAlm
        TsbDispAlm.Checked = frm.dspAlm
        frm.OptionSettingUpdate()
    End Sub

    'メッセージ表示
    Private Sub MenuEvtE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEvtE.Click, TsbDispEvt.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        frm.dspEvt = Not frm.dspEvt
        TsbDispEvt.Checked = frm.dspEvt
        frm.OptionSettingUpdate()
    End Sub

    '注釈表示
    Private Sub MenuEvtC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEvtC.Click, TsbDispCmt.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        frm.dspCmt = Not frm.dspCmt
        TsbDispCmt.Checked = frm.dspCmt
        frm.OptionSettingUpdate()
    End Sub

    'ハンドモード (ドラッグでスクロール)
    Private Sub MenuEvtHand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEvtHand.Click, TsbDispHand.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        frm.flgTouch = Not frm.flgTouch
        TsbDispHand.Checked = frm.flgTouch
        ' In hand mode the graph gets the arrow cursor loaded from curArrow, and the default
        ' cursor otherwise.
        frm.ChangePicCursol()
    End Sub

    Private Sub MenuSchPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSchPrev.Click, TsbSchPrev.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' The cursor moves to the nearest shown mark at least one second earlier. With no such
        ' mark it stays put.
        frm.SearchPrevPoint()
    End Sub

    Private Sub MenuSchNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSchNext.Click, TsbSchNext.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        frm.SearchNextPoint()
    End Sub

    Private Sub MenuCmtSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCmtSet.Click, TsbCmtSet.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' The new comment is stamped with the time of the record under the current cursor.
        frm.SetNewComment()
    End Sub

    Private Sub MenuCmtDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCmtDel.Click, TsbCmtDel.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        frm.DeleteComment()
    End Sub

    '前の記録ファイルと結合
    Private Sub MenuUnitePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUnitePrev.Click, TsbUnitePrev.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        ' With no linked previous data file, this can instead open the neighbouring management
        ' file in a new window and close this one.
        frm.UniteRecordData(0)
    End Sub

    '次の記録ファイルと結合
    Private Sub MenuUniteNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUniteNext.Click, TsbUniteNext.Click
        Dim frm As FormRecord = ActiveRecord()
        If frm Is Nothing Then Exit Sub
        frm.UniteRecordData(1)
    End Sub
#End Region

#Region "Language / Window / Help"
    ''' <summary>
    ''' 表示言語の切替。以後に開くウィンドウとダイアログが新しい言語になる。
    ''' </summary>
    Private Sub MenuLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLangJa.Click, MenuLangEn.Click, MenuLangZh.Click, MenuLangKo.Click
        ' The Else branch covers MenuLangKo and any other sender.
        If sender Is MenuLangJa Then
            gCulture = CULTURE_JP
        ElseIf sender Is MenuLangEn Then
            gCulture = CULTURE_EN
        ElseIf sender Is MenuLangZh Then
            gCulture = CULTURE_CN
        Else
            gCulture = CULTURE_KR
        End If
        ' The choice is stored in My.Settings.Culture, which the constructor reads first.
        My.Settings.Culture = gCulture
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)
        ' This rebuilds only the shared tables, the title and the language checks. Windows that
        ' are already open keep their text.
        InitTables()
    End Sub

    Private Sub MenuWinCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuWinCascade.Click
        ' Only the MDI layout changes. Each child's own zoom and panels are left as they are.
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub MenuWinTile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuWinTile.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub MenuHelpVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpVer.Click
        ' The About dialog is modal and is disposed as soon as it closes.
        Dim dlg As New DlgAbout
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub
#End Region

End Class
