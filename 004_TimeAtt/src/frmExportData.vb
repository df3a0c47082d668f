''' <summary>
''' Export data: each working employee's days of a period from the processed time (TAM_TimeDay):
''' shift, time in and out, work, late, early leave, OT and leave, one row a day.
''' </summary>
Public Class frmExportData
    Inherits frmExportPeriod

    Public Sub New()
        MyBase.New()
        Me.Text = "Export data"
    End Sub

    Protected Overrides Function GetData(ByVal ts As Date, ByVal te As Date) As DataTable
        Return da.GetDataTable("SELECT PNT_Person.PersonCode, PNT_Person.PersonCardID, TAM_TimeDay.WorkDay, TAM_TimeDay.ShiftCode, TAM_TimeDay.TimeIN, TAM_TimeDay.TimeOut, " & _
            "TAM_TimeDay.W, TAM_TimeDay.C_Late, TAM_TimeDay.Beforce_TimeOut, TAM_TimeDay.C_DayAbs_D, TAM_TimeDay.OTH1, TAM_TimeDay.OTH2, TAM_TimeDay.OTH3, TAM_TimeDay.OTH4, TAM_TimeDay.OTH5, TAM_TimeDay.TLeaveD " & _
            "FROM TAM_TimeDay INNER JOIN PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID " & _
            "WHERE TAM_TimeDay.WorkDay BETWEEN @s AND @e AND PNT_Person.ResignStatus = 1 ORDER BY PNT_Person.PersonCode, TAM_TimeDay.WorkDay", "TimeDay", _
            New SqlParameter() {New SqlParameter("@s", ts), New SqlParameter("@e", te)})
    End Function
End Class
