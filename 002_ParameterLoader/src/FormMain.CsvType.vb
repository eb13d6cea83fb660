Partial Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer-backed, so values convert directly to and from 0 and 1.
    ''' </summary>
    Public Enum CSVPRM_TYPE As Integer
        ''' <summary>
        ''' Zero, so an unassigned CSVPRM_TYPE variable defaults to this.
        ''' </summary>
        TYPE_NUM = 0
        TYPE_CHAR = 1
    End Enum

End Class
