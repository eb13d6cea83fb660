' Copies one grid row to the clipboard and controls when pasting is offered, and also writes
' display-parameter grid edits back into the global parameter table. When the context menu opens,
' paste is enabled only for clipboard text that starts with this grid's name, and the grid
' switches to full-row selection with the current row highlighted. Closing the menu restores cell
' selection, and a click sends the copy item to CopyToClipborad and the paste item to
' PasteFromClipborad. Copying writes the grid name first, then each cell's Value or Tag, and
' enables the parent form's paste toolbar and menu items.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Text

Partial Public Class FormChild
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------
    ' Function: GetParamPDisp
    ' 機能    : Displayparameter設定変更時処理
    '----------------------------------------------------------------------
    Private Sub GetParamPDisp()
        Dim i As Integer
        ' The loop runs over the length of the inf array, not the grid's row count, so dgvExPDsp
        ' must have at least that many rows. Column 0 holds the title and column 1 holds the
        ' display value.
        With gParamTbl.pdspinf
            ' SelectedIndex is -1 when nothing is selected in the combo, and that -1 is stored
            ' as-is.
            .flg = ComboProDisp.SelectedIndex
            For i = 0 To .inf.Length - 1
                .inf(i).disp = CInt(dgvExPDsp.Item(1, i).Value)
                .inf(i).title = CStr(dgvExPDsp.Item(0, i).Value)
            Next
        End With
    End Sub

#Region "CopyPaste"

    Private Sub CMenuDgv_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles CMenuDgv.Opening
        Dim cMenu As ContextMenuStrip = DirectCast(sender, ContextMenuStrip)
        Dim dgv As ClsDgvEx = DirectCast(cMenu.SourceControl, ClsDgvEx)
        ' Cancelling here keeps the menu from showing when no cell is current, since the next line
        ' reads CurrentCell.RowIndex.
        If dgv.CurrentCell Is Nothing Then
            e.Cancel = True : Exit Sub
        End If
        Dim row As Integer = dgv.CurrentCell.RowIndex
        If row < 0 Then
            CMenuDgv.Close()
        Else
            Try
                '貼り付け有効無効
                CMenuDgv.Items(1).Enabled = True
                If Clipboard.ContainsText = True Then
                    Dim s As String = Clipboard.GetText
                    If String.IsNullOrEmpty(s) = True Then
                        CMenuDgv.Items(1).Enabled = False
                    ElseIf s.StartsWith(dgv.Name) = False Then
                        CMenuDgv.Items(1).Enabled = False
                    End If
                Else
                    CMenuDgv.Items(1).Enabled = False
                End If

                ' Full-row selection highlights the whole row being copied or pasted. The Closed
                ' handler switches back to cell selection.
                dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                dgv.Rows(row).Selected = True

            Catch ex As Exception
                ' Any error while reading the clipboard or selecting the row is shown in a
                ' critical message box instead of being raised.
                MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            End Try
        End If
    End Sub

    Private Sub CMenuDgv_Closed(ByVal sender As Object, ByVal e As ToolStripDropDownClosedEventArgs) Handles CMenuDgv.Closed
        Dim cMenu As ContextMenuStrip = DirectCast(sender, ContextMenuStrip)
        Dim dgv As ClsDgvEx = DirectCast(cMenu.SourceControl, ClsDgvEx)
        ' This undoes the full-row selection set in Opening.
        dgv.SelectionMode = DataGridViewSelectionMode.CellSelect
    End Sub

    Private Sub CMenuDgv_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles CMenuDgv.ItemClicked
        Dim cMenu As ContextMenuStrip = DirectCast(sender, ContextMenuStrip)
        Dim dgv As ClsDgvEx = DirectCast(cMenu.SourceControl, ClsDgvEx)
        ' Items are matched by Name, so renaming CMenuCopy or CMenuPaste changes which branch
        ' runs.
        Select Case e.ClickedItem.Name
            Case CMenuCopy.Name
                Call CopyToClipborad(dgv)
            Case CMenuPaste.Name
                Call PasteFromClipborad(dgv)
        End Select
    End Sub


    ''' <summary>
    ''' Builds the grid name followed by a comma, then every cell each followed by its separator, so
    ''' the text ends with a trailing separator. For example, a dgvExConst row with cells A, B and C
    ''' gives "dgvExConst,A,B,C,".
    ''' </summary>
    Public Sub CopyToClipborad(ByVal dgv As ClsDgvEx)
        Dim i As Integer
        Dim sb As StringBuilder = New StringBuilder
        If dgv.CurrentCell.RowIndex >= 0 Then
            Try
                sb.Append(dgv.Name)
                sb.Append(",")
                Select Case dgv.Name
                    Case "dgvExCh"
                        For i = 0 To dgv.ColumnCount - 1
                            ' For these column indices the cell's Tag is copied instead of its
                            ' displayed Value.
                            If i = 0 Or i = 13 Or i = 24 Or i = 27 Or i = 30 Or i = 33 Then
                                sb.Append(dgv.CurrentRow.Cells(i).Tag)
                                sb.Append(",")
                            Else
                                sb.Append(dgv.CurrentRow.Cells(i).Value)
                                sb.Append(",")
                            End If
                        Next i
                    Case "dgvExCal"
                        For i = 0 To dgv.ColumnCount - 1
                            ' ROW_HI is used here as a column index alongside the literal column
                            ' numbers.
                            If i = 4 Or i = 15 Or i = 18 Or i = ROW_HI Or i = 24 Then
                                sb.Append(dgv.CurrentRow.Cells(i).Tag)
                                sb.Append(",")
                            Else
                                sb.Append(dgv.CurrentRow.Cells(i).Value)
                                sb.Append(",")
                            End If
                        Next i
                    Case "dgvExEdit"
                        ' This grid separates cells with ";" while the grid name is still followed
                        ' by ",". For example, cells a and b give "dgvExEdit,a;b;".
                        For i = 0 To dgv.ColumnCount - 1
                            sb.Append(dgv.CurrentRow.Cells(i).Value)
                            sb.Append(";")
                        Next i
                        ' i is reused here as the current row index once the column loop has
                        ' finished.
                        i = dgv.CurrentCell.RowIndex
                        '現在の演算式をコピー
                        cbFormula = gFormulaTbl.ch(i)
                    Case "dgvExAiCh"
                        For i = 0 To dgv.ColumnCount - 1
                            If i = 0 Then
                                sb.Append(dgv.CurrentRow.Cells(i).Tag)
                                sb.Append(",")
                            Else
                                sb.Append(dgv.CurrentRow.Cells(i).Value)
                                sb.Append(",")
                            End If
                        Next i
                    Case "dgvExFtp"
                        For i = 0 To dgv.ColumnCount - 1
                            If i = 1 Then
                                sb.Append(dgv.CurrentRow.Cells(i).Tag)
                                sb.Append(",")
                            Else
                                sb.Append(dgv.CurrentRow.Cells(i).Value)
                                sb.Append(",")
                            End If
                        Next i
                    Case "dgvExGrp"
                        For i = 0 To dgv.ColumnCount - 1
                            ' Every column from index 7 onward is copied from its Tag.
                            If i >= 7 Then
                                sb.Append(dgv.CurrentRow.Cells(i).Tag)
                                sb.Append(",")
                            Else
                                sb.Append(dgv.CurrentRow.Cells(i).Value)
                                sb.Append(",")
                            End If
                        Next i
                    Case "dgvExConst", "dgvExMsg", "dgvExUnit", "dgvExAiSys"
                        For i = 0 To dgv.ColumnCount - 1
                            sb.Append(dgv.CurrentRow.Cells(i).Value)
                            sb.Append(",")
                        Next i

                    Case "dgvExPhCh"
                        For i = 0 To dgv.ColumnCount - 1
                            If i = 1 Then
                                sb.Append(dgv.CurrentRow.Cells(i).Tag)
                                sb.Append(",")
                            Else
                                sb.Append(dgv.CurrentRow.Cells(i).Value)
                                sb.Append(",")
                            End If
                        Next i
                    Case "dgvExPhAlm"
                        For i = 0 To dgv.ColumnCount - 1
                            sb.Append(dgv.CurrentRow.Cells(i).Value)
                            sb.Append(",")
                        Next i
                    Case "dgvExPhInt"
                        For i = 0 To dgv.ColumnCount - 1
                            sb.Append(dgv.CurrentRow.Cells(i).Value)
                            sb.Append(",")
                        Next i
                    Case "dgvExModMst"
                        For i = 0 To dgv.ColumnCount - 1
                            sb.Append(dgv.CurrentRow.Cells(i).Value)
                            sb.Append(",")
                        Next
                    ' For a grid name not listed above, the method leaves the clipboard and the
                    ' paste controls untouched.
                    Case Else
                        Exit Sub
                End Select
                ' The built text replaces whatever was on the clipboard, which makes the next menu
                ' Opening on a grid with the same name enable paste.
                Clipboard.SetDataObject(sb.ToString)
                ' The cast assumes the parent form is a FormMain. The paste toolbar button and
                ' menu item are enabled only after a successful copy.
                CType(MyBase.ParentForm, FormMain).TbarPaste.Enabled = True
                CType(MyBase.ParentForm, FormMain).MenuEditPaste.Enabled = True

            Catch ex As Exception
                MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            End Try
        End If
    End Sub

#End Region

End Class
