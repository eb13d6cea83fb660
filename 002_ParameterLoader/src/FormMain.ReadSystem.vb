' Copies parameter values, looked up by key through GetCsvParam, into the sections of the global
' gSystemTbl, and checks a file's CRC against a hex value stored under a key. SetSystemFromCSV
' assigns one section at a time: single settings, then repeated entries whose key carries a
' 1-based index. Its sRAI argument decides whether the remote AI, the extra Modbus fields and the
' module master/slave blocks are read. CheckCRC compares GetCrcValue for a file with the ETCRCDAT
' value and reports whether they match.
Option Explicit On

Imports System
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any non-empty sRAI turns on the guarded sections; with an empty string those members are not
    ''' assigned here and keep whatever values they already held.
    ''' </summary>
    Private Sub SetSystemFromCSV(sRAI As String)
        Dim ist As Integer
        Dim ient As Integer


        '
        ' ETHERNET
        '
        With gSystemTbl.ethernet1
            ' Addresses are read as TYPE_CHAR, so they arrive as text; the keep-alive and most
            ' later settings are read as TYPE_NUM.
            .ip = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SYSTIPAD")
            .subnet = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SYSTSNMK")
            .gateway = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SYSTDFGY")
            .dns = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SYSTDNSS")
        End With

        '
        ' ETHERNET
        '
        With gSystemTbl.ethernet2
            .ka = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTKPEN")
            .kacyc = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTKPCY")
        End With

        '
        ' FTP
        '
        For ist = 1 To 20
            ' The loop is fixed at 1 to 20, so ftp needs at least 20 elements. The key index is
            ' ist, while the array slot is ist - 1, so entry 1 lands in ftp(0).
            With gSystemTbl.ftp(ist - 1)
                .user = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SYSTFTPU", ist)
                .pass = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SYSTFTPP", ist)
                .level = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTFTPL", ist)
            End With
        Next ist

        '
        ' NTP
        '
        gSystemTbl.sntp3.func = GetCsvParamInt(0, 0, "SYSTNTPD")

        '
        ' NTP
        '
        With gSystemTbl.sntp1
            .func = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTSNTP")
            .adrs = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SYSTSNPS")
            .cyc = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTSNPC")
        End With
        With gSystemTbl.sntp2
            .setboot = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTSNPB")
            .timezone = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTSNPT")
        End With

        '
        ' MODBUS
        '
        With gSystemTbl.modbus
            .mode = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMBMD")
            .sno = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMBST")
            .rcvtout = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTTCPT")
            ' The MODBUS mode, station and TCP timeout are always read, but these four fields are
            ' read only when sRAI is non-empty.
            If sRAI <> "" Then
                .ms = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMBMS")
                .sndtout = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMBSO")
                .recnct = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMBRC")
                .cycle = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMBCY")
            End If
        End With

        '
        ' RS485
        '
        With gSystemTbl.rs485
            .speed = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYST485S")
            .parity = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYST485P")
            .stopbit = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYST485B")
        End With

        '
        ' RS485 Remote AI
        '
        If sRAI <> "" Then
            ' Unlike the FTP loop, this loop is sized by the array itself and passes ist + 1 as
            ' the key index. Slot 0 therefore reads index 1 of each SYSTRA key.
            For ist = 0 To gSystemTbl.rai.Length - 1
                With gSystemTbl.rai(ist)
                    .cnct = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTRACN", ist + 1)
                    .sno = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTRAST", ist + 1)
                    .typ = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTRATP", ist + 1)
                    .ch = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTRACH", ist + 1)
                End With
            Next ist
        End If

        '
        ' LCD
        '
        With gSystemTbl.lcd
            .offtime = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTLCDT")
            .actbright = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTLCDA")
            .sleepbright = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTLCDS")
            ' Any exception from this single read is discarded, and almrecover keeps its previous
            ' value. Every other read in this method is unguarded, so its exceptions reach the
            ' caller.
            Try
                .almrecover = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTLCDR")
            Catch ex As Exception
            End Try
        End With

        '
        ' OTHER
        '
        With gSystemTbl.other
            .funckey = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTFUNC")
            .filefmt = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTTYPE")
            ' The number of SYSTJMNU entries read equals the length of jumpmenu, with 1-based key
            ' indexes.
            For ist = 1 To .jumpmenu.Length
                .jumpmenu(ist - 1) = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTJMNU", ist)
            Next ist
            .movemode = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMODE")
        End With

        '
        ' MODULE MASTER/SLAVE
        '
        If sRAI <> "" Then
            ' The module master/slave table is filled only when sRAI is non-empty; the module AI,
            ' counter, DI and Ethernet tables below are read regardless.
            For ist = 0 To gSystemTbl.modmst.Length - 1
                With gSystemTbl.modmst(ist)
                    .sno = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMMST", ist + 1)
                    .radr = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMMAD", ist + 1)
                    .rkind = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMMRK", ist + 1)
                    .rtyp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMMRT", ist + 1)
                    .dpt = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMMDP", ist + 1)
                    .rnum = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTMMRN", ist + 1)
                End With
            Next
        End If

        '
        ' MODULE AI
        '
        For ient = 0 To gSystemTbl.modmst1.Length - 1
            With gSystemTbl.modmst1(ient)
                .sno = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWIST", ient + 1)
                .adr = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWIAD", ient + 1)
                .styp = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWITY", ient + 1)
                ' sch and scon both come from the same SYSTWINO key plus 1, so they always end up
                ' equal. For example, a stored 0 gives 1 for both.
                .sch = (GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWINO", ient + 1) + 1)
                .scon = (GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWINO", ient + 1) + 1)
                .len = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWIRN", ient + 1)
            End With
        Next ient

        '
        ' MODULE COUNTER
        '
        For ient = 0 To gSystemTbl.modmst2.Length - 1
            With gSystemTbl.modmst2(ient)
                .wrt = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWCVL", ient + 1)
                .wid = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWCWI", ient + 1)
            End With
        Next ient

        '
        ' MODULE DI
        '
        For ient = 0 To gSystemTbl.modmst3.Length - 1
            With gSystemTbl.modmst3(ient)
                .wrt = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWDVL", ient + 1)
                ' bnam is the only text field in the module tables; the others are numeric.
                .bnam = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "SYSTWDNM", ient + 1)
                .wid = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWDWI", ient + 1)
            End With
        Next ient

        '
        ' MODULE ETHERNET
        '
        For ient = 0 To gSystemTbl.modmst4.Length - 1
            With gSystemTbl.modmst4(ient)
                .tmg = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWETM", ient + 1)
                ' Like sch above, dchno and ano add 1 to the stored value, so a stored 4 becomes
                ' 5.
                .dchno = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWENO", ient + 1) + 1
                .ano = (GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWEAL", ient + 1) + 1)
                .wid = GetCsvParam(0, CSVPRM_TYPE.TYPE_NUM, "SYSTWEWI", ient + 1)
            End With
        Next ient
    End Sub
    ''' <summary>
    ''' Returns True only when ETCRCDAT holds a non-empty value equal to the CRC computed for fname.
    ''' An empty value gives False even though the CRC was still computed.
    ''' </summary>
    Private Function CheckCRC(fname As String) As Boolean
        Dim bRet As Boolean = False

        Dim crc As UInt16
        Dim value As String

        crc = GetCrcValue(fname, 15)
        value = GetCsvParam(0, CSVPRM_TYPE.TYPE_CHAR, "ETCRCDAT")

        If value <> "" Then
            ' The "&h" prefix makes CType read the stored text as hexadecimal. For example, "1A2B"
            ' becomes 6699 for the comparison. Text that is not valid hex, or is larger than FFFF,
            ' throws here, and nothing in this function catches it.
            If crc = CType("&h" & value, UInt16) Then
                bRet = True
            End If
        End If

        Return bRet

    End Function


End Class
