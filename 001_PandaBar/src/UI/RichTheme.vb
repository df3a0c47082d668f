' Derives four menu colors from the current system colors by blending pairs of them. The
' constructor computes every color once, and the read-only properties only return the stored
' values. A theme therefore keeps the system colors from when it was built, and a new instance is
' needed to pick up later changes.
Namespace UI
Public Class RichTheme

    Private _BackgroundColor As Color
    Private _BorderColor As Color
    Private _SelectionColor As Color
    Private _StripeColor As Color

    Public ReadOnly Property BackgroundColor() As Color
        Get
            Return _BackgroundColor
        End Get
    End Property

    Public ReadOnly Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
    End Property

    Public ReadOnly Property SelectionColor() As Color
        Get
            Return _SelectionColor
        End Get
    End Property

    Public ReadOnly Property StripeColor() As Color
        Get
            Return _StripeColor
        End Get
    End Property

    Public Sub New()
        UpdateColors()
    End Sub

    Private Sub UpdateColors()
        _BackgroundColor = CalculateColor(SystemColors.Window, SystemColors.Control, 220)
        _SelectionColor = CalculateColor(SystemColors.Highlight, SystemColors.Window, 70)
        ' This must run after the background color is set, because the stripe is blended from it.
        _StripeColor = CalculateColor(SystemColors.Control, _BackgroundColor, 195)
        _BorderColor = SystemColors.Highlight
    End Sub

    ''' <summary>
    ''' Here alpha is the front color's weight out of 255: 255 returns front, 0 returns back. For
    ''' example, front red 255, back red 0 and alpha 70 give 70.
    ''' </summary>
    Friend Shared Function CalculateColor(ByVal front As Color, ByVal back As Color, ByVal alpha As Integer) As Color

        Dim frontColor, backColor As Color
        Dim frontRed, frontGreen, frontBlue As Single
        Dim backRed, backGreen, backBlue As Single
        Dim redValue, greenValue As Single
        Dim red, green, blue As Byte

        ' Both inputs are forced opaque, so their own alpha is ignored and the result is always
        ' opaque.
        frontColor = Color.FromArgb(255, front)
        backColor = Color.FromArgb(255, back)

        frontRed = frontColor.R
        frontGreen = frontColor.G
        frontBlue = frontColor.B
        backRed = backColor.R
        backGreen = backColor.G
        backBlue = backColor.B

        ' VB's / is floating-point division, so (255 - alpha) / 255 keeps its fraction instead of
        ' truncating to 0.
        redValue = CSng(frontRed * alpha / 255.0F + backRed * ((255 - alpha) / 255))
        red = CByte(redValue)
        greenValue = CSng(frontGreen * alpha / 255.0F + backGreen * ((255 - alpha) / 255))
        green = CByte(greenValue)
        ' CByte rounds the blend, and it raises an overflow when alpha lies outside 0..255 and the
        ' result leaves the byte range.
        blue = CByte(frontBlue * alpha / 255.0F + backBlue * ((255 - alpha) / 255))

        Return Color.FromArgb(255, red, green, blue)

    End Function

End Class
End Namespace
