Imports ClosedXML.Excel

''' <summary>
''' The makers-at-work Excel export (main menu "Export Excel รายชื่อ Maker มาทำงาน", process type 381):
''' the day's approved OT requests become the workbook's rows.
''' </summary>
<Collection("db")>
Public Class ExcelExportTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    <Fact>
    Public Sub Makers_at_work_export_writes_the_days_approved_OT_rows()
        Dim keepType As Integer = LoginTime.TypeProcess
        Dim before As New HashSet(Of String)(IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.xlsx"))
        SqlServerFixture.Run("insert into PNM_Cmb1 (Cmb1NameT, Cmb1Code) values ('Plant', 'X1')",
            "insert into PNM_Cmb2 (Cmb2NameT, Cmb2Code) values ('Packing', 'X2')",
            "insert into PNM_Initial (InitialT) values ('Mr.')",
            "insert into TAM_JobOT (id_Company, Job_Name) values (" & LoginTime.ID_Company & ", 'Maker Alpha')",
            "insert into PNT_Person (PersonCode, FnameT, LnameT, ResignStatus, chkDeletePerson, CompanyID, Cmb1ID, Cmb2ID, InitialID) values ('X001', 'Anan', 'Dee', 1, 1, " & LoginTime.ID_Company & ", (select max(Cmb1ID) from PNM_Cmb1), (select max(Cmb2ID) from PNM_Cmb2), (select max(InitialID) from PNM_Initial))",
            "insert into TAP_OTNormal (PersonID, OT_Date, OT_TimeS, OT_TimeE, TypeOT, Approve, StatusDel, ID_JobOT, OT_comment) values ((select max(PersonID) from PNT_Person), '2026-12-01', '17:00', '19:30', 'E', 'A', 0, (select max(ID_JobOT) from TAM_JobOT), 'mould')",
            "insert into TAP_OTNormal (PersonID, OT_Date, OT_TimeS, OT_TimeE, TypeOT, Approve, StatusDel, ID_JobOT) values ((select max(PersonID) from PNT_Person), '2026-12-01', '20:00', '21:00', 'E', 'N', 0, (select max(ID_JobOT) from TAM_JobOT))",
            "insert into TAP_OTNormal (PersonID, OT_Date, OT_TimeS, OT_TimeE, TypeOT, Approve, StatusDel, ID_JobOT) values ((select max(PersonID) from PNT_Person), '2026-12-05', '17:00', '19:00', 'E', 'A', 0, (select max(ID_JobOT) from TAM_JobOT))")
        Try
            LoginTime.TypeProcess = 381
            Ui.WhileShown(Of FrmReport)(Sub() Ui.Click(db.Main, "MenuExportExcel_Cattalor_byMaker"),
                                        Sub(f)
                                            f.ccb1.Value = #12/1/2026#
                                            f.ckL1.Checked = True
                                            f.ckL2.Checked = False
                                            f.ckL3.Checked = False
                                            Try
                                                f.Button1.PerformClick()
                                            Catch ex As ComponentModel.Win32Exception
                                                ' The saved workbook is handed to the program registered for .xlsx; there is none here.
                                            End Try
                                        End Sub)
        Finally
            LoginTime.TypeProcess = keepType
            SqlServerFixture.Run("delete from TAP_OTNormal where PersonID in (select PersonID from PNT_Person where PersonCode = 'X001')", "delete from PNT_Person where PersonCode = 'X001'")
        End Try

        Dim made = IO.Directory.GetFiles(IO.Path.GetTempPath(), "*.xlsx").Where(Function(x) Not before.Contains(x)).ToList()
        Assert.Single(made)
        Using wb As New XLWorkbook(made(0))
            Dim ws = wb.Worksheet(1)
            Assert.Equal("Maker|Maker Alpha|mould|01/12/2026|Mr.Anan Dee|Packing", ws.Cell("A2").GetString() & "|" & ws.Cell("A3").GetString() & "|" & ws.Cell("B3").GetString() & "|" & ws.Cell("C3").GetString() & "|" & ws.Cell("F3").GetString() & "|" & ws.Cell("G3").GetString())
            Assert.True(ws.Cell("A4").IsEmpty())
        End Using
        IO.File.Delete(made(0))
    End Sub
End Class
