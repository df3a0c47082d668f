''' <summary>
''' Leave slots (1 to 21: TAM_TimeDay.LeaveIn/LeaveDn, personData.Leave(n)) the benefit screen
''' counts apart. The slot each installation gives these leave types is not in the sources; the
''' numbers below follow the order the screen lists them and must be set to the installation's
''' leave setup (TAM_ConfigLeave.ID_Leave).
''' </summary>
Public Enum _LeaveID
    LARBUANG = 1
    LAKIT = 2
    [STOP] = 3
    lat = 4
    LAKON = 5
    LAWON = 6
    LAWON2 = 7
    LAMAK = 8
    CHIM = 9
    CHIMH = 10
    KAMNAN = 11
    KAMNAN2 = 12
    LAESS = 13
End Enum
