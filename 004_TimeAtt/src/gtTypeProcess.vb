''' <summary>
''' Process types (LoginTime.TypeProcess) whose summer-leave calculation differs.
''' </summary>
Public Enum gtTypeProcess
    ' The numbers the installations store for these cases are not in the sources. Each member holds
    ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off until the real
    ' number is written here.
    DalvatoChilly = -811
    TorteRix = -812
    GaldevelFoods = -813
    GarvaTor = -814
End Enum
