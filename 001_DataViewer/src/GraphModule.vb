' Provides vertical grid steps for channel scales and period start times for time-axis grids.
' GetGridYSpan either picks a rounded step from the scale range or divides the range into a fixed
' count taken from the channel's scaling bits. GetBaseTime truncates a time according to a
' DateInterval, and dInterval lists the intervals it handles from coarsest to finest.
Option Strict On

Module GraphModule
    ''' <summary>
    ''' The step depends on the range w = hi - lo and on scaling &gt;&gt; 2. An automatic range is
    ''' divided by 10 until it is below 100, a step is picked from its band, and the result is
    ''' scaled back. For example, 0..250 becomes w = 25 with K = 10, which falls in band 20..39, so
    ''' KK = 4 and the step is 40. A range with hi below lo matches no band and returns 0.
    ''' </summary>
    Public Function GetGridYSpan(ByVal lo As Integer, ByVal hi As Integer, ByVal cinf As DispFmtDef.stDispCh) As Integer
        Dim K As Integer = 1
        Dim KK As Integer
        Dim w As Integer = hi - lo
        Dim dsp() As Integer = {0, 10, 20, 40, 60, 100}
        Dim sc As Integer

        ' The bits above the lowest two of scaling select the mode: zero or less means automatic,
        ' and a positive value is the number of inner gridlines.
        sc = CShort(cinf.scaling >> 2)
        If sc <= 0 Then
            '自動调整
            While w >= 100
                w \= 10
                K *= 10
            End While
            If dsp(0) <= w And w < dsp(1) Then
                KK = 1
            ElseIf dsp(1) <= w And w < dsp(2) Then
                KK = 2
            ElseIf dsp(2) <= w And w < dsp(3) Then
                KK = 4
            ElseIf dsp(3) <= w And w < dsp(4) Then
                KK = 5
            ElseIf dsp(4) <= w And w < dsp(5) Then
                KK = 10
            End If
            GetGridYSpan = KK * K
        Else
            'Grid数固定
            GetGridYSpan = CInt(Math.Round(w / (sc + 1), MidpointRounding.AwayFromZero))
        End If
    End Function

    '最初の時刻取得Interval別
    Public dInterval() As DateInterval = {DateInterval.Year, DateInterval.Month, DateInterval.Day, DateInterval.Hour, DateInterval.Minute, DateInterval.Second}
    '
    Public Function GetBaseTime(ByVal interval As DateInterval, ByVal tST As Date) As Date
        ' Year, Month, Day and Hour truncate to the start of their own period, Minute truncates to
        ' the start of the hour, and Second to the start of the minute. Any other interval matches
        ' no case and returns the default Date.
        Select Case interval
            Case DateInterval.Year
                GetBaseTime = New Date(Year(tST), 1, 1)
            Case DateInterval.Month
                GetBaseTime = New Date(Year(tST), Month(tST), 1)
            Case DateInterval.Day
                GetBaseTime = New Date(Year(tST), Month(tST), Microsoft.VisualBasic.Day(tST))
            Case DateInterval.Hour
                GetBaseTime = New Date(Year(tST), Month(tST), Microsoft.VisualBasic.Day(tST), Hour(tST), 0, 0)
            Case DateInterval.Minute
                GetBaseTime = New Date(Year(tST), Month(tST), Microsoft.VisualBasic.Day(tST), Hour(tST), 0, 0)
            Case DateInterval.Second
                GetBaseTime = New Date(Year(tST), Month(tST), Microsoft.VisualBasic.Day(tST), Hour(tST), Minute(tST), 0)
        End Select
    End Function
End Module
