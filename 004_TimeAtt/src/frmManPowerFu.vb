''' <summary>
''' Export ManPower: per day and department (PNM_Cmb2) the working employees, how many came to
''' work (TAM_TimeDay.W above 0), were absent or on leave, from the processed time.
''' </summary>
Public Class frmManPowerFu
    Inherits frmExportPeriod

    Public Sub New()
        MyBase.New()
        Me.Text = "Export ManPower"
    End Sub

    Protected Overrides Function GetData(ByVal ts As Date, ByVal te As Date) As DataTable
        Return da.GetDataTable("SELECT TAM_TimeDay.WorkDay, PNM_Cmb2.Cmb2NameT, COUNT(*) AS Total, SUM(CASE WHEN TAM_TimeDay.W > 0 THEN 1 ELSE 0 END) AS Work_, " & _
            "SUM(CASE WHEN TAM_TimeDay.C_DayAbs_D > 0 THEN 1 ELSE 0 END) AS Absent, SUM(CASE WHEN TAM_TimeDay.TLeaveD > 0 THEN 1 ELSE 0 END) AS Leave_ " & _
            "FROM TAM_TimeDay INNER JOIN PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID LEFT OUTER JOIN PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
            "WHERE TAM_TimeDay.WorkDay BETWEEN @s AND @e AND PNT_Person.ResignStatus = 1 GROUP BY TAM_TimeDay.WorkDay, PNM_Cmb2.Cmb2NameT ORDER BY TAM_TimeDay.WorkDay, PNM_Cmb2.Cmb2NameT", "ManPower", _
            New SqlParameter() {New SqlParameter("@s", ts), New SqlParameter("@e", te)})
    End Function
End Class
