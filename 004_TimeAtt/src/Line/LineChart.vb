Namespace Line
    ''' <summary>
    ''' Points joined in the order they are added. Horizontal runs the points from left to right with
    ''' the values upward; Vertical runs them from top to bottom with the values to the right.
    ''' </summary>
    Public Class LineChart
        Inherits Base.BaseChart
        Public Alignment As Base.b_LineTypes = Base.b_LineTypes.Horizontal
        Public LinePlotCollection As New List(Of Base.BaseChunk)

        Public Overrides ReadOnly Property ChartType() As Base.b_ChartType
            Get
                Return Base.b_ChartType.Line
            End Get
        End Property

        Public Overrides ReadOnly Property Chunks() As IList(Of Base.BaseChunk)
            Get
                Return LinePlotCollection
            End Get
        End Property
    End Class
End Namespace
