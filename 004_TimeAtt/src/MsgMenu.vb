''' <summary>
''' Holds label strings as public fields initialized in Thai; C_TorE overwrites every one of them
''' with English in place, so which language a reader sees depends on whether that call came first.
''' </summary>
Public Class MsgMenu
    'Menu ระบบหลัก
    Public หน้าจอการ As String = "หน้าจอการ"
    Public ตั้งค่าบริษัท As String = "ตั้งค่าบริษัท"
    Public ตั้งกะงาน As String = "ตั้งกะงาน"
    Public ตั้งการปัดเศษ As String = "ตั้งการปัดเศษ"
    Public ตั้งระดับการลา As String = "ตั้งระดับการลา"
    Public ตั้งวันหยุดประจำปี As String = "ตั้งวันหยุดประจำปี"
    Public ตั้งงวดการจ่ายเงิน As String = "ตั้งงวดการจ่ายเงิน"
    Public ออก As String = "ออก"

    ''' <summary>
    ''' Nothing here restores the Thai text once it has been replaced.
    ''' </summary>
    Public Sub C_TorE()
        หน้าจอการ = "Screen"
        ตั้งค่าบริษัท = "Company Setting"
        ตั้งกะงาน = "Shift Setting"
        ตั้งการปัดเศษ = "Timing Seting"
        ตั้งระดับการลา = "Leave Setting"
        ตั้งวันหยุดประจำปี = "Public Holiday Setting"
        ตั้งงวดการจ่ายเงิน = "Salary Cut-off Period setting"
        ออก = "Exit"
    End Sub

End Class
