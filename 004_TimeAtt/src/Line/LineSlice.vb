' Slice type for line charts that passes its value, color and text to BaseChunk and adds a point.
Namespace Line
    Public Class LineSlice
        Inherits Base.BaseChunk
        ''' <summary>
        ''' Friend, so only code in this assembly can set it; it starts at (0,0).
        ''' </summary>
        Friend Point As System.Drawing.Point

        Public Sub New(ByVal Value As Single, ByVal Color As System.Drawing.Color, ByVal Text As String)
            MyBase.New(Value, Color, Text)
        End Sub

    End Class
End Namespace
