''' <summary>
''' Jobs of the program that rest on how the database answers: the database update and its second run, the names that
''' the lists join with +, and the group lists of employees who belong to no group.
''' </summary>
<Collection("db")>
Public Class SqlStubTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    ''' <summary>An employee of the logged-in company; the name parts joined as the lists show them.</summary>
    Private Shared Function AddPerson(ByVal code As String, ByVal first As String, ByVal last As String, ByVal cmb1 As String) As Object
        SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, PersonCardID, InitialID, FnameT, LnameT, FnameE, LnameE, CompanyID, ResignStatus, chkDeletePerson, Cmb1ID) " &
                             "VALUES ('" & code & "', '" & code & "', (SELECT max(InitialID) FROM PNM_Initial WHERE InitialT = N'Mr.'), N'" & first & "', N'" & last & "', '" & first & "', '" & last & "', " &
                             LoginTime.ID_Company & ", 1, 1, " & cmb1 & ")")
        Return SqlServerFixture.Scalar("SELECT PersonID FROM PNT_Person WHERE PersonCode = '" & code & "'")
    End Function

    <Fact>
    Public Sub A_second_database_update_runs_on_an_updated_database()
        ' frmUpdateDataBase's update button, again on the database the fixture updated: every step that
        ' finds its column or table made fails and goes on to the next
        Module_Telrovik.ckLase_UpdateinDataBase = 0
        Call New DB_UpdateDB().UP_DB()
        Assert.Equal(1L, CLng(SqlServerFixture.Scalar("SELECT count(*) FROM ADM_ExcelTAM WHERE Code_L = 101 AND Columns_Excel = 'TAP_DataTime.OT_per_Month'")))
    End Sub

    <Fact>
    Public Sub A_second_database_update_keeps_the_bonus_flags_set_on_a_position()
        SqlServerFixture.Run("INSERT INTO PNM_Position (PositionNameT, PositionCode, StatusBonusSelrozo, StatusBenefitRateSelrozo, StatusBenefitBathSelrozo) VALUES ('Flag clerk', 'UFP', 1, 1, 0)")
        Try
            ' the update button again: update10 gives 0 only to flags that are NULL
            Module_Telrovik.ckLase_UpdateinDataBase = 0
            Call New DB_UpdateDB().UP_DB()
            Dim r As DataRow = SqlServerFixture.Table("SELECT StatusBonusSelrozo, StatusBenefitRateSelrozo, StatusBenefitBathSelrozo FROM PNM_Position WHERE PositionCode = 'UFP'").Rows(0)
            Assert.Equal("True True False", r(0) & " " & r(1) & " " & r(2))
        Finally
            SqlServerFixture.Run("DELETE FROM PNM_Position WHERE PositionCode = 'UFP'")
        End Try
    End Sub

    <Fact>
    Public Sub The_database_update_registers_the_food_money_report()
        ' report 247 (food money per month) of program TA, whose rights show its main-window item
        Assert.Equal(1L, CLng(SqlServerFixture.Scalar("SELECT count(*) FROM ADM_Report WHERE Report_Prog = 'TA' AND Report_Code = '247'")))
    End Sub

    <Fact>
    Public Sub Cost_by_day_shows_the_names_after_its_first_load_found_no_rows()
        SqlServerFixture.Run("INSERT INTO PNM_Initial (InitialT, InitialE) VALUES (N'Mr.', 'Mr.')",
                             "INSERT INTO PNM_Cmb2 (Cmb2Code, Cmb2NameT) VALUES ('CC9', N'Cost nine')")
        Dim person As Object = AddPerson("Q901", "Somchai", "Jaidee", "NULL")
        SqlServerFixture.Run("INSERT INTO TAP_CostCenter (WorkDate, personID, CMDID, WorkH) VALUES ('" & Now.AddDays(-1).ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture) & "', " &
                             person & ", (SELECT max(Cmb2ID) FROM PNM_Cmb2 WHERE Cmb2Code = 'CC9'), 8)")
        ' Load fills the list for today (no rows); choosing yesterday loads its rows into the same table
        Ui.WhileShown(Of frmCostByDay)(Sub() Ui.Click(db.Main, "CommandBarButtonItem335"),
                                       Sub(f)
                                           f.ccbStart.Value = Now.AddDays(-1)
                                           f.ccbEnd.Value = Now.AddDays(-1)
                                           f.Load_DataOption()
                                           Dim t As DataTable = CType(f.grd_Detail.DataSource, DataSet).Tables(f.grd_Detail.DataMember)
                                           Dim row As DataRow = t.Select("PersonCode = 'Q901'").Single()
                                           Assert.Equal("Q901  Mr. Somchai Jaidee", row("NName"))
                                           Assert.Equal("Cost nine", row("CostcenterName"))
                                       End Sub)
    End Sub

    <Fact>
    Public Sub Cost_by_day_opens_with_the_rows_of_the_dates_it_shows()
        SqlServerFixture.Run("INSERT INTO PNM_Initial (InitialT, InitialE) VALUES (N'Mr.', 'Mr.')",
                             "INSERT INTO PNM_Cmb2 (Cmb2Code, Cmb2NameT) VALUES ('CC8', N'Cost eight')")
        Dim person As Object = AddPerson("Q902", "Anong", "Jaidee", "NULL")
        SqlServerFixture.Run("INSERT INTO TAP_CostCenter (WorkDate, personID, CMDID, WorkH) VALUES ('" & Now.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture) & "', " &
                             person & ", (SELECT max(Cmb2ID) FROM PNM_Cmb2 WHERE Cmb2Code = 'CC8'), 8)")
        Try
            ' both dates show today when the form opens, and so does the list
            Ui.WhileShown(Of frmCostByDay)(Sub() Ui.Click(db.Main, "CommandBarButtonItem335"),
                                           Sub(f)
                                               Assert.Single(CType(f.grd_Detail.DataSource, DataSet).Tables(f.grd_Detail.DataMember).Select("PersonCode = 'Q902'"))
                                           End Sub)
        Finally
            SqlServerFixture.Run("DELETE FROM TAP_CostCenter WHERE personID = " & person)
        End Try
    End Sub

    <Fact>
    Public Sub OT_check_lists_the_groups_with_employees_in_no_group()
        SqlServerFixture.Run("INSERT INTO PNM_Cmb1 (Cmb1Code, Cmb1NameT) VALUES ('G91', N'Group ninety-one')")
        AddPerson("Q911", "Anan", "Dee", "(SELECT max(Cmb1ID) FROM PNM_Cmb1 WHERE Cmb1Code = 'G91')")
        AddPerson("Q912", "Somsri", "Dee", "NULL")
        Dim f As frmckOTNormal = Ui.Open(Of frmckOTNormal)(db.Main, "CommandBarButtonItem264")
        Try
            Dim t As DataTable = CType(f.mccS_Cm1.DataSource, DataSet).Tables(f.mccS_Cm1.DataMember)
            ' SELECT DISTINCT over the outer join: the group, and one row of NULLs for those in none
            Assert.Equal(1, t.Select("Cmb1Code = 'G91'").Length)
            Assert.Equal(1, t.Select("Cmb1ID IS NULL").Length)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
