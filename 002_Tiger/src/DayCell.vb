' DayCell holds one calendar day's rectangle, colours, text and remark, and paints itself onto a
' Graphics surface. Callers set the position and size through X, Y, Width, Height or SetPosition
' and SetSize before drawing, and HitTest uses that same rectangle, so clicks map onto the painted
' area. The pen and text brush are built once in the constructor, and the LineWidth, LineColor and
' TextColor setters change them in place. Draw paints the fill, text and border, and DrawMonth
' also paints the remark on a second line.
Imports System.Drawing
Imports System.Drawing.Drawing2D
#Region "Day Cell"
Public Class DayCell
    Private _position As Point
    Private _size As Size
    Private _lineWidth As Single
    Private _lineColor As Color
    Private _fillColor As Color
    Private _textColor As Color
    Private _text As String
    Private _cellDate As DateTime
    Private _tag As Object
    ''' <summary>
    ''' Only stored and returned by IsFilled; neither drawing method reads it.
    ''' </summary>
    Private _isFilled As StopDateType
    Private m_remark As String
    Private g_mfont As Font
    ''' <summary>
    ''' Shared by both drawing methods. If FontColor replaces this brush, TextColor still returns
    ''' the last colour set through TextColor, not the new brush's colour.
    ''' </summary>
    Private g_brush As SolidBrush

    ''' <summary>
    ''' A white cell for the given day with a thin grey outline and black text.
    ''' </summary>
    Public Sub New(ByVal cellDate As DateTime)
        _cellDate = cellDate
        _fillColor = Color.White
        _textColor = Color.Black
        _lineColor = Color.Gray
        _lineWidth = 1
        ' The pen is kept as a field so the LineWidth and LineColor setters can change it without
        ' building a new pen.
        mPen = New Pen(_lineColor, _lineWidth)
        g_brush = New SolidBrush(_textColor)
        g_mfont = New Font("Microsoft Sans Serif", 8)
    End Sub

    Public Property FontColor() As SolidBrush
        Get
            Return g_brush
        End Get
        Set(ByVal value As SolidBrush)
            g_brush = value
        End Set
    End Property


    Public Property Font() As Font
        Get
            Return g_mfont
        End Get
        Set(ByVal Value As Font)
            g_mfont = Value
        End Set
    End Property
    Public Property FontSize() As Byte
        Get
            ' CByte rounds to the nearest whole point, so an 8.25-point font reports 8. A size
            ' above 255 overflows.
            Return CByte(g_mfont.Size)
        End Get
        Set(ByVal Value As Byte)
            ' Builds a new font in the fixed family, so any other family or style given through
            ' Font is lost.
            g_mfont = New Font("Microsoft Sans Serif", Value)
        End Set
    End Property

    Public Property Remark() As String
        Get
            Return m_remark
        End Get
        Set(ByVal value As String)
            m_remark = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

    Public Property Tag() As Object
        Get
            Return _tag
        End Get
        Set(ByVal value As Object)
            _tag = value
        End Set
    End Property

    Public Property CellDate() As DateTime
        Get
            Return _cellDate
        End Get
        Set(ByVal value As DateTime)
            _cellDate = value
        End Set
    End Property
    ''' <summary>
    ''' Scratch rectangle that each drawing method rebuilds from the current position and size
    ''' before using it.
    ''' </summary>
    Private rect As Rectangle
    Public Overridable Property LineWidth() As Single
        Get
            Return _lineWidth
        End Get
        Set(ByVal value As Single)
            _lineWidth = value
            ' The pen changes at once, so the next Draw or DrawMonth uses the new border width.
            mPen.Width = value
        End Set
    End Property
    Dim mPen As Pen
    Public Overridable Property LineColor() As Color
        Get
            Return _lineColor
        End Get
        Set(ByVal value As Color)
            _lineColor = value
            mPen.Color = value
        End Set
    End Property

    Public Overridable Property IsFilled() As StopDateType
        Get
            Return _isFilled
        End Get
        Set(ByVal Value As StopDateType)
            _isFilled = Value
        End Set
    End Property
    Public Overridable Property FillColor() As Color
        Get
            Return _fillColor
        End Get
        Set(ByVal value As Color)
            _fillColor = value
        End Set
    End Property

    Public Overridable Property TextColor() As Color
        Get
            Return _textColor
        End Get
        Set(ByVal value As Color)
            _textColor = value
            ' Keeps the drawing brush in step, so text is painted in the new colour.
            g_brush.Color = value
        End Set
    End Property

    Public Overridable Property X() As Integer
        Get
            Return _position.X
        End Get
        Set(ByVal value As Integer)
            _position.X = value
        End Set
    End Property
    Public Overridable Property Y() As Integer
        Get
            Return _position.Y
        End Get
        Set(ByVal value As Integer)
            _position.Y = value
        End Set
    End Property
    Public Overridable Function GetPosition() As Point
        ' Point is a structure, so the caller gets a copy and cannot move the cell through it.
        Return New Point(_position.X, _position.Y)
    End Function
    Public Overridable Sub SetPosition(ByVal Value As Point)
        _position = Value
    End Sub

    Public Overridable Property Height() As Integer
        Get
            Return _size.Height
        End Get
        Set(ByVal value As Integer)
            _size.Height = value
        End Set

    End Property
    Public Overridable Property Width() As Integer
        Get
            Return _size.Width
        End Get
        Set(ByVal value As Integer)
            _size.Width = value
        End Set
    End Property

    Public Overridable Sub SetSize(ByVal Value As Size)
        _size = Value
    End Sub
    Public Overridable Function GetSize() As Size
        Return New Size(_size.Width, _size.Height)
    End Function

    Public Overridable Function HitTest(ByVal pnt As Point) As Boolean
        ' Contains counts the left and top edges but not the right and bottom ones. For example, a
        ' cell at X=0 with Width=20 matches x values from 0 to 19.
        Return New Rectangle(Me.X, Me.Y, Me.Width, Me.Height).Contains(pnt)
    End Function

    Dim gContainer As Drawing2D.GraphicsContainer
    Public Sub Draw(ByVal g As System.Drawing.Graphics)
        ' The container saves the Graphics state, and EndContainer restores it, so changes made
        ' while drawing do not affect the caller's later drawing.
        gContainer = g.BeginContainer
        rect.X = _position.X
        rect.Y = _position.Y
        rect.Width = _size.Width
        rect.Height = _size.Height
        ' Shades from white at the top-left to the fill colour at the bottom-right. A zero width
        ' or height makes the brush constructor throw, so the size must be set first.
        Using fillBrush As New LinearGradientBrush(rect, Color.White, _fillColor, LinearGradientMode.ForwardDiagonal)
            g.FillRectangle(fillBrush, rect)
        End Using

        ' In VB a Nothing string equals String.Empty, so a cell whose text was never set also
        ' draws no text.
        Select Case Text
            Case String.Empty
            Case Else
                g.DrawString(_text, g_mfont, g_brush, Me.X + 1, Me.Y)
        End Select
        ' The border is drawn after the fill so it is not painted over.
        g.DrawRectangle(mPen, rect)
        g.EndContainer(gContainer)
    End Sub

    ''' <summary>
    ''' Same steps as Draw, with the remark added as a second line of text.
    ''' </summary>
    Public Sub DrawMonth(ByVal g As System.Drawing.Graphics)
        gContainer = g.BeginContainer
        rect.X = _position.X
        rect.Y = _position.Y
        rect.Width = _size.Width
        rect.Height = _size.Height
        Using fillBrush As New LinearGradientBrush(rect, Color.White, _fillColor, LinearGradientMode.ForwardDiagonal)
            g.FillRectangle(fillBrush, rect)
        End Using
        Select Case Text
            Case String.Empty
            Case Else
                g.DrawString(_text, g_mfont, g_brush, Me.X + 1, Me.Y)
        End Select
        ' VB treats an empty remark as equal to Nothing, so an empty remark is skipped as well.
        ' Any other remark is drawn 15 pixels below the top edge.
        Select Case m_remark
            Case Nothing
            Case Else
                g.DrawString(m_remark, g_mfont, g_brush, Me.X + 1, Me.Y + 15)
        End Select
        g.DrawRectangle(mPen, rect)
        g.EndContainer(gContainer)
    End Sub

End Class
#End Region
