''' <summary>
''' One entry of an error list, holding only a Person string. The import screens (FrmSavepath,
''' frmImportAllowExp0) collect the rows they could not take in such lists.
''' </summary>
Public Class ListError
    Public Person As String
End Class
