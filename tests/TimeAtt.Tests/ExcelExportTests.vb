Imports ClosedXML.Excel

''' <summary>
''' The report form's Excel export of the makers at work (main menu "Export Excel รายชื่อ Maker มาทำงาน",
''' process type 381) on the program's schema: the day's approved OT requests become the workbook's rows.
''' </summary>
<Collection("db")>
Public Class ExcelExportTests
    Public Sub New(ByVal db As SqlServerFixture)
    End Sub

    <Fact>
    Public Sub Makers_at_work_export_writes_the_days_approved_OT_rows()
        Dim keepSql As String = ModulClass.sqlcon
        Dim keepType As Integer = LoginTime.TypeProcess
        Dim before As New HashSet(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.xlsx"))
        Try
            Dim b As New SqlConnectionStringBuilder(keepSql) With {.InitialCatalog = "TimeAttMain"}
            ModulClass.sqlcon = b.ConnectionString
            Sys.sqlcon = ModulClass.sqlcon
            Dim company As Integer = 77
            LoginTime.ID_Company = company
            LoginTime.TypeProcess = 381
            Using c As New SqlConnection(ModulClass.sqlcon)
                c.Open()
                ' The note column comes with the program's database update; added here when that has not run.
                Try
                    Using cmd As New SqlCommand("alter table TAP_OTNormal add OT_comment nvarchar(250) null", c) : cmd.ExecuteNonQuery() : End Using
                Catch ex As SqlException
                End Try
                For Each q In {"insert into PNM_Cmb1 (Cmb1NameT, Cmb1Code) values ('Plant', 'X1')",
                               "insert into PNM_Cmb2 (Cmb2NameT, Cmb2Code) values ('Packing', 'X2')",
                               "insert into PNM_Initial (InitialT) values ('Mr.')",
                               "insert into TAM_JobOT (id_Company, Job_Name) values (77, 'Maker Alpha')",
                               "insert into PNT_Person (PersonCode, FnameT, LnameT, ResignStatus, chkDeletePerson, CompanyID, Cmb1ID, Cmb2ID, InitialID) values ('X001', 'Anan', 'Dee', 1, 1, 77, (select max(Cmb1ID) from PNM_Cmb1), (select max(Cmb2ID) from PNM_Cmb2), (select max(InitialID) from PNM_Initial))",
                               "insert into TAP_OTNormal (PersonID, OT_Date, OT_TimeS, OT_TimeE, TypeOT, Approve, StatusDel, ID_JobOT) values ((select max(PersonID) from PNT_Person), '2026-12-01', '17:00', '19:30', 'E', 'A', 0, (select max(ID_JobOT) from TAM_JobOT))",
                               "insert into TAP_OTNormal (PersonID, OT_Date, OT_TimeS, OT_TimeE, TypeOT, Approve, StatusDel, ID_JobOT) values ((select max(PersonID) from PNT_Person), '2026-12-01', '20:00', '21:00', 'E', 'N', 0, (select max(ID_JobOT) from TAM_JobOT))",
                               "insert into TAP_OTNormal (PersonID, OT_Date, OT_TimeS, OT_TimeE, TypeOT, Approve, StatusDel, ID_JobOT) values ((select max(PersonID) from PNT_Person), '2026-12-05', '17:00', '19:00', 'E', 'A', 0, (select max(ID_JobOT) from TAM_JobOT))"}
                    Using cmd As New SqlCommand(q, c) : cmd.ExecuteNonQuery() : End Using
                Next
            End Using

            Using f As New FrmReport With {.rpt_Name = "ExportExcel_Melrato_byMaker", .Code_Report = "2022"}
                f.Show()
                Application.DoEvents()
                f.ccb1.Value = #12/1/2026#
                f.ckL1.Checked = True
                f.ckL2.Checked = False
                f.ckL3.Checked = False
                Try
                    f.Button1.PerformClick()
                Catch ex As ComponentModel.Win32Exception
                    ' The saved workbook is handed to the program registered for .xlsx; there is none here.
                End Try
            End Using

            Dim made = IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.xlsx").Where(Function(x) Not before.Contains(x)).ToList()
            Assert.Single(made)
            Using wb As New XLWorkbook(made(0))
                Dim ws = wb.Worksheet(1)
                Assert.Equal("Maker", ws.Cell("A2").GetString())
                Assert.Equal("Maker Alpha", ws.Cell("A3").GetString())
                Assert.Equal("01/12/2026", ws.Cell("C3").GetString())
                Assert.Equal("Mr.Anan Dee", ws.Cell("F3").GetString())
                Assert.Equal("Packing", ws.Cell("G3").GetString())
                Assert.True(ws.Cell("A4").IsEmpty())
            End Using
        Finally
            LoginTime.TypeProcess = keepType
            ModulClass.sqlcon = keepSql
            Sys.sqlcon = keepSql
        End Try
    End Sub
End Class
