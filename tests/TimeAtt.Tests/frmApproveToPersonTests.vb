Imports System.Reflection

''' <summary>
''' The leave approval groups (main menu CommandBarButtonItem254, ApproveForm.frmApproveToPerson), with the
''' company's approval groups set by employee (TAM_SETUPCompany.ApproveOtGroup 7): a group loads with its
''' members and keeps a changed approver.
''' </summary>
<Collection("db")>
Public Class frmApproveToPersonTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    Private Shared Function ID(ByVal code As String) As Decimal
        Return CDec(SqlServerFixture.Scalar("select PersonID from PNT_Person where PersonCode = '" & code & "'"))
    End Function

    <Fact>
    Public Sub Approval_form_loads_the_groups_and_saves_a_changed_approver()
        Dim company As Integer = LoginTime.ID_Company
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, FnameT, CompanyID, ResignStatus, chkDeletePerson) values ('AQ01', N'สมชาย', " & company & ", 1, 1)",
            "insert into PNT_Person (PersonCode, FnameT, CompanyID, ResignStatus, chkDeletePerson) values ('AQ02', N'สมศักดิ์', " & company & ", 1, 1)")
        SqlServerFixture.Run(
            "insert into TAM_ApproveLeaveGroup (groupcode, personid1, companyid) values ('G1', " & ID("AQ01") & ", " & company & ")",
            "insert into TAM_ApproveLeaveCmb (groupid, cmbid) select groupid, " & ID("AQ02") & " from TAM_ApproveLeaveGroup where groupcode = 'G1'",
            "update TAM_SETUPCompany set ApproveOtGroup = 7 where ID_Company = " & company)
        Try
            Using frm As ApproveForm.frmApproveToPerson = Ui.Open(Of ApproveForm.frmApproveToPerson)(db.Main, "CommandBarButtonItem254")
                Assert.Equal(1, CType(Ui.Member(frm, "gexTree"), Janus.Windows.GridEX.GridEX).RowCount)
                Assert.Equal("G1", CType(Ui.Member(frm, "txt_groupcode"), TextBox).Text)
                Dim loaded As DataSet = CType(frm.GetType().GetField("ds_DataLoad", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), DataSet)
                Assert.Null(loaded.GetChanges())
                Ui.ToolbarClick(frm.tlbMenubar, M_Num.mDBType.Edit)
                CType(Ui.Member(frm, "mcc_PersonID2"), Janus.Windows.GridEX.EditControls.MultiColumnCombo).Value = ID("AQ02")
                Ui.ToolbarClick(frm.tlbMenubar, M_Num.mDBType.Save)
            End Using
            Assert.Equal(ID("AQ01") & "|" & ID("AQ02"), SqlServerFixture.Scalar("select convert(varchar(10), personid1) + '|' + convert(varchar(10), personid2) from TAM_ApproveLeaveGroup where groupcode = 'G1'"))
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAM_ApproveLeaveCmb where cmbid = " & ID("AQ02"))))
        Finally
            SqlServerFixture.Run("update TAM_SETUPCompany set ApproveOtGroup = 1 where ID_Company = " & company,
                "delete from TAM_ApproveLeaveCmb where groupid in (select groupid from TAM_ApproveLeaveGroup where groupcode = 'G1')",
                "delete from TAM_ApproveLeaveGroup where groupcode = 'G1'", "delete from PNT_Person where PersonCode in ('AQ01', 'AQ02')")
        End Try
    End Sub
End Class
