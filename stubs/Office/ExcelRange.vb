' Stands in for Microsoft Excel's automation objects (Microsoft.Office.Interop.Excel): a Range of
' cells and its Font and Interior, reading and writing the cells of a ClosedXML worksheet.

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' A block of cells from (row1, col1) to (row2, col2). Cells(r, c) counts from the block's
    ''' top-left cell and may reach past the block, as in Excel.
    ''' </summary>
    Public Class Range

        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _row1, _col1, _row2, _col2 As Integer

        Friend Sub New(sheet As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            _sheet = sheet
            _row1 = row1
            _col1 = col1
            _row2 = row2
            _col2 = col2
        End Sub

        Private ReadOnly Property FirstCell As IXLCell
            Get
                Return _sheet.Xl.Cell(_row1, _col1)
            End Get
        End Property

        ''' <summary>The same block, to be indexed cell by cell.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return Me
            End Get
        End Property

        ''' <summary>The cell RowIndex rows down and ColumnIndex columns across, counting the top-left cell as (1, 1).</summary>
        Default Public ReadOnly Property Item(RowIndex As Object, ColumnIndex As Object) As Range
            Get
                Dim r As Integer = _row1 + CInt(RowIndex) - 1
                Dim c As Integer = _col1 + CInt(ColumnIndex) - 1
                Return New Range(_sheet, r, c, r, c)
            End Get
        End Property

        ''' <summary>One caller writes Cell(row, column).SetValue(v) for Cells(row, column).Value = v.</summary>
        Public Function Cell(row As Integer, column As Integer) As Range
            Return Item(row, column)
        End Function

        Public Sub SetValue(value As Object)
            Me.Value = value
        End Sub

        ''' <summary>
        ''' The top-left cell's value: Double, String, Boolean, Date, or Nothing when empty. Setting
        ''' stores the value in every cell of the block. A string is taken as Excel takes typed
        ''' text: a leading apostrophe keeps the rest as text, and a number becomes a number.
        ''' </summary>
        Public Property Value As Object
            Get
                Dim v As XLCellValue = FirstCell.Value
                Select Case v.Type
                    Case XLDataType.Blank
                        Return Nothing
                    Case XLDataType.Boolean
                        Return v.GetBoolean()
                    Case XLDataType.Number
                        Return v.GetNumber()
                    Case XLDataType.DateTime
                        Return v.GetDateTime()
                    Case XLDataType.TimeSpan
                        Return v.GetUnifiedNumber()
                    Case Else
                        Return v.ToString()
                End Select
            End Get
            Set(value As Object)
                For r As Integer = _row1 To _row2
                    For c As Integer = _col1 To _col2
                        Store(_sheet.Xl.Cell(r, c), value)
                    Next
                Next
            End Set
        End Property

        Private Shared Sub Store(cell As IXLCell, value As Object)
            Dim number As Double
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                cell.Value = Blank.Value
            ElseIf TypeOf value IsNot String Then
                cell.Value = XLCellValue.FromObject(value, CultureInfo.CurrentCulture)
            ElseIf CStr(value).StartsWith("'") Then
                cell.Value = CStr(value).Substring(1)
            ElseIf CStr(value).Trim() <> "" AndAlso Double.TryParse(CStr(value), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, number) Then
                cell.Value = number
            Else
                cell.Value = CStr(value)
            End If
        End Sub

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Friend ReadOnly Property Style As IXLStyle
            Get
                Return _sheet.Xl.Range(_row1, _col1, _row2, _col2).Style
            End Get
        End Property

        ''' <summary>Fits the widths of the block's columns to their contents, as far as the sheet holds values.</summary>
        Public Sub AutoFit()
            Dim last As IXLColumn = _sheet.Xl.LastColumnUsed()
            If last IsNot Nothing AndAlso last.ColumnNumber() >= _col1 Then
                _sheet.Xl.Columns(_col1, Math.Min(_col2, last.ColumnNumber())).AdjustToContents()
            End If
        End Sub

    End Class

    ''' <summary>The font of a range: each member set goes to every cell.</summary>
    Public Class Font

        Private ReadOnly _range As Range

        Friend Sub New(range As Range)
            _range = range
        End Sub

        Public WriteOnly Property Bold As Object
            Set(value As Object)
                _range.Style.Font.Bold = CBool(value)
            End Set
        End Property

        Public WriteOnly Property Size As Object
            Set(value As Object)
                _range.Style.Font.FontSize = CDbl(value)
            End Set
        End Property

    End Class

    ''' <summary>The fill of a range. Color is an OLE colour (red + green * 256 + blue * 65536).</summary>
    Public Class Interior

        Private ReadOnly _range As Range

        Friend Sub New(range As Range)
            _range = range
        End Sub

        Public WriteOnly Property Color As Object
            Set(value As Object)
                Dim c As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(CInt(value))
                _range.Style.Fill.BackgroundColor = XLColor.FromArgb(c.R, c.G, c.B)
            End Set
        End Property

    End Class

End Namespace
