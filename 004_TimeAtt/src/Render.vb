
''' <summary>
''' Draws a Bar, Pie or Line chart and its key as images. Bars and line points are scaled so the
''' largest value fills the chart. With CkCompar = 1 a bar chart holds pairs (a value and its
''' comparison), drawn side by side with a gap between pairs.
''' </summary>
Public Class Render
    Public CkCompar As Integer
    Private Const Margin As Integer = 10
    Private Const BarStep As Integer = 30

    Public Function DrawChart(ByVal Chart As Base.BaseChart) As Bitmap
        Dim Size As Size = ChartSize(Chart)
        Dim Bmp As New Bitmap(Math.Max(Size.Width, 1), Math.Max(Size.Height, 1))
        Using G As Graphics = Graphics.FromImage(Bmp)
            G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            G.Clear(Chart.Color)
            Dim Area As New Rectangle(Margin, Margin, Bmp.Width - 2 * Margin, Bmp.Height - 2 * Margin)
            Select Case Chart.ChartType
                Case Base.b_ChartType.Bar
                    DrawBars(G, DirectCast(Chart, Bar.BarChart), Area)
                Case Base.b_ChartType.Pie
                    DrawPie(G, DirectCast(Chart, Pie.PieChart))
                Case Base.b_ChartType.Line
                    DrawLine(G, DirectCast(Chart, Line.LineChart), Area)
            End Select
            If Chart.GraphBorder Then G.DrawRectangle(Pens.Black, 0, 0, Bmp.Width - 1, Bmp.Height - 1)
        End Using
        Return Bmp
    End Function

    ''' <summary>
    ''' The key lists the title and, for each chunk with a text, a box in its colour and the text.
    ''' </summary>
    Public Function DrawKey(ByVal Chart As Base.BaseChart) As Bitmap
        Dim Rows As New List(Of Base.BaseChunk)
        For Each C As Base.BaseChunk In Chart.Chunks
            If C.Text & "" <> "" Then Rows.Add(C)
        Next
        Using TitleFont As New Font(SystemFonts.DefaultFont, Chart.KeyTitleFontStyle)
            Dim RowH As Integer = SystemFonts.DefaultFont.Height + 4
            Dim Width As Integer = 100
            Using Measure As New Bitmap(1, 1)
                Using G As Graphics = Graphics.FromImage(Measure)
                    Width = Math.Max(Width, CInt(G.MeasureString(Chart.KeyTitle & "", TitleFont).Width) + 2 * Margin)
                    For Each C As Base.BaseChunk In Rows
                        Width = Math.Max(Width, CInt(G.MeasureString(C.Text, SystemFonts.DefaultFont).Width) + RowH + 2 * Margin)
                    Next
                End Using
            End Using
            Dim Bmp As New Bitmap(Width, (Rows.Count + 1) * RowH + 2 * Margin)
            Using G As Graphics = Graphics.FromImage(Bmp)
                G.Clear(Chart.Color)
                G.DrawString(Chart.KeyTitle & "", TitleFont, Brushes.Black, Margin, Margin)
                Dim Y As Integer = Margin + RowH
                For Each C As Base.BaseChunk In Rows
                    Using B As New SolidBrush(C.Color)
                        G.FillRectangle(B, Margin, Y + 2, RowH - 6, RowH - 6)
                    End Using
                    G.DrawString(C.Text, SystemFonts.DefaultFont, Brushes.Black, Margin + RowH, Y)
                    Y += RowH
                Next
            End Using
            Return Bmp
        End Using
    End Function

    Private Function ChartSize(ByVal Chart As Base.BaseChart) As Size
        If Not Chart.AutoSize Then Return Chart.ImageSize
        Dim Count As Integer = Math.Max(Chart.Chunks.Count, 1)
        Select Case Chart.ChartType
            Case Base.b_ChartType.Pie
                Dim P As Pie.PieChart = DirectCast(Chart, Pie.PieChart)
                Return New Size(P.Diameter + 2 * Margin, P.Diameter + P.Thickness + 2 * Margin)
            Case Base.b_ChartType.Bar
                If DirectCast(Chart, Bar.BarChart).Alignment <= Base.b_BarTypes.HorizontalRight Then
                    Return New Size(Chart.ImageSize.Width, Count * BarStep + 2 * Margin)
                End If
        End Select
        Return New Size(Count * BarStep + 2 * Margin, Chart.ImageSize.Height)
    End Function

    Private Shared Function MaxValue(ByVal Chunks As IList(Of Base.BaseChunk)) As Single
        Dim Max As Single = 0
        For Each C As Base.BaseChunk In Chunks
            If C.Value > Max Then Max = C.Value
        Next
        If Max <= 0 Then Max = 1
        Return Max
    End Function

    Private Sub DrawBars(ByVal G As Graphics, ByVal Chart As Bar.BarChart, ByVal Area As Rectangle)
        Dim Chunks As IList(Of Base.BaseChunk) = Chart.BarSliceCollection
        If Chunks.Count = 0 Then Exit Sub
        Dim Max As Single = MaxValue(Chunks)
        Dim Horizontal As Boolean = Chart.Alignment <= Base.b_BarTypes.HorizontalRight
        Dim Across As Integer = If(Horizontal, Area.Height, Area.Width)
        Dim Along As Integer = If(Horizontal, Area.Width, Area.Height)
        ' With pairs, a slot holds two bars and the gap comes after the pair.
        Dim PerSlot As Integer = If(CkCompar = 1, 2, 1)
        Dim Slots As Integer = CInt(Math.Ceiling(Chunks.Count / PerSlot))
        Dim SlotW As Single = Across / Slots
        Dim BarW As Single = Math.Max(1, SlotW * 0.8F / PerSlot)
        For i As Integer = 0 To Chunks.Count - 1
            Dim C As Base.BaseChunk = Chunks(i)
            Dim Pos As Single = (i \ PerSlot) * SlotW + SlotW * 0.1F + (i Mod PerSlot) * BarW
            Dim Len As Single = Math.Max(0, C.Value) / Max * Along
            Dim R As RectangleF
            Select Case Chart.Alignment
                Case Base.b_BarTypes.VerticalBottom
                    R = New RectangleF(Area.Left + Pos, Area.Bottom - Len, BarW, Len)
                Case Base.b_BarTypes.VerticalTop
                    R = New RectangleF(Area.Left + Pos, Area.Top, BarW, Len)
                Case Base.b_BarTypes.HorizontalLeft
                    R = New RectangleF(Area.Left, Area.Top + Pos, Len, BarW)
                Case Else
                    R = New RectangleF(Area.Right - Len, Area.Top + Pos, Len, BarW)
            End Select
            Using B As New SolidBrush(C.Color)
                G.FillRectangle(B, R)
            End Using
        Next
    End Sub

    Private Sub DrawPie(ByVal G As Graphics, ByVal Chart As Pie.PieChart)
        Dim Chunks As IList(Of Base.BaseChunk) = Chart.PieSliceCollection
        Dim Total As Single = 0
        For Each C As Base.BaseChunk In Chunks
            Total += Math.Max(0, C.Value)
        Next
        If Total <= 0 Then Exit Sub
        Dim D As Integer = Math.Max(1, Chart.Diameter)
        ' The edge is drawn first, Thickness times one pixel lower each, in a darker shade.
        For Depth As Integer = Chart.Thickness To 0 Step -1
            Dim Start As Single = -90
            For Each C As Base.BaseChunk In Chunks
                Dim Sweep As Single = Math.Max(0, C.Value) / Total * 360
                Dim Col As Color = If(Depth = 0, C.Color, ControlPaint.Dark(C.Color))
                Using B As New SolidBrush(Col)
                    If Sweep > 0 Then G.FillPie(B, Margin, Margin + Depth, D, D, Start, Sweep)
                End Using
                Start += Sweep
            Next
        Next
    End Sub

    Private Sub DrawLine(ByVal G As Graphics, ByVal Chart As Line.LineChart, ByVal Area As Rectangle)
        Dim Chunks As IList(Of Base.BaseChunk) = Chart.LinePlotCollection
        If Chunks.Count = 0 Then Exit Sub
        Dim Max As Single = MaxValue(Chunks)
        Dim Horizontal As Boolean = Chart.Alignment <> Base.b_LineTypes.Vertical
        Dim Steps As Integer = Math.Max(Chunks.Count - 1, 1)
        Dim Points(Chunks.Count - 1) As Point
        For i As Integer = 0 To Chunks.Count - 1
            Dim V As Single = Math.Max(0, Chunks(i).Value) / Max
            If Horizontal Then
                Points(i) = New Point(Area.Left + CInt(i * Area.Width / Steps), Area.Bottom - CInt(V * Area.Height))
            Else
                Points(i) = New Point(Area.Left + CInt(V * Area.Width), Area.Top + CInt(i * Area.Height / Steps))
            End If
            If TypeOf Chunks(i) Is Line.LineSlice Then DirectCast(Chunks(i), Line.LineSlice).Point = Points(i)
        Next
        For i As Integer = 1 To Points.Length - 1
            Using P As New Pen(Chunks(i).Color, 2)
                G.DrawLine(P, Points(i - 1), Points(i))
            End Using
        Next
        For i As Integer = 0 To Points.Length - 1
            Using B As New SolidBrush(Chunks(i).Color)
                G.FillEllipse(B, Points(i).X - 3, Points(i).Y - 3, 7, 7)
            End Using
        Next
    End Sub
End Class
