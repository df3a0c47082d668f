''' <summary>
''' The CP evaluation list (main menu CommandBarButtonItem112, EV's Button6 for a CP site, then the import
''' screen's Button50, frmAddevaPL_FnCP): with the saved-date box ticked it lists the round's sent evaluations.
''' </summary>
<Collection("db")>
Public Class frmAddevaPL_FnCPTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    <Fact>
    Public Sub Saved_date_list_shows_the_sent_evaluation_of_the_round()
        Dim company As Integer = LoginTime.ID_Company
        Dim year As Decimal = CDec(SqlServerFixture.Scalar("select min(yea_id) from EVM_Year"))
        SqlServerFixture.Run("update TN_Icom set icom = 'CP' where icom = ''",
            "insert into PNT_Person (PersonCode, FnameT, LnameT, CompanyID, ResignStatus, chkDeletePerson) values ('AE01', N'สมชาย', N'ใจดี', " & company & ", 1, 1)",
            "insert into PNT_Person (PersonCode, FnameT, LnameT, CompanyID, ResignStatus, chkDeletePerson) values ('AE02', N'สมศักดิ์', N'ใจงาม', " & company & ", 1, 1)",
            "insert into EVM_SetEvolution (set_name) values (N'AE set')", "update TAM_SETUPCompany set Ck_webService = 0 where ID_Company = " & company)
        SqlServerFixture.Run(
            "insert into EVM_GroupDetail (grd_id, PersonID, set_id) select 9901, " & Ui.Id("AE02") & ", set_id from EVM_SetEvolution where set_name = N'AE set'",
            "insert into EVM_PersonEvaluation (PersonID, grd_id) values (" & Ui.Id("AE01") & ", 9901)",
            "insert into EVP_MainEvolution (mev_evl, Personid, mev_code, yea_id, mev_no, mon_id, sendtoper4, fn_point1, fn_point2, fn_point3) values (" &
                Ui.Id("AE02") & ", " & Ui.Id("AE01") & ", 'AE-1', " & year & ", '1', 1, 0, 80, 80, 80)")
        Try
            Ui.WhileShown(Of EV)(Sub() Ui.Click(db.Main, "CommandBarButtonItem112"),
                Sub(ev) Ui.WhileShown(Of frmImportAllowExpBELLAVIK)(AddressOf ev.Button6.PerformClick,
                    Sub(import) Ui.WhileShown(Of frmAddevaPL_FnCP)(AddressOf import.Button50.PerformClick,
                        Sub(frm)
                            frm.cmbYear.Value = year
                            frm.ccmMonth.Value = 1
                            frm.CheckBox6.Checked = True
                            frm.Button1.PerformClick()
                            Assert.Equal(1, frm.GridEX4.RowCount)
                            Assert.Equal(0, CInt(Net.ServicePointManager.SecurityProtocol And Net.SecurityProtocolType.Ssl3))
                        End Sub)))
        Finally
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.SystemDefault
            SqlServerFixture.Run("update TN_Icom set icom = '' where icom = 'CP'", "update TAM_SETUPCompany set Ck_webService = null where ID_Company = " & company, "delete from EVP_MainEvolution where mev_code = 'AE-1'",
                "delete from EVM_PersonEvaluation where grd_id = 9901", "delete from EVM_GroupDetail where grd_id = 9901",
                "delete from EVM_SetEvolution where set_name = N'AE set'", "delete from PNT_Person where PersonCode in ('AE01', 'AE02')")
        End Try
    End Sub
End Class
