''' <summary>
''' The cost-center check summed over a period (ตรวจสอบ CostCenter สรุปต่องวด): per employee and
''' cost center the days, minutes and OT of TAP_CostCenter, the period sibling of frmCostByDay.
''' </summary>
Public Class FrmCkcost
    Inherits frmExportPeriod

    Public Sub New()
        MyBase.New()
        Me.Text = "ตรวจสอบ CostCenter สรุปต่องวด"
    End Sub

    Protected Overrides Function GetData(ByVal ts As Date, ByVal te As Date) As DataTable
        Return da.GetDataTable("SELECT PNT_Person.PersonCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT AS CostcenterName, COUNT(*) AS Days, SUM(TAP_CostCenter.TimeTotal) AS TimeTotal, " & _
            "SUM(TAP_CostCenter.WorkH) AS WorkH, SUM(TAP_CostCenter.OT1) AS OT1, SUM(TAP_CostCenter.OT2) AS OT2, SUM(TAP_CostCenter.OT3) AS OT3, SUM(TAP_CostCenter.OT4) AS OT4, SUM(TAP_CostCenter.OT5) AS OT5, SUM(TAP_CostCenter.OT6) AS OT6 " & _
            "FROM TAP_CostCenter INNER JOIN PNT_Person ON PNT_Person.PersonID = TAP_CostCenter.personID INNER JOIN PNM_Cmb2 ON TAP_CostCenter.CMDID = PNM_Cmb2.Cmb2ID " & _
            "WHERE TAP_CostCenter.WorkDate BETWEEN @s AND @e GROUP BY PNT_Person.PersonCode, PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT ORDER BY PNT_Person.PersonCode, PNM_Cmb2.Cmb2Code", "Cost", _
            New SqlParameter() {New SqlParameter("@s", ts), New SqlParameter("@e", te)})
    End Function
End Class
