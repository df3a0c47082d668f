''' <summary>
''' The main-menu items whose Click methods were joined open their windows, the command-line export
''' (TimeAtt.exe CYDELOR day EXPORT) writes its OT and diligence files, and the command-line import
''' (CYDELOR day IMPORT) takes in the leave files.
''' </summary>
<Collection("db")>
Public Class MenuItemTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    <Fact>
    Public Sub Joined_main_menu_items_open_their_forms()
        Dim items As New Dictionary(Of String, Type) From {
            {"ToolStripMenuItem31", GetType(FrmReport)}, {"ToolStripMenuItem35", GetType(frmImportQuavoRo)},
            {"MJ3", GetType(FrmReport)}, {"ToolStripMenuItem50", GetType(FrmReport)}, {"Norrabex_Food1", GetType(FrmReport)},
            {"ToolStripMenuItem40", GetType(frmImportShifrAero)}, {"ToolStripMenuItem42", GetType(frmImportLeave4)},
            {"ToolStripMenuItem43", GetType(frmUnfinish)}, {"ToolStripMenuItem44", GetType(frmCutOTTranfer)},
            {"ToolStripMenuItem45", GetType(frmCheckLoadFileF)}, {"MenuCar", GetType(frmsetCarNorrarix)},
            {"ToolStripMenuItem47", GetType(frmCKLeave_)}, {"OBTEREL2", GetType(frmGroupSickListNA)},
            {"OBTEREL3", GetType(frmExportZENNERO)}, {"mnu_security1", GetType(frm_ReportCostSecurity)},
            {"CommandBarButtonItem112", GetType(EV)},
            {"ToolStripMenuItem32", GetType(FrmReport)}, {"ToolStripMenuItem33", GetType(FrmReport)}, {"ToolStripMenuItem34", GetType(FrmReport)},
            {"ToolStripMenuItem36", GetType(FrmReport)}, {"MJ1", GetType(FrmReport)}, {"MJ2", GetType(FrmReport)}, {"MJ4", GetType(FrmReport)},
            {"MJ5", GetType(FrmReport)}, {"EvvivoActing", GetType(FrmReport)}, {"Norrabex_Food2", GetType(FrmReport)}, {"Norrabex_Food3", GetType(FrmReport)}}
        Dim failures As New List(Of String)
        ' Questions are answered No/Cancel: only opening is tried here.
        Ui.Agree = False
        Try
            For Each it In items
                Try
                    If Opened(it.Key, it.Value) Is Nothing Then failures.Add(it.Key & " opened no " & it.Value.Name)
                Catch ex As Exception
                    failures.Add(it.Key & ": " & ex.Message)
                End Try
            Next
        Finally
            Ui.Agree = True
        End Try
        Assert.True(failures.Count = 0, String.Join(vbLf, failures))
    End Sub

    ''' <summary>TimeAtt.exe CYDELOR (today) EXPORT, as the scheduled job runs it, on three people's day and diligence rows.</summary>
    <Fact>
    Public Sub The_command_line_export_writes_the_OT_and_diligence_files()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-sap-" & Guid.NewGuid().ToString("N"))
        Dim te As New Date(Now.Year, Now.Month, 10)
        SqlServerFixture.Run("INSERT INTO PNM_Level (LevelCode, LevelNameT) VALUES ('XL1', 'OT')", "INSERT INTO PNM_Level (LevelCode, LevelNameT) VALUES ('XL3', 'Diligence')",
            "INSERT INTO TAM_ConfigKIM (IDcompany, Shift1, Level1, Shift2, Level2, Level3, PathFile1, PathFile2) VALUES (1, 'XD', 'XL1', 'XN', 'XL2', 'XL3', '" & folder & "/ot', '" & folder & "/diligence')")
        For Each p As String() In {New String() {"EX001", "XL1"}, New String() {"EX002", "XL1"}, New String() {"EX003", "XL3"}}
            SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, LevelID) SELECT '" & p(0) & "', 'Name', '" & p(0) & "', 1, 1, 1, LevelID FROM PNM_Level WHERE LevelCode = '" & p(1) & "'",
                "INSERT INTO TAP_DataTime (PersonID) SELECT PersonID FROM PNT_Person WHERE PersonCode = '" & p(0) & "'")
        Next
        ' Day rows of the OT window (the 11th of last month to the 10th): 90 + 30 minutes of OT1 and 30 of OT2, 60 of OT5
        For Each d As String() In {New String() {"EX001", "9", "90", "30", "0"}, New String() {"EX001", "10", "30", "0", "0"}, New String() {"EX002", "10", "0", "0", "60"}}
            SqlServerFixture.Run("INSERT INTO TAM_TimeDay (PersonID, WorkDay, ShiftCode, Type_OT, OTH1, OTH2, OTH5) SELECT PersonID, '" & te.AddDays(CInt(d(1)) - 10).ToString("yyyy-MM-dd") & "', 'XD', 0, " & d(2) & ", " & d(3) & ", " & d(4) & " FROM PNT_Person WHERE PersonCode = '" & d(0) & "'")
        Next
        SqlServerFixture.Run("INSERT INTO TAP_Diligent (ID_Diligent, PersonID, Diligent_Year, Diligent_Month, Diligent_Period, B_Diligent) SELECT 9001, PersonID, " & Now.Year & ", " & Now.Month & ", 1, 500 FROM PNT_Person WHERE PersonCode = 'EX003'")
        Try
            RunCydelor("EXPORT")
            Dim ot As String() = IO.File.ReadAllLines(IO.Directory.GetFiles(folder & "/ot", "*.SAP").Single())
            Assert.Equal({"EX001|2110|2", "EX001|2112|0.5", "EX002|2113|1"}, ot.Where(Function(l) l.StartsWith("P2010")).Select(Function(l) l.Split("|"c)(1).Trim(""""c) & "|" & l.Split("|"c)(6).Trim(""""c) & "|" & l.Split("|"c)(19).Trim(""""c)))
            Assert.Equal("TRAIL|""5", ot.Last())
            ' each OT row's begin date (A8) is the window's first day, the 11th of last month
            Assert.All(ot.Where(Function(l) l.StartsWith("P2010")), Sub(l) Assert.Equal("""" & te.AddMonths(-1).AddDays(1).ToString("yyyyMMdd"), l.Split("|"c)(7)))
            Dim diligence As String() = IO.File.ReadAllLines(IO.Directory.GetFiles(folder & "/diligence", "*.SAP").Single())
            Assert.Equal({"P2010", """EX003", """3014", """500"}, diligence(1).Split("|"c).Where(Function(x, i) i = 0 Or i = 1 Or i = 6 Or i = 17))
            Assert.Equal("TRAIL|""3", diligence.Last())
        Finally
            ' The rows this test put in
            Dim people As String = "(SELECT PersonID FROM PNT_Person WHERE PersonCode IN ('EX001', 'EX002', 'EX003'))"
            SqlServerFixture.Run("DELETE FROM TAM_ConfigKIM WHERE IDcompany = 1", "DELETE FROM TAP_Diligent WHERE PersonID IN " & people, "DELETE FROM TAM_TimeDay WHERE PersonID IN " & people,
                "DELETE FROM TAP_DataTime WHERE PersonID IN " & people, "DELETE FROM PNT_Person WHERE PersonCode IN ('EX001', 'EX002', 'EX003')", "DELETE FROM PNM_Level WHERE LevelCode IN ('XL1', 'XL3')")
            If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' TimeAtt.exe CYDELOR (today) IMPORT: the customer's program (stubs/Symelin) is started on the configured
    ''' folder, then the leave .csv there is imported, its line for an unknown person logged, and the file kept in BkupData.
    ''' </summary>
    <Fact>
    Public Sub The_command_line_import_takes_in_the_leave_file_and_logs_its_bad_line()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-leave-" & Guid.NewGuid().ToString("N"))
        Dim logs As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmExportSymelin).Assembly.Location), "tmpImportLeave")
        Dim before As String() = If(IO.Directory.Exists(logs), IO.Directory.GetFiles(logs), {})
        SqlServerFixture.Run("INSERT INTO TAM_ConfigKIM (IDcompany, PathImportLeave) VALUES (1, '" & folder & "')", "INSERT INTO TAM_Leave (Leave_NameT, Leave_Code, ckLeaveAll) VALUES (N'ลากิจ', '97', 0)",
            "INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus) VALUES ('IM001', 'Name', 'IM001', 1, 1, 1)",
            "INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus) VALUES ('IM002', 'Name', 'IM002', 1, 1, 1)")
        IO.Directory.CreateDirectory(folder)
        ' person, document, leave code, saved, memo, leave type, from, to, days, time from, to, total, money type, 0 = add
        IO.File.WriteAllLines(IO.Path.Combine(folder, "leave.csv"), {"IM001,D1,97,2026-12-01,trip,1,2026-12-07,2026-12-07,1,  :,  :,  :,1,0",
            "IM002,D2,97,2026-12-01,home,1,2026-12-08,2026-12-09,2,  :,  :,  :,1,0", "IM999,D3,97,2026-12-01,who,1,2026-12-10,2026-12-10,1,  :,  :,  :,1,0"})
        Dim people As String = "(SELECT PersonID FROM PNT_Person WHERE PersonCode IN ('IM001', 'IM002'))"
        Try
            RunCydelor("IMPORT")
            Assert.Equal("IM001 2026-12-07 1 D1|IM002 2026-12-08 2 D2", String.Join("|", SqlServerFixture.Table("SELECT PersonCode, Leave_DateS, Leave_DateTotal, Document_No FROM TAP_LeaveForm INNER JOIN PNT_Person ON TAP_LeaveForm.PersonID = PNT_Person.PersonID " &
                "WHERE TAP_LeaveForm.PersonID IN " & people & " ORDER BY PersonCode").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & CDate(r(1)).ToString("yyyy-MM-dd") & " " & CDbl(r(2)) & " " & r(3))))
            Dim log As String = IO.Directory.GetFiles(logs).Except(before).Single()
            Assert.StartsWith("IM999,D3", IO.File.ReadAllLines(log).Single().TrimStart(ChrW(&HFEFF)))
            IO.File.Delete(log)
            Assert.Empty(IO.Directory.GetFiles(folder, "*.csv"))
            Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(folder, "BkupData"), "*-leave.csv"))
        Finally
            SqlServerFixture.Run("DELETE FROM TAP_LeaveForm WHERE PersonID IN " & people, "DELETE FROM PNT_Person WHERE PersonCode IN ('IM001', 'IM002')",
                "DELETE FROM TAM_Leave WHERE Leave_Code = '97'", "DELETE FROM TAM_ConfigKIM WHERE IDcompany = 1")
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' The search over every record (CommandBarButtonItem262), in English, takes an age and an address: an age or
    ''' place that nobody has shows an empty list. (A list with rows is not looked at: the grid stand-in, which has no
    ''' designer layout for this form, cannot give column 0 to the selection handler in English.)
    ''' </summary>
    <Fact>
    Public Sub The_search_of_all_records_takes_an_age_and_an_address()
        Dim keep As String = Lang
        Dim found As New List(Of Integer)
        Lang = "E"
        Try
            Dim f As frmSearchPersonAll = Ui.Open(Of frmSearchPersonAll)(db.Main, "CommandBarButtonItem262")
            Try
                For Each s As String() In {New String() {"8", "999"}, New String() {"9", "Nowhere"}}
                    f.ComboBox1.SelectedIndex = CInt(s(0))
                    f.txtSearch.Text = s(1)
                    f.Button1.PerformClick()
                    found.Add(CType(f.GridEX1.DataSource, DataView).Count)
                Next
            Finally
                f.Close()
            End Try
        Finally
            Lang = keep
        End Try
        Assert.Equal({0, 0}, found)
    End Sub

    ''' <summary>TimeAtt.exe CYDELOR (today) job, as the scheduled job starts it.</summary>
    Private Shared Sub RunCydelor(ByVal job As String)
        Using p As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(frmExportSymelin).Assembly.Location & """ CYDELOR " & Now.Day & " " & job) With {.UseShellExecute = False})
            If Not p.WaitForExit(180000) Then p.Kill()
        End Using
    End Sub

    ''' <summary>Clicks the item and gives back the window of type t that it opened (modal or not), closed again.</summary>
    Private Function Opened(ByVal name As String, ByVal t As Type) As Form
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim found As Form = Nothing
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) t.IsInstanceOfType(o) AndAlso Not before.Contains(o))
                                    If f IsNot Nothing AndAlso f.Modal Then found = f : f.Close()
                                End Sub
        closer.Start()
        Try
            Ui.Click(db.Main, name)
            Application.DoEvents()
        Finally
            closer.Stop()
        End Try
        If found Is Nothing Then found = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) t.IsInstanceOfType(o) AndAlso Not before.Contains(o))
        If found IsNot Nothing AndAlso Not found.IsDisposed Then found.Close()
        Return found
    End Function
End Class
