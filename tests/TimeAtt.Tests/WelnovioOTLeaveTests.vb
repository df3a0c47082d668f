Imports System.Reflection

''' <summary>
''' HR's approval on the supervisors' behalf (frmWelnovioOTLeave): an approved shift change reaches the
''' month's shift table.
''' </summary>
<Collection("db")>
Public Class WelnovioOTLeaveTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    Private Shared Function Change(ByVal shiftorder As Object, ByVal personId As Object) As DataRow
        Dim t As New DataTable("TAP_ObmevikShift_Approve")
        For Each c As String In {"ckHRApprove", "ID_ObmevikShift", "Approve", "PersonCode", "Shiftorder", "Date_ObmevikShift", "PersonID", "Old_Shift", "New_Shift", "Memo_Shift"}
            t.Columns.Add(c)
        Next
        t.Columns("Date_ObmevikShift").DataType = GetType(Date)
        Return t.Rows.Add(True, 0, "P", "WS01", shiftorder, #3/15/2024#, personId, "D1", "N1", "")
    End Function

    <Fact>
    Public Sub A_shift_change_without_a_shift_order_leaves_the_second_shift_of_an_existing_month_as_it_was()
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, FnameT, CompanyID, ResignStatus, chkDeletePerson) values ('WS01', N'สมชาย', " & LoginTime.ID_Company & ", 1, 1)",
            "insert into TAM_Work (Work_Year, work_Month, PersonID, DS15, DB15) select 2024, 3, PersonID, 'D1', 'OLD' from PNT_Person where PersonCode = 'WS01'")
        Try
            Using frm As New frmWelnovioOTLeave()
                frm.Data_SaveAdd(Change(DBNull.Value, SqlServerFixture.Scalar("select PersonID from PNT_Person where PersonCode = 'WS01'")))
            End Using
            Assert.Equal("D1|OLD", SqlServerFixture.Scalar("select DS15 + '|' + DB15 from TAM_Work where Work_Year = 2024 and work_Month = 3 and PersonID = " & Ui.Id("WS01")))
        Finally
            SqlServerFixture.Run("delete from TAP_ObmevikShift where PersonID = " & Ui.Id("WS01"), "delete from TAM_Work where PersonID = " & Ui.Id("WS01"),
                "delete from PNT_Person where PersonCode = 'WS01'")
        End Try
    End Sub

    <Fact>
    Public Sub A_shift_change_that_cannot_be_recorded_is_told_and_the_next_one_is_still_approved()
        SqlServerFixture.Run("insert into TAP_ObmevikShift_Approve (PersonID, Status_Del, Approve, Memo_Shift) values (-1, 0, 'P', 'WS-A')",
            "insert into TAP_ObmevikShift_Approve (PersonID, Status_Del, Approve, Memo_Shift) values (-1, 0, 'P', 'WS-B')")
        Try
            Using frm As New frmWelnovioOTLeave()
                Dim ds As DataSet = CType(frm.GetType().GetField("ds_Table", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), DataSet)
                Dim t As DataTable = Change(1, DBNull.Value).Table
                t.Rows(0)("ID_ObmevikShift") = SqlServerFixture.Scalar("select ID_ObmevikShift from TAP_ObmevikShift_Approve where Memo_Shift = 'WS-A'")
                t.Rows.Add(True, SqlServerFixture.Scalar("select ID_ObmevikShift from TAP_ObmevikShift_Approve where Memo_Shift = 'WS-B'"), "P", "WS01", 1, #3/15/2024#, DBNull.Value, "D1", "N1", "")
                ds.Tables.Add(t)
                Dim said As String = Ui.Says(Sub() frm.SaveChangeShift())
                Assert.Single(said.Split(CChar(vbLf)))
            End Using
            Assert.Equal(2, CInt(SqlServerFixture.Scalar("select count(*) from TAP_ObmevikShift_Approve where Memo_Shift like 'WS-_' and Approve = 'A'")))
        Finally
            SqlServerFixture.Run("delete from TAP_ObmevikShift_Approve where Memo_Shift like 'WS-_'")
        End Try
    End Sub
End Class
