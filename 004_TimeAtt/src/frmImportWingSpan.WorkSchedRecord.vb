' Declares a private data holder nested in the import form that groups a key, a count, a date,
' text, a line number and a list of strings.
Option Compare Text
Imports System.Data.OleDb
Imports ClosedXML
Imports ClosedXML.Excel
Imports Newtonsoft.Json
Partial Public Class frmImportWingSpan
    Inherits Form

    Private Class Cls_WORKSCHED
        Public PK As String
        Public TotalSeq As Integer
        Public EffectiveDate As Date
        Public TXT As String
        Public Line As Integer
        ''' <summary>
        ''' Created along with each instance, so callers can add to ShiftList at once without a null
        ''' check unless it is reassigned.
        ''' </summary>
        Public ShiftList As New List(Of String)

    End Class
End Class
