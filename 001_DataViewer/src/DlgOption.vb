Imports System.Xml

''' <summary>
''' 表示オプション。背景色・格子色・日時形式を XmlSetting.xml に保存する。
''' 各 FormRecord への反映 (OptionSettingUpdate) は呼出し元が行う。
''' </summary>
Public Class DlgOption

    ''' <summary>
    ''' Load fills ComboFmt before it reads the file, so that the stored fmt index can select an
    ''' item. Item i shows the current time written in format i, in FMT_DATE order.
    ''' </summary>
    Private Sub DlgOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '日時形式 (FMT_DATE の順)
        For i As Integer = 0 To FMT_DATE.Length - 1
            ComboFmt.Items.Add(DateFmtConv(Now, i, 0))
        Next
        Try
            Dim xmlDoc As New XmlDocument
            ' With no resolver set, Load does not fetch external resources such as a DTD that the
            ' settings file refers to.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(FXML_SETING)
            BtnBg.BackColor = ColorTranslator.FromHtml(xmlDoc.SelectSingleNode("/data/bgcolor").InnerText)
            BtnGrid.BackColor = ColorTranslator.FromHtml(xmlDoc.SelectSingleNode("/data/gridcolor").InnerText)
            ' The fmt text is used as a combo index. Non-numeric text makes CInt throw, and an
            ' out-of-range value makes SelectedIndex throw. A missing node makes InnerText fail.
            ' In each case the Catch is reached, and values already set above are kept.
            ComboFmt.SelectedIndex = CInt(xmlDoc.SelectSingleNode("/data/fmt").InnerText)
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

    '色選択
    Private Sub BtnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBg.Click, BtnGrid.Click
        ' One handler serves both buttons, and sender picks the button to edit. Each button's
        ' BackColor holds its chosen color until OK writes it.
        Dim btn As Button = CType(sender, Button)
        Using dlg As New ColorDialog
            dlg.Color = btn.BackColor
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                btn.BackColor = dlg.Color
            End If
        End Using
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            Dim xmlDoc As New XmlDocument
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(FXML_SETING)
            xmlDoc.SelectSingleNode("/data/bgcolor").InnerText = ColorTranslator.ToHtml(BtnBg.BackColor)
            xmlDoc.SelectSingleNode("/data/gridcolor").InnerText = ColorTranslator.ToHtml(BtnGrid.BackColor)
            ' When no format is selected, SelectedIndex is -1, so Math.Max stores 0.
            xmlDoc.SelectSingleNode("/data/fmt").InnerText = CStr(Math.Max(0, ComboFmt.SelectedIndex))
            ' The file is reloaded and only three nodes are overwritten, so the rest of its
            ' content is saved back as it was.
            xmlDoc.Save(FXML_SETING)
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            ' On failure the dialog stays open and DialogResult is not OK, so the caller does not
            ' run OptionSettingUpdate.
            Exit Sub
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
