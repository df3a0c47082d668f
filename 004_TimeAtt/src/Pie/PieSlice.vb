Imports TimeAtt.Base
Namespace Pie
    Public Class PieSlice
        Inherits BaseChunk

        Public Sub New(ByVal Value As Single, ByVal Color As System.Drawing.Color, ByVal Text As String)
            MyBase.New(Value, Color, Text)
        End Sub
    End Class
End Namespace
