' Gathers CSV export options: a header flag, whole or custom time range, and a text encoding list.
' On load it reads a date format setting from an XML file, falling back to 0, and takes the
' default range from the active MDI child, which must be a FormRecord. OK validates any custom
' range against that default and stores the choices in the public fields before closing with
' DialogResult.OK.
Imports System.Xml
Public Class DlgCsv

#Region "変数"
    ''' <summary>
    ''' 1 for RadioButton1, 0 for RadioButton2; left unchanged if neither is checked.
    ''' </summary>
    Public hed As Integer
    ''' <summary>
    ''' 0 keeps the default range, 1 means stTim and edTim hold the picked range.
    ''' </summary>
    Public rng As Integer
    Public stTim As DateTime, edTim As DateTime
#End Region

    Private Sub DlgCsv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'フォーマット
            Dim fmt As Integer
            Try
                Dim xmldoc As New XmlDocument
                xmldoc.Load(FXML_SETING)
                ' A missing file, a missing node or non-numeric text lands in the Catch and yields
                ' 0.
                fmt = CInt(xmldoc.SelectSingleNode("/data/fmt").InnerText)
            Catch ex As Exception
                fmt = 0
            End Try

            'デフォルト範囲
            stTim = CType(FormMain.ActiveMdiChild, FormRecord).GetStEdTime(0)
            edTim = CType(FormMain.ActiveMdiChild, FormRecord).GetStEdTime(1)

            LblTime.Text = DateFmtConv(stTim, fmt, 0) + " - " + DateFmtConv(edTim, fmt, 0)

            DatePick1.Value = stTim
            TimePick1.Value = stTim
            DatePick2.Value = edTim
            TimePick2.Value = edTim

            '文字コード
            Dim list As New ArrayList
            For Each ec As System.Text.EncodingInfo In System.Text.Encoding.GetEncodings()
                ' Items read like "utf-8(65001)".
                list.Add(String.Format("{0}({1})", ec.Name, ec.CodePage))
            Next
            ComboEnc.Items.AddRange(CType(list.ToArray(GetType(String)), String()))
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation, "")
            Me.Close()
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If RadioButton1.Checked = True Then
            hed = 1
        ElseIf RadioButton2.Checked = True Then
            hed = 0
        End If

        If RadioButton3.Checked = True Then
            rng = 0
        ElseIf RadioButton4.Checked = True Then
            ' Date comes from DatePick and time from TimePick, so milliseconds are dropped.
            Dim stDate As New Date(Year(DatePick1.Value), Month(DatePick1.Value), Microsoft.VisualBasic.Day(DatePick1.Value), Hour(TimePick1.Value), Minute(TimePick1.Value), Second(TimePick1.Value))
            Dim edDate As New Date(Year(DatePick2.Value), Month(DatePick2.Value), Microsoft.VisualBasic.Day(DatePick2.Value), Hour(TimePick2.Value), Minute(TimePick2.Value), Second(TimePick2.Value))
            Dim msg As String

            ' Default start 10:00:00 and picked start 09:59:59 give DateDiff 1, so the pick is
            ' rejected.
            If (DateDiff(DateInterval.Second, stDate, stTim) > 0) Or (DateDiff(DateInterval.Second, edTim, edDate) > 0) Then
                msg = GetXmlMsg(gCulture, "csv", 6)  '条件外
                MsgBoxEx(Me, msg, MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If

            ' Equal times give 0 and are rejected, so a range spans at least one second.
            If DateDiff(DateInterval.Second, stDate, edDate) <= 0 Then
                msg = GetXmlMsg(gCulture, "csv", 7)  '日付逆
                MsgBoxEx(Me, msg, MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If

            ' Fields are overwritten only after both checks pass; a failed check leaves the dialog
            ' open.
            stTim = stDate
            edTim = edDate
            rng = 1
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then
            GrpRange.Enabled = True
        Else
            GrpRange.Enabled = False
        End If
    End Sub
End Class
