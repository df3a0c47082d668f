''' <summary>
''' Customer cases (LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase) the service-pay calculation treats apart.
''' </summary>
Public Enum EnumTigerCase
    ' The numbers the installations store for these cases are not in the sources. Each member holds
    ' a value that no E_TigerTypeCase_ForDatabase setting takes, so its case-specific branch stays off until the real
    ' number is written here.
    SV_sGalvoLix = -861
    SV_sValnolia = -862
End Enum
