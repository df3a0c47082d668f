''' <summary>
''' Customer cases (LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase) the service-pay calculation treats apart.
''' </summary>
Public Enum enTypeCase
    ' The numbers the installations store for these cases are not in the sources. Each member holds
    ' a value that no E_TigerTypeCase_ForDatabase setting takes, so its case-specific branch stays off until the real
    ' number is written here.
    Pat = -851
    FrtSocket = -852
End Enum
