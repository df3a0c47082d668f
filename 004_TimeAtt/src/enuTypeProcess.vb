''' <summary>
''' Process types (LoginTime.TypeProcess) the summer-leave options treat apart.
''' </summary>
Public Enum enuTypeProcess
    ' The numbers the installations store for these cases are not in the sources. Each member holds
    ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off until the real
    ' number is written here.
    TopOne = -821
End Enum
