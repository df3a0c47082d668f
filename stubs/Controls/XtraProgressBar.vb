' Stands in for the gradient progress bar control GotXtraCC.XtraProgressBar the forms use.
' Only the members the forms call: a bar from 0 to BarMax filled up to BarValue, painted with the
' BarColor1/BarColor2 gradient over a BackColor1/BackColor2 background, labelled TextBegin and the percentage.
Namespace GotXtraCC

    Public Class XtraProgressBar
        Inherits Control

        Private _barValue As Integer
        Private _barMax As Integer = 100
        Private _textBegin As String = ""
        Private _backColor1 As Color = Color.White
        Private _backColor2 As Color = SystemColors.Control
        Private _barColor1 As Color = Color.White
        Private _barColor2 As Color = SystemColors.Highlight

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property BarValue() As Integer
            Get
                Return _barValue
            End Get
            Set(ByVal value As Integer)
                _barValue = value
                Invalidate()
            End Set
        End Property

        Public Property BarMax() As Integer
            Get
                Return _barMax
            End Get
            Set(ByVal value As Integer)
                _barMax = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Text shown before the percentage, e.g. the name of the row being worked on.</summary>
        Public Property TextBegin() As String
            Get
                Return _textBegin
            End Get
            Set(ByVal value As String)
                _textBegin = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property BackColor1() As Color
            Get
                Return _backColor1
            End Get
            Set(ByVal value As Color)
                _backColor1 = value
                Invalidate()
            End Set
        End Property

        Public Property BackColor2() As Color
            Get
                Return _backColor2
            End Get
            Set(ByVal value As Color)
                _backColor2 = value
                Invalidate()
            End Set
        End Property

        Public Property BarColor1() As Color
            Get
                Return _barColor1
            End Get
            Set(ByVal value As Color)
                _barColor1 = value
                Invalidate()
            End Set
        End Property

        Public Property BarColor2() As Color
            Get
                Return _barColor2
            End Get
            Set(ByVal value As Color)
                _barColor2 = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Paints the bar at once with the current BarValue and TextBegin, so it shows during a
        ''' long loop. The forms pass False or nothing; the value is left as set.</summary>
        Public Sub BarPerformStep(Optional ByVal stepValue As Boolean = False)
            Refresh()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim r As Rectangle = ClientRectangle
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using back As New LinearGradientBrush(r, _backColor1, _backColor2, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(back, r)
            End Using
            Dim done As Integer = 0
            If _barMax > 0 Then done = CInt(Math.Max(0, Math.Min(_barValue, _barMax)) / _barMax * r.Width)
            If done > 0 Then
                Dim bar As New Rectangle(r.X, r.Y, done, r.Height)
                Using fill As New LinearGradientBrush(r, _barColor1, _barColor2, LinearGradientMode.Vertical)
                    e.Graphics.FillRectangle(fill, bar)
                End Using
            End If
            ControlPaint.DrawBorder(e.Graphics, r, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            Dim percent As Integer = 0
            If _barMax > 0 Then percent = CInt(Math.Max(0, Math.Min(_barValue, _barMax)) * 100 \ _barMax)
            TextRenderer.DrawText(e.Graphics, _textBegin & percent & " %", Font, r, ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

End Namespace
