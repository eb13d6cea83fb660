Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class FormRecord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a recording described by a .dlk link file. ReadLinkFile fills fLink first, then each
    ''' listed data file is opened in list order and its records are appended to fDispRec by
    ''' ReadTrendRecord. rectyp 1 selects main trend files, which also carry events; rectyp 2
    ''' selects sub trend files. Order matters because ReadTrendRecord starts writing at the current
    ''' length of fDispRec. The function returns 0 in every case.
    ''' </summary>
    Private Function FileReadDLK() As Integer

        Dim i As Integer
        Dim siz As UInt32
        Dim fpath As String
        ReadLinkFile(FilePath)
        ' UseCh is the active channel count stored in the link file; ReadTrendRecord uses it to
        ' size the dat array of every new display record.
        UseCh = fLink.cno
        If fLink.rectyp = 1 Then
            For i = 0 To fLink.fcnt - 1
                fpath = fDir & fLink.fname(i)
                ReadMainTrend(fpath)
                ' RecCnt is a running total over all files. ReadTrendRecord may lower it when a
                ' file holds fewer whole records than its header claims.
                RecCnt += fMainTrd.subhed.reccnt
                siz = fMainTrd.subhed.recsize
                ' Keeps the progress maximum from going negative. For example, a first file with
                ' reccnt 0 gives RecCnt - 1 = -1, so the maximum becomes 0.
                If RecCnt - 1 >= 0 Then
                    dlgRead.PBar.Maximum = RecCnt - 1
                Else
                    dlgRead.PBar.Maximum = 0
                End If
                ' siz is the record size from this file's own header and is used as the byte count
                ' for every record read from it.
                ReadTrendRecord(fpath, siz)
                ReadMainEvent(fpath)
            Next
            ' After the loop, fMainTrd holds the header of the last file read. Scaling and burnout
            ' of each active channel are copied from that header into fLink by the same index,
            ' replacing the values read from the link file.
            For i = 0 To fMainTrd.ch.Length - 1
                With fMainTrd.ch(i)
                    If fLink.ch(i).typ <> 0 Then
                        fLink.ch(i).scaling = .scaling
                        fLink.ch(i).burnout = .burnout
                    End If
                End With
            Next

        ElseIf fLink.rectyp = 2 Then
            For i = 0 To fLink.fcnt - 1
                fpath = fDir & fLink.fname(i)
                ReadSubTrend(fpath)
                RecCnt += fSubTrd.subhed.reccnt
                siz = fSubTrd.subhed.recsize
                If RecCnt - 1 >= 0 Then
                    dlgRead.PBar.Maximum = RecCnt - 1
                Else
                    dlgRead.PBar.Maximum = 0
                End If
                ReadTrendRecord(fpath, siz)
            Next
            ' Sub trend channels are listed by 1-based number in grp.chno, and entry i of
            ' fSubTrd.ch belongs to chno(i). For example, chno 5 updates fLink.ch(4). Numbers
            ' outside 1..48, or entries with rectyp 0, are skipped.
            For i = 0 To fSubTrd.grp.chno.Length - 1
                Dim chno As Integer = fSubTrd.grp.chno(i)
                With fSubTrd.ch(i)
                    If (1 <= chno) And (chno <= 48) And (.rectyp <> 0) Then
                        fLink.ch(chno - 1).scaling = .scaling
                        fLink.ch(chno - 1).burnout = .burnout
                    End If
                End With
            Next
        End If

        ' grpflg is False when the link file ended before a group section, so default groups are
        ' built from the last header read.
        If fLink.grpflg = False Then
            'Create default group
            If fLink.rectyp = 1 Then
                TrdGrpConv()
            ElseIf fLink.rectyp = 2 Then
                SubGrpConv()
            End If
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Loads a main trend recording from a .dm management file in two passes. The first pass walks
    ''' the chain of trend files: it starts at the management header's top name and follows each
    ''' trend header's next name, collecting the names in fLink.fname. The first file in the chain
    ''' also sets up channel and group info. The second pass reopens each file in chain order and
    ''' reads its records, events and comments.
    ''' </summary>
    Private Function FileReadDM() As Integer

        Dim i As Integer
        Dim siz As UInt32
        Dim fpath As String

        Dim flg As Integer = 0
        Dim totalcnt As UInt32 = 0

        ReadMainManage(FilePath)

        With fLink
            .serialno = SetByteToStr(fMainMng.hed.serialno)
            .softversion = SetByteToStr(fMainMng.hed.softver)
            .rectyp = 1
            ' A chain started from a management file has no previous file.
            .prevfname = ""
            .nextfname = SetByteToStr(fMainMng.subhed.topfname)
            .mngfname = System.IO.Path.GetFileNameWithoutExtension(FilePath)
        End With

        Do
            fpath = fDir & fLink.nextfname
            ReadMainTrend(fpath)

            ' flg makes channel and group conversion run only for the first trend file. Afterwards
            ' UseCh holds the number of active channels, which is saved as fLink.cno.
            If flg = 0 Then
                'Set Channel Info.
                TrdChConv()
                TrdGrpConv()
                fLink.cno = UseCh
                flg = 1
            End If
            totalcnt = totalcnt + fMainTrd.subhed.reccnt
            With fLink
                .fcnt += 1
                ' ReDim Preserve grows the name list by one while keeping the names already
                ' collected.
                ReDim Preserve .fname(.fcnt - 1)
                .fname(.fcnt - 1) = .nextfname
                ' The chain ends when the current name equals the management header's last file
                ' name. It also ends if a trend header gives an empty next name. For example, with
                ' top A and last C, the walk visits A, B and C, then stops with fcnt 3.
                If .nextfname = SetByteToStr(fMainMng.subhed.lastfname) Then
                    .nextfname = ""
                Else
                    .nextfname = SetByteToStr(fMainTrd.subhed.nextfname)
                End If
            End With
        Loop Until fLink.nextfname = ""

        ' Each header is read again because fMainTrd only keeps the last one, and reccnt and
        ' recsize must come from the file being read.
        For i = 0 To fLink.fcnt - 1
            fpath = fDir & fLink.fname(i)
            ReadMainTrend(fpath)

            RecCnt = RecCnt + fMainTrd.subhed.reccnt
            siz = fMainTrd.subhed.recsize
            If RecCnt - 1 >= 0 Then
                dlgRead.PBar.Maximum = RecCnt - 1
            Else
                dlgRead.PBar.Maximum = 0
            End If

            ReadTrendRecord(fpath, siz)
            ReadMainEvent(fpath)
            ReadMainComment(fpath)
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Loads a sub trend recording from a .ds management file. It uses the same two-pass chain walk
    ''' as FileReadDM, but with sub trend headers, and reads no events or comments.
    ''' </summary>
    Private Function FileReadDS() As Integer

        Dim i As Integer
        Dim siz As UInt32
        Dim fpath As String

        Dim flg As Integer = 0
        Dim totalcnt As UInt32 = 0

        ReadSubManage(FilePath)

        With fLink
            .serialno = SetByteToStr(fSubMng.hed.serialno)
            .softversion = SetByteToStr(fSubMng.hed.softver)
            ' rectyp 2 makes ReadTrendRecord use the .dst extension and the sub trend header size
            ' as its data offset.
            .rectyp = 2
            .prevfname = ""
            .nextfname = SetByteToStr(fSubMng.subhed.topfname)
            .mngfname = System.IO.Path.GetFileNameWithoutExtension(FilePath)
        End With

        Do
            fpath = fDir & fLink.nextfname
            ReadSubTrend(fpath)

            If flg = 0 Then
                'Set Channel Info.
                SubChConv()
                SubGrpConv()
                fLink.cno = UseCh
                flg = 1
            End If
            totalcnt = totalcnt + fSubTrd.subhed.reccnt
            With fLink
                .fcnt += 1
                ReDim Preserve .fname(.fcnt - 1)
                .fname(.fcnt - 1) = .nextfname
                If .nextfname = SetByteToStr(fSubMng.subhed.lastfname) Then
                    .nextfname = ""
                Else
                    .nextfname = SetByteToStr(fSubTrd.subhed.nextfname)
                End If
            End With
        Loop Until fLink.nextfname = ""

        For i = 0 To fLink.fcnt - 1
            fpath = fDir & fLink.fname(i)
            ReadSubTrend(fpath)

            RecCnt = RecCnt + fSubTrd.subhed.reccnt
            siz = fSubTrd.subhed.recsize
            If RecCnt - 1 >= 0 Then
                dlgRead.PBar.Maximum = RecCnt - 1
            Else
                dlgRead.PBar.Maximum = 0
            End If

            ReadTrendRecord(fpath, siz)
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Parses the text link file in a fixed order: header lines, a block of fields for every
    ''' element of fLink.ch, file chain names and the file list, then display comments. Optional
    ''' group and print sections follow, and their presence is detected by end of file. A parse
    ''' error shows a message and leaves fLink partly filled. The file is closed in Finally on every
    ''' path.
    ''' </summary>
    Public Sub ReadLinkFile(ByVal fpath As String)

        Dim i As Integer
        Dim j As Integer
        Dim tmp As String = ""
        Dim fno As Integer
        Dim buf() As String
        Dim cultureID As Integer
        Dim strSplitBase As String

        '文字列、改行コード、その他文字の設定は
        'ユーザーのロケールIDに影響をうけるため
        'システムのロケールIDを取得する
        cultureID = GetUserLCID()
        '任意のDateTimeFormatInfoの取得
        Dim c As New System.Globalization.CultureInfo(cultureID)

        ' Picks the separator for the last line of each channel block. When the user locale writes
        ' decimals with a comma, the fields are split on semicolons (e.g. "0;10;90;1;0");
        ' otherwise they are split on commas.
        If c.NumberFormat.NumberDecimalSeparator = "," Then
            strSplitBase = ";"
        Else
            strSplitBase = ","
        End If

        ' Forces the .dlk extension so a path to any file of the recording can be passed in.
        If System.IO.Path.GetExtension(fpath) <> ".dlk" Then
            fpath = Path.ChangeExtension(fpath, ".dlk")
        End If

        Try

            ' FreeFile returns a file number not yet in use, for the legacy FileOpen/Input calls.
            fno = FreeFile()
            FileOpen(fno, fpath, OpenMode.Input)
            With fLink

                ''LinkFiles.dlk is a version control file.
                ''Individual data file information is obtained from LinkFiles.dlk

                tmp = LineInput(fno) : .serialno = tmp.Replace("""", "")
                ' A "$" in the stored version text becomes a line break, and surrounding quotes
                ' are removed.
                tmp = LineInput(fno) : tmp = tmp.Replace("$", vbCrLf) : .softversion = tmp.Replace("""", "")     '"Ver.1.0.1"
                .rectyp = CInt(LineInput(fno))  'Record Type(0:None,1:Trend,2:SubTrend)
                .reccyc = CInt(LineInput(fno))  'Record Interval (1.M5S,2:M10S,3:M30S,4:M1M)
                .cno = CInt(LineInput(fno))     'Number of available channels
                For i = 0 To .ch.Length - 1
                    With .ch(i)
                        Input(fno, .typ)        '0:None,1:AI,2:DI,3:MI
                        Input(fno, tmp) : .cl = ColorTranslator.FromHtml(tmp)
                        Input(fno, tmp) : .textcl = ColorTranslator.FromHtml(tmp)
                        Input(fno, .dpt)
                        Input(fno, .rngL)
                        Input(fno, .rngH)
                        Input(fno, .unit)
                        Input(fno, .tagno)
                        Input(fno, .longtag)
                        Input(fno, .ridx)
                        ' The split line holds the color index, then optionally the record range
                        ' low and high. With exactly five fields it also holds burnout and
                        ' scaling; shorter lines leave those members unchanged.
                        tmp = LineInput(fno) : buf = tmp.Split(CType(strSplitBase, Char))
                        .cidx = CShort(buf(0))
                        If buf.Length >= 2 Then
                            .recrngL = CShort(buf(1))
                            .recrngH = CShort(buf(2))
                        End If
                        If buf.Length = 5 Then
                            .burnout = CShort(buf(3))
                            .scaling = CShort(buf(4))
                        End If
                    End With
                Next

                ' Names are stored quoted, so the quotes are stripped before use in paths.
                .prevfname = LineInput(fno).Replace("""", "")
                .nextfname = LineInput(fno).Replace("""", "")
                .mngfname = LineInput(fno).Replace("""", "")
                .fcnt = CInt(LineInput(fno))
                ' With fcnt 0, ReDim to an upper bound of -1 gives an empty array and the loop
                ' below does not run.
                ReDim .fname(.fcnt - 1)
                For i = 0 To .fcnt - 1
                    Input(fno, .fname(i))
                Next

                ' A comment count of zero or less leaves fDispCmt as it was.
                Dim cmt As Integer = CInt(LineInput(fno))
                If cmt > 0 Then
                    ReDim fDispCmt(cmt - 1)
                    For i = 0 To fDispCmt.Length - 1
                        With fDispCmt(i)
                            .flg = 1
                            ' CDate parses the time text with the current culture's date rules.
                            Input(fno, tmp) : .rectime = CDate(tmp)
                            Input(fno, .chid)
                            Input(fno, .dat)
                        End With
                    Next
                End If

                ' Group entries are read for every slot of every group; grpflg tells FileReadDLK
                ' whether default groups still have to be built.
                If EOF(fno) = False Then
                    'Group Information
                    For i = 0 To .grp.Length - 1
                        For j = 0 To .grp(i).ch.Length - 1
                            Input(fno, tmp)
                            ' Each group entry has the form "cno:man:mLo:mHi".
                            buf = tmp.Split(CType(":", Char))
                            With .grp(i).ch(j)
                                .cno = CShort(buf(0))
                                .man = CShort(buf(1))
                                .mLo = CShort(buf(2))
                                .mHi = CShort(buf(3))
                            End With
                        Next
                    Next
                    .grpflg = True
                Else
                    .grpflg = False
                End If

                ' The print section is optional; when it is absent, .prt keeps whatever values it
                ' already held.
                If EOF(fno) = False Then

                    '----.prt　レポートデータ有り(印刷データ群)
                    With .prt
                        .typ = CInt(LineInput(fno))     '印刷種別
                        .pflg = CInt(LineInput(fno))    '印刷形式 0 or 1
                        .gflg = CInt(LineInput(fno))    'グラフ挿入位置 0 or 1

                        tmp = LineInput(fno) : .title = tmp.Replace("""", "")   'タイトル
                        tmp = LineInput(fno) : .x = tmp.Replace("""", "")       'X軸
                        tmp = LineInput(fno) : .y = tmp.Replace("""", "")       'Y軸

                        .fnt = CInt(LineInput(fno))     'font size

                        .alm.onoff = CInt(LineInput(fno))   'アラームマーク印刷
                        .alm.pos = CInt(LineInput(fno))     'アラームマーク位置 0 or 1 or 2
                        .msg.onoff = CInt(LineInput(fno))   'メッセージ印刷
                        .msg.pos = CInt(LineInput(fno))     'メッセージ位置 0 or 1 or 2
                        .cmt.onoff = CInt(LineInput(fno))   'コメント印刷
                        .cmt.pos = CInt(LineInput(fno))     'コメント位置 0 or 1 or 2
                    End With
                End If

            End With

        Catch ex As Exception
            '例外が発生したときの処理
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation, "")

        Finally
            '終了処理
            FileClose(fno)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the fixed-size binary header of a .dm file into fMainMng. The raw bytes of the
    ''' structure's marshalled size are read, three 32-bit fields are byte-swapped, and the buffer
    ''' is copied to unmanaged memory and marshalled into the structure. Returns 0 on success, or -1
    ''' after showing the error.
    ''' </summary>
    Private Function ReadMainManage(ByVal fpath As String) As Integer

        If System.IO.Path.GetExtension(fpath) <> ".dm" Then
            fpath = Path.ChangeExtension(fpath, ".dm")
        End If

        Try
            fMainMng = New FileFmtDef.stMainMng(0)
            Dim size As UInt32 = CUInt(Marshal.SizeOf(GetType(FileFmtDef.stMainMng)))
            ' An upper bound of size - 1 gives an array of exactly size bytes.
            Dim by(size - 1) As Byte

            'FileStreamオブジェクトの作成
            Dim fs As New System.IO.FileStream(fpath, IO.FileMode.Open, IO.FileAccess.Read)

            ' A single Read is used; if the file is shorter, the remaining bytes stay zero.
            fs.Read(by, 0, CInt(size))
            fs.Close()

            'Need to Swap
            SwapInt32(by(48), by(49), by(50), by(51))
            ' The swaps at bytes 48 to 59 cover three consecutive 4-byte values. They must run
            ' before Marshal.Copy so the structure receives the reordered bytes.
            SwapInt32(by(52), by(53), by(54), by(55))
            SwapInt32(by(56), by(57), by(58), by(59))

            'Convert Byte to Struct
            Dim b As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(FileFmtDef.stMainMng)))
            ' PtrToStructure reads from a pointer, so the bytes go through an unmanaged block that
            ' is freed right after.
            Marshal.Copy(by, 0, b, CInt(size))
            fMainMng = CType(Marshal.PtrToStructure(b, GetType(FileFmtDef.stMainMng)), FileFmtDef.stMainMng)
            Marshal.FreeHGlobal(b)

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            Return -1
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Reads the binary header of a .dmt trend file into fMainTrd the same way. It byte-swaps
    ''' 32-bit header values at bytes 48 to 59 and 176 to 183, plus the first four 16-bit values of
    ''' each channel block, before marshalling. Returns 0, or -1 after showing the error.
    ''' </summary>
    Private Function ReadMainTrend(ByVal fpath As String) As Integer

        If System.IO.Path.GetExtension(fpath) <> ".dmt" Then
            fpath = Path.ChangeExtension(fpath, ".dmt")
        End If

        Try
            fMainTrd = New FileFmtDef.stMainTrd(0)
            Dim size As UInt32 = CUInt(Marshal.SizeOf(GetType(FileFmtDef.stMainTrd)))
            Dim by(size - 1) As Byte

            'FileStreamオブジェクトの作成
            Dim fs As New System.IO.FileStream(fpath, IO.FileMode.Open, IO.FileAccess.Read)

            fs.Read(by, 0, CInt(size))
            fs.Close()

            'Need to Swap
            SwapInt32(by(48), by(49), by(50), by(51))
            SwapInt32(by(52), by(53), by(54), by(55))
            SwapInt32(by(56), by(57), by(58), by(59))
            SwapInt32(by(176), by(177), by(178), by(179))
            SwapInt32(by(180), by(181), by(182), by(183))
            ' There are 48 channel blocks of 82 bytes starting at offset 418. For example, i = 1
            ' gives base 500, so bytes 500 to 507 are swapped in pairs.
            For i As Integer = 0 To 47
                Dim base As Integer = 418 + ((i) * 82)
                SwapInt16(by(base + 0), by(base + 1))
                SwapInt16(by(base + 2), by(base + 3))
                SwapInt16(by(base + 4), by(base + 5))
                SwapInt16(by(base + 6), by(base + 7))
            Next

            'Convert Byte to Struct
            Dim b As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(FileFmtDef.stMainTrd)))
            Marshal.Copy(by, 0, b, CInt(size))
            fMainTrd = CType(Marshal.PtrToStructure(b, GetType(FileFmtDef.stMainTrd)), FileFmtDef.stMainTrd)
            Marshal.FreeHGlobal(b)

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            Return -1
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Copies channel settings from the main trend header into fLink.ch and numbers the active
    ''' channels. ridx is assigned consecutively, so it is a compact column index into fDispRec.dat.
    ''' For example, if channels 1 and 3 are active, they get ridx 0 and 1 and UseCh ends at 2.
    ''' Inactive channels only get typ 0.
    ''' </summary>
    Private Sub TrdChConv()

        UseCh = 0

        Dim i As Integer
        With fMainTrd

            For i = 0 To .ch.Length - 1
                With .ch(i)
                    fLink.ch(i).typ = .rectyp
                    If fLink.ch(i).typ <> 0 Then
                        ' colorno indexes ColorTbl for both the background and text colors, and is
                        ' also kept as cidx.
                        fLink.ch(i).cl = PublicDefine.ColorTbl(.colorno).bgcl
                        fLink.ch(i).textcl = PublicDefine.ColorTbl(.colorno).fgcl
                        fLink.ch(i).dpt = .decpt
                        fLink.ch(i).rngL = .dsprngL
                        fLink.ch(i).rngH = .dsprngH
                        fLink.ch(i).unit = SetByteToStr(.unit)
                        fLink.ch(i).tagno = SetByteToStr(.tagno)
                        fLink.ch(i).longtag = SetByteToStr(.longtag)
                        fLink.ch(i).ridx = CShort(UseCh)
                        fLink.ch(i).cidx = .colorno
                        fLink.ch(i).recrngL = .recrngL
                        fLink.ch(i).recrngH = .recrngH
                        fLink.ch(i).scaling = .scaling
                        fLink.ch(i).burnout = .burnout

                        UseCh += 1
                    End If
                End With
            Next

        End With

        ' The record interval comes from the trend sub-header, because no link file supplies it
        ' here.
        fLink.reccyc = fMainTrd.subhed.RecCyc

    End Sub

    ''' <summary>
    ''' Builds default display groups from header groups whose flg is 1. Each listed channel number
    ''' in 1..48 whose fLink channel is active fills the same slot j of fLink.grp(i). Init receives
    ''' the channel number, 0, and that channel's display low and high. fLink.ch must already be
    ''' filled by TrdChConv or ReadLinkFile; skipped slots are left unchanged.
    ''' </summary>
    Private Sub TrdGrpConv()

        Dim i As Integer
        Dim j As Integer
        Dim ch As Integer

        'Default Group Settings
        With fMainTrd
            For i = 0 To .grp.Length - 1
                If .grp(i).flg = 1 Then
                    For j = 0 To .grp(i).chno.Length - 1
                        ch = .grp(i).chno(j)
                        If 1 <= ch And ch <= 48 Then
                            With fLink.ch(ch - 1)
                                If .typ <> 0 Then
                                    fLink.grp(i).ch(j).Init(CShort(ch), 0, .rngL, .rngH)
                                End If
                            End With
                        End If
                    Next
                End If
            Next

        End With

    End Sub

    '------------------------------------------------------------------------------------
    'Load Trend record from DMT file
    '------------------------------------------------------------------------------------
    Private Function ReadTrendRecord(ByVal fpath As String, ByVal siz As UInt32) As Integer

        ' Appends the records of one data file to fDispRec, starting at its current length. The
        ' extension is chosen from the record type, so a path to any file of the set can be
        ' passed.
        If fLink.rectyp = 2 Then
            If System.IO.Path.GetExtension(fpath) <> ".dst" Then
                fpath = Path.ChangeExtension(fpath, ".dst")
            End If
        Else
            If System.IO.Path.GetExtension(fpath) <> ".dmt" Then
                fpath = Path.ChangeExtension(fpath, ".dmt")
            End If
        End If

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim b As Integer
        Dim futoffs As Integer
        Dim buf As IntPtr
        Dim offset As Integer
        Dim chkpos As Integer
        Dim trec As FileFmtDef.stTrdRec

        Dim by() As Byte

        Try
            ' chkpos is the index of the first new record. When fDispRec is still Nothing, reading
            ' Length throws and chkpos becomes 0.
            chkpos = fDispRec.Length
        Catch ex As Exception
            chkpos = 0
        End Try

        '----Data Part
        If fLink.rectyp = 2 Then
            ' The header size is the file offset of the first record.
            futoffs = Marshal.SizeOf(GetType(FileFmtDef.stSubTrd))
        Else
            futoffs = Marshal.SizeOf(GetType(FileFmtDef.stMainTrd))
        End If

        'Limit the record count to the records the file actually holds
        Dim fileLen As Long = 0
        If File.Exists(fpath) Then
            fileLen = New FileInfo(fpath).Length
        End If
        Dim avail As Long = 0
        ' avail is the number of whole records after the header. For example, a 10,000-byte file
        ' with a 2,000-byte header and siz 200 holds 40; if the header claimed 50 new records,
        ' RecCnt is cut to chkpos + 40. A siz of 0 leaves avail at 0.
        If siz > 0 Then
            avail = Math.Max(0L, fileLen - futoffs) \ siz
        End If
        If RecCnt - chkpos > avail Then
            RecCnt = CInt(chkpos + avail)
        End If

        ' ReDim Preserve keeps records from earlier files; only the new slots are given a dat
        ' array sized by UseCh.
        ReDim Preserve fDispRec(RecCnt - 1)
        For i = chkpos To fDispRec.Length - 1
            fDispRec(i) = New DispFmtDef.stDispRec(UseCh)
        Next

        ' siz bytes are read into this buffer and copied for each record, so siz must not exceed
        ' the record structure's size.
        ReDim by(Marshal.SizeOf(GetType(FileFmtDef.stTrdRec)) - 1)

        'Convert Byte to Struct
        buf = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(FileFmtDef.stTrdRec)))

        Dim fs As System.IO.FileStream = Nothing
        j = chkpos

        Try
            fs = New System.IO.FileStream(fpath, IO.FileMode.Open, IO.FileAccess.Read)

            'FileOffset
            fs.Seek(futoffs, System.IO.SeekOrigin.Begin)

            ' The progress bar is updated once every RecCnt \ GRH_MRG records, and at least every
            ' record.
            Dim crec As Integer = RecCnt \ GRH_MRG
            crec = Math.Max(1, crec)

            Dim rcnt As Integer
            If fLink.rectyp = 2 Then
                ' rcnt is the number of 16-bit values after the 8-byte record prefix; for example,
                ' recsize 104 gives 48 values to swap. The caller has just read this file's
                ' header, so recsize matches it.
                rcnt = CInt((fSubTrd.subhed.recsize - 8) / 2)
            Else
                rcnt = CInt((fMainTrd.subhed.recsize - 8) / 2)
            End If

            For j = chkpos To fDispRec.Length - 1
                If j Mod crec = 0 Then
                    ' The progress value counts from chkpos, the first record of this file.
                    dlgRead.PBar.Value = j - chkpos
                End If

                fs.Read(by, 0, CInt(siz))
                For k = 0 To rcnt - 1
                    offset = 8 + (k * 2)
                    SwapInt16(by(offset), by(offset + 1))
                Next
                'Convert Byte to Struct
                Marshal.Copy(by, 0, buf, CInt(siz))
                trec = CType(Marshal.PtrToStructure(buf, GetType(FileFmtDef.stTrdRec)), FileFmtDef.stTrdRec)

                fDispRec(j).rectime = ConvToDate(trec.rectime)

                ' The first data word is the millisecond part for sub trend records, and the
                ' common alarm for main trend records, where the second word holds the event flag.
                If fLink.rectyp = 2 Then
                    fDispRec(j).msec = trec.data1
                Else
                    fDispRec(j).CmnAlm = trec.data1
                    fDispRec(j).flgEvt = trec.data2
                End If

                b = 0
                ' trec.dat is packed in channel order. An AI channel (typ 1) takes two consecutive
                ' values, DI and MI take one, and inactive channels take none; each is stored at
                ' column ridx. For example, AI then DI puts dat(0) and dat(1) on the first channel
                ' and dat(2) on the second.
                For k = 0 To fLink.ch.Length - 1       'Max 48ch
                    With fLink.ch(k)

                        If .typ = 1 Then
                            fDispRec(j).dat(CInt(.ridx), 0) = trec.dat(b)
                            b += 1
                            fDispRec(j).dat(CInt(.ridx), 1) = trec.dat(b)
                            b += 1

                        ElseIf (.typ = 2) Or (.typ = 3) Then
                            fDispRec(j).dat(CInt(.ridx), 0) = trec.dat(b)
                            b += 1

                        End If
                    End With
                Next
            Next

        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            'Keep only the records that were read completely
            ReDim Preserve fDispRec(j - 1)
            ' RecCnt is set to match the shortened array, so a later file's records are appended
            ' right after the last complete one.
            RecCnt = j
            Return -1

        Finally
            If fs IsNot Nothing Then
                fs.Close()
            End If
            ' The unmanaged buffer is freed on every path, including early return after an error.
            Marshal.FreeHGlobal(buf)
        End Try

        Return 0
    End Function

End Class
