''' <summary>
''' Process types (LoginTime.TypeProcess) whose summer-leave calculation differs.
''' </summary>
Public Enum gtTypeProcess
    ' GarvaTor is 48, the type whose summer leave CalSummerGarvator works out (frmTmpEmp, FrmSummer).
    ' The other numbers are not in the sources: those members hold a value that no
    ' LoginTime.TypeProcess setting takes, so their branches stay off until the real number is
    ' written here.
    DalvatoChilly = -811
    TorteRix = -812
    GaldevelFoods = -813
    GarvaTor = 48
End Enum
