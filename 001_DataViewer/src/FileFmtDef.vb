' Declares byte-exact layouts for the data files: a common 60-byte header, two sub-header kinds,
' group and channel definitions, data, event, comment and sub-record entries, and composite heads
' that nest them. Every structure is sequential with Pack:=1, so its marshaled size is the plain
' running sum of its fields, and each fixed array carries a MarshalAs SizeConst and a VBFixedArray
' upper bound for the same length. A default structure value leaves those arrays Nothing, so
' records should start from Sub New, whose ReDim sizes equal the declared lengths; the composite
' heads call each nested constructor in turn.
Option Explicit On
Option Strict On

Module FileFmtDef

    '****************************************************
    '   File Format Definition
    '****************************************************


    Public Const SIZ_TIM As Integer = 6
    ''' <summary>
    ''' Equals the 32-byte length of every file-name array below (prevfmng, nextfmng, topfname,
    ''' lastfname, mngfname, prevfname, nextfname), just as SIZ_TIM equals the length of the 6-byte
    ''' fields such as update, runtime, stoptime and rectime.
    ''' </summary>
    Public Const SIZ_FNAME As Integer = 32

    '-------------------------------
    ' header
    '-------------------------------

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stHead
        ''' <summary>
        ''' VBFixedArray(15) is an upper bound, so it declares 16 elements, the same as
        ''' SizeConst:=16; the attribute pair and the ReDim in Sub New must change together or the
        ''' layout shifts.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=16), VBFixedArray(15)> Dim serialno() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32), VBFixedArray(31)> Dim softver() As Byte
        ''' <summary>
        ''' serialno and softver fill offsets 0 to 47, so the three UInt32 fields sit at 48, 52 and
        ''' 56, giving a 60-byte header.
        ''' </summary>
        Dim filever As UInt32
        Dim filetyp As UInt32
        Dim subsize As UInt32

        ''' <summary>
        ''' Marshaling an embedded ByValArray expects exactly SizeConst elements, so these ReDim
        ''' lengths are part of the file format, not just defaults.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            ReDim serialno(16 - 1)
            ReDim softver(32 - 1)
        End Sub

    End Structure


    '-------------------------------
    ' sub header ( Manual trend / monitor )
    '-------------------------------

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stSubHedMng
        ''' <summary>
        ''' Laid out back to back: three 6-byte fields, four 32-byte fields and two count bytes make
        ''' 148 bytes, with reccntinp at offset 146 and reccntcal at 147.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim update() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32), VBFixedArray(31)> Dim prevfmng() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32), VBFixedArray(31)> Dim nextfmng() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim runtime() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim stoptime() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32), VBFixedArray(31)> Dim topfname() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32), VBFixedArray(31)> Dim lastfname() As Byte
        Dim reccntinp As Byte
        Dim reccntcal As Byte

        Public Sub New(ByVal n As Integer)
            ReDim update(6 - 1)
            ReDim prevfmng(32 - 1)
            ReDim nextfmng(32 - 1)
            ReDim runtime(6 - 1)
            ReDim stoptime(6 - 1)
            ReDim topfname(32 - 1)
            ReDim lastfname(32 - 1)
        End Sub

    End Structure

    '-------------------------------
    ' sub header ( Trend )
    '-------------------------------

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stSubHedTrd
        ''' <summary>
        ''' Three 6-byte fields at offsets 0, 6 and 12, three 32-byte fields at 18, 50 and 82,
        ''' RecCyc and SavCyc at 114 and 115, then recsize at 116 and reccnt at 120, for 124 bytes.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim update() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim runtime() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim stoptime() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32), VBFixedArray(31)> Dim mngfname() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32), VBFixedArray(31)> Dim prevfname() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32), VBFixedArray(31)> Dim nextfname() As Byte
        Dim RecCyc As Byte
        Dim SavCyc As Byte
        Dim recsize As UInt32
        Dim reccnt As UInt32

        ''' <summary>
        ''' Builds all six byte arrays at their declared lengths; the two Byte and two UInt32 fields
        ''' are plain values and need no allocation.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            ReDim update(6 - 1)
            ReDim runtime(6 - 1)
            ReDim stoptime(6 - 1)
            ReDim mngfname(32 - 1)
            ReDim prevfname(32 - 1)
            ReDim nextfname(32 - 1)
        End Sub

    End Structure


    '------------------------------------------------
    ' Trd/Grp Data Format Definition
    ' Grp/Ch Definition
    '------------------------------------------------

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stTrdGrpFmt
        ''' <summary>
        ''' 12 chno bytes and a 24-byte grpname put tag at offset 36 and flg at 37, 38 bytes per
        ''' group; stMainTrd holds 6 of these and stSubTrd holds one.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=12), VBFixedArray(11)> Dim chno() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=24), VBFixedArray(23)> Dim grpname() As Byte
        Dim tag As Byte
        Dim flg As Byte

        Public Sub New(ByVal n As Integer)
            ReDim chno(12 - 1)
            ReDim grpname(24 - 1)
        End Sub
    End Structure

    '-----------------------------------------------------------------------------
    ' Trd Data Format Definition
    ' CH Definition
    '-----------------------------------------------------------------------------

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stTrdChFmt
        ''' <summary>
        ''' Six single-byte settings fill offsets 0 to 5, the four Shorts fill 6 to 13, then unit
        ''' starts at 14, tagno at 22 and longtag at 30, giving 82 bytes per channel.
        ''' </summary>
        Dim rngcode As Byte
        Dim rectyp As Byte          ' ｻﾝﾌﾟﾘﾝｸﾞ ='
        Dim burnout As Byte
        Dim scaling As Byte         ' Trend wave advance or delayed option file data area 
        Dim colorno As Byte         ' 0-8   
        Dim decpt As Byte           ' ﾃﾞｨｼﾞｯﾄ数
        Dim recrngL As Short        ' 記録範囲下
        Dim recrngH As Short        ' 記録範囲上
        Dim dsprngL As Short        ' 表示範囲下
        Dim dsprngH As Short        ' 表示範囲上
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=8), VBFixedArray(7)> Dim unit() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=8), VBFixedArray(7)> Dim tagno() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=52), VBFixedArray(51)> Dim longtag() As Byte

        ''' <summary>
        ''' Only the three byte arrays need allocating; the Byte and Short settings are already zero
        ''' in a new value.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            ReDim unit(8 - 1)
            ReDim tagno(8 - 1)
            ReDim longtag(52 - 1)
        End Sub

    End Structure

    '------------------------------------------------------------------------
    ' Trend Group Data Format Definition
    '------------------------------------------------------------------------

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stTrdRec
        ''' <summary>
        ''' rectime fills offsets 0 to 5 and data1 and data2 take 6 and 7, so the 96 Shorts occupy
        ''' 192 bytes from offset 8, 200 bytes per record.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim rectime() As Byte
        Dim data1 As Byte                                               '20130805追加
        Dim data2 As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=96), VBFixedArray(95)> Dim dat() As Short

        Public Sub New(ByVal n As Integer)
            ReDim rectime(6 - 1)
            ReDim dat(96 - 1)
        End Sub

    End Structure

    '------------------------------------------------------------------------
    ' Event Message Definic Format Definition
    '------------------------------------------------------------------------
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stEvtMsg
        ''' <summary>
        ''' Sixteen bytes per entry; stMainEvt holds 20 of them, 320 bytes in all.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=16), VBFixedArray(15)> Dim s() As Byte

        Public Sub New(ByVal n As Integer)
            ReDim s(16 - 1)
        End Sub

    End Structure

    '------------------------------------------------------------------------
    ' Event File Definic Format Definition
    ' Total 12 bytes
    '------------------------------------------------------------------------
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stEvtRec
        ''' <summary>
        ''' rectime takes offsets 0 to 5, the four single bytes 6 to 9 and rsv 10 and 11, so ridx
        ''' begins at offset 12.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim rectime() As Byte
        Dim evttyp As Byte                                              ' 0:free 1:alm 2:evt
        Dim evtno As Byte
        Dim almlv As Byte                                               ' 0:no 1:L 2:H
        Dim evtsts As Byte                                              ' 0:off 1:on
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=2), VBFixedArray(1)> Dim rsv() As Byte
        Dim ridx As Integer

        ''' <summary>
        ''' Both arrays must be allocated at their declared lengths, including the two-element rsv,
        ''' or the record cannot be marshaled with its fixed layout.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            ReDim rectime(6 - 1)
            ReDim rsv(2 - 1)
        End Sub
    End Structure

    '------------------------------------------------------------------------
    ' Cmt File Definic Format Definition
    '------------------------------------------------------------------------
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stCmtRec
        ''' <summary>
        ''' rectime, chid and cmttyp take 8 bytes and rsv 4 more, so msg starts at offset 12 and the
        ''' whole record is 64 bytes.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim rectime() As Byte
        Dim chid As Byte
        Dim cmttyp As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4), VBFixedArray(3)> Dim rsv() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=52), VBFixedArray(51)> Dim msg() As Byte

        Public Sub New(ByVal n As Integer)
            ReDim rectime(6 - 1)
            ReDim rsv(4 - 1)
            ReDim msg(52 - 1)
        End Sub

    End Structure

    ''' <summary>
    ''' Subrecize Definition
    ''' </summary>

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stSubRec
        ''' <summary>
        ''' rectime, msec and rsv take 8 bytes, so the 24 Shorts (48 bytes) start at offset 8 and
        ''' the record is 56 bytes.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim rectime() As Byte
        Dim msec As Byte
        Dim rsv As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=24), VBFixedArray(23)> Dim dat() As Short

        Public Sub New(ByVal n As Integer)
            ReDim rectime(6 - 1)
            ReDim dat(24 - 1)
        End Sub

    End Structure

    ''' <summary>
    ''' Trd Main Data Format Definition
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stMainMng
        ''' <summary>
        ''' The 60-byte stHead and 148-byte stSubHedMng put dat at offset 208; 48 two-byte
        ''' stMngTrdFmt entries then make 304 bytes.
        ''' </summary>
        Dim hed As stHead
        Dim subhed As stSubHedMng
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=48), VBFixedArray(47)> Dim dat() As stMngTrdFmt

        ''' <summary>
        ''' Builds both headers through their constructors so their byte arrays exist; stMngTrdFmt
        ''' holds only bytes, so a plain New per entry is already complete.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            hed = New stHead(0)
            subhed = New stSubHedMng(0)
            ReDim dat(48 - 1)
            For i As Integer = 0 To dat.Length - 1
                dat(i) = New stMngTrdFmt
            Next
        End Sub

    End Structure

    ''' <summary>
    ''' Trd Main Data Format Definition
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stMainTrd
        ''' <summary>
        ''' stHead (60) and stSubHedTrd (124) put grp at offset 184; 6 × 38 = 228 bytes of groups
        ''' put ch at 412, and 48 × 82 = 3936 bytes of channels bring the total to 4348 bytes.
        ''' </summary>
        Dim hed As stHead
        Dim subhed As stSubHedTrd
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=6), VBFixedArray(5)> Dim grp() As stTrdGrpFmt
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=48), VBFixedArray(47)> Dim ch() As stTrdChFmt

        ''' <summary>
        ''' Every group and channel owns byte arrays, so each element is built with its own
        ''' constructor; a default element left in the array would have Nothing where the layout
        ''' needs fixed-length arrays.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            hed = New stHead(0)
            subhed = New stSubHedTrd(0)
            ReDim grp(6 - 1)
            For i As Integer = 0 To grp.Length - 1
                grp(i) = New stTrdGrpFmt(0)
            Next
            ReDim ch(48 - 1)
            For i As Integer = 0 To ch.Length - 1
                ch(i) = New stTrdChFmt(0)
            Next
        End Sub

    End Structure

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stMainEvt
        ''' <summary>
        ''' Uses the same stSubHedTrd sub-header as stMainTrd; 60 + 124 + 20 × 16 gives 504 bytes,
        ''' with msg starting at offset 184.
        ''' </summary>
        Dim hed As stHead
        Dim subhed As stSubHedTrd
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=20), VBFixedArray(19)> Dim msg() As stEvtMsg

        Public Sub New(ByVal n As Integer)
            hed = New stHead(0)
            subhed = New stSubHedTrd(0)
            ReDim msg(20 - 1)
            For i As Integer = 0 To msg.Length - 1
                msg(i) = New stEvtMsg(0)
            Next
        End Sub

    End Structure

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stMainCmt
        ''' <summary>
        ''' Just the two headers, 60 + 124 = 184 bytes.
        ''' </summary>
        Dim hed As stHead
        Dim subhed As stSubHedTrd

        Public Sub New(ByVal n As Integer)
            hed = New stHead(0)
            subhed = New stSubHedTrd(0)
        End Sub
    End Structure

    ''' <summary>
    ''' Trd Main Data Format Definition
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stSubMng
        ''' <summary>
        ''' Same headers as stMainMng but with 12 entries instead of 48: 60 + 148 + 24 = 232 bytes.
        ''' </summary>
        Dim hed As stHead
        Dim subhed As stSubHedMng
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=12), VBFixedArray(11)> Dim dat() As stMngTrdFmt

        Public Sub New(ByVal n As Integer)
            hed = New stHead(0)
            subhed = New stSubHedMng(0)
            ReDim dat(12 - 1)
            For i As Integer = 0 To dat.Length - 1
                dat(i) = New stMngTrdFmt
            Next
        End Sub

    End Structure

    ''' <summary>
    ''' Trd Main Data Format Definition
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stSubTrd
        ''' <summary>
        ''' A single group replaces stMainTrd's array: 60 + 124 + 38 puts ch at offset 222, and 12 ×
        ''' 82 = 984 bytes of channels bring the total to 1206 bytes.
        ''' </summary>
        Dim hed As stHead
        Dim subhed As stSubHedTrd
        Dim grp As stTrdGrpFmt
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=12), VBFixedArray(11)> Dim ch() As stTrdChFmt

        Public Sub New(ByVal n As Integer)
            hed = New stHead(0)
            subhed = New stSubHedTrd(0)
            grp = New stTrdGrpFmt(0)
            ReDim ch(12 - 1)
            For i As Integer = 0 To ch.Length - 1
                ch(i) = New stTrdChFmt(0)
            Next
        End Sub

    End Structure

    ''' <summary>
    ''' Trd & Mng Detail Format 
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure stMngTrdFmt
        ''' <summary>
        ''' Two bytes per entry and no arrays, so a default value already matches the layout and no
        ''' constructor is needed.
        ''' </summary>
        Dim chno As Byte
        Dim rectyp As Byte
    End Structure

End Module
