''' <summary>
''' Entry point the exe needs; the tests run through the xunit console.
''' </summary>
Module Program
    Sub Main()
    End Sub
End Module
