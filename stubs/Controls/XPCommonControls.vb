' Stands in for the XP-style common controls (namespace mdobler.XPCommonControls) the forms use:
' XPGradientPanel, a panel painted with a two-colour gradient, and XPTextBox, a text box.
' Only the members the forms call; built on the Windows Forms Panel and TextBox.
Namespace mdobler.XPCommonControls

    ''' <summary>A panel whose background is a linear gradient from StartColor to EndColor.</summary>
    Public Class XPGradientPanel
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Private _startColor As Color = SystemColors.Control
        Private _endColor As Color = SystemColors.Control
        Private _gradient As LinearGradientMode = LinearGradientMode.Vertical

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        ' The designer brackets its settings with these; the panel needs no deferred work.
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Property StartColor() As Color
            Get
                Return _startColor
            End Get
            Set(ByVal value As Color)
                _startColor = value
                Invalidate()
            End Set
        End Property

        Public Property EndColor() As Color
            Get
                Return _endColor
            End Get
            Set(ByVal value As Color)
                _endColor = value
                Invalidate()
            End Set
        End Property

        Public Property Gradient() As LinearGradientMode
            Get
                Return _gradient
            End Get
            Set(ByVal value As LinearGradientMode)
                _gradient = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If ClientRectangle.Width <= 0 OrElse ClientRectangle.Height <= 0 Then Return
            Using brush As New LinearGradientBrush(ClientRectangle, _startColor, _endColor, _gradient)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End Sub
    End Class

    ''' <summary>A text box; PasswortChar is the character shown in place of each typed one.</summary>
    Public Class XPTextBox
        Inherits TextBox

        Public Property PasswortChar() As Char
            Get
                Return PasswordChar
            End Get
            Set(ByVal value As Char)
                PasswordChar = value
            End Set
        End Property
    End Class

End Namespace
