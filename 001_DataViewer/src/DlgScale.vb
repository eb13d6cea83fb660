' Edits the per-channel scale settings of one graph group, chosen by gidx, inside the shared
' PublicDefine.wkLink data. On load the numbered designer controls are gathered into arrays, the
' name labels and combo are localized, and the rows are filled from the group by DispScaleData. OK
' first requires each enabled row's lower value to be below its higher value, then checks both
' against the channel's measurement range, and only then writes back through GetScaleData and
' closes with OK. Cancel closes without touching the shared data. gidx must be set before the form
' loads, because Load already reads that group.
Imports System.Globalization ' CultureInfo
Imports System.Threading     ' Thread

Public Class DlgScale
    '
    Public gidx As Integer
    '
    Private Const SHORT_MAX As Short = 32000
    Private Const SHORT_MIN As Short = -32000
    '
    ' Panel array
    Private PnlCh() As System.Windows.Forms.Panel
    ' Name label array
    Private LblName() As System.Windows.Forms.Label
    ' Label(TO) array
    Private LblTo() As System.Windows.Forms.Label
    ' Radio(Auto) array
    Private RadioAuto() As System.Windows.Forms.RadioButton
    ' Radio(Manual) array
    Private RadioMan() As System.Windows.Forms.RadioButton
    ' Text(Lower) array
    Private TextLo() As System.Windows.Forms.TextBox
    ' Text(Higher) array
    Private TextHi() As System.Windows.Forms.TextBox
    '
    Private SEP_DP As String
    ''
    Sub New()
        '
        ' メイン フォームのカルチャを設定します。
        Dim culture As CultureInfo = New CultureInfo(PublicDefine.gCulture)
        ' The UI culture is set before InitializeComponent so that the localized form resources
        ' load in that culture.
        Thread.CurrentThread.CurrentUICulture = culture
        '
        InitializeComponent()
        '
    End Sub
    ''
    Private Sub DlgScale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '
        Dim i As Integer
        Dim culture As CultureInfo
        '
        'グラフエディタバージョンVer1.1 Ver1.20
        ' Panel array
        PnlCh = DirectCast(GetControlArrayByName(Me, "PnlCh"), Panel())
        ' Name label array
        LblName = DirectCast(GetControlArrayByName(Me, "LblName"), Label())
        ' Label(TO) array
        LblTo = DirectCast(GetControlArrayByName(Me, "LblTo"), Label())
        ' Radio(Auto) array
        RadioAuto = DirectCast(GetControlArrayByName(Me, "RadioAuto"), RadioButton())
        ' Radio(Manual) array
        RadioMan = DirectCast(GetControlArrayByName(Me, "RadioMan"), RadioButton())
        ' Text(Lower) array
        TextLo = DirectCast(GetControlArrayByName(Me, "TextLo"), TextBox())
        ' Text(Higher) array
        TextHi = DirectCast(GetControlArrayByName(Me, "TextHi"), TextBox())
        '
        'グラフエディタバージョンVer1.1 Ver1.23
        For i = 0 To 11
            ' The fixed bound assumes each of TextLo and TextHi holds at least twelve boxes.
            AddHandler TextLo(i).KeyPress, AddressOf TextRange_KeyPress
            AddHandler TextLo(i).LostFocus, AddressOf TextRange_LostFocus
            AddHandler TextHi(i).KeyPress, AddressOf TextRange_KeyPress
            AddHandler TextHi(i).LostFocus, AddressOf TextRange_LostFocus
        Next
        '
        ' ユーザーUICultureからCultureInfoクラスのインスタンス作成時に作成する
        Dim lcid As Integer = GetUserLCID()
        ' The decimal separator comes from the user's LCID; TextRange_KeyPress accepts it in
        ' addition to '.'.
        culture = New CultureInfo(lcid)
        SEP_DP = culture.NumberFormat.NumberDecimalSeparator
        ' グラフエディタ で Ver1.20　カルチャー情報に応じてNumberDecimalSeparatorを使うようにしたがDlgScaleでの変更が抜けていた Ver1.3
        '
        ' 表示 CH選択コンボボックス初期化
        ComboCH.Items.Clear()
        ' Entry 0 shows generated channel names and entry 1 shows tag numbers, as chosen in
        ' ComboCH_SelectedIndexChanged.
        ComboCH.Items.Add(PublicDefine.GeneralTbl(0) & " " & PublicDefine.GeneralTbl(1))
        ComboCH.Items.Add(PublicDefine.GeneralTbl(6))
        ' Label(TO)にローカライズ適用
        For i = 0 To LblTo.Length - 1
            LblTo(i).Text = PublicDefine.GeneralTbl(7)
        Next
        ' Setting the index raises SelectedIndexChanged, which fills the name labels before the
        ' scale values are shown.
        ComboCH.SelectedIndex = 0
        '
        ' スケール初期表示
        Call DispScaleData()
        '
        Return
    End Sub
    '
    '
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ''
        Dim i As Integer
        Dim ch As Integer
        Dim dp As Integer
        Dim tmsg As String
        '
        'グラフエディタバージョンVer1.1 Ver1.21
        ' Check Range
        For i = 0 To PnlCh.Length - 1
            If (PnlCh(i).Enabled = True) Then
                If (RangeTextVal(TextLo(i).Text) >= RangeTextVal(TextHi(i).Text)) Then
                    tmsg = XmlModule.GetXmlMsg(PublicDefine.gCulture, "msg", 16)
                    Call MsgBoxEx(Me, tmsg, MsgBoxStyle.Exclamation, "")
                    Return
                End If
            End If
        Next
        '
        For i = 0 To PnlCh.Length - 1
            If (PnlCh(i).Enabled = True) Then
                ' Channel numbers are 1-based, so ch - 1 indexes the channel table to get its
                ' decimal places.
                ch = PublicDefine.wkLink.grp(gidx).ch(i).cno
                dp = PublicDefine.wkLink.ch(ch - 1).dpt
                ' A failing box has already been reset to zero and a message shown; the GoTo skips
                ' write-back and close.
                If (CheckMsrRange(TextLo(i), dp, i) <> 0) Then
                    GoTo END_CLICK
                End If
                If (CheckMsrRange(TextHi(i), dp, i) <> 0) Then
                    GoTo END_CLICK
                End If
            End If
        Next
        '
        Call GetScaleData()
        '
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        '
END_CLICK:
        Exit Sub
        '
    End Sub
    '
    Private Function RangeTextVal(ByVal s As String) As Double
        ' Reads the number with the current culture's decimal separator.
        If IsNumeric(s) Then
            ' IsNumeric and CDbl follow the current culture, while Val knows only '.' and stops at
            ' the first other character, so "1,5" gives 1 there.
            Return CDbl(s)
        End If
        Return Val(s)
    End Function
    '
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    '
    Private Sub ComboCH_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboCH.SelectedIndexChanged
        'グラフエディタバージョンVer1.1 Ver1.16
        '
        Dim i As Integer
        Dim cno As Short
        Dim tmpstr As String
        '
        For i = 0 To LblName.Length - 1
            cno = PublicDefine.wkLink.grp(gidx).ch(i).cno
            '個別チャンネル
            If ((1 <= cno) And (cno <= 48)) Then
                If (ComboCH.SelectedIndex = 1) Then
                    tmpstr = PublicDefine.wkLink.ch(cno - 1).tagno
                Else
                    ' The "00" format pads the number, so channel 5 shows the prefix followed by
                    ' "05".
                    tmpstr = PublicDefine.GeneralTbl(0) & Format(cno, "00")
                End If
            Else
                tmpstr = ""
            End If
            LblName(i).Text = tmpstr
        Next
        '
    End Sub
    Private Sub TextRange_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Digits, backspace, '.', '-' and the culture separator pass; any other key is dropped by
        ' setting Handled.
        If Not ("0"c <= e.KeyChar And e.KeyChar <= "9"c) And _
            Not e.KeyChar = ChrW(8) And _
            Not e.KeyChar = "."c And _
            Not e.KeyChar = "-"c And
            Not e.KeyChar = ChrW(AscW(SEP_DP)) Then
            e.Handled = True
        End If
    End Sub
    'グラフエディタバージョンVer1.1 Ver1.23
    Private Sub TextRange_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim cno As Integer
        Dim dp As Integer
        '
        Dim tmpbox As TextBox
        tmpbox = DirectCast(sender, TextBox)
        ' The box's row is found by matching it against both arrays; the handler returns after the
        ' first match.
        For i = 0 To TextLo.Length - 1
            If TextLo(i).Equals(tmpbox) Or TextHi(i).Equals(tmpbox) Then
                cno = PublicDefine.wkLink.grp(gidx).ch(i).cno
                dp = PublicDefine.wkLink.ch(cno - 1).dpt
                '
                Call CheckMsrRange(tmpbox, dp, i)
                ''
                Return
            End If
        Next
        '
    End Sub
    Private Function CheckMsrRange(ByVal tbox As TextBox, ByVal dp As Integer, ByVal i As Integer) As Integer
        '
        Dim max As Single
        Dim min As Single
        Dim index As Short
        Dim tmsg As String
        Dim fmt As String
        '
        max = SHORT_MAX / 10 ^ dp
        min = SHORT_MIN / 10 ^ dp
        '
        index = PublicDefine.wkLink.grp(gidx).ch(i).cno
        ' At a burnout value of 129 or more, the channel's recorded range replaces the defaults,
        ' scaled by the same power of ten.
        If PublicDefine.wkLink.ch(index - 1).burnout >= 129 Then
            max = PublicDefine.wkLink.ch(index - 1).recrngH / 10 ^ dp
            min = PublicDefine.wkLink.ch(index - 1).recrngL / 10 ^ dp
        End If
        'グラフエディタ で Ver1.20　メッセージが正しく表示されていなかった Ver1.25
        tmsg = XmlModule.GetXmlMsg(PublicDefine.gCulture, "msg", 19)
        fmt = PublicDefine.FMT_DP(dp)
        ' The message template receives min and max formatted with FMT_DP(dp).
        tmsg = String.Format(tmsg, Format(min, fmt), Format(max, fmt))
        '
        If IsNumeric(tbox.Text) AndAlso (min <= CSng(tbox.Text) And CSng(tbox.Text) <= max) Then
            tbox.Text = Format(CSng(tbox.Text), PublicDefine.FMT_DP(dp))
            Return 0
        Else
            ' A rejected value is replaced by zero before the message appears, so the box never
            ' keeps the rejected text; -1 tells the caller to stop.
            tbox.Text = Format(0, PublicDefine.FMT_DP(dp))
            'グラフエディタ で Ver1.20　メッセージが正しく表示されていなかった Ver1.25
            Call MsgBoxEx(Me, tmsg, MsgBoxStyle.Exclamation, "")
            Return -1
        End If
        '
    End Function
    Private Sub DispScaleData()
        '
        Dim i As Integer
        Dim cno As Short
        '
        With PublicDefine.wkLink.grp(gidx)
            '
            For i = 0 To LblName.Length - 1
                cno = .ch(i).cno
                '個別チャンネル
                If ((1 <= cno) And (cno <= 48)) Then
                    ' The panel's Enabled state marks a row as in use: OK_Button_Click and
                    ' GetScaleData act only on enabled rows.
                    PnlCh(i).Enabled = True
                    'スケーリング(Manual/Auto)
                    If (.ch(i).man = 1) Then
                        RadioMan(i).Checked = True
                    Else
                        RadioAuto(i).Checked = True
                    End If
                    'スケーリング(最小値/最大値)
                    TextLo(i).Text = Trim(PublicModule.ChDatCnvDigi(.ch(i).mLo, _
                                                                        PublicDefine.wkLink.ch(cno - 1).dpt, _
                                                                        PublicDefine.wkLink.ch(cno - 1)))
                    ' ChDatCnvDigi turns the stored mLo and mHi into text using the channel's dpt
                    ' and record; Trim removes padding.
                    TextHi(i).Text = Trim(PublicModule.ChDatCnvDigi(.ch(i).mHi, _
                                                                        PublicDefine.wkLink.ch(cno - 1).dpt, _
                                                                        PublicDefine.wkLink.ch(cno - 1)))
                Else
                    PnlCh(i).Enabled = False
                    RadioMan(i).Checked = False
                    RadioAuto(i).Checked = False
                    TextLo(i).Text = ""
                    TextHi(i).Text = ""
                End If
            Next
            '
        End With
        '
        Return
    End Sub
    Private Sub GetScaleData()
        '
        Dim i As Integer
        Dim cno As Short
        '
        With PublicDefine.wkLink.grp(gidx)
            '
            For i = 0 To LblName.Length - 1
                cno = .ch(i).cno
                ' Rows that are not enabled keep their stored values untouched.
                If PnlCh(i).Enabled = True Then
                    'スケーリング(Manual/Auto)
                    If (RadioMan(i).Checked = True) Then
                        ' The reverse of DispScaleData: a checked Manual radio stores 1, otherwise
                        ' 0.
                        .ch(i).man = 1
                    Else
                        .ch(i).man = 0
                    End If
                    'スケーリング(最小値/最大値)
                    .ch(i).mLo = PublicModule.GetScaleVal(TextLo(i).Text * 10 ^ PublicDefine.wkLink.ch(cno - 1).dpt, _
                                                            PublicDefine.wkLink.ch(cno - 1))
                    ' Multiplying the text by 10^dpt undoes the display scaling, e.g. "12.5" with
                    ' dpt 1 gives 125, which GetScaleVal converts with the channel record.
                    .ch(i).mHi = PublicModule.GetScaleVal(TextHi(i).Text * 10 ^ PublicDefine.wkLink.ch(cno - 1).dpt, _
                                                            PublicDefine.wkLink.ch(cno - 1))
                End If
            Next
            '
        End With
        '
        Return
    End Sub

End Class
