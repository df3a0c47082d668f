''' <summary>
''' Process types (LoginTime.TypeProcess) the summer-leave screen treats apart.
''' </summary>
Public Enum TypePro
    ' The numbers the installations store for these cases are not in the sources. Each member holds
    ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off until the real
    ' number is written here.
    sssบริษัทมาตาชิ = -801
    AutoSummer = -802
    บริษัทไทยzaldarenเวียดนาม = -803
    aPeldeRia_jp = -804
End Enum
