' Stands in for Symelin/SFPT_ELVELIA.exe, the customer's program that brings its leave files (.csv) into the
' import folder; frmExportSymelin.ProcessAuto (TimeAtt.exe CYDELOR <day> IMPORT) starts it beside the program
' with that folder and then imports the folder's .csv files. The customer's program is not here: this one
' takes the folder, brings no files of its own and leaves the folder's files for the import.
Module Program
    Function Main(ByVal args As String()) As Integer
        If args.Length = 0 OrElse Not IO.Directory.Exists(args(0)) Then
            Console.Error.WriteLine("SFPT_ELVELIA: no import folder " & String.Join(" ", args))
            Return 1
        End If
        Console.WriteLine("SFPT_ELVELIA: " & IO.Directory.GetFiles(args(0), "*.csv").Length & " .csv file(s) left in " & args(0) & " for the import")
        Return 0
    End Function
End Module
