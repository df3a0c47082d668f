''' <summary>
''' Process types (LoginTime.TypeProcess) that the monthly process and the database upgrade
''' treat apart.
''' </summary>
Public Enum TypeProcess
    ' Dalbeza is 139, the type that loads TAP_Position_Dalbeza in the day process. The other numbers
    ' are not in the sources: those members hold a value that no LoginTime.TypeProcess setting
    ' takes, so their case-specific branches stay off until the real number is written here.
    Prineno = -1
    Talmevio = -2
    Elsavex = -3
    Dalbeza = 139
    Melrorel = -5
    SPT = -6
    MTS_DDS_NorteNia = -7
    ElraRia = -8
    PCC = -9
    PCC2 = -10
    Pelvitia = -11
    FTA = -12
    SalaryProcess = -13
    garroro_Case = -14
    genie_Case = -15
    TEL_Case = -16
    SelbeVel_Case = -17
    BelbeRen_Case = -18
    DorleRix = -19
    Siam_Gallaria = -20
    Payroll = -21
    Velvadex = -22
End Enum
