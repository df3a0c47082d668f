' Declares a private record holding a key, sequence count, effective date, text, line number and
' shift strings, with case-insensitive string comparison throughout.
Option Compare Text

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports ClosedXML.Excel

Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    Private Class Cls_WORKSCHED
        Public PK As String
        Public TotalSeq As Integer
        Public EffectiveDate As Date
        Public TXT As String
        Public Line As Integer
        ''' <summary>
        ''' Created with each instance, so it starts empty rather than Nothing.
        ''' </summary>
        Public ShiftList As New List(Of String)
    End Class


End Class
