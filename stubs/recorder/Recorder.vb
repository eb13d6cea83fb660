' Stand-in for the recorder's Modbus TCP side: the device that 002_ParameterLoader reads its
' parameter file from and writes it to (FormMain.FileDevice.vb SendParameterCmd, ModbusTcp.vb).
' Its FTP side is Debian's python3-pyftpdlib serving the same folder (see stubs/start.sh).
'
'   mono Recorder.exe FTPFOLDER STARTFILE [PORT]      (PORT defaults to 502)
'
' Input register 24 holds the map version (100, in the recorder range 1-1000).
' Holding registers 111/112 take the requests; writing &HAA01 makes the device work:
'   111: puts its current parameter file at FTPFOLDER/Recorder/Prm/modprm.dps, then 111 = &H5501
'        (&H5510 when it holds none).
'   112: takes FTPFOLDER/Recorder/Prm/modprm.dps, checks its CRC and keeps it as the current file,
'        then 112 = &H5501 (&H5510 when there is no file, &H5511 when the CRC is wrong).
' The current file lives beside FTPFOLDER as current.dps; STARTFILE is copied there at start.
Module Recorder

    Private Const MAP_VERSION As UShort = 100
    Private Const VAL_ON As UShort = &HAA01

    Private ftpDir As String
    Private curFile As String
    Private ReadOnly inputReg(65535) As UShort
    Private ReadOnly holdReg(65535) As UShort
    Private ReadOnly regLock As New Object

    Function Main(ByVal args() As String) As Integer

        If args.Length < 2 Then
            Console.Error.WriteLine("usage: Recorder.exe FTPFOLDER STARTFILE [PORT]")
            Return 2
        End If
        ftpDir = Path.GetFullPath(args(0)).TrimEnd(Path.DirectorySeparatorChar)
        curFile = Path.Combine(Path.GetDirectoryName(ftpDir), "current.dps")
        File.Copy(args(1), curFile, True)
        Directory.CreateDirectory(Path.Combine(ftpDir, "Recorder", "Prm"))
        inputReg(24) = MAP_VERSION

        Dim port As Integer = If(args.Length > 2, CInt(args(2)), 502)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("recorder: listening on 127.0.0.1:{0}, ftp folder {1}, current file {2}", port, ftpDir, curFile)

        Do
            Dim cl As TcpClient = listener.AcceptTcpClient()
            Dim th As New Thread(AddressOf Serve)
            th.IsBackground = True
            th.Start(cl)
        Loop

    End Function

    ''' <summary>
    ''' One connection: answers frames until the client closes it.
    ''' </summary>
    Private Sub Serve(ByVal o As Object)
        Dim cl As TcpClient = CType(o, TcpClient)
        Try
            Using cl
                Dim ns As NetworkStream = cl.GetStream()
                Do
                    Dim hed() As Byte = ReadBytes(ns, 6)
                    If hed Is Nothing Then Exit Do
                    Dim body() As Byte = ReadBytes(ns, hed(4) * 256 + hed(5))
                    If body Is Nothing Then Exit Do
                    Dim ans() As Byte = Answer(body)
                    Dim rep(6 + ans.Length - 1) As Byte
                    rep(0) = hed(0) : rep(1) = hed(1)
                    rep(4) = CByte(ans.Length >> 8) : rep(5) = CByte(ans.Length And &HFF)
                    Array.Copy(ans, 0, rep, 6, ans.Length)
                    ns.Write(rep, 0, rep.Length)
                Loop
            End Using
        Catch ex As IOException
            ' the client went away
        End Try
    End Sub

    Private Function ReadBytes(ByVal ns As NetworkStream, ByVal n As Integer) As Byte()
        Dim buf(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim r As Integer = ns.Read(buf, got, n - got)
            If r = 0 Then Return Nothing
            got += r
        End While
        Return buf
    End Function

    ''' <summary>
    ''' body = unit id, function code, data. Returns the reply PDU with the unit id in front.
    ''' </summary>
    Private Function Answer(ByVal body() As Byte) As Byte()
        Dim uid As Byte = body(0)
        Dim fc As Byte = body(1)
        Dim adrs As Integer = body(2) * 256 + body(3)

        Select Case fc
            Case &H3, &H4
                ' read: uid fc aH aL nH nL -> uid fc 2n values
                Dim cnt As Integer = body(4) * 256 + body(5)
                If cnt < 1 Or cnt > 125 Or adrs + cnt > 65536 Then Return New Byte() {uid, CByte(fc Or &H80), 3}
                Dim ans(3 + cnt * 2 - 1) As Byte
                ans(0) = uid : ans(1) = fc : ans(2) = CByte(cnt * 2)
                SyncLock regLock
                    For i As Integer = 0 To cnt - 1
                        Dim v As UShort = If(fc = &H3, holdReg(adrs + i), inputReg(adrs + i))
                        ans(3 + i * 2) = CByte(v >> 8)
                        ans(4 + i * 2) = CByte(v And &HFF)
                    Next
                End SyncLock
                Return ans

            Case &H6
                ' 002 writes one register in a 15-byte frame: uid 06 aH aL 00 01 02 vH vL
                If body.Length < 9 Then Return New Byte() {uid, CByte(fc Or &H80), 3}
                Dim v As UShort = CUShort(body(7) * 256 + body(8))
                SyncLock regLock
                    holdReg(adrs) = v
                    If v = VAL_ON AndAlso adrs = 111 Then holdReg(111) = PutParameterFile()
                    If v = VAL_ON AndAlso adrs = 112 Then holdReg(112) = TakeParameterFile()
                End SyncLock
                Console.WriteLine("recorder: write {0} = {1:X4} -> {2:X4}", adrs, v, holdReg(adrs))
                ' the reply echoes function 06 with the address and value
                Return New Byte() {uid, fc, body(2), body(3), body(7), body(8)}

            Case Else
                Return New Byte() {uid, CByte(fc Or &H80), 1}
        End Select
    End Function

    Private Function PrmFile() As String
        Return Path.Combine(ftpDir, "Recorder", "Prm", "modprm.dps")
    End Function

    ''' <summary>
    ''' Request 111: the current parameter file goes to the FTP folder.
    ''' </summary>
    Private Function PutParameterFile() As UShort
        If Not File.Exists(curFile) Then Return &H5510US
        File.Copy(curFile, PrmFile(), True)
        Return &H5501US
    End Function

    ''' <summary>
    ''' Request 112: the uploaded file becomes the current one when its CRC line is right.
    ''' </summary>
    Private Function TakeParameterFile() As UShort
        If Not File.Exists(PrmFile()) Then Return &H5510US
        Dim bs() As Byte = File.ReadAllBytes(PrmFile())
        If Not CrcOk(bs) Then Return &H5511US
        File.WriteAllBytes(curFile, bs)
        Return &H5501US
    End Function

    ''' <summary>
    ''' The file ends with "ETCRCDAT00,XXXX" (15 bytes, no newline); XXXX is the CRC-16/MODBUS
    ''' (reflected &HA001, start &HFFFF) of every byte before it, in hex.
    ''' </summary>
    Private Function CrcOk(ByVal bs() As Byte) As Boolean
        If bs.Length < 15 Then Return False
        Dim tail As String = Text.Encoding.ASCII.GetString(bs, bs.Length - 15, 15)
        Dim stored As Integer
        If Not tail.StartsWith("ETCRCDAT00,") OrElse
           Not Integer.TryParse(tail.Substring(11), Globalization.NumberStyles.HexNumber, Nothing, stored) Then Return False
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To bs.Length - 16
            crc = crc Xor bs(i)
            For j As Integer = 0 To 7
                If (crc And 1) <> 0 Then crc = (crc >> 1) Xor &HA001 Else crc = crc >> 1
            Next
        Next
        Return crc = stored
    End Function

End Module
