''' <summary>
''' Process types (LoginTime.TypeProcess) the diligence-allowance setup treats apart.
''' </summary>
Public Enum TypeDiligent
    ' The numbers the installations store for these cases are not in the sources. Each member holds
    ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off
    ' until the real number is written here.
    PresentFixPlus = -701
    TypeShift = -702
    TypeWithdraw = -703
    TypeAllCompany = -704
    getSchedule = -705
    Canon = -706
    TypeCanon = -707
    TypeUnizuXY = -708
    TypSelmedor = -709
    TypSelmedor2 = -710
    TypSelmedor1 = -711
    TypeBrilanixKuang1 = -712
    TypeLion = -713
    TypeLion2 = -714
    AllowCatTime = -715
    Canon2 = -716
    Crown = -717
    Cash = -718
    HCISG = -719
End Enum
