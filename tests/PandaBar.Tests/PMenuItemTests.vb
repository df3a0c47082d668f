Imports System.Drawing
Imports System.Windows.Forms
Imports PandaBar.UI
Imports Xunit

Public Class PMenuItemTests

    ''' <summary>Exposes the owner-draw handlers so an item can be measured and painted without a screen.</summary>
    Private Class OpenMenuItem
        Inherits PMenuItem
        Public Sub New(ByVal text As String, Optional ByVal key As Shortcut = Shortcut.None)
            MyBase.New(text, Nothing, key)
        End Sub
        Public Function Measure(ByVal g As Graphics) As Integer
            Dim e As New MeasureItemEventArgs(g, Index)
            OnMeasureItem(e)
            Return e.ItemWidth
        End Function
        Public Sub Paint(ByVal g As Graphics, ByVal r As Rectangle)
            OnDrawItem(New DrawItemEventArgs(g, Font, r, Index, DrawItemState.None))
        End Sub
    End Class

    <Fact>
    Public Sub TheCaptionIsMeasured()
        Dim file As New OpenMenuItem("&File")
        Dim export As New OpenMenuItem("Export the monthly attendance summary to the payroll")
        file.MenuItems.Add(export)
        Dim menu As New MainMenu(New MenuItem() {file})
        Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
            Dim font As Font = SystemInformation.MenuFont
            ' Top level: the caption less 5; drop-down: the caption plus 50 once past 160.
            Assert.Equal(CInt(g.MeasureString("&File", font).Width) - 5, file.Measure(g))
            Assert.Equal(CInt(g.MeasureString(export.Text, font).Width) + 50, export.Measure(g))
        End Using
    End Sub

    <Fact>
    Public Sub TheShortcutColumnShowsTheKeys()
        Dim withKey As New OpenMenuItem("Open", Shortcut.CtrlO)
        Dim plain As New OpenMenuItem("Open")
        Dim menu As New ContextMenu(New MenuItem() {withKey, plain})
        Dim r As New Rectangle(0, 0, 200, 24)
        Using a As New Bitmap(200, 24), b As New Bitmap(200, 24)
            Using g As Graphics = Graphics.FromImage(a)
                withKey.Measure(g) : withKey.Paint(g, r)
            End Using
            Using g As Graphics = Graphics.FromImage(b)
                plain.Measure(g) : plain.Paint(g, r)
                plain.DrawMenuText(g, r, "", "Ctrl+O", True, False, DrawItemState.None)
            End Using
            Dim differing As Integer = 0
            For x As Integer = 0 To 199
                For y As Integer = 0 To 23
                    If a.GetPixel(x, y) <> b.GetPixel(x, y) Then differing += 1
                Next
            Next
            Assert.Equal(0, differing)
        End Using
    End Sub

End Class
