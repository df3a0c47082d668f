''' <summary>
''' Process types (LoginTime.TypeProcess) that the monthly process and the database upgrade
''' treat apart.
''' </summary>
Public Enum TypeProcess
    ' The numbers the installations store for these cases are not in the sources. Each member holds
    ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off
    ' until the real number is written here.
    Prineno = -1
    Talmevio = -2
    Elsavex = -3
    Dalbeza = -4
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
