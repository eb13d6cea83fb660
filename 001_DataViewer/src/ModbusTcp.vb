' Defines the Modbus TCP messages exchanged with the recorder and the helpers that send and
' receive them. Byte-packed structures mirror each frame exactly: a 6-byte head followed by a
' request or answer PDU for reading words, writing one word, write acknowledgements, channel
' settings and group settings. ConvReqData turns a read request into bytes, and RcvModbusAns
' collects one answer from a NetworkStream and returns at least as many bytes as stModbusAns
' needs. Structures with array fields must be built through New(n) so that their arrays have the
' marshalled sizes. gSocket keeps one TcpClient per socket slot.
Option Strict On

Imports System.Net.Sockets
Imports System.Runtime.InteropServices

Module ModbusTcp
    '
    Public Const TCP_TIMEOUT As Integer = 5000 'TCP 通信Time OUT

    '
    Public Const COMM_WAIT_TIME As Integer = 5
    ''' <summary>
    ''' 9 bytes are the 6-byte head plus the station, function-code and byte-count bytes, i.e. the
    ''' offset of the first data word in a read answer.
    ''' </summary>
    Public Const OFF_MODBUS_HEAD As Integer = 9 'modbus Headerに関わる文字数
    ''' <summary>
    ''' Sizes the word array of stModbusDataAns: 123 Shorts, which is 246 data bytes.
    ''' </summary>
    Public Const READ_BYTE_MAX As Integer = 123  '１回に取得できる最大データ数
    Public Const PORT_MODBUS As Integer = 502
    '
    Public Const MODBUS_FCODE_RO As Byte = &H4S
    Public Const MODBUS_FCODE_RW_R As Byte = &H3S
    Public Const MODBUS_FCODE_RW_WM As Byte = &H10S
    Public Const MODBUS_FCODE_RW_WS As Byte = &H6S

    ' 記録状態
    Public Const ADRS_RECSTS_MAIN As Short = 59S
    Public Const ADRS_RECSTS_SUB As Short = 60S

    ' 記録ファイル 
    Public Const ADRS_MAIN_REC As Short = 100S
    Public Const ADRS_SUB_REC As Short = 101S

    ' サブレコーダー タイミング選択
    Public Const ADRS_SUBREC_TMG As Short = 5215S

    Public Const ADRS_SYS_FNCKEY As Short = 6853S

    Public gSocket(MAX_SOCKET - 1) As TcpClient
    ''' <summary>
    ''' Pack 1 removes padding, so each structure's marshalled size equals its length on the wire.
    ''' This head is transaction id, protocol id and length, 6 bytes in all; stno takes the byte
    ''' where the standard header puts the unit identifier.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusHead
        Dim tid As Short
        Dim pid As Short
        Dim bcnt As Short
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusDataReq
        Dim stno As Byte
        Dim fcode As Byte
        Dim adrs As Short
        Dim dcnt As Short
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusDataAns
        Dim stno As Byte
        Dim fcode As Byte
        Dim dcnt As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=READ_BYTE_MAX), VBFixedArray(READ_BYTE_MAX - 1)> _
         Dim word() As Short
      ''' <summary>
      ''' n is ignored; the constructor only allocates word at its marshalled length. Without it the
      ''' array is Nothing.
      ''' </summary>
      Sub New(ByVal n As Integer)
         ReDim word(READ_BYTE_MAX - 1)
      End Sub
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusAns
        Dim hed As stModbusHead
        Dim dat As stModbusDataAns
      Sub New(ByVal n As Integer)
         dat = New stModbusDataAns(0)
      End Sub
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusReq
        Dim hed As stModbusHead
        Dim dat As stModbusDataReq
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusAnsWord
        Dim hed As stModbusHead
        Dim dat As stModbusDataAnsWord
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusDataAnsWord
        Dim stno As Byte
        Dim fcode As Byte
        Dim bcnt As Byte
        Dim word As UShort
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusDataReqSingle
        Dim stno As Byte
        Dim fcode As Byte
        Dim adrs As Short
        Dim wcnt As Short
        Dim bcnt As Byte
        Dim word As UShort
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusReqSingle
        Dim hed As stModbusHead
        Dim dat As stModbusDataReqSingle
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusDataWriteAns
        Dim stno As Byte
        Dim fcode As Byte
        Dim ecode As Byte
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusWriteAns
        Dim hed As stModbusHead
        Dim dat As stModbusDataWriteAns
    End Structure
    '
    Public Function RcvModbusAns(ByVal ns As NetworkStream, ByVal frm As Form) As Byte()
        Dim tot As Integer = 0                                              '受信データサイズ
        Dim len As Integer                                                  '受信データサイズ
        Dim ms As New IO.MemoryStream
        Dim rcv(CType(Marshal.SizeOf(GetType(stModbusAns)), Integer) - 1) As Byte
        Try
            Do
                len = ns.Read(rcv, 0, rcv.Length)
                If len = 0 Then
                    Dim msg As String = GetXmlMsg(gCulture, "msg", 11)
                    MsgBoxEx(frm, msg, MsgBoxStyle.Exclamation, "")
                    Exit Do
                End If
                ms.Write(rcv, 0, len)
                tot += len
                Threading.Thread.Sleep(COMM_WAIT_TIME)
            Loop While ns.DataAvailable
        Catch ex As Exception
        Finally
            ms.Close()
        End Try
        Dim dat() As Byte = ms.ToArray()
        If dat.Length <= rcv.Length Then
            Array.Copy(dat, rcv, dat.Length)
            Return rcv
        End If
        Return dat
    End Function

    ' データをモドバス フォーマットに変換する　Req
    Public Function ConvReqData(ByVal req As stModbusReq) As Byte()
        Dim Size As UInteger
        Dim cnt As Integer
        Dim rdat() As Byte
        Dim pData As IntPtr
        '変換オブジェクトを生成
        Size = CType(Marshal.SizeOf(GetType(stModbusReq)), UInteger)
        ReDim rdat(CType(Size, Integer) - 1)
        '構造体のサイズ分のポインタ領域をアンマネージ領域に確保
        pData = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(stModbusReq)))
        '確保した領域に構造体を格納
        Marshal.StructureToPtr(req, pData, True)
        '格納領域へコピー
        Marshal.Copy(pData, rdat, 0, CType(Size, Integer))
        '格納ポイントの解放
        Marshal.FreeHGlobal(pData)

        ' The pairs passed to SwapInt16 are the 16-bit fields tid, pid, bcnt, adrs and dcnt. Bytes
        ' 6 and 7 are the single-byte station and function code and are left out.
        SwapInt16(rdat(0), rdat(1))
        SwapInt16(rdat(2), rdat(3))
        SwapInt16(rdat(4), rdat(5))
        SwapInt16(rdat(8), rdat(9))
        SwapInt16(rdat(10), rdat(11))

        Return rdat
    End Function
    'modbus　Err String取得
    Function GetModbusErrStr(ByVal code As Integer) As String
        Select Case code
            Case 1 : GetModbusErrStr = GetXmlMsg(gCulture, "moderr", 1)
            Case 2 : GetModbusErrStr = GetXmlMsg(gCulture, "moderr", 2)
            Case 3 : GetModbusErrStr = GetXmlMsg(gCulture, "moderr", 3)
            Case 16 : GetModbusErrStr = GetXmlMsg(gCulture, "moderr", 16)
            Case 17 : GetModbusErrStr = GetXmlMsg(gCulture, "moderr", 17)
            Case Else
                GetModbusErrStr = "Modbus Error:0x" + Hex(code)
        End Select
    End Function
    ' 1チャンネル　／連続　受信
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
     Public Structure stModbusDataCh
        Dim rcode As Short              '0
        Dim bout As Short               '1
        Dim rjc As Short                '2
        Dim rjcch As Short              '3
        Dim rngL As Short               '4
        Dim rngH As Short               '5
        Dim scl As Short                '6
        Dim srngL As Short              '7
        Dim srngH As Short              '8
        Dim dpt As Short                '9
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8), VBFixedArray(7)> _
         Dim unit() As Byte             '10-13
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8), VBFixedArray(7)> _
         Dim tagname() As Byte          '14-17
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=52), VBFixedArray(51)> _
         Dim dtag() As Byte             '18-43
        Dim dcol As Short               '44
        Dim msr As Short                '45
        Dim mrngL As Short              '46
        Dim mrngH As Short              '47
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32), VBFixedArray(31)> _
        Dim fname() As Byte             '48-63
        Dim lcnt As Short               '64
        Dim almact1 As Short            '65
        Dim almdo1 As Short             '66
        Dim almpv1 As Short             '67
        Dim almact2 As Short            '68
        Dim almdo2 As Short             '69
        Dim almpv2 As Short             '70
        Dim almact3 As Short            '71
        Dim almdo3 As Short
        Dim almpv3 As Short
        Dim almact4 As Short
        Dim almdo4 As Short
        Dim almpv4 As Short
        Dim hys As Short
        Dim delay As Short
        Dim filter As Short
        Dim rectyp As Short
        Dim ofst As Short
        Dim gain As Short
        Dim scaleno As Short
        Dim extmode As Short
        Dim erngL As Short
        Dim erngH As Short
        ''' <summary>
        ''' n is ignored; the constructor only allocates the byte arrays at their marshalled sizes.
        ''' </summary>
        Sub New(ByVal n As Integer)
            ReDim unit(8 - 1)
            ReDim tagname(8 - 1)
            ReDim unit(8 - 1)
            ReDim dtag(52 - 1)
            ReDim fname(32 - 1)
        End Sub
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
     Public Structure stModbusDataAnsCh
        Dim stno As Byte
        Dim fcode As Byte
        Dim dcnt As Byte
        Dim ch As stModbusDataCh
      Sub New(ByVal n As Integer)
         ch = New stModbusDataCh(0)
      End Sub
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
   Public Structure stModbusAnsCh
        Dim hed As stModbusHead
        Dim dat As stModbusDataAnsCh
      Sub New(ByVal n As Integer)
         dat = New stModbusDataAnsCh(0)
      End Sub
    End Structure
    ' グループ設定
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
     Public Structure stModbusDataGrp
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=24), VBFixedArray(23)> _
         Dim gname() As Byte        ' Group 名称
        Dim tagset As Short
        Dim dflg As Short
        Dim hrz As Short            ' 水平軸
        Dim vtc As Short            '垂直軸
        Dim bar As Short            ' バー表示
        Dim digi As Short           ' デジタル表示
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12), VBFixedArray(11)> _
         Dim ch() As Short          ' 12チャンネル分
      Sub New(ByVal n As Integer)
         ReDim gname(24 - 1)
         ReDim ch(12 - 1)
      End Sub
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
    Public Structure stModbusDataAnsGrp
        Dim stno As Byte
        Dim fcode As Byte
        Dim dcnt As Byte
        Dim grp As stModbusDataGrp
      Sub New(ByVal n As Integer)
         grp = New stModbusDataGrp(0)
      End Sub
    End Structure
    '
    <StructLayout(LayoutKind.Sequential, Pack:=1, CharSet:=CharSet.Ansi)> _
      Public Structure stModbusAnsGrp
        Dim hed As stModbusHead
        Dim dat As stModbusDataAnsGrp
      Sub New(ByVal n As Integer)
         dat = New stModbusDataAnsGrp(0)
      End Sub
    End Structure
End Module
