' Builds Modbus TCP request frames from packed structures, sends them over a NetworkStream and
' turns the replies back into structures. Each request is marshalled to bytes, and each 16-bit
' field is then byte-swapped with SwapInt16, so the little-endian host layout becomes big-endian
' wire order. Replies get the same swaps before being marshalled back. ModbusGetWordData and
' ModbusSendWordData use a stream the caller has already opened, while ModbusSndRcv opens and
' closes its own connection on each call. All three read replies through RcvModbusAns.
Option Explicit On
Imports System.Net.Sockets
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices

Module ModbusTcp
    ''' <summary>
    ''' Milliseconds. ModbusSndRcv applies it to both the client and the stream, so a silent device
    ''' makes a read or write throw after 5 s.
    ''' </summary>
    Public Const TCP_TIMEOUT = 5000
    ''' <summary>
    ''' Milliseconds slept before each word request and after each received chunk. This gives the
    ''' device time to deliver the rest of a reply before DataAvailable is checked.
    ''' </summary>
    Public Const COMM_WAIT_TIME = 5
    ''' <summary>
    ''' Byte offset of the first data word in a read reply: 6 header bytes plus station, function
    ''' code and byte count.
    ''' </summary>
    Public Const OFF_MODBUS_HEAD = 9
    ''' <summary>
    ''' Sizes the word array of stModbusDataAns, and through it the receive buffer in RcvModbusAns:
    ''' 6 + 3 + 123 × 2 = 255 bytes.
    ''' </summary>
    Public Const READ_BYTE_MAX = 123               'ＳＨレコーダでの読込みデータ数
    ''' <summary>
    ''' Standard Modbus TCP port; ModbusSndRcv connects to no other.
    ''' </summary>
    Public Const PORT_MODBUS = 502

    Public Const VAL_ON As UShort = &HAA01
    Public Const VAL_CLR As UShort = &H0

    '--- ＳＨレコーダのＦＣＯＤＥ ----
    Public Const MODBUS_FCODE_RW_R As Byte = &H3
    Public Const MODBUS_FCODE_RONL As Byte = &H4
    Public Const MODBUS_FCODE_RW_WS As Byte = &H6
    ''' <summary>
    ''' Register addresses go in the adrs field and are byte-swapped like any Short, so 111
    ''' (&amp;H006F) goes out as 00 6F.
    ''' </summary>
    Public Const ADRS_MODBUS_MAPVER As Short = 24
    Public Const ADRS_REQ_DOWNLOAD As Short = 111
    Public Const ADRS_REQ_UPLOAD As Short = 112
    '*****************************

    '--- Modbus tcpヘッダ ----
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusHead
        ''' <summary>
        ''' Pack:=1 leaves no padding, so these three Shorts occupy bytes 0–5 of every frame and can
        ''' be swapped at fixed offsets.
        ''' </summary>
        Dim tid As Short           '要求に対する応答がどの要求に対するものかを表すID
        Dim pid As Short          '常に0（Modbusサーバへの要求）
        Dim bcnt As Short		    '残りのバイト数
    End Structure
    '----------------------------

    '--- 要求データフォーマット ----
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusDataReq	'(6Byte)
        ''' <summary>
        ''' Six bytes at frame offsets 6–11. Only adrs (8–9) and dcnt (10–11) need swapping, because
        ''' stno and fcode are single bytes.
        ''' </summary>
        Dim stno As Byte   	    'slave node number
        Dim fcode As Byte		    'function code
        Dim adrs As Short	        'start address
        Dim dcnt As Short            'read count
    End Structure

    '--- 要求データフォーマット single ----
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusDataReqSingle
        ''' <summary>
        ''' Nine bytes at frame offsets 6–14, giving a 15-byte request whose header bcnt is 9. The
        ''' multi-byte fields start at 8, 10 and 13.
        ''' </summary>
        Dim stno As Byte   	    'slave node number
        Dim fcode As Byte		    'function code
        Dim adrs As Short	        'start address
        Dim wcnt As Short           'write count
        Dim bcnt As Byte  	        'write byte
        Dim word As UShort	    'writing data
    End Structure


    '--- 応答データフォーマット ----
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusDataAns
        ''' <summary>
        ''' The 123 Shorts marshal inline as 246 bytes after these three bytes, so the structure is
        ''' 249 bytes long.
        ''' </summary>
        Dim stno As Byte     	                'slave node number
        Dim fcode As Byte		                'function code
        Dim dcnt As Byte                 		'count (read byte count)
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=READ_BYTE_MAX), VBFixedArray(READ_BYTE_MAX - 1)>
        Public word() As Short	                'reading data
        ''' <summary>
        ''' The argument is ignored; the constructor only allocates word with indexes 0 to 122,
        ''' matching SizeConst.
        ''' </summary>
        Public Sub New(n As Integer)
            ReDim word(READ_BYTE_MAX - 1)
        End Sub
    End Structure

    '--- 応答データフォーマット ----
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusDataWriteAns	'(3Byte)
        ''' <summary>
        ''' ecode lands at frame offset 8, the byte ModbusSendWordData returns when the reply's
        ''' function code does not match.
        ''' </summary>
        Dim stno As Byte     	    'slave node number
        Dim fcode As Byte 		    'function code
        Dim ecode As Byte 		    'error code
    End Structure

    '--- 1word受信 フォーマット ----
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusDataAnsWord	 '(5Byte)
        ''' <summary>
        ''' word sits at frame offsets 9–10, the only non-header bytes that ModbusGetWordData swaps.
        ''' </summary>
        Dim stno As Byte     	    'slave node number
        Dim fcode As Byte 		    'function code
        Dim bcnt As Byte 		        'count (read byte count)
        Dim word As UShort   	    '(2byte)
    End Structure

    '----------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusReq
        Dim hed As stModbusHead		'要求header
        Dim dat As stModbusDataReq	'要求data
    End Structure

    '----------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusReqSingle
        Dim hed As stModbusHead				'要求header
        Dim dat As stModbusDataReqSingle		'要求data
    End Structure

    '----------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusAns
        Dim hed As stModbusHead		'応答header
        Dim dat As stModbusDataAns	'応答data
        ''' <summary>
        ''' Parameter unused; it calls the stModbusDataAns constructor so that dat.word is
        ''' allocated.
        ''' </summary>
        Public Sub New(n As Integer)
            dat = New stModbusDataAns(0)
        End Sub
    End Structure
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusWriteAns
        Dim hed As stModbusHead		'応答header
        Dim dat As stModbusDataWriteAns	'応答data
    End Structure
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure stModbusAnsWord
        Dim hed As stModbusHead		'応答header
        Dim dat As stModbusDataAnsWord	'応答data
    End Structure

    '----------------------------
    '--------------------------------------------------
    ' Modbus Read 1word
    '--------------------------------------------------
    Public Function ModbusGetWordData(frm As Form, ns As NetworkStream, stno As Integer, fcode As Byte, adrs As Short, ByRef wd As UShort) As Integer
        ' Reads one register by sending a 12-byte request with count 1 on the caller's stream. wd
        ' is set only when the reply's function code equals fcode; otherwise it keeps the caller's
        ' value and RET_NG is returned.
        Dim ret As Integer = RET_OK

        Dim req As New stModbusReq
        Dim ans As New stModbusAnsWord

        Thread.Sleep(COMM_WAIT_TIME)
        Try

            ' bcnt 6 counts stno, fcode, adrs and dcnt. tid is always 1 and is not checked in the
            ' reply.
            req.hed.tid = 1
            req.hed.pid = 0
            req.hed.bcnt = 6

            ' CByte throws OverflowException for stno outside 0–255; the Catch shows the message
            ' and returns RET_NG.
            req.dat.stno = CByte(stno)     'stno
            req.dat.fcode = fcode   'fcode Read
            req.dat.adrs = adrs     'アドレス
            req.dat.dcnt = CShort(1)    'データ数=1word

            'reqを変換
            Dim txdata As Byte()
            txdata = ConvReqData(req)

            'TCP読込み
            ns.Write(txdata, 0, txdata.Length)

            Dim rxdata As Byte()
            rxdata = RcvModbusAns(ns, frm)

            If Not rxdata Is Nothing Then
                '--- バイトオーダー 変換処理 ---
                SwapInt16(rxdata(0), rxdata(1))
                SwapInt16(rxdata(2), rxdata(3))
                SwapInt16(rxdata(4), rxdata(5))
                SwapInt16(rxdata(9), rxdata(10))
                '------------------------------

                Dim aryPtr As IntPtr
                aryPtr = Marshal.AllocHGlobal(rxdata.Length)
                Marshal.Copy(rxdata, 0, aryPtr, rxdata.Length)
                ' PtrToStructure reads the first 11 bytes of the 255-byte buffer as
                ' stModbusAnsWord and ignores the rest.
                ans = DirectCast(Marshal.PtrToStructure(aryPtr, GetType(stModbusAnsWord)), stModbusAnsWord)
                Marshal.FreeHGlobal(aryPtr)

                ' A Modbus exception reply carries the function code with its high bit set (for
                ' example &H83 for &H03), so it fails this test.
                If ans.dat.fcode = fcode Then
                    wd = ans.dat.word
                Else
                    ret = RET_NG
                End If

            Else
                ret = RET_NG
            End If


        Catch e As Exception
            MsgBoxEx(frm, e.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "")		'Modbus通信 例外エラー
            ret = RET_NG
        End Try

        Return ret

    End Function

    '--------------------------------------------------
    ' Modbus Write 1word
    '--------------------------------------------------
    Public Function ModbusSendWordData(frm As Form, ns As NetworkStream, stno As Integer, dat As UShort, adrs As Short) As Integer

        ' Writes one register. It returns RET_OK, RET_NG when there is no reply or an exception
        ' occurs, or the device's error byte, which GetModbusErrStr can turn into text.
        Dim ret As Integer = RET_OK

        Dim req As New stModbusReqSingle
        Thread.Sleep(COMM_WAIT_TIME)
        Try

            With req.hed
                .tid = 1
                .pid = 0
                ' 9 is the byte count after the header: stno, fcode, adrs (2), wcnt (2), bcnt and
                ' word (2).
                .bcnt = 9
            End With

            With req.dat
                .stno = CByte(stno)
                .fcode = MODBUS_FCODE_RW_WS
                .adrs = adrs
                .wcnt = 1
                .bcnt = CType(.wcnt * 2, Byte)
                .word = dat
            End With

            '--- バイトオーダー 変換処理 ---
            Dim bufSize As UInteger = CUInt(Marshal.SizeOf(GetType(stModbusReqSingle)))     'send bytes
            Dim buf(bufSize - 1) As Byte
            Dim buffer As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(stModbusReqSingle)))

            ' The marshalled size is 15 bytes, because Pack:=1 adds no padding.
            Marshal.StructureToPtr(req, buffer, True)
            Marshal.Copy(buffer, buf, 0, CType(bufSize, Integer))
            Marshal.FreeHGlobal(buffer)

            '--- バイトオーダー 変換処理 ---
            SwapInt16(buf(0), buf(1))
            SwapInt16(buf(2), buf(3))
            SwapInt16(buf(4), buf(5))
            SwapInt16(buf(8), buf(9))
            SwapInt16(buf(10), buf(11))
            SwapInt16(buf(13), buf(14))
            '------------------------------

            'TCP書込み
            ns.Write(buf, 0, buf.Length)

            Dim rxdata As Byte()
            rxdata = RcvModbusAns(ns, frm)

            If Not rxdata Is Nothing Then

                '--- バイトオーダー 変換処理 ---
                SwapInt16(rxdata(0), rxdata(1))
                SwapInt16(rxdata(2), rxdata(3))
                SwapInt16(rxdata(4), rxdata(5))
                '------------------------------

                Dim aryPtr As IntPtr
                aryPtr = Marshal.AllocHGlobal(rxdata.Length)
                Marshal.Copy(rxdata, 0, aryPtr, rxdata.Length)
                Dim ans = DirectCast(Marshal.PtrToStructure(aryPtr, GetType(stModbusWriteAns)), stModbusWriteAns)
                Marshal.FreeHGlobal(aryPtr)

                If ans.dat.fcode = req.dat.fcode Then
                    ret = RET_OK
                Else
                    ' A non-matching reply returns offset 8 as a value from 0 to 255. For example,
                    ' exception code 2 gives 2, which is distinct from RET_NG = -1.
                    ret = rxdata(8)
                End If

            Else
                ret = RET_NG '通信結果NG
            End If

        Catch e As Exception
            MsgBoxEx(frm, e.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "")		'Modbus通信 例外エラー
            ret = RET_NG 'Modbus通信 例外エラー
        End Try

        Return ret

    End Function

    '---------------------------------------------------------------
    'ModbusTcp 送信関数
    '---------------------------------------------------------------
    Public Function ModbusSndRcv(cno As Integer, reqdata As Byte(), frm As Form) As Byte()
        ' Connects to the host stored in the setup XML entry for cno, sends reqdata unchanged and
        ' returns the raw reply. reqdata must already be in wire order, for example as produced by
        ' ConvReqData.
        Dim port As Integer = PORT_MODBUS
        Dim ipadrs = GetXmlMsg("host", "setup", cno)
        Dim ansdata As Byte()
        Dim tc As New TcpClient

        Try
            tc.Close()
            tc = New TcpClient(ipadrs, port)        'データを送信するサーバとポート
            tc.SendTimeout = TCP_TIMEOUT
            tc.ReceiveTimeout = TCP_TIMEOUT

            Dim ns As NetworkStream = tc.GetStream
            If Not ns Is Nothing Then
                ns.ReadTimeout = TCP_TIMEOUT
                ns.WriteTimeout = TCP_TIMEOUT

                '-- send data --
                ns.Write(reqdata, 0, reqdata.Length)

                '-- recieve data --
                ansdata = RcvModbusAns(ns, frm)
            Else
                ansdata = Nothing
            End If

        Catch ex As Exception
            ' Connection, send and receive errors all end here and return Nothing, with no message
            ' box.
            ansdata = Nothing
        Finally
            ' Runs on every path, so the connection is closed before the call returns.
            tc.Close()
        End Try

        Return ansdata

    End Function

    '--------------------------------------------------
    '応答データ受信関数
    '--------------------------------------------------
    Public Function RcvModbusAns(ns As NetworkStream, frm As Form) As Byte()
        Dim total As Integer = 0                        '受信済バイト数
        Dim readSize As Integer                         '受信バイト数
        Dim ms As New MemoryStream()                    '受信データ
        ' Its length is the marshalled size of stModbusAns, 255 bytes, which caps the reply
        ' length.
        Dim rxdata(Marshal.SizeOf(GetType(stModbusAns)) - 1) As Byte  '応答データbuffer


        ' Exceptions such as a read timeout end reception silently and return Nothing.
        Try
            Do
                ' Each read appends at offset total and asks only for the space left, so a reply
                ' split across packets is joined in order.
                readSize = ns.Read(rxdata, total, rxdata.Length - total)

                ' A read of 0 means the peer closed the connection. The message is shown, and if
                ' no bytes arrived earlier, Nothing is returned.
                If readSize = 0 Then
                    Dim msg As String = GetXmlMsg(gCulture, "msg", 11)
                    MsgBoxEx(frm, msg, MsgBoxStyle.Exclamation, "")		'Modbus通信 応答データなし
                    Exit Do
                End If

                ms.Write(rxdata, total, readSize)
                total += readSize
                Thread.Sleep(COMM_WAIT_TIME)

            Loop While (ns.DataAvailable)

        Catch ex As Exception
            total = 0

        Finally
            ms.Close()

        End Try

        '戻り値
        If total = 0 Then
            Return Nothing
        End If
        ' The whole buffer is returned rather than only total bytes, so callers read fixed offsets
        ' and unused bytes stay zero.
        Return rxdata

    End Function

    '-------------------------------------------
    ' Modbus要求データ 変換処理
    '-------------------------------------------
    Public Function ConvReqData(req As stModbusReq) As Byte()

        ' Marshals the 12-byte request and swaps the header, adrs and dcnt, leaving stno and fcode
        ' at bytes 6–7. For example, dcnt 1 is 01 00 in memory and 00 01 after the swap.
        Dim bufSize As UInteger = CUInt(Marshal.SizeOf(GetType(stModbusReq)))     'send bytes
        Dim buf(bufSize - 1) As Byte
        Dim buffer As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(stModbusReq)))

        Marshal.StructureToPtr(req, buffer, True)
        Marshal.Copy(buffer, buf, 0, CType(bufSize, Integer))
        Marshal.FreeHGlobal(buffer)

        '--- バイトオーダー 変換処理 ---
        SwapInt16(buf(0), buf(1))
        SwapInt16(buf(2), buf(3))
        SwapInt16(buf(4), buf(5))
        SwapInt16(buf(8), buf(9))
        SwapInt16(buf(10), buf(11))
        '------------------------------

        Return buf

    End Function

    '-------------------------------------------
    'エラーコードに対応するエラーメッセージ取得
    '-------------------------------------------
    Public Function GetModbusErrStr(code As Integer) As String
        ' Codes 1, 2, 3, 16 and 17 get localized text from the "moderr" section for gCulture. Any
        ' other code becomes hex text: 4 gives "Modbus Error:0x4" and 255 gives "Modbus
        ' Error:0xFF".
        Dim str As String

        Select Case code
            Case 1
                str = GetXmlMsg(gCulture, "moderr", 1)
            Case 2
                str = GetXmlMsg(gCulture, "moderr", 2)
            Case 3
                str = GetXmlMsg(gCulture, "moderr", 3)
            Case 16
                str = GetXmlMsg(gCulture, "moderr", 16)
            Case 17
                str = GetXmlMsg(gCulture, "moderr", 17)
            Case Else
                str = "Modbus Error:0x" & Hex(code)
        End Select

        Return str
    End Function

    '-------------------------------------------
    'バイトオーダー変換 
    '-------------------------------------------
    Public Sub SwapInt16(ByRef a1 As Byte, ByRef a2 As Byte)
        ' Exchanges two bytes in place through ByRef, which reverses one 16-bit field; applying it
        ' twice restores the original order.
        Dim b As Byte

        b = a1
        a1 = a2
        a2 = b

    End Sub

End Module
