' Reconfigures the pH page of the child form whenever the detector type changes. It sets the
' decimal-place, temperature, cable, calibration and output-range controls, and loads default
' values and read-only or gray styling into the channel, alarm, error and interval grids. The
' form-level flag phiniflg is 1 for the whole reconfiguration, and UpdPhDp_ValueChanged and
' CheckUpdOutput exit while it is set. As a result, the programmatic value changes neither rescale
' gParamTbl.phinf nor trigger the output-span correction. Later user edits pass through those same
' handlers: decimal changes rescale the stored scale points, output changes keep a minimum span,
' and channel-grid edits are range-checked or open the color dialog.
Option Strict Off
Option Explicit On
Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

    '----------------------------------------------
    '検出器選択
    Private Sub ComboElectrode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboElectrode.SelectedIndexChanged
        Dim i As Integer

        ' The flag must be raised first because the UpdPhDp and UpdOutputLo/Hi assignments below
        ' raise ValueChanged. Without it, UpdPhDp_ValueChanged would rescale gParamTbl.phinf and
        ' CheckUpdOutput would nudge the outputs while their ranges are only half set. The alarm
        ' and interval resets after the Select run even when SelectedIndex matches none of the
        ' cases.
        phiniflg = 1
        Select Case ComboElectrode.SelectedIndex
            Case 0 '0:比較電極法
                ' Maximum is set before Minimum. Coming from case 2, where both limits are 3,
                ' NumericUpDown lowers Minimum and clamps Value when Maximum drops to 2, so the
                ' sequence still ends at range 1 to 2 with value 2.
                UpdPhDp.Maximum = 2
                UpdPhDp.Minimum = 1
                UpdPhDp.Value = 2

                ComboTempInp.Visible = True
                ' Selecting index 4 raises ComboTempInp_SelectedIndexChanged, which for 1 or 4
                ' shows the display combo and selects index 2. The next lines repeat that
                ' explicitly, so the result does not depend on the event firing.
                ComboTempInp.SelectedIndex = 4
                LblTempInp.Visible = True
                ComboTempDsp.Visible = True
                ' With electrode index 0, display index 2 makes ComboTempDsp_SelectedIndexChanged
                ' unlock row 1 of dgvExPhCh. The loop below applies the same styling directly, in
                ' case the index did not actually change.
                ComboTempDsp.SelectedIndex = 2
                LblTempDsp.Visible = True

                UpdCableRev.Visible = True
                LblCableRev.Visible = True

                ComboCalibMode.Visible = True
                LblCalibMode.Visible = True

                ' Both outputs use integer steps from 0 to 14. Each Value is assigned after its
                ' limits, so it lies inside the new range, and CheckUpdOutput stays silent because
                ' phiniflg is 1.
                UpdOutputHi.Increment = 1
                UpdOutputHi.DecimalPlaces = 0
                UpdOutputHi.Minimum = 0
                UpdOutputHi.Maximum = 14
                UpdOutputHi.Value = 14
                UpdOutputLo.Increment = 1
                UpdOutputLo.DecimalPlaces = 0
                UpdOutputLo.Minimum = 0
                UpdOutputLo.Maximum = 14
                UpdOutputLo.Value = 0

                ' The grids are touched only once they have columns, so this handler is harmless
                ' if it fires before they are built. In this mode, row 1 column 7 gets 2; the
                ' other detectors give it 0.
                If dgvExPhCh.ColumnCount > 0 Then
                    dgvExPhCh.Item(2, 0).Value = ShiftDecPt("0", 2)
                    dgvExPhCh.Item(3, 0).Value = ShiftDecPt("1400", 2)
                    dgvExPhCh.Item(5, 0).Value = 13
                    dgvExPhCh.Item(8, 0).Value = ShiftDecPt("0", 2)
                    dgvExPhCh.Item(7, 1).Value = 2
                    dgvExPhCh.Item(8, 1).Value = ShiftDecPt("0", 1)

                    'セル設定を更新しないと反映されない-->ようにした
                    For i = 0 To dgvExPhCh.Columns.Count - 1
                        ' Row 1 is fully unlocked. Column 1 holds a color, so its colors and
                        ' caption are rebuilt from ColorTbl using the index kept in the cell's
                        ' Tag, and every other cell is painted white.
                        dgvExPhCh.Item(i, 1).ReadOnly = False
                        If i = 1 Then
                            dgvExPhCh.Item(i, 1).Style.BackColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).bgcl
                            dgvExPhCh.Item(i, 1).Style.ForeColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).fgcl
                            dgvExPhCh.Item(i, 1).Value = ColorTbl(dgvExPhCh.Item(i, 1).Tag).cname
                        Else
                            dgvExPhCh.Item(i, 1).Style.BackColor = Color.White
                        End If
                    Next i
                    ' Column 7 of row 1 is relocked and grayed after the loop, leaving it the one
                    ' row-1 cell the user cannot edit in this mode.
                    dgvExPhCh.Item(7, 1).ReadOnly = True
                    dgvExPhCh.Item(7, 1).Style.BackColor = Color.Gray
                End If

                ' Alarm rows 0 and 1 get their column 1 and 2 defaults here. Columns 0 and 3 are
                ' reset after the Select for every detector.
                If dgvExPhAlm.ColumnCount > 0 Then
                    dgvExPhAlm.Item(1, 0).Value = ShiftDecPt("1400", 2)
                    dgvExPhAlm.Item(2, 0).Value = ShiftDecPt("0", 2)
                    dgvExPhAlm.Item(1, 1).Value = ShiftDecPt("0", 2)
                    dgvExPhAlm.Item(2, 1).Value = ShiftDecPt("0", 2)
                End If

                ' For the reference electrode, error-grid columns 2 to 11, OFFSET_CAL and 13 are
                ' all editable. Only row 0 is repainted white to match.
                If dgvExPhErr.ColumnCount > 0 Then
                    dgvExPhErr.Columns(2).ReadOnly = False
                    dgvExPhErr.Columns(3).ReadOnly = False
                    dgvExPhErr.Columns(4).ReadOnly = False
                    dgvExPhErr.Columns(5).ReadOnly = False
                    dgvExPhErr.Columns(6).ReadOnly = False
                    dgvExPhErr.Columns(7).ReadOnly = False
                    dgvExPhErr.Columns(8).ReadOnly = False
                    dgvExPhErr.Columns(9).ReadOnly = False
                    dgvExPhErr.Columns(10).ReadOnly = False
                    dgvExPhErr.Columns(11).ReadOnly = False
                    dgvExPhErr.Columns(OFFSET_CAL).ReadOnly = False
                    dgvExPhErr.Columns(13).ReadOnly = False
                    dgvExPhErr.Item(2, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(3, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(4, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(5, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(6, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(7, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(8, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(9, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(10, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(11, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(OFFSET_CAL, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(13, 0).Style.BackColor = Color.White

                End If

            Case 1  '1:ラッチ入力
                UpdPhDp.Maximum = 2
                UpdPhDp.Minimum = 1
                UpdPhDp.Value = 2

                ' Hiding the temperature controls also resets them to index 0. Through
                ' ComboTempInp_SelectedIndexChanged that hides ComboTempDsp too, and the lines
                ' below repeat it explicitly.
                ComboTempInp.Visible = False
                ComboTempInp.SelectedIndex = 0
                LblTempInp.Visible = False
                ComboTempDsp.Visible = False
                ComboTempDsp.SelectedIndex = 0
                LblTempDsp.Visible = False

                UpdCableRev.Visible = False
                LblCableRev.Visible = False

                ' Latch input keeps the calibration-mode selector, but hides the cable and
                ' temperature settings.
                ComboCalibMode.Visible = True
                LblCalibMode.Visible = True

                UpdOutputLo.Increment = 1
                UpdOutputLo.DecimalPlaces = 0
                UpdOutputLo.Minimum = 0
                UpdOutputLo.Maximum = 14
                UpdOutputLo.Value = 0

                UpdOutputHi.Increment = 1
                UpdOutputHi.DecimalPlaces = 0
                UpdOutputHi.Minimum = 0
                UpdOutputHi.Maximum = 14
                UpdOutputHi.Value = 14

                ' Row 0 gets the same defaults as the reference electrode, but row 1 column 7
                ' becomes 0. In the loop, every row-1 cell is locked and grayed except column 1,
                ' which keeps its ColorTbl colors.
                If dgvExPhCh.ColumnCount > 0 Then
                    dgvExPhCh.Item(2, 0).Value = ShiftDecPt("0", 2)
                    dgvExPhCh.Item(3, 0).Value = ShiftDecPt("1400", 2)
                    dgvExPhCh.Item(5, 0).Value = 13
                    dgvExPhCh.Item(8, 0).Value = ShiftDecPt("0", 2)
                    dgvExPhCh.Item(7, 1).Value = 0
                    dgvExPhCh.Item(8, 1).Value = ShiftDecPt("0", 1)

                    'セル設定を更新しないと反映されない-->ようにした
                    For i = 0 To dgvExPhCh.Columns.Count - 1
                        dgvExPhCh.Item(i, 1).ReadOnly = True
                        If i = 1 Then
                            dgvExPhCh.Item(i, 1).Style.BackColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).bgcl
                            dgvExPhCh.Item(i, 1).Style.ForeColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).fgcl
                            dgvExPhCh.Item(i, 1).Value = ColorTbl(dgvExPhCh.Item(i, 1).Tag).cname
                        Else
                            dgvExPhCh.Item(i, 1).Style.BackColor = Color.Gray
                        End If
                    Next i
                End If

                If dgvExPhAlm.ColumnCount > 0 Then
                    dgvExPhAlm.Item(1, 0).Value = ShiftDecPt("1400", 2)
                    dgvExPhAlm.Item(2, 0).Value = ShiftDecPt("0", 2)
                    dgvExPhAlm.Item(1, 1).Value = ShiftDecPt("0", 2)
                    dgvExPhAlm.Item(2, 1).Value = ShiftDecPt("0", 2)
                End If

                ' For latch input, error-grid columns 6 to 9 are locked and grayed while the rest
                ' stay editable. ReadOnly is set on whole columns, so it covers every row, though
                ' only row 0 is recolored.
                If dgvExPhErr.ColumnCount > 0 Then
                    dgvExPhErr.Columns(2).ReadOnly = False
                    dgvExPhErr.Columns(3).ReadOnly = False
                    dgvExPhErr.Columns(4).ReadOnly = False
                    dgvExPhErr.Columns(5).ReadOnly = False
                    dgvExPhErr.Columns(6).ReadOnly = True
                    dgvExPhErr.Columns(7).ReadOnly = True
                    dgvExPhErr.Columns(8).ReadOnly = True
                    dgvExPhErr.Columns(9).ReadOnly = True
                    dgvExPhErr.Columns(10).ReadOnly = False
                    dgvExPhErr.Columns(11).ReadOnly = False
                    dgvExPhErr.Columns(OFFSET_CAL).ReadOnly = False
                    dgvExPhErr.Columns(13).ReadOnly = False

                    dgvExPhErr.Item(2, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(3, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(4, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(5, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(6, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(7, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(8, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(9, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(10, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(11, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(OFFSET_CAL, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(13, 0).Style.BackColor = Color.White

                End If

            Case 2
                ' Index 2 fixes the decimal places at 3. Maximum is raised first, then Minimum = 3
                ' pulls Value up to 3 even before the explicit assignment.
                UpdPhDp.Maximum = 3
                UpdPhDp.Minimum = 3
                UpdPhDp.Value = 3

                ComboTempInp.Visible = False
                ComboTempInp.SelectedIndex = 0
                LblTempInp.Visible = False
                ComboTempDsp.Visible = False
                ComboTempDsp.SelectedIndex = 0
                LblTempDsp.Visible = False

                UpdCableRev.Visible = False
                LblCableRev.Visible = False
                ComboCalibMode.Visible = False
                LblCalibMode.Visible = False
                ' The outputs switch to one-decimal 0.1 steps over -1.5 to 1.5. This matches the
                ' 0.5 span branch that CheckUpdOutput uses for this detector.
                UpdOutputLo.Increment = 0.1D
                UpdOutputLo.DecimalPlaces = 1
                UpdOutputLo.Minimum = -1.5D
                UpdOutputLo.Maximum = 1.5D
                UpdOutputLo.Value = -1.5D

                UpdOutputHi.Increment = 0.1D
                UpdOutputHi.DecimalPlaces = 1
                UpdOutputHi.Minimum = -1.5D
                UpdOutputHi.Maximum = 1.5D
                UpdOutputHi.Value = 1.5D

                ' Row 0 defaults here use 3 decimal places and a negative/positive pair, in line
                ' with the three fixed decimal places set on UpdPhDp above.
                If dgvExPhCh.ColumnCount > 0 Then
                    dgvExPhCh.Item(2, 0).Value = ShiftDecPt("-1500", 3)
                    dgvExPhCh.Item(3, 0).Value = ShiftDecPt("1500", 3)
                    dgvExPhCh.Item(5, 0).Value = 5
                    dgvExPhCh.Item(8, 0).Value = ShiftDecPt("0", 3)
                    dgvExPhCh.Item(7, 1).Value = 0
                    dgvExPhCh.Item(8, 1).Value = ShiftDecPt("0", 1)

                    'セル設定を更新しないと反映されない-->ようにした
                    For i = 0 To dgvExPhCh.Columns.Count - 1
                        dgvExPhCh.Item(i, 1).ReadOnly = True
                        If i = 1 Then
                            dgvExPhCh.Item(i, 1).Style.BackColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).bgcl
                            dgvExPhCh.Item(i, 1).Style.ForeColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).fgcl
                            dgvExPhCh.Item(i, 1).Value = ColorTbl(dgvExPhCh.Item(i, 1).Tag).cname
                        Else
                            dgvExPhCh.Item(i, 1).Style.BackColor = Color.Gray
                        End If
                    Next i
                End If

                ' Only in this mode does alarm row 1 column 1 receive a nonzero default.
                If dgvExPhAlm.ColumnCount > 0 Then
                    dgvExPhAlm.Item(1, 0).Value = ShiftDecPt("1500", 3)
                    dgvExPhAlm.Item(2, 0).Value = ShiftDecPt("0", 3)
                    dgvExPhAlm.Item(1, 1).Value = ShiftDecPt("-1500", 3)
                    dgvExPhAlm.Item(2, 1).Value = ShiftDecPt("0", 3)
                End If

                ' Only columns 2 to 5 stay editable; columns 6 to 13, including OFFSET_CAL, are
                ' locked and grayed.
                If dgvExPhErr.ColumnCount > 0 Then
                    dgvExPhErr.Columns(2).ReadOnly = False
                    dgvExPhErr.Columns(3).ReadOnly = False
                    dgvExPhErr.Columns(4).ReadOnly = False
                    dgvExPhErr.Columns(5).ReadOnly = False
                    dgvExPhErr.Columns(6).ReadOnly = True
                    dgvExPhErr.Columns(7).ReadOnly = True
                    dgvExPhErr.Columns(8).ReadOnly = True
                    dgvExPhErr.Columns(9).ReadOnly = True
                    dgvExPhErr.Columns(10).ReadOnly = True
                    dgvExPhErr.Columns(11).ReadOnly = True
                    dgvExPhErr.Columns(OFFSET_CAL).ReadOnly = True
                    dgvExPhErr.Columns(13).ReadOnly = True

                    dgvExPhErr.Item(2, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(3, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(4, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(5, 0).Style.BackColor = Color.White
                    dgvExPhErr.Item(6, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(7, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(8, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(9, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(10, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(11, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(OFFSET_CAL, 0).Style.BackColor = Color.Gray
                    dgvExPhErr.Item(13, 0).Style.BackColor = Color.Gray

                End If

        End Select

        ' This runs for every selection. Alarm columns 0 and 3 of both rows go to 0; interval
        ' column 0 goes to 0, and columns 1 and 2 go to 600. Both grids need at least two rows for
        ' these indexes.
        If dgvExPhAlm.ColumnCount > 0 Then
            For i = 0 To 1
                dgvExPhAlm.Item(0, i).Value = 0
                dgvExPhAlm.Item(3, i).Value = 0
            Next
        End If

        If dgvExPhInt.ColumnCount > 0 Then
            For i = 0 To 1
                dgvExPhInt.Item(0, i).Value = 0
                dgvExPhInt.Item(1, i).Value = 600
                dgvExPhInt.Item(2, i).Value = 600
            Next

        End If

        ' The guards in UpdPhDp_ValueChanged and CheckUpdOutput stay disabled until this line
        ' runs.
        phiniflg = 0
    End Sub

    '-----------------------------------------------
    '温度選択
    Private Sub ComboTempInp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTempInp.SelectedIndexChanged
        ' Input indexes 1 and 4 need the temperature display choice, which defaults to 2. Any
        ' other input hides it and resets it to 0, which raises ComboTempDsp_SelectedIndexChanged
        ' and relocks channel row 1 when the index actually changes.
        Dim idx As Integer = ComboTempInp.SelectedIndex

        Select Case idx
            Case 1, 4
                ComboTempDsp.Visible = True
                LblTempDsp.Visible = True
                ComboTempDsp.SelectedIndex = 2
            Case Else
                ComboTempDsp.Visible = False
                LblTempDsp.Visible = False
                ComboTempDsp.SelectedIndex = 0
        End Select
    End Sub

    '--------------------------------------------
    '小数点桁数選択
    Private Sub UpdPhDp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This is skipped while a detector change loads defaults. For each of the two msr entries,
        ' the old decimal count is read from sclL only, then sclL and sclH both take the new
        ' count. Both set points are scaled by one factor of ten per event: dp 1 to 2 turns sp 140
        ' into 1400, and 2 to 1 divides. One factor suffices because the user range is 1 to 2,
        ' while the jump to 3 happens under phiniflg without rescaling. Columns 2 and 3 of grid
        ' row i are then refreshed from the new sp and dp.
        If phiniflg = 1 Then Exit Sub
        Dim dphp As Integer
        With gParamTbl.phinf
            For i As Integer = 0 To 1
                dphp = .msr(i).sclL.dp
                .msr(i).sclL.dp = Convert.ToInt32(UpdPhDp.Value)
                .msr(i).sclH.dp = Convert.ToInt32(UpdPhDp.Value)

                If dphp < .msr(i).sclL.dp Then
                    .msr(i).sclL.sp *= 10
                    .msr(i).sclH.sp *= 10
                ElseIf dphp > .msr(i).sclL.dp Then
                    .msr(i).sclL.sp /= 10
                    .msr(i).sclH.sp /= 10
                End If

                If dgvExPhCh.ColumnCount > 0 Then
                    dgvExPhCh.Item(2, i).Value = ShiftDecPt(.msr(i).sclL.sp.ToString(), .msr(i).sclL.dp)
                    dgvExPhCh.Item(3, i).Value = ShiftDecPt(.msr(i).sclH.sp.ToString(), .msr(i).sclH.dp)
                End If

            Next i
        End With

    End Sub

    '--------------------------------------------
    '温度表示選択
    Private Sub ComboTempDsp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTempDsp.SelectedIndexChanged
        ' Only the reference electrode (index 0) can have an editable channel row 1, and only
        ' while display index 2 is selected. Every other combination, including no selection,
        ' locks and grays row 1, keeping column 1's ColorTbl colors.
        Dim ElectrodeIdx As Integer = ComboElectrode.SelectedIndex
        Dim i As Integer

        Select Case ElectrodeIdx
            Case 0  '0:比較電極法

                If dgvExPhCh.ColumnCount > 0 Then
                    For i = 0 To dgvExPhCh.Columns.Count - 1
                        If ComboTempDsp.SelectedIndex = 2 Then
                            dgvExPhCh.Item(i, 1).ReadOnly = False
                            If i = 1 Then
                                dgvExPhCh.Item(i, 1).Style.BackColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).bgcl
                                dgvExPhCh.Item(i, 1).Style.ForeColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).fgcl
                                dgvExPhCh.Item(i, 1).Value = ColorTbl(dgvExPhCh.Item(i, 1).Tag).cname
                            Else
                                dgvExPhCh.Item(i, 1).Style.BackColor = Color.White
                            End If

                            ' This is reapplied on every pass of the loop. When the loop reaches i
                            ' = 7 and unlocks that cell, the same iteration locks and grays it
                            ' again.
                            dgvExPhCh.Item(7, 1).ReadOnly = True
                            dgvExPhCh.Item(7, 1).Style.BackColor = Color.Gray
                        Else
                            dgvExPhCh.Item(i, 1).ReadOnly = True
                            If i = 1 Then
                                dgvExPhCh.Item(i, 1).Style.BackColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).bgcl
                                dgvExPhCh.Item(i, 1).Style.ForeColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).fgcl
                                dgvExPhCh.Item(i, 1).Value = ColorTbl(dgvExPhCh.Item(i, 1).Tag).cname
                            Else
                                dgvExPhCh.Item(i, 1).Style.BackColor = Color.Gray
                            End If

                        End If
                    Next i

                End If

            Case Else
                'セル設定を更新しないと反映されない-->OK
                If dgvExPhCh.ColumnCount > 0 Then
                    For i = 0 To dgvExPhCh.Columns.Count - 1
                        dgvExPhCh.Item(i, 1).ReadOnly = True
                        If i = 1 Then
                            dgvExPhCh.Item(i, 1).Style.BackColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).bgcl
                            dgvExPhCh.Item(i, 1).Style.ForeColor = ColorTbl(dgvExPhCh.Item(i, 1).Tag).fgcl
                            dgvExPhCh.Item(i, 1).Value = ColorTbl(dgvExPhCh.Item(i, 1).Tag).cname
                        Else
                            dgvExPhCh.Item(i, 1).Style.BackColor = Color.Gray
                        End If
                    Next i
                End If

        End Select

    End Sub


    Private Sub UpdOutputLo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdOutputLo.ValueChanged
        ' Passing 0 tells CheckUpdOutput that the lower bound moved, so only that control is
        ' corrected.
        CheckUpdOutput(0)

    End Sub

    Private Sub UpdOutputHi_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdOutputHi.ValueChanged
        CheckUpdOutput(1)
    End Sub

    ''' <summary>
    ''' Keeps Hi minus Lo at least 4 for detectors 0 and 1, or 0.5 for the others, by pushing back
    ''' only the control that just changed. Each correction sets Value, which raises ValueChanged
    ''' and re-enters here, so it repeats one step at a time until the span is met. Example: with Lo
    ''' 0, typing Hi 2 gives span 2, then Hi 3, then Hi 4, where it stops.
    ''' </summary>
    Private Sub CheckUpdOutput(ByVal LoHi As Integer)
        '出力範囲チェック

        If phiniflg = 1 Then Exit Sub
        Dim dtmp As Decimal
        dtmp = UpdOutputHi.Value - UpdOutputLo.Value
        If ComboElectrode.SelectedIndex = 0 Or ComboElectrode.SelectedIndex = 1 Then
            If dtmp < 4 Then
                Console.WriteLine("ERR1")
                If LoHi = 0 Then
                    With UpdOutputLo '出力下限
                        .Value = .Value - 1
                    End With
                Else
                    With UpdOutputHi '出力上限
                        .Value = .Value + 1
                    End With
                End If
            End If
        Else
            ' The 0.1 steps use Double arithmetic and are converted back to Decimal on assignment,
            ' which Option Strict Off allows. Example: with Lo -1.5, lowering Hi to -1.2 gives
            ' span 0.3, then Hi moves to -1.1 and -1.0, where the span reaches 0.5.
            If CDbl(dtmp) < 0.5 Then
                Console.WriteLine("ERR2")
                If LoHi = 0 Then
                    With UpdOutputLo '出力下限
                        .Value = CDbl(.Value) - 0.1
                    End With
                Else
                    With UpdOutputHi '出力上限
                        .Value = CDbl(.Value) + 0.1
                    End With
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In an editable row, column 1 opens DlgColor seeded with the ColorTbl index stored in the
    ''' current cell's Tag. On OK, the cell's colors and caption come from ColorTbl and the new
    ''' index is written back to Tag, which is what the styling loops above read. Header-row clicks
    ''' are ignored, and the dialog is disposed whether or not it was accepted.
    ''' </summary>
    Private Sub dgvExPhCh_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim dexp As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        If e.RowIndex < 0 Then Exit Sub
        Try
            Select Case e.ColumnIndex
                Case 1
                    If dexp.Item(e.ColumnIndex, e.RowIndex).ReadOnly = False Then
                        Dim dlg As New DlgColor
                        dlg.cno = CInt(dexp.CurrentCell.Tag)
                        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            dexp.CurrentCell.Style.BackColor = ColorTbl(dlg.cno).bgcl
                            dexp.CurrentCell.Style.ForeColor = ColorTbl(dlg.cno).fgcl
                            dexp.CurrentCell.Value = ColorTbl(dlg.cno).cname
                            dexp.CurrentCell.Tag = dlg.cno
                        End If
                        dlg.Dispose()
                    End If
                Case Else
            End Select
        Catch ex As Exception
            ' Any failure while opening or applying the color is reported in a message box instead
            ' of propagating out of the grid event.
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        End Try

    End Sub

    ''' <summary>
    ''' This acts only when actflg is 1. Entering a combo-box column sends F4 to drop its list open.
    ''' Any other column is passed to dgvExPhCh_CellClick, so moving into the color column by
    ''' keyboard also opens the color dialog.
    ''' </summary>
    Private Sub dgvExPhCh_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim dexp As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        If actflg <> 1 Then Exit Sub
        If TypeOf dexp.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            SendKeys.Send("{F4}")
        Else
            dgvExPhCh_CellClick(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses its text editing control, so the KeyPress handler is removed before it may
    ''' be added again; otherwise each edit would stack another subscription. Only column 0 gets the
    ''' 52-character limit and dgvText_KeyPress.
    ''' </summary>
    Private Sub dgvExPhCh_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        Dim dexp As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            dgvText = DirectCast(e.Control, DataGridViewTextBoxEditingControl)
            RemoveHandler dgvText.KeyPress, AddressOf dgvText_KeyPress

            Select Case dexp.CurrentCell.ColumnIndex
                Case 0
                    dgvText.MaxLength = 52
                    AddHandler dgvText.KeyPress, AddressOf dgvText_KeyPress
                Case Else
            End Select
        End If
        dexp = Nothing
    End Sub

    Private Sub dgvExPhCh_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        ' Having a handler for this event keeps DataGridView from showing its default data-error
        ' dialog.
        e.Cancel = False
    End Sub

    Private Sub dgvExPhCh_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgvExPhCh_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Range checks run on e.FormattedValue before the value is committed. A False result from
    ''' CheckLoHi, or any exception, discards the edit through CancelEdit rather than setting
    ''' e.Cancel, so the old value returns.
    ''' </summary>
    Private Sub dgvExPhCh_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Dim sts As Boolean = True
        Dim dexp As ClsDgvEx = DirectCast(sender, ClsDgvEx)
        Dim dph As Integer = CInt(UpdPhDp.Value)

        Try
            Select Case e.ColumnIndex
                Case 2, 3
                    If e.RowIndex = 0 Then
                        ' Row 0 limits shrink with the decimal places: dph 2 gives -32000 / 100 to
                        ' 32000 / 100, that is ±320, and dph 3 gives ±32. Row 1 is always ±3200.
                        sts = CheckLoHi(e.FormattedValue, CSng(-32000 / (10 ^ (dph))), CSng(32000 / (10 ^ (dph))))
                    Else
                        sts = CheckLoHi(e.FormattedValue, CSng(-3200), CSng(3200))
                    End If
                Case 5
                    sts = CheckLoHi(e.FormattedValue, 0, 20)
                Case 6
                    sts = CheckLoHi(e.FormattedValue, 0, 99)
                Case 8
                    If e.RowIndex = 0 Then
                        ' Column 8 of row 0 allows ±2, except for detector index 2, which narrows
                        ' it to ±0.3; row 1 allows ±5 for every detector.
                        If ComboElectrode.SelectedIndex <> 2 Then
                            sts = CheckLoHi(e.FormattedValue, -2.0F, 2.0F)
                        Else
                            sts = CheckLoHi(e.FormattedValue, -0.3F, 0.3F)
                        End If
                    Else
                        sts = CheckLoHi(e.FormattedValue, -5.0F, 5.0F)
                    End If

                Case Else
            End Select
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            sts = False
        End Try

        If sts = False Then
            dexp.CancelEdit()
        End If
        dexp = Nothing

    End Sub


End Class
