Imports System.Data.SqlClient

''' <summary>
''' One employee's working data over a year, month by month, from the processed days
''' (TAM_TimeDay): late and early-out days, absent days, and leave days with and without deduction,
''' the figures a late warning (ใบเตือนมาสาย) is judged on. The employee is found by code or card.
''' </summary>
Public Class frmTmpLeave
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmTmpLeave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        numYear.Value = Now.Year
    End Sub

    Private Sub txtPersonCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPersonCode.KeyDown
        If e.KeyCode = Keys.Enter Then ShowWork()
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ShowWork()
    End Sub

    Sub ShowWork()
        Dim dtPerson As DataTable = da.GetDataTable(LoginTime.sqlPersonName_Only & LoginTime.sqlForm & LoginTime.L_Wh_NoResig & _
            " and (PNT_Person.PersonCode = @code or PNT_Person.PersonCardID = @code)", "Person", _
            New SqlParameter() {New SqlParameter("@code", txtPersonCode.Text.Trim)})
        If dtPerson.Rows.Count = 0 Then
            lblName.Text = ""
            gexWork.DataSource = Nothing
            Exit Sub
        End If
        lblName.Text = dtPerson.Rows(0)("NName") & ""
        Dim sql As String = "select month(WorkDay) as Month_, sum(case when isnull(C_Late, 0) > 0 then 1 else 0 end) as Late, " & _
            " sum(case when isnull(C_Beforce, 0) > 0 then 1 else 0 end) as EarlyOut, sum(isnull(C_DayAbs_D, 0)) as Absent, " & _
            " sum(isnull(TLeaveI, 0)) as NoDeduction, sum(isnull(TLeaveD, 0)) as Deduction " & _
            " from TAM_TimeDay where PersonID = @p and year(WorkDay) = @y group by month(WorkDay) order by month(WorkDay)"
        gexWork.DataSource = da.GetDataTable(sql, "Work", New SqlParameter() {New SqlParameter("@p", dtPerson.Rows(0)("PersonID")), New SqlParameter("@y", CInt(numYear.Value))})
        gexWork.RetrieveStructure()
        Dim caps() As String = {"Month_", "เดือน", "Late", "สาย", "EarlyOut", "ออกก่อน", "Absent", "ขาดงาน", "NoDeduction", "ไม่หักเงิน", "Deduction", "หักเงิน"}
        For i As Integer = 0 To caps.Length - 1 Step 2
            gexWork.RootTable.Columns(caps(i)).Caption = caps(i + 1)
        Next
    End Sub
End Class
