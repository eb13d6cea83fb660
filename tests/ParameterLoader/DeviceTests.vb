Imports System.IO
Imports System.Net.Sockets
Imports ParameterLoader

''' <summary>
''' Read from and write to the device, from FormMain's File menu, against the recorder stand-ins
''' (stubs/start.sh: Modbus TCP on 127.0.0.1:502, FTP on 127.0.0.1:21; slot 1 of XmlSetting.xml).
''' </summary>
Public Class DeviceTests

    Private Shared ReadOnly RunDir As String = If(Environment.GetEnvironmentVariable("STUBS_RUN"), "/tmp/recorder-stubs")
    ' The recorder's current parameter file, and the file in its FTP folder.
    Private Shared ReadOnly Current As String = Path.Combine(RunDir, "current.dps")
    Private Shared ReadOnly Served As String = Path.Combine(RunDir, "ftp", "Recorder", "Prm", "modprm.dps")

    ' Picks slot 1 in DlgModbus and runs the job.
    Private Shared Sub RunJob(ByVal item As ToolStripMenuItem)
        AnswerDialog(Of DlgModbus)(Sub(d) d.OK_Button.PerformClick())
        Msgs.Texts.Clear()
        item.PerformClick()
    End Sub

    ' The program's working file for the device (under the per-user folder).
    Private Shared Function WorkFile() As String
        Return Path.Combine(GetAppDataPath("Recorder", "ParameterLoader"), "modprm.dps")
    End Function

    Private Shared Sub Sh(ByVal cmd As String)
        Using p As Process = Process.Start(New ProcessStartInfo("bash", "-c """ & cmd & """") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    ' Write: the pages are saved, uploaded, and request 112 makes the recorder keep the file: its
    ' current file is the one written, byte for byte.
    <Fact>
    Public Sub WriteToDeviceKeepsTheWrittenFile()
        Dim frm As FormMain = StartMain()
        Try
            frmChild.dgvExCh(11, 0).Value = "WRITTEN"
            RunJob(frm.MenuFileWrite)
            Assert.Equal({GetXmlMsg(gCulture, "msg", 17)}, Msgs.Texts)
            Assert.Equal(File.ReadAllBytes(WorkFile()), File.ReadAllBytes(Current))
            Assert.Equal("WRITTEN", ReadDps(Current)("CH01TAGN00"))
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' Read: request 111 puts the recorder's current file on its FTP side; it is downloaded and
    ' opened, and the pages show the recorder's parameters.
    <Fact>
    Public Sub ReadFromDeviceShowsItsParameters()
        Dim frm As FormMain = StartMain()
        Try
            Dim dev As Dictionary(Of String, String) = ReadDps(Current)
            Assert.NotEqual("TAG01", dev("CH01TAGN00"))
            RunJob(frm.MenuFileRead)
            Assert.Equal({GetXmlMsg(gCulture, "msg", 17)}, Msgs.Texts)
            Assert.Equal(File.ReadAllBytes(Current), File.ReadAllBytes(WorkFile()))
            Assert.Equal(dev("CH01TAGN00"), frmChild.dgvExCh(11, 0).Value)
            Assert.Equal(dev("CH02TAGN00"), gParamTbl.chinf(1).dsp.tagname)
            Assert.Equal(dev("SYSTIPAD00"), gSystemTbl.ethernet1.ip)
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' A device that does not answer (the recorder stopped, its FTP side up): the write stops with
    ' the connection's error, the uploaded file is taken off the device and nothing is applied.
    <Fact>
    Public Sub DeviceNotAnsweringStopsTheWrite()
        Dim before As Byte() = File.ReadAllBytes(Current)
        Sh("kill $(cat " & RunDir & "/recorder.pid); while (exec 3<>/dev/tcp/127.0.0.1/502) 2>/dev/null; do sleep 0.1; done")
        Dim frm As FormMain = StartMain()
        Try
            Dim err As String = ""
            Try
                Dim c As New TcpClient("127.0.0.1", PORT_MODBUS)
            Catch ex As SocketException
                err = ex.Message
            End Try
            RunJob(frm.MenuFileWrite)
            Assert.Equal({err}, Msgs.Texts)
            Assert.False(File.Exists(Served))
            Assert.Equal(before, File.ReadAllBytes(Current))
        Finally
            CloseMain(frm)
            Sh("bash " & Path.Combine(SrcDir, "..", "..", "stubs", "start.sh"))
        End Try
    End Sub

    ' A wrong FTP password: the login's message, and nothing is uploaded or applied.
    <Fact>
    Public Sub WrongFtpPasswordWritesNothing()
        Dim before As Byte() = File.ReadAllBytes(Current)
        File.Delete(Served)
        Dim frm As FormMain = StartMain()
        Try
            gSetup(0).pass = "wrong"
            RunJob(frm.MenuFileWrite)
            Assert.Equal(1, Msgs.Texts.Count)
            Assert.Contains("530", Msgs.Texts(0))
            Assert.False(File.Exists(Served))
            Assert.Equal(before, File.ReadAllBytes(Current))
        Finally
            CloseMain(frm)
        End Try
    End Sub

    ' The device's error status: a recorder that holds no parameter file answers request 111 with
    ' 0x5510, and the read stops with its message (modbus 3); nothing is downloaded or opened.
    <Fact>
    Public Sub DeviceErrorStatusStopsTheRead()
        File.Move(Current, Current & ".keep")
        Dim frm As FormMain = StartMain()
        Try
            RunJob(frm.MenuFileRead)
            Assert.Equal({GetXmlMsg(gCulture, "modbus", 3)}, Msgs.Texts)
            Assert.False(File.Exists(Served))
            Assert.False(File.Exists(WorkFile()))
            Assert.Equal("TAG01", frmChild.dgvExCh(11, 0).Value)
        Finally
            CloseMain(frm)
            File.Move(Current & ".keep", Current)
        End Try
    End Sub

End Class
