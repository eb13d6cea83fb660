Imports System.IO
Imports System.Text

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "演算式のCSV"
    ''' <summary>
    ''' 演算式テーブルをCSV出力. In the recorder view only, like the channels they belong to:
    ''' "CH13FRML01,dt,arg1,arg2,ope,dt,arg1,arg2,ope,dt,arg1,arg2" for the four formulas of
    ''' CH13 to CH48, "CNSTDAT001,sp,dp" for K001 to K100 and "LOGCDAT001,ope,exp1,exp2" for Q001
    ''' to Q100.
    ''' </summary>
    Private Sub WriteFormulaToCSV(ByVal writer As StreamWriter)
        Dim i, f, k As Integer
        Dim buf As New StringBuilder

        ' In any view other than the recorder view, the method returns without writing anything,
        ' not even empty lines.
        If Not Me.MenuDispRec.Checked Then Exit Sub

        ' Formula row index i is written as channel CH_INP_MAX + 1 + i, so index 0 is the first
        ' channel after the input channels.
        For i = 0 To gFormulaTbl.ch.Length - 1
            For f = 0 To FORMULA_CNT - 1
                With gFormulaTbl.ch(i).fm(f)
                    buf.Append(GetCsvCmd("CH", CH_INP_MAX + 1 + i, "FRML", f + 1))
                    For k = 0 To FPARA_CNT - 1
                        ' Each input adds three fields, and an operator follows every input except
                        ' the last. With FPARA_CNT 3, a row has 3*3 + 2 = 11 fields after its key.
                        buf.AppendFormat(",{0},{1},{2}", .inp(k).dt, .inp(k).arg1, .inp(k).arg2)
                        If k < FPARA_CNT - 1 Then buf.AppendFormat(",{0}", .ope(k))
                    Next
                    buf.AppendLine()
                End With
            Next
        Next
        For i = 0 To gFormulaTbl.K.Length - 1
            buf.AppendFormat("{0},{1},{2}", GetCsvCmd("CNSTDAT", i + 1), gFormulaTbl.K(i).sp, gFormulaTbl.K(i).dp)
            buf.AppendLine()
        Next
        For i = 0 To gFormulaTbl.Q.Length - 1
            With gFormulaTbl.Q(i)
                buf.AppendFormat("{0},{1},{2},{3}", GetCsvCmd("LOGCDAT", i + 1), .ope, .exp1, .exp2)
            End With
            buf.AppendLine()
        Next

        ' The whole table is built in memory first, so the writer receives it in a single Write
        ' call.
        writer.Write(buf.ToString())
    End Sub

    ''' <summary>
    ''' CSVから演算式テーブルを取得. A missing key leaves 0.
    ''' </summary>
    Private Sub SetFormulaFromCSV()
        Dim i, f, k, n As Integer

        ' Unlike the writer, the reader does not check MenuDispRec, so the formula table is
        ' overwritten in either view.
        For i = 0 To gFormulaTbl.ch.Length - 1
            For f = 0 To FORMULA_CNT - 1
                With gFormulaTbl.ch(i).fm(f)
                    ' n is the column offset within the row and advances by 4 per input, matching
                    ' the writer's layout. For k = 1, the input is read from columns 4 to 6 and
                    ' its operator from column 7.
                    n = 0
                    For k = 0 To FPARA_CNT - 1
                        .inp(k).dt = GetCsvParamInt(n, CSVPRM_TYPE.TYPE_NUM, "CH", CH_INP_MAX + 1 + i, "FRML", f + 1)
                        .inp(k).arg1 = GetCsvParamInt(n + 1, CSVPRM_TYPE.TYPE_NUM, "CH", CH_INP_MAX + 1 + i, "FRML", f + 1)
                        .inp(k).arg2 = GetCsvParamInt(n + 2, CSVPRM_TYPE.TYPE_NUM, "CH", CH_INP_MAX + 1 + i, "FRML", f + 1)
                        ' The last input has no operator column, so offset n + 3 is skipped there.
                        If k < FPARA_CNT - 1 Then
                            .ope(k) = GetCsvParamInt(n + 3, CSVPRM_TYPE.TYPE_NUM, "CH", CH_INP_MAX + 1 + i, "FRML", f + 1)
                        End If
                        n += 4
                    Next
                End With
            Next
        Next
        For i = 0 To gFormulaTbl.K.Length - 1
            ' CShort narrows sp to Short, so a value outside that range raises an overflow
            ' exception.
            gFormulaTbl.K(i).sp = CShort(GetCsvParamInt(0, CSVPRM_TYPE.TYPE_NUM, "CNSTDAT", i + 1))
            gFormulaTbl.K(i).dp = GetCsvParamInt(1, CSVPRM_TYPE.TYPE_NUM, "CNSTDAT", i + 1)
        Next
        For i = 0 To gFormulaTbl.Q.Length - 1
            With gFormulaTbl.Q(i)
                .ope = GetCsvParamInt(0, CSVPRM_TYPE.TYPE_NUM, "LOGCDAT", i + 1)
                .exp1 = GetCsvParamInt(1, CSVPRM_TYPE.TYPE_NUM, "LOGCDAT", i + 1)
                .exp2 = GetCsvParamInt(2, CSVPRM_TYPE.TYPE_NUM, "LOGCDAT", i + 1)
            End With
        Next
    End Sub
#End Region

End Class
