Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Show Graph of an analysis (FrmShowAnalyLeave, main menu CommandBarButtonItem293 → frmShowExcelandSave → frmGraph):
''' the chart of the analysis rows, its chart type and its saved picture.
''' </summary>
<Collection("db")>
Public Class GraphTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    ''' <summary>Separate stretches of drawn colour on the lowest line of the picture that has any: one a column.</summary>
    Private Shared Function ShapesAtTheBottom(ByVal picture As Bitmap) As Integer
        For y As Integer = picture.Height - 1 To 0 Step -1
            Dim runs As Integer = 0, inside As Boolean = False
            For x As Integer = 0 To picture.Width - 1
                Dim c As Color = picture.GetPixel(x, y)
                Dim coloured As Boolean = c.GetSaturation() > 0.3 AndAlso c.GetBrightness() < 0.9
                If coloured AndAlso Not inside Then runs += 1
                inside = coloured
            Next
            If runs > 0 Then Return runs
        Next
        Return 0
    End Function

    ''' <summary>The chart's picture as its Save writes a .png.</summary>
    Private Shared Function Drawing(ByVal c As Chart) As Byte()
        Dim m As New MemoryStream
        c.SaveImage(m, Imaging.ImageFormat.Png)
        Return m.ToArray()
    End Function

    <Fact>
    Public Sub Show_Graph_draws_a_column_per_analysis_row_changes_type_and_saves_the_picture()
        ' approved one-day leaves (the analysis counts them by weekday, whoever took them): two on Monday 1 July 2019, one on Wednesday the 3rd, three on Friday the 5th
        For Each d As String In {"2019-07-01", "2019-07-01", "2019-07-03", "2019-07-05", "2019-07-05", "2019-07-05"}
            SqlServerFixture.Run("INSERT INTO TAP_LeaveForm (Approve, Leave_DateS, Leave_DateE, StatusDel) VALUES ('A', '" & d & "', '" & d & "', 0)")
        Next
        Dim pie As Byte() = Nothing
        Dim file As String = Path.Combine(Path.GetTempPath(), "timeatt-graph-" & Guid.NewGuid().ToString("N") & ".png")
        Try
            Ui.WhileShown(Of FrmShowAnalyLeave)(Sub() Ui.Click(db.Main, "CommandBarButtonItem293"),
                Sub(analysis)
                    analysis.ccb1.Value = #7/1/2019#
                    analysis.ccb2.Value = #7/7/2019#
                    Ui.WhileShown(Of frmShowExcelandSave)(Sub() analysis.Button1.PerformClick(),
                        Sub(grid)
                            Assert.Equal(3, grid.gdxExport.RowCount)
                            Ui.WhileShown(Of frmGraph)(Sub() grid.Button6.PerformClick(),
                                Sub(graph)
                                    Application.DoEvents()
                                    Assert.Equal("Expr1", graph.Chart1.Series(0).XValueMember)
                                    Assert.Equal("Expr2", graph.Chart1.Series(0).YValueMembers)
                                    Dim columns As Byte() = Drawing(graph.Chart1)
                                    Using b As New Bitmap(New MemoryStream(columns))
                                        Assert.Equal(3, ShapesAtTheBottom(b))
                                    End Using

                                    ' the chart-type combo: a pie instead of the columns
                                    graph.ComboBox1.SelectedItem = "Pie"
                                    Assert.Equal(SeriesChartType.Pie, graph.Chart1.Series(0).ChartType)
                                    pie = Drawing(graph.Chart1)
                                    Assert.NotEqual(columns, pie)

                                    ' the harmless mistake: Save, then Cancel in its dialog writes nothing
                                    Ui.WhileShown(Of Form)(Sub() graph.Button2.PerformClick(), Sub(d) Assert.Equal("DialogForm", d.GetType().Name))
                                    Assert.False(IO.File.Exists(file))
                                    ' Save ("S"): the picture goes where the save dialog says
                                    Ui.ChooseFile(file, Sub() graph.Button2.PerformClick())
                                End Sub)
                        End Sub)
                End Sub)
            Assert.Equal(pie, IO.File.ReadAllBytes(file))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub
End Class
