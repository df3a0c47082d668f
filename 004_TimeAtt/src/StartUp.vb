''' <summary>The program's start: hands over to ModulBut.main_Win.</summary>
Module StartUp
    Sub Main()
        ModulBut.main_Win()
    End Sub
End Module
