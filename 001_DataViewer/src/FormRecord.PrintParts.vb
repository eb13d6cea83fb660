' Draws the channel scale strip and the cursor value table of a printed trend onto a supplied
' Graphics, and turns status codes and numbers into display or CSV text. Both drawing routines
' read the form's shared state. CurGrp picks the group, scaledat and tagdat pick the channels, and
' fLink.ch supplies colour, text colour, decimals, unit and tag. The cursor record is fDispRec at
' CurPos(CurGrp). Each drawing routine creates one pen, one font and one brush, disposes the old
' font before replacing it, and disposes all three before returning. The lookup helpers return an
' empty string for codes they do not handle.
Option Strict Off
Option Explicit On

Imports System.Globalization

Partial Public Class FormRecord
    Inherits System.Windows.Forms.Form

#Region "定数"
#End Region

#Region "変数"
#End Region

#Region "HandyのScalePic描画"
   '------------------------------------------------------------------------------------
   '機能：HandyのScalePic描画
   '補足：
   '------------------------------------------------------------------------------------
    Private Sub DrawPicScaleForPrint(ByVal g As Graphics, ByVal OFF_X As Integer, ByVal OFF_Y As Integer, ByVal G_HI As Integer)
        ' Counts the scales drawn so far and places each one right to left: the first active slot
        ' goes to column ScaleCnt-1, so with ScaleCnt = 3 it starts at 2*CH_WID.
        Dim CHi As Integer = 0
        Dim i As Integer
        Dim XX, YY As Single
        Dim XP, YB As Single
        Dim pn As New Pen(Color.Black)
        Dim f As New Font("ＭＳ ゴシック", 9)
        Dim MySolidBrush As New SolidBrush(Color.Black)
        Dim sbuf As String
        Dim Lo, Hi As Integer
        Dim div As Single
        Dim y As Single
        Dim span As Integer
        Dim spos As Single
        Dim tick As Integer
        '描画
        If ScaleCnt = 0 Then
            ' With no scales, the drawing objects are released and nothing is drawn.
            pn.Dispose()
            f.Dispose()
            MySolidBrush.Dispose()
            Exit Sub
        End If
        ' Only slots with sts = 1 are drawn; their ch is 1-based, so it is reduced by one to index
        ' fLink.ch.
        For i = 0 To 11             '最大１２チャンネル
            If scaledat(CurGrp, i).sts = 1 Then
                Dim ch As Integer
                ch = scaledat(CurGrp, i).ch - 1
                '
                XX = (ScaleCnt - 1 - CHi) * CH_WID
                ' The header box is 60 wide and 15 high and sits just above OFF_Y, filled with the
                ' channel colour and outlined in black.
                YY = 15

                pn.Color = Color.Black
                MySolidBrush.Color = fLink.ch(ch).cl
                g.FillRectangle(MySolidBrush, XX + OFF_X, OFF_Y - YY, 60, YY)
                g.DrawRectangle(pn, XX + OFF_X, OFF_Y - YY, 60, YY)

                ' The font is disposed before each replacement so that repeated swaps inside the
                ' loop do not leave fonts undisposed. The label is a two-digit 1-based number,
                ' e.g. index 0 gives "CH01".
                f.Dispose()
                f = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                MySolidBrush.Color = fLink.ch(ch).textcl
                g.DrawString("CH" & (ch + 1).ToString("00"), f, MySolidBrush, CSng(XX + 5 + OFF_X), CSng(OFF_Y - YY + 1))

                ' From here on the pen uses the channel colour for the axis and all tick marks.
                pn.Color = fLink.ch(ch).cl
                f.Dispose()
                f = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
                '最大目盛り 縦軸
                XX = (ScaleCnt - CHi) * CH_WID - 5 + OFF_X
                ' The axis runs 5 px left of the column's right edge, from GRH_MRG below the top
                ' to GRH_MRG above the bottom of the graph. YY is the top end and YB the bottom
                ' end, and both are reused for the Hi and Lo ticks.
                XP = XX
                YY = OFF_Y + GRH_MRG
                YB = OFF_Y + G_HI - GRH_MRG
                g.DrawLine(pn, XX, YY, XP, YB)

                ' End ticks are 11 px long; the label is padded to 6 characters, drawn from the
                ' column's left edge + 1, and raised 5 px to centre it on the tick.
                XX = XP - 11
                Lo = GetScaleLo(ch) '0
                sbuf = Trim$(ChDatCnv(CSng(Lo), fLink.ch(ch).dpt))
                g.DrawLine(pn, XX, YB, XP, YB)
                g.DrawString(sbuf.PadLeft(6), f, Brushes.Black, CSng((ScaleCnt - 1 - CHi) * CH_WID + 1 + OFF_X), YB - 5)

                XX = XP - 11
                Hi = GetScaleHi(ch, Lo)
                sbuf = Trim$(ChDatCnv(CSng(Hi), fLink.ch(ch).dpt))
                g.DrawLine(pn, XX, YY, XP, YY)
                g.DrawString(sbuf.PadLeft(6), f, Brushes.Black, CSng((ScaleCnt - 1 - CHi) * CH_WID + 1 + OFF_X), YY - 5)

                ' div is pixels per scale unit and y is measured up from the bottom margin. For
                ' example, G_HI = 220, Lo = 0 and Hi = 100 give div = 2, so a value of 50 lands
                ' 100 px above the bottom line.
                div = CSng((G_HI - 20) / (Hi - Lo))
                spos = G_HI - GRH_MRG
                '下からスパン分だけずらした位置から開始
                span = GetGridYSpan(Lo, Hi, fLink.ch(ch))

                'span task
                If ((fLink.ch(ch).scaling >> 2S) = 0S) Then
                    tick = Lo \ span
                    If Lo < 0 Then
                        tick = tick * span
                    Else
                        tick = (tick + 1) * span
                    End If

                    XX = XP - 7
                    ' Intermediate ticks stop below Hi, which already has its own tick and label.
                    ' These ticks are 7 px long.
                    While tick < Hi
                        y = OFF_Y + spos - (tick - Lo) * div
                        sbuf = Trim$(ChDatCnv(CSng(tick), fLink.ch(ch).dpt))
                        g.DrawLine(pn, XX, y, XP, y)
                        ' A tick's 10 px-high label is drawn only if it clears the Hi and Lo
                        ' labels by 3 px; the tick line itself is always drawn.
                        If (YY + 5 + 3 < y - 5) And (y + 5 < YB - 5 - 3) Then
                            g.DrawString(sbuf.PadLeft(6), f, Brushes.Black, CSng((ScaleCnt - 1 - CHi) * CH_WID + 1 + OFF_X), y - 5)
                        End If
                        tick = tick + span
                    End While
                Else
                    'spanをlo から始める
                    tick = span + Lo

                    ' In fixed-count mode ticks start at Lo + span. For example, Lo = 0 and Hi =
                    ' 100 with five divisions give span 20 and ticks at 20, 40, 60 and 80.
                    XX = XP - 7
                    While tick < Hi
                        y = OFF_Y + spos - (tick - Lo) * div
                        sbuf = Trim$(ChDatCnv(CSng(tick), fLink.ch(ch).dpt))
                        g.DrawLine(pn, XX, y, XP, y)
                        If (YY + 5 + 3 < y - 5) And (y + 5 < YB - 5 - 3) Then
                            g.DrawString(sbuf.PadLeft(6), f, Brushes.Black, CSng((ScaleCnt - 1 - CHi) * CH_WID + 1 + OFF_X), y - 5)
                        End If
                        tick = tick + span
                    End While


                End If

                ' The unit is centred under the column assuming 9 px per character, so "[mV]"
                ' takes 36 px. It sits 8 px below the graph's bottom edge.
                sbuf = "[" & fLink.ch(ch).unit & "]"
                XX = CSng((ScaleCnt - 1 - CHi) * CH_WID + (CH_WID - sbuf.Length * 9) / 2)
                YY = OFF_Y + G_HI + 8
                g.DrawString(sbuf, f, Brushes.Black, XX + OFF_X, YY)

                ' Only drawn scales advance the column counter, so inactive slots leave no gaps.
                CHi += 1
            End If
        Next

        pn.Dispose()
        MySolidBrush.Dispose()
        f.Dispose()
    End Sub
   '------------------------------------------------------------------------------------
   '機能：HandyのCursoro描画
   '補足：
   '------------------------------------------------------------------------------------
   Private Structure stIconInf
      Dim idx As Integer
      Dim x As Single
      Dim y As Single
      Dim w As Single
      Dim h As Single
      Dim buf As String
   End Structure
    ''' <summary>
    ''' Prints the cursor time and then a CH_MAX_Y by CH_MAX_X table. Each table cell is a 72 px tag
    ''' box followed by a value box, both 20 px high.
    ''' </summary>
    Private Sub DrawPicCursolForPrint(ByVal g As Graphics, ByVal OFF_Y As Integer, ByVal G_HI As Integer, ByVal G_WD As Integer)
        Dim G_Y_SPAN, MGN As Integer
        Dim X, Y As Integer
        Dim ch As Integer = 0
        Dim XP, YP As Single
        Dim buf As String
        Dim pn As New Pen(Color.Black)
        Dim f As New Font("ＭＳ ゴシック", 9)
        Dim MySolidBrush As New SolidBrush(Color.Black)
        MGN = 4

        ' The value box width is chosen so that each column (72 + G_Y_SPAN) fits into the width
        ' less a 4 px margin. For example, G_WD = 804 and CH_MAX_X = 4 give 800\4 - 72 = 128.
        G_Y_SPAN = (G_WD - MGN) \ CH_MAX_X - 72

      ' The date comes from the record at the cursor; milliseconds are appended only when reccyc
      ' is 1.
      buf = DateFmtConv(fDispRec(CurPos(CurGrp)).rectime, DateFmt, 0)
      If (fLink.reccyc = 1S) Then
         buf = DateFmtAddMsec(buf, fDispRec(CurPos(CurGrp)).msec)
      End If
        g.DrawString(buf, f, Brushes.Black, 0, OFF_Y - 3)    ' 日付

        ' Rows start 12 px below the date line. The passed G_HI is replaced by a fixed row height
        ' of 20.
        OFF_Y = OFF_Y + 12

        G_HI = 20

      ' ch indexes tagdat and advances only when the entry it read is non-zero. Once an entry of 0
      ' is read, every later cell reads that same entry and stays blank.
      For Y = 0 To CH_MAX_Y - 1
            For X = 0 To CH_MAX_X - 1
                buf = ""
                Dim ch1 As Integer
                ch1 = tagdat(CurGrp, ch).ch
            ' Cell origin: column X at X*(72 + G_Y_SPAN), row Y at OFF_Y + 20*Y.
            XP = X * (72 + G_Y_SPAN)
            YP = OFF_Y + G_HI * Y

                pn.Color = Color.Black
                ' Only assigned cells get the channel-coloured fill and the bold tag text; the tag
                ' box border is drawn for every cell.
                If ch1 <> 0 Then
                    MySolidBrush.Color = fLink.ch(ch1 - 1).cl
                    g.FillRectangle(MySolidBrush, XP, YP, 72, G_HI)
                    f.Dispose()
                    f = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                    MySolidBrush.Color = fLink.ch(ch1 - 1).textcl
                    g.DrawString(fLink.ch(ch1 - 1).tagno, f, MySolidBrush, XP + 2, YP + 4)
                End If
                g.DrawRectangle(pn, XP, YP, 72, G_HI)

                XP = XP + 72
                pn.Color = Color.Black

                ' Values are printed only while the cursor index lies within StIdx..EdIdx;
                ' otherwise the value boxes are still outlined but left empty.
                If StIdx <= CurPos(CurGrp) And CurPos(CurGrp) <= EdIdx Then
                    If ch1 <> 0 Then
                        With fLink.ch(ch1 - 1)
                            ' A channel with typ = 1 shows its two values from dat(ridx,0) and
                            ' dat(ridx,1) as " a / b"; other channels show only the first value.
                            ' Both forms get the unit in brackets.
                            If .typ = 1 Then
                            buf = " " & Trim$(ChDatCnvDigi(fDispRec(CurPos(CurGrp)).dat(.ridx, 0), .dpt, fLink.ch(ch1 - 1))) & _
                                  " / " & Trim$(ChDatCnvDigi(fDispRec(CurPos(CurGrp)).dat(.ridx, 1), .dpt, fLink.ch(ch1 - 1)))
                            Else
                            buf = ChDatCnvDigi(fDispRec(CurPos(CurGrp)).dat(.ridx, 0), .dpt, fLink.ch(ch1 - 1))
                            End If
                            buf = buf & " [" & .unit & "]"
                        End With
                        f.Dispose()
                        f = New Font("ＭＳ ゴシック", 9.75, FontStyle.Regular)
                      g.DrawString(buf, f, Brushes.Black, XP + 2, YP + 4)
                    End If
                End If
            ' The value box border is drawn whether or not a value was printed.
            g.DrawRectangle(pn, XP, YP, G_Y_SPAN, G_HI)
            If ch1 <> 0 Then
               ch += 1
            End If
            Next
        Next

        pn.Dispose()
        MySolidBrush.Dispose()
        f.Dispose()
    End Sub
#End Region

#Region "補助関数"
    ''' <summary>
    ''' Only the single values 0, 1, 2, 4, 8, 16 and 32 are mapped: 1 through 32 go to
    ''' AlmTable(0..5) and 0 goes to AlmTable(6). A combined value such as 3 returns "".
    ''' </summary>
    Private Function GetAlmStr(ByVal sts As Integer) As String
        Select Case sts
            Case 0 : GetAlmStr = AlmTable(6)    'No
            Case 1 : GetAlmStr = AlmTable(0)   ' M
            Case 2 : GetAlmStr = AlmTable(1)   ' Ｐ
            Case 4 : GetAlmStr = AlmTable(2)   ' Ｄ
            Case 8 : GetAlmStr = AlmTable(3)      ' T
            Case 16 : GetAlmStr = AlmTable(4)     ' ◇
            Case 32 : GetAlmStr = AlmTable(5)     ' 平方
            Case Else
                GetAlmStr = ""
        End Select
    End Function

   ''' <summary>
   ''' Message numbers are 1-based: no = 1 reads msg(0), and anything outside 1..20 returns "".
   ''' </summary>
   Private Function GetMsgStr(ByVal no As Integer) As String
      If (1 <= no) And (no <= 20) Then
         GetMsgStr = SetByteToStr(fMainEvt.msg(no - 1).s)
      Else
            GetMsgStr = ""
        End If
    End Function
    Public Function GetSerialNo() As String
        GetSerialNo = fLink.serialno
    End Function
    Public Function GetSoftwareVersion() As String
        GetSoftwareVersion = fLink.softversion
    End Function
    ''' <summary>
    ''' reccyc is a 1-based index into CycTable; 0 or a value past the table's end returns "".
    ''' </summary>
    Public Function GetCycStr() As String
        If (1 <= fLink.reccyc) And (fLink.reccyc <= CycTable.Length) Then
            GetCycStr = CycTable(fLink.reccyc - 1)
        Else
            GetCycStr = ""
        End If
    End Function
   ''' <summary>
   ''' Message 11 of the "csv" section is a comma-separated list. Type 1 joins items 0 and 1 with
   ''' "/", types 2 and 3 take their own item, and any other type returns "". A list too short for
   ''' the index raises an exception inside the Try, which also yields "".
   ''' </summary>
   Private Function GetRecTypStr(ByVal no As Integer) As String
        Dim buf As String
        Try
            buf = GetXmlMsg(gCulture, "csv", 11)
            Dim items() As String = Split(buf, ",")
            Select Case no
                Case 1
                    buf = items(0) + "/" + items(1)
                Case 2
                    buf = items(2)
                Case 3
                    buf = items(3)
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            buf = ""
        End Try
        Return buf
    End Function
    ''' <summary>
    ''' Indexes the same list as GetRecTypStr directly by 0-based no; an out-of-range index is
    ''' caught and returns "".
    ''' </summary>
    Private Function GetRecTbl(ByVal no As Integer) As String
        Dim buf As String
        Dim items() As String
        Try
            buf = GetXmlMsg(gCulture, "csv", 11)
            items = Split(buf, ",")
            buf = items(no)
        Catch ex As Exception
            buf = ""
        End Try
        Return buf
    End Function
    ''' <summary>
    ''' Indexes message 12 of the "csv" section by 0-based no; a missing item returns "".
    ''' </summary>
    Private Function GetEvtCSV(ByVal no As Integer) As String
        Dim buf As String
        Dim items() As String
        Try
            buf = GetXmlMsg(gCulture, "csv", 12)
            items = Split(buf, ",")
            buf = items(no)
        Catch ex As Exception
            buf = ""
        End Try
        Return buf
    End Function
    ''' <summary>
    ''' The decimal separator follows the user's LCID. When the channel's burnout field is 128 or
    ''' less, the raw value is scaled by 10^dp, e.g. dat = 1234 with dp = 2 gives 12.34. Otherwise
    ''' the channel-specific ChDatCnvDigi text is used. Both results are left-padded to
    ''' CHDAT_STR_LEN.
    ''' </summary>
    Function ChDatCnvCSV(ByVal dat As Short, ByVal dp As Integer, ByVal cno As Integer) As String
        Dim info As NumberFormatInfo
        info = New System.Globalization.CultureInfo(GetUserLCID()).NumberFormat
        If (fLink.ch(cno).burnout < 16 * 8 + 1) Then
            ChDatCnvCSV = (dat / 10 ^ dp).ToString(FMT_DP(dp), info).PadLeft(CHDAT_STR_LEN)
        Else
            ChDatCnvCSV = ChDatCnvDigi(dat, dp, fLink.ch(cno)).PadLeft(CHDAT_STR_LEN)
        End If
    End Function
    ''' <summary>
    ''' Applies the same code-to-position mapping as GetAlmStr, but reads message 13 of the "csv"
    ''' section; a failed lookup returns "".
    ''' </summary>
    Private Function GetAlmCSV(ByVal sts As Integer) As String
        Dim buf As String
        Try
            buf = GetXmlMsg(gCulture, "csv", 13)
            Dim items() As String = Split(buf, ",")
            Select Case sts
                Case 0 : buf = items(6)  'No
                Case 1 : buf = items(0)   ' M
                Case 2 : buf = items(1)   ' Ｐ
                Case 4 : buf = items(2)   ' Ｄ
                Case 8 : buf = items(3)        ' T
                Case 16 : buf = items(4)     ' ◇
                Case 32 : buf = items(5)   ' 平方
                Case Else : buf = ""
            End Select
        Catch ex As Exception
            buf = ""
        End Try
        Return buf
    End Function
#End Region
End Class
