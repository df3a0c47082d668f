''' <summary>
''' An employee's pay setup for the payroll transfer (TAP_TimSheet_LogWorkOT: M1 to M12, H1 to H4,
''' TotalSalary, Contribution, NigthShift and the OT setting), the row the transfer reads per
''' employee. The employee is picked by code or card.
''' </summary>
Public Class frmSetEmp
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "Setting employee"
        TableName = "TAP_TimSheet_LogWorkOT"
        PersonColumn = "PersonID"
        Hidden.Add("UserObmevik")
        Hidden.Add("UpdateTime")
        Defaults.Add("UserObmevik", LoginTime.L_User)
    End Sub
End Class
