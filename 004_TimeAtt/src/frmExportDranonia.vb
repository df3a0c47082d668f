''' <summary>
''' The Dranonia export to payroll: each working employee's totals of a period by department
''' (PNM_Cmb2) from the processed time (TAM_TimeDay): work days, late minutes, absence, OT hours,
''' leave and the food and wage days the process counts.
''' </summary>
Public Class frmExportDranonia
    Inherits frmExportPeriod

    Public Sub New()
        MyBase.New()
        Me.Text = "Export Excel"
    End Sub

    Protected Overrides Function GetData(ByVal ts As Date, ByVal te As Date) As DataTable
        Return da.GetDataTable("SELECT PNM_Cmb2.Cmb2NameT, PNT_Person.PersonCode, SUM(TAM_TimeDay.W) AS W, SUM(TAM_TimeDay.C_Late) AS C_Late, SUM(TAM_TimeDay.C_DayAbs_D) AS C_DayAbs_D, " & _
            "SUM(TAM_TimeDay.OTH1) AS OTH1, SUM(TAM_TimeDay.OTH2) AS OTH2, SUM(TAM_TimeDay.OTH3) AS OTH3, SUM(TAM_TimeDay.TLeaveD) AS TLeaveD, SUM(TAM_TimeDay.Day_Food) AS Day_Food, SUM(TAM_TimeDay.Day_Wages) AS Day_Wages " & _
            "FROM TAM_TimeDay INNER JOIN PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID LEFT OUTER JOIN PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
            "WHERE TAM_TimeDay.WorkDay BETWEEN @s AND @e AND PNT_Person.ResignStatus = 1 GROUP BY PNM_Cmb2.Cmb2NameT, PNT_Person.PersonCode ORDER BY PNM_Cmb2.Cmb2NameT, PNT_Person.PersonCode", "TimeDay", _
            New SqlParameter() {New SqlParameter("@s", ts), New SqlParameter("@e", te)})
    End Function
End Class
