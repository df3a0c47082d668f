Namespace Base

    ''' <summary>
    ''' One value of a chart: its size, the colour it is drawn in and the text the key shows for it.
    ''' </summary>
    Public MustInherit Class BaseChunk
        Public Value As Single
        Public Color As System.Drawing.Color
        Public Text As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal Value As Single, ByVal Color As System.Drawing.Color, ByVal Text As String)
            Me.Value = Value
            Me.Color = Color
            Me.Text = Text
        End Sub
    End Class

    ''' <summary>
    ''' What every chart holds: the key's title, the background colour, the border, and the size of
    ''' the image Render draws. With AutoSize the image takes the size its chunks need.
    ''' </summary>
    Public MustInherit Class BaseChart
        Public KeyTitle As String = ""
        Public KeyTitleFontStyle As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
        Public Color As System.Drawing.Color = System.Drawing.Color.White
        Public GraphBorder As Boolean
        Public AutoSize As Boolean = True
        Public ImageSize As New System.Drawing.Size(300, 200)

        Public MustOverride ReadOnly Property ChartType() As b_ChartType
        Public MustOverride ReadOnly Property Chunks() As IList(Of BaseChunk)
    End Class
End Namespace
