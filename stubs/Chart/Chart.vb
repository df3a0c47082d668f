' Stands in for the chart control of System.Windows.Forms.DataVisualization.Charting, whose Mono build throws
' NotImplementedException as soon as a chart is made. Only the members the forms call: the chart draws the rows
' of its DataSource as columns, lines or pie slices (a series per Y member, X from XValueMember), with its titles
' and a legend, and SaveImage writes that drawing. The 3D settings and the anti-aliasing choices are kept only.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType : Column : Line : Pie : End Enum
    Public Enum ChartImageFormat : Bmp : Jpeg : Emf : Gif : Png : Tiff : End Enum
    Public Enum AntiAliasingStyles : All : End Enum
    Public Enum TextAntiAliasingQuality : High : End Enum

    Public Class LabelStyle
        Public Property Interval As Double
    End Class

    Public Class Axis
        Public ReadOnly Property LabelStyle As New LabelStyle
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
        Public Property Rotation As Integer
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Title
        Public Property Text As String
    End Class

    Public Class TitleCollection
        Inherits Collection(Of Title)
        Public Overloads Function Add(ByVal text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    ''' <summary>One line of values: Label "#VAL" writes each value at its point.</summary>
    Public Class Series
        Friend Owner As Chart
        Friend ReadOnly XLabels As New List(Of String)
        Friend ReadOnly YValues As New List(Of Double)
        Private _type As SeriesChartType
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property LegendText As String
        Public Property Label As String
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public Property ChartType As SeriesChartType
            Get
                Return _type
            End Get
            Set(ByVal v As SeriesChartType)
                _type = v
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Friend Owner As Chart
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            MyBase.InsertItem(index, item)
            item.Owner = Owner
            If item.Name = "" Then item.Name = "Series" & Count
            Owner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.Sienna}
        Private _source As Object
        Private _bound As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            Series = New SeriesCollection With {.Owner = Me}
        End Sub

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public Property AntiAliasing As AntiAliasingStyles
        Public Property TextAntiAliasingQuality As TextAntiAliasingQuality

        ''' <summary>The rows (a DataView, DataTable or list); they are read when the chart is first drawn, or by DataBind.</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(ByVal v As Object)
                _source = v
                _bound = False
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Reads each series' X and Y values from the rows again.</summary>
        Public Sub DataBind()
            Bind()
            Invalidate()
        End Sub

        Private Sub Bind()
            _bound = True
            Dim rows As Object = _source
            If TypeOf rows Is IListSource Then rows = CType(rows, IListSource).GetList()
            For Each s As Series In Series
                s.XLabels.Clear()
                s.YValues.Clear()
                If Not TypeOf rows Is IEnumerable Then Continue For
                For Each r As Object In CType(rows, IEnumerable)
                    s.XLabels.Add(If(s.XValueMember = "", CStr(s.XLabels.Count + 1), Convert.ToString(Field(r, s.XValueMember))))
                    Dim y As Object = If(s.YValueMembers = "", Nothing, Field(r, s.YValueMembers.Split(","c)(0).Trim()))
                    s.YValues.Add(If(y Is Nothing OrElse IsDBNull(y), 0, Convert.ToDouble(y)))
                Next
            Next
        End Sub

        Private Shared Function Field(ByVal row As Object, ByVal name As String) As Object
            If TypeOf row Is DataRowView Then Return CType(row, DataRowView)(name)
            If TypeOf row Is DataRow Then Return CType(row, DataRow)(name)
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row)(name)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function

        Public Sub SaveImage(ByVal fileName As String, ByVal format As ChartImageFormat)
            Dim formats As ImageFormat() = {ImageFormat.Bmp, ImageFormat.Jpeg, ImageFormat.Emf, ImageFormat.Gif, ImageFormat.Png, ImageFormat.Tiff}
            Using b As Bitmap = Picture()
                b.Save(fileName, formats(format))
            End Using
        End Sub

        Public Sub SaveImage(ByVal imageStream As Stream, ByVal format As ImageFormat)
            Using b As Bitmap = Picture()
                b.Save(imageStream, format)
            End Using
        End Sub

        Private Function Picture() As Bitmap
            Dim b As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
            Using g As Graphics = Graphics.FromImage(b)
                Draw(g, New Rectangle(0, 0, b.Width, b.Height))
            End Using
            Return b
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Private Sub Draw(ByVal g As Graphics, ByVal r As Rectangle)
            If Not _bound AndAlso _source IsNot Nothing Then Bind()
            g.Clear(BackColor)
            g.SmoothingMode = SmoothingMode.AntiAlias
            For Each t As Title In Titles
                Dim h As Integer = CInt(g.MeasureString(t.Text & " ", Font).Height) + 4
                g.DrawString(t.Text, Font, Brushes.Black, New RectangleF(r.X, r.Y + 2, r.Width, h), New StringFormat With {.Alignment = StringAlignment.Center})
                r = New Rectangle(r.X, r.Y + h, r.Width, r.Height - h)
            Next
            If Series.Count = 0 Then Return
            Dim pie As Boolean = Series(0).ChartType = SeriesChartType.Pie
            ' the legend: one entry a series, or a slice for the pie
            If Legends.Count > 0 Then
                Dim names As List(Of String) = If(pie, Series(0).XLabels, Series.Select(Function(s) If(s.LegendText, s.Name)).ToList())
                Dim w As Integer = 130
                For i As Integer = 0 To names.Count - 1
                    Dim y As Integer = r.Y + 10 + i * 18
                    Using b As New SolidBrush(Palette(i Mod Palette.Length))
                        g.FillRectangle(b, r.Right - w, y, 12, 12)
                    End Using
                    g.DrawString(names(i), Font, Brushes.Black, r.Right - w + 16, y - 1)
                Next
                r = New Rectangle(r.X, r.Y, r.Width - w - 10, r.Height)
            End If
            If pie Then DrawPie(g, r, Series(0)) Else DrawColumnsAndLines(g, r)
        End Sub

        Private Sub DrawPie(ByVal g As Graphics, ByVal r As Rectangle, ByVal s As Series)
            Dim total As Double = s.YValues.Where(Function(v) v > 0).Sum()
            Dim d As Integer = Math.Min(r.Width, r.Height) - 20
            If total <= 0 OrElse d <= 0 Then Return
            Dim box As New Rectangle(r.X + (r.Width - d) \ 2, r.Y + (r.Height - d) \ 2, d, d)
            Dim start As Single = -90
            For i As Integer = 0 To s.YValues.Count - 1
                If s.YValues(i) <= 0 Then Continue For
                Dim sweep As Single = CSng(360 * s.YValues(i) / total)
                Using b As New SolidBrush(Palette(i Mod Palette.Length))
                    g.FillPie(b, box, start, sweep)
                End Using
                g.DrawPie(Pens.White, box, start, sweep)
                Dim a As Double = (start + sweep / 2) * Math.PI / 180
                DrawLabel(g, s, i, CSng(box.X + d / 2 + Math.Cos(a) * d / 3), CSng(box.Y + d / 2 + Math.Sin(a) * d / 3))
                start += sweep
            Next
        End Sub

        Private Sub DrawColumnsAndLines(ByVal g As Graphics, ByVal r As Rectangle)
            Dim n As Integer = Series.Max(Function(s) s.YValues.Count)
            If n = 0 Then Return
            Dim all As IEnumerable(Of Double) = Series.SelectMany(Function(s) s.YValues)
            Dim top As Double = Math.Max(0, all.Max()), bottom As Double = Math.Min(0, all.Min())
            If top = bottom Then top = bottom + 1
            Dim plot As New Rectangle(r.X + 45, r.Y + 15, r.Width - 55, r.Height - 40)
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return
            Dim yOf As Func(Of Double, Single) = Function(v) CSng(plot.Bottom - (v - bottom) / (top - bottom) * plot.Height)
            ' five steps up the value axis, with their values
            For i As Integer = 0 To 5
                Dim v As Double = bottom + (top - bottom) * i / 5
                g.DrawLine(Pens.Gainsboro, plot.Left, yOf(v), plot.Right, yOf(v))
                g.DrawString(v.ToString("0.##"), Font, Brushes.Black, New RectangleF(r.X, yOf(v) - 7, 42, 14), New StringFormat With {.Alignment = StringAlignment.Far})
            Next
            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Black, plot.Left, yOf(0), plot.Right, yOf(0))
            Dim slot As Single = CSng(plot.Width / n)
            Dim columns As List(Of Series) = Series.Where(Function(s) s.ChartType = SeriesChartType.Column).ToList()
            Dim names As List(Of String) = Series(0).XLabels
            For p As Integer = 0 To n - 1
                If p < names.Count Then g.DrawString(names(p), Font, Brushes.Black, New RectangleF(plot.Left + p * slot, plot.Bottom + 3, slot, 20), New StringFormat With {.Alignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter})
            Next
            For k As Integer = 0 To Series.Count - 1
                Dim s As Series = Series(k)
                Dim c As Color = Palette(k Mod Palette.Length)
                If s.ChartType = SeriesChartType.Column Then
                    Dim w As Single = slot * 0.8F / columns.Count
                    For p As Integer = 0 To s.YValues.Count - 1
                        Dim x As Single = plot.Left + p * slot + slot * 0.1F + columns.IndexOf(s) * w
                        Dim y1 As Single = Math.Min(yOf(s.YValues(p)), yOf(0)), y2 As Single = Math.Max(yOf(s.YValues(p)), yOf(0))
                        Using b As New SolidBrush(c)
                            g.FillRectangle(b, x, y1, w, y2 - y1)
                        End Using
                        DrawLabel(g, s, p, x + w / 2, y1 - 8)
                    Next
                ElseIf s.YValues.Count > 0 Then
                    Dim pts As PointF() = s.YValues.Select(Function(v, p) New PointF(plot.Left + (p + 0.5F) * slot, yOf(v))).ToArray()
                    Using pen As New Pen(c, 2)
                        If pts.Length > 1 Then g.DrawLines(pen, pts)
                    End Using
                    For p As Integer = 0 To pts.Length - 1
                        Using b As New SolidBrush(c)
                            g.FillEllipse(b, pts(p).X - 3, pts(p).Y - 3, 6, 6)
                        End Using
                        DrawLabel(g, s, p, pts(p).X, pts(p).Y - 12)
                    Next
                End If
            Next
        End Sub

        ''' <summary>The series' Label at a point, "#VAL" standing for the point's value.</summary>
        Private Sub DrawLabel(ByVal g As Graphics, ByVal s As Series, ByVal p As Integer, ByVal x As Single, ByVal y As Single)
            If String.IsNullOrEmpty(s.Label) Then Return
            Dim t As String = s.Label.Replace("#VAL", s.YValues(p).ToString("0.##"))
            g.DrawString(t, Font, Brushes.Black, x, y, New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center})
        End Sub
    End Class

End Namespace
