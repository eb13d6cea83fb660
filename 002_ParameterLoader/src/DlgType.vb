' Shows one button per entry of InpTypTbl, labelled with the entry's type and range, and gives
' focus to the button at index tno. A click stores that button's Tag code in tno and closes the
' dialog with OK, so callers set tno before showing it and read tno afterwards.
Imports System.Globalization
Public Class DlgType
    Public tno As Integer
    Dim BtnTyp() As Button

    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(gCulture)
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub DlgType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BtnTyp = CType(GetControlArrayByName(Me, "BtnTyp"), Button())
        'BtnTyp()に対しイベントを設定
        Dim i As Integer
        For i = 0 To BtnTyp.Length - 1
            AddHandler BtnTyp(i).Click, AddressOf BtnTyp_Click
        Next i
        For i = 0 To BtnTyp.Length - 1
            With InpTypTbl(i)
                BtnTyp(i).Text = .typ & vbCrLf & GetRangeStr(.rngL, .rngH, strTo)
                BtnTyp(i).Tag = .code
                BtnTyp(i).TabIndex = i
            End With
        Next i
        ' Here tno is a button index, so it must lie between 0 and BtnTyp.Length - 1.
        BtnTyp(tno).Select()

    End Sub

    Private Sub BtnTyp_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim i As Integer
        For i = 0 To BtnTyp.Length - 1
            If BtnTyp(i).Equals(sender) = True Then
                ' After a click, tno holds the entry's code taken from Tag, not the button index.
                tno = BtnTyp(i).Tag
                Exit For
            End If
        Next
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

End Class
