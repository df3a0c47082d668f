''' <summary>
''' An employee's accumulated leave by year (TAP_LeaveHistory): late, early-out and absent figures
''' and each leave type's days without deduction (LeaveI n) and with deduction (LeaveD n), kept and
''' corrected here; the yearly transfer and the text-file import fill the same rows.
''' </summary>
Public Class frmTmpLeave
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ข้อมูลการลาสะสม"
        TableName = "TAP_LeaveHistory"
        OrderBy = "Year_ desc"
        PersonColumn = "PersonID"
        Hidden.Add("ID_LeaveHistory")
        Captions.Add("Year_", "ปี")
        Captions.Add("C_Late", "สาย")
        Captions.Add("LATE_TimeIN", "สาย (นาที)")
        Captions.Add("C_Beforce", "ออกก่อน")
        Captions.Add("Beforce_TimeOUT", "ออกก่อน (นาที)")
        Captions.Add("C_DayABS_D", "ขาดงาน")
        For n As Integer = 1 To 21
            Dim name As String = Trim(LoginTime.Leave(n) & "")
            If name = "" Or name = "-" Then Continue For
            Captions.Add("LeaveI" & n, name & " ไม่หักเงิน")
            Captions.Add("LeaveD" & n, name & " หักเงิน")
        Next
    End Sub
End Class
