Namespace Bar
    ''' <summary>
    ''' Bars in the order they are added. Alignment tells the side the bars stand on.
    ''' </summary>
    Public Class BarChart
        Inherits Base.BaseChart
        Public Alignment As Base.b_BarTypes = Base.b_BarTypes.VerticalBottom
        Public BarSliceCollection As New List(Of Base.BaseChunk)

        Public Overrides ReadOnly Property ChartType() As Base.b_ChartType
            Get
                Return Base.b_ChartType.Bar
            End Get
        End Property

        Public Overrides ReadOnly Property Chunks() As IList(Of Base.BaseChunk)
            Get
                Return BarSliceCollection
            End Get
        End Property
    End Class
End Namespace
