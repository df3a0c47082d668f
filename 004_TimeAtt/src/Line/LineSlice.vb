Imports TimeAtt.Base
Namespace Line
    Public Class LineSlice
        Inherits BaseChunk
        ''' <summary>
        ''' Point is a structure, so an unassigned slice sits at (0,0).
        ''' </summary>
        Friend Point As System.Drawing.Point

    End Class
End Namespace
