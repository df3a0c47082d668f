Imports System.Drawing
Imports System.Windows.Forms
Imports PandaBar.UI
Imports Xunit

Public Class PToolBarTests

    ''' <summary>Exposes the mouse handlers so a click can be sent without a screen.</summary>
    Private Class ClickableToolBar
        Inherits PToolBar
        Public Sub ClickAt(ByVal p As Point)
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
        End Sub
    End Class

    ''' <summary>A band of three 24 px buttons, 8 + 72 + 8 = 88 px wide.</summary>
    Private Shared Function NewBand() As PToolBarBand
        Dim band As New PToolBarBand
        For i As Integer = 1 To 3
            band.Items.Add(New PToolBarItem)
        Next
        Return band
    End Function

    <Fact>
    Public Sub BandsShareARowUntilItOverflowsAndItemsFollowTheirBand()
        Dim bar As New PToolBar With {.Width = 150}
        Dim a As PToolBarBand = bar.Bands.Add(NewBand())
        Dim b As PToolBarBand = bar.Bands.Add(NewBand())
        Dim c As PToolBarBand = bar.Bands.Add(NewBand())

        ' a fits, so b joins row 1 packed after it (and overflows it); c opens row 2.
        Assert.Equal(88, a.Width)
        Assert.Equal({1, 1, 2}, {a.Layer, b.Layer, c.Layer})
        Assert.Equal({0, 88, 0}, {a.Left(), b.Left(), c.Left()})
        Assert.Equal(2, bar.Layers)
        Assert.Equal(56, bar.Height)
        ' Items sit 8 px into their band, one after another, 1 px below the band top.
        Assert.Equal(New Rectangle(88 + 8 + 24, 1, 24, 24), b.Items(1).ClientRectangle)
        Assert.Equal(New Rectangle(8, 28 + 1, 24, 24), c.Items(0).ClientRectangle)
    End Sub

    <Fact>
    Public Sub RemovingTheOnlyBandOfAMiddleRowClosesThatRow()
        Dim bar As New PToolBar With {.Width = 50}
        Dim a As PToolBarBand = bar.Bands.Add(NewBand())
        Dim b As PToolBarBand = bar.Bands.Add(NewBand())
        Dim c As PToolBarBand = bar.Bands.Add(NewBand())
        Assert.Equal({1, 2, 3}, {a.Layer, b.Layer, c.Layer})

        bar.Bands.Remove(b)

        Assert.Equal({1, 2}, {a.Layer, c.Layer})
        Assert.Equal(2, bar.Layers)
        Assert.Equal(56, bar.Height)
        Assert.Equal(28, c.Top)
    End Sub

    <Fact>
    Public Sub ClickReachesTheItemHandlerOnlyWhenEnabled()
        Dim bar As New ClickableToolBar With {.Width = 300}
        Dim band As PToolBarBand = bar.Bands.Add(NewBand())
        Dim clicks As New List(Of Object)
        AddHandler band.Items(0).Click, Sub(s, e) clicks.Add("first")
        AddHandler band.Items(1).Click, Sub(s, e) clicks.Add("second")
        band.Items(1).Enabled = False

        bar.ClickAt(New Point(8 + 12, 12))
        bar.ClickAt(New Point(8 + 24 + 12, 12))

        Assert.Equal(New Object() {"first"}, clicks.ToArray())
    End Sub

End Class
