Imports TimeAtt.Base
Namespace Bar
    ''' <summary>
    ''' Bars in the order they are added. Alignment tells the side the bars stand on.
    ''' </summary>
    Public Class BarChart
        Inherits BaseChart
        Public Alignment As b_BarTypes = b_BarTypes.VerticalBottom
        Public BarSliceCollection As New List(Of BaseChunk)

        Public Overrides ReadOnly Property ChartType() As b_ChartType
            Get
                Return b_ChartType.Bar
            End Get
        End Property

        Public Overrides ReadOnly Property Chunks() As IList(Of BaseChunk)
            Get
                Return BarSliceCollection
            End Get
        End Property
    End Class
End Namespace
