''' <summary>
''' 印刷プレビュー (モードレス)。閉じた時の DialogResult を FormRecord.DlgPreview_Closed が見る:
''' OK = 設定を反映してプレビューを開き直す、Yes = 印刷、それ以外 = 何もしない。
''' </summary>
Public Class DlgPreview

    '印刷
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    '更新 (プレビュー再表示)
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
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
        ppc.StartPage = CInt(UpDwnPage.Value) - 1
    End Sub

End Class
