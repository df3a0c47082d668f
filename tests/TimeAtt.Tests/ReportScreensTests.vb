Imports System.IO

''' <summary>
''' The report menu's screens beside FrmReport, on the fixture's database with two people of this
''' file, their punches, leave and processed days (put in as ReportTests puts in its own): the shared
''' Excel export, FrmReport2, the early-leaving screen, the unknown-card report, the exports that
''' read the company's leave settings and the mail-out of each employee's day report.
''' </summary>
<Collection("db")>
Public Class ReportScreensTests
    Private Shared s_Made As Boolean
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
        If s_Made Then Return
        s_Made = True
        Dim masters As New List(Of String)
        For i As Integer = 1 To 6
            masters.Add(String.Format("insert into PNM_Cmb{0} (Cmb{0}Code, Cmb{0}NameT, Cmb{0}NameE) values ('SA', 'Shop', 'Shop')", i))
        Next
        masters.Add("insert into PNM_Initial (InitialT, InitialE) values ('นาง', 'Mrs.')")
        masters.Add("insert into PNM_Position (PositionCode, PositionNameT, PositionNameE) values ('SP', 'Clerk', 'Clerk')")
        masters.Add("insert into PNM_EmpType (EmpTypeCode, EmpTypeNameT, EmpTypeNameE) values ('SE', 'Staff', 'Staff')")
        masters.Add("insert into TAM_Leave (Leave_NameT, Leave_NameE, Leave_Code) values ('ลากิจ', 'Errand', 'E')")
        SqlServerFixture.Run(masters.ToArray())
        Person("S001", "C8001", "Malee")
        Person("S002", "C8002", "Wichai")
        SqlServerFixture.Run(
            "insert into TAP_TimeInOut (ID_Card, DateI, DateInOut, ID_SInOut, StatusDel) values ('C8001', '2025-04-01', '2025-04-01 07:58', 1, 0)",
            "insert into TAP_TimeInOut (ID_Card, DateI, DateInOut, ID_SInOut, StatusDel) values ('C8001', '2025-04-01', '2025-04-01 17:02', 2, 0)",
            "insert into TAP_TimeInOut (ID_Card, DateI, DateInOut, ID_SInOut, StatusDel) values ('C8002', '2025-04-01', '2025-04-01 08:05', 1, 0)",
            "insert into TAP_LeaveForm (PersonID, ID_Leave, Leave_DateS, Leave_DateE, Leave_TimeTotal, Approve, StatusDel) values (" & Id("S001") & ", (select max(ID_Leave) from TAM_Leave), '2025-04-02', '2025-04-02', 8, 'A', 0)",
            "insert into TAP_LeaveForm (PersonID, ID_Leave, Leave_DateS, Leave_DateE, Leave_TimeTotal, Approve, StatusDel) values (" & Id("S002") & ", (select max(ID_Leave) from TAM_Leave), '2025-04-03', '2025-04-03', 4, 'A', 0)",
            "insert into TAM_TimeDay (PersonID, WorkDay, ShiftCode, TimeIN, TimeOut, Late_TimeIn, C_Late, C_DayAbs_D, LeaveI2, LeaveD2, TypeOT) values (" & Id("S001") & ", '2025-04-01', 'D', '07:58', '17:02', 0, 0, 0, 0, 0, 'N')",
            "insert into TAM_TimeDay (PersonID, WorkDay, ShiftCode, TimeIN, TimeOut, Late_TimeIn, C_Late, C_DayAbs_D, LeaveI2, LeaveD2, TypeOT) values (" & Id("S002") & ", '2025-04-01', 'D', '08:05', null, 5, 1, 0, 0, 0, 'N')")
    End Sub

    Private Shared Sub Person(ByVal code As String, ByVal card As String, ByVal name As String)
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, PersonCardID, FnameT, LnameT, FnameE, LnameE, ResignStatus, chkDeletePerson, CompanyID, StartDate, BirthDate, TypeProcessSalary, " &
            "Cmb1ID, Cmb2ID, Cmb3ID, Cmb4ID, Cmb5ID, Cmb6ID, InitialID, PositionID, EmpTypeID) values ('" & code & "', '" & card & "', '" & name & "', 'Suk', '" & name & "', 'Suk', 1, 1, 1, '2020-04-01', '1990-04-01', 'M', " &
            "(select max(Cmb1ID) from PNM_Cmb1), (select max(Cmb2ID) from PNM_Cmb2), (select max(Cmb3ID) from PNM_Cmb3), (select max(Cmb4ID) from PNM_Cmb4), " &
            "(select max(Cmb5ID) from PNM_Cmb5), (select max(Cmb6ID) from PNM_Cmb6), (select max(InitialID) from PNM_Initial), (select max(PositionID) from PNM_Position), (select max(EmpTypeID) from PNM_EmpType))")
        SqlServerFixture.Run("insert into PNT_PersonDetail (PersonID, ScoreOfEachPart) values (" & Id(code) & ", '8.5')")
    End Sub

    ''' <summary>The workbooks written while work ran: Excel's (BookN in the temp folder) and the ClosedXML export's.</summary>
    Friend Shared Function Workbooks(ByVal work As Action) As List(Of String)
        Dim folders As String()() = {New String() {Path.GetTempPath(), "Book*.xlsx"}, New String() {Path.Combine(Application.StartupPath, "tmpExcel"), "*.xlsx"}}
        Dim files = Function() folders.Where(Function(d) Directory.Exists(d(0))).SelectMany(Function(d) Directory.GetFiles(d(0), d(1))).ToList()
        Dim before As New HashSet(Of String)(files())
        Dim stamps = files().ToDictionary(Function(f) f, Function(f) File.GetLastWriteTimeUtc(f))
        work()
        Return files().Where(Function(f) Not before.Contains(f) OrElse File.GetLastWriteTimeUtc(f) <> stamps(f)).ToList()
    End Function

    <Fact>
    Public Sub The_shared_Excel_export_writes_the_grid_rows_to_a_workbook()
        Ui.Messages.Clear()
        Dim made As List(Of String) = Workbooks(
            Sub() Ui.WhileShown(Of frmApexExcel)(Sub() Ui.Click(db.Main, "CommandBarButtonItem454"),
                                                 Sub(f)
                                                     f.ccb_S1.Value = #4/1/2025#
                                                     f.ccb_S2.Value = #4/30/2025#
                                                     f.rdb_All.Checked = True
                                                     f.Button3.PerformClick()
                                                     ' activated once shown, as a desktop's window manager does (Xvfb has none, so Mono raises no Activated of its own)
                                                     Ui.WhileShown(Of frmExportProcess)(AddressOf f.Button1.PerformClick, Sub(p) Ui.Raise(p, "OnActivated", EventArgs.Empty))
                                                 End Sub))
        Assert.Empty(Ui.Messages)
        ' Excel (the Office stand-in) wrote it, not the ClosedXML export kept for machines without Excel.
        Assert.StartsWith("Book", Path.GetFileName(Assert.Single(made)))
        Using wb As New ClosedXML.Excel.XLWorkbook(made(0))
            Dim cells As IEnumerable(Of String) = wb.Worksheet(1).CellsUsed().Select(Function(c) c.GetString()).ToArray()
            Assert.Equal(1, cells.Count(Function(c) c = "S001"))
            Assert.Equal(1, cells.Count(Function(c) c = "S002"))
        End Using
        File.Delete(made(0))
    End Sub

    ''' <summary>The half-hour duty table (CommandBarButtonItem415): a night shift's hours after midnight join the next day's own shift, they do not wipe it.</summary>
    <Fact>
    Public Sub The_half_hour_duty_table_keeps_the_day_shift_after_a_night_shift()
        SqlServerFixture.Run("insert into TAM_Shift (ID_Company, Shift_Code, TimeIn, TimeOut) values (1, 'HDAY', '08:00', '16:00')",
            "insert into TAM_Shift (ID_Company, Shift_Code, TimeIn, TimeOut) values (1, 'HNIGHT', '22:00', '06:00')",
            "insert into TAP_DataTime (PersonID) select " & Id("S001") & " where not exists (select * from TAP_DataTime where PersonID = " & Id("S001") & ")",
            "insert into TAM_Work (Work_Year, work_Month, PersonID, DB10, DS11, CKH11) values (2025, 5, " & Id("S001") & ", 'HNIGHT', 'HDAY', 0)")
        Try
            Ui.WhileShown(Of FrmReport)(Sub() Ui.WhileShown(Of FrmShiftReportHospital)(Sub() Ui.Click(db.Main, "CommandBarButtonItem415"),
                                            Sub(f)
                                                f.ccmYear.Value = #5/1/2025#
                                                f.CCmMonth.Value = #5/1/2025#
                                                f.rdb_IDEmp.Checked = True
                                                f.mccS_Emp.Text = "S001"
                                                f.mccE_Emp.Text = "S001"
                                                f.Button1.PerformClick()
                                            End Sub), Sub(r) r.Close())
        Finally
            SqlServerFixture.Run("delete from TAM_Shift where Shift_Code in ('HDAY', 'HNIGHT')", "delete from TAM_Work where Work_Year = 2025 and work_Month = 5 and PersonID = " & Id("S001"))
        End Try
        ' 11 May: 00:00-00:30 from the night shift, 08:00-08:30 from the day shift
        Dim day11 As DataTable = SqlServerFixture.Table("select Time_, D11 from Tmp_Shift_Time1_48 where Time_ in (1, 17) and personid = " & Id("S001") & " order by Time_")
        Assert.Equal({"1:1", "17:1"}, day11.Rows.Cast(Of DataRow)().Select(Function(r) r("Time_") & ":" & r("D11")).ToArray())
    End Sub

    ''' <summary>The windows opened while work ran.</summary>
    Private Shared Function Opened(ByVal work As Action) As List(Of Form)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        work()
        Return Application.OpenForms.Cast(Of Form)().Where(Function(x) Not before.Contains(x)).ToList()
    End Function

    ''' <summary>The rounding settings report (CommandBarButtonItem45) of a company that has no TAM_CutTime row yet opens, with no rows.</summary>
    <Fact>
    Public Sub The_rounding_settings_report_opens_for_a_company_with_no_settings_yet()
        Dim keep As Integer = LoginTime.ID_Company
        Dim shown As Integer = -1
        Try
            LoginTime.ID_Company = 2
            Ui.WhileShown(Of FrmReportView)(Sub() Ui.Click(db.Main, "CommandBarButtonItem45"),
                                            Sub(v) shown = Ui.Shown(v, "TAM_CutTime").Rows.Count)
        Finally
            LoginTime.ID_Company = keep
        End Try
        Assert.Equal(0, shown)
    End Sub

    <Fact>
    Public Sub FrmReport2_previews_the_leave_forms_of_the_chosen_days()
        Ui.Messages.Clear()
        Dim views As List(Of Form) = Opened(Sub() Ui.WhileShown(Of FrmReport2)(Sub() Ui.Click(db.Main, "CommandBarButtonItem213"),
                                                                         Sub(f)
                                                                             f.ccb1.Value = #4/1/2025#
                                                                             f.ccb2.Value = #4/30/2025#
                                                                             f.Button1.PerformClick()
                                                                         End Sub))
        Assert.Empty(Ui.Messages)
        Dim v As Form = Assert.Single(views.OfType(Of FrmReportView)())
        Dim mine As New Dictionary(Of String, String) From {{SqlServerFixture.Scalar("select PersonID from PNT_Person where PersonCode = 'S001'").ToString(), "S001"},
                                                            {SqlServerFixture.Scalar("select PersonID from PNT_Person where PersonCode = 'S002'").ToString(), "S002"}}
        Dim forms As List(Of DataRow) = Ui.Shown(v, "TAP_LeaveForm").Rows.Cast(Of DataRow)().Where(Function(r) mine.ContainsKey(r("PersonID").ToString())).ToList()
        v.Close()
        Assert.Equal({"S001 2025-04-02", "S002 2025-04-03"}, forms.Select(Function(r) mine(r("PersonID").ToString()) & " " & CDate(r("Leave_DateS")).ToString("yyyy-MM-dd")).ToArray())
    End Sub

    <Fact>
    Public Sub Early_leaving_keeps_the_rows_typed_for_the_chosen_employee()
        Dim f As frmCasino = Ui.Open(Of frmCasino)(db.Main, "CommandBarButtonItem420")
        Ui.Messages.Clear()
        Try
            f.txtPersonCode.Text = "S001"
            Ui.Raise(f.txtPersonCode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            ' Two days of early leaving, typed as new rows of the grid.
            For Each typed As String() In {New String() {"2025-04-07", "01:30"}, New String() {"2025-04-08", "00:45"}}
                f.gexEdit.MoveToNewRecord()
                f.gexEdit.SetValue("Date_", CDate(typed(0)))
                f.gexEdit.SetValue("TotalTime", typed(1))
                f.gexEdit.SetValue("Note_", "bus")
                f.gexEdit.UpdateData()
            Next
            f.btnSave.PerformClick()
            Application.DoEvents()
        Finally
            f.Close()
        End Try
        Assert.Equal({TMsg.บันทึกเสร็จเรียบร้อย}, Ui.Messages.ToArray())
        Dim saved As DataTable = SqlServerFixture.Table("select Date_, TotalTime from TAP_CasinoBeforce where PersonID = " & Id("S001") & " order by Date_")
        Assert.Equal({"2025-04-07 01:30", "2025-04-08 00:45"}, saved.Rows.Cast(Of DataRow)().Select(Function(r) CDate(r("Date_")).ToString("yyyy-MM-dd") & " " & r("TotalTime")).ToArray())
    End Sub

    <Fact>
    Public Sub The_unknown_card_report_lists_the_punches_of_cards_no_employee_has()
        UseDataSource()
        SqlServerFixture.Run("insert into TAP_TimeInOut (ID_Card, DateI, DateInOut, ID_SInOut, StatusDel) values ('X8999', '2025-04-01', '2025-04-01 07:45', 1, 0)",
                             "insert into TAP_TimeInOut (ID_Card, DateI, DateInOut, ID_SInOut, StatusDel) values ('X8999', '2025-04-01', '2025-04-01 16:50', 2, 0)",
                             "insert into TAP_TimeInOut (ID_Card, DateI, DateInOut, ID_SInOut, StatusDel) values ('X8999', '2025-05-02', '2025-05-02 07:40', 1, 0)")
        Ui.Messages.Clear()
        Dim views As List(Of Form) = Opened(Sub() Ui.WhileShown(Of rptNoCard)(Sub() Ui.Click(db.Main, "CommandBarButtonItem232"),
                                                                        Sub(f)
                                                                            f.ccb1.Value = #4/1/2025#
                                                                            f.ccb2.Value = #4/30/2025#
                                                                            f.Button1.PerformClick()
                                                                        End Sub))
        Assert.Empty(Ui.Messages)
        Dim v As Form = Assert.Single(views)
        ' April's punches of cards that are no one's: this file's unknown card, and none of the employees' cards.
        Dim punches As String() = Ui.Shown(v, "SQLQuery").Rows.Cast(Of DataRow)().Select(Function(r) r("ID_Card").ToString().Trim() & " " & CDate(r("DateInOut")).ToString("yyyy-MM-dd HH:mm")).ToArray()
        v.Close()
        Assert.Equal({"X8999 2025-04-01 07:45", "X8999 2025-04-01 16:50"}, punches.Where(Function(x) x.StartsWith("X8999") OrElse x.StartsWith("C")).OrderBy(Function(x) x).ToArray())
    End Sub

    <Fact>
    Public Sub The_leave_statistics_export_opens_on_the_company_settings_of_a_new_database()
        Dim keepType As Integer = LoginTime.TypeProcess
        Try
            ' The leave statistics of the menu open this export for its customer.
            LoginTime.TypeProcess = ModulBut.Company.Sain
            Dim f As frmExportSain = Ui.Open(Of frmExportSain)(db.Main, "CommandBarButtonItem395")
            Dim start As Date = f.SumLeave1.Value
            f.Close()
            Assert.Equal(New Date(Now.Year, 1, 1), start)
        Finally
            LoginTime.TypeProcess = keepType
        End Try
    End Sub

    ''' <summary>The leave statistics run lists an employee who has no day rows since the annual-leave start (an empty sum).</summary>
    <Fact>
    Public Sub The_leave_statistics_run_lists_an_employee_with_no_days_this_year()
        Dim keepType As Integer = LoginTime.TypeProcess
        SqlServerFixture.Run("insert into PNM_Level (LevelCode, LevelT) values ('SL', 'Staff')", "insert into TAM_Shifttemplate (Shifttemplate_Name) values ('SainDay')",
            "update PNT_Person set LevelID = (select max(LevelID) from PNM_Level) where PersonCode = 'S001'",
            "insert into TAP_DataTime (PersonID, ID_Shifttemplate) values (" & Id("S001") & ", (select max(ID_Shifttemplate) from TAM_Shifttemplate))")
        Try
            LoginTime.TypeProcess = ModulBut.Company.Sain
            Dim f As frmExportSain = Ui.Open(Of frmExportSain)(db.Main, "CommandBarButtonItem395")
            f.Button1.PerformClick()
            Dim rows As DataRow() = CType(f.gexPerson.DataSource, DataSet).Tables("Leave").Select("Personcode = 'S001'")
            f.Close()
            Assert.Equal(0.0, Val(Assert.Single(rows)("L1") & ""))
        Finally
            LoginTime.TypeProcess = keepType
            SqlServerFixture.Run("delete from TAP_DataTime where PersonID = " & Id("S001"), "update PNT_Person set LevelID = null where PersonCode = 'S001'",
                "delete from TAM_Shifttemplate where Shifttemplate_Name = 'SainDay'", "delete from PNM_Level where LevelCode = 'SL'")
        End Try
    End Sub

    <Fact>
    Public Sub The_shift_and_scanner_export_lists_the_typed_codes_over_a_range_that_meets_a_day_number_twice()
        Dim keepType As Integer = LoginTime.TypeProcess
        SqlServerFixture.Run("insert into PNM_Level (LevelCode, LevelT) values ('SL', 'Staff')",
                             "update PNT_Person set LevelID = (select max(LevelID) from PNM_Level) where PersonCode in ('S001', 'S002')",
                             "insert into TAP_DataTime (PersonID) select PersonID from PNT_Person where PersonCode in ('S001', 'S002')")
        Try
            ' Menu button 273 opens this export for its customer.
            LoginTime.TypeProcess = 21
            Dim f As frmExportExcel_TA = Ui.Open(Of frmExportExcel_TA)(db.Main, "CommandBarButtonItem273")
            Try
                f.rdb_IDEmp.Checked = True
                f.txtEmp.Text = "S001, S002"
                f.ccb1.Value = #3/15/2025#
                f.ccb2.Value = #4/15/2025#
                f.BtnShow.PerformClick()
                Assert.Equal({"S001", "S002"}, f.ds_Table.Tables("tmpExport").Rows.Cast(Of DataRow)().Select(Function(r) r("PersonCode").ToString()).ToArray())
            Finally
                f.Close()
            End Try
        Finally
            LoginTime.TypeProcess = keepType
            SqlServerFixture.Run("delete from TAP_DataTime where PersonID in (select PersonID from PNT_Person where PersonCode in ('S001', 'S002'))",
                                 "update PNT_Person set LevelID = null where PersonCode in ('S001', 'S002')", "delete from PNM_Level where LevelCode = 'SL'")
        End Try
    End Sub

    ''' <summary>Takes the mails sent to server (the lines after DATA of each) until the test stops it.</summary>
    Private Shared Sub Receive(ByVal server As Net.Sockets.TcpListener, ByVal mails As List(Of String))
        Try
            Do
                Using c As Net.Sockets.TcpClient = server.AcceptTcpClient(), r As New StreamReader(c.GetStream()), w As New StreamWriter(c.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                    w.WriteLine("220 test")
                    Dim mail As Text.StringBuilder = Nothing
                    Dim line As String = r.ReadLine()
                    Do While line IsNot Nothing AndAlso Not line.StartsWith("QUIT", StringComparison.OrdinalIgnoreCase)
                        If mail IsNot Nothing AndAlso line <> "." Then
                            mail.Append(line).Append(vbLf)
                        ElseIf mail IsNot Nothing Then
                            SyncLock mails
                                mails.Add(mail.ToString())
                            End SyncLock
                            mail = Nothing
                            w.WriteLine("250 taken")
                        ElseIf line.StartsWith("DATA", StringComparison.OrdinalIgnoreCase) Then
                            mail = New Text.StringBuilder
                            w.WriteLine("354 go on")
                        Else
                            w.WriteLine("250 ok")
                        End If
                        line = r.ReadLine()
                    Loop
                    w.WriteLine("221 bye")
                End Using
            Loop
        Catch ex As Exception
            ' the listener was stopped
        End Try
    End Sub

    <Fact>
    Public Sub The_mail_out_sends_each_employee_the_PDF_of_their_working_days()
        ' A mail server of the test's own, on a port that the form's port box takes (up to 10000)
        Dim server As Net.Sockets.TcpListener = Nothing
        For port As Integer = 2525 To 10000
            Try
                server = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, port)
                server.Start()
                Exit For
            Catch ex As Net.Sockets.SocketException
                server = Nothing
            End Try
        Next
        Dim mails As New List(Of String)
        Dim receiving As New Threading.Thread(Sub() Receive(server, mails)) With {.IsBackground = True}
        receiving.Start()
        SqlServerFixture.Run("update PNT_PersonDetail set Email = 'malee@example.com' where PersonID = " & Id("S001"))
        Try
            Ui.Messages.Clear()
            Ui.WhileShown(Of FrmSendmailNC)(Sub()
                                                Using f As New FrmSendmailNC
                                                    f.ShowDialog()
                                                End Using
                                            End Sub,
                                            Sub(f)
                                                f.txtHost.Text = "127.0.0.1"
                                                f.numPort.Value = CType(server.LocalEndpoint, Net.IPEndPoint).Port
                                                f.txtUsername.Text = ""
                                                f.txtFrom.Text = "hr@example.com"
                                                f.rdb_All.Checked = True
                                                f.ccb1.Value = #4/1/2025#
                                                f.ccb2.Value = #4/1/2025#
                                                f.Button1.PerformClick()
                                            End Sub)
        Finally
            SqlServerFixture.Run("update PNT_PersonDetail set Email = null where PersonID = " & Id("S001"))
            server.Stop()
        End Try
        Assert.Equal({TMsg.เสร็จเรียบร้อย}, Ui.Messages.ToArray())
        Dim mail As String = Assert.Single(mails)
        Assert.Contains("To: <malee@example.com>", mail)
        ' The PDF written for S001 goes with the mail, whole: it ends where the PDF ends.
        Dim at As Integer = mail.IndexOf("filename=""S001.pdf""")
        Assert.True(at >= 0, "the mail has no S001.pdf attached")
        Dim part As String = mail.Substring(at)
        part = part.Substring(part.IndexOf(vbLf & vbLf) + 2)
        Dim pdf As Byte() = Convert.FromBase64String(String.Concat(part.Split(vbLf).TakeWhile(Function(x) x <> "" AndAlso Not x.StartsWith("--"))))
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(pdf, 0, 4))
        Assert.Equal("%%EOF" & vbLf, Text.Encoding.ASCII.GetString(pdf, pdf.Length - 6, 6))
    End Sub

    <Fact>
    Public Sub The_working_days_mail_sends_the_typed_lines_as_plain_text_and_can_be_sent_again()
        Dim server As Net.Sockets.TcpListener = Nothing
        For port As Integer = 2525 To 10000
            Try
                server = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, port)
                server.Start()
                Exit For
            Catch ex As Net.Sockets.SocketException
                server = Nothing
            End Try
        Next
        Dim mails As New List(Of String)
        Dim receiving As New Threading.Thread(Sub() Receive(server, mails)) With {.IsBackground = True}
        receiving.Start()
        SqlServerFixture.Run("update PNT_PersonDetail set Email = 'malee@example.com' where PersonID = " & Id("S001"))
        Try
            Ui.Messages.Clear()
            Ui.WhileShown(Of frmSendMail)(Sub() Ui.Click(db.Main, "CommandBarButtonItem215"),
                                          Sub(f)
                                              f.txtHost.Text = "127.0.0.1"
                                              f.numPort.Value = CType(server.LocalEndpoint, Net.IPEndPoint).Port
                                              f.txtUsername.Text = ""
                                              f.txtFrom.Text = "hr@example.com"
                                              f.txtBody.Text = "line one" & vbCrLf & "line two"
                                              f.rdb_All.Checked = True
                                              ' sent twice: the second run writes the PDF again
                                              f.Button1.PerformClick()
                                              f.Button1.PerformClick()
                                          End Sub)
        Finally
            SqlServerFixture.Run("update PNT_PersonDetail set Email = null where PersonID = " & Id("S001"))
            server.Stop()
        End Try
        Assert.Equal({TMsg.เสร็จเรียบร้อย, TMsg.เสร็จเรียบร้อย}, Ui.Messages.ToArray())
        Assert.Equal(2, mails.Count)
        Assert.Contains("text/plain", mails(0))
        Assert.DoesNotContain("text/html", mails(0))
    End Sub
End Class
