' Defines the in-memory tables for formulas and constants, and the code offsets for each data
' kind. stFormulaTbl owns 36 channels of stCalFormulaCh, each holding FORMULA_CNT formulas of
' FPARA_CNT inputs joined by operators, plus K and Q tables. Its New allocates every nested array
' and then calls Initialize to zero them.
Option Explicit On
Module FormulaStructure

    Public Const FPARA_CNT As Integer = 3
    Public Const FORMULA_CNT As Integer = 4


    ''' <summary>
    ''' Ten operator tokens at indices 0 to 9; for example, index 6 is "AND".
    ''' </summary>
    Public STR_OPE2() As String = {"<", "<=", ">=", ">", "=", "<>", "AND", "OR", "NOT", "XOR"}

    '-------------------------------------------------------------------
    '   数式情報構造体
    '-------------------------------------------------------------------
    Public Structure stCalFormula
        Public inp() As stCalInput
        ''' <summary>
        ''' There is one operator fewer than inputs: with FPARA_CNT 3 there are 3 inputs and 2
        ''' operators between them.
        ''' </summary>
        Public ope() As Integer
        ''' <summary>
        ''' n is not used; a structure cannot declare a parameterless Sub New, so the argument only
        ''' lets callers run this allocation.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            ReDim inp(FPARA_CNT - 1)
            ReDim ope(FPARA_CNT - 2)
        End Sub
    End Structure

    Public Structure stCalFormulaCh
        Public fm() As stCalFormula
        Public Sub New(ByVal n As Integer)
            Dim i As Integer
            ReDim fm(FORMULA_CNT - 1)
            For i = 0 To fm.Length - 1
                fm(i) = New stCalFormula(0)
            Next
        End Sub
    End Structure

    Public Structure stFormulaTbl
        Public ch() As stCalFormulaCh
        Public K() As stNumericData
        Public Q() As stCalQ
        Public Sub New(ByVal n As Integer)
            Dim i As Integer
            ' Upper bound 35 gives 36 channels, indices 0 to 35.
            ReDim ch(35)
            For i = 0 To ch.Length - 1
                ch(i) = New stCalFormulaCh(0)
            Next
            ' K and Q take OFF_FNC_DI entries, indices 0 to 99.
            ReDim K(OFF_FNC_DI - 1)
            ReDim Q(OFF_FNC_DI - 1)
            Call Initialize()
        End Sub
        ''' <summary>
        ''' Zeroes every input, operator, K and Q entry in place. It needs the arrays allocated by
        ''' New; on a default stFormulaTbl, ch is Nothing and the first loop throws.
        ''' </summary>
        Public Sub Initialize()
            Dim i As Integer
            Dim j As Integer
            Dim m As Integer

            For i = 0 To ch.Length - 1
                For j = 0 To FORMULA_CNT - 1
                    For m = 0 To FPARA_CNT - 1
                        With ch(i).fm(j).inp(m)
                            .dt = 0
                            .arg1 = 0 : .arg2 = 0
                        End With
                    Next
                    For m = 0 To FPARA_CNT - 2
                        ch(i).fm(j).ope(m) = 0
                    Next
                Next
            Next
            For i = 0 To OFF_FNC_DI - 1
                K(i).sp = 0 : K(i).dp = 0
            Next
            For i = 0 To OFF_FNC_DI - 1
                With Q(i)
                    .ope = 0 : .exp1 = 0 : .exp2 = 0
                End With
            Next
        End Sub
    End Structure

    '-------------------------------------------------------------------
    '   数式情報構造体
    '-------------------------------------------------------------------
    Public Structure stCalInput
        Public dt As Integer
        Public arg1 As Integer
        Public arg2 As Integer
    End Structure

    Public Structure stCalQ
        Public ope As Integer
        Public exp1 As Integer
        Public exp2 As Integer
    End Structure

    ''' <summary>
    ''' Start offsets of each code kind in one numeric space; going by the field comments, CmK(5)
    ''' would sit at 600 + 5 = 605.
    ''' </summary>
    Public Const OFF_FNC_C As Integer = 0
    Public Const OFF_FNC_DI As Integer = 100       '設定値[CmD(n)]のオフセット
    Public Const OFF_FNC_A As Integer = 200       '運転用計器上限[CmA(n)]のオフセット
    Public Const OFF_FNC_K As Integer = 600      '定数[CmK(n)]のオフセット
    Public Const OFF_FNC_S As Integer = 700      '演算局所変数[CmS(n)]のオフセット
    Public Const OFF_FNC_F As Integer = 1000      'データDI(m)の第n状態[CmF(m,n)]のオフセット [index: 0 origin]
    Public Const OFF_FNC_T As Integer = 1100      '状態遷移[CmT(n)]のオフセット
    Public Const OFF_FNC_U As Integer = 1200      'ユニット[CmU(n)]のオフセット
    Public Const OFF_FNC_W As Integer = 1300 'データDOの第n状態[CmW(m,n)]のオフセット  [index: 0 origin]
    Public Const OFF_FNC_DO As Integer = 1500      'DO n ON/OFFデータ（青）[CmO(n)]のオフセット
    Public Const OFF_FNC_PL As Integer = 1600      '警報接点1-NO[p (DOn)]のオフセット
    Public Const OFF_FNC_Q As Integer = 1700      '制演算[CmQ(n)]のオフセット
    Public Const OFF_FNC_IF As Integer = 1800      'If文[CmIF(n)]のオフセット
    Public Const OFF_FNC_RAI As Integer = 48      'データAIの第n状態[CmI(w)]のオフセット
    Public Const OFF_FNC_MST As Integer = 2000    'マスタ出力[CmU(n)]のオフセット
End Module
