Imports System.Drawing
Imports Xunit

Public Class GrayImageTests

    <Fact>
    Public Sub EveryPixelTurnsToItsGreyLevelAndBlackBecomesTransparent()
        Dim source As New Bitmap(16, 16)
        Using g As Graphics = Graphics.FromImage(source)
            g.Clear(Color.FromArgb(200, 100, 50))
        End Using
        source.SetPixel(5, 5, Color.Black)
        Dim target As New Bitmap(20, 20)
        Using g As Graphics = Graphics.FromImage(target)
            g.Clear(Color.White)
            PandaBar.Global.System.DrawGrayImage(g, source, 2, 2)
        End Using

        ' 0.212671 * 200 + 0.71516 * 100 + 0.072169 * 50 = 117.7, at the corners as in the middle.
        For Each p As Point In {New Point(2, 2), New Point(17, 17), New Point(10, 3)}
            Dim c As Color = target.GetPixel(p.X, p.Y)
            Assert.InRange(CInt(c.R), 117, 118)
            Assert.Equal(c.R, c.G)
            Assert.Equal(c.R, c.B)
        Next
        Assert.Equal(Color.White.ToArgb, target.GetPixel(7, 7).ToArgb)
        ' The caller's bitmap keeps its colours.
        Assert.Equal(Color.FromArgb(200, 100, 50).ToArgb, source.GetPixel(0, 0).ToArgb)
    End Sub

    <Fact>
    Public Sub SemiTransparentPixelsKeepTheirTransparency()
        Dim source As New Bitmap(16, 16)
        Using g As Graphics = Graphics.FromImage(source)
            g.Clear(Color.FromArgb(128, 255, 255, 255))
        End Using
        Dim target As New Bitmap(20, 20)
        Using g As Graphics = Graphics.FromImage(target)
            g.Clear(Color.Red)
            PandaBar.Global.System.DrawGrayImage(g, source, 2, 2)
        End Using

        ' Half-transparent white over red gives pink, not white.
        Dim c As Color = target.GetPixel(10, 10)
        Assert.Equal(255, CInt(c.R))
        Assert.InRange(CInt(c.G), 120, 135)
    End Sub

End Class
