' Handles clipboard paste and keyboard and focus events for the child form's grids and text boxes.
' PasteFromClipborad reads comma-separated clipboard text whose first field names the grid it was
' copied from. It writes the remaining fields into the current row, turning stored indexes back
' into display text through lookup tables and calling the ChangeAct routines that adjust dependent
' cells. Dgv_GotFocus enables Paste only when the clipboard text starts with the focused grid's
' Name, which is the same tag the paste dispatches on, and Dgv_CellMouseDown makes a right-clicked
' cell current so a paste lands on that row. The other handlers limit typed length and characters,
' check numeric ranges, assemble dot-separated numbers from text boxes and set gEditFlg when a
' value is changed.
Imports System.Text

Partial Public Class FormChild
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Field 0 of the clipboard text selects the grid layout, and field c+1 feeds column c. Many
    ''' columns receive an index: the cell shows column 1 of that lookup-table row rather than the
    ''' number. Non-numeric text, an index past a table's end or too few fields throws, and the
    ''' Catch shows the message; cells already written by then keep their new values. An
    ''' unrecognised tag changes nothing.
    ''' </summary>
    Public Sub PasteFromClipborad(ByVal dgv As ClsDgvEx)
        Dim buf As String
        Dim buf2() As String
        Dim r As DataGridViewRow
        Dim c As Integer
        Dim btmp As Integer
        Dim row As Integer

        row = dgv.CurrentCell.RowIndex
        If row < 0 Then Exit Sub

        ' Only the target row is read; everything else comes from the clipboard, so text copied
        ' from a different grid layout is rejected by the tag match below.
        buf = Clipboard.GetText()
        If String.IsNullOrEmpty(buf) Then Exit Sub
        buf2 = buf.Split(","c)

        Try
            r = dgv.CurrentRow
            Select Case buf2(0)
                Case "dgvExCh"
                    For c = 0 To dgv.ColumnCount - 1
                        Select Case c
                            ' Column 13 is skipped, so the row keeps its existing value there.
                            Case 13


                            Case ClsDgvEx.COL_INPUT_RANGE
                                ' The raw index is kept in Tag because the displayed text (type
                                ' plus range) cannot be turned back into the index; ChangeActRjc
                                ' reads this Tag later.
                                btmp = CInt(buf2(c + 1))
                                r.Cells(c).Tag = btmp
                                r.Cells(c).Value = InpTypTbl(btmp).typ & GetRangeStr(InpTypTbl(btmp).rngL, InpTypTbl(btmp).rngH, strTo)
                                ChangeActRange(dgv, btmp, row)
                                ChangeActBurnout(dgv, btmp, row)

                            Case ClsDgvEx.COL_UNIT
                                r.Cells(c).Value = UmuTable.Rows(CInt(buf2(c + 1)))(1)

                            Case ClsDgvEx.COL_RJC
                                r.Cells(c).Value = RjcTable.Rows(CInt(buf2(c + 1)))(1)
                                ' Uses the range column's Tag, which this loop has already
                                ' refreshed only when COL_INPUT_RANGE comes before COL_RJC;
                                ' otherwise it still holds the row's previous range.
                                ChangeActRjc(dgv, CInt(r.Cells(ClsDgvEx.COL_INPUT_RANGE).Tag), row)

                            Case ClsDgvEx.COL_SCALING
                                r.Cells(c).Value = SclTable.Rows(CInt(buf2(c + 1)))(1)
                                ' The value passed is the display text just written, converted
                                ' with CInt, so the table's column 1 must hold numeric text or the
                                ' rest of the paste aborts.
                                ChangeActScaling(dgv, CInt(r.Cells(c).Value), row)

                            Case ClsDgvEx.COL_USE_SCALE_FILE
                                r.Cells(c).Value = SclGenTable.Rows(CInt(buf2(c + 1)))(1)
                                ChangeActScaleFile(dgv, CInt(r.Cells(c).Value), row)

                            Case ClsDgvEx.COL_REC_TYP
                                r.Cells(c).Value = RecTypTable.Rows(CInt(buf2(c + 1)))(1)

                            Case ClsDgvEx.COL_LO_LMT_ACT, ClsDgvEx.COL_HI_LMT_ACT, ClsDgvEx.COL_HI_HI_LMT_ACT, ClsDgvEx.COL_LO_LO_LMT_ACT
                                r.Cells(c).Value = AlmActTable.Rows(CInt(buf2(c + 1)))(1)
                                ' The alarm action governs the column two to the right of it,
                                ' which is why c + 2 is passed.
                                ChangeActAlmVal(dgv, CInt(r.Cells(c).Value), c + 2, row)

                            Case ClsDgvEx.COL_LO_LMT_OC, ClsDgvEx.COL_HI_LMT_OC, ClsDgvEx.COL_HI_HI_LMT_OC, ClsDgvEx.COL_LO_LO_LMT_OC
                                r.Cells(c).Tag = CInt(buf2(c + 1))
                                ' The code 16 is shown as the first OnOffTable entry, and any
                                ' other code is shown as the number itself. For example, "16"
                                ' stores Tag 16 with the table text, and "3" stores Tag 3 and
                                ' shows 3.
                                If CInt(buf2(c + 1)) = 16 Then
                                    r.Cells(c).Value = OnOffTable.Rows(0)(0)
                                Else
                                    r.Cells(c).Value = CInt(buf2(c + 1))
                                End If

                            Case Else
                                r.Cells(c).Value = buf2(c + 1)
                        End Select
                    Next

                Case "dgvExCal"
                    For c = 0 To dgv.ColumnCount - 1
                        Select Case c
                            ' The AV scale column is skipped, like column 13 in the channel grid.
                            Case ClsDgvEx.COL_CAL_AV_SCALE
                            Case ClsDgvEx.COL_CAL_SCALE_FILE
                                r.Cells(c).Value = SclGenTable.Rows(CInt(buf2(c + 1)))(1)
                                ChangeActScaleFile(dgv, CInt(r.Cells(c).Value), row)
                            Case ClsDgvEx.COL_CAL_REC_TYPE
                                r.Cells(c).Value = RecTypTable.Rows(CInt(buf2(c + 1)))(1)

                            Case ClsDgvEx.COL_CAL_LO_LIMIT_ACT, ClsDgvEx.COL_CAL_HI_LIMIT_ACT, ClsDgvEx.COL_CAL_HI_HI_LIMIT_ACT, ClsDgvEx.COL_CAL_LO_LO_LIMIT_ACT
                                r.Cells(c).Value = AlmActTable.Rows(CInt(buf2(c + 1)))(1)
                                ChangeActAlmVal(dgv, CInt(r.Cells(c).Value), c + 2, row)

                            Case ClsDgvEx.COL_CAL_LO_LIMIT_OC, ClsDgvEx.COL_CAL_HI_LIMIT_OC, ClsDgvEx.COL_CAL_HI_HI_LIMIT_OC, ClsDgvEx.COL_CAL_LO_LO_LIMIT_OC
                                r.Cells(c).Tag = CInt(buf2(c + 1))
                                If CInt(buf2(c + 1)) = 16 Then
                                    r.Cells(c).Value = OnOffTable.Rows(0)(0)
                                Else
                                    r.Cells(c).Value = CInt(buf2(c + 1))
                                End If

                            Case Else
                                r.Cells(c).Value = buf2(c + 1)

                        End Select
                    Next

                Case "dgvExEdit"
                    Dim ic As Integer

                    ' Splits only at the first comma, so the cell data after the tag may itself
                    ' contain commas. For example, "dgvExEdit,a;b,c" gives tmp "a;b,c" and cells
                    ' "a" and "b,c".
                    Dim tmp As String = buf.Split(New Char() {","c}, 2, StringSplitOptions.RemoveEmptyEntries)(1)
                    Dim a() As String = tmp.Split(";"c)

                    For c = 0 To dgv.ColumnCount - 1
                        r.Cells(c).Value = a(c)
                    Next

                    ' Formula details are not carried in the clipboard text. The four formulas,
                    ' each with three inputs and two operators, are copied from cbFormula into
                    ' this row's entry of gFormulaTbl.
                    For c = 0 To 3
                        With gFormulaTbl.ch(row).fm(c)
                            For ic = 0 To 2
                                .inp(ic).arg1 = cbFormula.fm(c).inp(ic).arg1
                                .inp(ic).arg2 = cbFormula.fm(c).inp(ic).arg2
                                .inp(ic).dt = cbFormula.fm(c).inp(ic).dt
                            Next
                            For ic = 0 To 1
                                .ope(ic) = cbFormula.fm(c).ope(ic)
                            Next
                        End With
                    Next

                Case "dgvExAiCh"
                    For c = 0 To dgv.ColumnCount - 1
                        Select Case c
                            Case ClsDgvEx.COL_AICH_RANGE

                                btmp = CInt(buf2(c + 1))
                                r.Cells(c).Tag = btmp
                                r.Cells(c).Value = InpTypTbl(btmp).typ & GetRangeStr(InpTypTbl(btmp).rngL, InpTypTbl(btmp).rngH, strTo)
                                ChangeActRange(dgv, btmp, row)
                                ChangeActBurnout(dgv, btmp, row)

                            Case ClsDgvEx.COL_AICH_UNIT
                                r.Cells(c).Value = UmuTable.Rows(CInt(buf2(c + 1)))(1)

                            Case ClsDgvEx.COL_AICH_RJC
                                r.Cells(c).Value = RjcTable.Rows(CInt(buf2(c + 1)))(1)
                                ChangeActRjc(dgv, CInt(r.Cells(ClsDgvEx.COL_AICH_RANGE).Tag), row)


                            Case ClsDgvEx.COL_AICH_SCALING
                                r.Cells(c).Value = SclTable.Rows(CInt(buf2(c + 1)))(1)
                                ChangeActScaling(dgv, CInt(r.Cells(c).Value), row)

                            Case Else
                                ' Hidden cells keep their current values; only visible ones take
                                ' the pasted field.
                                If r.Cells(c).Visible = True Then r.Cells(c).Value = buf2(c + 1)

                        End Select
                    Next

                Case "dgvExGrp"
                    For c = 0 To dgv.ColumnCount - 1
                        Select Case c
                            Case ClsDgvEx.COL_GRP_USE
                                ' Rows 0 and 6 always get the OnOffTable row 1 text, whatever the
                                ' clipboard says.
                                If row = 0 Or row = 6 Then
                                    r.Cells(c).Value = OnOffTable.Rows(1)(1)
                                Else
                                    r.Cells(c).Value = OnOffTable.Rows(CInt(buf2(c + 1)))(1)
                                End If
                            Case 1
                                r.Cells(c).Value = buf2(c + 1)
                            Case ClsDgvEx.COL_GRP_AREA_GRP
                                r.Cells(c).Value = GrpTable.Rows(CInt(buf2(c + 1)))(1)
                            Case ClsDgvEx.COL_GRP_DEF_AL, ClsDgvEx.COL_GRP_CH_EDIT, ClsDgvEx.COL_GRP_SCL_EDIT, ClsDgvEx.COL_GRP_PTN_EDIT
                                r.Cells(c).Value = OnOffTable.Rows(CInt(buf2(c + 1)))(1)
                            Case Else
                                ' Display-channel flags show column 0 of the table, and the index
                                ' is kept in Tag for ChangeActDispCH.
                                r.Cells(c).Value = OnOffTable.Rows(CInt(buf2(c + 1)))(0)
                                r.Cells(c).Tag = CInt(buf2(c + 1))
                                ChangeActDispCH(CInt(r.Cells(c).Tag), c, row)

                        End Select
                    Next

                Case "dgvExMsg"

                    For c = 0 To dgv.ColumnCount - 1

                        If (c = 1) Then
                            r.Cells(c).Value = TimingTable.Rows(CInt(buf2(c + 1)))(1)
                            ' The timing text just written is passed to ChangeActMsg as an
                            ' integer.
                            ChangeActMsg(CInt(r.Cells(c).Value), row)
                        Else
                            r.Cells(c).Value = buf2(c + 1)
                        End If
                    Next

                Case "dgvExFtp"
                    Dim s As New StringBuilder
                    Dim i As Integer

                    ' Fixed layout: field 1 is the name, field 2 the password and field 3 the
                    ' level index.
                    r.Cells(0).Value = buf2(1)
                    ' One asterisk per password character, so "abc" shows "***", while the real
                    ' text stays in Tag.
                    For i = 0 To Len(buf2(2)) - 1
                        s.Append("*")
                    Next
                    r.Cells(1).Value = s.ToString
                    r.Cells(1).Tag = buf2(2) 'password

                    r.Cells(2).Value = FtpLvTable.Rows(CInt(buf2(3)))(1)

                Case "dgvExConst", "dgvExUnit"
                    For c = 0 To dgv.ColumnCount - 1
                        r.Cells(c).Value = buf2(c + 1)
                    Next
                Case "dgvExAiSys"
                    r.Cells(0).Value = buf2(1)
                    r.Cells(1).Value = ValidTable.Rows(CInt(buf2(2)))(1)
                    r.Cells(2).Value = CnctTypTable.Rows(CInt(buf2(3)))(1)

                    ' Runs before cell 3 is filled, so it sees the new connection type but the old
                    ' connection channel value.
                    ChangeActAiSys(CInt(r.Cells(2).Value), row)

                    r.Cells(3).Value = CnctChTable.Rows(CInt(buf2(4)))(1)

                Case "dgvExPhCh"
                    For c = 0 To dgv.ColumnCount - 1
                        Select Case c
                            ' The number column is skipped and keeps its value.
                            Case ClsDgvEx.COL_PHCH_NO
                            Case ClsDgvEx.COL_PHCH_SCALE_NO
                                r.Cells(c).Value = SclNoTable.Rows(CInt(buf2(c + 1)))(1)
                            Case ClsDgvEx.COL_PHCH_REC_TYP
                                r.Cells(c).Value = RecTypTable.Rows(CInt(buf2(c + 1)))(1)
                            Case Else
                                r.Cells(c).Value = buf2(c + 1)
                        End Select
                    Next
                Case "dgvExPhAlm"
                    For c = 0 To dgv.ColumnCount - 1
                        If (c = 0) Then
                            r.Cells(c).Value = OnOffTable.Rows(CInt(buf2(c + 1)))(1)
                        Else
                            r.Cells(c).Value = buf2(c + 1)
                        End If
                    Next
                Case "dgvExPhInt"
                    For c = 0 To dgv.ColumnCount - 1
                        If (c = 0) Then
                            r.Cells(c).Value = OnOffTable.Rows(CInt(buf2(c + 1)))(1)
                        Else
                            r.Cells(c).Value = buf2(c + 1)
                        End If
                    Next
                Case "dgvExModMst"
                    For c = 0 To dgv.ColumnCount - 1
                        Select Case c
                            Case ClsDgvEx.COL_MODMST_MODREG
                                r.Cells(c).Value = ModRegTable.Rows(CInt(buf2(c + 1)))(1)
                            Case ClsDgvEx.COL_MODMST_DATATYPE
                                r.Cells(c).Value = DataTypeTable.Rows(CInt(buf2(c + 1)))(1)
                                ChangeDataType(CInt(r.Cells(c).Value), row)
                            Case Else
                                r.Cells(c).Value = buf2(c + 1)
                        End Select

                    Next

            End Select
            r = Nothing
        Catch ex As Exception
            ' Any failure in the paste ends up here as a single message box; nothing is rolled
            ' back.
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub

    ''' <summary>
    ''' Rejects the key when the length would pass MaxLength after the selection is replaced, with
    ''' lengths measured by LenB. Backspace and '.' are still let through. For example, text 8, key
    ''' 1, selection 0 and MaxLength 8 give 9 &gt; 8, so the key is blocked.
    ''' </summary>
    Private Sub dgvText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If dgvText Is Nothing Then Exit Sub
        Dim newText, oldText, selTxt As Integer

        newText = LenB(CStr(e.KeyChar))
        oldText = LenB(dgvText.Text)
        selTxt = LenB(dgvText.SelectedText)

        If oldText + newText - selTxt > dgvText.MaxLength Then
            If (e.KeyChar <> ControlChars.Back) And (e.KeyChar <> "."c) Then e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' True only for a non-empty numeric value within lo..hi inclusive. With lo 1 and hi 10, "5"
    ''' gives True, while "12" and "abc" give False. The comparison is late-bound on the Object
    ''' value.
    ''' </summary>
    Private Function CheckLoHi(ByVal x As Object, ByVal lo As Integer, ByVal hi As Integer) As Boolean
        CheckLoHi = True
        If ((CStr(x) = "") Or (IsNumeric(x) = False)) Then
            CheckLoHi = False
        ElseIf (x < lo) Or (hi < x) Then
            CheckLoHi = False
        End If
    End Function
    ''' <summary>
    ''' Single overload with the same rules, for fractional limits.
    ''' </summary>
    Private Function CheckLoHi(ByVal x As Object, ByVal lo As Single, ByVal hi As Single) As Boolean
        CheckLoHi = True
        If ((CStr(x) = "") Or (IsNumeric(x) = False)) Then
            CheckLoHi = False
        ElseIf (x < lo) Or (hi < x) Then
            CheckLoHi = False
        End If

    End Function
    ''' <summary>
    ''' Joins the box texts with dots and puts none after the last box, so boxes "7", "8", "9" give
    ''' "7.8.9". If any box is non-numeric the whole result is the empty string.
    ''' </summary>
    Private Function BuildIpAdrs(ByVal tbox() As TextBox) As String
        Dim s As New System.Text.StringBuilder
        Dim i As Integer

        For i = 0 To tbox.Length - 1
            If IsNumeric(tbox(i).Text) Then
                s.Append(tbox(i).Text)
                If i >= tbox.Length - 1 Then Exit For
                s.Append(".")
            Else
                s.Length = 0
                Exit For
            End If
        Next
        Return s.ToString
    End Function
    Private Sub IP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only digits, Backspace and '.' get through. Enter is turned into Tab to move to the next
        ' control, and every other key is swallowed.
        If Not (("0"c <= e.KeyChar) And (e.KeyChar <= "9"c)) And (e.KeyChar <> ControlChars.Back) And (e.KeyChar <> "."c) Then
            If e.KeyChar = ControlChars.Cr Then
                SendKeys.Send("{TAB}")
            Else
                e.Handled = True
            End If
        End If
        ' Set even when the key was rejected.
        gEditFlg = True
    End Sub

    Private Sub IP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As TextBox

        tb = CType(sender, TextBox)
        If IsNumeric(tb.Text) Then
            ' Numeric text outside 0..255 is replaced with "0"; non-numeric text is left as it is,
            ' and BuildIpAdrs then returns an empty string for it.
            If ((Val(tb.Text) < 0) Or (255 < Val(tb.Text))) Then tb.Text = "0"
        End If
    End Sub
    Private Sub dgvText_KeyPress2(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim newText, oldText As Integer

        newText = LenB(CStr(e.KeyChar))
        oldText = LenB(dgvText2.Text)

        ' Unlike dgvText_KeyPress, selected text is not subtracted, and once the limit would be
        ' passed only Backspace is exempt.
        If oldText + newText > dgvText2.MaxLength Then
            If e.KeyChar <> ControlChars.Back Then e.Handled = True
        Else
            ' Below the limit, only uppercase letters, digits, Backspace and '.' are accepted;
            ' lowercase letters and other symbols are dropped.
            If Char.IsUpper(e.KeyChar) = False And Char.IsNumber(e.KeyChar) = False And (e.KeyChar <> ControlChars.Back) And (e.KeyChar <> "."c) Then e.Handled = True
        End If
    End Sub

    Private Sub Dgv_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As String

        ' Copy is always available while a grid has focus, but Paste depends on the clipboard
        ' contents.
        CType(Me.ParentForm, FormMain).TbarCopy.Enabled = True
        CType(Me.ParentForm, FormMain).MenuEditCopy.Enabled = True

        If Clipboard.ContainsText Then
            c = Clipboard.GetText

            If String.IsNullOrEmpty(c) = False Then
                ' The clipboard text must begin with this grid's Name, the same tag
                ' PasteFromClipborad dispatches on, so data copied from another grid cannot be
                ' pasted here.
                If c.StartsWith(CType(sender, ClsDgvEx).Name) Then
                    CType(Me.ParentForm, FormMain).TbarPaste.Enabled = True
                    CType(Me.ParentForm, FormMain).MenuEditPaste.Enabled = True
                End If
            End If
        End If

    End Sub
    Private Sub Dgv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Under Mono a grid that has the focus when the program closes loses it after the child
        ' has left its parent.
        If Me.ParentForm Is Nothing Then Exit Sub
        CType(Me.ParentForm, FormMain).TbarCopy.Enabled = False
        CType(Me.ParentForm, FormMain).MenuEditCopy.Enabled = False
        CType(Me.ParentForm, FormMain).TbarPaste.Enabled = False
        CType(Me.ParentForm, FormMain).MenuEditPaste.Enabled = False

    End Sub
    Private Sub Dgv_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)

        ' Header clicks (index -1) are ignored. Making the clicked cell current matters because
        ' PasteFromClipborad writes to CurrentCell's row.
        If (e.Button = MouseButtons.Right) And (e.RowIndex >= 0) And (e.ColumnIndex >= 0) Then
            CType(sender, ClsDgvEx).CurrentCell = CType(sender, ClsDgvEx)(e.ColumnIndex, e.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the nonzero choices of the ComboDi boxes unique. When one box picks index idx &gt; 0,
    ''' the first other box already holding idx is reset to 0; index 0 may be shared by any number
    ''' of boxes.
    ''' </summary>
    Private Sub ComboEdit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i, j As Integer
        Dim idx As Integer

        gEditFlg = True
        For i = 0 To ComboDi.Length - 1
            If ComboDi(i).Equals(CType(sender, Object)) Then
                idx = ComboDi(i).SelectedIndex
                If (0 < idx) Then
                    For j = 0 To ComboDi.Length - 1
                        If (i <> j) And (ComboDi(j).SelectedIndex = idx) Then
                            ' Only one clash is cleared, because the handler leaves right after
                            ' the first reset.
                            ComboDi(j).SelectedIndex = 0
                            Exit Sub
                        End If
                    Next
                    Exit For
                Else
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' This handler and the three that follow set gEditFlg whenever their control's value changes.
    ''' </summary>
    Private Sub UpdEdit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdLcdSleep.ValueChanged
        gEditFlg = True
    End Sub
    Private Sub DatePickSt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatePickSt.ValueChanged
        gEditFlg = True
    End Sub
    Private Sub DatePickEd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatePickEd.ValueChanged
        gEditFlg = True
    End Sub
    Private Sub dgvEx_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        gEditFlg = True
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
