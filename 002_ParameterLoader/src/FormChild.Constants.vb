' Fills each of the form's grids with its fixed set of rows, with a header label and a row height
' scaled by the shared auto-scale factor. AddDgvRow repeats one pattern per grid: build a row,
' create cells from that grid's columns, set the header text and height, then append it. Header
' text comes from a GeneralTbl prefix, a fixed letter, a plain number, or comma-separated
' localized text from GetXmlMsg. The grids' columns must already exist when this runs, because
' CreateCells copies the current column layout into each new row.
Option Strict On

Partial Public Class FormChild
    Inherits Form

#Region "Const String"
    ' horizontal direction
    ' vertical direction

#End Region

#Region "Const Integer"

#End Region


#Region "definition"
#End Region

#Region "definition for autoscale"
#End Region

#Region "Add DGV Row"
    ''' <summary>
    ''' Builds every grid's rows in one pass. Each grid is numbered on its own, and every row gets
    ''' the same height, so changing ROW_HI or staticASFactor changes all grids alike.
    ''' </summary>
    Private Sub AddDgvRow()

        ' Twelve channel rows. The label is the GeneralTbl(0) prefix plus a two-digit number, so
        ' iCount 0 gives prefix & "01" and iCount 11 gives prefix & "12".
        For iCount As Integer = 0 To 11
            Dim clsDgvRow As New DataGridViewRow
            ' CreateCells makes one cell per column that dgvExCh has at this moment. A grid with
            ' no columns gets rows with no cells.
            clsDgvRow.CreateCells(dgvExCh)
            clsDgvRow.HeaderCell.Value = GeneralTbl(0) & Format(iCount + 1, "00")
            ' The height is scaled from the base ROW_HI, so rows keep their proportion when the
            ' form is auto-scaled.
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExCh.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        ' The loop starts at OFFSET_CAL, so the labels run from OFFSET_CAL+1 to 48. Row index 0 of
        ' dgvExCal is therefore channel OFFSET_CAL+1, not channel 1. If OFFSET_CAL is above 47, no
        ' rows are added.
        For iCount As Integer = OFFSET_CAL To 47
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExCal)
            clsDgvRow.HeaderCell.Value = GeneralTbl(0) & Format(iCount + 1, "00")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExCal.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        ' Adds COL_HED_HI+1 rows. The label number is OFFSET_CAL+iCount+1, so these rows use the
        ' same channel numbers as the first rows of dgvExCal.
        For iCount As Integer = 0 To COL_HED_HI
            Dim clsDgvRow As New DataGridViewRow
            Dim nCh As Integer = OFFSET_CAL + iCount + 1
            clsDgvRow.CreateCells(dgvExEdit)
            clsDgvRow.HeaderCell.Value = GeneralTbl(0) & Format(nCh, "00")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExEdit.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        ' One hundred constant rows labeled K001 to K100. The "000" format pads to three digits.
        For iCount As Integer = 0 To 99
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExConst)
            clsDgvRow.HeaderCell.Value = "K" & Format(iCount + 1, "000")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExConst.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        ' One hundred rows labeled Q001 to Q100, with the same three-digit padding as the K rows.
        For iCount As Integer = 0 To 99
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExQfrm)
            clsDgvRow.HeaderCell.Value = "Q" & Format(iCount + 1, "000")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExQfrm.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        ' Seven rows. The first six are labeled 01 to 06, and the seventh takes its label from
        ' GeneralTbl(2) instead of a number.
        For iCount As Integer = 0 To 6
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExGrp)
            If iCount = 6 Then
                clsDgvRow.HeaderCell.Value = GeneralTbl(2)
            Else
                clsDgvRow.HeaderCell.Value = Format(iCount + 1, "00")
            End If
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExGrp.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        ' Twenty rows labeled 01 to 20.
        For iCount As Integer = 0 To 19
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExMsg)
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "00")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExMsg.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        ' Splits the localized string on commas to get one tooltip per SpDO row. It needs at least
        ' 20 entries, because this loop is not wrapped in a Try and reads tip(0) to tip(19).
        Dim tip() As String = Split(GetXmlMsg(gCulture, "item_spdotool", 0), ",")
        For iCount As Integer = 0 To 19
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExSpDO)
            ' &HC9 is 201, so the headers run from 201 to 220. The "00" format only sets a minimum
            ' width, so three-digit values print in full.
            clsDgvRow.HeaderCell.Value = Format(iCount + &HC9, "00")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExSpDO.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
            ' The tooltip is set through Rows(iCount) after the add. This relies on the row index
            ' matching iCount, which holds only when dgvExSpDO had no rows before this loop.
            dgvExSpDO.Rows(iCount).HeaderCell.ToolTipText = tip(iCount)
        Next

        For iCount As Integer = 0 To 19
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExUnit)
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "00")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExUnit.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        For iCount As Integer = 0 To 19
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExFtp)
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "00")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExFtp.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        For iCount As Integer = 0 To 7
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExJump)
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "00")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExJump.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        ' Six channel rows with the GeneralTbl(0) prefix, labeled 01 to 06.
        For iCount As Integer = 0 To 5
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExAiCh)
            clsDgvRow.HeaderCell.Value = GeneralTbl(0) & Format(iCount + 1, "00")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExAiCh.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        For iCount As Integer = 0 To 5
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExAiSys)
            ' The "0" format gives plain single digits, 1 to 6, with no leading zero.
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "0")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExAiSys.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next

        ' Reuses tip for the localized physical-channel names. Only the first two entries become
        ' row headers.
        tip = Split(GetXmlMsg(gCulture, "item_phchname", 0), ",")
        ' Any exception is swallowed here, such as a name list with fewer than two entries or a
        ' grid with fewer than eight columns. Rows added before the failure stay in the grid.
        Try
            For iCount As Integer = 0 To 1
                Dim clsDgvRow As New DataGridViewRow
                clsDgvRow.CreateCells(dgvExPhCh)
                clsDgvRow.HeaderCell.Value = tip(iCount)
                clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
                dgvExPhCh.Rows.Add(clsDgvRow)
                clsDgvRow.Dispose()
            Next
            ' The grid indexer takes (column, row), so this locks column 7 of the second row. The
            ' grey back color shows the cell cannot be edited.
            dgvExPhCh(7, 1).[ReadOnly] = True
            dgvExPhCh(7, 1).Style.BackColor = Color.Gray
        Catch ex As Exception
        End Try
        tip = Nothing

        ' Two rows labeled 1 and 2. Errors are swallowed as in the block above.
        Try
            For iCount As Integer = 0 To 1
                Dim clsDgvRow As New DataGridViewRow
                clsDgvRow.CreateCells(dgvExPhAlm)
                clsDgvRow.HeaderCell.Value = Format(iCount + 1, "0")
                clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
                dgvExPhAlm.Rows.Add(clsDgvRow)
                clsDgvRow.Dispose()
            Next
        Catch ex As Exception
        End Try
        tip = Nothing

        ' Two rows labeled 1 and 2, built the same way with errors swallowed.
        Try
            For iCount As Integer = 0 To 1
                Dim clsDgvRow As New DataGridViewRow
                clsDgvRow.CreateCells(dgvExPhInt)
                clsDgvRow.HeaderCell.Value = Format(iCount + 1, "0")
                clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
                dgvExPhInt.Rows.Add(clsDgvRow)
                clsDgvRow.Dispose()
            Next
        Catch ex As Exception
        End Try
        tip = Nothing

        ' A single row with no header label.
        Try
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExPhErr)
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExPhErr.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Catch ex As Exception
        End Try
        tip = Nothing

        ' Twelve rows labeled 1 to 12.
        For iCount As Integer = 0 To 11
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExModMst)
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "0")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExModMst.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next 'iCount

        ' Eight rows labeled 1 to 8.
        For iCount As Integer = 0 To 7
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExPDsp)
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "0")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExPDsp.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next 'iCount

        ' Twenty-four rows labeled 1 to 24.
        For iCount As Integer = 0 To 23
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExMMWInf)
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "0")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExMMWInf.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next 'iCount
        ' Numbering starts at 51 instead of 1, so the twelve rows are labeled 51 to 62.
        For iCount As Integer = 0 To 11
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExMMRwrt)
            clsDgvRow.HeaderCell.Value = Format(iCount + 51, "0")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExMMRwrt.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next 'iCount
        ' Eight rows labeled 1 to 8.
        For iCount As Integer = 0 To 7
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExMMGWrt)
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "0")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExMMGWrt.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next 'iCount
        ' Twenty-four rows labeled 1 to 24. This is the last grid filled.
        For iCount As Integer = 0 To 23
            Dim clsDgvRow As New DataGridViewRow
            clsDgvRow.CreateCells(dgvExMMEWrt)
            clsDgvRow.HeaderCell.Value = Format(iCount + 1, "0")
            clsDgvRow.Height = PublicModule.AutoScaleCalHeight(ROW_HI, staticASFactor)
            dgvExMMEWrt.Rows.Add(clsDgvRow)
            clsDgvRow.Dispose()
        Next 'iCount

    End Sub
#End Region

End Class
