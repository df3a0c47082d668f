Partial Public Class FrmSavepath
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One entry of an error list, holding only a Person string.
    ''' </summary>
    Public Class ListError
        Public Person As String
    End Class

End Class
