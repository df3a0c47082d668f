' Stands in for the report engine's shared types (namespace CrystalDecisions.Shared) the report code uses:
' the table log-on details and the paper and export choices. Only the members the files call.
Namespace CrystalDecisions.Shared

    ''' <summary>Server, database and login a report table reads from.</summary>
    Public Class ConnectionInfo
        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""
        Public Property IntegratedSecurity As Boolean
    End Class

    Public Class TableLogOnInfo
        Public ReadOnly Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Enum PaperSize
        PaperLegal = 5
    End Enum

    Public Enum PaperOrientation
        Landscape = 2
    End Enum

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

End Namespace
