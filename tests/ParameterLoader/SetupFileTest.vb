Imports ParameterLoader

''' <summary>
''' The setup file's rules that the channel and page tests leave out (channel count, CRC line),
''' through FormMain's open.
''' </summary>
Public Class SetupFileTest

    ' Channels 49 to 84 (remote AI) are read only when SYSTRACN01 is in the file.
    <Fact>
    Public Sub RemoteChannelsNeedTheRaiKey()
        Dim frm As FormMain = StartMain()
        Try
            Dim p As String = ProgramFile(frm, "rai.dps", "CH49TAGN00,R49")
            Dim d As Dictionary(Of String, String) = ReadDps(p)
            d.Remove("SYSTRACN01")
            Dim noRai As String = WriteDps("no-rai.dps", d.Select(Function(kv) kv.Key & "," & kv.Value).ToArray())
            frm.OpenFileCmdLine(noRai)
            Assert.Equal("TAG49", gParamTbl.chinf(48).dsp.tagname)
            frm.OpenFileCmdLine(p)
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
