Imports System.Drawing
Imports System.Windows.Forms
Imports Tiger
Imports Xunit

Public Class YCControlTests

    ''' <summary>Paints and clicks without a screen.</summary>
    Private Class TestCalendar
        Inherits YCControl
        Public Sub PaintOnce()
            Using bmp As New Bitmap(Width, Height), g As Graphics = Graphics.FromImage(bmp)
                OnPaint(New PaintEventArgs(g, ClientRectangle))
            End Using
        End Sub
        Public Sub ClickAt(ByVal x As Integer, ByVal y As Integer)
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        End Sub
    End Class

    ''' <summary>
    ''' At the designed 496 x 264 the table starts at (48, 50); the year view has 14 x 18 cells
    ''' and the month view 62 x 35.
    ''' </summary>
    Private Shared Function NewCalendar() As TestCalendar
        Dim cal As New TestCalendar With {.Size = New Size(496, 264)}
        cal.Year = 2024
        Return cal
    End Function

    <Fact>
    Public Sub YearViewPutsEachDayInItsDayColumnAndMonthRowAndClicksFindIt()
        Dim cal As TestCalendar = NewCalendar()
        Dim clicked As DayCell = Nothing
        AddHandler cal.CellClick, Sub(s, e) clicked = CType(s, DayCell)
        cal.PaintOnce()

        Dim c As DayCell = cal.YearTable.GetCell(#3/5/2024#)
        Assert.Equal(New Rectangle(48 + 4 * 14, 50 + 2 * 18, 12, 16), New Rectangle(c.X, c.Y, c.Width, c.Height))
        Dim last As DayCell = cal.YearTable.GetCell(#12/31/2024#)
        Assert.Equal(New Point(48 + 30 * 14, 50 + 11 * 18), New Point(last.X, last.Y))

        cal.ClickAt(48 + 4 * 14 + 5, 50 + 2 * 18 + 5)
        Assert.Equal(#3/5/2024#, clicked.CellDate)
    End Sub

    <Fact>
    Public Sub MonthViewStartsUnderTheWeekdayOfTheFirst()
        Dim cal As TestCalendar = NewCalendar()
        cal.cbb_show.SelectedIndex = 1
        cal.cbb_month.SelectedIndex = 2
        cal.PaintOnce()

        ' 1 March 2024 is a Friday (column 5); Sunday 10 March starts row 2.
        Dim first As DayCell = cal.YearTable.GetCell(#3/1/2024#)
        Assert.Equal(New Rectangle(48 + 5 * 62, 50, 62, 35), New Rectangle(first.X, first.Y, first.Width, first.Height))
        Dim tenth As DayCell = cal.YearTable.GetCell(#3/10/2024#)
        Assert.Equal(New Point(48, 50 + 2 * 35), New Point(tenth.X, tenth.Y))
    End Sub

End Class
