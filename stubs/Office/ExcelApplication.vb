' Stands in for Microsoft Excel's automation objects (Microsoft.Office.Interop.Excel): the Excel
' application, its Workbooks collection and one Workbook. Excel is a host program that cannot be had
' here. The workbook really holds what is written to it, in a ClosedXML workbook, and SaveAs writes
' it as an .xlsx; Workbooks.Open reads one the same way.

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' The Excel application. CreateObject("Excel.Application") and New Application() both give one.
    ''' </summary>
    <ProgId("Excel.Application")>
    Public Class Application

        Private ReadOnly _workbooks As New Workbooks()
        Private _visible As Boolean

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        ''' <summary>
        ''' Excel shows its open workbooks when made visible. The stand-in has no window: each open
        ''' workbook is written to its file (one never saved goes to BookN.xlsx in the temp folder)
        ''' and handed to the program the desktop opens .xlsx files with, where there is one.
        ''' </summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Not value Then Return
                For Each book As Workbook In _workbooks.Items
                    book.Save()
                    Try
                        Process.Start(book.FullName)
                    Catch ex As Exception
                    End Try
                Next
            End Set
        End Property

        ''' <summary>Excel asks before it drops unsaved work unless this is off; the stand-in never asks.</summary>
        Public Property DisplayAlerts As Boolean

        ''' <summary>Closes every workbook without saving.</summary>
        Public Sub Quit()
            _workbooks.Close()
        End Sub

        ''' <summary>Excel saves its window layout here; the stand-in has none.</summary>
        Public Sub SaveWorkspace(Optional Filename As Object = Nothing)
        End Sub

    End Class

    ''' <summary>The creatable class behind Application.</summary>
    Public Class ApplicationClass
        Inherits Application
    End Class

    ''' <summary>The workbooks open in one Application.</summary>
    Public Class Workbooks

        Friend ReadOnly Items As New List(Of Workbook)
        Private Shared _created As Integer

        ''' <summary>A new workbook named Book1, Book2, ... with one empty sheet named Sheet1; the number counts on across the program.</summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            _created += 1
            Dim xl As New XLWorkbook()
            xl.Worksheets.Add("Sheet1")
            Dim book As New Workbook(Me, xl, Path.Combine(Path.GetTempPath(), "Book" & _created & ".xlsx"))
            Items.Add(book)
            Return book
        End Function

        ''' <summary>Opens an existing .xlsx through ClosedXML.</summary>
        Public Function Open(Filename As String) As Workbook
            Dim full As String = Path.GetFullPath(Filename)
            Dim book As New Workbook(Me, New XLWorkbook(full), full)
            Items.Add(book)
            Return book
        End Function

        ''' <summary>Closes every open workbook without saving.</summary>
        Public Sub Close()
            For Each book As Workbook In Items.ToArray()
                book.Close()
            Next
        End Sub

    End Class

    ''' <summary>One workbook, held in a ClosedXML workbook.</summary>
    Public Class Workbook

        Private ReadOnly _owner As Workbooks
        Friend ReadOnly Xl As XLWorkbook
        Private ReadOnly _sheets As Sheets
        Friend FullName As String

        Friend Sub New(owner As Workbooks, xl As XLWorkbook, fullName As String)
            _owner = owner
            Me.Xl = xl
            Me.FullName = fullName
            _sheets = New Sheets(Me)
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        ''' <summary>Writes the workbook to Filename as an .xlsx; later saves go to the same file.</summary>
        Public Sub SaveAs(Filename As Object)
            FullName = Path.GetFullPath(CStr(Filename))
            Xl.SaveAs(FullName)
        End Sub

        Friend Sub Save()
            Xl.SaveAs(FullName)
        End Sub

        ''' <summary>Closes the workbook without saving it (SaveChanges, as Excel's Close(False) passes it, changes nothing).</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            _owner.Items.Remove(Me)
            Xl.Dispose()
        End Sub

    End Class

End Namespace
