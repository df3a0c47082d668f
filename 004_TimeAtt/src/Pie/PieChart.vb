Imports TimeAtt.Base
Namespace Pie
    ''' <summary>
    ''' Slices share the circle by their values. Thickness is the depth of the pie's edge drawn below it.
    ''' </summary>
    Public Class PieChart
        Inherits BaseChart
        Public Diameter As Integer = 150
        Public Thickness As Integer
        Public PieSliceCollection As New List(Of BaseChunk)

        Public Overrides ReadOnly Property ChartType() As b_ChartType
            Get
                Return b_ChartType.Pie
            End Get
        End Property

        Public Overrides ReadOnly Property Chunks() As IList(Of BaseChunk)
            Get
                Return PieSliceCollection
            End Get
        End Property
    End Class
End Namespace
