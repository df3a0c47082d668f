Imports System.Drawing

''' <summary>
''' The charts the graph screen draws: bar alignment and scaling, the pie's shares, the line's
''' points, and the key listing only the slices that carry a text.
''' </summary>
Public Class ChartTests
    Private Shared Function NewBar(ByVal Alignment As Base.b_BarTypes) As Bar.BarChart
        Dim c As New Bar.BarChart With {.Alignment = Alignment, .AutoSize = False, .ImageSize = New Size(100, 100), .Color = Color.White}
        c.BarSliceCollection.Add(New Bar.BarSlice(1, Color.Red, "0.A = 1"))
        c.BarSliceCollection.Add(New Bar.BarSlice(4, Color.Blue, "1.B = 4"))
        Return c
    End Function

    <Fact>
    Public Sub BarsStandOnTheBottomScaledToTheLargest()
        Dim img As Bitmap = New Render().DrawChart(NewBar(Base.b_BarTypes.VerticalBottom))
        ' The left bar (1 of 4) is a quarter high, the right bar fills the height.
        Assert.Equal(Color.Red.ToArgb(), img.GetPixel(30, 85).ToArgb())
        Assert.Equal(Color.White.ToArgb(), img.GetPixel(30, 20).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), img.GetPixel(70, 15).ToArgb())
    End Sub

    <Fact>
    Public Sub HorizontalRightBarsGrowFromTheRightEdge()
        Dim img As Bitmap = New Render().DrawChart(NewBar(Base.b_BarTypes.HorizontalRight))
        Assert.Equal(Color.Red.ToArgb(), img.GetPixel(85, 30).ToArgb())
        Assert.Equal(Color.White.ToArgb(), img.GetPixel(20, 30).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), img.GetPixel(15, 70).ToArgb())
    End Sub

    <Fact>
    Public Sub PieSlicesShareTheCircleByValue()
        Dim c As New Pie.PieChart With {.AutoSize = False, .ImageSize = New Size(120, 120), .Diameter = 100, .Color = Color.White}
        c.PieSliceCollection.Add(New Pie.PieSlice(3, Color.Red, "a"))
        c.PieSliceCollection.Add(New Pie.PieSlice(1, Color.Blue, "b"))
        Dim img As Bitmap = New Render().DrawChart(c)
        ' From the top, clockwise: red takes three quarters, blue the top-left quarter.
        Assert.Equal(Color.Red.ToArgb(), img.GetPixel(80, 40).ToArgb())
        Assert.Equal(Color.Red.ToArgb(), img.GetPixel(40, 80).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), img.GetPixel(40, 40).ToArgb())
    End Sub

    <Fact>
    Public Sub LinePointsRunAcrossWithValuesUpward()
        Dim c As New Line.LineChart With {.Alignment = Base.b_LineTypes.Horizontal, .AutoSize = False, .ImageSize = New Size(120, 100)}
        Dim a As New Line.LineSlice(2, Color.Red, "a")
        Dim b As New Line.LineSlice(4, Color.Blue, "b")
        c.LinePlotCollection.Add(a)
        c.LinePlotCollection.Add(b)
        Dim img As Bitmap = New Render().DrawChart(c)
        Assert.True(a.Point.X < b.Point.X)
        Assert.True(b.Point.Y < a.Point.Y)
        Assert.Equal(Color.Blue.ToArgb(), img.GetPixel(b.Point.X, b.Point.Y).ToArgb())
    End Sub

    <Fact>
    Public Sub KeyListsOnlySlicesWithText()
        Dim c As Bar.BarChart = NewBar(Base.b_BarTypes.VerticalBottom)
        Dim r As New Render
        Dim twoRows As Integer = r.DrawKey(c).Height
        c.BarSliceCollection.Add(New Bar.BarSlice(1, Color.Green, ""))
        Assert.Equal(twoRows, r.DrawKey(c).Height)
        c.BarSliceCollection.Add(New Bar.BarSlice(1, Color.Green, "2.C = 1"))
        Assert.True(r.DrawKey(c).Height > twoRows)
    End Sub
End Class
