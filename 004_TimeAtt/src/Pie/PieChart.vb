Namespace Pie
    ''' <summary>
    ''' Slices share the circle by their values. Thickness is the depth of the pie's edge drawn below it.
    ''' </summary>
    Public Class PieChart
        Inherits Base.BaseChart
        Public Diameter As Integer = 150
        Public Thickness As Integer
        Public PieSliceCollection As New List(Of Base.BaseChunk)

        Public Overrides ReadOnly Property ChartType() As Base.b_ChartType
            Get
                Return Base.b_ChartType.Pie
            End Get
        End Property

        Public Overrides ReadOnly Property Chunks() As IList(Of Base.BaseChunk)
            Get
                Return PieSliceCollection
            End Get
        End Property
    End Class
End Namespace
