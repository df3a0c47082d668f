''' <summary>
''' An employee's automatic OT settings (TAP_OTAuto): the most OT paid, OT after work and before
''' work, the minutes past which early arrival counts as OT, and holiday OT.
''' </summary>
Public Class frmOTAuto
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "โอทีอัตโนมัติ"
        TableName = "TAP_OTAuto"
        PersonColumn = "PersonID"
        Captions.Add("OTAutoBeforecMinute", "ถ้าเกิน (นาที)ถึงคิดโอทีก่อน")
        Captions.Add("CK_OTAutoBeforec", "โอทีก่อน")
        Captions.Add("CK_OTAutoHorHD", "โอทีวันหยุด")
    End Sub
End Class
