Imports ParameterLoader

''' <summary>
''' The setup file's rules (keys, fixed-point values, CRC, channel count), through FormMain's open
''' and save.
''' </summary>
Public Class SetupFileTest

    ' Fixed-point values are "sp,dp"; numbered keys carry 2 digits (alarm number last). Open puts
    ' them in the tables and Save writes the same lines back.
    <Fact>
    Public Sub FixedPointValuesAndKeysSurviveOpenAndSave()
        Dim lines As String() = {
            "SYSTRACN01,0", "CH02RANG00,5", "CH02INPL00,-1000,2", "CH02INPH00,1000,2", "CH02SCAL00,1",
            "CH02SCLL00,-500,1", "CH02SCLH00,1500,1", "CH02DECP00,1", "CH02OFST00,25,1", "CH02GAIN00,10250,2",
            "CH02ALMM03,2", "CH02ALMV03,-120,1", "CH02ALMH00,15,1", "FCALTEMP00,235,1", "SYSTFTPU02,ADMIN", "SYSTFTPP02,SECRET"}
        Dim frm As FormMain = StartMain()
        Try
            Dim p As String = WriteDps("fixed.dps", lines)
            frm.OpenFileCmdLine(p)
            With gParamTbl.chinf(1)
                Assert.Equal(-500S, .scl.sclL.sp)
                Assert.Equal(1, .scl.sclL.dp)
                Assert.Equal(10250S, .cal.gain.sp)
                Assert.Equal(2, .alm1(2).flg)
                Assert.Equal(-120S, .alm1(2).value.sp)
            End With
            Assert.Equal(235S, gParamTbl.calinf.fcal.stdtemp.sp)
            Assert.Equal("SECRET", gSystemTbl.ftp(1).pass)

            Msgs.Texts.Clear()
            frm.MenuFileSave.PerformClick()
            Assert.Empty(Msgs.Texts)
            Dim d As Dictionary(Of String, String) = ReadDps(p)
            For Each l As String In lines
                Assert.Equal(l.Substring(11), d(l.Substring(0, 10)))
            Next
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' Channels 49 to 84 (remote AI) are read only when SYSTRACN01 is in the file.
    <Fact>
    Public Sub RemoteChannelsNeedTheRaiKey()
        Dim frm As FormMain = StartMain()
        Try
            frm.OpenFileCmdLine(WriteDps("no-rai.dps", "CH01TAGN00,A", "CH49TAGN00,R49"))
            Assert.Equal("TAG49", gParamTbl.chinf(48).dsp.tagname)
            frm.OpenFileCmdLine(WriteDps("rai.dps", "SYSTRACN01,0", "CH01TAGN00,A", "CH49TAGN00,R49"))
            Assert.Equal("R49", gParamTbl.chinf(48).dsp.tagname)
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' A file without its ETCRCDAT line is refused like a wrong CRC.
    <Fact>
    Public Sub FileWithoutCrcLineIsRefused()
        Dim frm As FormMain = StartMain()
        Try
            Dim p As String = System.IO.Path.Combine(WorkDir, "nocrc.dps")
            System.IO.File.WriteAllText(p, "CH01TAGN00,NOCRC" & vbCrLf)
            Msgs.Texts.Clear()
            frm.OpenFileCmdLine(p)
            Assert.Equal({GetXmlMsg(gCulture, "msg", 10)}, Msgs.Texts)
            Assert.Equal("TAG01", gParamTbl.chinf(0).dsp.tagname)
        Finally
            CloseMain(frm)
        End Try
    End Sub

End Class
