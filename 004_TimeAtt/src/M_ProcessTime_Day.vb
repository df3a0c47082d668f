''' <summary>
''' Process types (LoginTime.TypeProcess, or LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase where
''' the day process compares that) with their own steps in the day process.
''' </summary>
Module M_ProcessTime_Day
    Public Enum ProcessSalary
        ' The numbers the installations store for these cases are not in the sources. Each member holds
        ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off
        ' until the real number is written here.
        WorkTimeTCF_Turn1 = -101
        WorktimeDO2 = -102
        Worktimematex2_XN = -103
        Worktimematex_PK = -104
        WorkTimeH_XN = -105
        WorkTimeHM = -106
        WorkTimeLC = -107
        WorkTimeHC_1 = -108
        WorkTimeHC_2 = -109
        WorkTimeBV = -110
        WorkTimeTC_TECK = -111
        WorkTimeFM = -112
        WorkTimeFHMD = -113
        WorkTimeCNV = -114
        WorkTimeSRA = -115
        Worktimemarket = -116
        Worktimematex = -117
        WorkTime_HK = -118
        WorkTimeMTW = -119
        WorkTimeHLN = -120
        Worktimematex_TH = -121
        Worktimematex2_DN = -122
        WorkTimeN_Norvitor = -123
        Worktime_TC_HD = -124
        WorkTimeHC_BH = -125
        WorkTimeOCM_XD = -126
        WorkTimeOC_F = -127
        WorkTimeW = -128
        WorktimeMD = -129
        FoodTCF = -130
    End Enum
    Public Enum TypeCase
        ' The numbers the installations store for these cases are not in the sources. Each member holds
        ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off
        ' until the real number is written here.
        telmenia = -201
        แบบไอ๊ด์ = -202
        แบบจิตรกรtelrovik = -203
        telrovik = -204
        valvito = -205
        แบบโรงแรมไทยนครินทร์ = -206
        calnedex = -207
        torvinix = -208
        velriza = -209
        ixvezo = -210
        galnerel = -211
    End Enum
    Public Enum TypeProcess_
        ' The numbers the installations store for these cases are not in the sources. Each member holds
        ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off
        ' until the real number is written here.
        CalTimeChangeShift = -301
        CalTimeMachine_copy = -302
        Zalneria = -303
        Evretra = -304
    End Enum
    Public Enum Add_On
        ' The numbers the installations store for these cases are not in the sources. Each member holds
        ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off
        ' until the real number is written here.
        Beltanix = -401
        VelleNix = -402
        DALLEVEL1 = -403
    End Enum
    Public Enum TigerTypeCase
        ' The numbers the installations store for these cases are not in the sources. Each member holds
        ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off
        ' until the real number is written here.
        Brirerix = -501
        Belnolia = -502
    End Enum
    Public Enum EnumTypeProcess
        ' The numbers the installations store for these cases are not in the sources. Each member holds
        ' a value that no LoginTime.TypeProcess setting takes, so its case-specific branch stays off
        ' until the real number is written here.
        Dang_ky_OT_ = -601
        Shift_DS_OT = -602
        C_Hai_Phong = -603
        Monitor = -604
    End Enum
End Module
