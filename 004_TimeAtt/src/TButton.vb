''' <summary>
''' Tags of the standard toolbar buttons (see ModuleToolBar.SetToolsBar): add, edit, delete, save,
''' cancel, the four moves, find, print and exit.
''' </summary>
Public Enum TButton
    ButtonAdd = 1
    ButtonEdit = 2
    ButtonDelete = 3
    ButtonUpdate = 4
    ButtonCancel = 5
    Trans_First = 6
    Trans_Back = 7
    Trans_Next = 8
    Trans_Last = 9
    ButtonFind = 10
    ButtonPrint = 11
    ButtonExit = 13
End Enum
