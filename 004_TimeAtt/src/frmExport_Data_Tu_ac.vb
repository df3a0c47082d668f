''' <summary>
''' The TuAC export to payroll: each working employee's totals of a period from the processed
''' time (TAM_TimeDay): work days, late and early-leave minutes, absence, OT hours and leave.
''' </summary>
Public Class frmExport_Data_Tu_ac
    Inherits frmExportPeriod

    Public Sub New()
        MyBase.New()
        Me.Text = "Export Data"
    End Sub

    Protected Overrides Function GetData(ByVal ts As Date, ByVal te As Date) As DataTable
        Return da.GetDataTable("SELECT PNT_Person.PersonCode, SUM(TAM_TimeDay.W) AS W, SUM(TAM_TimeDay.C_Late) AS C_Late, SUM(TAM_TimeDay.Beforce_TimeOut) AS Beforce_TimeOut, " & _
            "SUM(TAM_TimeDay.C_DayAbs_D) AS C_DayAbs_D, SUM(TAM_TimeDay.OTH1) AS OTH1, SUM(TAM_TimeDay.OTH2) AS OTH2, SUM(TAM_TimeDay.OTH3) AS OTH3, SUM(TAM_TimeDay.OTH4) AS OTH4, SUM(TAM_TimeDay.OTH5) AS OTH5, SUM(TAM_TimeDay.TLeaveD) AS TLeaveD " & _
            "FROM TAM_TimeDay INNER JOIN PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID " & _
            "WHERE TAM_TimeDay.WorkDay BETWEEN @s AND @e AND PNT_Person.ResignStatus = 1 GROUP BY PNT_Person.PersonCode ORDER BY PNT_Person.PersonCode", "TimeDay", _
            New SqlParameter() {New SqlParameter("@s", ts), New SqlParameter("@e", te)})
    End Function
End Class
