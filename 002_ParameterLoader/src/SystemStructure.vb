' Defines stSystemTbl, the system-level settings record, along with its nested structures and a
' set of size constants. The record covers version text, two Ethernet groups, FTP users, three
' SNTP groups, Modbus, RS-485, the rai entries, five modmst tables, LCD settings and other
' options. stSystemTbl.New(n) allocates every array, builds other through stSysOther.New so that
' jumpmenu exists, and then calls Initialize to write defaults. Initialize only assigns values and
' never resizes, so it depends on New having run first. Fields it does not set keep the zero or
' Nothing defaults of their types.
Imports System.Runtime.InteropServices

Module SystemStructure
    Public Const SNAME_SIZE As Integer = 8
    Public Const SVER_SIZE As Integer = 8
    Public Const SW_VER_SIZE As Integer = 20
    Public Const ADR_SIZE As Integer = 32
    Public Const NAME_SIZE As Integer = 32
    Public Const PASS_SIZE As Integer = 32
    ''' <summary>
    ''' USER_NUM is 20, equal to the number of ftp entries allocated in stSystemTbl.New.
    ''' </summary>
    Public Const USER_NUM As Integer = 20

    <StructLayout(LayoutKind.Sequential)> _
    Structure stSystemTbl
        ''' <summary>
        ''' Initialize does not set ver, so its three strings stay Nothing after construction.
        ''' </summary>
        Dim ver As stVersion
        '------20110815
        Dim ethernet1 As stEthernet
        Dim ethernet2 As stEthernet2
        Dim ftp() As stFTPInf
        Dim sntp1 As stSNTP
        Dim sntp2 As stSNTP2
        Dim sntp3 As stSNTP3
        Dim modbus As stModbus
        Dim rs485 As stRS485
        Dim rai() As stAiSys
        Dim modmst() As stModMst
        Dim modmst1() As stModMst1
        Dim modmst2() As stModMst2
        Dim modmst3() As stModMst3
        Dim modmst4() As stModMst4
        Dim lcd As stLCD
        Dim other As stSysOther

        ''' <summary>
        ''' Takes a dummy Integer because a Structure cannot declare a parameterless Sub New. It
        ''' allocates ftp with 20 entries, rai with 6, modmst with 12, modmst1 with 24, modmst2 with
        ''' 12, modmst3 with 8 and modmst4 with 24.
        ''' </summary>
        Sub New(ByVal n As Integer)
            ReDim Me.ftp(19)
            ' other must be built before Initialize runs, because Initialize reads
            ' other.jumpmenu.Length, and a default stSysOther would leave jumpmenu Nothing.
            Me.other = New stSysOther(0)
            ReDim Me.rai(5)
            ReDim Me.modmst(11)
            ReDim Me.modmst1(23)
            ReDim Me.modmst2(11)
            ReDim Me.modmst3(7)
            ReDim Me.modmst4(23)
            ' Runs only after every array exists. On a default stSystemTbl, ftp is Nothing and
            ' Initialize fails at ftp(cnt).
            Call Initialize()
        End Sub

        Public Sub Initialize()
            With Me.ethernet1
                .ip = "192.168.1.1"
                .subnet = "255.255.255.0"
                .gateway = ""
                .dns = ""
            End With
            With Me.ethernet2
                .ka = 1
                .kacyc = 10
            End With
            ' This loop is the only one here with a hard-coded bound; 19 matches ReDim ftp(19).
            ' The later loops use Length and adapt to size changes.
            For cnt = 0 To 19
                With Me.ftp(cnt)
                    .user = ""
                    .pass = ""
                    .level = 0
                End With
            Next
            With Me.sntp1
                .func = 0
                .adrs = ""
                .cyc = 10
            End With
            With Me.sntp2
                .setboot = 0
                .timezone = 21
            End With
            Me.sntp3.func = 0
            ' cycle is not assigned here, so it stays 0.
            With Me.modbus
                .mode = 0
                .sno = 0
                .rcvtout = 10
                .ms = 1
                .sndtout = 0
                .recnct = 4
            End With
            ' stopbit is not assigned here, so it stays 0.
            With Me.rs485
                .speed = 0
                .parity = 0
            End With
            For cnt = 0 To Me.rai.Length - 1
                With Me.rai(cnt)
                    .sno = 1
                    .cnct = 0
                    .typ = 0
                    .ch = 0
                End With
            Next
            With Me.lcd
                .offtime = 5
                .actbright = 5
                .sleepbright = 0
                .almrecover = 0
            End With
            With Me.other
                .funckey = 0
                .filefmt = 0
                ' Clears all eight jumpmenu entries allocated by stSysOther.New.
                For cnt = 0 To Me.other.jumpmenu.Length - 1
                    Me.other.jumpmenu(cnt) = 0
                Next
                .movemode = 0
                .location = 1
                .timefmt = 1
            End With
            ' rkind is not assigned here, so it stays 0 for all 12 entries.
            For cnt = 0 To Me.modmst.Length - 1
                With Me.modmst(cnt)
                    .sno = 0
                    .radr = 0
                    .rtyp = 0
                    .dpt = 0
                    .rnum = 1
                End With
            Next
            For cnt = 0 To Me.modmst1.Length - 1
                With Me.modmst1(cnt)
                    .sno = 0
                    .adr = 0
                    .styp = 0
                    .sch = 1
                    .scon = 1
                    .len = 1
                End With
            Next
            For cnt = 0 To Me.modmst2.Length - 1
                With Me.modmst2(cnt)
                    .wrt = 0
                    .wid = 1
                End With
            Next
            For cnt = 0 To Me.modmst3.Length - 1
                With Me.modmst3(cnt)
                    .wrt = 0
                    .bnam = ""
                    .wid = 1
                End With
            Next
            For cnt = 0 To Me.modmst4.Length - 1
                With Me.modmst4(cnt)
                    .tmg = 0
                    ' dchno is declared String, so the assigned 1 is converted and stored as the
                    ' text "1".
                    .dchno = 1
                    .ano = 1
                    .wid = 1
                End With
            Next
        End Sub
    End Structure

    Structure stVersion
        Dim SysName As String
        Dim SysVer As String
        Dim SwVer As String
    End Structure

    '------20110815
    Structure stEthernet
        Dim ip As String
        Dim subnet As String
        Dim gateway As String
        Dim dns As String
    End Structure

    Structure stEthernet2
        Dim ka As Integer
        Dim kacyc As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Structure stFTPInf
        Dim user As String
        Dim pass As String
        Dim level As Integer
    End Structure

    Structure stSNTP
        Dim func As Integer
        Dim adrs As String
        Dim cyc As Integer
    End Structure

    Structure stSNTP2
        Dim setboot As Integer
        Dim timezone As Integer
    End Structure

    Structure stSNTP3
        Dim func As Integer
    End Structure

    Structure stModbus
        Dim mode As Integer
        Dim sno As Integer
        Dim rcvtout As Integer
        Dim ms As Integer
        Dim sndtout As Integer
        Dim recnct As Integer
        Dim cycle As Integer
    End Structure

    Structure stRS485
        Dim speed As Integer
        Dim parity As Integer
        Dim stopbit As Integer
    End Structure

    Structure stAiSys
        Dim sno As Integer
        Dim cnct As Integer
        Dim typ As Integer
        Dim ch As Integer
    End Structure

    Structure stModMst
        Dim sno As Integer
        Dim radr As Integer
        Dim rkind As Integer
        Dim rtyp As Integer
        Dim dpt As Integer
        Dim rnum As Integer
    End Structure

    Structure stModMst1
        Dim sno As Integer
        Dim adr As Integer
        Dim styp As Integer
        Dim sch As Integer
        Dim scon As Integer
        Dim len As Integer
    End Structure

    Structure stModMst2
        Dim wrt As Integer
        Dim wid As Integer
    End Structure

    Structure stModMst3
        Dim wrt As Integer
        Dim bnam As String
        Dim wid As Integer
    End Structure

    Structure stModMst4
        Dim tmg As Integer
        Dim dchno As String
        Dim ano As Integer
        Dim wid As Integer
    End Structure

    Structure stOpeInf
        Dim user As String
        Dim pass As String
        Dim level As Integer
        Dim term As Integer
    End Structure

    Structure stSysOther
        Dim funckey As Integer
        Dim filefmt As Integer
        Dim jumpmenu() As Integer
        Dim movemode As Integer
        Dim location As Integer
        Dim timefmt As Integer

        Sub New(ByVal n As Integer)
            ' Upper bound 7 gives eight entries, which stSystemTbl.Initialize clears by Length.
            ReDim jumpmenu(7)
        End Sub
    End Structure

    Structure stLCD
        Dim offtime As Integer
        Dim actbright As Integer
        Dim sleepbright As Integer
        Dim almrecover As Integer
    End Structure
End Module
