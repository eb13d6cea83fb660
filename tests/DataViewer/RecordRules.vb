' Tests of record conversion, time-axis steps and record-file reading, run against the shared
' FormMain. Each test gets a fresh copy of the sample files from Samples(), and Dispose closes the
' record windows, forgets queued answers and deletes that copy. CutRecord truncates REC0001.dmt to
' a chosen length to exercise the reading branches. Message boxes are expected through Answer,
' queued before the Open that shows them.
Imports System.IO
Imports DataViewer

''' <summary>
''' The rules the record-file jobs rest on: value conversion, the time axis steps and the
''' branches of reading a record file.
''' </summary>
Public Class RecordRules
    Implements IDisposable, IClassFixture(Of MainWindow)

    Private ReadOnly dir As String = Samples()
    Private ReadOnly fm As FormMain = Main()

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Directory.Delete(dir, True)
    End Sub

    ' A copy of REC0001.dmt cut to len bytes, with the events beside it.
    Private Function CutRecord(ByVal len As Integer) As String
        ' CUT.dmt gets the .dme of the same base name, so the events travel with the truncated
        ' file.
        Dim fpath As String = Path.Combine(dir, "CUT.dmt")
        File.WriteAllBytes(fpath, File.ReadAllBytes(Path.Combine(dir, "REC0001.dmt")).Take(len).ToArray())
        File.Copy(Path.Combine(dir, "REC0001.dme"), Path.ChangeExtension(fpath, ".dme"))
        Return fpath
    End Function

    <Fact>
    Public Sub ValuesConvertByBurnoutCode()
        Dim ch As New DispFmtDef.stDispCh With {.recrngL = 0, .recrngH = 2000}
        Assert.Equal("   12.34", ChDatCnvDigi(1234, 2, ch))
        ' The five codes 32767, -32768, 32766, 32765 and -32767 map in order to ChErrTable entries
        ' 0 to 4, before any scaling.
        Assert.Equal({ChErrTable(0), ChErrTable(1), ChErrTable(2), ChErrTable(3), ChErrTable(4)},
                     {32767S, Short.MinValue, 32766S, 32765S, -32767S}.Select(Function(v) ChDatCnvDigi(v, 1, ch)))
        ch.burnout = PH_EXT_OFF
        ' With this burnout, -30000..30000 maps linearly onto 0..2000 at one decimal, so the
        ' midpoint 0 shows as 100.0.
        Assert.Equal({"     0.0", "   100.0", "   200.0"}, {-30000S, 0S, 30000S}.Select(Function(v) ChDatCnvDigi(v, 1, ch)))
        Assert.Equal(0, GetScaleVal(1000, ch))
        ch.burnout = 130
        ' With burnout 130, -5536 taken as unsigned is 60000; 0..60000 maps onto the range, so
        ' 30000 shows as 100.0 and 60000 as 200.0.
        Assert.Equal({"   100.0", "   200.0"}, {30000S, -5536S}.Select(Function(v) ChDatCnvDigi(v, 1, ch)))
        ch.burnout = 131
        Assert.Equal("", ChDatCnvDigi(0, 1, ch))
    End Sub

    <Fact>
    Public Sub TimeAxisStepsAndRecordTimes()
        ' Each span rounds up to the next step in 1, 2, 5, 10, 15, 30, 60; for example, 7 becomes
        ' 10.
        Assert.Equal({1L, 2L, 5L, 10L, 15L, 30L, 60L}, {1L, 2L, 3L, 7L, 12L, 20L, 45L}.Select(Function(s) TimeSpanChange(s)))
        Assert.Equal(New DateTime(2024, 5, 1, 10, 0, 0), ConvToDate(New Byte() {24, 5, 1, 10, 0, 0}))
        Assert.Equal(New DateTime(0), ConvToDate(New Byte() {24, 13, 1, 10, 0, 0}))
        Assert.Equal("10:00:00.500", DateFmtAddMsec("10:00:00", 5))
    End Sub

    <Fact>
    Public Sub RecordCountIsCutToTheFile()
        ' 4348 bytes come before the records, then 100 records of 18 bytes, then 10 bytes of a
        ' partial record, which must not be counted.
        Dim frm As FormRecord = Open(CutRecord(4348 + 100 * 18 + 10))
        Assert.Equal(100, frm.RecCnt)
        Assert.Equal(At(99), frm.DgvInst(0, 99).Value)
    End Sub

    <Fact>
    Public Sub RecordFileWithoutRecordsSaysSoAndCloses()
        ' Queued before Open, because the message box is modal and appears while the file is
        ' opened.
        Answer(Of DlgMsgBox)()
        Open(CutRecord(4348))
        AllAnswered()
        Assert.Equal(GetXmlMsg(gCulture, "msg", 20), Said.Single())
        Assert.Empty(fm.MdiChildren)
    End Sub

    <Fact>
    Public Sub EventsTakeTheirTexts()
        Dim frm As FormRecord = Open(Path.Combine(dir, "REC0001.dmt"))
        ' a message (number 1..20) takes its text from the .dme, a type-1 event above 20 is an
        ' operation with the evtmsg text, an alarm shows its channel and kind
        Assert.Equal({EvtTable(1), "Batch start"}, {frm.DgvAll(1, 2).Value, frm.DgvAll(2, 2).Value})
        Assert.Equal({EvtTable(2), GetXmlMsg(gCulture, "evtmsg", 21)}, {frm.DgvAll(1, 3).Value, frm.DgvAll(2, 3).Value})
        Assert.Equal({"1", "1", AlmTable(6)}, {CStr(frm.DgvAlm(1, 1).Value), CStr(frm.DgvAlm(2, 1).Value), frm.DgvAlm(3, 1).Value})
    End Sub

    <Fact>
    Public Sub CsvFollowsTheUsersNumberFormat()
        Dim keep As String = Environment.GetEnvironmentVariable("LC_ALL")
        Try
            ' The German locale makes the measured values use a decimal comma; the original LC_ALL
            ' is restored even if an assertion fails.
            Environment.SetEnvironmentVariable("LC_ALL", "de_DE.UTF-8")
            Dim frm As FormRecord = Open(Path.Combine(dir, "REC0001.dmt"))
            Dim csv As String = Path.Combine(dir, "de.csv")
            frm.ConvDataToCSV(csv, 0, 0, frm.GetStEdTime(0), frm.GetStEdTime(1))
            Assert.Equal(At(0).Replace(" ", ";") & ";000;    48,0;    52,0;     350;    0,00;     0.0",
                         File.ReadAllLines(csv.Replace(".csv", "_dmt.csv"))(3))
        Finally
            Environment.SetEnvironmentVariable("LC_ALL", keep)
        End Try
    End Sub

End Class
