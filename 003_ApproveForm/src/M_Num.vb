''' <summary>
''' Shared values of the programs. mDBType names the toolbar actions (their button tags 1 to 13) and
''' the toolbar states that ToolsBarADE sets.
''' </summary>
Public Module M_Num
    Public Enum mDBType
        NORMAL = 0
        Add = 1
        [NEW] = 1
        Edit = 2
        Delete = 3
        Deleate = 3
        Save = 4
        Cancel = 5
        Undo = 5
        MoveFirst = 6
        MoveFrist = 6
        MovePervious = 7
        MovePrevious = 7
        MoveNext = 8
        MoveLast = 9
        Search = 10
        BackUp = 10
        Printer = 11
        Help = 11
        Print = 12
        Refresh = 12
        About = 12
        Close = 13
        Exit_ = 13
        NODATA = 14
        View = 15
        First = 16
    End Enum
End Module
