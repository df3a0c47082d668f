''' <summary>
''' Holds one person's attendance counts, leave amounts and pay month.
''' </summary>
Public Class personData
    Public Late As Double = 0
    Public Early As Double = 0
    Public Leave(21) As Double
    Public payMonth As Integer
    Public ABS As Double = 0
    Public Behave As Double = 0
End Class
