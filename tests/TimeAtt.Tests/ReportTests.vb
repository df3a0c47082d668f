Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

''' <summary>
''' The report menu's jobs on the fixture's database with a few processed days (the rows the day process
''' writes, put in here): Preview of a report item shows the viewer with the rows of those days, ordered by
''' the grouping a new database ships with; the Word merge fills a template through the CPerson data source.
''' </summary>
<Collection("db")>
Public Class ReportTests
    Private Shared s_Made As Boolean
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
        If s_Made Then Return
        s_Made = True
        Dim masters As New List(Of String)
        For i As Integer = 1 To 6
            masters.Add(String.Format("insert into PNM_Cmb{0} (Cmb{0}Code, Cmb{0}NameT, Cmb{0}NameE) values ('RA', 'Line A', 'Line A')", i))
        Next
        masters.Add("insert into PNM_Cmb1 (Cmb1Code, Cmb1NameT, Cmb1NameE) values ('RB', 'Line B', 'Line B')")
        masters.Add("insert into PNM_Initial (InitialT, InitialE) values ('นาย', 'Mr.')")
        masters.Add("insert into PNM_Position (PositionCode, PositionNameT, PositionNameE) values ('RP', 'Operator', 'Operator')")
        masters.Add("insert into TAM_Leave (Leave_NameT, Leave_NameE, Leave_Code) values ('ลาป่วย', 'Sick', 'S')")
        SqlServerFixture.Run(masters.ToArray())
        ' R001 is in line B and R002 in line A, so the grouping by the first level lists R002 first.
        Person("R001", "C9001", "Somchai", "RB")
        Person("R002", "C9002", "Suda", "RA")
        SqlServerFixture.Run(
            "insert into TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, StatusDel) values ('C9001', '2025-03-03 07:55', 1, 0)",
            "insert into TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, StatusDel) values ('C9001', '2025-03-03 17:05', 2, 0)",
            "insert into TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, StatusDel) values ('C9001', '2025-03-04 08:20', 1, 0)",
            "insert into TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, StatusDel) values ('C9001', '2025-03-04 17:00', 2, 0)",
            "insert into TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, StatusDel) values ('C9001', '2025-03-06 07:50', 1, 0)",
            "insert into TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, StatusDel) values ('C9001', '2025-03-06 19:30', 2, 0)",
            "insert into TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, StatusDel) values ('C9002', '2025-03-03 08:00', 1, 0)",
            "insert into TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, StatusDel) values ('C9002', '2025-03-03 17:00', 2, 0)",
            "insert into TAP_OTNormal (PersonID, OT_Date, OT_TimeS, OT_TimeE, OT_TotalTime, TypeOT, Approve, StatusDel) values (" & Id("R001") & ", '2025-03-06', '17:00', '19:30', 2.5, 'E', 'A', 0)",
            "insert into TAP_LeaveForm (PersonID, ID_Leave, Leave_DateS, Leave_DateE, Leave_TimeTotal, Approve, StatusDel) values (" & Id("R001") & ", (select max(ID_Leave) from TAM_Leave), '2025-03-05', '2025-03-05', 8, 'A', 0)")
        ' The processed days: normal, late 20 minutes, a day of sick leave, 2.5 hours OT, absent.
        Day("R001", "2025-03-03", "07:55", "17:05", "")
        Day("R001", "2025-03-04", "08:20", "17:00", "Late_TimeIn = 20")
        Day("R001", "2025-03-05", Nothing, Nothing, "LeaveD1 = 480, TLeaveD = 480")
        Day("R001", "2025-03-06", "07:50", "19:30", "OTH1 = 150")
        Day("R001", "2025-03-07", Nothing, Nothing, "C_DayAbs_D = 480, ckNo_TimeIn = 1, ckNo_TimeOut = 1")
        Day("R002", "2025-03-03", "08:00", "17:00", "")
    End Sub

    Private Shared Sub Person(ByVal code As String, ByVal card As String, ByVal name As String, ByVal line As String)
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, PersonCardID, FnameT, LnameT, FnameE, LnameE, ResignStatus, chkDeletePerson, CompanyID, StartDate, TypeProcessSalary, " &
            "Cmb1ID, Cmb2ID, Cmb3ID, Cmb4ID, Cmb5ID, Cmb6ID, InitialID, PositionID) values ('" & code & "', '" & card & "', '" & name & "', 'Dee', '" & name & "', 'Dee', 1, 1, 1, '2020-01-01', 'M', " &
            "(select max(Cmb1ID) from PNM_Cmb1 where Cmb1Code = '" & line & "'), (select max(Cmb2ID) from PNM_Cmb2), (select max(Cmb3ID) from PNM_Cmb3), (select max(Cmb4ID) from PNM_Cmb4), " &
            "(select max(Cmb5ID) from PNM_Cmb5), (select max(Cmb6ID) from PNM_Cmb6), (select max(InitialID) from PNM_Initial), (select max(PositionID) from PNM_Position))")
    End Sub

    ''' <summary>A day as the day process saves it: every count 0 but those named in others.</summary>
    Private Shared Sub Day(ByVal code As String, ByVal workDay As String, ByVal timeIn As String, ByVal timeOut As String, ByVal others As String)
        SqlServerFixture.Run("insert into TAM_TimeDay (PersonID, WorkDay, No_ofShift, ShiftCode, TimeIN, TimeOut, TypeOT, Late_TimeIn, Beforce_TimeOut, ckNo_TimeIn, ckNo_TimeOut, " &
            "OTH1, OTH2, OTH3, OTH4, OTH5, OTH6, LeaveI1, LeaveD1, TLeaveI, TLeaveD, C_DayAbs_D, C_DayInc_D, Ck_Day_Dec) values (" & Id(code) & ", '" & workDay & "', '1', 'D', " &
            If(timeIn Is Nothing, "null, null", "'" & timeIn & "', '" & timeOut & "'") & ", 'N', 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 480, 0)")
        If others <> "" Then SqlServerFixture.Run("update TAM_TimeDay set " & others & " where PersonID = " & Id(code) & " and WorkDay = '" & workDay & "'")
    End Sub

    ''' <summary>Clicks the report menu item, picks 3 to 7 March 2025 (and what choose picks) and Preview; gives back the report window.</summary>
    Private Function Preview(ByVal item As String, Optional ByVal choose As Action(Of FrmReport) = Nothing) As Form
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Ui.Messages.Clear()
        Ui.WhileShown(Of FrmReport)(Sub() Ui.Click(db.Main, item),
                                    Sub(f)
                                        f.ccb1.Value = #3/3/2025#
                                        f.ccb2.Value = #3/7/2025#
                                        If choose IsNot Nothing Then choose(f)
                                        f.Button1.PerformClick()
                                    End Sub)
        Dim v As Form = Application.OpenForms.OfType(Of FrmReportView)().LastOrDefault(Function(x) Not before.Contains(x))
        Assert.True(v IsNot Nothing, item & " showed no report: " & String.Join(vbLf, Ui.Messages))
        Return v
    End Function

    ''' <summary>The rows the report window's viewer shows for table, of this test's two people.</summary>
    Private Shared Function Rows(ByVal view As Form, ByVal table As String) As List(Of DataRow)
        Dim t As DataTable = Ui.Shown(view, table)
        Dim key As String = If(t.Columns.Contains("ID_Card"), "ID_Card", "PersonID")
        Dim mine As New List(Of String) From {"C9001", "C9002", SqlServerFixture.Scalar("select PersonID from PNT_Person where PersonCode = 'R001'").ToString(),
                                              SqlServerFixture.Scalar("select PersonID from PNT_Person where PersonCode = 'R002'").ToString()}
        Return t.Rows.Cast(Of DataRow)().Where(Function(r) mine.Contains(r(key).ToString())).ToList()
    End Function

    <Fact>
    Public Sub A_new_database_groups_the_raw_data_report_by_the_first_level()
        Dim v As Form = Preview("CommandBarButtonItem38")
        Assert.Empty(Ui.Messages)
        Assert.Equal(8, Rows(v, "TAP_TimeInOut").Count)
        Assert.Equal({"R002", "R001"}, Rows(v, "PNT_Person").Select(Function(r) r("PersonCode").ToString()).ToArray())
        v.Close()
    End Sub

    <Fact>
    Public Sub Daily_report_by_employee_shows_each_processed_day()
        Dim v As Form = Preview("CommandBarButtonItem41")
        Dim days As List(Of DataRow) = Rows(v, "TAM_TimeDay")
        v.Close()
        ' R002 (line A) before R001 (line B), each person's days in order.
        Assert.Equal({"2025-03-03", "2025-03-03", "2025-03-04", "2025-03-05", "2025-03-06", "2025-03-07"}, days.Select(Function(r) CDate(r("WorkDay")).ToString("yyyy-MM-dd")).ToArray())
    End Sub

    <Fact>
    Public Sub Daily_report_of_the_people_whose_position_is_like_a_pattern_shows_their_days()
        ' A row of the selection grid: position (column 9) like R%, the operator typed as a word.
        Dim v As Form = Preview("CommandBarButtonItem41", Sub(f)
                                                              Dim r As DataRow = f.ds_.Tables("TmpSelect").NewRow()
                                                              r("Col") = 9
                                                              r("Select2") = "like"
                                                              r("Begin") = "R%"
                                                              f.ds_.Tables("TmpSelect").Rows.Add(r)
                                                          End Sub)
        Dim days As List(Of DataRow) = Rows(v, "TAM_TimeDay")
        v.Close()
        Assert.Equal(6, days.Count)
    End Sub

    <Fact>
    Public Sub Monthly_summary_reads_each_processed_day_of_the_chosen_days()
        ' The menu passes the layout's name (rptTotalMonth) instead of a report name.
        Dim v As Form = Preview("ToolStripMenuItem52")
        Dim days As List(Of DataRow) = Rows(v, "TAM_TimeDay")
        v.Close()
        Assert.Equal(6, days.Count)
    End Sub

    <Fact>
    Public Sub Leave_report_shows_the_day_of_leave()
        Dim v As Form = Preview("CommandBarButtonItem63")
        Dim days As List(Of DataRow) = Rows(v, "TAM_TimeDay")
        v.Close()
        Assert.Equal(#3/5/2025#, CDate(Assert.Single(days)("WorkDay")))
    End Sub

    <Fact>
    Public Sub OT_report_by_employee_shows_the_day_of_OT()
        Dim v As Form = Preview("CommandBarButtonItem74")
        Dim days As List(Of DataRow) = Rows(v, "TAM_TimeDay")
        v.Close()
        Assert.Equal(150, CInt(Assert.Single(days)("OTH1")))
    End Sub
    <Fact>
    Public Sub Report_control_reads_its_query_through_the_CPerson_data_source()
        UseDataSource()
        Dim days As List(Of DataRow) = Nothing
        Ui.Messages.Clear()
        Ui.WhileShown(Of frmExportCP)(Sub() Ui.Click(db.Main, "ExportExcel_CP"),
                                      Sub(f)
                                          Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
                                          f.ccb1.Value = #3/3/2025#
                                          f.ccb2.Value = #3/7/2025#
                                          f.Button1.PerformClick()
                                          days = Rows(Application.OpenForms.Cast(Of Form)().Last(Function(x) Not before.Contains(x)), "SQLQuery")
                                      End Sub)
        Assert.Empty(Ui.Messages)
        Assert.Equal({"R002", "R001", "R001", "R001", "R001", "R001"}, days.Select(Function(r) r("PersonCode").ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub Excel_export_of_the_makers_at_work_shows_their_names()
        Dim keepType As Integer = LoginTime.TypeProcess
        Dim before As New HashSet(Of String)(Directory.GetFiles(Path.GetTempPath(), "*.xlsx"))
        Try
            ' The workbook exports of process type 381: the day's approved OT requests, one row each.
            LoginTime.TypeProcess = 381
            Ui.WhileShown(Of FrmReport)(Sub() Ui.Click(db.Main, "MenuExportExcel_Cattalor_byMaker"),
                                        Sub(f)
                                            f.ccb1.Value = #3/6/2025#
                                            Try
                                                f.Button1.PerformClick()
                                            Catch ex As ComponentModel.Win32Exception
                                                ' The saved workbook is handed to the program registered for .xlsx; there is none here.
                                            End Try
                                        End Sub)
        Finally
            LoginTime.TypeProcess = keepType
        End Try
        Dim made As String = Assert.Single(Directory.GetFiles(Path.GetTempPath(), "*.xlsx").Where(Function(x) Not before.Contains(x)))
        Using wb As New ClosedXML.Excel.XLWorkbook(made)
            Dim names = wb.Worksheet(1).Column("F").CellsUsed().Select(Function(c) c.GetString()).ToList()
            Assert.Contains("นายSomchai Dee", names)
        End Using
        File.Delete(made)
    End Sub

    <Fact>
    Public Sub Excel_export_of_the_makers_of_one_day_leaves_out_the_next_day()
        Dim keepType As Integer = LoginTime.TypeProcess
        Dim before As New HashSet(Of String)(Directory.GetFiles(Path.GetTempPath(), "*.xlsx"))
        Dim said As String = ""
        Try
            LoginTime.TypeProcess = 381
            ' 5 March alone: the only OT request is on the 6th.
            Ui.WhileShown(Of FrmReport)(Sub() Ui.Click(db.Main, "MenuExportExcel_Cattalor_byMaker"),
                                        Sub(f)
                                            f.ccb1.Value = #3/5/2025#
                                            f.ccb2.Value = #3/5/2025#
                                            Try
                                                said = Ui.Says(AddressOf f.Button1.PerformClick)
                                            Catch ex As ComponentModel.Win32Exception
                                            End Try
                                        End Sub)
        Finally
            LoginTime.TypeProcess = keepType
        End Try
        Dim made As String() = Directory.GetFiles(Path.GetTempPath(), "*.xlsx").Where(Function(x) Not before.Contains(x)).ToArray()
        For Each x As String In made
            File.Delete(x)
        Next
        Assert.Empty(made)
        Assert.Equal("ไม่พบข้อมูล", said)
    End Sub

    <Fact>
    Public Sub Word_merge_fills_a_template_from_the_CPerson_data_source()
        UseDataSource()
        Dim keepType As Integer = LoginTime.TypeProcess
        Dim casino As String = Path.Combine(Path.GetDirectoryName(GetType(frmDBF_WordTime).Assembly.Location), "Casino")
        Dim before As New HashSet(Of String)(Directory.GetFiles(Path.GetTempPath(), "*.docx"))
        ' The list of people goes to c:\Lanvavia, a folder made at setup (under Mono the path lands in the working folder).
        Dim lanvavia As String = Path.GetFullPath("c:/Lanvavia")
        Dim madeFolder As Boolean = Not Directory.Exists(lanvavia)
        Try
            Directory.CreateDirectory(lanvavia)
            ' The merge setup of process type 107: its templates are the .docx files in the Casino folder.
            LoginTime.TypeProcess = 107
            Directory.CreateDirectory(casino)
            Using doc As WordprocessingDocument = WordprocessingDocument.Create(Path.Combine(casino, "Card.docx"), DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
                doc.AddMainDocumentPart().Document = New Document(New Body(New Paragraph(
                    New Run(New Text("Code ") With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve}), New SimpleField With {.Instruction = " MERGEFIELD N6 "},
                    New Run(New Text(" from ") With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve}), New SimpleField With {.Instruction = " MERGEFIELD N11 "})))
            End Using
            Ui.Messages.Clear()
            Ui.WhileShown(Of frmDBF_WordTime)(Sub() Ui.Click(db.Main, "CommandBarButtonItem130"),
                                              Sub(f)
                                                  f.CalendarCombo1.Value = #3/3/2025#
                                                  f.Button6.PerformClick()
                                                  f.ComboBox1.Text = "Card.docx"
                                                  Try
                                                      f.Button10.PerformClick()
                                                  Catch ex As DllNotFoundException
                                                      ' The saved document is then opened through shell32, which Mono lacks.
                                                  Catch ex As EntryPointNotFoundException
                                                  End Try
                                              End Sub)
            Assert.Empty(Ui.Messages)
            ' The merged document is saved under a new name in the temp folder.
            Using doc As WordprocessingDocument = WordprocessingDocument.Open(Assert.Single(Directory.GetFiles(Path.GetTempPath(), "*.docx").Where(Function(x) Not before.Contains(x))), False)
                Assert.Contains("Code R001 from 03/Mar/25", doc.MainDocumentPart.Document.Body.InnerText)
            End Using
        Finally
            LoginTime.TypeProcess = keepType
            If Directory.Exists(casino) Then Directory.Delete(casino, True)
            For Each x As String In Directory.GetFiles(Path.GetTempPath(), "*.docx").Where(Function(d) Not before.Contains(d))
                File.Delete(x)
            Next
            If madeFolder Then Directory.Delete(lanvavia, True)
        End Try
    End Sub

    <Fact>
    Public Sub A_report_grouping_by_an_unnamed_level_shows_no_summary_of_the_grouping_before_it()
        ' The company names its first level only; the grouping by the second level comes after the one by the
        ' first that a new database ships with.
        Dim keep As String() = {LoginTime.L_Cmb1, LoginTime.L_Cmb2}
        LoginTime.L_Cmb1 = "Line" : LoginTime.L_Cmb2 = ""
        SqlServerFixture.Run("insert into TAM_GroupReport (ID_Company, Group1, Group2, Group3) values (" & LoginTime.ID_Company & ", '2', '', '')")
        Try
            Dim names As String() = Nothing
            Ui.WhileShown(Of FrmReport)(Sub() Ui.Click(db.Main, "CommandBarButtonItem38"),
                                        Sub(f) names = CType(f.mcc_GroupReport.DataSource, DataSet).Tables("TAM_GroupReport").Rows.Cast(Of DataRow)() _
                                                           .Select(Function(r) CStr(r("P_Name") & "")).ToArray())
            Assert.Equal({"1. Line", ""}, names)
        Finally
            LoginTime.L_Cmb1 = keep(0) : LoginTime.L_Cmb2 = keep(1)
            SqlServerFixture.Run("delete from TAM_GroupReport where Group1 = '2' and Group2 = '' and Group3 = ''")
        End Try
    End Sub

    <Fact>
    Public Sub Adding_from_an_empty_list_adds_nobody()
        Dim lanvavia As String = Path.GetFullPath("c:/Lanvavia")
        Dim madeFolder As Boolean = Not Directory.Exists(lanvavia)
        Try
            Directory.CreateDirectory(lanvavia)
            Ui.WhileShown(Of frmDBF_WordTime)(Sub() Ui.Click(db.Main, "CommandBarButtonItem130"),
                                              Sub(f)
                                                  ' No employee code lies between ZZ1 and ZZ2.
                                                  f.mccS_Emp.Text = "ZZ1"
                                                  f.mccE_Emp.Text = "ZZ2"
                                                  f.rdb_IDEmp.PerformClick()
                                                  f.Button1.PerformClick()
                                                  Assert.Equal(0, f.ListBox1.Items.Count)
                                              End Sub)
        Finally
            If madeFolder Then Directory.Delete(lanvavia, True)
        End Try
    End Sub
End Class
