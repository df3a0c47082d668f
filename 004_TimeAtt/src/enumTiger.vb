''' <summary>
''' Customer cases (LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase) the service-pay screen treats
''' apart, read as enumTiger.Case.Name.
''' </summary>
Public Class enumTiger
    Public Enum [Case]
        ' The numbers the installations store for these cases are not in the sources. Each member
        ' holds a value that no E_TigerTypeCase_ForDatabase setting takes, so its branch stays off
        ' until the real number is written here.
        TelveLixHotel = -871
        Eldevex = -872
    End Enum
End Class
