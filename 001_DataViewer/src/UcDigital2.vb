''' <summary>
''' Shows three strings on the control: setting ch, pv or unit writes straight into the Text of
''' LblCh, LblPV or LblUnit, and none can be read back.
''' </summary>
Public Class UcDigital2

    Public WriteOnly Property ch As String
        Set(ByVal value As String)
            LblCh.Text = value
        End Set
    End Property

    Public WriteOnly Property pv As String
        Set(ByVal value As String)
            LblPV.Text = value
        End Set
    End Property

    Public WriteOnly Property unit As String
        Set(ByVal value As String)
            LblUnit.Text = value
        End Set
    End Property
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

    End Sub
End Class
