''' <summary>
''' Process types (LoginTime.TypeProcess) whose web leave check reads summer leave its own way.
''' </summary>
Public Enum E_TypeProcess
    ' SummerGarvator is 48, the type that runs CalSummerGarvator (frmTmpEmp). The other numbers are
    ' not in the sources: those members hold a value that no LoginTime.TypeProcess setting takes, so
    ' their case-specific branches stay off until the real number is written here.
    SummerGarvator = 48
    SummerTH_TY = -832
    SummerCyrirel = -833
    SummerJapanese = -834
    BELNOTO_Summer = -835
    SummerVN1 = -836
    SummerJP = -837
End Enum
