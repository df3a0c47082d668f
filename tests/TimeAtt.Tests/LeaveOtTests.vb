Imports System.Reflection

''' <summary>
''' Leave, OT and approval screens, each opened from the main menu on the fixture's database, with
''' employees put in by the test: saves read back from their tables, and a harmless mistake where the
''' screen has a message for it.
''' </summary>
<Collection("db")>
Public Class LeaveOtTests
    Implements IDisposable
    Private ReadOnly db As SqlServerFixture
    ''' <summary>Exceptions the screens' event handlers let out (unhandled, they would close the main window).</summary>
    Private ReadOnly errors As New List(Of String)
    Private ReadOnly onError As Threading.ThreadExceptionEventHandler = Sub(o, e) errors.Add(e.Exception.ToString())
    ''' <summary>Statements that take out the test's own rows besides its employees' (run before those go).</summary>
    Private ReadOnly takeOut As New List(Of String)

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
        AddHandler Application.ThreadException, onError
    End Sub

    ''' <summary>Takes out the employees the test put in (codes LO..) with their rows, and the test's other rows.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, onError
        Dim ids As String = "(SELECT PersonID FROM PNT_Person WHERE PersonCode LIKE 'LO%')"
        Dim sql As New List(Of String)(takeOut)
        For Each t As String In {"TAP_DataTime", "TAP_LeaveForm", "TAP_OTNormal", "TAP_SUMMER", "TAP_Unfinish_Work", "TAP_BusChange", "tmp_ShuttleService", "GRP_JobPerson"}
            sql.Add("DELETE FROM " & t & " WHERE PersonID IN " & ids)
        Next
        sql.Add("DELETE FROM PNT_Person WHERE PersonCode LIKE 'LO%'")
        SqlServerFixture.Run(sql.ToArray())
    End Sub

    ''' <summary>An employee of the login's company (with group Cmb1 when group is given) and his time settings.</summary>
    Private Function AddPerson(ByVal code As String, Optional ByVal group As String = Nothing) As Integer
        Dim cmb As String = "NULL"
        If group IsNot Nothing Then
            SqlServerFixture.Run("INSERT INTO PNM_Cmb1 (Cmb1Code, Cmb1NameT, Cmb1NameE) VALUES ('" & group & "', N'" & group & "', '" & group & "')")
            cmb = SqlServerFixture.Scalar("SELECT MAX(Cmb1ID) FROM PNM_Cmb1").ToString()
            takeOut.Add("DELETE FROM PNM_Cmb1 WHERE Cmb1Code = '" & group & "'")
        End If
        SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, PersonCardID, FnameT, LnameT, CompanyID, ResignStatus, chkDeletePerson, Cmb1ID, TypeProcessSalary, StartDate) " &
                             "VALUES ('" & code & "', '" & code & "', N'ชื่อ" & code & "', N'สกุล', 1, 1, 1, " & cmb & ", 'M', '2020-01-01')")
        Dim id As Integer = CInt(SqlServerFixture.Scalar("SELECT PersonID FROM PNT_Person WHERE PersonCode = '" & code & "'"))
        SqlServerFixture.Run("INSERT INTO TAP_DataTime (PersonID) VALUES (" & id & ")")
        Return id
    End Function

    <Fact>
    Public Sub Leave_form_saves_a_whole_day_and_an_hourly_leave_and_lists_their_totals()
        Dim id As Integer = AddPerson("LO01")
        SqlServerFixture.Run("INSERT INTO TAM_Leave (Leave_NameT, Leave_Code, ckLeaveAll) VALUES (N'ลาพักร้อน', 'LOA1', 0)")
        takeOut.Add("DELETE FROM TAM_Leave WHERE Leave_Code = 'LOA1'")
        Dim kind As Integer = CInt(SqlServerFixture.Scalar("SELECT MAX(ID_Leave) FROM TAM_Leave"))
        Dim f As frmLeaveForm = Ui.Open(Of frmLeaveForm)(db.Main, "CommandBarButtonItem4")
        Try
            f.mcc_PersonID.Text = "LO01"
            Ui.Raise(f.mcc_PersonID, "OnKeyPress", New KeyPressEventArgs(vbCr))
            Assert.Equal(id.ToString(), f.tmpID)

            ' Saved without a leave kind: the form asks for one.
            Ui.Messages.Clear()
            Ui.ToolbarClick(f.tlbMenubar, M_Num.mDBType.NEW)
            Ui.ToolbarClick(f.tlbMenubar, M_Num.mDBType.Save)
            Assert.Contains(TMsg.ยังไม่ได้เลือกความประสงค์ขอลา, Ui.Messages)

            ' Two whole days
            f.mcc_Type_Leave.Value = kind
            f.mccType_Leave.Value = 1
            Ui.Raise(f.mccType_Leave, "OnDropDownClosed", EventArgs.Empty)
            f.ccbLeave_DateS.Value = #3/2/2026#
            f.ccbLeave_DateE.Value = #3/3/2026#
            Ui.Messages.Clear()
            Ui.ToolbarClick(f.tlbMenubar, M_Num.mDBType.Save)
            Assert.Equal({TMsg.บันทึกเสร็จเรียบร้อย}, Ui.Messages.ToArray())

            ' 09:00 to 11:30 on one day
            f.mcc_Type_Leave.Value = kind
            f.mccType_Leave.Value = 2
            Ui.Raise(f.mccType_Leave, "OnDropDownClosed", EventArgs.Empty)
            f.ccbLeave_DateS.Value = #3/5/2026#
            f.txt_leave_TimeS.Text = "09:00"
            f.txt_leave_TimeE.Text = "11:30"
            Ui.Raise(f.txt_leave_TimeE, "OnKeyUp", New KeyEventArgs(Keys.D0))
            Assert.Equal("02:30", f.txt_leave_TimeTotal.Text)
            Ui.Messages.Clear()
            Ui.ToolbarClick(f.tlbMenubar, M_Num.mDBType.Save)
            Assert.Equal({TMsg.บันทึกเสร็จเรียบร้อย}, Ui.Messages.ToArray())

            Dim rows As DataTable = SqlServerFixture.Table("SELECT Leave_type, Leave_DateTotal, Leave_TimeTotal FROM TAP_LeaveForm WHERE PersonID = " & id & " ORDER BY Leave_DateS")
            Assert.Equal(2, rows.Rows.Count)
            Assert.Equal(2.0, CDbl(rows.Rows(0)("Leave_DateTotal")))
            Assert.Equal("02:30", rows.Rows(1)("Leave_TimeTotal"))
            Assert.Equal(2, f.gexLeaveForm.RowCount)
        Finally
            f.Dispose()
        End Try
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Leave_form_refuses_an_overnight_hourly_leave_over_one_stored_early_the_next_day()
        Dim id As Integer = AddPerson("LO02")
        SqlServerFixture.Run("INSERT INTO TAM_Leave (Leave_NameT, Leave_Code, ckLeaveAll) VALUES (N'ลากิจ', 'LOA2', 0)")
        takeOut.Add("DELETE FROM TAM_Leave WHERE Leave_Code = 'LOA2'")
        Dim kind As Integer = CInt(SqlServerFixture.Scalar("SELECT MAX(ID_Leave) FROM TAM_Leave"))
        Dim f As frmLeaveForm = Ui.Open(Of frmLeaveForm)(db.Main, "CommandBarButtonItem4")
        Try
            f.mcc_PersonID.Text = "LO02"
            Ui.Raise(f.mcc_PersonID, "OnKeyPress", New KeyPressEventArgs(vbCr))
            Ui.ToolbarClick(f.tlbMenubar, M_Num.mDBType.NEW)
            ' 02:00 to 04:00 on 6 March, then 22:00 on 5 March to 06:00 on 6 March, which covers it
            For Each leave As String() In {New String() {"2026-03-06", "02:00", "04:00"}, New String() {"2026-03-05", "22:00", "06:00"}}
                f.mcc_Type_Leave.Value = kind
                f.mccType_Leave.Value = 2
                Ui.Raise(f.mccType_Leave, "OnDropDownClosed", EventArgs.Empty)
                f.ccbLeave_DateS.Value = Date.Parse(leave(0), Globalization.CultureInfo.InvariantCulture)
                f.txt_leave_TimeS.Text = leave(1)
                f.txt_leave_TimeE.Text = leave(2)
                Ui.Raise(f.txt_leave_TimeE, "OnKeyUp", New KeyEventArgs(Keys.D0))
                Ui.Messages.Clear()
                Ui.ToolbarClick(f.tlbMenubar, M_Num.mDBType.Save)
            Next
            Assert.Contains(TMsg.ช่วงเวลาทับซ้อนกัน, Ui.Messages)
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM TAP_LeaveForm WHERE PersonID = " & id)))
        Finally
            f.Dispose()
        End Try
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Gartenix_leave_list_shows_the_leave_of_the_day_it_opens_on()
        Dim id As Integer = AddPerson("LO03")
        SqlServerFixture.Run("INSERT INTO TAM_Leave (Leave_NameT, Leave_NameE, Leave_Code, ckLeaveAll) VALUES (N'ลาป่วย', 'Sick', 'LOA3', 0)")
        takeOut.Add("DELETE FROM TAM_Leave WHERE Leave_Code = 'LOA3'")
        Dim kind As Integer = CInt(SqlServerFixture.Scalar("SELECT MAX(ID_Leave) FROM TAM_Leave"))
        Dim today As String = Date.Today.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        SqlServerFixture.Run("INSERT INTO TAP_LeaveForm (PersonID, ID_Leave, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeTotal, StatusDel, Approve) " &
                             "VALUES (" & id & ", " & kind & ", 1, '" & today & "', '" & today & "', 1, ':', 0, 'A')")
        ' The list opens on today to today.
        Dim listed As Integer = -1
        Ui.WhileShown(Of frmLeave_Gartenix)(Sub() Ui.Click(db.Main, "ToolStripMenuItem3"),
                                            Sub(f) listed = f.ds_Table.Tables("Leave").Select("PersonCode = 'LO03'").Length)
        Assert.Equal(1, listed)
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Waiting_leave_and_OT_requests_are_approved_from_their_notices()
        Dim id As Integer = AddPerson("LO11")
        ' Nothing waits for approval yet: the OT notice says so.
        Ui.Messages.Clear()
        Ui.Click(db.Main, "CommandBarButtonItem267")
        Application.DoEvents()
        Assert.Contains(TMsg.ไม่มีข้อมูลที่ต้องอนุมัติ, Ui.Messages)

        SqlServerFixture.Run("INSERT INTO TAP_LeaveForm (PersonID, ID_Leave, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Type_Money, StatusDel, Approve, Doc_Sick, Data_Save, Shift_Order) " &
                             "VALUES (" & id & ", 1, 1, '2026-04-06', '2026-04-06', 1, '  :', '  :', '  :', 1, 0, 'P', 0, '2026-04-01', 1)",
                             "INSERT INTO TAP_OTNormal (PersonID, TypeOT, OT_Date, OT_TimeS, OT_TimeE, OT_TotalTime, Approve, StatusDel) VALUES (" & id & ", 'E', '2026-04-07', '17:00', '19:00', '02:00', 'P', 0)")

        Dim leave As frmckLeaveWEB = Ui.Open(Of frmckLeaveWEB)(db.Main, "CommandBarButtonItem251")
        Try
            Dim rows As DataRow() = leave.ds_Table.Tables("TmpTime").Select("PersonID = " & id)
            Assert.Single(rows)
            rows(0)("CkApp") = True
            Ui.Messages.Clear()
            leave.Button2.PerformClick()
            Application.DoEvents()
            Assert.Contains(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Messages)
        Finally
            leave.Dispose()
        End Try
        Assert.Equal("A", SqlServerFixture.Scalar("SELECT Approve FROM TAP_LeaveForm WHERE PersonID = " & id))

        Dim ot As frmckOTWEB = Ui.Open(Of frmckOTWEB)(db.Main, "CommandBarButtonItem267")
        Try
            Dim rows As DataRow() = ot.ds_Table.Tables("OTweb").Select("PersonID = " & id)
            Assert.Single(rows)
            rows(0)("CkApp") = True
            Ui.Messages.Clear()
            ot.btnSave.PerformClick()
            Application.DoEvents()
            Assert.Contains(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Messages)
        Finally
            ot.Dispose()
        End Try
        Assert.Equal("A", SqlServerFixture.Scalar("SELECT Approve FROM TAP_OTNormal WHERE PersonID = " & id))
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub OT_is_entered_for_an_employee_and_the_OT_form_lists_the_people()
        Dim id As Integer = AddPerson("LO21")
        Ui.WhileShown(Of frmOTbyUser)(Sub() Ui.Click(db.Main, "CommandBarButtonItem99"),
            Sub(f)
                f.ccbDate.Value = #4/8/2026#
                f.ccbEDate.Value = #4/8/2026#
                f.txtEmp.Text = "LO21"
                Ui.Raise(f.txtEmp, "OnKeyPress", New KeyPressEventArgs(vbCr))
                f.mcc_TypeOT.Value = "E"
                f.mkeOT_TimeS.Text = "17:00"
                f.mkeOT_TimeE.Text = "19:30"
                Ui.Raise(f.mkeOT_TimeE, "OnKeyUp", New KeyEventArgs(Keys.D0))
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Equal({TMsg.บันทึกเสร็จเรียบร้อย}, Ui.Messages.ToArray())
                ' The same day again: the form says it is there already.
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Contains(TMsg.มีข้อมูลซ้ำ, Ui.Messages)
                Assert.Equal(1, f.gexTime.RowCount)
            End Sub)
        Dim rows As DataTable = SqlServerFixture.Table("SELECT OT_TimeS, OT_TimeE, OT_TotalTime, TypeOT FROM TAP_OTNormal WHERE PersonID = " & id)
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal("02:30", rows.Rows(0)("OT_TotalTime"))

        Dim normal As frmOTNormal = Ui.Open(Of frmOTNormal)(db.Main, "CommandBarButtonItem10")
        Try
            normal.rdb_All.PerformClick()
            Application.DoEvents()
            Assert.Contains(normal.gexPerson.GetRows(), Function(r) r.Cells("PersonCode").Value & "" = "LO21")
        Finally
            normal.Dispose()
        End Try
        Assert.Empty(errors)
    End Sub

    ''' <summary>OT asked for a list of days (TextBox2) typed with a trailing comma: the listed days are saved.</summary>
    <Fact>
    Public Sub OT_for_a_list_of_days_typed_with_a_trailing_comma_is_saved_for_those_days()
        Dim id As Integer = AddPerson("LO23")
        Ui.WhileShown(Of frmOTbyUser)(Sub() Ui.Click(db.Main, "CommandBarButtonItem99"),
            Sub(f)
                f.ccbDate.Value = #4/8/2026#
                f.ccbEDate.Value = #4/8/2026#
                f.txtEmp.Text = "LO23"
                Ui.Raise(f.txtEmp, "OnKeyPress", New KeyPressEventArgs(vbCr))
                f.mcc_TypeOT.Value = "E"
                f.mkeOT_TimeS.Text = "17:00"
                f.mkeOT_TimeE.Text = "19:30"
                Ui.Raise(f.mkeOT_TimeE, "OnKeyUp", New KeyEventArgs(Keys.D0))
                f.TextBox2.Text = "8,9,"
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Equal({TMsg.บันทึกเสร็จเรียบร้อย}, Ui.Messages.ToArray())
            End Sub)
        Assert.Equal({"2026-04-08", "2026-04-09"}, SqlServerFixture.Table("SELECT OT_Date FROM TAP_OTNormal WHERE PersonID = " & id & " ORDER BY OT_Date").Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0)).ToString("yyyy-MM-dd")).ToArray())
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Annual_leave_run_and_job_screen_work_on_people_with_and_without_a_group()
        Dim grouped As Integer = AddPerson("LO31", "LOG1")
        Dim loose As Integer = AddPerson("LO32")
        SqlServerFixture.Run("INSERT INTO PNM_Level (LevelT, LevelCode, LevelNameT) VALUES ('E', 'LOL1', N'ระดับ 1')")
        takeOut.Add("DELETE FROM PNM_Level WHERE LevelCode = 'LOL1'")
        SqlServerFixture.Run("UPDATE PNT_Person SET LevelID = (SELECT MAX(LevelID) FROM PNM_Level) WHERE PersonID IN (" & grouped & ", " & loose & ")",
                             "UPDATE PNT_Person SET StartDate = '2024-03-01' WHERE PersonID = " & loose)
        ' A job (GRP_Job) is a Cmb6 value of the same id that people belong to.
        Dim job As Integer = 0, cmb6 As Integer = 0, first As Integer = 0
        Do Until job > 0 AndAlso job = cmb6
            If job <= cmb6 Then
                SqlServerFixture.Run("INSERT INTO grp_job (remark) VALUES ('')")
                job = CInt(SqlServerFixture.Scalar("SELECT MAX(jobid) FROM grp_job"))
                If first = 0 Then first = job
            Else
                SqlServerFixture.Run("INSERT INTO PNM_Cmb6 (Cmb6Code, Cmb6NameT) VALUES ('LOJ" & (cmb6 + 1) & "', N'งาน')")
                cmb6 = CInt(SqlServerFixture.Scalar("SELECT MAX(Cmb6ID) FROM PNM_Cmb6"))
            End If
        Loop
        takeOut.Add("DELETE FROM grp_job WHERE jobid BETWEEN " & first & " AND " & job)
        takeOut.Add("DELETE FROM PNM_Cmb6 WHERE Cmb6Code LIKE 'LOJ%'")
        SqlServerFixture.Run("UPDATE PNT_Person SET Cmb6ID = " & job & " WHERE PersonID IN (" & grouped & ", " & loose & ")",
                             "INSERT INTO GRP_JobPerson (PersonID, JobID) VALUES (" & grouped & ", " & job & ")")
        Dim keepJob As Boolean = LoginTime.security_Ck24
        Try
            ' (frmckOTNormal's group list with employees in no group: SqlStubTests)
            Dim summer As FrmSummer = Ui.Open(Of FrmSummer)(db.Main, "CommandBarButtonItem142")
            ' Band 1 (0 to 1 year of service) 3 days, band 2 (1 to 99 years) 6 days, for every start month
            summer.txt_CutOT1_D1.Text = "0" : summer.txt_CutOT1_D2.Text = "1"
            summer.txt_CutOT2_D1.Text = "1" : summer.txt_CutOT2_D2.Text = "99"
            For m As Integer = 1 To 12
                CType(Ui.Member(summer, "Txt_1" & m), TextBox).Text = "3"
                CType(Ui.Member(summer, "Txt_2" & m), TextBox).Text = "6"
            Next
            summer.ccMStop.Value = New Date(2026, 12, 31)
            ' Asked whether to run, No: nothing is worked out.
            Ui.Agree = False
            summer.Button1.PerformClick()
            Ui.Agree = True
            Assert.Equal(0, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM TAP_SUMMER WHERE PersonID IN (" & grouped & ", " & loose & ")")))
            Ui.Messages.Clear()
            summer.Button1.PerformClick()
            Assert.Contains(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, Ui.Messages)
            Dim listed As Integer = summer.gexPerson.RowCount
            summer.Dispose()
            Assert.Equal(2, listed)
            ' Started January 2020 and March 2024: both in band 2 at the end of 2026
            Assert.Equal("6|6", String.Join("|", SqlServerFixture.Table("SELECT NewSummer FROM TAP_SUMMER WHERE PersonID IN (" & grouped & ", " & loose & ") ORDER BY PersonID").Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(0)))))

            ' The cost-centre jobs (frmJob) are this customer's menu item.
            LoginTime.security_Ck24 = True
            Dim jobs As frmJob = Ui.Open(Of frmJob)(db.Main, "CostCenterToolStripMenuItem")
            ' this test's job in the job list (other tests' people may stand under jobs listed before it)
            jobs.gexTree.Find(jobs.gexTree.RootTable.Columns!jobid, Janus.Windows.GridEX.ConditionOperator.Equal, CDec(job), -1, 1)
            Application.DoEvents()
            Assert.Equal(1, jobs.grdPerson.RowCount)
            Ui.ToolbarClick(jobs.tlbMenubar, M_Num.mDBType.Edit)
            jobs.txt_remark.Text = "หน้างาน A"
            jobs.Ck_status.Text = "-"
            Ui.Messages.Clear()
            Ui.ToolbarClick(jobs.tlbMenubar, M_Num.mDBType.Save)
            jobs.Dispose()
            Assert.Contains(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Messages)
            Assert.Equal("หน้างาน A|-", SqlServerFixture.Scalar("SELECT remark + '|' + Ck_status FROM grp_job WHERE jobid = " & job))
        Finally
            LoginTime.security_Ck24 = keepJob
            Ui.Agree = True
        End Try
        Assert.Empty(errors)
    End Sub

    ''' <summary>Runs the annual-leave screen (FrmSummer, from its menu item) for customer case typeProcess, with the values setUp gives, to its completion message.</summary>
    Private Sub RunAnnualLeave(ByVal typeProcess As Integer, ByVal setUp As Action(Of FrmSummer))
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = typeProcess
        Try
            Dim summer As FrmSummer = Ui.Open(Of FrmSummer)(db.Main, "CommandBarButtonItem142")
            Try
                setUp(summer)
                Ui.Messages.Clear()
                summer.Button1.PerformClick()
                Assert.Contains(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, Ui.Messages)
            Finally
                summer.Dispose()
            End Try
        Finally
            LoginTime.TypeProcess = keep
        End Try
    End Sub

    <Fact>
    Public Sub Annual_leave_run_of_process_48_counts_people_who_have_no_pass_date_yet()
        Dim passed As Integer = AddPerson("LO61")
        Dim notYet As Integer = AddPerson("LO62")
        SqlServerFixture.Run("UPDATE PNT_Person SET PassDate = '2020-04-01' WHERE PersonID = " & passed,
                             "UPDATE TAP_DataTime SET New_Annal_D = 6, Move_Annal_D = 0, Move_Annal_H = 0, Move_Annal_M = 0 WHERE PersonID IN (" & passed & ", " & notYet & ")")
        RunAnnualLeave(gtTypeProcess.GarvaTor,
            Sub(summer)
                ' A leave year from June: both started in January 2020, LO62 is still on probation.
                summer.mccMonth.Value = 6
                summer.ccMStop.Value = New Date(2026, 12, 31)
            End Sub)
        Assert.Equal(2, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM TAP_SUMMER WHERE PersonID IN (" & passed & ", " & notYet & ")")))
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Annual_leave_run_of_process_25_pays_nothing_for_leave_taken_beyond_the_balance()
        Dim id As Integer = AddPerson("LO63")
        ' One day of annual leave, 30000 a month, and two whole days (960 minutes) taken this year.
        SqlServerFixture.Run("INSERT INTO PNM_Level (LevelT, LevelCode, LevelNameT) VALUES ('E', 'LOL3', N'ระดับ 3')")
        takeOut.Add("DELETE FROM PNM_Level WHERE LevelCode = 'LOL3'")
        SqlServerFixture.Run("UPDATE PNT_Person SET Salary = 30000, LevelID = (SELECT MAX(LevelID) FROM PNM_Level) WHERE PersonID = " & id,
                             "UPDATE TAP_DataTime SET New_Annal_D = 1 WHERE PersonID = " & id,
                             "INSERT INTO TAM_TimeDay (PersonID, WorkDay, LeaveD1) VALUES (" & id & ", '" & Now.Year & "-01-05', 960)")
        takeOut.Add("DELETE FROM TAM_TimeDay WHERE PersonID = " & id)
        RunAnnualLeave(25,
            Sub(summer)
                summer.txt_MD.Text = "30"
                summer.txt_MFood.Text = "50"
                summer.ccMStop.Value = New Date(Now.Year, 12, 31)
            End Sub)
        Assert.Equal(0.0, CDbl(SqlServerFixture.Scalar("SELECT TotalSalaryPay FROM TAP_SUMMER WHERE PersonID = " & id)))
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub OT_approvers_are_imported_from_Excel_and_the_saved_group_reopens_with_them()
        Dim boss As Integer = AddPerson("LO41")
        AddPerson("LO42")
        AddPerson("LO43")
        ' Which approval groups the web uses is not set yet: the menu item says where to set it.
        Dim kept As Object = SqlServerFixture.Scalar("SELECT ApproveOtGroup FROM TAM_SETUPCompany WHERE ID_Company = 1")
        takeOut.Add("UPDATE TAM_SETUPCompany SET ApproveOtGroup = " & If(IsDBNull(kept), "NULL", kept.ToString()) & " WHERE ID_Company = 1")
        takeOut.Add("DELETE FROM TAM_ApproveCmb WHERE groupid IN (SELECT groupid FROM TAM_ApproveGroup WHERE groupcode = 'LOOT')")
        takeOut.Add("DELETE FROM TAM_ApproveGroup WHERE groupcode = 'LOOT'")
        SqlServerFixture.Run("UPDATE TAM_SETUPCompany SET ApproveOtGroup = 0 WHERE ID_Company = 1")
        Ui.Messages.Clear()
        Ui.Click(db.Main, "CommandBarButtonItem252")
        Application.DoEvents()
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("กรุณาตั้งค่า"))
        ' Groups of persons (7)
        SqlServerFixture.Run("UPDATE TAM_SETUPCompany SET ApproveOtGroup = 7 WHERE ID_Company = 1")

        Dim book As String = IO.Path.Combine(IO.Path.GetTempPath(), "approvers-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook()
            Dim ws = wb.Worksheets.Add("Sheet1")
            ws.Cell(1, 1).Value = "PersonCode"
            ws.Cell(2, 1).Value = "LO42"
            ws.Cell(3, 1).Value = "LO43"
            ws.Cell(4, 1).Value = "LO99"
            wb.SaveAs(book)
        End Using
        Dim f As ApproveForm.frmApproveToPerson = Ui.Open(Of ApproveForm.frmApproveToPerson)(db.Main, "CommandBarButtonItem252")
        Try
            Ui.ToolbarClick(f.tlbMenubar, M_Num.mDBType.Add)
            CType(Ui.Member(f, "txt_groupcode"), TextBox).Text = "LOOT"
            CType(Ui.Member(f, "mcc_PersonID1"), Janus.Windows.GridEX.EditControls.MultiColumnCombo).Value = CDec(boss)
            Ui.ChooseFile(book, Sub() CType(Ui.Member(f, "btnImportExcel"), Button).PerformClick())
            Assert.Equal({"LO42", "LO43"}, Codes(f))
            Ui.Messages.Clear()
            Ui.ToolbarClick(f.tlbMenubar, M_Num.mDBType.Save)
            Assert.Contains(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Messages)
        Finally
            f.Dispose()
            IO.File.Delete(book)
        End Try

        Dim again As ApproveForm.frmApproveToPerson = Ui.Open(Of ApproveForm.frmApproveToPerson)(db.Main, "CommandBarButtonItem252")
        Try
            Dim tree As Janus.Windows.GridEX.GridEX = CType(Ui.Member(again, "gexTree"), Janus.Windows.GridEX.GridEX)
            tree.Find(tree.RootTable.Columns("groupcode"), Janus.Windows.GridEX.ConditionOperator.Equal, "LOOT", -1, 1)
            Application.DoEvents()
            Assert.Equal({"LO42", "LO43"}, Codes(again))
        Finally
            again.Dispose()
        End Try
        Assert.Equal(CDec(boss), SqlServerFixture.Scalar("SELECT personid1 FROM TAM_ApproveGroup WHERE groupcode = 'LOOT'"))
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub OT_transfer_keeps_the_balance_left_after_the_time_taken()
        Dim id As Integer = AddPerson("LO71")
        ' 10 hours of OT carried, 2 of them taken as leave today
        SqlServerFixture.Run("UPDATE TAP_DataTime SET OTSum_Year = '10:00' WHERE PersonID = " & id,
                             "INSERT INTO TAM_TimeDay (PersonID, WorkDay, LeaveI21) VALUES (" & id & ", '" & Format(Now.Date, "yyyy-MM-dd") & "', 120)")
        takeOut.Add("DELETE FROM TAM_TimeDay WHERE PersonID = " & id)
        takeOut.Add("DELETE FROM Tmp_CutOTTranfer WHERE PersonID = " & id)
        Dim f As frmCutOTTranfer = Ui.Open(Of frmCutOTTranfer)(db.Main, "ToolStripMenuItem44")
        Try
            f.rdb_IDEmp.Checked = True
            f.mccS_Emp.Text = "LO71"
            f.mccE_Emp.Text = "LO71"
            f.Button1.PerformClick()
            f.Button2.PerformClick()
        Finally
            f.Dispose()
        End Try
        Assert.Equal("08:00", SqlServerFixture.Scalar("SELECT OTSum_Year FROM TAP_DataTime WHERE PersonID = " & id))
        Assert.Empty(errors)
    End Sub

    ''' <summary>The person codes in the approval group's member grid.</summary>
    Private Shared Function Codes(ByVal f As ApproveForm.frmApproveToPerson) As String()
        Dim data As DataSet = CType(f.GetType().GetField("ds_DataLoad", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DataSet)
        Return data.Tables("TAM_ApprovecmbShow").Select("", "code").Select(Function(r) r("code").ToString()).ToArray()
    End Function

    <Fact>
    Public Sub Bus_screen_opens_from_its_menu_item_with_the_days_rows()
        Dim id As Integer = AddPerson("LO51")
        SqlServerFixture.Run("INSERT INTO PNT_Bus (BusCode, distance) VALUES ('LOB1', '12')")
        takeOut.Add("DELETE FROM PNT_Bus WHERE BusCode = 'LOB1'")
        takeOut.Add("DELETE FROM tmp_ShuttleServiceTotal WHERE Bus_NO = 'LOB1'")
        Dim bus As Integer = CInt(SqlServerFixture.Scalar("SELECT MAX(BusID) FROM PNT_Bus"))
        Dim today As String = Format(Now.Date, "yyyy-MM-dd")
        SqlServerFixture.Run("INSERT INTO tmp_ShuttleService (IDCompany, PersonID, Date_, No_, PersonCode_, NName, Bus_NO, TimeIn_Out, Ptype) VALUES (1, " & id & ", '" & today & "', 1, 'LO51', N'ชื่อLO51', 'LOB1', '08:00', 'I')",
                             "INSERT INTO tmp_ShuttleServiceTotal (IDCompany, Date_, Bus_NO, T1) VALUES (1, '" & today & "', 'LOB1', '1')",
                             "INSERT INTO TAP_BusChange (DateI, PersonID, BusIdNew, StatusDel) VALUES ('" & today & "', " & id & ", " & bus & ", 0)")
        ' The bus screen of this customer (process 302).
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 302
        Try
            Dim f As frmcarsetEX = Ui.Open(Of frmcarsetEX)(db.Main, "ToolStripMenuItem48")
            Try
                Assert.Equal(1, f.gexTime.RowCount)
                Assert.Equal(1, f.grdBus.RowCount)
                Assert.Equal(1, f.grdObmevikBus.RowCount)
            Finally
                f.Dispose()
            End Try
        Finally
            LoginTime.TypeProcess = keep
        End Try
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Bus_totals_are_saved_for_a_bus_missing_from_the_bus_table()
        Dim id As Integer = AddPerson("LO53")
        Dim today As String = Format(Now.Date, "yyyy-MM-dd")
        takeOut.Add("DELETE FROM tmp_ShuttleServiceTotal WHERE Bus_NO IN ('LOB3', 'H') AND Date_ = '" & today & "'")
        SqlServerFixture.Run("INSERT INTO tmp_ShuttleService (IDCompany, PersonID, Date_, No_, PersonCode_, NName, Bus_NO, TimeIn_Out, OT_Time, Ckount, Ptype) VALUES (1, " & id & ", '" & today & "', 1, 'LO53', N'ชื่อLO53', 'LOB3', '08:00', '', '1', 'I')")
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 302
        Try
            Dim f As frmcarsetEX = Ui.Open(Of frmcarsetEX)(db.Main, "ToolStripMenuItem48")
            Try
                f.Cal_Total()
            Finally
                f.Dispose()
            End Try
        Finally
            LoginTime.TypeProcess = keep
        End Try
        ' no seats per car for this bus: its totals row is still written, the slot without a car count
        Assert.Equal("1|", SqlServerFixture.Table("SELECT T1, BusCount1 FROM tmp_ShuttleServiceTotal WHERE Bus_NO = 'LOB3' AND Date_ = '" & today & "'").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1)).Single())
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Bus_change_of_a_bus_not_in_the_bus_table_keeps_no_earlier_row_bus()
        Dim first As Integer = AddPerson("LO54")
        Dim second As Integer = AddPerson("LO55")
        SqlServerFixture.Run("INSERT INTO PNT_Bus (BusCode, distance) VALUES ('LOB5', 'LOD5')")
        takeOut.Add("DELETE FROM PNT_Bus WHERE BusCode = 'LOB5'")
        Dim bus As Integer = CInt(SqlServerFixture.Scalar("SELECT MAX(BusID) FROM PNT_Bus"))
        Dim today As String = Format(Now.Date, "yyyy-MM-dd")
        For Each p In {New Object() {first, "LO54"}, New Object() {second, "LO55"}}
            SqlServerFixture.Run("INSERT INTO tmp_ShuttleService (IDCompany, PersonID, Date_, No_, PersonCode_, NName, Bus_NO, TimeIn_Out, Ptype) VALUES (1, " & p(0) & ", '" & today & "', 1, '" & p(1) & "', N'ชื่อ', 'LOD5', '08:00', 'I')")
        Next
        Dim keep As Integer = LoginTime.TypeProcess, known, unknown As Integer
        LoginTime.TypeProcess = 302
        Try
            Dim f As frmcarsetEX = Ui.Open(Of frmcarsetEX)(db.Main, "ToolStripMenuItem48")
            Try
                f.TabControl1.SelectedTab = f.TabPage3
                Application.DoEvents()
                f.Button7.PerformClick()
                ' the first of the two rows takes the known bus, the one after it a bus the table lacks
                Dim data As DataSet = CType(GetType(frmcarsetEX).GetField("ds", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DataSet)
                Dim mine As DataRow() = data.Tables("ckObmevikBus").Select("PersonID IN (" & first & ", " & second & ")")
                known = CInt(mine(0)("PersonID")) : mine(0)("Bus_New") = "LOD5"
                unknown = CInt(mine(1)("PersonID")) : mine(1)("Bus_New") = "LOD-none"
                f.Button4.PerformClick()
            Finally
                f.Dispose()
            End Try
        Finally
            LoginTime.TypeProcess = keep
        End Try
        Assert.Equal(bus.ToString(), SqlServerFixture.Scalar("SELECT BusIdNew FROM TAP_BusChange WHERE PersonID = " & known).ToString())
        Assert.Equal("0", SqlServerFixture.Scalar("SELECT BusIdNew FROM TAP_BusChange WHERE PersonID = " & unknown).ToString())
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Bus_change_report_of_the_bus_screen_reads_its_rows()
        UseDataSource()
        Dim id As Integer = AddPerson("LO52")
        SqlServerFixture.Run("INSERT INTO PNT_Bus (BusCode, distance) VALUES ('LOB2', '12')")
        takeOut.Add("DELETE FROM PNT_Bus WHERE BusCode = 'LOB2'")
        Dim bus As Integer = CInt(SqlServerFixture.Scalar("SELECT MAX(BusID) FROM PNT_Bus"))
        SqlServerFixture.Run("INSERT INTO TAP_BusChange (DateI, PersonID, BusIdOld, BusIdNew, StatusDel) VALUES ('" & Format(Now.Date, "yyyy-MM-dd") & "', " & id & ", " & bus & ", " & bus & ", 0)")
        ' The print dialog keeps its two text boxes in TmpFileTime\Co.txt beside the program.
        Dim folder As String = IO.Path.Combine(Application.StartupPath, "TmpFileTime")
        Dim made As Boolean = Not IO.Directory.Exists(folder)
        IO.Directory.CreateDirectory(folder)
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 302
        Try
            Dim f As frmcarsetEX = Ui.Open(Of frmcarsetEX)(db.Main, "ToolStripMenuItem48")
            Try
                ' the bus-change tab's report button
                f.TabControl1.SelectedTab = f.TabPage3
                Application.DoEvents()
                Ui.WhileShown(Of frmPrintBus)(Sub() f.Button8.PerformClick(),
                    Sub(p)
                        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
                        p.Button3.PerformClick()
                        Dim view As Form = Application.OpenForms.Cast(Of Form)().Single(Function(x) Not before.Contains(x))
                        ' the report's query was read, so its rows are handed to the report
                        Ui.Shown(view, "SQLQuery")
                        view.Close()
                    End Sub)
            Finally
                f.Dispose()
            End Try
        Finally
            LoginTime.TypeProcess = keep
            If made Then IO.Directory.Delete(folder, True)
        End Try
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Work_owed_is_saved_with_its_no_late_mark()
        Dim id As Integer = AddPerson("LO61")
        Ui.WhileShown(Of frm_Mission1)(Sub() Ui.Click(db.Main, "CommandBarButtonItem271"),
            Sub(f)
                f.txtEmp.Text = "LO61"
                Ui.Raise(f.txtEmp, "OnKeyPress", New KeyPressEventArgs(vbCr))
                f.DateS.Value = Now.Date
                f.txtNote.Text = "เวรค้าง"
                f.CheckBox1.Checked = True
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Equal({TMsg.บันทึกเสร็จเรียบร้อย}, Ui.Messages.ToArray())
                Assert.Equal(1, f.gexTime.RowCount)
            End Sub)
        Assert.Equal("เวรค้าง|08:00|True", SqlServerFixture.Table("SELECT Note_, Time_, NoLate FROM TAP_Unfinish_Work WHERE PersonID = " & id).Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1) & "|" & r(2)).Single())
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Mic_leave_totals_are_saved_for_a_period_typed_in()
        Dim id As Integer = AddPerson("LO71")
        takeOut.Add("DELETE FROM TAP_MicroTotalLeave WHERE PersonID = " & id)
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = ModulBut.Company.Mic
        Try
            Dim f As frmCkLeaveAll_NewMic = Ui.Open(Of frmCkLeaveAll_NewMic)(db.Main, "CommandBarButtonItem434")
            Try
                f.mccMonth.Value = 12
                ' Typed, not picked from the list: the grid's table was never loaded.
                f.ccmPeriod.Text = "01"
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Contains(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, Ui.Messages)
            Finally
                f.Dispose()
            End Try
        Finally
            LoginTime.TypeProcess = keep
        End Try
        Assert.Equal(1, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM TAP_MicroTotalLeave WHERE TSMonth = '12' AND TSPeriod = '01' AND PersonID = " & id)))
        Assert.Empty(errors)
    End Sub

    ''' <summary>What calc works out for an employee of seniority age whose group (Cmb1, summerClass 1) has the bands "from,to,days" given.</summary>
    Private Function GroupBandDays(ByVal age As Integer, ByVal calc As Func(Of DataRow, Double), ByVal ParamArray bands() As String) As Double
        Dim keep As Object = SqlServerFixture.Scalar("SELECT summerClass FROM TAM_SETUPCompany WHERE ID_Company = 1")
        SqlServerFixture.Run("UPDATE TAM_SETUPCompany SET summerClass = 1 WHERE ID_Company = 1",
                             "INSERT INTO TAM_ConfigSummerClass (ID_Company, ID_Class, ckTypeDay, Sum1, Sum2) VALUES (1, 990701, 0, '" & bands(0) & "', '" & bands(1) & "')")
        Try
            Dim t As New DataTable
            t.Columns.Add("Cmb1ID", GetType(Integer)) : t.Columns.Add("Age_", GetType(Integer))
            Return calc(t.Rows.Add(990701, age))
        Finally
            SqlServerFixture.Run("DELETE FROM TAM_ConfigSummerClass WHERE ID_Class = 990701",
                                 "UPDATE TAM_SETUPCompany SET summerClass = " & If(IsDBNull(keep), "NULL", CStr(keep)) & " WHERE ID_Company = 1")
        End Try
    End Function

    <Fact>
    Public Sub Star_leave_is_none_before_the_start_and_counts_from_January_in_the_next_year()
        Dim star As New lorbetor_SummeStar
        ' 12 days a year: a start in June after a cut-off at the end of March earns nothing.
        Assert.Equal(0.0, GroupBandDays(0, Function(r) star.CalSummer_LORBETOR("", #6/1/2026#, #6/1/2026#, #3/31/2026#, r), "0,1,12", "1,99,12"))
        ' Started October 2025, cut-off end of March 2026: January to March, 3 days.
        Assert.Equal(3.0, GroupBandDays(0, Function(r) star.CalSummer_LORBETOR("", #10/1/2025#, #10/1/2025#, #3/31/2026#, r), "0,1,12", "1,99,12"))
    End Sub

    <Fact>
    Public Sub Obririo_leave_before_the_anniversary_month_is_all_at_the_previous_rate()
        ' Third year of service from October: 12 days a year before it, 24 from it. Cut-off end of
        ' March: January to March at 1.00 a month.
        Assert.Equal(3.0, GroupBandDays(2, Function(r) New lorbetor_SummeObririo().CalSummer_LORBETOR("", #10/1/2023#, #10/1/2023#, #3/31/2026#, r), "1,2,12", "2,99,24"))
    End Sub

    <Fact>
    Public Sub Summer_leave_of_a_whole_number_of_days_gains_no_half_day()
        ' A first year of service in no band: 0 days, not half a day.
        Assert.Equal(0.0, GroupBandDays(0, Function(r) New lorbetor_Summer().CalSummer_LORBETOR("", #1/1/2026#, #1/1/2026#, #12/31/2026#, 0, r), "1,2,12", "2,99,24"))
        ' 29 days for the whole year is 29 / 365 * 365, a hair above 29: still 29.
        Assert.Equal(29.0, GroupBandDays(0, Function(r) New lorbetor_Summer().CalSummer_LORBETOR("", #1/1/2026#, #1/1/2026#, #12/31/2026#, 0, r), "0,2,29", "2,99,30"))
    End Sub

    <Fact>
    Public Sub Vacation_cut_list_shows_the_code_range_closed_while_no_option_is_chosen()
        Dim one As Integer = AddPerson("LO41")
        Dim two As Integer = AddPerson("LO42")
        SqlServerFixture.Run("INSERT INTO PNM_Level (LevelT, LevelCode, LevelNameT) VALUES ('E', 'LOL4', N'ระดับ 4')")
        takeOut.Add("DELETE FROM Tmp_SummerCutMove WHERE PersonID IN (" & one & ", " & two & ")")
        takeOut.Add("DELETE FROM PNM_Level WHERE LevelCode = 'LOL4'")
        Dim today As String = Now.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        SqlServerFixture.Run("UPDATE PNT_Person SET LevelID = (SELECT MAX(LevelID) FROM PNM_Level) WHERE PersonID IN (" & one & ", " & two & ")",
                             "INSERT INTO Tmp_SummerCutMove (PersonID, Date_cut) VALUES (" & one & ", '" & today & "')",
                             "INSERT INTO Tmp_SummerCutMove (PersonID, Date_cut) VALUES (" & two & ", '" & today & "')")
        Dim f As FrmSummerCutTransfer = Ui.Open(Of FrmSummerCutTransfer)(db.Main, "CommandBarButtonItem455")
        Try
            f.mccS_Emp.Text = "LO41" : f.mccE_Emp.Text = "LO41"
            Ui.Raise(f.mccE_Emp, "OnDropDownClosed", EventArgs.Empty)
            Assert.True(f.rdb_IDEmp.Checked)
            Assert.Equal(1, f.gexPerson.RowCount)
        Finally
            f.Dispose()
        End Try
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Prorated_leave_counts_the_months_from_a_start_before_the_year_end()
        Dim id As Integer = AddPerson("LO21")
        SqlServerFixture.Run("UPDATE PNT_Person SET StartDate = '2025-11-10', PassDate = '2026-02-10' WHERE PersonID = " & id)
        Dim title As String = TMsg.ระบบเวลา
        ' this main window's Load also turns on the leave-OT options for the whole program
        Dim leaveOT() As Integer = {LoginTime.CkLeaveOTSTD, LoginTime.Type_LeaveOT}
        Dim months As Object = Nothing
        Using main As New frmMainTelrovik
            main.Show()
            ' a leave year from April to March: November to March are 5 months
            Ui.WhileShown(Of frmCalSummerProrate)(Sub() Ui.Click(main, "TA4_4_5"),
                                                  Sub(f)
                                                      f.cS.Value = #4/1/2025#
                                                      f.cE.Value = #3/31/2026#
                                                      f.Button2.PerformClick()
                                                      months = CType(f.GridEX1.DataSource, DataSet).Tables("tmp").Select("PersonID = " & id)(0)("MONTH_")
                                                  End Sub)
        End Using
        TMsg.ระบบเวลา = title
        LoginTime.CkLeaveOTSTD = leaveOT(0) : LoginTime.Type_LeaveOT = leaveOT(1)
        Assert.Equal(5, CInt(months))
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Monthly_leave_by_years_of_service_takes_an_employee_without_a_pass_date()
        Dim id As Integer = AddPerson("LO51")
        Dim rows() As DataRow = Nothing
        Ui.WhileShown(Of frmCalSummerYerStar)(Sub() Call New frmCalSummerYerStar().ShowDialog(),
                                              Sub(f)
                                                  f.TextBox1.Text = "LO51"
                                                  f.Button2.PerformClick()
                                                  rows = CType(f.GridEX1.DataSource, DataSet).Tables("tmp").Select("PersonID = " & id)
                                              End Sub)
        Assert.Single(rows)
    End Sub

    <Fact>
    Public Sub Special_OT_approval_keeps_its_list_when_only_the_start_date_is_picked()
        Dim f As New frm_ApproveOTSPWeb
        f.ds_Table.Tables.Add("OTwebsp").Columns.Add("ID_OTSpecial")
        f.ds_Table.Tables("OTwebsp").Rows.Add(1)
        f.Show()
        Try
            f.ccbDateS.Value = Now.Date
            Ui.Raise(f.ccbDateS, "OnCloseUp", EventArgs.Empty)
            Assert.Equal(1, f.gexTime.RowCount)
        Finally
            f.Dispose()
        End Try
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub Special_allowance_limit_saved_twice_is_kept_once()
        SqlServerFixture.Run("INSERT INTO DRAVADEX_Cmb2 (Cmb2Code, Cmb2NameT) VALUES ('LOC1', N'LOC1')",
                             "INSERT INTO TAM_ZalviTorName (Name) VALUES ('')",
                             "UPDATE TAM_ZalviTorName SET Name = CAST(Code_ AS nvarchar(50))")
        Dim cmb As Integer = CInt(SqlServerFixture.Scalar("SELECT MAX(Cmb2ID) FROM DRAVADEX_Cmb2"))
        takeOut.Add("DELETE FROM TAM_ZalviTorConfig WHERE CMBID = " & cmb)
        takeOut.Add("DELETE FROM DRAVADEX_Cmb2 WHERE Cmb2ID = " & cmb)
        takeOut.Add("DELETE FROM TAM_ZalviTorName")
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = ModulBut.Company.Ralleria
        Try
            Dim f As frm_SetOTYA = Ui.Open(Of frm_SetOTYA)(db.Main, "CommandBarButtonItem471")
            Try
                CType(f.G1.DataSource, DataSet).Tables("TAM_ZalviTorConfig").Select("Cmb2ID = " & cmb)(0)("LimitRate") = 5
                Assert.Equal(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Says(AddressOf f.Button1.PerformClick))
                Assert.Equal(TMsg.บันทึกเสร็จเรียบร้อย, Ui.Says(AddressOf f.Button1.PerformClick))
            Finally
                f.Dispose()
            End Try
        Finally
            LoginTime.TypeProcess = keep
        End Try
        Assert.Equal(1, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM TAM_ZalviTorConfig WHERE CMBID = " & cmb)))
        Assert.Empty(errors)
    End Sub
End Class
