''' <summary>
''' The month run, diligence, service pay, the bonus run, the payroll transfer, the allowance import and the AS400 employee file, tried from the
''' main menu on two employees of November 2025 (period 1, the 1st to the 15th).
''' </summary>
<Collection("db")>
Public Class MonthRunTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    ''' <summary>Two daily-paid employees MR001 and MR002 with their time and pay settings, once a run.</summary>
    Private Shared Sub People()
        If SqlServerFixture.Scalar("SELECT COUNT(*) FROM PNT_Person WHERE PersonCode LIKE 'MR%'") > 0 Then Return
        SqlServerFixture.Run("INSERT INTO PNM_EmpType (EmpTypeCode, EmpTypeNameT) VALUES ('MR', 'Daily')",
            "INSERT INTO TAM_SETPayMent (ID_Company, Pay_Year, Pay_Month, Pay_Period, Start_Date_D, End_Date_D, Start_OTDate_D, End_OTDate_D, Start_Date_M, End_Date_M, Start_OTDate_M, End_OTDate_M) " &
            "VALUES (1, 2025, 11, 1, '2025-11-01', '2025-11-15', '2025-11-01', '2025-11-15', '2025-11-01', '2025-11-30', '2025-11-01', '2025-11-30')")
        For Each code As String In {"MR001", "MR002"}
            SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary, Salary, StartDate, EmpTypeID) " &
                "SELECT '" & code & "', 'Name', '" & code & "', 1, 1, 1, 'D', 400, '2020-01-01', EmpTypeID FROM PNM_EmpType WHERE EmpTypeCode = 'MR'",
                "INSERT INTO TAP_DataTime (PersonID) SELECT PersonID FROM PNT_Person WHERE PersonCode = '" & code & "'",
                "INSERT INTO PRT_DataPay (PersonID, Period1, Period2, Period3, Period4, Period5, PeriodSP) SELECT PersonID, 1, 1, 0, 0, 0, 0 FROM PNT_Person WHERE PersonCode = '" & code & "'")
        Next
        ' Day rows as the day process writes them (minutes): worked C_DayInc_D, late Late_TimeIn(_Cut), OT OTH1/OTH2, leave LeaveI1/LeaveD1
        For Each d As String() In {
                New String() {"MR001", "3", "480", "0", "120", "0", "0"}, New String() {"MR001", "4", "480", "15", "0", "0", "0"},
                New String() {"MR001", "5", "480", "0", "0", "0", "0"}, New String() {"MR001", "6", "0", "0", "0", "0", "480"},
                New String() {"MR002", "3", "480", "30", "0", "90", "0"}, New String() {"MR002", "4", "480", "0", "0", "0", "0"}}
            SqlServerFixture.Run(DayRow(d(0), New Date(2025, 11, CInt(d(1))), d(2), d(3), d(4), d(5), d(6)))
        Next
    End Sub

    Private Shared Function DayRow(ByVal code As String, ByVal day As Date, ByVal work As String, ByVal late As String, ByVal ot1 As String, ByVal ot2 As String, ByVal leave As String) As String
        Dim zeros As String() = {"Late_TimeIn_Break", "Beforce_TimeOut", "Beforce_TimeOut_Break", "ckNo_TimeIn", "ckNo_TimeOut", "OTH3", "OTH4", "OTH5", "OTH6", "OTHB",
            "LeaveI2", "LeaveD2", "LeaveI3", "LeaveD3", "LeaveI4", "LeaveD4", "LeaveI5", "LeaveD5", "TLeaveI", "C_DayH_D", "C_DayAbs_D", "Day_Food", "Day_Wages",
            "Day_FoodOT", "Day_Food_OverOT", "Beforce_TimeOut_Cut", "C_Late", "C_Beforce", "Special1", "Special2", "Special3", "Special4", "Ck_Day_Dec"}
        Return "INSERT INTO TAM_TimeDay (PersonID, WorkDay, No_ofShift, ShiftCode, TypeOT, C_DayInc_D, Late_TimeIn, Late_TimeIn_Cut, OTH1, OTH2, LeaveI1, LeaveD1, TLeaveD, " & String.Join(", ", zeros) & ") " &
            "SELECT PersonID, '" & day.ToString("yyyy-MM-dd") & "', '1', 'D1', 'N', " &
            work & ", " & late & ", " & late & ", " & ot1 & ", " & ot2 & ", " & leave & ", 0, " & leave & ", " & String.Join(", ", zeros.Select(Function(z) "0")) & " FROM PNT_Person WHERE PersonCode = '" & code & "'"
    End Function

    <Fact>
    Public Sub The_month_run_sums_the_day_rows_into_the_time_sheet()
        People()
        Ui.Messages.Clear()
        Ui.WhileShown(Of frmProcessMonth)(Sub() Ui.Click(db.Main, "CommandBarButtonItem26"),
            Sub(f)
                f.ccmYear.Value = New Date(2025, 11, 1)
                f.Button1.PerformClick()
                Assert.Contains(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, Ui.Messages)
                f.mccMonth.Value = 11
                f.ccmPeriod.SelectedIndex = 0
                Assert.Equal(New Date(2025, 11, 15), f.ccb_D2.Value.Date)
                f.rdb_IDEmp.Checked = True
                f.txtEmp.Text = "MR001,MR002"
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Equal(TMsg.ประมวลผลวันทำงานสรุปต่องวดเสร็จเรียบร้อย, Ui.Messages.Last())
            End Sub)
        Dim t As DataTable = SqlServerFixture.Table("SELECT PNT_Person.PersonCode, StatusType, WorkD, WorkH, OT1N_H, OT2N_H, OT2N_M, LateM, L1 FROM TAP_TimeSheet INNER JOIN PNT_Person ON TAP_TimeSheet.PersonID = PNT_Person.PersonID " &
            "WHERE TSYear = '2025' AND TSMonth = '11' AND TSPeriod = '1' ORDER BY PNT_Person.PersonCode")
        Assert.Equal({"MR001|N|3|0|2|0|0|15|480", "MR002|N|2|0|0|1|30|30|0"}, t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub

    <Fact>
    Public Sub A_diligence_rule_is_saved_and_worked_out_for_both_employees()
        People()
        Dim f As frmDiligent = Ui.Open(Of frmDiligent)(db.Main, "CommandBarButtonItem72")
        Dim rule As DataRow
        Try
            Ui.Messages.Clear()
            Ui.ToolbarClick(f.tlbMenubar, 1)
            f.TXT_DiligentName.Text = "MR no leave 1"
            f.rdb1.Checked = True
            f.txt_FF1.Text = "500"
            f.CheckBox1.Checked = True
            Ui.ToolbarClick(f.tlbMenubar, 4)
            Assert.Equal(TMsg.เสร็จเรียบร้อย, Ui.Messages.Last())
            rule = SqlServerFixture.Table("SELECT ID_Diligent, Diligent_Type, Diligent_B1, ck_L1 FROM TAM_SetDiligent WHERE Diligent_Name = 'MR no leave 1'").Rows(0)
            Assert.Equal({"F", "500", "True"}, {rule("Diligent_Type") & "", rule("Diligent_B1") & "", rule("ck_L1") & ""})
            ' Button1: the employees without a rule are given this one (frmselectDiligent), then the period is worked out
            Ui.Messages.Clear()
            Ui.WhileShown(Of frmCalDiligent)(
                Sub() Ui.WhileShown(Of frmselectDiligent)(Sub() f.Button1.PerformClick(),
                    Sub(d)
                        d.Button1.PerformClick()
                        d.mccShift.Value = rule("ID_Diligent")
                        d.Button1.PerformClick()
                    End Sub),
                Sub(d)
                    d.ccbStart.Value = New Date(2025, 11, 1)
                    d.ccbEnd.Value = New Date(2025, 11, 15)
                    d.numYear.Value = 2025 : d.numMonth.Value = 11 : d.numPeriod.Value = 1
                    d.numYear1.Value = 2025 : d.numMonth1.Value = 10 : d.numPeriod1.Value = 1
                    d.btnProcess.PerformClick()
                End Sub)
            Assert.Contains(Ui.Messages, Function(m) m.StartsWith("กรุณาเลือกกลุ่มเบี้ยขยัน"))
            Assert.Equal(TMsg.เสร็จเรียบร้อย, Ui.Messages.Last())
        Finally
            f.Close()
        End Try
        Dim t As DataTable = SqlServerFixture.Table("SELECT PNT_Person.PersonCode, TAP_Diligent.ID_Diligent, B_Diligent FROM TAP_Diligent INNER JOIN PNT_Person ON TAP_Diligent.PersonID = PNT_Person.PersonID " &
            "WHERE Diligent_Year = 2025 AND Diligent_Month = 11 AND Diligent_Period = 1 AND PNT_Person.PersonCode LIKE 'MR%' ORDER BY PNT_Person.PersonCode")
        Assert.Equal({"MR001|0", "MR002|500"}, t.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(2)))
        Assert.All(t.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(rule("ID_Diligent"), r(1)))
    End Sub

    ''' <summary>A diligence rule edited and saved (frmDiligent's Edit, then Save) keeps the absent and missing-in amounts in their own columns.</summary>
    <Fact>
    Public Sub An_edited_diligence_rule_keeps_each_amount_in_its_column()
        SqlServerFixture.Run("INSERT INTO TAM_SetDiligent (ID_Company, Diligent_Name, Diligent_Type) VALUES (1, '00 edited', 'F')")
        Dim f As frmDiligent = Ui.Open(Of frmDiligent)(db.Main, "CommandBarButtonItem72")
        Try
            Ui.ToolbarClick(f.tlbMenubar, 2)
            f.txtabsent_B.Text = "7"
            f.txtNoin_B.Text = "3"
            Ui.ToolbarClick(f.tlbMenubar, 4)
            Dim r As DataRow = SqlServerFixture.Table("SELECT Absent_B, NoIN_B FROM TAM_SetDiligent WHERE Diligent_Name = '00 edited'").Rows(0)
            Assert.Equal("7 3", CDbl(r(0)) & " " & CDbl(r(1)))
        Finally
            f.Close()
            SqlServerFixture.Run("DELETE FROM TAM_SetDiligent WHERE Diligent_Name = '00 edited'")
        End Try
    End Sub

    ''' <summary>A diligence amount typed into frmDiligent's list and saved (Button4), then changed and saved again in the same session, updates the row the first save inserted.</summary>
    <Fact>
    Public Sub A_diligence_amount_saved_twice_updates_the_row_it_inserted()
        SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary, Salary, StartDate) VALUES ('DS001', 'Name', 'DS001', 1, 1, 1, 'D', 400, '2020-01-01')",
            "INSERT INTO TAP_DataTime (PersonID, ID_Diligent) SELECT PersonID, 0 FROM PNT_Person WHERE PersonCode = 'DS001'")
        Dim f As frmDiligent = Ui.Open(Of frmDiligent)(db.Main, "CommandBarButtonItem72")
        Try
            f.ccmYear.Value = New Date(2025, 11, 1) : f.mccMonth.Value = 11 : f.ccmPeriod.Text = "3"
            f.Load_DataOption()
            Dim row As DataRow = CType(f.gexPerson.DataSource, DataSet).Tables("Person").Select("PersonCode = 'DS001'")(0)
            For Each amount As Integer In {100, 150}
                row("B_Diligent") = amount
                Ui.Messages.Clear()
                f.Button4.PerformClick()
                Assert.Equal(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Messages.Last())
            Next
            Assert.Equal(150.0, CDbl(SqlServerFixture.Scalar("SELECT B_Diligent FROM TAP_Diligent WHERE Diligent_Year = 2025 AND Diligent_Month = 11 AND Diligent_Period = 3 AND PersonID = " & Ui.Id("DS001"))))
        Finally
            f.Close()
            SqlServerFixture.Run("DELETE FROM TAP_Diligent WHERE PersonID = " & Ui.Id("DS001"), "DELETE FROM TAP_DataTime WHERE PersonID = " & Ui.Id("DS001"), "DELETE FROM PNT_Person WHERE PersonCode = 'DS001'")
        End Try
    End Sub

    ''' <summary>Two days more than an hour late, together under a day, pay no bonus rather than the one-day rate Diligent_B21.</summary>
    <Fact>
    Public Sub Two_days_over_an_hour_late_pay_no_calroza_bonus_though_under_a_day_in_all()
        SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary, Salary, StartDate) VALUES ('MC001', 'Name', 'MC001', 1, 1, 1, 'M', 30000, '2020-01-01')",
            "INSERT INTO TAM_SetDiligent (ID_Company, Diligent_Name, Diligent_Type, Diligent_B1, Diligent_B21, ck_Absent, ck_NoIN, Ck_NoInBreak, Ck_NoOut, Ck_NoOutBreak) VALUES (1, 'MC late', 'F', 500, 300, 0, 0, 0, 0, 0)",
            "INSERT INTO TAP_DataTime (PersonID, ID_Diligent) SELECT PersonID, (SELECT ID_Diligent FROM TAM_SetDiligent WHERE Diligent_Name = 'MC late') FROM PNT_Person WHERE PersonCode = 'MC001'",
            DayRow("MC001", New Date(2025, 11, 3), "480", "70", "0", "0", "0"), DayRow("MC001", New Date(2025, 11, 4), "480", "70", "0", "0", "0"))
        Try
            Dim c As New C_ProcessDiligent
            c.TDate(1) = New Date(2025, 11, 1) : c.TDate(2) = New Date(2025, 11, 15)
            c.LoadTAM_SETDiligent()
            c._Year(2) = 2025 : c._Month(2) = 11 : c._Period(2) = 1
            c._Year(1) = 2025 : c._Month(1) = 10 : c._Period(1) = 1
            c.TmpPersonID = CInt(SqlServerFixture.Scalar("SELECT PersonID FROM PNT_Person WHERE PersonCode = 'MC001'"))
            c.LoadDataTime()
            c.C_Cal_calroza()
            Assert.Equal(0.0, CDbl(SqlServerFixture.Scalar("SELECT B_Diligent FROM TAP_Diligent WHERE Diligent_Year = 2025 AND Diligent_Month = 11 AND Diligent_Period = 1 AND PersonID = " & Ui.Id("MC001"))))
        Finally
            SqlServerFixture.Run("DELETE FROM TAP_Diligent WHERE PersonID = " & Ui.Id("MC001"), "DELETE FROM TAP_DataTime WHERE PersonID = " & Ui.Id("MC001"), "DELETE FROM TAM_TimeDay WHERE PersonID = " & Ui.Id("MC001"),
                "DELETE FROM PNT_Person WHERE PersonCode = 'MC001'", "DELETE FROM TAM_SetDiligent WHERE Diligent_Name = 'MC late'")
        End Try
    End Sub

    ''' <summary>Case 79's own rate: a monthly employee's fixed-plus-percent rule pays Diligent_B2 percent of a day's pay (30000 / 30 * 20%).</summary>
    <Fact>
    Public Sub Case_79_pays_a_monthly_employee_the_rules_percent_of_a_days_pay()
        Dim keepType As Integer = LoginTime.TypeProcess
        SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary, Salary, StartDate) VALUES ('MM001', 'Name', 'MM001', 1, 1, 1, 'M', 30000, '2020-01-01')",
            "INSERT INTO TAP_DataTime (PersonID) SELECT PersonID FROM PNT_Person WHERE PersonCode = 'MM001'",
            DayRow("MM001", New Date(2025, 11, 3), "480", "0", "0", "0", "0"), DayRow("MM001", New Date(2025, 11, 4), "480", "0", "0", "0", "0"))
        Dim f As frmDiligent = Ui.Open(Of frmDiligent)(db.Main, "CommandBarButtonItem72")
        Try
            Ui.ToolbarClick(f.tlbMenubar, 1)
            f.TXT_DiligentName.Text = "MM fixed plus percent"
            f.rdb3.Checked = True
            f.txt_FFP1.Text = "0"
            f.txt_FFP2.Text = "20"
            Ui.ToolbarClick(f.tlbMenubar, 4)
            SqlServerFixture.Run("UPDATE TAP_DataTime SET ID_Diligent = (SELECT ID_Diligent FROM TAM_SetDiligent WHERE Diligent_Name = 'MM fixed plus percent') WHERE PersonID = " & Ui.Id("MM001"))
            LoginTime.TypeProcess = 79
            Ui.WhileShown(Of frmCalDiligent)(Sub() Call New frmCalDiligent().ShowDialog(),
                Sub(d)
                    d.cboType.SelectedIndex = 0
                    d.ccbStart.Value = New Date(2025, 11, 1)
                    d.ccbEnd.Value = New Date(2025, 11, 15)
                    d.numYear.Value = 2025 : d.numMonth.Value = 11 : d.numPeriod.Value = 1
                    d.btnProcess.PerformClick()
                End Sub)
            Assert.Equal(200.0, CDbl(SqlServerFixture.Scalar("SELECT B_Diligent FROM TAP_Diligent WHERE Diligent_Year = 2025 AND Diligent_Month = 11 AND Diligent_Period = 1 AND PersonID = " & Ui.Id("MM001"))))
        Finally
            LoginTime.TypeProcess = keepType
            f.Close()
            SqlServerFixture.Run("DELETE FROM TAP_Diligent WHERE PersonID = " & Ui.Id("MM001"), "DELETE FROM TAP_DataTime WHERE PersonID = " & Ui.Id("MM001"), "DELETE FROM TAM_TimeDay WHERE PersonID = " & Ui.Id("MM001"),
                "DELETE FROM PNT_Person WHERE PersonCode = 'MM001'", "DELETE FROM TAM_SetDiligent WHERE Diligent_Name = 'MM fixed plus percent'")
        End Try
    End Sub

    ''' <summary>The holiday pay run (frmHoliday_Month): a day's pay of 400 for the two holidays paid goes to Money_, the two days to fL5.</summary>
    <Fact>
    Public Sub The_holiday_pay_run_stores_the_pay_in_Money_()
        SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary, Salary, StartDate) VALUES ('HM001', 'Name', 'HM001', 1, 1, 1, 'D', 400, '2020-01-01')",
            "INSERT INTO TAP_DataTime (PersonID, ck3G2S) SELECT PersonID, 1 FROM PNT_Person WHERE PersonCode = 'HM001'", DayRow("HM001", New Date(2025, 11, 3), "480", "0", "0", "0", "0"))
        Dim f As frmHoliday_Month = Ui.Open(Of frmHoliday_Month)(db.Main, "CommandBarButtonItem457")
        Try
            f.ccmYear.Value = New Date(2025, 11, 1) : f.mccMonth.Value = 11 : f.ccmPeriod.Text = "3"
            f.ccb1.Value = New Date(2025, 11, 1) : f.ccb2.Value = New Date(2025, 11, 15)
            f.TextBox1.Text = "15" : f.TextBox2.Text = "2" : f.TextBox3.Text = "2"
            f.Button1.PerformClick()
            Dim r As DataRow = SqlServerFixture.Table("SELECT Money_, fL5 FROM TAP_DataChie WHERE Year_ = 2025 AND Month_ = 11 AND Period_ = 3 AND PersonID = " & Ui.Id("HM001")).Rows(0)
            Assert.Equal("800 2", CDbl(r(0)) & " " & CDbl(r(1)))
        Finally
            f.Close()
            SqlServerFixture.Run("DELETE FROM TAP_DataChie WHERE PersonID = " & Ui.Id("HM001"), "DELETE FROM TAM_TimeDay WHERE PersonID = " & Ui.Id("HM001"),
                "DELETE FROM TAP_DataTime WHERE PersonID = " & Ui.Id("HM001"), "DELETE FROM PNT_Person WHERE PersonCode = 'HM001'")
        End Try
    End Sub

    ''' <summary>CenBkk's diligence run for one employee code leaves the other employee's result of the period.</summary>
    <Fact>
    Public Sub A_diligence_run_for_one_employee_keeps_the_others_result()
        Dim keepType As Integer = LoginTime.TypeProcess
        For Each code As String In {"DC001", "DC002"}
            SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary, StartDate) VALUES ('" & code & "', 'Name', '" & code & "', 1, 1, 1, 'D', '2020-01-01')",
                "INSERT INTO TAP_DataTime (PersonID, Period_Spical) SELECT PersonID, 'RN' FROM PNT_Person WHERE PersonCode = '" & code & "'",
                "INSERT INTO PRT_DataPay (PersonID, Period1) SELECT PersonID, 1 FROM PNT_Person WHERE PersonCode = '" & code & "'")
        Next
        LoginTime.TypeProcess = ModulBut.Company.CenBkk
        Dim f As frmCal_DiligenCen = Ui.Open(Of frmCal_DiligenCen)(db.Main, "CommandBarButtonItem434")
        Try
            f.ccmYear.Value = New Date(2025, 11, 1)
            f.mccMonth.Value = 11
            f.ccmPeriod.Text = "1"
            f.Button1.PerformClick()
            f.rdb_IDEmp.Checked = True
            f.mccS_Emp.Text = "DC001"
            f.mccE_Emp.Text = "DC001"
            f.Button1.PerformClick()
            Assert.Equal({"DC001", "DC002"}, SqlServerFixture.Table("SELECT PNT_Person.PersonCode FROM tmp_WorkDiligentYear INNER JOIN PNT_Person ON tmp_WorkDiligentYear.PersonID = PNT_Person.PersonID " &
                "WHERE Y = 2025 AND M = 11 AND P = 1 AND PNT_Person.PersonCode LIKE 'DC%' ORDER BY PNT_Person.PersonCode").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ""))
        Finally
            LoginTime.TypeProcess = keepType
            f.Close()
            SqlServerFixture.Run("DELETE FROM tmp_WorkDiligentYear WHERE PersonID IN (SELECT PersonID FROM PNT_Person WHERE PersonCode LIKE 'DC%')", "DELETE FROM PRT_DataPay WHERE PersonID IN (SELECT PersonID FROM PNT_Person WHERE PersonCode LIKE 'DC%')",
                "DELETE FROM TAP_DataTime WHERE PersonID IN (SELECT PersonID FROM PNT_Person WHERE PersonCode LIKE 'DC%')", "DELETE FROM PNT_Person WHERE PersonCode LIKE 'DC%'")
        End Try
    End Sub

    <Fact>
    Public Sub The_payroll_transfer_writes_the_holiday_diligence_of_both_employees()
        People()
        ' Holiday diligence (ElnoZo_Sp2) of period 2 as the diligence calculation writes it, and the payroll's items
        SqlServerFixture.Run("INSERT INTO PR_ConfigIncome (IncomeAuto, IncomeCode, ID_Company, IncomeShow, IncomeCodeFix, IncomeType, IncomeNameT) VALUES ('MRI', 'MRI', 1, 1, '1', 'A', 'Holiday diligence')",
            "INSERT INTO PR_ConfigIncome (IncomeAuto, IncomeCode, ID_Company, IncomeShow, IncomeCodeFix, IncomeType, IncomeNameT) VALUES ('MRE', 'MRE', 1, 1, '1', 'E', 'Other deduction')")
        For Each p As String() In {New String() {"MR001", "350"}, New String() {"MR002", "125.5"}}
            SqlServerFixture.Run("INSERT INTO TAP_Diligent (PersonID, Diligent_Year, Diligent_Month, Diligent_Period, ID_Diligent, B_Diligent, B_Level, Note1, Note2, SP_Brilanix, ElnoZo_Sp1, ElnoZo_Sp2) " &
                "SELECT PersonID, 2025, 11, 2, 0, 0, 0, '', '', 0, 0, " & p(1) & " FROM PNT_Person WHERE PersonCode = '" & p(0) & "'")
        Next
        Dim f As frmDiligent = Ui.Open(Of frmDiligent)(db.Main, "CommandBarButtonItem72")
        Try
            f.ccmYear.Value = New Date(2025, 11, 1)
            f.mccMonth.Value = 11
            f.ccmPeriod.Text = "2"
            f.rdb_All.Checked = True
            f.TabControl1.SelectedTab = f.TabPage4
            Ui.Messages.Clear()
            Ui.WhileShown(Of FrmSenTopayroll)(Sub() f.Button9.PerformClick(),
                Sub(d)
                    d.Button1.PerformClick()
                    Assert.Equal(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, Ui.Messages.Last())
                    ' The income item ticked and kept as this transfer's setting
                    d.ds_Table.Tables("Incom").Select("IncomeAuto = 'MRI'")(0)("ck") = True
                    d.Button2.PerformClick()
                    Assert.Equal(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Messages.Last())
                    Assert.Equal({"MRI"}, d.ds_Table.Tables("Incom").Rows.Cast(Of DataRow).Select(Function(r) r("IncomeAuto") & ""))
                    d.ccmYear1.Value = New Date(2025, 11, 1)
                    d.mccMonth1.Value = 11
                    d.ccmPeriod1.Text = "2"
                    d.ckTypeClr.Checked = True
                    d.Button1.PerformClick()
                    d.Button1.PerformClick()
                    Assert.Equal("MR001 350|MR002 125.5", Amounts())
                    d.ckTypeAdd.Checked = True
                    d.Button1.PerformClick()
                    Assert.Equal(TMsg.เสร็จเรียบร้อย, Ui.Messages.Last())
                End Sub)
        Finally
            f.Close()
        End Try
        Assert.Equal("MR001 700|MR002 251", Amounts())
    End Sub

    ''' <summary>Evtelor's diligence screen (CommandBarButtonItem72, frmDiliEvtelor Button3): period 1's diligence sent to payroll period 2 is read from period 1.</summary>
    <Fact>
    Public Sub The_Evtelor_diligence_of_period_1_goes_to_payroll_period_2()
        People()
        SqlServerFixture.Run("INSERT INTO PR_ConfigIncome (IncomeAuto, IncomeCode, ID_Company, IncomeShow, IncomeCodeFix, IncomeType, IncomeNameT) VALUES ('MRV', 'MRV', 1, 1, '1', 'A', 'Evtelor diligence')",
            "INSERT INTO TAP_DiligentEvtelor (PersonID, Y_, M_, P_, B_diligent) SELECT PersonID, 2025, 11, 1, 300 FROM PNT_Person WHERE PersonCode = 'MR001'")
        Dim keep As Integer = LoginTime.TypeProcess
        Dim f As frmDiliEvtelor = Nothing
        Try
            LoginTime.TypeProcess = 20
            f = Ui.Open(Of frmDiliEvtelor)(db.Main, "CommandBarButtonItem72")
            f.ccmYear.Value = New Date(2025, 11, 1)
            f.mccMonth.Value = 11
            f.ccmPeriod.Text = "1"
            Ui.WhileShown(Of FrmSenTopayroll)(Sub() f.Button3.PerformClick(),
                Sub(d)
                    d.ds_Table.Tables("Incom").Select("IncomeAuto = 'MRV'")(0)("ck") = True
                    d.ccmYear1.Value = New Date(2025, 11, 1)
                    d.mccMonth1.Value = 11
                    d.ccmPeriod1.Text = "2"
                    d.ckTypeClr.Checked = True
                    d.Button1.PerformClick()
                End Sub)
            Assert.Equal("MR001 300", String.Join("|", SqlServerFixture.Table("SELECT PNT_Person.PersonCode, Amountmoney FROM PRT_AMount INNER JOIN PNT_Person ON PRT_AMount.PersonID = PNT_Person.PersonID " &
                "WHERE AmountYear = 2025 AND AmountMonth = 11 AND AmountPeriod = 2 AND IncomeAuto = 'MRV'").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDbl(r(1)))))
        Finally
            LoginTime.TypeProcess = keep
            If f IsNot Nothing Then f.Close()
            SqlServerFixture.Run("DELETE FROM PRT_AMount WHERE IncomeAuto = 'MRV'", "DELETE FROM PR_ConfigIncome WHERE IncomeAuto = 'MRV'", "DELETE FROM TAP_DiligentEvtelor WHERE Y_ = 2025 AND M_ = 11")
        End Try
    End Sub

    ''' <summary>The leave pay screen (CommandBarButtonItem151, frmSumIncom): an amount edited and saved after the year box moved on goes to the month shown.</summary>
    <Fact>
    Public Sub An_edited_leave_pay_is_saved_to_the_month_shown()
        People()
        SqlServerFixture.Run("INSERT INTO TAP_LerCALSUMLeave (Y_Sum, M_Sum, PersonID, SumLeave, Sum_Bath) SELECT 2025, 11, PersonID, '1-00:00', 100 FROM PNT_Person WHERE PersonCode = 'MR001'")
        Dim shown As frmSumIncom = Nothing
        Try
            Ui.WhileShown(Of frmSumIncom)(Sub() Ui.Click(db.Main, "CommandBarButtonItem151"),
                Sub(f)
                    shown = f
                    f.ccmYear.Value = New Date(2025, 11, 1)
                    f.mccMonth.Value = 11
                    Ui.Raise(f.mccMonth, "OnDropDownClosed", EventArgs.Empty)
                    Assert.Equal(1, f.gexPerson.RowCount)
                    f.ccmYear.Value = New Date(2026, 11, 1)
                    f.gexPerson.SetValue("Sum_Bath", 250)
                    f.gexPerson.UpdateData()
                    Ui.Messages.Clear()
                    f.Button2.PerformClick()
                    Assert.Equal(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Messages.Last())
                End Sub)
            Assert.Equal(250.0, CDbl(SqlServerFixture.Scalar("SELECT Sum_Bath FROM TAP_LerCALSUMLeave WHERE Y_Sum = 2025 AND M_Sum = 11 AND PersonID = " & Ui.Id("MR001"))))
        Finally
            ' The menu never disposes this dialog; left to the finalizer, Mono's GDI+ may already be gone at shutdown.
            If shown IsNot Nothing Then shown.Dispose()
            SqlServerFixture.Run("DELETE FROM TAP_LerCALSUMLeave WHERE PersonID IN (SELECT PersonID FROM PNT_Person WHERE PersonCode LIKE 'MR%')")
        End Try
    End Sub

    ''' <summary>PRT_AMount's MRI amounts of 2025/11 period 2.</summary>
    Private Shared Function Amounts() As String
        Return String.Join("|", SqlServerFixture.Table("SELECT PNT_Person.PersonCode, Amountmoney FROM PRT_AMount INNER JOIN PNT_Person ON PRT_AMount.PersonID = PNT_Person.PersonID " &
            "WHERE AmountYear = 2025 AND AmountMonth = 11 AND AmountPeriod = 2 AND IncomeAuto = 'MRI' ORDER BY PNT_Person.PersonCode").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDbl(r(1))))
    End Function

    <Fact>
    Public Sub The_service_pay_run_splits_the_money_less_each_ones_late_and_leave_minutes()
        People()
        SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary) VALUES ('MS001', 'Name', 'MS001', 1, 1, 1, 'D')")
        Dim f As frmCalService = Ui.Open(Of frmCalService)(db.Main, "CommandBarButtonItem150")
        Try
            ' Button2 (FrmSetServeice): MR001 and MR002 are paid service, less their late and leave minutes; MS001, with no start date, in full
            Ui.WhileShown(Of FrmSetServeice)(Sub() f.Button2.PerformClick(),
                Sub(d)
                    Dim cm As CurrencyManager = CType(d.BindingContext(d.gexPerson.DataSource, d.gexPerson.DataMember), CurrencyManager)
                    For Each code As String In {"MR001", "MR002", "MS001"}
                        cm.Position = cm.List.Cast(Of DataRowView).ToList().FindIndex(Function(r) r("PersonCode") & "" = code)
                        d.btt1.PerformClick()
                    Next
                    d.ckLate.Checked = True
                    d.ckLeave.Checked = True
                End Sub)
            Assert.Equal("MR001 MR002", String.Join(" ", SqlServerFixture.Table("SELECT PersonCode FROM TAM_SETService INNER JOIN PNT_Person ON TAM_SETService.PersonID = PNT_Person.PersonID WHERE PersonCode LIKE 'MR%' ORDER BY PersonCode").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
            f.ccmYear.Value = New Date(2025, 11, 1)
            f.mccMonth.Value = 11
            f.CalendarCombo1.Value = New Date(2025, 11, 1)
            f.CalendarCombo2.Value = New Date(2025, 11, 15)
            f.TextBox1.Text = "18000"
            f.TextBox3.Text = "30"
            f.TextBox5.Text = "218.75"
            f.rdb_IDEmp.Checked = True
            f.mccS_Emp.Text = "MR001"
            f.mccE_Emp.Text = "MS001"
            Ui.Messages.Clear()
            f.Button1.PerformClick()
            Assert.Equal(TMsg.เสร็จเรียบร้อย, Ui.Messages.Last())
        Finally
            f.Close()
        End Try
        ' 6000 each; a minute is 6000 / 30 days / 480 minutes: MR001 15 late + 480 leave, MR002 30 late
        Assert.Equal("MR001 5793.75|MR002 5987.5|MS001 6000", String.Join("|", SqlServerFixture.Table("SELECT PersonCode, Money_Service FROM TMP_Service INNER JOIN PNT_Person ON TMP_Service.PersonID = PNT_Person.PersonID " &
            "WHERE Y_Service = '2025' AND M_Service = '11' ORDER BY PersonCode").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDbl(r(1)))))
        Dim m As DataRow = SqlServerFixture.Table("SELECT PersonCount, MoneyAll, MoneyEmp, Total_Dec FROM TAP_MainService WHERE MY_Service = '2025' AND MM_Service = '11'").Rows(0)
        Assert.Equal({"3", "18000", "6000", "218.75"}, {m(0) & "", CDbl(m(1)) & "", CDbl(m(2)) & "", CDbl(m(3)) & ""})
    End Sub

    ''' <summary>The bonus run (frmBonusSelrozo) of company 2: BS002, whose position is no longer in the position list, gets no bonus base after BS001's 10000.</summary>
    <Fact>
    Public Sub The_bonus_run_gives_no_base_to_an_employee_whose_position_is_gone()
        Dim keep As Integer = LoginTime.ID_Company
        SqlServerFixture.Run("INSERT INTO PNM_Position (PositionNameT, PositionCode) VALUES ('Bonus staff', 'BSP')",
            "INSERT INTO TAM_ConfigBonusSelrozo (Companyid, WorkLife, PayRateStd, PayRateTemporary) VALUES (2, 0, 1, 0)")
        For Each p As String() In {New String() {"BS001", "(SELECT PositionID FROM PNM_Position WHERE PositionCode = 'BSP')"}, New String() {"BS002", "999999"}}
            SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary, Salary, StartDate, PassDate, PositionID) " &
                "VALUES ('" & p(0) & "', 'Name', '" & p(0) & "', 2, 1, 1, 'M', 10000, '2020-01-01', '2020-04-01', " & p(1) & ")",
                "INSERT INTO TAP_DataTime (PersonID) SELECT PersonID FROM PNT_Person WHERE PersonCode = '" & p(0) & "'")
        Next
        Try
            LoginTime.ID_Company = 2
            Dim f As frmBonusSelrozo = Ui.Open(Of frmBonusSelrozo)(db.Main, "CommandBarButtonItem243")
            Try
                f.ccmYear.Value = New Date(2025, 11, 1)
                f.mccMonth.Value = 11
                f.ccmPeriod.Text = "1"
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Equal(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, Ui.Messages.Last())
            Finally
                f.Close()
            End Try
            Assert.Equal("BS001 10000|BS002 0", String.Join("|", SqlServerFixture.Table("SELECT PersonCode, BonusBase FROM TAP_BonusSelrozo INNER JOIN PNT_Person ON TAP_BonusSelrozo.PersonID = PNT_Person.PersonID " &
                "WHERE Year_ = 2025 AND Month_ = 11 AND Period_ = 1 AND TAP_BonusSelrozo.Companyid = 2 ORDER BY PersonCode").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDbl(r(1)))))
        Finally
            LoginTime.ID_Company = keep
            SqlServerFixture.Run("DELETE FROM TAP_BonusSelrozo WHERE Companyid = 2", "DELETE FROM TAP_DataTime WHERE PersonID IN (SELECT PersonID FROM PNT_Person WHERE PersonCode LIKE 'BS%')",
                "DELETE FROM PNT_Person WHERE PersonCode LIKE 'BS%'", "DELETE FROM TAM_ConfigBonusSelrozo WHERE Companyid = 2", "DELETE FROM PNM_Position WHERE PositionCode = 'BSP'")
        End Try
    End Sub

    ''' <summary>The AS400 employee file (FrmAs400's LM009P.txt): an 88-character line for each new employee, card flag 1 when no clock check is set.</summary>
    <Fact>
    Public Sub The_AS400_employee_file_has_a_whole_line_for_each_new_employee()
        People()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-as400-" & Guid.NewGuid().ToString("N"))
        Dim setting As String = IO.Path.Combine(Application.StartupPath, "AS400.txt")
        IO.File.WriteAllText(setting, folder)
        Try
            Ui.WhileShown(Of FrmAs400)(Sub() Ui.Click(db.Main, "CommandBarButtonItem157"), Sub(f) f.Button2.PerformClick())
            Dim lines As String() = IO.File.ReadAllLines(IO.Path.Combine(folder, "LM009P.txt"), System.Text.Encoding.Default)
            Assert.Equal({"MR001 88 21", "MR002 88 21"}, lines.Where(Function(l) l.Length > 10 AndAlso l.Substring(5, 4) = "MR00").Select(Function(l) l.Substring(5, 5) & " " & l.Length & " " & l.Substring(46, 2)))
        Finally
            IO.File.Delete(setting)
            If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
            SqlServerFixture.Run("DELETE FROM TAP_tmpEmpSELMEDOR WHERE PersonID IN (SELECT PersonID FROM PNT_Person WHERE PersonCode LIKE 'MR%')")
        End Try
    End Sub

    ''' <summary>Writes the rows (Nothing: an empty cell) to the one sheet of name.xlsx, in a folder of its own: the file dialog's view has no other files to go through.</summary>
    Friend Shared Function NewSheet(name As String, rows As Object()()) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-" & name & "-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, name & ".xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook()
            Dim ws = wb.Worksheets.Add(name)
            For r As Integer = 0 To rows.Length - 1
                For c As Integer = 0 To rows(r).Length - 1
                    If rows(r)(c) IsNot Nothing Then ws.Cell(r + 1, c + 1).Value = ClosedXML.Excel.XLCellValue.FromObject(rows(r)(c))
                Next
            Next
            wb.SaveAs(file)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub An_evaluation_file_is_imported_for_both_employees()
        People()
        ' The evaluation form that the file names (the years and months are the new database's)
        SqlServerFixture.Run("INSERT INTO EVM_SetEvolution (set_name, set_CODE) VALUES ('KPI staff', 'MRK')")
        Dim file As String = NewSheet("kpi", {
            New Object() {"code", "evaluator", "form", "kpi", "name", "point", "weight", "target", "sum", "remark", "target memo", "memo"},
            New Object() {"MR001", "MR002", "MRK", "K1", "Attendance", 4, 50, 5, 200, "good", "t1", "m1"},
            New Object() {"MR002", "MR001", "MRK", "K1", "Attendance", 3, 50, 5, 150, "fair", "t2", "m2"}})
        Try
            Ui.Messages.Clear()
            Ui.WhileShown(Of EV)(Sub() Ui.Click(db.Main, "CommandBarButtonItem301"),
                Sub(ev)
                    Ui.WhileShown(Of frmImportAllowExp0)(Sub() ev.Button6.PerformClick(),
                        Sub(d)
                            d.Button27.PerformClick()
                            d.Button6.PerformClick()
                            Assert.Equal("กรุณาเลือกข้อมูล!!!", Ui.Messages.Last())
                            d.ccmMonth.SelectedIndex = d.ccmMonth.FindStringExact("พฤศจิกายน")
                            d.cmbYear.SelectedIndex = d.cmbYear.FindStringExact("2568")
                            d.Txtno.Text = "1"
                            Ui.ChooseFile(file, Sub() d.Button6.PerformClick())
                            Assert.Equal("บันทึกเรียบร้อย", Ui.Messages.Last())
                        End Sub)
                End Sub)
        Finally
            IO.Directory.Delete(IO.Path.GetDirectoryName(file), True)
        End Try
        Assert.Equal("MR001<MR002 K1 4 50 5 200 good|MR002<MR001 K1 3 50 5 150 fair", String.Join("|", SqlServerFixture.Table("SELECT p.PersonCode, e.PersonCode, mev_code, hes_point, hes_weigth, hev_Target, mev_sumpoint, Mev_remark " &
            "FROM EVP_MainEvolutionBySeft m INNER JOIN PNT_Person p ON m.PersonID = p.PersonID INNER JOIN PNT_Person e ON m.mev_evl = e.PersonID " &
            "INNER JOIN EVM_SetEvolution s ON m.set_id = s.set_id INNER JOIN EVM_Year y ON m.yea_id = y.yea_id WHERE s.set_CODE = 'MRK' AND y.yea_nameT = '2568' AND m.mon_id = 11 AND m.mev_no = '1' ORDER BY p.PersonCode").Rows.Cast(Of DataRow).Select(
                Function(r) r(0) & "<" & r(1) & " " & r(2) & " " & CDbl(r(3)) & " " & CDbl(r(4)) & " " & CDbl(r(5)) & " " & CDbl(r(6)) & " " & r(7))))
    End Sub

    <Fact>
    Public Sub A_competency_sheet_keeps_an_empty_cell_in_its_column_and_saves_no_row_for_an_unknown_code()
        People()
        SqlServerFixture.Run("INSERT INTO EVM_SetEvolution (set_name, set_CODE) VALUES ('Competency staff', 'MRC')")
        ' MR001's name cell is left empty; X999 is no one's code
        Dim file As String = NewSheet("competency", {
            New Object() {"code", "evaluator", "form", "kpi", "name", "point", "weight", "target", "sum", "remark", "target memo", "memo"},
            New Object() {"MR001", "MR002", "MRC", "C1", Nothing, 4, 50, 5, 200, "good", "t1", "m1"},
            New Object() {"X999", "MR002", "MRC", "C2", "Teamwork", 3, 50, 5, 150, "fair", "t2", "m2"}})
        Try
            Ui.Messages.Clear()
            Ui.WhileShown(Of EV)(Sub() Ui.Click(db.Main, "CommandBarButtonItem301"),
                Sub(ev)
                    Ui.WhileShown(Of FrmSavepath)(Sub() ev.Button7.PerformClick(),
                        Sub(d)
                            d.ccmMonth.SelectedIndex = d.ccmMonth.FindStringExact("พฤศจิกายน")
                            d.cmbYear.SelectedIndex = d.cmbYear.FindStringExact("2568")
                            d.Txtno.Text = "1"
                            Ui.ChooseFile(file, Sub() d.Button19.PerformClick())
                        End Sub)
                End Sub)
        Finally
            IO.Directory.Delete(IO.Path.GetDirectoryName(file), True)
        End Try
        Assert.Contains("พนักงานรหัส X999ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!", Ui.Messages)
        Assert.Equal("MR001<MR002 C1 () 4 50", String.Join("|", SqlServerFixture.Table("SELECT p.PersonCode, e.PersonCode, mev_code, Headname, hes_point, hes_weigth " &
            "FROM EVP_MainEvolutionBySeftFarmper m INNER JOIN PNT_Person p ON m.PersonID = p.PersonID INNER JOIN PNT_Person e ON m.mev_evl = e.PersonID " &
            "INNER JOIN EVM_SetEvolution s ON m.set_id = s.set_id WHERE s.set_CODE = 'MRC' ORDER BY mev_code").Rows.Cast(Of DataRow).Select(
                Function(r) r(0) & "<" & r(1) & " " & r(2) & " (" & r(3) & ") " & CDbl(r(4)) & " " & CDbl(r(5)))))
    End Sub

    ''' <summary>The evaluation screen's grade run (GroupBox14 double-clicked, "form" ticked, Button48): each final point's grade is kept.</summary>
    <Fact>
    Public Sub The_grade_run_keeps_each_final_point_s_grade()
        People()
        Dim setId As String = "(SELECT MAX(set_id) FROM EVM_SetEvolution WHERE set_CODE = 'MRG')"
        SqlServerFixture.Run("INSERT INTO EVM_SetEvolution (set_name, set_CODE) VALUES ('Grades', 'MRG')",
            "INSERT INTO EVM_Grade (gde_id, gde_name, set_id, gde_startpoint, gde_endpoint) SELECT 91, 'A', " & setId & ", 80, 100",
            "INSERT INTO EVM_Grade (gde_id, gde_name, set_id, gde_startpoint, gde_endpoint) SELECT 92, 'B', " & setId & ", 0, 79")
        For Each p As String() In {New String() {"MR001", "85"}, New String() {"MR002", "60"}}
            SqlServerFixture.Run("INSERT INTO EVP_MainEvolution (mev_evl, Personid, mev_code, Finalpoint, Set_id, yea_id, mev_no, mon_id) SELECT " & Ui.Id("MR002") & ", " & Ui.Id(p(0)) & ", 'G', " & p(1) & ", " & setId & ", yea_id, '1', 11 FROM EVM_Year WHERE yea_nameT = '2568'")
        Next
        Try
            Ui.Messages.Clear()
            Ui.WhileShown(Of EV)(Sub() Ui.Click(db.Main, "CommandBarButtonItem301"),
                Sub(ev) Ui.WhileShown(Of frmImportAllowExp0)(Sub() ev.Button6.PerformClick(),
                    Sub(d)
                        d.Button27.PerformClick()
                        Ui.Raise(d.GroupBox14, "OnDoubleClick", EventArgs.Empty)
                        d.CheckBox3.Checked = True
                        d.ccmMonth.SelectedIndex = d.ccmMonth.FindStringExact("พฤศจิกายน")
                        d.cmbYear.SelectedIndex = d.cmbYear.FindStringExact("2568")
                        d.Txtno.Text = "1"
                        d.MultiColumnCombo4.Value = SqlServerFixture.Scalar("SELECT " & setId)
                        d.Button48.PerformClick()
                    End Sub))
            Assert.Equal({"คำนวนเกรดสำเร็จ"}, Ui.Messages)
            Assert.Equal("MR001 A 91|MR002 B 92", String.Join("|", SqlServerFixture.Table("SELECT p.PersonCode, Grade_Name, gde_id FROM EVP_MainEvolution m INNER JOIN PNT_Person p ON m.Personid = p.PersonID WHERE m.Set_id = " & setId & " ORDER BY p.PersonCode").Rows.Cast(Of DataRow).Select(
                Function(r) r(0) & " " & r(1) & " " & r(2))))
        Finally
            SqlServerFixture.Run("DELETE FROM EVP_MainEvolution WHERE Set_id = " & setId, "DELETE FROM EVM_Grade WHERE set_id = " & setId, "DELETE FROM EVM_SetEvolution WHERE set_CODE = 'MRG'")
        End Try
    End Sub

    ''' <summary>The evaluation screen's grade run (Button48): an evaluation whose grade cannot be saved does not stop the grades after it, and its error is shown instead of the success message.</summary>
    <Fact>
    Public Sub The_grade_run_goes_on_past_an_evaluation_it_cannot_save()
        People()
        Dim setId As String = "(SELECT MAX(set_id) FROM EVM_SetEvolution WHERE set_CODE = 'MRF')"
        SqlServerFixture.Run("INSERT INTO EVM_SetEvolution (set_name, set_CODE) VALUES ('Grades', 'MRF')",
            "INSERT INTO EVM_Grade (gde_id, gde_name, set_id, gde_startpoint, gde_endpoint) SELECT 93, 'A', " & setId & ", 0, 100")
        ' MR001's evaluation, first, has no evaluator, so its grade update fails; MR002's is evaluated by MR001
        For Each p As String() In {New String() {"MR001", "NULL"}, New String() {"MR002", Ui.Id("MR001")}}
            SqlServerFixture.Run("INSERT INTO EVP_MainEvolution (mev_evl, Personid, mev_code, Finalpoint, Set_id, yea_id, mev_no, mon_id) SELECT " & p(1) & ", " & Ui.Id(p(0)) & ", 'G', 50, " & setId & ", yea_id, '1', 11 FROM EVM_Year WHERE yea_nameT = '2568'")
        Next
        Try
            Ui.Messages.Clear()
            Ui.WhileShown(Of EV)(Sub() Ui.Click(db.Main, "CommandBarButtonItem301"),
                Sub(ev) Ui.WhileShown(Of frmImportAllowExp0)(Sub() ev.Button6.PerformClick(),
                    Sub(d)
                        d.Button27.PerformClick()
                        Ui.Raise(d.GroupBox14, "OnDoubleClick", EventArgs.Empty)
                        d.CheckBox3.Checked = True
                        d.ccmMonth.SelectedIndex = d.ccmMonth.FindStringExact("พฤศจิกายน")
                        d.cmbYear.SelectedIndex = d.cmbYear.FindStringExact("2568")
                        d.Txtno.Text = "1"
                        d.MultiColumnCombo4.Value = SqlServerFixture.Scalar("SELECT " & setId)
                        d.Button48.PerformClick()
                    End Sub))
            Assert.NotEqual("คำนวนเกรดสำเร็จ", Assert.Single(Ui.Messages))
            Assert.Equal("MR001 |MR002 A", String.Join("|", SqlServerFixture.Table("SELECT p.PersonCode, Grade_Name FROM EVP_MainEvolution m INNER JOIN PNT_Person p ON m.Personid = p.PersonID WHERE m.Set_id = " & setId & " ORDER BY p.PersonCode").Rows.Cast(Of DataRow).Select(
                Function(r) r(0) & " " & r(1))))
        Finally
            SqlServerFixture.Run("DELETE FROM EVP_MainEvolution WHERE Set_id = " & setId, "DELETE FROM EVM_Grade WHERE set_id = " & setId, "DELETE FROM EVM_SetEvolution WHERE set_CODE = 'MRF'")
        End Try
    End Sub

    ''' <summary>The evaluation screen's evaluator run (Button45, "form" ticked): a record without a group whose OT approver has resigned is not reported as updated.</summary>
    <Fact>
    Public Sub The_evaluator_run_reports_no_update_when_the_approver_has_resigned()
        People()
        Dim setId As String = "(SELECT MAX(set_id) FROM EVM_SetEvolution WHERE set_CODE = 'MRA')"
        Dim kept As Object = SqlServerFixture.Scalar("SELECT ApproveOtGroup FROM TAM_SETUPCompany WHERE ID_Company = 1")
        ' MR001's overtime is approved by MRA01, who has resigned; MR001's record of the form has no group yet
        SqlServerFixture.Run("INSERT INTO EVM_SetEvolution (set_name, set_CODE) VALUES ('Approver', 'MRA')",
            "UPDATE TAM_SETUPCompany SET ApproveOtGroup = 7 WHERE ID_Company = 1",
            "INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus) VALUES ('MRA01', 'Boss', 'MRA01', 1, 1, 0)",
            "INSERT INTO TAM_ApproveGroup (groupcode, personid1, companyid) SELECT 'MRA', " & Ui.Id("MRA01") & ", 1",
            "INSERT INTO TAM_ApproveCmb (CmbID, groupid) SELECT " & Ui.Id("MR001") & ", groupid FROM TAM_ApproveGroup WHERE groupcode = 'MRA'",
            "INSERT INTO EVM_PersonEvaluation (PersonID, grd_id, set_rb_bel_id) SELECT " & Ui.Id("MR001") & ", 0, " & setId)
        Dim status As String = Nothing
        Try
            Ui.Messages.Clear()
            Ui.WhileShown(Of EV)(Sub() Ui.Click(db.Main, "CommandBarButtonItem301"),
                Sub(ev) Ui.WhileShown(Of frmImportAllowExp0)(Sub() ev.Button6.PerformClick(),
                    Sub(d)
                        d.Button27.PerformClick()
                        Ui.Raise(d.GroupBox14, "OnDoubleClick", EventArgs.Empty)
                        d.CheckBox3.Checked = True
                        d.MultiColumnCombo4.Value = SqlServerFixture.Scalar("SELECT " & setId)
                        d.Button45.PerformClick()
                        status = String.Join("|", CType(d.GridEX2.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("EVLnew").ToString()))
                    End Sub))
            Assert.Empty(Ui.Messages)
            Assert.Equal("หัวหน้าท่านนี้ได้ลาออกไปแล้ว", status)
        Finally
            SqlServerFixture.Run("UPDATE TAM_SETUPCompany SET ApproveOtGroup = " & If(IsDBNull(kept), "NULL", kept.ToString()) & " WHERE ID_Company = 1",
                "DELETE FROM EVM_PersonEvaluation WHERE set_rb_bel_id = " & setId, "DELETE FROM TAM_ApproveCmb WHERE CmbID = " & Ui.Id("MR001"),
                "DELETE FROM TAM_ApproveGroup WHERE groupcode = 'MRA'", "DELETE FROM PNT_Person WHERE PersonCode = 'MRA01'", "DELETE FROM EVM_SetEvolution WHERE set_CODE = 'MRA'")
        End Try
    End Sub

    ''' <summary>The evaluation screen's leave-approver run (Button44, "form" not ticked): a record whose leave approver has resigned does not stop the records after it.</summary>
    <Fact>
    Public Sub The_leave_approver_run_goes_on_past_a_resigned_approver()
        People()
        Dim setId As String = "(SELECT MAX(set_id) FROM EVM_SetEvolution WHERE set_CODE = 'MRL')"
        Dim kept As Object = SqlServerFixture.Scalar("SELECT ApproveOtGroup FROM TAM_SETUPCompany WHERE ID_Company = 1")
        ' MR001's leave approver MRL01 has resigned, MR002's is MRL02, who has a group of the form; neither record has a group yet
        SqlServerFixture.Run("INSERT INTO EVM_SetEvolution (set_name, set_CODE) VALUES ('Leave approver', 'MRL')",
            "UPDATE TAM_SETUPCompany SET ApproveOtGroup = 7 WHERE ID_Company = 1",
            "INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus) VALUES ('MRL01', 'Boss', 'MRL01', 1, 1, 0)",
            "INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus) VALUES ('MRL02', 'Boss', 'MRL02', 1, 1, 1)",
            "INSERT INTO EVM_GroupDetail (grd_id, PersonID, set_id) SELECT 9101, " & Ui.Id("MRL02") & ", " & setId)
        For Each p As String() In {New String() {"MR001", "MRL01"}, New String() {"MR002", "MRL02"}}
            SqlServerFixture.Run("INSERT INTO TAM_ApproveLeaveGroup (groupcode, personid1, companyid) SELECT '" & p(1) & "', " & Ui.Id(p(1)) & ", 1",
                "INSERT INTO TAM_ApproveLeaveCmb (CmbID, groupid) SELECT " & Ui.Id(p(0)) & ", groupid FROM TAM_ApproveLeaveGroup WHERE groupcode = '" & p(1) & "'",
                "INSERT INTO EVM_PersonEvaluation (PersonID, grd_id, set_rb_bel_id) SELECT " & Ui.Id(p(0)) & ", 0, " & setId)
        Next
        Dim status As String = Nothing
        Try
            Ui.Messages.Clear()
            Ui.WhileShown(Of EV)(Sub() Ui.Click(db.Main, "CommandBarButtonItem301"),
                Sub(ev) Ui.WhileShown(Of frmImportAllowExp0)(Sub() ev.Button6.PerformClick(),
                    Sub(d)
                        d.Button27.PerformClick()
                        Ui.Raise(d.GroupBox14, "OnDoubleClick", EventArgs.Empty)
                        d.CheckBox3.Checked = False
                        d.Button44.PerformClick()
                        status = String.Join("|", CType(d.GridEX2.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("EVLnew").ToString().Trim()))
                    End Sub))
            Assert.Empty(Ui.Messages)
            Assert.Equal("หัวหน้าท่านนี้ได้ลาออกไปแล้ว|Boss MRL02อัพเดตเรียบร้อย", status)
            Assert.Equal(9101, CInt(SqlServerFixture.Scalar("SELECT grd_id FROM EVM_PersonEvaluation WHERE PersonID = " & Ui.Id("MR002"))))
        Finally
            SqlServerFixture.Run("UPDATE TAM_SETUPCompany SET ApproveOtGroup = " & If(IsDBNull(kept), "NULL", kept.ToString()) & " WHERE ID_Company = 1",
                "DELETE FROM EVM_PersonEvaluation WHERE set_rb_bel_id = " & setId, "DELETE FROM EVM_GroupDetail WHERE set_id = " & setId,
                "DELETE FROM TAM_ApproveLeaveCmb WHERE CmbID IN (" & Ui.Id("MR001") & ", " & Ui.Id("MR002") & ")",
                "DELETE FROM TAM_ApproveLeaveGroup WHERE groupcode IN ('MRL01', 'MRL02')", "DELETE FROM PNT_Person WHERE PersonCode IN ('MRL01', 'MRL02')",
                "DELETE FROM EVM_SetEvolution WHERE set_CODE = 'MRL'")
        End Try
    End Sub

    ''' <summary>The evaluation screen's weight settings (frmImportAllowExp Button17, FrmTraintype): a row edited in the grid is saved for its scheme.</summary>
    <Fact>
    Public Sub The_evaluation_weights_edited_in_the_grid_are_saved()
        SqlServerFixture.Run("INSERT INTO EVM_SetEvolution (set_name, set_CODE, Month3_, dep_point, dep_point3, dep_point6) VALUES ('3 months', 'MRW3', 1, 50, 50, 0)",
                             "INSERT INTO EVM_SetEvolution (set_name, set_CODE, Month6_, dep_point, dep_point3, dep_point6) VALUES ('6 months', 'MRW6', 1, 40, 30, 30)")
        ' The evaluation screen of this customer (process 125) opens frmImportAllowExp
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 125
        Try
            Ui.Messages.Clear()
            Ui.WhileShown(Of EV)(Sub() Ui.Click(db.Main, "CommandBarButtonItem301"),
                Sub(ev) Ui.WhileShown(Of frmImportAllowExp)(Sub() ev.Button6.PerformClick(),
                    Sub(d) Ui.WhileShown(Of FrmTraintype)(Sub() d.Button17.PerformClick(),
                        Sub(f)
                            ' the six-month row becomes 20 / 50 / 30: one value set, the other typed, then the row is left
                            Dim g As DataGridView = Ui.AllControls(f).OfType(Of DataGridView)().First()
                            Dim row As Integer = CType(f.GridEX1.DataSource, DataTable).Rows.Cast(Of DataRow).ToList().FindIndex(Function(r) CDbl(r("dep_point")) = 40)
                            g.CurrentCell = g.Rows(row).Cells(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "dep_point3").Index)
                            f.GridEX1.SetValue("dep_point", 20)
                            g.BeginEdit(True) : g.EditingControl.Text = "50" : g.EndEdit()
                            g.CurrentCell = Nothing
                        End Sub)))
            Assert.Empty(Ui.Messages)
            Assert.Equal("MRW3 50 50 0|MRW6 20 50 30", String.Join("|", SqlServerFixture.Table("SELECT set_CODE, dep_point, dep_point3, dep_point6 FROM EVM_SetEvolution WHERE set_CODE LIKE 'MRW%' ORDER BY set_CODE").Rows.Cast(Of DataRow).Select(
                Function(r) r(0) & " " & CDbl(r(1)) & " " & CDbl(r(2)) & " " & CDbl(r(3)))))
        Finally
            LoginTime.TypeProcess = keep
            SqlServerFixture.Run("DELETE FROM EVM_SetEvolution WHERE set_CODE LIKE 'MRW%'")
        End Try
    End Sub

    ''' <summary>The evaluation screen's export (frmImportAllowExp Button7): criteria scored 2, 2 and 4 earn 8, and the summary headers stand over their values after the last criterion's remark.</summary>
    <Fact>
    Public Sub The_evaluation_export_sums_equal_point_groups_under_the_summary_headers()
        People()
        Dim setId As String = "(SELECT MAX(set_id) FROM EVM_SetEvolution WHERE set_CODE = 'MRX')"
        Dim mevId As String = "(SELECT MAX(mev_id) FROM EVP_MainEvolution WHERE mev_code = 'MRX-1')"
        SqlServerFixture.Run("INSERT INTO EVM_SetEvolution (set_name, set_CODE) VALUES ('Export', 'MRX')",
            "INSERT INTO EVP_MainEvolution (mev_evl, Personid, mev_code, mev_totalpoint, Set_id, yea_id, mev_no, mon_id) SELECT " & Ui.Id("MR002") & ", " & Ui.Id("MR001") & ", 'MRX-1', 30, " & setId & ", yea_id, '9', 11 FROM EVM_Year WHERE yea_nameT = '2568'")
        For Each c As String() In {New String() {"MRXA", "2"}, New String() {"MRXB", "2"}, New String() {"MRXC", "4"}}
            SqlServerFixture.Run("INSERT INTO EVM_EvolutionHeader (hev_code) VALUES ('" & c(0) & "')",
                "INSERT INTO EVP_Header_SetEvolution (hev_id, set_id) SELECT MAX(hev_id), " & setId & " FROM EVM_EvolutionHeader WHERE hev_code = '" & c(0) & "'",
                "INSERT INTO EVP_DetailEvolution (mev_id, hes_id, dev_pointsum, dev_memo) SELECT " & mevId & ", MAX(hes_id), " & c(1) & ", '" & c(0) & "' FROM EVP_Header_SetEvolution")
        Next
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 125
        Try
            Ui.Messages.Clear()
            Dim made As List(Of String) = ReportScreensTests.Workbooks(
                Sub() Ui.WhileShown(Of EV)(Sub() Ui.Click(db.Main, "CommandBarButtonItem301"),
                    Sub(ev) Ui.WhileShown(Of frmImportAllowExp)(Sub() ev.Button6.PerformClick(),
                        Sub(d)
                            d.ccmMonth.Value = 11 : d.ccmMonth.Text = "พฤศจิกายน"
                            d.cmbYear.Value = SqlServerFixture.Scalar("SELECT yea_id FROM EVM_Year WHERE yea_nameT = '2568'") : d.cmbYear.Text = "2568"
                            d.Txtno.Text = "9" : d.TextBox8.Text = "5"
                            d.Button7.PerformClick()
                        End Sub)))
            Assert.Empty(Ui.Messages)
            Using wb As New ClosedXML.Excel.XLWorkbook(Assert.Single(made))
                ' columns G to L: the last criterion and its remark, then the four summary columns
                Assert.Equal("MRXC หมายเหตุ รหัสเอกสารการประเมิน คะแนนได้รวม คะแนนเต็มรวม รหัสแบบฟอร์ม|4 MRXC MRX-1 8 30 MRX", String.Join("|", {2, 3}.Select(
                    Function(r) String.Join(" ", Enumerable.Range(7, 6).Select(Function(c) wb.Worksheet(1).Cell(r, c).GetString())))))
            End Using
            IO.File.Delete(made(0))
        Finally
            LoginTime.TypeProcess = keep
            SqlServerFixture.Run("DELETE FROM EVP_DetailEvolution WHERE mev_id = " & mevId, "DELETE FROM EVP_MainEvolution WHERE mev_code = 'MRX-1'",
                "DELETE FROM EVP_Header_SetEvolution WHERE set_id = " & setId, "DELETE FROM EVM_EvolutionHeader WHERE hev_code LIKE 'MRX%'", "DELETE FROM EVM_SetEvolution WHERE set_CODE = 'MRX'")
        End Try
    End Sub

    ''' <summary>Type 195's piece pay (frmCal_Sys): a quantity over two bands pays each band's rate, fractions kept (10 * 1.5 + 5 * 2.25).</summary>
    <Fact>
    Public Sub Piece_pay_over_two_bands_keeps_the_fractional_baht()
        Dim keepType As Integer = LoginTime.TypeProcess
        Dim job As String = "(SELECT MAX(Id_Job) FROM TAM_NameJob_Sys WHERE Name_Job = 'CS sewing')"
        SqlServerFixture.Run("INSERT INTO PNM_Cmb1 (Cmb1Code, Cmb1NameT, Cmb1NameE) VALUES ('CS', N'สายผลิต', 'Line')", "INSERT INTO PNM_Cmb5 (Cmb5Code, Cmb5NameT, Cmb5NameE) VALUES ('CS', N'เย็บ', 'Sewing')",
            "INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, Cmb1ID, Cmb5ID) SELECT 'CS001', 'Name', 'CS001', 1, 1, 1, " &
            "(SELECT MAX(Cmb1ID) FROM PNM_Cmb1 WHERE Cmb1Code = 'CS'), (SELECT MAX(Cmb5ID) FROM PNM_Cmb5 WHERE Cmb5Code = 'CS')",
            "INSERT INTO TAM_NameJob_Sys (cmb5ID, Name_Job, Unit_Job) SELECT MAX(Cmb5ID), 'CS sewing', 'pcs' FROM PNM_Cmb5 WHERE Cmb5Code = 'CS'",
            "INSERT INTO TAM_SetingCal_Sys (Id_Job, JobStart, JobTo, BahtUnit) SELECT " & job & ", 1, 10, 1.5", "INSERT INTO TAM_SetingCal_Sys (Id_Job, JobStart, JobTo, BahtUnit) SELECT " & job & ", 11, 20, 2.25")
        Dim f As frmCal_Sys = Nothing
        Try
            LoginTime.TypeProcess = 195
            f = Ui.Open(Of frmCal_Sys)(db.Main, "DRAVOFENJob")
            f.ccmYear.Value = New Date(2025, 11, 1) : f.mccMonth.Value = 11 : f.ccmPeriod.Text = "1"
            f.mcc_job.Value = SqlServerFixture.Scalar("SELECT MAX(Cmb1ID) FROM PNM_Cmb1 WHERE Cmb1Code = 'CS'")
            Ui.Raise(f.mcc_job, "OnDropDownClosed", EventArgs.Empty)
            f.mcc_job1.Value = SqlServerFixture.Scalar("SELECT MAX(Cmb5ID) FROM PNM_Cmb5 WHERE Cmb5Code = 'CS'")
            Ui.Raise(f.mcc_job1, "OnDropDownClosed", EventArgs.Empty)
            f.mcc_Name.Value = SqlServerFixture.Scalar("SELECT " & job)
            Ui.Raise(f.mcc_Name, "OnDropDownClosed", EventArgs.Empty)
            f.CMBjob4.SelectedItem = "แยกตามช่วง"
            f.txtNum.Text = "15"
            Ui.Raise(f.txtNum, "OnKeyUp", New KeyEventArgs(Keys.D5))
            Ui.Messages.Clear()
            f.Button1.PerformClick()
            Assert.Equal(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Messages.Last())
            Assert.Equal(26.25, CDbl(SqlServerFixture.Scalar("SELECT SumTotal FROM TAP_Cal_Sys WHERE Id_Job = " & job)))
        Finally
            LoginTime.TypeProcess = keepType
            If f IsNot Nothing Then f.Close()
            SqlServerFixture.Run("DELETE FROM TAP_Cal_Sys WHERE Id_Job = " & job, "DELETE FROM TAM_SetingCal_Sys WHERE Id_Job = " & job, "DELETE FROM TAM_NameJob_Sys WHERE Name_Job = 'CS sewing'",
                "DELETE FROM PNT_Person WHERE PersonCode = 'CS001'", "DELETE FROM PNM_Cmb1 WHERE Cmb1Code = 'CS'", "DELETE FROM PNM_Cmb5 WHERE Cmb5Code = 'CS'")
        End Try
    End Sub
End Class
