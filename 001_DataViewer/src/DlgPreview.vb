''' <summary>
''' 印刷プレビュー (モードレス)。閉じた時の DialogResult を FormRecord.DlgPreview_Closed が見る:
''' OK = 設定を反映してプレビューを開き直す、Yes = 印刷、それ以外 = 何もしない。
''' 印刷設定は wkPrintOpt、用紙設定は wkPageSet で受け渡す (OK・Yes の時だけ画面の値を書き戻す)。
''' </summary>
Public Class DlgPreview

    ''' <summary>
    ''' PageSet is a clone, so the page setup dialog edits a copy. The document's own settings stay
    ''' unchanged until SetPrintOpt hands the copy over in wkPageSet.
    ''' </summary>
    Private PageSet As Printing.PageSettings                    '用紙設定 (編集用)

    Private Sub DlgPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With PublicDefine.wkPrintOpt
            ComboTyp.SelectedIndex = .typ                       '0:グラフ 1:レポート
            ChkPage.Checked = (.pflg = 1)                       'ページ番号
            ChkGuide.Checked = (.gflg = 1)                      'タグガイド
            TextTitle.Text = .title
            TextX.Text = .x
            TextY.Text = .y
            ComboFnt.SelectedIndex = .fnt                       'FONT_SZ の番号
            ChkAlm.Checked = (.alm.onoff = 1)
            ' Only a stored pos of 1 selects item 1. Any other value, such as 0 or 2, selects item
            ' 0.
            ComboAlmPos.SelectedIndex = IIf(.alm.pos = 1, 1, 0) '1:グラフの上 それ以外:グラフ内
            ChkMsg.Checked = (.msg.onoff = 1)
            ComboMsgPos.SelectedIndex = IIf(.msg.pos = 1, 1, 0)
            ChkCmt.Checked = (.cmt.onoff = 1)
            ComboCmtPos.SelectedIndex = IIf(.cmt.pos = 1, 1, 0)
        End With
        '閉じると DlgPreview_Closed が wkPageSet を記録画面の用紙設定に戻すので、今の設定を入れておく
        PublicDefine.wkPageSet = ppc.Document.DefaultPageSettings
        ' Closing with the Close button leaves wkPageSet pointing at the document's current
        ' settings. Only OK and Print replace it with this edited copy.
        PageSet = CType(ppc.Document.DefaultPageSettings.Clone(), Printing.PageSettings)
    End Sub

    '画面の設定を wkPrintOpt・wkPageSet に書き戻す
    Private Sub SetPrintOpt()
        ' This mirrors Load in reverse. Check boxes become 1 or 0. Each position is stored as its
        ' combo index, so a pos read as 2 is written back as 0.
        With PublicDefine.wkPrintOpt
            .typ = ComboTyp.SelectedIndex
            .pflg = IIf(ChkPage.Checked, 1, 0)
            .gflg = IIf(ChkGuide.Checked, 1, 0)
            .title = TextTitle.Text
            .x = TextX.Text
            .y = TextY.Text
            .fnt = ComboFnt.SelectedIndex
            .alm.onoff = IIf(ChkAlm.Checked, 1, 0)
            .alm.pos = ComboAlmPos.SelectedIndex
            .msg.onoff = IIf(ChkMsg.Checked, 1, 0)
            .msg.pos = ComboMsgPos.SelectedIndex
            .cmt.onoff = IIf(ChkCmt.Checked, 1, 0)
            .cmt.pos = ComboCmtPos.SelectedIndex
        End With
        ' wkPageSet now refers to PageSet itself, so later edits to either object are seen through
        ' both.
        PublicDefine.wkPageSet = PageSet
    End Sub

    '用紙設定
    Private Sub BtnPageSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPageSet.Click
        Using dlg As New PageSetupDialog
            dlg.PageSettings = PageSet
            ' The dialog result is not checked. Whatever the dialog leaves in PageSet is what
            ' SetPrintOpt hands over.
            dlg.ShowDialog(Me)
        End Using
    End Sub

    '印刷
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        SetPrintOpt()
        ' Yes, rather than OK, tells the closing handler to print instead of reopening the
        ' preview.
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    '更新 (プレビュー再表示)
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        SetPrintOpt()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    '閉じる
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '表示ページ
    Private Sub UpDwnPage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDwnPage.ValueChanged
        ' The up-down shows 1-based page numbers, but StartPage is zero-based, so value 3 shows
        ' StartPage 2.
        ppc.StartPage = CInt(UpDwnPage.Value) - 1
    End Sub

End Class
