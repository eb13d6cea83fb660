' Loads a recording's binary files into form-level structures and fLink, and writes fLink back out
' as a text link file or as CSV exports. Each binary reader forces the expected extension (.ds,
' .dst, .dme, .dmc) and reads one header structure's worth of bytes. It swaps selected multi-byte
' fields in that raw buffer, then marshals it into the structure through an unmanaged buffer. The
' event and comment readers take the record count from the swapped header. They then append that
' many records, bounded by the file size, to fEvtRec or fDispCmt. SubChConv must run after
' ReadSubTrend, and SubGrpConv after SubChConv, because each reads what the previous step stored.
' Option Strict Off lets the UInteger, Integer and Double values below convert implicitly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class FormRecord
    Inherits System.Windows.Forms.Form

    '---<FileMain Common Data>-------------------------------------------------
    '-------------------------------------------------------------------------

    '---<DispFileMain Common Data>---------------------------------------------
    '-------------------------------------------------------------------------

    '######################################################################################
    '   機能  : サブデータ読込み
    '   入力  : None
    '   出力  : 0       - 正常
    '         : Not 0   - エラー
    '   備考  :
    '######################################################################################
    Private Function ReadSubManage(ByVal fpath As String) As Integer
        Dim sz As Integer
        Dim fsz As UInteger
        Dim dat() As Byte
        Dim strm As FileStream
        Dim hptr As IntPtr

        ' Any sibling path can be passed; for example rec.dmt is turned into rec.ds before
        ' opening.
        If System.IO.Path.GetExtension(fpath) <> ".ds" Then
            fpath = System.IO.Path.ChangeExtension(fpath, ".ds")
        End If

        Try
            ' Reset first, so a failure before the final assignment leaves the zero-initialised
            ' structure rather than data from an earlier file.
            fSubMng = New stSubMng(0)

            ' Exactly one structure's worth of bytes is requested; sz is not checked, so a shorter
            ' file leaves the remaining buffer bytes at zero.
            fsz = Marshal.SizeOf(GetType(stSubMng))
            ReDim dat(fsz - 1)
            strm = New FileStream(fpath, FileMode.Open, FileAccess.Read)
            sz = strm.Read(dat, 0, fsz)
            strm.Close()

            ' Three 32-bit fields at offsets 48–59 are swapped in the raw bytes before
            ' marshalling; ReadMainEvent labels these same offsets subhed.reccnt, actreccnt and
            ' trdtim.
            SwapInt32(dat(48), dat(49), dat(50), dat(51))
            SwapInt32(dat(52), dat(53), dat(54), dat(55))
            SwapInt32(dat(56), dat(57), dat(58), dat(59))

            ' PtrToStructure needs a pointer, so the bytes pass through an unmanaged block of the
            ' structure's size, which is freed right after the copy.
            hptr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(stSubMng)))
            Marshal.Copy(dat, 0, hptr, fsz)
            fSubMng = CType(Marshal.PtrToStructure(hptr, GetType(stSubMng)), stSubMng)
            Marshal.FreeHGlobal(hptr)
        Catch ex As Exception
            ' Any failure (missing file, read or marshal error) is shown to the user and reported
            ' as -1; success returns 0.
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            Return -1
        End Try

        Return 0

    End Function

    '######################################################################################
    '   機能  : サブデータ読込み
    '   入力  : None
    '   出力  : 0       - 正常
    '   備考  :
    '######################################################################################
    Private Function ReadSubTrend(ByVal fpath As String) As Integer
        Dim sz As Integer
        Dim fsz As UInteger
        Dim dat() As Byte
        Dim strm As FileStream
        Dim hptr As IntPtr
        Dim ad As Integer

        If System.IO.Path.GetExtension(fpath) <> ".dst" Then
            fpath = System.IO.Path.ChangeExtension(fpath, ".dst")
        End If

        ' There is no Try here, so a missing or unreadable .dst file raises to the caller, and the
        ' function itself only ever returns 0.
        fSubTrd = New stSubTrd(0)

        fsz = Marshal.SizeOf(GetType(stSubTrd))
        ReDim dat(fsz - 1)
        strm = New FileStream(fpath, FileMode.Open, FileAccess.Read)
        sz = strm.Read(dat, 0, fsz)
        strm.Close()

        ' Five 32-bit fields are swapped: offsets 48–59 as in ReadSubManage plus 176–183, which
        ' ReadMainEvent labels subhed.sttime and edtime.
        SwapInt32(dat(48), dat(49), dat(50), dat(51))
        SwapInt32(dat(52), dat(53), dat(54), dat(55))
        SwapInt32(dat(56), dat(57), dat(58), dat(59))
        SwapInt32(dat(176), dat(177), dat(178), dat(179))
        SwapInt32(dat(180), dat(181), dat(182), dat(183))

        ' Twelve 82-byte entries start at offset 228, and the first eight bytes of each are
        ' swapped as four 16-bit values; entry 11 starts at 228 + 11*82 = 1130 and swaps bytes
        ' 1130–1137, so stSubTrd must span at least 1138 bytes.
        For i As Integer = 0 To 11
            ad = 228 + i * 82
            SwapInt16(dat(ad + 0), dat(ad + 1))
            SwapInt16(dat(ad + 2), dat(ad + 3))
            SwapInt16(dat(ad + 4), dat(ad + 5))
            SwapInt16(dat(ad + 6), dat(ad + 7))
        Next

        hptr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(stSubTrd)))
        Marshal.Copy(dat, 0, hptr, fsz)
        fSubTrd = CType(Marshal.PtrToStructure(hptr, GetType(stSubTrd)), stSubTrd)
        Marshal.FreeHGlobal(hptr)

        Return 0

    End Function

    '######################################################################################
    '   機能  : サブトレンドデータ波形変換用リンク情報の設定
    '   入力  : None
    '   出力  : None
    '   備考  :
    '######################################################################################
    Private Sub SubChConv()
        Dim chno As Integer

        ' UseCh counts accepted channels and becomes each one's ridx; slots holding 3, 0 and 7
        ' (with nonzero rectyp) give ch(2).ridx = 0 and ch(6).ridx = 1, and UseCh ends at 2.
        UseCh = 0
        ' Settings are read from fSubTrd.ch(i), indexed by group slot, but stored in fLink.ch(chno
        ' - 1), indexed by the 1-based channel number held in that slot.
        For i As Integer = 0 To fSubTrd.grp.chno.Length - 1
            chno = fSubTrd.grp.chno(i)
            With fSubTrd.ch(i)
                ' Slots whose number lies outside 1–48, or whose record type is 0, are skipped, so
                ' those fLink entries keep whatever they held before.
                If 1 <= chno And chno <= 48 And .rectyp <> 0 Then
                    fLink.ch(chno - 1).typ = .rectyp
                    fLink.ch(chno - 1).cl = ColorTbl(.colorno).bgcl
                    fLink.ch(chno - 1).textcl = ColorTbl(.colorno).fgcl
                    fLink.ch(chno - 1).dpt = .decpt
                    fLink.ch(chno - 1).rngL = .dsprngL
                    fLink.ch(chno - 1).rngH = .dsprngH
                    ' Unit and tag fields are fixed byte arrays in the file and are turned into
                    ' strings by SetByteToStr.
                    fLink.ch(chno - 1).unit = SetByteToStr(.unit)
                    fLink.ch(chno - 1).tagno = SetByteToStr(.tagno)
                    fLink.ch(chno - 1).longtag = SetByteToStr(.longtag)
                    fLink.ch(chno - 1).ridx = UseCh
                    fLink.ch(chno - 1).cidx = .colorno
                    fLink.ch(chno - 1).recrngL = .recrngL
                    fLink.ch(chno - 1).recrngH = .recrngH
                    fLink.ch(chno - 1).scaling = .scaling
                    fLink.ch(chno - 1).burnout = .burnout
                    UseCh = UseCh + 1
                End If
            End With
        Next
        ' The record cycle is copied from the sub header even when no channel was accepted.
        fLink.reccyc = fSubTrd.subhed.RecCyc
    End Sub

    '######################################################################################
    '   機能  : サブトレンドのチャネルからグループへの設定関数
    '   入力  : None
    '   出力  : None
    '   備考  :
    '######################################################################################
    Private Sub SubGrpConv()
        Dim chno As Integer

        ' Only slots whose fLink channel has a nonzero typ (set by SubChConv) initialise
        ' grp(0).ch(i), with the channel number, 0 and that channel's display range; other slots
        ' of grp(0) are left unchanged.
        For i As Integer = 0 To fSubTrd.grp.chno.Length - 1
            chno = fSubTrd.grp.chno(i)
            If 1 <= chno And chno <= 48 Then
                With fLink.ch(chno - 1)
                    If .typ <> 0 Then
                        fLink.grp(0).ch(i).Init(CShort(chno), 0, .rngL, .rngH)
                    End If
                End With
            End If
        Next
    End Sub

    '######################################################################################
    '   機能  : イベントデータ読込み（ヘッダ～イベント情報）
    '   入力  : fpath   - 読込ファイル名
    '   出力  : 0       - 正常
    '         : Not 0   - エラー
    '   備考  :
    '######################################################################################
    Private Function ReadMainEvent(ByVal fpath As String) As Integer
        Dim fsz As UInteger
        Dim edcnt As UInteger

        If System.IO.Path.GetExtension(fpath) <> ".dme" Then
            fpath = System.IO.Path.ChangeExtension(fpath, ".dme")
        End If

        Try
            '初期化処理
            fMainEvt = New stMainEvt(0)

            '必要な領域を求めて確保する
            fsz = Marshal.SizeOf(GetType(stMainEvt))
            ' The buffer is sized to the header structure only; records are read afterwards by
            ' ReadEventRecord.
            Dim dat(fsz - 1) As Byte

            Dim strm As FileStream = New FileStream(fpath, FileMode.Open, FileAccess.Read)
            strm.Read(dat, 0, fsz)
            strm.Close()

            '確保した領域に値を設定する
            SwapInt32(dat(48), dat(49), dat(50), dat(51)) 'subhed.reccnt
            SwapInt32(dat(52), dat(53), dat(54), dat(55)) 'subhed.actreccnt
            SwapInt32(dat(56), dat(57), dat(58), dat(59)) 'subhed.trdtim
            SwapInt32(dat(176), dat(177), dat(178), dat(179)) 'subhed.sttime
            SwapInt32(dat(180), dat(181), dat(182), dat(183)) 'subhed.edtime

            ' Same unmanaged round trip as the other readers; the header fields were already
            ' swapped in dat.
            Dim hptr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(stMainEvt)))
            Marshal.Copy(dat, 0, hptr, fsz)
            fMainEvt = CType(Marshal.PtrToStructure(hptr, GetType(stMainEvt)), stMainEvt)
            Marshal.FreeHGlobal(hptr)
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            Return -1
        End Try

        ' The count comes from the swapped header reccnt; header errors have already returned -1,
        ' and ReadEventRecord's result is not checked.
        edcnt = fMainEvt.subhed.reccnt
        ReadEventRecord(fpath, edcnt)

        Return 0

    End Function

    '######################################################################################
    '   機能  : イベント情報読込み
    '   入力  : fpath   - 読込ファイル名
    '   出力  : 0       - 正常
    '   備考  :
    '######################################################################################
    Private Function ReadEventRecord(ByVal fpath As String, ByVal cnt As UInteger) As Integer
        Dim i As Integer
        Dim sv As Integer
        Dim hsz As Integer
        Dim fsz As Integer
        Dim rsz As Integer
        Dim dat() As Byte
        Dim strm As FileStream
        Dim cPtr As IntPtr

        If System.IO.Path.GetExtension(fpath) <> ".dme" Then
            fpath = System.IO.Path.ChangeExtension(fpath, ".dme")
        End If

        ' Records follow the header directly: the first starts at byte hsz and each is rsz bytes
        ' long.
        rsz = Marshal.SizeOf(GetType(stEvtRec))
        hsz = Marshal.SizeOf(GetType(stMainEvt))
        ' The header's count is cut down to the whole records the file actually holds after the
        ' header.
        cnt = BoundRecordCount(fpath, hsz, rsz, cnt)

        '必要な領域を求めて確保する(追加分)
        Try
            ' A Nothing array throws on Length and the Catch makes sv 0, so the first call creates
            ' the array and later calls append after existing records.
            sv = fEvtRec.Length
        Catch ex As Exception
            sv = 0
        End Try
        ' New slots are sv to sv + cnt - 1; with an empty start and cnt 0 this redimensions to -1,
        ' giving a zero-length array.
        ReDim Preserve fEvtRec(sv + cnt - 1)
        For i = sv To fEvtRec.Length - 1
            ' Each new slot gets a default value first, so slots not reached by a failed read
            ' still hold initialised records.
            fEvtRec(i) = New stEvtRec(0)
        Next
        ' BoundRecordCount caps cnt at Integer.MaxValue \ rsz, so this product fits an Integer.
        fsz = rsz * CInt(cnt)
        ReDim dat(fsz - 1)
        ' One record-sized unmanaged buffer is reused for every record.
        cPtr = Marshal.AllocHGlobal(rsz)

        Dim strv2 As Integer
        strm = New FileStream(fpath, FileMode.Open, FileAccess.Read)
        strm.Seek(hsz, SeekOrigin.Begin)

        Try
            ' All new records are read with a single Read into dat.
            strv2 = strm.Read(dat, 0, fsz)
            For i = sv To fEvtRec.Length - 1
                ' Record i lies at (i - sv) * rsz in dat; with sv = 5 and rsz = 32, record 7
                ' copies bytes 64–95. Records are marshalled as read, without the swaps applied to
                ' the header.
                Marshal.Copy(dat, (i - sv) * rsz, cPtr, rsz)
                fEvtRec(i) = CType(Marshal.PtrToStructure(cPtr, GetType(stEvtRec)), stEvtRec)
                ' Type-1 events numbered above 20 are stored as type 2: evtno 21 becomes type 2,
                ' while evtno 20 stays type 1.
                If fEvtRec(i).evttyp = 1 And fEvtRec(i).evtno > 20 Then
                    fEvtRec(i).evttyp = 2
                End If
            Next
        Catch ex As Exception
            ' A read or marshal error is shown, but the function still returns 0, and Finally
            ' closes the stream.
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        Finally
            strm.Close()
        End Try

        Marshal.FreeHGlobal(cPtr)
        Return 0

    End Function

    '######################################################################################
    '   機能  : コメントデータ読込み（データヘッダ～コメント情報）
    '   入力  : fpath   - 読込ファイル名
    '   出力  : 0       - 正常
    '         : Not 0   - エラー
    '   備考  :
    '######################################################################################
    Private Function ReadMainComment(ByVal fpath As String) As Integer
        Dim sz As Integer
        Dim cnt As UInteger
        Dim fsz As UInteger
        Dim dat() As Byte
        Dim strm As FileStream
        Dim hptr As IntPtr

        '拡張子
        If System.IO.Path.GetExtension(fpath) <> ".dmc" Then
            fpath = System.IO.Path.ChangeExtension(fpath, ".dmc")
        End If

        'ファイル存在確認
        If VB.Dir(fpath) = "" Then
            Return -1
        End If

        Try
            '初期化処理
            fMainCmt = New stMainCmt(0)

            '必要な領域を求めて確保する
            fsz = Marshal.SizeOf(GetType(stMainCmt))
            ReDim dat(fsz - 1)
            strm = New FileStream(fpath, FileMode.Open, FileAccess.Read)
            sz = strm.Read(dat, 0, fsz)
            strm.Close()

            '確保した領域に値を設定する
            SwapInt32(dat(48), dat(49), dat(50), dat(51)) 'subhed.reccnt
            SwapInt32(dat(52), dat(53), dat(54), dat(55)) 'subhed.actreccnt
            SwapInt32(dat(56), dat(57), dat(58), dat(59)) 'subhed.trdtim
            SwapInt32(dat(176), dat(177), dat(178), dat(179)) 'subhed.sttime
            SwapInt32(dat(180), dat(181), dat(182), dat(183)) 'subhed.edtime

            hptr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(stMainCmt)))
            Marshal.Copy(dat, 0, hptr, fsz)
            fMainCmt = CType(Marshal.PtrToStructure(hptr, GetType(stMainCmt)), stMainCmt)
            Marshal.FreeHGlobal(hptr)
        Catch ex As Exception
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            Return -1
        End Try

        ' Same flow as ReadMainEvent: the swapped header count drives ReadCommentRecord, whose
        ' result is not checked.
        cnt = fMainCmt.subhed.reccnt
        ReadCommentRecord(fpath, cnt)

        Return 0

    End Function

    '######################################################################################
    '   機能  : コメント情報読込み
    '   入力  : fpath   - 読込ファイル名
    '   出力  : 0       - 正常
    '   備考  :
    '######################################################################################
    Private Function ReadCommentRecord(ByVal fpath As String, ByVal cnt As UInteger) As Integer
        Dim i As Integer
        Dim sv As Integer
        Dim hsz As Integer
        Dim fsz As Integer
        Dim rsz As Integer
        Dim cmt As stCmtRec
        Dim dat() As Byte
        Dim cPtr As IntPtr

        If System.IO.Path.GetExtension(fpath) <> ".dmc" Then
            fpath = System.IO.Path.ChangeExtension(fpath, ".dmc")
        End If

        rsz = Marshal.SizeOf(GetType(stCmtRec))
        hsz = Marshal.SizeOf(GetType(stMainCmt))
        cnt = BoundRecordCount(fpath, hsz, rsz, cnt)

        '必要な領域を求めて確保する(追加分)
        Try
            ' Same append logic as ReadEventRecord, but on fDispCmt: existing entries are kept and
            ' new ones go after them.
            sv = fDispCmt.Length
        Catch ex As Exception
            sv = 0
        End Try
        ' New entries are not reset first; each is filled in the loop below unless reading fails
        ' part way.
        ReDim Preserve fDispCmt(sv + cnt - 1)
        fsz = rsz * CInt(cnt)
        ReDim dat(fsz - 1)
        cPtr = Marshal.AllocHGlobal(rsz)

        Dim strv2 As Integer
        Dim strm2 As FileStream
        strm2 = New FileStream(fpath, FileMode.Open, FileAccess.Read)
        strm2.Seek(hsz, SeekOrigin.Begin)

        Try
            strv2 = strm2.Read(dat, 0, fsz)
            For i = sv To sv + cnt - 1
                Marshal.Copy(dat, (i - sv) * rsz, cPtr, rsz)
                cmt = CType(Marshal.PtrToStructure(cPtr, GetType(stCmtRec)), stCmtRec)
                ' Each file record is turned into a display entry with a converted time and text;
                ' flg = 1 is what SaveLinkFile counts and writes.
                With fDispCmt(i)
                    .chid = cmt.chid
                    .dat = SetByteToStr(cmt.msg)
                    .rectime = ConvToDate(cmt.rectime)
                    .flg = 1
                End With
            Next
        Catch ex As Exception
            ' Errors are shown, the stream is closed in Finally, and the function still returns 0.
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
        Finally
            strm2.Close()
        End Try

        Marshal.FreeHGlobal(cPtr)
        Return 0

    End Function

    ''' <summary>
    ''' Returns the smaller of cnt and the number of whole rsz-byte records after an hsz-byte
    ''' header; with length 1000, hsz 200 and rsz 64, (1000 - 200) \ 64 = 12, so a cnt of 20 becomes
    ''' 12.
    ''' </summary>
    Private Function BoundRecordCount(ByVal fpath As String, ByVal hsz As Integer, ByVal rsz As Integer, ByVal cnt As UInteger) As UInteger
        Dim avail As Long = (New FileInfo(fpath).Length - hsz) \ rsz
        ' The cap keeps rsz * count within Integer for the buffer size the callers compute.
        avail = Math.Min(avail, CLng(Integer.MaxValue \ rsz))
        ' A file shorter than its header gives a negative value, which becomes 0 records.
        If avail < 0 Then avail = 0
        If cnt > avail Then Return CUInt(avail)
        Return cnt
    End Function

    '######################################################################################
    '   機能  : リンクファイル保存処理
    '   入力  : fpath   - 保存ファイルパス
    '   出力  : None
    '   備考  :
    '######################################################################################
    Public Sub SaveLinkFile(ByVal fpath As String)
        Dim fn As Integer
        Dim dat As String
        Dim rcv As Integer

        Try
            ' FreeFile returns an unused VB file number; Output mode creates the file or truncates
            ' an existing one.
            fn = FreeFile()
            FileOpen(fn, fpath, OpenMode.Output)

            ' The order of the writes below is the file layout; Write emits comma-separated fields
            ' with strings quoted, and WriteLine ends the line.
            With fLink
                'シリアルナンバー
                WriteLine(fn, .serialno)

                'ソフトウェアバージョン
                dat = .softversion.Replace(vbCrLf, "$")
                WriteLine(fn, dat)

                'レコードタイプ
                WriteLine(fn, .rectyp)

                '記録周期
                WriteLine(fn, .reccyc)

                'チャネル数
                WriteLine(fn, .cno)

                'チャネル情報（比較的項目が多い）
                For i As Integer = 0 To .ch.Length - 1
                    ' Each channel takes two lines: typ through ridx on the first, and cidx
                    ' through scaling on the second.
                    With .ch(i)
                        Write(fn, .typ)
                        ' Colours are written as "#" plus hex ARGB; opaque red, ToArgb -65536,
                        ' becomes "#FFFF0000".
                        Write(fn, "#" & Hex(.cl.ToArgb()))
                        Write(fn, "#" & Hex(.textcl.ToArgb()))
                        Write(fn, .dpt)
                        Write(fn, .rngL)
                        Write(fn, .rngH)
                        Write(fn, .unit)
                        Write(fn, .tagno)
                        Write(fn, .longtag)
                        WriteLine(fn, .ridx)
                        Write(fn, .cidx)
                        Write(fn, .recrngL)
                        Write(fn, .recrngH)
                        Write(fn, .burnout)
                        WriteLine(fn, .scaling)
                    End With
                Next

                '前のファイル名
                WriteLine(fn, .prevfname)

                '後ろのファイル名
                WriteLine(fn, .nextfname)

                '管理ファイル名
                WriteLine(fn, .mngfname)

                'データファイル数
                WriteLine(fn, .fcnt)

                'ファイル名
                For i As Integer = 0 To .fname.Length - 1
                    WriteLine(fn, .fname(i))
                Next

                'コメント表示数
                rcv = 0
                ' The displayed comments are counted first so their count line comes before them;
                ' fDispCmt may be Nothing, which counts as 0.
                If fDispCmt IsNot Nothing Then
                    For i As Integer = 0 To fDispCmt.Length - 1
                        If fDispCmt(i).flg = 1 Then
                            rcv += 1
                        End If
                    Next
                End If
                WriteLine(fn, rcv)

                If rcv > 0 Then
                    For i As Integer = 0 To fDispCmt.Length - 1
                        With fDispCmt(i)
                            If .flg = 1 Then
                                ' Each flagged comment takes one line: time, channel id, then
                                ' text.
                                Write(fn, .rectime)
                                Write(fn, .chid)
                                WriteLine(fn, .dat)
                            End If
                        End With
                    Next
                End If

                'Manual Scaling Data
                For gcnt As Integer = 0 To .grp.Length - 1
                    For cno As Integer = 0 To .grp(gcnt).ch.Length - 1
                        With .grp(gcnt).ch(cno)
                            ' Each group takes one line of quoted "cno:man:mLo:mHi" fields, such
                            ' as "3:1:0:100"; a group with no channels writes no line.
                            dat = .cno.ToString() & ":" & .man.ToString() & ":" & .mLo.ToString() & ":" & .mHi.ToString()
                            If cno = fLink.grp(gcnt).ch.Length - 1 Then
                                WriteLine(fn, dat)
                            Else
                                Write(fn, dat)
                            End If
                        End With
                    Next cno
                Next gcnt

                'プリント情報
                With .prt
                    ' Print settings are written one per line, followed by three onoff/pos pairs.
                    WriteLine(fn, .typ)
                    WriteLine(fn, .pflg)
                    WriteLine(fn, .gflg)
                    WriteLine(fn, .title)
                    WriteLine(fn, .x)
                    WriteLine(fn, .y)
                    WriteLine(fn, .fnt)

                    '## 08 mc ##
                    WriteLine(fn, .alm.onoff)
                    WriteLine(fn, .alm.pos)
                    WriteLine(fn, .msg.onoff)
                    WriteLine(fn, .msg.pos)
                    WriteLine(fn, .cmt.onoff)
                    WriteLine(fn, .cmt.pos)
                End With
            End With
        Catch ex As Exception
            ' The failure is shown and the Sub returns; anything written before it stays in the
            ' file, and FilePath and the title are not updated.
            MsgBoxEx(Me, ex.Message, MsgBoxStyle.Exclamation, "")
            Return
        Finally
            ' Finally runs on both paths, including the Return in the Catch, so the file number is
            ' always released.
            FileClose(fn)
        End Try

        ' The title and folder are set after the Try block, and only when the file was written.
        FilePath = fpath
        Text = GeneralTbl(2) + " " + FilePath
        fDir = GetDir(FilePath)
    End Sub

    '######################################################################################
    '   機能  : CSVファイル出力処理
    '   入力  : fpath   - 保存ファイルパス
    '   出力  : None
    '   備考  :
    '######################################################################################
    Public Sub ConvDataToCSV(ByVal fpath As String, ByVal hed As Integer, ByVal rng As Integer, ByVal sttim As DateTime, ByVal edtim As DateTime)
        Dim cnt As Integer

        Dim tfpath As String
        Dim ret As Integer

        ' A new progress dialog, owned by this form, is shown modelessly and refreshed before the
        ' exports start.
        dlgRead = New DlgReading
        With dlgRead
            Try
                .Owner = Me
                .PBar.Maximum = 100
                .PBar.Value = 0
                .LblMsg.Text = GetXmlMsg(gCulture, "csv", 1)
                .Show()
                Me.Refresh()

                ' When rng is 1, only records with rectime between sttim and edtim inclusive are
                ' counted, at whole-second resolution; a record exactly at edtim counts, one a
                ' second later does not. Any other rng counts every record.
                If rng = 1 Then
                    For i As Integer = 0 To fDispRec.Length - 1
                        If DateDiff(DateInterval.Second, sttim, fDispRec(i).rectime) >= 0 And _
                           DateDiff(DateInterval.Second, fDispRec(i).rectime, edtim) >= 0 Then
                            cnt += 1
                        End If
                    Next
                Else
                    cnt = fDispRec.Length
                End If

                ' The count is scaled by GRH_MRG / 8 to set the bar maximum; / yields a Double,
                ' which is rounded back into the Integer.
                cnt = (cnt * GRH_MRG) / 8
                .PBar.Maximum = cnt

                If fLink.rectyp = 1 Then
                    ' The output names are built by replacing the extension. For example, data.csv
                    ' becomes data_dmt.csv, and record type 1 selects the main-file suffixes.
                    tfpath = Path.ChangeExtension(fpath, Nothing) & "_dmt.csv"
                Else
                    tfpath = Path.ChangeExtension(fpath, Nothing) & "_dst.csv"
                End If
                ' The trend, event and comment files are written in that order, and each later
                ' file is attempted only if the previous call returned 0.
                ret = OutputTrendCSV(tfpath, hed, rng, sttim, edtim)

                If ret = 0 Then
                    If fLink.rectyp = 1 Then
                        tfpath = Path.ChangeExtension(fpath, Nothing) & "_dme.csv"
                    Else
                        tfpath = Path.ChangeExtension(fpath, Nothing) & "_dse.csv"
                    End If
                    ret = OutputEventCSV(tfpath, sttim, edtim, rng)
                    ' The bar is set to 90% of its maximum after the event file; a maximum of 250
                    ' gives 225.
                    .PBar.Value = .PBar.Maximum * 0.9
                    .Refresh()
                End If

                If ret = 0 Then
                    If fLink.rectyp = 1 Then
                        tfpath = Path.ChangeExtension(fpath, Nothing) & "_dmc.csv"
                    Else
                        tfpath = Path.ChangeExtension(fpath, Nothing) & "_dsc.csv"
                    End If
                    ' The comment file ends the sequence and fills the bar.
                    ret = OutputCommentCSV(tfpath, sttim, edtim, rng)
                    .PBar.Value = .PBar.Maximum
                    .Refresh()
                End If

            Catch ex As Exception
                ' An exception from any step is shown once, and the remaining files are not
                ' written.
                MsgBoxEx(Me, ex.Message, MsgBoxStyle.Critical, "")
            End Try

            ' The dialog stays visible half a second after success or failure, then is disposed,
            ' since both steps sit outside the Try.
            System.Threading.Thread.Sleep(500)
            .Dispose()
        End With
    End Sub

End Class
