Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit

Public Class ToolBarTests

    Private Class TestToolBar
        Inherits Tiger.ToolBar
        Public Sub ClickAt(ByVal p As Point)
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
        End Sub
        Public Function Paint() As Bitmap
            Dim bmp As New Bitmap(Width, Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                OnPaint(New PaintEventArgs(g, ClientRectangle))
            End Using
            Return bmp
        End Function
    End Class

    Private Shared Function NewToolBar() As TestToolBar
        Dim tlb As New TestToolBar With {.ButtonSize = New Size(36, 49), .Size = New Size(300, 53)}
        tlb.Buttons.Add(New ToolBarButton("Add") With {.Tag = "1"})
        tlb.Buttons.Add(New ToolBarButton("Edit") With {.Tag = "2"})
        Return tlb
    End Function

    <Fact>
    Public Sub ButtonClickReachesTheHandlerWithTheButtonClicked()
        Dim tlb As TestToolBar = NewToolBar()
        Dim got As ToolBarButton = Nothing
        AddHandler tlb.ButtonClick, Sub(s As Object, e As ToolBarButtonClickEventArgs) got = e.Button

        Dim r As Rectangle = tlb.Buttons(1).Rectangle
        tlb.ClickAt(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))

        Assert.Same(tlb.Buttons(1), got)
    End Sub

    <Fact>
    Public Sub BackgroundRunsFromStartColorToEndColor()
        Dim tlb As TestToolBar = NewToolBar()
        tlb.StartColor = Color.White
        tlb.EndColor = Color.Blue
        tlb.Gradient = Drawing2D.LinearGradientMode.Vertical

        Dim bmp As Bitmap = tlb.Paint()

        Dim top As Color = bmp.GetPixel(290, 0)
        Dim bottom As Color = bmp.GetPixel(290, 52)
        Assert.True(top.R > 240 AndAlso top.G > 240, top.ToString)
        Assert.True(bottom.R < 15 AndAlso bottom.B > 240, bottom.ToString)
    End Sub

End Class
