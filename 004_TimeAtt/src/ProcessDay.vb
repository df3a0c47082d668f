''' <summary>
''' Day-process cases (LoginTime.TypeProcess) that the screens after the day process treat apart.
''' </summary>
Public Enum ProcessDay
    ' The number the installations store for this case is not in the sources. The member holds a
    ' value that no LoginTime.TypeProcess setting takes, so its branch stays off until the real
    ' number is written here.
    ChangeShift = -601
End Enum
