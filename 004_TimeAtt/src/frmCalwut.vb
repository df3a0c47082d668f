''' <summary>
''' Works out the commission per branch (ประมวผลค่าคอมมิชชั่น/สาขา): the month's commission of each
''' branch recorded on the commission screen (Dalnolor_ConfigAcne.Commision_M1 to M12, kept in the
''' report database as frmCommisionPerBranch keeps it) shared among the branch's employees by
''' their working days (TAM_TimeDay.W) in the period; the month is the period's start month.
''' </summary>
Public Class frmCalwut
    Inherits frmExportPeriod

    Public Sub New()
        MyBase.New()
        Me.Text = "ประมวผลค่าคอมมิชชั่น/สาขา"
    End Sub

    Protected Overrides Function GetData(ByVal ts As Date, ByVal te As Date) As DataTable
        Dim work As DataTable = da.GetDataTable("SELECT PNT_Person.Cmb2ID, PNT_Person.PersonCode, SUM(TAM_TimeDay.W) AS W " & _
            "FROM TAM_TimeDay INNER JOIN PNT_Person ON TAM_TimeDay.PersonID = PNT_Person.PersonID " & _
            "WHERE TAM_TimeDay.WorkDay BETWEEN @s AND @e AND TAM_TimeDay.W > 0 AND PNT_Person.ResignStatus = 1 " & _
            "GROUP BY PNT_Person.Cmb2ID, PNT_Person.PersonCode ORDER BY PNT_Person.Cmb2ID, PNT_Person.PersonCode", "Work", _
            New SqlParameter() {New SqlParameter("@s", ts), New SqlParameter("@e", te)})
        Dim report As New Mydata(adoConn, , sqlcon.Replace("syrilio", "syrilio_report"))
        Dim branch As DataTable = report.GetDataTable("SELECT * FROM Dalnolor_ConfigAcne WHERE CK_DEL = 0", "Branch")
        Dim result As New DataTable("Commission")
        result.Columns.Add("Cmb2Code", GetType(String))
        result.Columns.Add("Cmb2NameT", GetType(String))
        result.Columns.Add("PersonCode", GetType(String))
        result.Columns.Add("W", GetType(Double))
        result.Columns.Add("Commission", GetType(Double))
        result.Columns.Add("Amount", GetType(Double))
        Dim col As String = "Commision_M" & ts.Month
        For Each b As DataRow In branch.Rows
            Dim rows As DataRow() = work.Select("Cmb2ID = " & Val(b("Cmb2ID") & ""))
            Dim total As Double = 0
            For Each r As DataRow In rows
                total += Val(r("W") & "")
            Next
            Dim money As Double = If(branch.Columns.Contains(col), Val(b(col) & ""), 0)
            For Each r As DataRow In rows
                Dim w As Double = Val(r("W") & "")
                result.Rows.Add(b("Cmb2Code") & "", b("Cmb2NameT") & "", r("PersonCode") & "", w, money, If(total > 0, Math.Round(money * w / total, 2), 0))
            Next
        Next
        Return result
    End Function
End Class
