Imports System.Reflection
Imports Xunit.Abstractions
Imports Xunit.Sdk

''' <summary>
''' The day's work on the program-made database, as a new user does it from the main menu: the company
''' settings, a shift and its work plan, the clock file, a punch added by hand, the rounding settings and
''' then the day process for two employees (DW01 monthly, DW02 daily staff) over 1-2 Dec 2026, and an edit
''' of a processed day, which Save writes to TAP_TmpSpecial and the day process puts back. Each job
''' goes on from what the one before it made, so the tests run in the order of their names.
''' </summary>
<Collection("db")>
<TestCaseOrderer("TimeAtt.Tests.ByNameOrder", "TimeAtt.Tests")>
Public Class DayWorkTests
    Implements IClassFixture(Of DayWorkPeople)

    Private ReadOnly db As SqlServerFixture
    Private Const Saved As String = "บันทึกเสร็จเรียบร้อย"
    Private Const Done As String = "เสร็จเรียบร้อย"

    Public Sub New(ByVal db As SqlServerFixture, ByVal people As DayWorkPeople)
        Me.db = db
    End Sub

    <Fact>
    Public Sub A_company_settings_are_saved_and_kept()
        Dim f As frmConfigCompany = Ui.FromTools(Of frmConfigCompany)(db.Main, "Button2")
        Ui.ToolbarClick(f.tlbMenubar, 2)
        f.mskHPD.Text = "07:00"
        f.txtOT1.Text = "1.5" : f.txtOT2.Text = "2" : f.txtOT3.Text = "3"
        f.ckLeaveDIV2.Checked = True
        f.ckb_CK_NoteLeave.Checked = True
        f.rdoCKCKSumLateBeforcePeriod2.Checked = True
        Assert.Equal(Saved, Ui.Says(Sub() Ui.ToolbarClick(f.tlbMenubar, 4)))
        f.Close()

        f = Ui.FromTools(Of frmConfigCompany)(db.Main, "Button2")
        Try
            Assert.Equal({"07:00", "1.5", "2", "3"}, {f.mskHPD.Text, f.txtOT1.Text, f.txtOT2.Text, f.txtOT3.Text})
            Assert.True(f.ckLeaveDIV2.Checked AndAlso f.ckb_CK_NoteLeave.Checked AndAlso f.rdoCKCKSumLateBeforcePeriod2.Checked)
            Assert.False(f.rdoCKCKSumLateBeforcePeriod1.Checked)
        Finally
            f.Close()
        End Try
        Dim r As DataRow = SqlServerFixture.Table("select HP_D, ckLeaveDIV2, CK_NoteLeave, CKSumLateBeforcePeriod from TAM_SETUPCompany where ID_Company = 1").Rows(0)
        Assert.Equal({"07:00", "True", "True", "P"}, r.ItemArray.Select(Function(x) x & "").ToArray())
        Assert.Equal(1.5, CDbl(SqlServerFixture.Scalar("select OT1 from PR_Configcompany where ID_Company = 1")))
    End Sub

    <Fact>
    Public Sub B_a_shift_and_the_work_plan_of_two_employees_are_made()
        Dim s As frmConfigShift = Ui.FromTools(Of frmConfigShift)(db.Main, "Button3")
        Try
            Ui.ToolbarClick(s.tlbMenubar, 1)
            s.txt_Shift_Code.Text = "DW"
            s.txt_Shift_Name.Text = "Day work"
            s.rdb_1.Checked = True
            s.msk_SinceIn.Text = "06:00" : s.msk_TimeIn.Text = "08:00" : s.msk_Sine_Late.Text = "08:01"
            s.msk_TimebreakS.Text = "12:00" : s.msk_TimebreakE.Text = "13:00" : s.msk_Total_Break.Text = "01:00"
            s.msk_TimeOut.Text = "17:00" : s.Msk_totalTime.Text = "08:00"
            ' OT after the shift, 17:30-22:00, at 1.5 for monthly and daily staff, 3 on days off.
            s.msk_Time1S.Text = "17:30" : s.msk_Time1E.Text = "22:00"
            s.txtM_D1.Text = "1.5" : s.txtD_D1.Text = "1.5" : s.txtM_H1.Text = "3" : s.txtD_H1.Text = "3" : s.txtM_HD1.Text = "3" : s.txtD_HD1.Text = "3"
            Assert.Equal(Done, Ui.Says(Sub() Ui.ToolbarClick(s.tlbMenubar, 4)))
            Ui.ToolbarClick(s.tlbMenubar, 5)
        Finally
            s.Close()
        End Try
        Dim shift As DataRow = SqlServerFixture.Table("select SinceIn, TimeIn, SinceLate, TimeBreak_S, TimeBreak_E, TimeOut, OT_1 from TAM_Shift where Shift_Code = 'DW'").Rows(0)
        Assert.Equal({"06:00", "08:00", "08:01", "12:00", "13:00", "17:00"}, shift.ItemArray.Take(6).Select(Function(x) x & "").ToArray())
        Assert.StartsWith("17:30,22:00,1.5,3,3,1.5,3,3", shift("OT_1") & "")

        Dim p As frmsetShift = Ui.Open(Of frmsetShift)(db.Main, "CommandBarButtonItem13")
        Try
            Dim first As Integer = New Date(2026, 12, 1).DayOfWeek
            For Each code As String In {"DW01", "DW02"}
                p.mcc_PersonID.Text = code
                Ui.Raise(p.mcc_PersonID, "OnDropDownClosed", EventArgs.Empty)
                p.mccYear.Text = "2026"
                Ui.Raise(p.mccYear, "OnDropDownClosed", EventArgs.Empty)
                p.Button14.PerformClick()
                Ui.ToolbarClick(p.tlbMenubar, 2)
                For d As Integer = 1 To 2
                    ' The day boxes of December start at the weekday of the 1st; leaving a box writes it.
                    Dim box As Control = p.Controls.Find("txtDS" & (first + d), True)(0)
                    box.Text = "DW"
                    box.DataBindings(0).WriteValue()
                Next
                Assert.Equal(Saved, Ui.Says(Sub() Ui.ToolbarClick(p.tlbMenubar, 4)))
                Ui.ToolbarClick(p.tlbMenubar, 5)
            Next
        Finally
            p.Close()
        End Try
        Dim plan As DataTable = SqlServerFixture.Table("select p.PersonCode, w.DS1, w.DS2, w.DS3 from TAM_Work w inner join PNT_Person p on p.PersonID = w.PersonID where p.PersonCode like 'DW0%' and w.Work_Year = 2026 and w.work_Month = 12 order by p.PersonCode")
        Assert.Equal({"DW01 DW DW ", "DW02 DW DW "}, plan.Rows.Cast(Of DataRow).Select(Function(x) String.Join(" ", x.ItemArray.Select(Function(v) v & ""))).ToArray())
    End Sub

    <Fact>
    Public Sub C_the_clock_file_is_read_once_and_its_bad_line_listed()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-clock-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, "clock.txt")
        IO.File.WriteAllLines(file, {"91001 01/12/2026 07:50", "91001 01/12/2026 19:00", "91002 01/12/2026 08:00", "91002 01/12/2026 16:30",
                                     "91001 02/12/2026 08:10", "91001 02/12/2026 17:00", "91002 02/12/2026 08:20", "91002 32/12/2026 17:30"})
        ' The import lists the lines it cannot read beside the program and shows them with notepad.
        Dim errors As String = IO.Path.Combine(Application.StartupPath, "TmpFileTime")
        Dim madeErrors As Boolean = Not IO.Directory.Exists(errors)
        IO.Directory.CreateDirectory(errors)
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        IO.File.WriteAllText(IO.Path.Combine(folder, "notepad.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & folder & "/shown.txt'" & vbLf)
        Process.Start("chmod", "+x '" & folder & "/notepad.exe'").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & IO.Path.PathSeparator & path)
        Dim f As frmImportTime = Ui.Open(Of frmImportTime)(db.Main, "CommandBarButtonItem19")
        Try
            Ui.ToolbarClick(f.tlbMenubar, 1)
            f.txt_Name_Machine.Text = "DW gate"
            f.txt_S_IDCard.Text = "1" : f.txt_E_IDCard.Text = "5"
            f.txt_S_Date.Text = "7" : f.txt_E_Date.Text = "8"
            f.txt_S_Month.Text = "10" : f.txt_E_Month.Text = "11"
            f.txt_S_Year.Text = "13" : f.txt_E_Year.Text = "16"
            f.txt_S_Hour.Text = "18" : f.txt_E_Hour.Text = "19"
            f.txt_S_Minute.Text = "21" : f.txt_E_Minute.Text = "22"
            Assert.Equal(Saved, Ui.Says(Sub() Ui.ToolbarClick(f.tlbMenubar, 4)))
            Ui.ToolbarClick(f.tlbMenubar, 5)
            f.TreeView1.SelectedNode = f.TreeView1.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "DW gate")
            Assert.Equal({"DW gate", "7", "8"}, {f.txt_Name_Machine.Text, f.txt_S_Date.Text, f.txt_E_Date.Text})

            For i As Integer = 1 To 2
                Assert.StartsWith(Done, Ui.Says(Sub() Ui.ChooseFile(file, Sub() f.Button1.PerformClick())))
                Assert.Equal(7, CInt(SqlServerFixture.Scalar("select count(*) from TAP_TimeInOut where ID_Card in ('91001', '91002')")))
            Next
        Finally
            f.Close()
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Dim bad As String = IO.File.ReadAllText(IO.Path.Combine(errors, "importError.txt"))
        If madeErrors Then IO.Directory.Delete(errors, True)
        Dim shown As String = IO.File.ReadAllText(IO.Path.Combine(folder, "shown.txt"))
        IO.Directory.Delete(folder, True)
        Assert.Equal("8 91002 32/12/2026 17:30 Conver time Error", bad.Trim())
        Assert.Contains("importError.txt", shown)
        Dim punches As DataTable = SqlServerFixture.Table("select ID_Card, DateInOut, ID_SInOut, StatusDel from TAP_TimeInOut where ID_Card = '91001' order by DateInOut")
        Assert.Equal({#12/1/2026 7:50:00 AM#, #12/1/2026 7:00:00 PM#, #12/2/2026 8:10:00 AM#, #12/2/2026 5:00:00 PM#}, punches.Rows.Cast(Of DataRow).Select(Function(x) CDate(x(1))).ToArray())
        Assert.All(punches.Rows.Cast(Of DataRow), Sub(x) Assert.Equal("1 False", x(2) & " " & x(3)))
    End Sub

    <Fact>
    Public Sub D_a_forgotten_clock_out_is_added_for_one_employee()
        Ui.WhileShown(Of frmWorkOutside)(Sub() Ui.Click(db.Main, "CommandBarButtonItem149"),
            Sub(f)
                f.txtEmp.Text = "DW02"
                Ui.Raise(f.txtEmp, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                Assert.Contains("DW02", f.TextBox1.Text)
                f.ccbDate.Value = New Date(2026, 12, 2)
                f.mkeOT_TimeE.Text = "17:30"
                f.mcc_StatusInout.Value = 3
                f.TextBox2.Text = "forgot card"
                f.Button1.PerformClick()
            End Sub)
        Dim added As DataRow = SqlServerFixture.Table("select DateInOut, ID_SInOut, AddMemo, StatusDel from TAP_TimeInOut where ID_Card = '91002' and ID_SInOut = 3").Rows(0)
        Assert.Equal(#12/2/2026 5:30:00 PM#, CDate(added(0)))
        Assert.Equal("3 forgot card False", added(1) & " " & added(2) & " " & added(3))
        Assert.Equal("17:30 3", SqlServerFixture.Table("select i.TimeOut, i.ID_SInOut from TAP_TimeInput i inner join PNT_Person p on p.PersonID = i.PersonID where p.PersonCode = 'DW02'").Rows(0).ItemArray.Aggregate("", Function(a, x) (a & " " & x).Trim()))
    End Sub

    <Fact>
    Public Sub D_an_hour_past_23_saves_no_entry()
        Ui.WhileShown(Of frmWorkOutside)(Sub() Ui.Click(db.Main, "CommandBarButtonItem149"),
            Sub(f)
                f.txtEmp.Text = "DW02"
                Ui.Raise(f.txtEmp, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                f.ccbDate.Value = New Date(2026, 12, 3)
                f.mkeOT_TimeS.Text = "25:00"
                f.mcc_StatusInout.Value = 3
                f.Button1.PerformClick()
            End Sub)
        Assert.Equal(0, CInt(SqlServerFixture.Scalar("select count(*) from TAP_TimeInput i inner join PNT_Person p on p.PersonID = i.PersonID where p.PersonCode = 'DW02' and i.DateInput >= '2026-12-03'")))
    End Sub

    <Fact>
    Public Sub E_rounding_settings_are_saved_and_kept()
        Dim f As frmConfigCutTime = Ui.FromTools(Of frmConfigCutTime)(db.Main, "Button4")
        Ui.ToolbarClick(f.tlbMenubar, 2)
        ' Late of 1 to 5 minutes counts as none.
        f.txtCutLate1_D1.Text = "1" : f.txtCutLate1_D2.Text = "5" : f.txtCutLate1_D3.Text = "0"
        Assert.Equal(Saved, Ui.Says(Sub() Ui.ToolbarClick(f.tlbMenubar, 4)))
        f.Close()
        f = Ui.FromTools(Of frmConfigCutTime)(db.Main, "Button4")
        Try
            Assert.Equal({"1", "5", "0"}, {f.txtCutLate1_D1.Text, f.txtCutLate1_D2.Text, f.txtCutLate1_D3.Text})
        Finally
            f.Close()
        End Try
        Assert.Equal("1,5,0", SqlServerFixture.Scalar("select CutLate1_D from TAM_CutTime where ID_Company = 1"))
    End Sub

    <Fact>
    Public Sub F_the_day_process_writes_each_days_times_late_early_work_and_OT()
        ' DW01's approved OT request for 1 Dec after the shift (the OT screens are another job).
        SqlServerFixture.Run("INSERT INTO TAP_OTNormal (PersonID, OT_Date, OT_TimeS, OT_TimeE, TypeOT, Approve, StatusDel, Type_OT) SELECT PersonID, '2026-12-01', '17:30', '19:00', 'E', 'A', 0, 0 FROM PNT_Person WHERE PersonCode = 'DW01'")
        ' The run writes its check of the days beside the program.
        Dim checks As String = IO.Path.Combine(Application.StartupPath, "TmpFileProcess")
        Dim before As String() = If(IO.Directory.Exists(checks), IO.Directory.GetFiles(checks), {})
        Ui.WhileShown(Of frmProcessDay)(Sub() Ui.Click(db.Main, "CommandBarButtonItem23"),
            Sub(f)
                f.ccb_S1.Value = New Date(2026, 12, 1)
                f.ccb_S2.Value = New Date(2026, 12, 2)
                f.rdb_IDEmp.Checked = True
                ' The harmless mistake first: a run with no employee chosen processes no one.
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Contains(Ui.Messages, Function(m) m.Contains("ทั้งหมด 0 คน") AndAlso m.Contains("0 รายการ"))
                f.txtEmp.Text = "DW01,DW02"
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Contains(Ui.Messages, Function(m) m.Contains("2 คน") AndAlso m.Contains("4 รายการ"))
                Assert.Contains(Ui.Messages, Function(m) m.StartsWith("ประมวลผลวันทำงานเสร็จเรียบร้อย"))
            End Sub)
        For Each made As String In IO.Directory.GetFiles(checks).Except(before)
            Assert.Equal(0, New IO.FileInfo(made).Length)
            IO.File.Delete(made)
        Next
        Dim rows As DataTable = SqlServerFixture.Table("select p.PersonCode, d.WorkDay, d.ShiftCode, d.TimeIN, d.TimeOut, d.Late_TimeIn, d.Beforce_TimeOut, d.C_DayInc_D, d.C_DayAbs_D, d.OTH1, d.OTH2 " &
            "from TAM_TimeDay d inner join PNT_Person p on p.PersonID = d.PersonID where p.PersonCode like 'DW0%' order by p.PersonCode, d.WorkDay")
        Dim got As String() = rows.Rows.Cast(Of DataRow).Select(Function(r) String.Format("{0} {1:dd} {2} {3:HH:mm}-{4:HH:mm} late {5} early {6} work {7} absent {8} OT {9}/{10}", r.ItemArray)).ToArray()
        ' The shift 08:00-17:00 counts late from 08:01; monthly staff work 8 hours a day (HP_M), daily
        ' staff 7 (HP_D, set in A); DW01's 90 minutes of OT fall under the company's rate 1.5 (OT1).
        Assert.Equal({"DW01 01 DW 07:50-19:00 late 0 early 0 work 480 absent 0 OT 90/0",
                      "DW01 02 DW 08:10-17:00 late 10 early 0 work 480 absent 0 OT 0/0",
                      "DW02 01 DW 08:00-16:30 late 0 early 30 work 420 absent 0 OT 0/0",
                      "DW02 02 DW 08:20-17:30 late 20 early 0 work 420 absent 0 OT 0/0"}, got)
    End Sub

    <Fact>
    Public Sub G_an_edit_of_a_processed_days_late_minutes_is_kept_after_Save_and_on_reopening()
        Dim id As Decimal = SqlServerFixture.Scalar("SELECT PersonID FROM PNT_Person WHERE PersonCode = 'DW01'")
        Dim f As frmAfterProcessDay = AfterProcessDayTests.Days(db.Main, id, #12/1/2026#, #12/2/2026#)
        Try
            Dim day2 As Janus.Windows.GridEX.GridEXRow = f.gexTime.GetRows()(1)
            Assert.Equal(10, CInt(day2.Cells("Late_TimeIn").Value))
            ' The harmless mistake first: an edit cancelled keeps nothing and shows the stored value again
            Ui.ToolbarClick(f.tlbMenubar, 2)
            day2.Cells("Late_TimeIn").Value = 7
            Assert.Equal("", Ui.Says(Sub() Ui.ToolbarClick(f.tlbMenubar, 5)))
            day2 = f.gexTime.GetRows()(1)
            Assert.Equal(10, CInt(day2.Cells("Late_TimeIn").Value))
            Assert.Equal(0, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM TAP_TmpSpecial WHERE PersonID = " & id)))
            Ui.ToolbarClick(f.tlbMenubar, 2)
            day2.Cells("Late_TimeIn").Value = 5
            ' Save runs the day process again for the edited day, which takes the edit in
            Assert.Equal(Saved, Ui.Says(Sub() Ui.ToolbarClick(f.tlbMenubar, 4)))
            Assert.Equal(5, CInt(f.gexTime.GetRows()(1).Cells("Late_TimeIn").Value))
        Finally
            f.Close()
        End Try
        f = AfterProcessDayTests.Days(db.Main, id, #12/1/2026#, #12/2/2026#)
        Try
            Assert.Equal(5, CInt(f.gexTime.GetRows()(1).Cells("Late_TimeIn").Value))
        Finally
            f.Close()
        End Try
        Assert.Equal({"0", "5"}, SqlServerFixture.Table("SELECT Late_TimeIn FROM TAM_TimeDay WHERE PersonID = " & id & " ORDER BY WorkDay").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "").ToArray())
    End Sub

    <Fact>
    Public Sub H_a_lock_setting_with_no_lock_date_lets_the_day_process_run()
        SqlServerFixture.Run("INSERT INTO TAM_ConFigProcessTime (UserSave, ID_Company) VALUES ('DW no date', 1)")
        Dim checks As String = IO.Path.Combine(Application.StartupPath, "TmpFileProcess")
        Dim before As String() = If(IO.Directory.Exists(checks), IO.Directory.GetFiles(checks), {})
        Try
            Ui.WhileShown(Of frmProcessDay)(Sub() Ui.Click(db.Main, "CommandBarButtonItem23"),
                Sub(f)
                    f.ccb_S1.Value = New Date(2026, 12, 1)
                    f.ccb_S2.Value = New Date(2026, 12, 2)
                    f.rdb_IDEmp.Checked = True
                    f.txtEmp.Text = "DW01,DW02"
                    Ui.Messages.Clear()
                    f.Button1.PerformClick()
                    Assert.Contains(Ui.Messages, Function(m) m.StartsWith("ประมวลผลวันทำงานเสร็จเรียบร้อย"))
                End Sub)
        Finally
            SqlServerFixture.Run("DELETE FROM TAM_ConFigProcessTime WHERE UserSave = 'DW no date'")
            If IO.Directory.Exists(checks) Then
                For Each made As String In IO.Directory.GetFiles(checks).Except(before)
                    IO.File.Delete(made)
                Next
            End If
        End Try
    End Sub
End Class

''' <summary>
''' The two employees as the HR side keeps them (PNT_Person, TAP_DataTime with punches in and out and
''' late and early leave counted, PRT_DataPay); at the end the rows the day's work made are taken out and
''' the company's settings put back.
''' </summary>
Public Class DayWorkPeople
    Implements IDisposable

    Public Sub New()
        ' Every other switch of the person's time settings is off.
        Dim off As String = String.Concat(SqlServerFixture.Table("SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'TAP_DataTime' AND DATA_TYPE = 'bit'").Rows.Cast(Of DataRow).
            Select(Function(r) r(0) & "").Where(Function(n) Not {"CkTimeIn", "CkTimeOut", "CkLate", "CkBeforce"}.Contains(n)).Select(Function(n) ", " & n & " = 0"))
        For Each p As String() In {New String() {"DW01", "91001", "M"}, New String() {"DW02", "91002", "D"}}
            SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, PersonCardID, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary, StartDate, SexID) VALUES ('" & p(0) & "', '" & p(1) & "', 'Name', '" & p(0) & "', 1, 1, 1, '" & p(2) & "', '2020-01-01', 1)",
                "INSERT INTO TAP_DataTime (PersonID, CkTimeIn, CkTimeOut, CkLate, CkBeforce) SELECT PersonID, 1, 1, 1, 1 FROM PNT_Person WHERE PersonCode = '" & p(0) & "'",
                "UPDATE TAP_DataTime SET PersonID = PersonID" & off & " WHERE PersonID = (SELECT PersonID FROM PNT_Person WHERE PersonCode = '" & p(0) & "')",
                "INSERT INTO PRT_DataPay (PersonID) SELECT PersonID FROM PNT_Person WHERE PersonCode = '" & p(0) & "'")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim mine As String = "(SELECT PersonID FROM PNT_Person WHERE PersonCode IN ('DW01', 'DW02'))"
        SqlServerFixture.Run("DELETE FROM TAM_TimeDay WHERE PersonID IN " & mine, "DELETE FROM TAP_TmpSpecial WHERE PersonID IN " & mine, "DELETE FROM TAP_OTNormal WHERE PersonID IN " & mine,
            "DELETE FROM TAP_TimeInput WHERE PersonID IN " & mine, "DELETE FROM TAM_Work WHERE PersonID IN " & mine,
            "DELETE FROM TAP_DataTime WHERE PersonID IN " & mine, "DELETE FROM PRT_DataPay WHERE PersonID IN " & mine,
            "DELETE FROM PNT_Person WHERE PersonCode IN ('DW01', 'DW02')", "DELETE FROM TAP_TimeInOut WHERE ID_Card IN ('91001', '91002')",
            "DELETE FROM TAM_Shift WHERE Shift_Code = 'DW'", "DELETE FROM TAM_Machine WHERE Name_Machine = 'DW gate'",
            "UPDATE TAM_SETUPCompany SET HP_D = '08:00', ckLeaveDIV2 = 0, CK_NoteLeave = 0, CKSumLateBeforcePeriod = 'N' WHERE ID_Company = 1",
            "UPDATE PR_Configcompany SET OT1 = 1, OT2 = 1, OT3 = 1 WHERE ID_Company = 1", "UPDATE TAM_CutTime SET CutLate1_D = '0,0,0' WHERE ID_Company = 1")
        ' the company settings the program holds since the login, read again as the next login reads them
        SqlServerFixture.Login("admin", "admin")
    End Sub
End Class

''' <summary>Runs a class's tests in the order of their names.</summary>
Public Class ByNameOrder
    Implements ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As ITestCase)(ByVal testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(t) t.TestMethod.Method.Name, StringComparer.Ordinal)
    End Function
End Class

''' <summary>
''' The rules the day process rests on, on the process class with one shift of 08:00-17:00 (clock-in from
''' 06:00, late from 08:01, break 12:00-13:00, OT 17:00-22:00) on 1 Dec 2026: late, early leave, OT after the shift and the
''' steps that finish the day (hourly leave off the clock times, leave remarks, other departments'
''' shifts, days deducted).
''' </summary>
<Collection("db")>
Public Class DayProcessRuleTests
    Private Shared ReadOnly Day As Date = #12/1/2026#

    Public Sub New(ByVal db As SqlServerFixture)
    End Sub

    <Theory>
    <InlineData("08:00", "08:01", False, True, 0, False)>
    <InlineData("08:10", "08:01", False, True, 10, False)>
    <InlineData("08:10", "08:05", False, True, 6, False)>
    <InlineData("08:10", "08:05", True, True, 10, False)>
    <InlineData("12:30", "08:01", False, True, 0, True)>
    <InlineData("08:10", "08:01", False, False, 0, False)>
    Public Sub Late_runs_from_the_start_of_lateness_to_the_clock_in_before_the_break(ByVal clockIn As String, ByVal lateFrom As String, ByVal fromShiftStart As Boolean, ByVal counted As Boolean, ByVal late As Integer, ByVal noClockIn As Boolean)
        Dim p As C_ProcessTimeDayNew = Process(fromShiftStart)
        CType(Field(p, "Shift_in_Day1"), Shift_in_Day).Sine_Late = At(lateFrom)
        p.Process_in_Day.CkTimeIn = True
        p.Process_in_Day.CkLate = counted
        p.Process_in_Day.Time_in = At(clockIn)
        p.CalLate_Case1()
        Assert.Equal(late, p.Process_in_Day.Late_Total)
        Assert.Equal(noClockIn, p.Process_in_Day.CkNO_TimeIn)
    End Sub

    <Theory>
    <InlineData("16:30", True, 30, False)>
    <InlineData("17:00", True, 0, False)>
    <InlineData("19:00", True, 0, False)>
    <InlineData("12:30", True, 0, True)>
    <InlineData("16:30", False, 0, False)>
    Public Sub Early_leave_runs_from_the_clock_out_to_the_shift_end(ByVal clockOut As String, ByVal counted As Boolean, ByVal early As Integer, ByVal noClockOut As Boolean)
        Dim p As C_ProcessTimeDayNew = Process(False)
        p.Process_in_Day.CkTimeOut = True
        p.Process_in_Day.CkBeforce = counted
        p.Process_in_Day.Time_in = At("07:55")
        p.Process_in_Day.Time_Out = At(clockOut)
        p.CalBeforce_Case1()
        Assert.Equal(early, p.Process_in_Day.Beforce_Total)
        Assert.Equal(noClockOut, p.Process_in_Day.CkNO_TimeOut)
    End Sub

    ' OT after the shift runs within the approved request ("E"), or with none from the shift's end when
    ' the person's OT is planned for the day, and goes to the OT column whose company rate the shift's
    ' band pays (band 17:00-22:00 at 1.5).
    <Theory>
    <InlineData("17:30-19:00", False, 1, 90)>
    <InlineData("", False, 1, 0)>
    <InlineData("", True, 1, 150)>
    <InlineData("17:30-19:00", False, 2, 90)>
    Public Sub OT_after_the_shift_follows_the_request_or_the_plan_and_the_company_rate(ByVal request As String, ByVal planned As Boolean, ByVal column As Integer, ByVal minutes As Integer)
        Dim p As C_ProcessTimeDayNew = Process(False)
        Dim ot As DataTable = CType(Field(p, "ds_Table"), DataSet).Tables.Add("TAP_OTNormal")
        For Each c As String In {"OT_Date", "OT_TimeS", "OT_TimeE", "TypeOT", "ID_JobOT", "Type_OT", "CK_ShiftOrder2"}
            ot.Columns.Add(c, If(c = "OT_Date", GetType(Date), GetType(String)))
        Next
        If request <> "" Then ot.Rows.Add(Day, request.Split("-"c)(0), request.Split("-"c)(1), "E", "", "0")
        p.Companysetup.OT(column) = 1.5
        p.Companysetup.OT(3 - column) = 1
        p.PersonID_Time = New Person_ShiftTime With {.CK_OT1 = planned}
        Dim emp As New DataTable
        emp.Columns.Add("CkTimeIn", GetType(Boolean)) : emp.Columns.Add("CkTimeOut", GetType(Boolean))
        p.drEmp = emp.Rows.Add(True, True)
        p.Process_in_Day.CkTimeIn = True : p.Process_in_Day.CkTimeOut = True
        p.Process_in_Day.Time_in = At("07:55")
        p.Process_in_Day.Time_Out = At("19:30")
        p.CalOT(Day, "1")
        Assert.Equal({If(column = 1, minutes, 0), If(column = 2, minutes, 0)}, {p.Process_in_Day.OTB1, p.Process_in_Day.OTB2})
    End Sub

    <Fact>
    Public Sub Hourly_leave_is_taken_off_the_days_clock_in_and_out()
        Dim p As C_ProcessTimeDayNew = Process(False)
        Dim punches As New DataTable
        punches.Columns.Add("DateInOut", GetType(Date)) : punches.Columns.Add("ID_SInOut", GetType(Integer)) : punches.Columns.Add("MachineNo", GetType(String))
        ' Leave 08:00-10:00 (the leave step's punches, status -1), then the person's own 10:05 and 17:02.
        punches.Rows.Add(At("08:00"), -1, "") : punches.Rows.Add(At("10:00"), -1, "")
        punches.Rows.Add(At("10:05"), 1, "A") : punches.Rows.Add(At("17:02"), 1, "A")
        Field(p, "draTime", punches.Select())
        With p.Process_in_Day
            .Time_in = At("08:00") : .STimeinout(1) = "-1"
            .Time_Out = At("17:02") : .STimeinout(2) = "1"
        End With
        p.CutLeave()
        Assert.Equal({At("10:05"), At("17:02")}, {p.Process_in_Day.Time_in, p.Process_in_Day.Time_Out})
        Assert.Equal("1 A", p.Process_in_Day.STimeinout(1) & " " & p.Process_in_Day.SMachine(1))
    End Sub

    <Theory>
    <InlineData(True, "late bus sick")>
    <InlineData(False, "late bus")>
    Public Sub The_leave_remarks_join_the_days_note_when_the_company_shows_them(ByVal shown As Boolean, ByVal note As String)
        Dim p As C_ProcessTimeDayNew = Process(False)
        Dim setup As New DataTable
        setup.Columns.Add("CK_NoteLeave", GetType(Boolean))
        p.drCompanySetup = setup.Rows.Add(shown)
        p.Process_in_Day.M_Note = "late bus"
        p.Process_in_Day.Memo_LeaveD(2) = "  sick"
        p.ck_MemoLeave()
        Assert.Equal(note, p.Process_in_Day.M_Note)
    End Sub

    <Fact>
    Public Sub A_shift_another_department_asked_for_replaces_the_planned_one()
        Dim flags As String() = (From k In {"CKH", "CKOTDS", "CKOTDB"} From d In Enumerable.Range(1, 31) Select k & d).ToArray()
        SqlServerFixture.Run("INSERT INTO TAM_Work_request (Work_Year, work_Month, CMID, PersonID, DS1, DS2, " & String.Join(", ", flags) & ") VALUES (2026, 12, 7, 99901, 'N2', 'N3'" & String.Concat(flags.Select(Function(f) ", 0")) & ")")
        Try
            Dim p As C_ProcessTimeDayNew = Process(False)
            p.TmpPersonID = 99901
            p.PersonID_Time = New Person_ShiftTime With {.Shift_in_Day_1 = "DW", .Shift_Next_Day = "DW"}
            p.Shift_Cal(Day)
            Assert.Equal({"N2", "N3"}, {p.PersonID_Time.Shift_in_Day_1, p.PersonID_Time.Shift_Next_Day})
            Assert.Equal(7.0, CDbl(Field(p, "Work_request_CMS1")))
        Finally
            SqlServerFixture.Run("DELETE FROM TAM_Work_request WHERE PersonID = 99901")
        End Try
    End Sub

    ' With no plan for the day, the shift is the last of the person's shifts (Shift_D1-D7, an empty slot
    ' skipped) whose clock-in window the day's first punch reached.
    <Fact>
    Public Sub The_automatic_shift_is_the_last_listed_shift_the_first_punch_reached()
        Dim p As C_ProcessTimeDayNew = Process(False)
        Dim shifts As DataTable = CType(Field(p, "ds_Table"), DataSet).Tables.Add("TAM_Shift")
        For Each c As String In {"Shift_Code", "SinceIn", "Timein", "TimeOut"} : shifts.Columns.Add(c) : Next
        shifts.Rows.Add("A", "05:00", "06:00", "14:00") : shifts.Rows.Add("B", "13:00", "14:00", "22:00")
        Dim emp As New DataTable
        For d As Integer = 1 To 7 : emp.Columns.Add("Shift_D" & d) : Next
        p.drEmp = emp.Rows.Add("A", "", "B", "", "", "", "")
        Dim setup As New DataTable
        setup.Columns.Add("Ck_IN_Manchine")
        p.drCompanySetup = setup.Rows.Add("")
        Dim punches As DataTable = CType(Field(p, "ds_ck"), DataSet).Tables.Add("TAP_TimeInOut")
        punches.Columns.Add("DateI", GetType(Date)) : punches.Columns.Add("DateInOut", GetType(Date)) : punches.Columns.Add("MachineNo")
        punches.Rows.Add(Day, At("13:50"), "")
        p.TmpPersonID = 99902
        Assert.Equal("B", p.CalShift_Auto(Day, "1"))
    End Sub

    <Fact>
    Public Sub A_day_before_the_start_or_after_resignation_counts_as_deducted()
        Dim p As C_ProcessTimeDayNew = Process(False)
        Dim emp As New DataTable
        emp.Columns.Add("TypeProcessSalary") : emp.Columns.Add("ID_PlateHoliday")
        p.drEmp = emp.Rows.Add("M", DBNull.Value)
        p.Nostart_Out(Day, "ยังไม่เริ่มงาน", "Not started")
        Assert.Equal(1, p.Process_in_Day.Ck_Day_Dec)
        Assert.True(p.Process_in_Day.CkNO_TimeIn AndAlso p.Process_in_Day.CkNO_TimeOut)
    End Sub

    ' The process class on the shift, with no rounding (Ck_FirstLate as given) and a person of 8 hours.
    Private Shared Function Process(ByVal firstLate As Boolean) As C_ProcessTimeDayNew
        Dim p As New C_ProcessTimeDayNew(True)
        Dim ds As DataSet = CType(Field(p, "ds_Table"), DataSet)
        ds.Tables.Add("TAM_CutTime").Columns.Add("Ck_FirstLate", GetType(Boolean))
        ds.Tables("TAM_CutTime").Rows.Add(firstLate)
        Field(p, "Shift_in_Day1", New Shift_in_Day With {.Shift_Type = True, .SinceIn = At("06:00"), .TimeIn = At("08:00"), .Sine_Late = At("08:01"),
            .TimebreakS = At("12:00"), .TimebreakE = At("13:00"), .TimeOut = At("17:00"),
            .R_OT1 = "17:00,22:00,1.5,3,3,1.5,3,3", .R_OT2 = "00:00,00:00,0,0,0,0,0,0", .R_OT3 = "00:00,00:00,0,0,0,0,0,0", .R_OT4 = "00:00,00:00,0,0,0,0,0,0",
            .R_OT5 = "00:00,00:00,0,0,0,0,0,0", .R_OT6 = "00:00,00:00,0,0,0,0,0,0", .R_OT7 = "00:00,00:00,0,0,0,0,0,0", .R_OT8 = "00:00,00:00,0,0,0,0,0,0"})
        Field(p, "Shift_in_Day2", New Shift_in_Day With {.SinceIn = At("06:00").AddDays(1), .TimeIn = At("08:00").AddDays(1)})
        p.Companysetup = New Company_setup With {.HP_PersonID = 480}
        p.Process_in_Day = New Process_Shift With {.WorkDay = Day, .TypeOT = "N", .Type_Emp = "M", .OrderShift_in_day = "1"}
        Return p
    End Function

    Private Shared Function At(ByVal time As String) As Date
        Return Day.Add(TimeSpan.Parse(time))
    End Function

    Private Shared Function Field(ByVal p As C_ProcessTimeDayNew, ByVal name As String) As Object
        Return GetType(C_ProcessTimeDayNew).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p)
    End Function

    Private Shared Sub Field(ByVal p As C_ProcessTimeDayNew, ByVal name As String, ByVal value As Object)
        GetType(C_ProcessTimeDayNew).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(p, value)
    End Sub
End Class
