' Holds the state of a form that shows records read from a file: layout constants, zoom and
' display switches, index ranges, touch and mouse positions, print-job state and the file's parsed
' structures. It also releases the designer's component container when the form is disposed.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormRecord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods of this class handle these columns' events through Handles clauses.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private icoInf() As stIconInf
    Private Const CH_HI As Integer = 27
    Private Const CH_WID As Integer = 60
    Private Const GRH_MRG As Integer = 10
    Private Const INST_MAX As Integer = 1000

    Public FilePath As String

    ''' <summary>
    ''' These public fields can be set by other code before the form is shown; each starts at its
    ''' type's default, 0 or False.
    ''' </summary>
    Public LayoutNo As Integer
    Public zoomX As Integer
    Public zoomY As Single
    Public ZoomSel As Integer
    Public zoomRate As Single
    Public dspAlm As Boolean
    Public dspEvt As Boolean
    Public dspCmt As Boolean
    Public InstVisible As Boolean
    Public EvtVisible As Boolean
    Public flgTouch As Boolean

    Public RecCnt As Integer

    Private flg As Integer
    Private DateFmt As Integer
    Private StIdx As Integer
    Private EdIdx As Integer
    Private bakStIdx As Integer
    Private bakEdIdx As Integer
    Private TouchX1 As Integer
    Private TouchX2 As Integer
    Private startX As Integer
    Private startY As Integer

    Private curArrow As String
    Private curMove As String

    Private GrpCnt As Integer
    Private CurGrp As Integer

    Private fDir As String

    Private UseCh As Integer
    Private MouseFlg As Boolean

    Private OPT_BG_CL As System.Drawing.Color
    Private OPT_GRID_CL As System.Drawing.Color

    ''' <summary>
    ''' The print document, page image and page counters are kept as fields so their values persist
    ''' between calls.
    ''' </summary>
    Private dlgRead As DlgReading
    Private PrintDoc As System.Drawing.Printing.PrintDocument
    Private imgPrint As Bitmap
    Private PrintPageMax As Integer
    Private CurrentPage As Integer

    Private staticASFactor As SizeF

    Private BtnSclCH() As Button
    Private RadioGrp() As RadioButton
    Private PnlGrh As Panel

    '読込んだデータ
    Private fMainMng As FileFmtDef.stMainMng
    Private fMainTrd As FileFmtDef.stMainTrd
    Private fMainEvt As FileFmtDef.stMainEvt
    Private fMainCmt As FileFmtDef.stMainCmt
    Private fEvtRec() As FileFmtDef.stEvtRec
    Private fSubMng As FileFmtDef.stSubMng
    Private fSubTrd As FileFmtDef.stSubTrd

    ''' <summary>
    ''' Display-side structures are kept apart from the file-side ones declared above.
    ''' </summary>
    Private fDispRec() As DispFmtDef.stDispRec
    Private fDispCmt() As DispFmtDef.stDispCmt
    Private fLink As DispFmtDef.stLinkData

    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the components throws.
        Try
            ' The container is Nothing when no designer components were created, and managed
            ' objects are released only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
End Class
