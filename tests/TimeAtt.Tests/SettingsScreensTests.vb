''' <summary>
''' The setting screens and the employee records, tried from the main window as a new user would:
''' each keeps what it saves (the table's key finds the rows again) and refuses the same row twice.
''' </summary>
<Collection("db")>
Public Class SettingsScreensTests
    Private ReadOnly db As SqlServerFixture
    Private Const Saved As String = "บันทึกเสร็จเรียบร้อย"

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    <Fact>
    Public Sub Two_holidays_are_kept_on_reopening_and_the_same_day_twice_is_refused()
        Dim f As frmConfigHoliday = Ui.FromTools(Of frmConfigHoliday)(db.Main, "Button7")
        Try
            Assert.True(f.cboPlate.Items.Count > 0, "no holiday format to choose")
            f.numYear.Value = 2031
            AddRow(f.gexHoliday, "Holiday_Date", #4/13/2031#, "Holiday_Note", "สงกรานต์")
            AddRow(f.gexHoliday, "Holiday_Date", #12/5/2031#, "Holiday_Note", "วันพ่อ")
            Assert.Equal(Saved, Ui.Says(AddressOf f.btnSave.PerformClick))
            Refused(f.gexHoliday, "Holiday_Date", #4/13/2031#, "Holiday_Note", "again")
        Finally
            f.Close()
        End Try
        f = Ui.FromTools(Of frmConfigHoliday)(db.Main, "Button7")
        Try
            f.numYear.Value = 2031
            Assert.Equal(2, f.gexHoliday.RowCount)
        Finally
            f.Close()
        End Try
        Dim t As DataTable = SqlServerFixture.Table("select Holiday_Date, Holiday_Note from TAM_Holiday where ID_Company = 1 and year(Holiday_Date) = 2031 order by Holiday_Date")
        Assert.Equal({#4/13/2031#, #12/5/2031#}, t.Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0))).ToArray())
        Assert.Equal("สงกรานต์", t.Rows(0)(1))
    End Sub

    <Fact>
    Public Sub A_pay_period_is_kept_on_reopening_and_the_same_period_twice_is_refused()
        Dim f As frmConfigPeriod = Ui.FromTools(Of frmConfigPeriod)(db.Main, "Button6")
        Try
            f.numYear.Value = 2031
            AddRow(f.gexPeriod, "Pay_Month", 1, "Pay_Period", 1, "Start_Date_D", #1/1/2031#, "End_Date_D", #1/31/2031#)
            Assert.Equal(Saved, Ui.Says(AddressOf f.btnSave.PerformClick))
            Refused(f.gexPeriod, "Pay_Month", 1, "Pay_Period", 1)
        Finally
            f.Close()
        End Try
        f = Ui.FromTools(Of frmConfigPeriod)(db.Main, "Button6")
        Try
            f.numYear.Value = 2031
            Assert.Equal(1, f.gexPeriod.RowCount)
        Finally
            f.Close()
        End Try
        Dim t As DataTable = SqlServerFixture.Table("select Pay_Month, Pay_Period, End_Date_D from TAM_SETPayMent where ID_Company = 1 and Pay_Year = 2031")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(#1/31/2031#, CDate(t.Rows(0)("End_Date_D")))
    End Sub

    <Fact>
    Public Sub An_employees_automatic_OT_is_kept_and_a_second_row_for_him_is_refused()
        Dim id As Integer = NewPerson("SET-OTA")
        Dim f As frmOTAuto = Ui.Open(Of frmOTAuto)(db.Main, "CommandBarButtonItem12")
        Try
            PickPerson(f, "SET-OTA")
            AddRow(f.gexEdit, "OTAutoBeforecMinute", 30, "CK_OTAutoBeforec", True)
            Assert.Equal(Saved, Ui.Says(AddressOf f.btnSave.PerformClick))
            Refused(f.gexEdit, "OTAutoBeforecMinute", 45)
        Finally
            f.Close()
        End Try
        Dim t As DataTable = SqlServerFixture.Table("select OTAutoBeforecMinute from TAP_OTAuto where PersonID = " & id)
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(30, CInt(t.Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub An_employees_shift_change_is_kept()
        Dim id As Integer = NewPerson("SET-SHF")
        Dim f As frmObmevikShift = Ui.Open(Of frmObmevikShift)(db.Main, "CommandBarButtonItem15")
        Try
            ' Saving before an employee is picked keeps nothing.
            AddRow(f.gexEdit, "Date_ObmevikShift", #3/2/2031#, "Old_Shift", "A", "New_Shift", "B")
            Ui.Says(AddressOf f.btnSave.PerformClick)
            Assert.Equal(0, CInt(SqlServerFixture.Scalar("select count(*) from TAP_ObmevikShift where Date_ObmevikShift = '2031-03-02'")))
            PickPerson(f, "SET-SHF")
            AddRow(f.gexEdit, "Date_ObmevikShift", #3/2/2031#, "Old_Shift", "A", "New_Shift", "B")
            Assert.Equal(Saved, Ui.Says(AddressOf f.btnSave.PerformClick))
        Finally
            f.Close()
        End Try
        Dim t As DataTable = SqlServerFixture.Table("select Old_Shift, New_Shift, Status_Del from TAP_ObmevikShift where PersonID = " & id)
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("B", t.Rows(0)("New_Shift"))
        Assert.False(CBool(t.Rows(0)("Status_Del")))
    End Sub

    <Fact>
    Public Sub A_days_piece_rate_pay_is_kept_where_the_month_process_reads_it()
        Dim id As Integer = NewPerson("SET-CT")
        Dim f As frmCT = Ui.Open(Of frmCT)(db.Main, "CommandBarButtonItem295")
        Try
            AddRow(f.gexEdit, "PersonID", id, "Total_money", 350)
            Assert.Equal(Saved, Ui.Says(AddressOf f.btnSave.PerformClick))
            Refused(f.gexEdit, "PersonID", id, "Total_money", 1)
        Finally
            f.Close()
        End Try
        Dim t As DataTable = New Mydata(1, "SyriLio_CT").GetDataTable("select Total_money, Date_ from CT_PersonMaking where PersonID = " & id, "T")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(350D, CDec(t.Rows(0)(0)))
        Assert.Equal(Today, CDate(t.Rows(0)(1)))
    End Sub

    <Fact>
    Public Sub The_employee_records_move_between_two_employees_and_keep_an_edit()
        Dim a As Integer = NewPerson("SET-EMA")
        Dim b As Integer = NewPerson("SET-EMB", "NULL")
        SqlServerFixture.Run("INSERT INTO TAP_DataTime (PersonID) VALUES (" & a & ")", "INSERT INTO TAP_DataTime (PersonID) VALUES (" & b & ")")
        Dim f As frmTmpEmp = Ui.Open(Of frmTmpEmp)(db.Main, "CommandBarButtonItem2")
        Try
            f.txt_PersonCode.Text = "SET-EMA"
            Ui.Raise(f.txt_PersonCode, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
            Assert.Equal(CStr(a), f.tmpID)
            Ui.ToolbarClick(f.tlbMenubar, 8)
            Assert.Equal(CStr(b), f.tmpID)
            Assert.Equal("SET-EMB", f.txt_PersonCode.Text)
            Ui.ToolbarClick(f.tlbMenubar, 7)
            Assert.Equal(CStr(a), f.tmpID)
            Ui.ToolbarClick(f.tlbMenubar, 8)
            ' The empty-code mistake: the search finds no one and the form stays on the employee shown.
            f.txt_PersonCode.Text = ""
            Ui.Raise(f.txt_PersonCode, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
            Assert.Equal(CStr(b), f.tmpID)
            Ui.ToolbarClick(f.tlbMenubar, 2)
            f.txt_New_Annal_D.Text = "6"
            Ui.Raise(f.txt_New_Annal_D, "OnValidating", New ComponentModel.CancelEventArgs())
            Ui.Messages.Clear()
            Ui.ToolbarClick(f.tlbMenubar, 4)
            Assert.Equal({Saved}, Ui.Messages)
        Finally
            f.Close()
        End Try
        Assert.Equal(6, CInt(SqlServerFixture.Scalar("select New_Annal_D from TAP_DataTime where PersonID = " & b)))
        Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAP_DataTime where PersonID = " & b)))
    End Sub

    <Fact>
    Public Sub The_password_is_changed_after_which_login_takes_the_new_one_and_a_weak_one_is_refused()
        Dim kept As DataRow = SqlServerFixture.Table("select Pwd, Pwd2 from ADM_User where UserName = 'admin'").Rows(0)
        Assert.NotEqual("", kept("Pwd2") & "")
        SqlServerFixture.Run("UPDATE TAM_ConfigProgramTime SET PasswordStrong = 1, PasswordStrongChar = 6, PasswordStrongSpecialChar = 1")
        Try
            Dim said As New List(Of String)
            Ui.WhileShown(Of frmChangePassword)(Sub() Ui.Click(db.Main, "CommandBarButtonItem70"),
                Sub(f)
                    f.txtOldPassword.Text = "admin"
                    f.txtNewPassword.Text = "admin12"
                    f.txtComfirmPassword.Text = "admin12"
                    said.Add(Ui.Says(AddressOf f.Button1.PerformClick))
                    f.txtNewPassword.Text = "adm!n12"
                    f.txtComfirmPassword.Text = "adm!n12"
                    said.Add(Ui.Says(AddressOf f.Button1.PerformClick))
                End Sub)
            Assert.Equal({"ต้องมี อักษรพิเศษอย่างน้อย 1 ตัว", Saved}, said)
            Assert.Equal(TMsg.รหัสผ่านไม่ถูกต้อง, New frmLogin_Telrovik().CheckUser("admin", "admin"))
            SqlServerFixture.Login("admin", "adm!n12")
        Finally
            SqlServerFixture.Run("UPDATE TAM_ConfigProgramTime SET PasswordStrong = 0",
                                 "UPDATE ADM_User SET Pwd = '" & kept("Pwd") & "', Pwd2 = '" & kept("Pwd2") & "' WHERE UserName = 'admin'")
            SqlServerFixture.Login("admin", "admin")
        End Try
    End Sub

    <Fact>
    Public Sub A_shift_added_after_another_does_not_take_its_late_cut()
        Dim s As frmConfigShift = Ui.FromTools(Of frmConfigShift)(db.Main, "Button3")
        Dim cut As String = ""
        Try
            Ui.ToolbarClick(s.tlbMenubar, 1)
            ' Saving keeps the screen on a new shift for the next one.
            For Each code As String In {"LC1", "LC2"}
                s.txt_Shift_Code.Text = code
                s.txt_Shift_Name.Text = code
                s.rdb_1.Checked = True
                s.msk_TimeIn.Text = "08:00" : s.msk_TimeOut.Text = "17:00"
                If code = "LC1" Then s.LateCutShift.Text = "5"
                Assert.Equal("เสร็จเรียบร้อย", Ui.Says(Sub() Ui.ToolbarClick(s.tlbMenubar, 4)))
            Next
            Ui.ToolbarClick(s.tlbMenubar, 5)
        Finally
            s.Close()
            cut = String.Join(" ", SqlServerFixture.Table("select LateCutShift from TAM_Shift where Shift_Code in ('LC1', 'LC2') order by Shift_Code").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ""))
            SqlServerFixture.Run("delete from TAM_Shift where Shift_Code in ('LC1', 'LC2')")
        End Try
        Assert.Equal("5 0", cut)
    End Sub

    <Fact>
    Public Sub A_ticked_shift_is_copied_to_a_ticked_company()
        SqlServerFixture.Run("INSERT INTO COM_Company (Company_Code, Company_NameT) VALUES ('SETC2', N'สาขา 2')",
                             "INSERT INTO TAM_Shift (ID_Company, Shift_Code, Shift_Name) VALUES (1, 'SETSH', N'กะเช้า')")
        Dim target As String = SqlServerFixture.Scalar("select ID_Company from COM_Company where Company_Code = 'SETC2'").ToString()
        Try
            Ui.WhileShown(Of frmCopyShiftToNewCompany)(Sub() Ui.Click(db.Main, "CommandBarButtonItem248"),
                Sub(f)
                    Dim ds As DataSet = CType(f.GetType().GetField("ds_conFig", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), DataSet)
                    ds.Tables("Shift").Select("Shift_Code = 'SETSH'")(0)("CK_") = True
                    ds.Tables("COM_Company").Select("ID_Company = " & target)(0)("CK_") = True
                    f.Button1.PerformClick()
                End Sub)
            Assert.Equal("กะเช้า", SqlServerFixture.Scalar("select Shift_Name from TAM_Shift where Shift_Code = 'SETSH' and ID_Company = " & target))
        Finally
            SqlServerFixture.Run("DELETE FROM TAM_Shift WHERE Shift_Code = 'SETSH'", "DELETE FROM COM_Company WHERE Company_Code = 'SETC2'")
        End Try
    End Sub

    <Fact>
    Public Sub The_leave_report_settings_saved_from_the_second_statistics_report_keep_the_approver_names()
        ' The first statistics report (Case_ 1) sets the names; the second (Case_ 2) shows them blank.
        For Each report As String In {"CommandBarButtonItem353", "CommandBarButtonItem354"}
            Dim item As String = report
            Ui.WhileShown(Of FrmReport)(Sub() Ui.Click(db.Main, item),
                Sub(r) Ui.WhileShown(Of frmSetLeaveLanvebex)(AddressOf r.Button8.PerformClick,
                    Sub(f)
                        If item = "CommandBarButtonItem353" Then f.TextBox1.Text = "สมชาย" : f.TextBox2.Text = "สมหญิง"
                        Assert.Equal(Saved, Ui.Says(AddressOf f.Button1.PerformClick))
                    End Sub))
        Next
        Dim t As DataTable = SqlServerFixture.Table("select Approve, ckApprove from TAM_setReportLanvebex")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal({"สมชาย", "สมหญิง"}, {t.Rows(0)(0) & "", t.Rows(0)(1) & ""})
    End Sub

    <Fact>
    Public Sub Enter_in_the_empty_late_time_grids_saves_nothing()
        Ui.WhileShown(Of frmSetLateNewTime)(Sub() Ui.Click(db.Main, "CommandBarButtonItem116"),
            Sub(f)
                Assert.Equal(0, f.gexStatus.RowCount)
                Assert.Equal(0, f.GridEX1.RowCount)
                Ui.Raise(f.gexStatus, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                Ui.Raise(f.GridEX1, "OnKeyUp", New KeyEventArgs(Keys.Enter))
            End Sub)
        Assert.Equal(0, CInt(SqlServerFixture.Scalar("select count(*) from TAP_ObmevikLate")))
    End Sub

    <Fact>
    Public Sub A_renamed_OT_job_name_is_saved()
        SqlServerFixture.Run("INSERT INTO TAM_JobOT (id_Company, Job_Name) VALUES (1, 'SET-JOB')")
        Ui.WhileShown(Of frmOTbyUser)(Sub() Ui.Click(db.Main, "CommandBarButtonItem99"),
            Sub(ot) Ui.WhileShown(Of frmShifttemplate)(AddressOf ot.Button5.PerformClick,
                Sub(f)
                    Assert.True(f.gexStatus.Find(f.gexStatus.RootTable.Columns(0), Janus.Windows.GridEX.ConditionOperator.Equal, "SET-JOB", -1, 1))
                    f.gexStatus.SetValue(0, "SET-JOB2")
                    ' Enter saves the grid
                    Ui.Raise(f.gexStatus, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                End Sub))
        Assert.Equal("SET-JOB2", SqlServerFixture.Scalar("select Job_Name from TAM_JobOT where Job_Name like 'SET-JOB%'"))
    End Sub

    <Fact>
    Public Sub A_new_employees_car_rate_saved_twice_is_kept()
        Dim id As Integer = NewPerson("SET-CAR")
        Try
            Ui.WhileShown(Of frmsetCarNorrarix)(Sub() Ui.Click(db.Main, "MenuCar"),
                Sub(f)
                    f.mccS_Emp.Text = "SET-CAR"
                    f.mccE_Emp.Text = "SET-CAR"
                    f.rdb_IDEmp.PerformClick()
                    Assert.Equal(1, f.gexPerson.RowCount)
                    f.gexPerson.SetValue("Car_1Rate", 50)
                    Assert.Equal(Saved, Ui.Says(AddressOf f.Button1.PerformClick))
                    f.gexPerson.SetValue("Car_1Rate", 60)
                    Assert.Equal(Saved, Ui.Says(AddressOf f.Button1.PerformClick))
                End Sub)
            Assert.Equal(60.0, CDbl(SqlServerFixture.Scalar("select Car_1Rate from Tmp_CarRATE where PersonID = " & id)))
        Finally
            SqlServerFixture.Run("DELETE FROM Tmp_CarRATE WHERE PersonID = " & id)
        End Try
    End Sub

    ' An employee of the company, working; sex "NULL" leaves it unknown.
    Private Shared Function NewPerson(ByVal code As String, Optional ByVal sex As String = "1") As Integer
        SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, PersonCardID, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, SexID, StartDate) " &
                             "VALUES ('" & code & "', '" & code & "', 'ทดสอบ', '" & code & "', 1, 1, 1, " & sex & ", '2020-01-01')")
        Return CInt(SqlServerFixture.Scalar("select PersonID from PNT_Person where PersonCode = '" & code & "'"))
    End Function

    ' A new row of the grid with these column values, as typed in.
    Private Shared Sub AddRow(ByVal grid As Janus.Windows.GridEX.GridEX, ByVal ParamArray values() As Object)
        grid.MoveToNewRecord()
        For i As Integer = 0 To values.Length - 1 Step 2
            grid.SetValue(values(i), values(i + 1))
        Next
        grid.UpdateData()
    End Sub

    ' The same row twice: the grid refuses it (the table takes the database's key when it is read) and the
    ' user lets the row go.
    Private Shared Sub Refused(ByVal grid As Janus.Windows.GridEX.GridEX, ByVal ParamArray values() As Object)
        Assert.Throws(Of ConstraintException)(Sub() AddRow(grid, values))
        grid.BindingContext(grid.DataSource, grid.DataMember).CancelCurrentEdit()
    End Sub

    Private Shared Sub PickPerson(ByVal f As frmTableEdit, ByVal code As String)
        f.txtPersonCode.Text = code
        Ui.Raise(f.txtPersonCode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Contains(code, f.lblPerson.Text)
    End Sub

    ''' <summary>The card reader of each employee (ToolStripMenuItem12, frmRaldaVanMachine): Add links the machine only to the employee looked up.</summary>
    <Fact>
    Public Sub A_card_reader_is_linked_only_to_the_employee_looked_up()
        SqlServerFixture.Run("INSERT INTO TAM_NameMachine (N_MachineID, N_NameMachine) VALUES ('77', 'Gate 77')",
            "INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary) VALUES ('RV001', 'Name', 'RV001', 1, 1, 1, 'D')")
        Try
            Ui.WhileShown(Of frmRaldaVanMachine)(Sub() Ui.Click(db.Main, "ToolStripMenuItem12"),
                Sub(f)
                    f.mcc_Machine.Value = "77"
                    ' Add before any employee is looked up
                    f.Button1.PerformClick()
                    f.txtEmp.Text = "RV001"
                    Ui.Raise(f.txtEmp, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                    Assert.Equal(Saved, Ui.Says(AddressOf f.Button1.PerformClick))
                End Sub)
            Assert.Equal({"RV001"}, SqlServerFixture.Table("SELECT PNT_Person.PersonCode FROM TAP_NameMachine_RaldaVan LEFT JOIN PNT_Person ON TAP_NameMachine_RaldaVan.PersonID = PNT_Person.PersonID WHERE N_MachineID = '77'").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ""))
        Finally
            SqlServerFixture.Run("DELETE FROM TAP_NameMachine_RaldaVan WHERE N_MachineID = '77'", "DELETE FROM TAM_NameMachine WHERE N_MachineID = '77'", "DELETE FROM PNT_Person WHERE PersonCode = 'RV001'")
        End Try
    End Sub

    <Fact>
    Public Sub Both_sick_refund_rates_are_kept_after_an_edit()
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = ModulBut.Company.Mic
        Try
            Dim f As frmSickRefund = Ui.Open(Of frmSickRefund)(db.Main, "CommandBarButtonItem413")
            Try
                Ui.ToolbarClick(f.tlbMenubar, 2)
                f.txtDateRefund.Text = "3"
                f.txtDateRefundYear.Text = "45"
                Assert.Equal("เสร็จเรียบร้อย", Ui.Says(Sub() Ui.ToolbarClick(f.tlbMenubar, 4)))
            Finally
                f.Close()
            End Try
            Dim r As DataRow = SqlServerFixture.Table("select SickRefund, SickRefundYear from TAM_SETUPCompany_ByCustomer where ID_Company = 1").Rows(0)
            Assert.Equal({3.0, 45.0}, {CDbl(r(0)), CDbl(r(1))})
        Finally
            LoginTime.TypeProcess = keep
            SqlServerFixture.Run("DELETE FROM TAM_SETUPCompany_ByCustomer WHERE ID_Company = 1")
        End Try
    End Sub

    <Fact>
    Public Sub The_balance_transfer_before_a_calculation_does_nothing()
        Dim f As frmUnfinish = Ui.Open(Of frmUnfinish)(db.Main, "ToolStripMenuItem43")
        Try
            Assert.Equal("", Ui.Says(AddressOf f.Button2.PerformClick))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Day_36s_tick_colours_its_day_box_as_the_others_do()
        Dim f As frmsetShift = Ui.Open(Of frmsetShift)(db.Main, "CommandBarButtonItem13")
        Try
            f.ckH36.Checked = True
            Assert.Equal(Color.FromArgb(192, 192, 255).ToArgb(), f.tx36.BackColor.ToArgb())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub The_process_setup_saved_with_no_choice_does_not_say_ok()
        Dim f As New frmsetCaseProcess
        f.Show()
        Try
            f.mccTypeProcessOpenspace.Value = Nothing
            Assert.DoesNotContain("ok", Ui.Says(AddressOf f.Button3.PerformClick).Split(CChar(vbLf)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_setting_picked_by_a_user_without_the_edit_right_stays_read_only()
        Dim keep As Integer = LoginTime.Type_OpenMenu
        LoginTime.Type_OpenMenu = 1
        Dim f As New frmsetSpecial
        Try
            f.Show()
            f.MultiColumnCombo1.SelectedIndex = 0
            Ui.Raise(f.MultiColumnCombo1, "OnDropDownClosed", EventArgs.Empty)
            Assert.Equal(Janus.Windows.GridEX.EditType.NoEdit, f.gexPerson.RootTable.Columns(3).EditType)
        Finally
            f.Close()
            LoginTime.Type_OpenMenu = keep
        End Try
    End Sub
End Class
