' Defines the in-memory records the viewer fills and displays: per-channel display settings,
' per-group manual scales, print options, a linked-file description that gathers them, data rows,
' real-time buffers, comments and tag pointers. A default value of any of these structures leaves
' its arrays Nothing, so code must build them through Sub New before indexing them. stDispCh and
' stPrintOpt have no arrays and instead need Init for their strings and starting values.
' stLinkData is the hub: its constructor builds 48 stDispCh, 6 stDispGrp of 12 stManScale each,
' and one stPrintOpt.
Option Explicit On
Option Strict On

Module DispFmtDef

    '----------------------------------------------------------
    ' ch status definition
    '----------------------------------------------------------

    Public Structure stDispCh
        Dim typ As Short
        Dim cl As Color             'color
        Dim textcl As Color
        Dim dpt As Short            ' decimal pt
        Dim rngL As Short           ' 表示範囲下
        Dim rngH As Short           ' 表示範囲上
        Dim unit As String
        Dim tagno As String
        Dim longtag As String
        Dim ridx As Short
        Dim cidx As Short
        Dim recrngL As Short        ' 記録範囲下
        Dim recrngH As Short        ' 記録範囲上
        Dim burnout As Short
        Dim scaling As Short

        ''' <summary>
        ''' Sets both colours to black and the three strings to "-", so an unset channel shows a
        ''' placeholder instead of Nothing; typ, the ranges, the indexes, burnout and scaling stay
        ''' at zero.
        ''' </summary>
        Public Sub Init()
            cl = Color.Black
            textcl = Color.Black
            unit = "-"
            tagno = "-"
            longtag = "-"
        End Sub
    End Structure

    Public Structure stManScale
        Dim cno As Short                ' circuit number(0-11)
        Dim man As Short
        Dim mLo As Short
        Dim mHi As Short

        ''' <summary>
        ''' Copies the four arguments in order into cno, man, mLo and mHi, so one call fills a whole
        ''' slot.
        ''' </summary>
        Public Sub Init(ByVal a1 As Short, ByVal a2 As Short, ByVal a3 As Short, ByVal a4 As Short)
            cno = a1
            man = a2
            mLo = a3
            mHi = a4
        End Sub

    End Structure

    Public Structure stDispGrp
        Dim ch() As stManScale          ' manual scale circyt 0 base

        ''' <summary>
        ''' A default stDispGrp has ch = Nothing, so only this constructor makes ch(0) to ch(11)
        ''' usable; the 12 slots are fixed whatever n is.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            ReDim ch(12 - 1)    ' Max 12Ch / Group
        End Sub

    End Structure

    Public Structure stPrintOpt
        Public Structure stEvtOpt               ' 20130523
            Dim onoff As Integer
            Dim pos As Integer
        End Structure
        Dim typ As Integer                      ' 0:trd 1:alm tracking --> mode
        Dim pflg As Integer                     ' print option flag trd:chgrp(0:chgrp stop 1:chno tracking)
        Dim gflg As Integer                     ' manscale option
        Dim title As String
        Dim x As String
        Dim y As String
        Dim fnt As Integer
        Dim alm As stEvtOpt
        Dim msg As stEvtOpt
        Dim cmt As stEvtOpt

        ''' <summary>
        ''' Clears every option to zero or empty except fnt, which starts at 2; the three nested
        ''' stEvtOpt members are reset field by field because they have no Init of their own.
        ''' </summary>
        Public Sub Init()
            typ = 0
            pflg = 0
            gflg = 0
            title = ""
            x = ""
            y = ""
            fnt = 2
            alm.onoff = 0                        '　20130523
            alm.pos = 0
            msg.onoff = 0
            msg.pos = 0
            cmt.onoff = 0
            cmt.pos = 0
        End Sub

    End Structure

    Public Structure stLinkData
        Dim serialno As String
        Dim softversion As String
        Dim rectyp As Integer                           ' 0:trd 1:alm
        Dim reccyc As Integer                           ' Normal rec cycle
        Dim cno As Integer                              ' circuit number
        Dim ch() As stDispCh
        Dim grpflg As Boolean
        Dim grp() As stDispGrp
        Dim prevfname As String
        Dim nextfname As String
        Dim mngfname As String
        Dim fcnt As Integer
        ''' <summary>
        ''' Sized from the constructor's first argument: n = 5 gives fname(0) to fname(4), and n = 0
        ''' gives an empty array.
        ''' </summary>
        Dim fname() As String

        Dim prt As stPrintOpt

        ''' <summary>
        ''' ch(i).Init() acts on the array element itself, because elements of a structure array are
        ''' variables, so all 48 channels keep their placeholders; calling Init on a copied local
        ''' would leave the array untouched.
        ''' </summary>
        Public Sub New(ByVal n As Integer, ByVal n2 As Integer)
            ReDim ch(48 - 1)
            For i As Integer = 0 To 48 - 1
                ch(i).Init()
            Next
            ReDim grp(6 - 1)
            For i As Integer = 0 To 6 - 1
                ' Each group gets its own 12-slot array from stDispGrp's constructor; the 6 groups
                ' and 48 channels here match the group and channel counts of stMainTrd.
                grp(i) = New stDispGrp(0)
            Next
            ReDim fname(n - 1)
            prt.Init()

        End Sub

    End Structure

    Public Structure stDispRec
        Dim rectime As DateTime
        Dim msec As Byte
        Dim flgAlm As Byte                                      ' 0:n 1:HH 2:H 3:L 4:LL 5:AVE-AL 6:QA 7:QA-AL
        Dim flgEvt As Byte                                      ' 0:No Evt 1:Evt
        Dim flgCmt As Byte                                      ' 0:No Cmt 1:Cmt
        Dim CmnAlm As Byte
        Dim dat(,) As Short

        ''' <summary>
        ''' Allocates n rows of two Short values each: n = 48 gives a 48 × 2 array of 96 values, and
        ''' n = 0 gives zero rows.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            ReDim dat(n - 1, 2 - 1)
        End Sub

    End Structure

    '----------------------------------------------------------
    'Group / Tag 
    '----------------------------------------------------------

    Public Structure stGrpData
        Dim flg As Integer
        Dim gname As String
        Dim scl() As stTagData

        Public Sub New(ByVal n As Integer)
            ' scl always gets 12 stTagData entries, whatever n is.
            ReDim scl(12 - 1)
        End Sub
    End Structure

    '----------------------------------------------------------
    ' RealTime Display information
    '----------------------------------------------------------
    Public Structure stRealTimeRcd
        Dim rectime As DateTime
        Dim dat() As Short

        Public Sub New(ByVal n As Integer)
            ' dat always holds 48 values, whatever n is.
            ReDim dat(48 - 1)
        End Sub

    End Structure

    Public Structure stRealTime
        Dim sts() As Short              '0;none 1:normal 2:stopped
        Dim rcd() As stRealTimeRcd

        ''' <summary>
        ''' sts is fixed at 48 while rcd holds n records, each built with its own 48-value dat, so n
        ''' = 10 allocates 10 × 48 Shorts; n = 0 leaves rcd empty.
        ''' </summary>
        Public Sub New(ByVal n As Integer)
            ReDim sts(48 - 1)
            ReDim rcd(n - 1)
            For i As Integer = 0 To n - 1
                rcd(i) = New stRealTimeRcd(0)
            Next
        End Sub

    End Structure

    '----------------------------------------------------------
    ' Comment information
    '----------------------------------------------------------
    Public Structure stDispCmt
        Dim flg As Integer
        Dim rectime As DateTime
        Dim msec As Byte
        Dim chid As Short
        Dim dat As String
        Dim ridx As Integer
    End Structure

    '****************************************************
    ' Index Pointer Structure     TagData Starage Format
    '****************************************************
    Public Structure stTagData
        Dim idx As Integer          ' Tag index 
        Dim sts As Integer          ' Tag status ( -1 : area closed  >= 0 : open )
        Dim ch As Integer           ' CH number 0 base
    End Structure

End Module
