Imports System.ComponentModel
Imports System.Drawing.Drawing2D
''' <summary>
''' ToolBar with a gradient background, gradient separators and a rounded, gradient-filled
''' outline behind the button under the mouse. Clicks, Buttons and ButtonClick come from the
''' base ToolBar; this class only draws.
''' </summary>
Public Class ToolBar
    Inherits System.Windows.Forms.ToolBar

    Private m_StartColor As Color = Color.White
    Private m_EndColor As Color = Color.LightSkyBlue
    Private m_Gradient As LinearGradientMode = LinearGradientMode.Vertical
    Private m_OverStartColor As Color = Color.White
    Private m_OverEndColor As Color = Color.DarkGreen
    Private m_OverGradient As LinearGradientMode = LinearGradientMode.Vertical
    Private m_OverBorderColor As Color = Color.RosyBrown
    Private m_OverBorderCurve As Byte = 15
    Private m_OverBorderSize As Byte = 1
    Private m_SepStartColor As Color = Color.White
    Private m_SepEndColor As Color = Color.DarkBlue
    Private m_SepSize As Byte = 3
    Private m_TextFont As Font = New Font("Microsoft Sans Serif", 8.25!)
    Private m_OverFont As Font = New Font("Microsoft Sans Serif", 8.25!)
    Private m_DisFont As Font = New Font("Microsoft Sans Serif", 8.25!)
    Private m_FontColor As Color = Color.Black
    Private m_OverFontColor As Color = Color.Red
    Private m_DisFontColor As Color = Color.Gray
    Private m_Form As Form
    ''' <summary>
    ''' The button under the mouse, drawn with the Over colours; Nothing when the mouse is elsewhere.
    ''' </summary>
    Private m_OverButton As ToolBarButton

    Public Sub New()
        MyBase.New()
        ' With UserPaint the paint message reaches OnPaint below, which covers the whole bar.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

#Region " Properties "

    <Category("Appearance"), Description("Form that holds this toolbar")> _
    Public Property Form() As Form
        Get
            Return m_Form
        End Get
        Set(ByVal value As Form)
            m_Form = value
        End Set
    End Property

    <Category("Appearance"), Description("First colour of the background")> _
    Public Property StartColor() As Color
        Get
            Return m_StartColor
        End Get
        Set(ByVal value As Color)
            m_StartColor = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Last colour of the background")> _
    Public Property EndColor() As Color
        Get
            Return m_EndColor
        End Get
        Set(ByVal value As Color)
            m_EndColor = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Direction of the background gradient")> _
    Public Property Gradient() As LinearGradientMode
        Get
            Return m_Gradient
        End Get
        Set(ByVal value As LinearGradientMode)
            m_Gradient = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("First colour behind the button under the mouse")> _
    Public Property OverStartColor() As Color
        Get
            Return m_OverStartColor
        End Get
        Set(ByVal value As Color)
            m_OverStartColor = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Last colour behind the button under the mouse")> _
    Public Property OverEndColor() As Color
        Get
            Return m_OverEndColor
        End Get
        Set(ByVal value As Color)
            m_OverEndColor = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Direction of the gradient behind the button under the mouse")> _
    Public Property OverGradient() As LinearGradientMode
        Get
            Return m_OverGradient
        End Get
        Set(ByVal value As LinearGradientMode)
            m_OverGradient = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Outline colour of the button under the mouse")> _
    Public Property OverBorderColor() As Color
        Get
            Return m_OverBorderColor
        End Get
        Set(ByVal value As Color)
            m_OverBorderColor = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Corner diameter of the outline of the button under the mouse")> _
    Public Property OverBorderCurve() As Byte
        Get
            Return m_OverBorderCurve
        End Get
        Set(ByVal value As Byte)
            m_OverBorderCurve = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Outline width of the button under the mouse")> _
    Public Property OverBorderSize() As Byte
        Get
            Return m_OverBorderSize
        End Get
        Set(ByVal value As Byte)
            m_OverBorderSize = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("First colour of a separator")> _
    Public Property SepStartColor() As Color
        Get
            Return m_SepStartColor
        End Get
        Set(ByVal value As Color)
            m_SepStartColor = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Last colour of a separator")> _
    Public Property SepEndColor() As Color
        Get
            Return m_SepEndColor
        End Get
        Set(ByVal value As Color)
            m_SepEndColor = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Width of the bar drawn for a separator")> _
    Public Property SepSize() As Byte
        Get
            Return m_SepSize
        End Get
        Set(ByVal value As Byte)
            m_SepSize = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Font of an enabled button's text")> _
    Public Property TextFont() As Font
        Get
            Return m_TextFont
        End Get
        Set(ByVal value As Font)
            m_TextFont = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Font of the text of the button under the mouse")> _
    Public Property OverFont() As Font
        Get
            Return m_OverFont
        End Get
        Set(ByVal value As Font)
            m_OverFont = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Font of a disabled button's text")> _
    Public Property DisFont() As Font
        Get
            Return m_DisFont
        End Get
        Set(ByVal value As Font)
            m_DisFont = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Colour of an enabled button's text")> _
    Public Property FontColor() As Color
        Get
            Return m_FontColor
        End Get
        Set(ByVal value As Color)
            m_FontColor = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Colour of the text of the button under the mouse")> _
    Public Property OverFontColor() As Color
        Get
            Return m_OverFontColor
        End Get
        Set(ByVal value As Color)
            m_OverFontColor = value
            Invalidate()
        End Set
    End Property

    <Category("Appearance"), Description("Colour of a disabled button's text")> _
    Public Property DisFontColor() As Color
        Get
            Return m_DisFontColor
        End Get
        Set(ByVal value As Color)
            m_DisFontColor = value
            Invalidate()
        End Set
    End Property

#End Region

#Region " Mouse "

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim over As ToolBarButton = Nothing
        For Each b As ToolBarButton In Buttons
            If b.Visible AndAlso b.Enabled AndAlso b.Style <> ToolBarButtonStyle.Separator AndAlso b.Rectangle.Contains(e.Location) Then
                over = b
                Exit For
            End If
        Next
        If over IsNot m_OverButton Then
            m_OverButton = over
            Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        m_OverButton = Nothing
        Invalidate()
    End Sub

#End Region

#Region " Draw "

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        If ClientRectangle.Width > 0 AndAlso ClientRectangle.Height > 0 Then
            Using br As New LinearGradientBrush(ClientRectangle, m_StartColor, m_EndColor, m_Gradient)
                g.FillRectangle(br, ClientRectangle)
            End Using
        End If
        For Each b As ToolBarButton In Buttons
            If b.Visible AndAlso b.Rectangle.Width > 0 AndAlso b.Rectangle.Height > 0 Then
                If b.Style = ToolBarButtonStyle.Separator Then
                    DrawSeparator(g, b.Rectangle)
                Else
                    DrawButton(g, b)
                End If
            End If
        Next
        MyBase.OnPaint(e)
    End Sub

    Private Sub DrawSeparator(ByVal g As Graphics, ByVal r As Rectangle)
        If m_SepSize = 0 Then Exit Sub
        Dim bar As New Rectangle(r.X + (r.Width - m_SepSize) \ 2, r.Y + 2, m_SepSize, Math.Max(1, r.Height - 4))
        Using br As New LinearGradientBrush(bar, m_SepStartColor, m_SepEndColor, LinearGradientMode.Horizontal)
            g.FillRectangle(br, bar)
        End Using
    End Sub

    ''' <summary>
    ''' A rounded rectangle whose corners have the given diameter; 0 gives square corners.
    ''' </summary>
    Private Shared Function RoundRect(ByVal r As Rectangle, ByVal curve As Integer) As GraphicsPath
        Dim p As New GraphicsPath
        Dim d As Integer = Math.Min(curve, Math.Min(r.Width, r.Height))
        If d <= 1 Then
            p.AddRectangle(r)
        Else
            p.AddArc(r.X, r.Y, d, d, 180, 90)
            p.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            p.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            p.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            p.CloseFigure()
        End If
        Return p
    End Function

    Private Sub DrawButton(ByVal g As Graphics, ByVal b As ToolBarButton)
        Dim r As Rectangle = b.Rectangle
        Dim over As Boolean = b.Enabled AndAlso b Is m_OverButton
        Dim down As Boolean = b.Enabled AndAlso b.Pushed

        ' The button under the mouse, and a pushed toggle button, get the rounded gradient outline.
        If over OrElse down Then
            Dim box As New Rectangle(r.X, r.Y, r.Width - 1, r.Height - 1)
            Using path As GraphicsPath = RoundRect(box, m_OverBorderCurve)
                Using br As New LinearGradientBrush(r, m_OverStartColor, m_OverEndColor, m_OverGradient)
                    g.FillPath(br, path)
                End Using
                If m_OverBorderSize > 0 Then
                    Using pn As New Pen(m_OverBorderColor, m_OverBorderSize)
                        g.DrawPath(pn, path)
                    End Using
                End If
            End Using
        End If

        Dim fnt As Font = m_TextFont
        Dim fc As Color = m_FontColor
        If Not b.Enabled Then
            fnt = m_DisFont
            fc = m_DisFontColor
        ElseIf over Then
            fnt = m_OverFont
            fc = m_OverFontColor
        End If

        Dim textTop As Integer = r.Y + 2
        Dim img As Image = Nothing
        If ImageList IsNot Nothing AndAlso b.ImageIndex >= 0 AndAlso b.ImageIndex < ImageList.Images.Count Then
            img = ImageList.Images(b.ImageIndex)
        End If
        Dim arrow As Integer = 0
        If DropDownArrows AndAlso b.Style = ToolBarButtonStyle.DropDownButton Then arrow = 8
        If img IsNot Nothing Then
            Dim ix As Integer = r.X + (r.Width - arrow - img.Width) \ 2
            If b.Enabled Then
                g.DrawImage(img, ix, r.Y + 3, img.Width, img.Height)
            Else
                ControlPaint.DrawImageDisabled(g, img, ix, r.Y + 3, Color.Transparent)
            End If
            textTop = r.Y + 3 + img.Height + 1
        End If
        If b.Text <> "" Then
            Using sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Near
                sf.Trimming = StringTrimming.EllipsisCharacter
                Using br As New SolidBrush(fc)
                    g.DrawString(b.Text.Trim, fnt, br, New RectangleF(r.X, textTop, r.Width - arrow, r.Bottom - textTop), sf)
                End Using
            End Using
        End If
        If arrow > 0 Then
            Dim ax As Integer = r.Right - arrow
            Dim ay As Integer = r.Y + r.Height \ 2
            Using br As New SolidBrush(fc)
                g.FillPolygon(br, New Point() {New Point(ax, ay - 2), New Point(ax + 6, ay - 2), New Point(ax + 3, ay + 2)})
            End Using
        End If
    End Sub

#End Region

End Class
