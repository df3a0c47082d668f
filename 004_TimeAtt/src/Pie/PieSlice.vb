Namespace Pie
    Public Class PieSlice
        Inherits Base.BaseChunk

        Public Sub New(ByVal Value As Single, ByVal Color As System.Drawing.Color, ByVal Text As String)
            MyBase.New(Value, Color, Text)
        End Sub
    End Class
End Namespace
