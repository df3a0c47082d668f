' Stands in for Microsoft Excel's automation objects (Microsoft.Office.Interop.Excel): the Sheets
' collection of a workbook and one Worksheet, each over a ClosedXML worksheet.

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>The sheets of one workbook.</summary>
    Public Class Sheets

        Private ReadOnly _book As Workbook

        Friend Sub New(book As Workbook)
            _book = book
        End Sub

        ''' <summary>A sheet by name, in any case as Excel allows, or by 1-based position.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Return New Worksheet(_book.Xl.Worksheets.First(Function(w) String.Equals(w.Name, CStr(Index), StringComparison.OrdinalIgnoreCase)))
                End If
                Return New Worksheet(_book.Xl.Worksheet(CInt(Index)))
            End Get
        End Property

    End Class

    ''' <summary>One sheet of a workbook.</summary>
    Public Class Worksheet

        Friend ReadOnly Xl As IXLWorksheet

        Friend Sub New(ws As IXLWorksheet)
            Xl = ws
        End Sub

        ''' <summary>All cells of the sheet; Cells(row, column) is one cell.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber)
            End Get
        End Property

        ''' <summary>All columns of the sheet.</summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber)
            End Get
        End Property

        ''' <summary>Range("A1") or Range("A1", "Z9"): the block between the two corners given by address.</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a As IXLAddress = Xl.Cell(CStr(Cell1)).Address
                Dim b As IXLAddress = If(Cell2 Is Nothing, a, Xl.Cell(CStr(Cell2)).Address)
                Return New Range(Me, Math.Min(a.RowNumber, b.RowNumber), Math.Min(a.ColumnNumber, b.ColumnNumber),
                                 Math.Max(a.RowNumber, b.RowNumber), Math.Max(a.ColumnNumber, b.ColumnNumber))
            End Get
        End Property

    End Class

End Namespace
