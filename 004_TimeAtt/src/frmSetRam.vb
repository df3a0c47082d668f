''' <summary>
''' The allowance rates by position and pay period (TAP_PositionGroup: year, month and period with
''' the monthly, special monthly, daily and hourly rate) that the allowance calculation pays.
''' </summary>
Public Class frmSetRam
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "กำหนดเงินค่าเหนื่อย"
        TableName = "TAP_PositionGroup"
        OrderBy = "Y_ desc, M_, P_, PositionID"
        Captions.Add("PositionID", "ตำแหน่ง")
        Captions.Add("Y_", "ปี")
        Captions.Add("M_", "เดือน")
        Captions.Add("P_", "งวด")
        Captions.Add("RateM", "รายเดือน")
        Captions.Add("RateMSp", "รายเดือนพิเศษ")
        Captions.Add("RateD", "รายวัน")
        Captions.Add("RateH", "รายชั่วโมง")
    End Sub
End Class
