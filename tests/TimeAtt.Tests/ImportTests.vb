Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' The small file imports, each opened from the screen the main menu opens for its customer: the
''' annual-leave refunds (frmAnnalRefund, Mic), the card scans (frmImportTime, the FingerScult reader), the
''' shift schedule (frmImportWingSpan, process 137), the special shifts (frmImportShifrAero), the OT lines
''' (frmImportExcelOT), the iClock import's automatic setting (frmImportIClock), the special days
''' (frmImportSELVILIN, process 307) and the shift and holiday patterns (frmImportShift_Holiday); and the refund run
''' of that refund screen.
''' </summary>
<Collection("db")>
Public Class ImportTests
    Implements IDisposable
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, PersonCardID, CompanyID, ResignStatus, chkDeletePerson) values ('E010', 'C010', " & LoginTime.ID_Company & ", 1, 1)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlServerFixture.Run("delete from TAP_RefundAnnal where PersonID in (select PersonID from PNT_Person where PersonCode = 'E010')",
            "delete from TAP_TimeInOut where ID_Card = 'C010'", "delete from PNT_Person where PersonCode = 'E010'")
    End Sub

    ''' <summary>Picks the file as btnOpen does with the file chosen, then clicks Import; the message it shows.</summary>
    Private Shared Function Import(ByVal f As frmImportFile, ByVal text As String) As String
        Dim path As String = IO.Path.GetTempFileName() & ".csv"
        IO.File.WriteAllText(path, text)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(frmImportFile).GetField("Data", flags).SetValue(f, frmImportFile.ReadFile(path))
        Ui.Messages.Clear()
        CType(Ui.Member(f, "btnImport"), Button).PerformClick()
        IO.File.Delete(path)
        Return String.Join("|", Ui.Messages)
    End Function

    ''' <summary>Opens the screen with the main-menu item as the customer's process type shows it, and imports on the dialog its button opens.</summary>
    Private Function ImportFrom(Of T As Form, D As frmImportFile)(ByVal typeProcess As Integer, ByVal item As String, ByVal button As String, ByVal text As String) As String
        Dim keep As Integer = LoginTime.TypeProcess
        Dim shown As String = Nothing
        LoginTime.TypeProcess = typeProcess
        Try
            Using screen As T = Ui.Open(Of T)(db.Main, item)
                Ui.WhileShown(Of D)(Sub() CType(Ui.Member(screen, button), Button).PerformClick(),
                                    Sub(f) shown = Import(f, text))
            End Using
        Finally
            LoginTime.TypeProcess = keep
        End Try
        Return shown
    End Function

    <Fact>
    Public Sub A_special_shift_row_with_an_empty_cell_keeps_each_shift_in_its_column()
        SqlServerFixture.Run("insert into TAP_DataTime (PersonID) select PersonID from PNT_Person where PersonCode = 'E010'")
        ' E010 has no first shift: its cell is left empty
        Dim file As String = MonthRunTests.NewSheet("shifts", {New Object() {"code", "shift 1", "shift 2", "shift 3"}, New Object() {"E010", Nothing, "B02", "A1"}})
        Try
            Ui.WhileShown(Of frmImportShifrAero)(Sub() Ui.Click(db.Main, "ToolStripMenuItem40"), Sub(f) Ui.ChooseFile(file, AddressOf f.Button2.PerformClick))
            Dim shifts As DataRow = SqlServerFixture.Table("select Shift_SP1, Shift_SP2, Shift_SP3 from TAP_DataTime where PersonID = " & Ui.Id("E010")).Rows(0)
            Assert.Equal("|B02|A1", String.Join("|", shifts.ItemArray))
        Finally
            IO.Directory.Delete(IO.Path.GetDirectoryName(file), True)
            SqlServerFixture.Run("delete from TAP_DataTime where PersonID = " & Ui.Id("E010"))
        End Try
    End Sub

    <Fact>
    Public Sub A_special_shift_row_with_a_note_past_the_header_still_imports_its_shifts()
        SqlServerFixture.Run("insert into TAP_DataTime (PersonID) select PersonID from PNT_Person where PersonCode = 'E010'")
        Dim file As String = MonthRunTests.NewSheet("shifts", {New Object() {"code", "shift 1", "shift 2", "shift 3"}, New Object() {"E010", "A01", "B02", "A1", "note"}})
        Try
            Ui.WhileShown(Of frmImportShifrAero)(Sub() Ui.Click(db.Main, "ToolStripMenuItem40"), Sub(f) Ui.ChooseFile(file, AddressOf f.Button2.PerformClick))
            Dim shifts As DataRow = SqlServerFixture.Table("select Shift_SP1, Shift_SP2, Shift_SP3 from TAP_DataTime where PersonID = " & Ui.Id("E010")).Rows(0)
            Assert.Equal("A01|B02|A1", String.Join("|", shifts.ItemArray))
        Finally
            IO.Directory.Delete(IO.Path.GetDirectoryName(file), True)
            SqlServerFixture.Run("delete from TAP_DataTime where PersonID = " & Ui.Id("E010"))
        End Try
    End Sub

    <Fact>
    Public Sub A_special_day_row_with_a_bad_date_is_logged_and_the_next_rows_are_still_imported()
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, CompanyID, ResignStatus, chkDeletePerson) values ('E011', " & LoginTime.ID_Company & ", 1, 1)")
        Dim file As String = MonthRunTests.NewSheet("special", {New Object() {"code", "date", "f1", "f2", "f3", "f1s2", "f2s2", "f3s2"},
            New Object() {"E010", "not a date", 1, 1, 1, 0, 0, 0}, New Object() {"E011", "2026-12-01", 10, 20, 30, 0, 0, 0}})
        ' The import lists the bad row beside the program and shows the list with notepad.
        Dim folder As String = IO.Path.GetDirectoryName(file)
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 307
        Try
            WithNotepad(folder, Sub()
                                    Ui.WhileShown(Of frmImportSELVILIN)(Sub() Ui.Click(db.Main, "CommandBarButtonItem271"), Sub(f) Ui.ChooseFile(file, AddressOf f.Button2.PerformClick))
                                    Assert.Equal("Error - E010", IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "TmpFileTime", "importError.txt")).Trim())
                                End Sub)
            Assert.Equal("10 20 30", String.Join(" ", SqlServerFixture.Table("select Special_F1, Special_F2, Special_F3 from TAP_specialday where PersonID = " & Ui.Id("E011")).Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2))))
        Finally
            LoginTime.TypeProcess = keep
            IO.Directory.Delete(folder, True)
            SqlServerFixture.Run("delete from TAP_specialday where PersonID = " & Ui.Id("E011"), "delete from PNT_Person where PersonCode = 'E011'")
        End Try
    End Sub

    <Fact>
    Public Sub A_shift_holiday_import_logs_only_the_field_it_changed()
        SqlServerFixture.Run("insert into TAP_DataTime (PersonID) select PersonID from PNT_Person where PersonCode = 'E010'",
            "insert into TAM_Shifttemplate (Shifttemplate_Name, Id_Company) values ('SHTEST', " & LoginTime.ID_Company & ")")
        ' The shift template is known, the holiday pattern is not: only the shift is changed
        Dim file As String = IO.Path.GetTempFileName() & ".csv"
        IO.File.WriteAllText(file, "E010,SHTEST,NOPATTERN" & vbCrLf)
        Try
            Using f As frmImportShift_Holiday = Ui.Open(Of frmImportShift_Holiday)(db.Main, "CommandBarButtonItem469")
                Ui.ChooseFile(file, AddressOf f.Button1.PerformClick)
                f.Button2.PerformClick()
            End Using
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAP_DataTime where ID_Shifttemplate = (select max(ID_Shifttemplate) from TAM_Shifttemplate where Shifttemplate_Name = 'SHTEST') and PersonID = " & Ui.Id("E010"))))
            Assert.Equal("SHTEST", String.Join(",", SqlServerFixture.Table("select NewValue from TAP_Logfile where PersonCode = 'E010'").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "")))
        Finally
            IO.File.Delete(file)
            SqlServerFixture.Run("delete from TAP_Logfile where PersonCode = 'E010'", "delete from TAP_DataTime where PersonID = " & Ui.Id("E010"),
                "delete from TAM_Shifttemplate where Shifttemplate_Name = 'SHTEST'")
        End Try
    End Sub

    <Fact>
    Public Sub An_annual_refund_amount_goes_on_the_unpaid_row_of_its_period_or_adds_one()
        SqlServerFixture.Run("insert into TAP_RefundAnnal (PersonID, Year_, Month_, Period_, Status, Money_Refund, fL1) select PersonID, 2026, 12, 1, 0, 100, 'kept' from PNT_Person where PersonCode = 'E010'",
            "insert into TAP_RefundAnnal (PersonID, Year_, Month_, Period_, Status, Money_Refund) select PersonID, 2026, 12, 1, 1, 50 from PNT_Person where PersonCode = 'E010'")
        Assert.Equal("2 / 3", ImportFrom(Of frmAnnalRefund, FrmLoadAnnualMic)(ModulBut.Company.Mic, "CommandBarButtonItem465", "Button2",
            "code,year,month,period,amount" & vbCrLf & "E010,2026,12,1,1500.5" & vbCrLf & "E010,2026,11,1,700" & vbCrLf & "X999,2026,12,1,1"))
        Dim rows As DataTable = SqlServerFixture.Table("select Month_, Status, Money_Refund, fL1 from TAP_RefundAnnal where PersonID = (select PersonID from PNT_Person where PersonCode = 'E010') order by Month_, Status")
        Assert.Equal("11 0 700 ,12 0 1500.5 kept,12 1 50 ", String.Join(",", rows.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2) & " " & r(3))))
    End Sub

    <Fact>
    Public Sub The_refund_run_takes_an_employee_without_a_pass_date()
        Dim keep As Integer = LoginTime.TypeProcess
        SqlServerFixture.Run("insert into PNM_Level (LevelCode) values ('E010')",
            "update PNT_Person set StartDate = '2020-01-01', TypeProcessSalary = 'M', LevelID = (select max(LevelID) from PNM_Level where LevelCode = 'E010') where PersonCode = 'E010'",
            "insert into TAP_DataTime (PersonID) select PersonID from PNT_Person where PersonCode = 'E010'")
        LoginTime.TypeProcess = ModulBut.Company.Mic
        Try
            Using screen As frmAnnalRefund = Ui.Open(Of frmAnnalRefund)(db.Main, "CommandBarButtonItem465")
                screen.Button1.PerformClick()
                screen.CCMN1.Value = New Date(2026, 12, 1)
                screen.CCMN2.Value = 12
                screen.CCMN3.Text = "1"
                screen.Button7.PerformClick()
            End Using
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAP_RefundAnnal where Year_ = 2026 and Month_ = 12 and Period_ = 1 and Status = 0 and PersonID = " & Ui.Id("E010"))))
        Finally
            LoginTime.TypeProcess = keep
            SqlServerFixture.Run("delete from TAP_DataTime where PersonID = " & Ui.Id("E010"), "delete from PNM_Level where LevelCode = 'E010'")
        End Try
    End Sub

    <Fact>
    Public Sub A_scan_from_the_file_is_added_once()
        ' -101: the FingerScult reader's customer, whose time import screen shows the file import (frmImportTime.MachineFileImport.vb).
        Assert.Equal("2 / 2", ImportFrom(Of frmImportTime, frmImportTimeJalvodor)(-101, "CommandBarButtonItem19", "Button3",
            "card,date,time,machine" & vbCrLf & "C010,2026-12-01,07.55,M1" & vbCrLf & "C010,2026-12-01,07:55,M1"))
        Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAP_TimeInOut where ID_Card = 'C010' and DateInOut = '2026-12-01 07:55'")))
    End Sub

    <Fact>
    Public Sub Deleting_the_food_records_of_a_day_keeps_those_of_the_next_midnight()
        Dim hadConfig As Boolean = CInt(SqlServerFixture.Scalar("select count(*) from TAM_ConFigVelnoRio")) > 0
        SqlServerFixture.Run("insert into tmpFandT_Food (PersonID, Date_, Food_) select PersonID, '2026-12-10 12:00', 1 from PNT_Person where PersonCode = 'E010'",
            "insert into tmpFandT_Food (PersonID, Date_, Food_) select PersonID, '2026-12-11 00:00', 1 from PNT_Person where PersonCode = 'E010'")
        Try
            Ui.WhileShown(Of frmImportVelnoRio)(Sub() Ui.Click(db.Main, "CommandBarButtonItem283"),
                                                Sub(f)
                                                    f.Button4.PerformClick()
                                                    f.ccb1.Value = #12/10/2026#
                                                    f.ccb2.Value = #12/10/2026#
                                                    f.Button5.PerformClick()
                                                End Sub)
            Dim left As DataTable = SqlServerFixture.Table("select Date_ from tmpFandT_Food where PersonID = " & Ui.Id("E010"))
            Assert.Equal({#12/11/2026#}, left.Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0))).ToArray())
        Finally
            SqlServerFixture.Run("delete from tmpFandT_Food where PersonID = " & Ui.Id("E010"))
            If Not hadConfig Then SqlServerFixture.Run("delete from TAM_ConFigVelnoRio")
        End Try
    End Sub

    <Fact>
    Public Sub A_schedule_import_over_a_planned_month_writes_each_days_shift_in_its_own_column()
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, FnameE, CompanyID, ResignStatus, chkDeletePerson) values ('WS011', 'Wing', " & LoginTime.ID_Company & ", 1, 1)",
            "insert into TAM_Work (Work_Year, work_Month, PersonID, DS1) values (2024, 3, " & Ui.Id("WS011") & ", 'OLD')",
            "insert into TAM_Shifttemplate (Shifttemplate_Name, Id_Company) values ('WSTEST', " & LoginTime.ID_Company & ")",
            "insert into TAM_ShifttemplateDetail (ID_Shifttemplate, Work_Year, work_Month, DS1, DS2, DS3) select max(ID_Shifttemplate), 2024, 3, 'D1', 'D2', 'D3' from TAM_Shifttemplate")
        ' The import lists its lines beside the program and shows them with notepad.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-sched-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, "schedassign.txt")
        IO.File.WriteAllText(file, "WSTEST         20240301WS011WIN   20240301        ")
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 137
        Try
            WithNotepad(folder, Sub() Ui.WhileShown(Of frmImportWingSpan)(Sub() Ui.Click(db.Main, "CommandBarButtonItem458"),
                                                                         Sub(f) Ui.ChooseFile(file, Sub() f.Button6.PerformClick())))
            Dim row As DataRow = SqlServerFixture.Table("select DS1, DS2, DS3, CKH1, DB1 from TAM_Work where PersonID = " & Ui.Id("WS011")).Rows(0)
            Assert.Equal("D1 D2 D3 False ", String.Join(" ", row.ItemArray.Select(Function(x) x & "")))
        Finally
            LoginTime.TypeProcess = keep
            IO.Directory.Delete(folder, True)
            SqlServerFixture.Run("delete from TAM_ShifttemplateDetail where ID_Shifttemplate in (select ID_Shifttemplate from TAM_Shifttemplate where Shifttemplate_Name = 'WSTEST')",
                "delete from TAM_Shifttemplate where Shifttemplate_Name = 'WSTEST'", "delete from TAM_Work where PersonID = " & Ui.Id("WS011"), "delete from PNT_Person where PersonCode = 'WS011'")
        End Try
    End Sub

    <Fact>
    Public Sub An_OT_line_with_an_unreadable_date_is_listed_and_the_next_lines_are_taken()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-ot-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, "ot.csv")
        IO.File.WriteAllText(file, "E010,E,15/12/2026,17:05,20:05,03:00" & vbCrLf & "E010,E,2026-12-15,17:05,20:05,03:00" & vbCrLf)
        ' The import lists the lines it cannot take beside the program and shows them with notepad.
        Try
            WithNotepad(folder, Sub() Ui.WhileShown(Of frmImportExcelOT)(Sub() Ui.Click(db.Main, "CommandBarButtonItem137"),
                                                                        Sub(f)
                                                                            f.RadioButton1.Checked = True
                                                                            Ui.ChooseFile(file, AddressOf f.Button1.PerformClick)
                                                                        End Sub))
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAP_OTNormal where PersonID = " & Ui.Id("E010"))))
        Finally
            IO.Directory.Delete(folder, True)
            SqlServerFixture.Run("delete from TAP_OTNormal where PersonID = " & Ui.Id("E010"))
        End Try
    End Sub

    <Fact>
    Public Sub Answering_no_to_the_automatic_iClock_import_writes_no_setting()
        Dim hive As RegistryKey = If(ckRegistry.ck_type_Registry = 0, Registry.LocalMachine, Registry.CurrentUser)
        Dim kept As Object
        Using k As RegistryKey = hive.CreateSubKey("Software\Tiger\HR")
            kept = k.GetValue("ckProgramIclock")
        End Using
        Ui.Agree = False
        Try
            Ui.WhileShown(Of frmImportIClock)(Sub() Ui.Click(db.Main, "CommandBarButtonItem443"),
                                              Sub(f)
                                                  f.TextBox1.Text = "5"
                                                  f.CheckBox1.Checked = True
                                                  Assert.False(f.CheckBox1.Checked)
                                              End Sub)
            Using k As RegistryKey = hive.OpenSubKey("Software\Tiger\HR")
                Assert.Equal(kept & "", k.GetValue("ckProgramIclock") & "")
            End Using
        Finally
            Ui.Agree = True
            Using k As RegistryKey = hive.CreateSubKey("Software\Tiger\HR")
                If kept Is Nothing Then k.DeleteValue("ckProgramIclock", False) Else k.SetValue("ckProgramIclock", kept)
            End Using
        End Try
    End Sub

    ''' <summary>Runs the import with the TmpFileTime folder beside the program and, on the PATH, a notepad in folder that does nothing.</summary>
    Private Shared Sub WithNotepad(ByVal folder As String, ByVal import As Action)
        Dim errors As String = IO.Path.Combine(Application.StartupPath, "TmpFileTime")
        Dim madeErrors As Boolean = Not IO.Directory.Exists(errors)
        IO.Directory.CreateDirectory(errors)
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        IO.File.WriteAllText(IO.Path.Combine(folder, "notepad.exe"), "#!/bin/sh" & vbLf)
        Process.Start("chmod", "+x '" & folder & "/notepad.exe'").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & IO.Path.PathSeparator & path)
        Try
            import()
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
            If madeErrors Then IO.Directory.Delete(errors, True)
        End Try
    End Sub

    ''' <summary>A WORKSCHED line of seven blank days: the template name, its first and last day (yyyyMMdd) and its day count.</summary>
    Private Shared Function WorkSched(ByVal name As String, ByVal first As String, ByVal last As String, ByVal days As Integer) As String
        Dim line As String = name.PadRight(15) & first & last & Space(6) & CStr(days).PadLeft(5)
        For d As Integer = 1 To 7
            line &= CStr(d).PadLeft(3) & Space(12)
        Next
        Return line & Space(3)
    End Function

    <Fact>
    Public Sub A_worksched_line_with_an_impossible_date_is_logged_and_the_next_line_is_still_saved()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-worksched-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, "worksched.txt")
        IO.File.WriteAllLines(file, {WorkSched("WSBAD", "20261341", "20261347", 7), WorkSched("WSGOOD", "20261201", "20261207", 7)})
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 137
        Try
            Ui.Messages.Clear()
            WithNotepad(folder, Sub() Ui.WhileShown(Of frmImportWingSpan)(Sub() Ui.Click(db.Main, "CommandBarButtonItem458"),
                                                                         Sub(f) Ui.ChooseFile(file, Sub() f.Button5.PerformClick())))
            Assert.Contains("Convert WORKSCHED Error", Ui.Messages)
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAM_ShifttemplateDetail where Work_Year = 2026 and work_Month = 12 and ID_Shifttemplate in (select ID_Shifttemplate from TAM_Shifttemplate where Shifttemplate_Name = 'WSGOOD')")))
        Finally
            LoginTime.TypeProcess = keep
            IO.Directory.Delete(folder, True)
            SqlServerFixture.Run("delete from TAM_ShifttemplateDetail where ID_Shifttemplate in (select ID_Shifttemplate from TAM_Shifttemplate where Shifttemplate_Name in ('WSBAD', 'WSGOOD'))",
                "delete from TAM_Shifttemplate where Shifttemplate_Name in ('WSBAD', 'WSGOOD')")
        End Try
    End Sub

    <Fact>
    Public Sub An_absence_line_of_another_kind_takes_no_form_code_or_days_from_the_line_before()
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, FnameE, CompanyID, ResignStatus, chkDeletePerson) values ('WS012', 'Wing', " & LoginTime.ID_Company & ", 1, 1)")
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-absence-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, "absencecode.txt")
        ' a sick day (kind A, one day) and then a day of kind T, for which the import sets no form code or days
        IO.File.WriteAllLines(file, {"WS012WIN202612010A71100       ", "WS012WIN202612020T71100       "})
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 137
        Try
            WithNotepad(folder, Sub() Ui.WhileShown(Of frmImportWingSpan)(Sub() Ui.Click(db.Main, "CommandBarButtonItem458"),
                                                                         Sub(f) Ui.ChooseFile(file, Sub() f.Button4.PerformClick())))
            Dim rows As DataTable = SqlServerFixture.Table("select Leave_type, Leave_DateTotal from TAP_LeaveForm where PersonID = " & Ui.Id("WS012") & " order by Leave_DateS")
            Assert.Equal("1 1,0 0", String.Join(",", rows.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))))
        Finally
            LoginTime.TypeProcess = keep
            IO.Directory.Delete(folder, True)
            SqlServerFixture.Run("delete from TAP_LeaveForm where PersonID = " & Ui.Id("WS012"), "delete from PNT_Person where PersonCode = 'WS012'")
        End Try
    End Sub

    <Fact>
    Public Sub An_off_day_on_the_first_of_a_month_without_the_previous_month_is_not_marked_as_moved()
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, FnameE, CompanyID, ResignStatus, chkDeletePerson) values ('WS013', 'Wing', " & LoginTime.ID_Company & ", 1, 1)")
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-reschedule-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, "reschedule.txt")
        ' an OFF day takes the shift of the day before, here 30 November, of which there is no work row
        IO.File.WriteAllLines(file, {"WS013WIN20261201OFF OFF "})
        Try
            WithNotepad(folder, Sub() Ui.WhileShown(Of frmImportWingSpan_New)(Sub() Ui.Click(db.Main, "ToolStripMenuItem20"),
                                                                             Sub(f) Ui.ChooseFile(file, Sub() f.Button8.PerformClick())))
            Dim row As DataRow = SqlServerFixture.Table("select DS1, CKH1 from TAM_Work where Work_Year = 2026 and work_Month = 12 and PersonID = " & Ui.Id("WS013")).Rows(0)
            Assert.Equal(" False", row(0) & " " & row(1))
        Finally
            IO.Directory.Delete(folder, True)
            SqlServerFixture.Run("delete from TAM_Work where PersonID = " & Ui.Id("WS013"), "delete from PNT_Person where PersonCode = 'WS013'")
        End Try
    End Sub
    <Fact>
    Public Sub Saving_a_blank_month_over_a_work_row_clears_its_overtime_flags()
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, FnameE, CompanyID, ResignStatus, chkDeletePerson) values ('WS014', 'Wing', " & LoginTime.ID_Company & ", 1, 1)",
            "insert into TAM_Work (Work_Year, work_Month, PersonID, DS1, CKOTDS1, CKOTDB1) values (2026, 11, " & Ui.Id("WS014") & ", 'A1', 1, 1)")
        Try
            Dim work As New TAM_Work("2026", "11") With {.xIsBlank = True}
            Assert.False(work.Data_SaveTime("WS014" & New String(","c, 31), ""), work.TEmpSt)
            Dim row As DataRow = SqlServerFixture.Table("select CKOTDS1, CKOTDB1 from TAM_Work where Work_Year = 2026 and work_Month = 11 and PersonID = " & Ui.Id("WS014")).Rows(0)
            Assert.Equal("False False", row(0) & " " & row(1))
        Finally
            SqlServerFixture.Run("delete from TAM_Work where PersonID = " & Ui.Id("WS014"), "delete from PNT_Person where PersonCode = 'WS014'")
        End Try
    End Sub
End Class
