''' <summary>
''' Process types (LoginTime.TypeProcess) whose web leave check reads summer leave its own way.
''' </summary>
Public Enum E_TypeProcess
    ' The numbers the installations store for these cases are not in the sources. Each member holds
    ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off until the real
    ' number is written here.
    SummerGarvator = -831
    SummerTH_TY = -832
    SummerCyrirel = -833
    SummerJapanese = -834
    BELNOTO_Summer = -835
    SummerVN1 = -836
    SummerJP = -837
End Enum
