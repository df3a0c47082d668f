' Opens the report and tool windows behind the time-attendance menu items, with one Click handler
' per item bound through its Handles clause. Most handlers build a FrmReport, set rpt_Name,
' Code_Report and sometimes Case_, call LoginTime.Ck_ReportISO with the item's key and then show
' the form modally; others do the same through frmReportC and its _case field. The TAR15_4 to
' TAR15_9 handlers load a .rpt file from Reports\ReportTime under the startup path into
' FrmReportView, attach table data and fill its formula fields before showing it. Tool forms open
' either modally or as docked MDI children of this form, and a few handlers branch on
' LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase to pick a form or report code.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Janus.Windows.GridEX

Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmMainTelrovik
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs code "199" with Case_ 5. FrmReport gets the name, code and case as properties, so all
    ''' three must be set before ShowDialog, which blocks until the user closes the dialog.
    ''' </summary>
    Private Sub TAR6_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR6_4.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        LOCAL.Code_Report = "199"
        LOCAL.Case_ = 5
        LoginTime.Ck_ReportISO("TAR6_4")
        LOCAL.ShowDialog()
    End Sub
    ''' <summary>
    ''' Ck_ReportISO runs here before Case_ is set, unlike most handlers. The order of those two
    ''' steps varies across this file, but in every handler both come before ShowDialog.
    ''' </summary>
    Private Sub TAR7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR7.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานใบคำร้องขอทำโอที1
        LOCAL.Code_Report = "201"
        LoginTime.Ck_ReportISO("TAR7")
        LOCAL.Case_ = 1
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Leaves Case_ unassigned, so FrmReport keeps whatever default it holds. TAR8_2 and TAR8_3
    ''' follow the same pattern with codes "205" and "206".
    ''' </summary>
    Private Sub TAR8_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR8_1.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการขอโอทีปกติ
        LOCAL.Code_Report = "204"
        LoginTime.Ck_ReportISO("TAR8_1")
        LOCAL.ShowDialog()
    End Sub

    Private Sub TAR8_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR8_2.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการขอโอทีพิเศษ
        LOCAL.Code_Report = "205"
        LoginTime.Ck_ReportISO("TAR8_2")
        LOCAL.ShowDialog()
    End Sub

    Private Sub TAR8_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR8_3.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการขอโอทีอัตโนมัต
        LOCAL.Code_Report = "206"
        LoginTime.Ck_ReportISO("TAR8_3")
        LOCAL.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reuses the rpt_Name of TAR8_1 but with code "1993" and Case_ 2, so the two items differ only
    ''' by code and case.
    ''' </summary>
    Private Sub TAR8_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR8_4.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการขอโอทีปกติ
        LOCAL.Code_Report = "1993"
        LOCAL.Case_ = 2
        LoginTime.Ck_ReportISO("TAR8_4")
        LOCAL.ShowDialog()
    End Sub
    ''' <summary>
    ''' Pairs code "208" with Case_ 1. The sibling TAR9_2 uses code "209" and sets no case.
    ''' </summary>
    Private Sub TAR9_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR9_1.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการตั้งกะแยกตามเดือน
        LOCAL.Code_Report = "208"
        LOCAL.Case_ = 1
        LoginTime.Ck_ReportISO("TAR9_1")
        LOCAL.ShowDialog()
    End Sub
    Private Sub TAR9_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR9_2.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการตั้งกะแยกตามพนักงาน
        LOCAL.Code_Report = "209"
        LoginTime.Ck_ReportISO("TAR9_2")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets only rpt_Name, with no Code_Report or Case_, so both keep the defaults of FrmReport.
    ''' </summary>
    Private Sub TAR9_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR9_3.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการเปลี่ยนกะงาน
        LoginTime.Ck_ReportISO("TAR9_3")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' frmReportC names its case field _case rather than Case_. This item uses code "210" with
    ''' _case 3.
    ''' </summary>
    Private Sub TAR9_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR9_4.Click
        Dim LOCAL As New frmReportC
        LOCAL.Code_Report = "210"
        LOCAL._case = 3
        LoginTime.Ck_ReportISO("TAR9_4")
        LOCAL.ShowDialog()
    End Sub


    ''' <summary>
    ''' TAR10_1 and TAR10_2 share this rpt_Name and code "213". The only difference is that TAR10_2
    ''' sets Case_ 2 while this one leaves the default.
    ''' </summary>
    Private Sub TAR10_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR10_1.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานสรุปใบลางาน
        LOCAL.Code_Report = "213"
        LoginTime.Ck_ReportISO("TAR10_1")
        LOCAL.ShowDialog()
    End Sub

    Private Sub TAR10_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR10_2.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานสรุปใบลางาน
        LOCAL.Code_Report = "213"
        LOCAL.Case_ = 2
        LoginTime.Ck_ReportISO("TAR10_2")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens frmLeaveFrom with no properties set, though Ck_ReportISO still runs first with the
    ''' item's key.
    ''' </summary>
    Private Sub TAR10_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR10_3.Click
        Dim LOCAL As New frmLeaveFrom
        LoginTime.Ck_ReportISO("TAR10_3")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR10_4, TAR10_6 and TAR11 share this rpt_Name and differ by code and case: "217" with 21,
    ''' "2171" with 4111, and "220" with 1.
    ''' </summary>
    Private Sub TAR10_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR10_4.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการลาสะสม
        LOCAL.Code_Report = "217"
        LOCAL.Case_ = 21
        LoginTime.Ck_ReportISO("TAR10_4")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses code "2170" and sets no case.
    ''' </summary>
    Private Sub TAR10_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR10_5.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานตรวจสอบสิทธ์การงางาน
        LOCAL.Code_Report = "2170"
        LoginTime.Ck_ReportISO("TAR10_5")
        LOCAL.ShowDialog()
    End Sub

    Private Sub TAR10_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR10_6.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการลาสะสม
        LOCAL.Code_Report = "2171"
        LOCAL.Case_ = 4111
        LoginTime.Ck_ReportISO("TAR10_6")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Besides the shared name, code and case, this passes the menu item's own caption as C_Name,
    ''' so renaming TAR11.Text changes what the report form receives.
    ''' </summary>
    Private Sub TAR11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR11.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการลาสะสม
        LOCAL.Code_Report = "220"
        LOCAL.Case_ = 1
        LoginTime.Ck_ReportISO("TAR11")
        LOCAL.C_Name = TAR11.Text
        LOCAL.ShowDialog()
    End Sub

    Private Sub TAR12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR12.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานManHour
        LOCAL.Code_Report = "2241"
        LoginTime.Ck_ReportISO("TAR12")
        LOCAL.ShowDialog()
    End Sub

    Private Sub TAR13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR13.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานเบี้ยขยัน
        LOCAL.Code_Report = "225"
        LoginTime.Ck_ReportISO("TAR13")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Text is assigned after rpt_Name, so the dialog caption copies the report name that was just
    ''' set.
    ''' </summary>
    Private Sub TAR14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR14.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการโอนสิทธิ์พักร้อน
        LOCAL.Code_Report = "226"
        LoginTime.Ck_ReportISO("TAR14")
        LOCAL.Text = LOCAL.rpt_Name
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR15_1, TAR15_2, TAR15_3 and TAR15_5 all use frmReportC. Their codes are "232", "233",
    ''' "234" and "236", with _case 1, 2, 4 and 5. Within each handler the order of the two
    ''' assignments does not matter, since both come before ShowDialog.
    ''' </summary>
    Private Sub TAR15_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_1.Click
        Dim LOCAL As New frmReportC
        LOCAL.Code_Report = "232"
        LOCAL._case = 1
        LoginTime.Ck_ReportISO("TAR15_1")
        LOCAL.ShowDialog()
    End Sub

    Private Sub TAR15_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_2.Click
        Dim LOCAL As New frmReportC
        LOCAL._case = 2
        LOCAL.Code_Report = "233"
        LoginTime.Ck_ReportISO("TAR15_2")
        LOCAL.ShowDialog()
    End Sub

    Private Sub TAR15_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_3.Click
        Dim LOCAL As New frmReportC
        LOCAL.Code_Report = "234"
        LOCAL._case = 4
        LoginTime.Ck_ReportISO("TAR15_3")
        LOCAL.ShowDialog()
    End Sub
    ''' <summary>
    ''' Builds the time-rounding settings report directly. It loads rptCutTime.rpt into a new
    ''' ReportClass, reads the company's TAM_CutTime rows through Mydata, and reformats the first
    ''' row's comma-separated fields with CA_. Only then does it bind the table and set the formula
    ''' fields.
    ''' </summary>
    Private Sub TAR15_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_4.Click
        Dim Ds As New DataSet
        Dim Data As Mydata
        Data = New Mydata(adoConn, "", "")
        Dim LOCAL As New FrmReportView
        LOCAL._ReportFile = New ReportClass
        ' The path is built from Application.StartupPath, so the .rpt file must be deployed in
        ' Reports\ReportTime beside the executable.
        LOCAL._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\rptCutTime.rpt")
        LOCAL._ReportFile.Refresh()
        ' Fills Ds under the table name TAM_CutTime. That name must match the DataSet lookups
        ' below and the report's Database.Tables name used at SetDataSource.
        Data.GetDataset(Ds, "SELECT TAM_CutTime.*  FROM TAM_CutTime Where TAM_CutTime.ID_Company=" & LoginTime.ID_Company, "TAM_CutTime", False)
        ' Rewrites the fetched values in place before the table is bound at SetDataSource, so the
        ' report prints the formatted text rather than the raw comma lists. Only Rows(0) is used;
        ' a company with no TAM_CutTime row skips the loop and the report opens with no data. For
        ' each i from 1 to 8 the columns CutLate, CutBeforce and CutOT with _D, and CutLate,
        ' CutBeforce, CountLate and CountBeforce with _P, must exist.
        If Ds.Tables("TAM_CutTime").Rows.Count > 0 Then
        For i As Integer = 1 To 8
            Ds.Tables("TAM_CutTime").Rows(0)("CutLate" & i & "_D") = CA_(Ds.Tables("TAM_CutTime").Rows(0)("CutLate" & i & "_D"))
            Ds.Tables("TAM_CutTime").Rows(0)("CutLate" & i & "_P") = CA_(Ds.Tables("TAM_CutTime").Rows(0)("CutLate" & i & "_P"))
            Ds.Tables("TAM_CutTime").Rows(0)("CountLate" & i & "_P") = CA_(Ds.Tables("TAM_CutTime").Rows(0)("CountLate" & i & "_P"))

            Ds.Tables("TAM_CutTime").Rows(0)("CutBeforce" & i & "_D") = CA_(Ds.Tables("TAM_CutTime").Rows(0)("CutBeforce" & i & "_D"))
            Ds.Tables("TAM_CutTime").Rows(0)("CutBeforce" & i & "_P") = CA_(Ds.Tables("TAM_CutTime").Rows(0)("CutBeforce" & i & "_P"))
            Ds.Tables("TAM_CutTime").Rows(0)("CountBeforce" & i & "_P") = CA_(Ds.Tables("TAM_CutTime").Rows(0)("CountBeforce" & i & "_P"))

            Ds.Tables("TAM_CutTime").Rows(0)("CutOT" & i & "_D") = CA_(Ds.Tables("TAM_CutTime").Rows(0)("CutOT" & i & "_D"))
        Next
        End If
        ' Ck_ReportISO runs before T_TigerNo and T_ISONo are read into formulas, the same order
        ' every FrmReportView handler here keeps.
        LoginTime.Ck_ReportISO("TAR15_4")

        ' Each formula text is wrapped in single quotes so Crystal reads it as a string literal. A
        ' value containing a single quote would end that literal early, so the values must not
        ' contain one.
        LOCAL._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"
        ' Binds the in-memory DataTable after its row has been rewritten, so the report reads the
        ' formatted text produced by CA_.
        LOCAL._ReportFile.Database.Tables("TAM_CutTime").SetDataSource(Ds.Tables("TAM_CutTime"))
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งค่าการปัดเศษเวลา & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" & LoginTime.Lang & "'"

        LOCAL.ShowDialog()
    End Sub
    ''' <summary>
    ''' Turns a comma-separated value into a tab-spaced expression of its first three parts. For
    ''' "5,10,15", Split gives {"5","10","15"} and the result is "5" Tab "-" Tab "10" Tab "=" Tab
    ''' "15". Parts after the third are dropped. A value with fewer than two commas makes Lo(1) or
    ''' Lo(2) throw IndexOutOfRangeException, so every field passed in must hold at least three
    ''' parts.
    ''' </summary>
    Function CA_(ByVal a As String) As String
        Dim Lo() As String
        Lo = Split(a, ",")
        CA_ = Lo(0) & vbTab & "-" & vbTab & Lo(1) & vbTab & "=" & vbTab & Lo(2)
    End Function
    Private Sub TAR15_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_5.Click
        Dim LOCAL As New frmReportC
        LOCAL.Code_Report = "236"
        LOCAL._case = 5
        LoginTime.Ck_ReportISO("TAR15_5")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Unlike TAR15_4, this attaches data through the report's _Table method, passing a table name
    ''' and a SQL query for each table. TAM_PlateHoliday is queried for all rows, while TAM_Holiday
    ''' is filtered by LoginTime.ID_Company.
    ''' </summary>
    Private Sub TAR15_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_6.Click
        Dim LOCAL As New FrmReportView
        LOCAL._ReportFile = New ReportClass
        LOCAL._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\rptTAM_Holiday.rpt")
        LOCAL._ReportFile.Refresh()
        LOCAL._ReportFile._Table("TAM_PlateHoliday", "SELECT TAM_PlateHoliday.* FROM TAM_PlateHoliday")
        LOCAL._ReportFile._Table("TAM_Holiday", "SELECT TAM_Holiday.* FROM TAM_Holiday Where TAM_Holiday.ID_Company=" & LoginTime.ID_Company)

        ' The formula names TXT_ReportName, TXT_Company, Lang, TigerNo and ISONo are looked up by
        ' name in FormulaFields, so each must exist in the loaded .rpt.
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งวันหยุดประจำปี & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" & LoginTime.Lang & "'"
        LoginTime.Ck_ReportISO("TAR15_6")
        LOCAL._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"

        LOCAL.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same structure as TAR15_6, with one table, TAM_SETPayMent, filtered by company.
    ''' </summary>
    Private Sub TAR15_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_7.Click
        Dim LOCAL As New FrmReportView
        LOCAL._ReportFile = New ReportClass
        LOCAL._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\rptTAM_SETPayMent.rpt")
        LOCAL._ReportFile.Refresh()
        LOCAL._ReportFile._Table("TAM_SETPayMent", "SELECT TAM_SETPayMent.* FROM TAM_SETPayMent Where TAM_SETPayMent.ID_Company=" & LoginTime.ID_Company)
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" & LoginTime.Lang & "'"
        LoginTime.Ck_ReportISO("TAR15_7")
        LOCAL._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"

        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Unlike its siblings, this sets no Lang formula, and TAM_Leave is queried without a company
    ''' filter.
    ''' </summary>
    Private Sub TAR15_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_8.Click
        Dim LOCAL As New FrmReportView
        LOCAL._ReportFile = New ReportClass
        LOCAL._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\rptTAM_Leave.rpt")
        LOCAL._ReportFile.Refresh()
        LOCAL._ReportFile._Table("TAM_Leave", "SELECT TAM_Leave.* FROM TAM_Leave")
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานชื่อการลา & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        LoginTime.Ck_ReportISO("TAR15_8")
        LOCAL._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"

        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads TAM_Machine without a company filter, but sets Lang like TAR15_6 and TAR15_7.
    ''' </summary>
    Private Sub TAR15_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_9.Click
        Dim LOCAL As New FrmReportView
        LOCAL._ReportFile = New ReportClass
        LOCAL._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\rptTAM_Machine.rpt")
        LOCAL._ReportFile.Refresh()
        LOCAL._ReportFile._Table("TAM_Machine", "SELECT TAM_Machine.* FROM TAM_Machine")
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งค่าเครื่องรูดบัตร & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" & LoginTime.Lang & "'"
        LoginTime.Ck_ReportISO("TAR15_9")
        LOCAL._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        LOCAL._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"

        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Back to FrmReport with code "241". Ck_ReportISO runs before Code_Report is set, but LOCAL is
    ''' not passed to it, so LOCAL's properties only matter at ShowDialog.
    ''' </summary>
    Private Sub TAR15_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR15_10.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานการตังค่าประวัติพนักงาน
        LoginTime.Ck_ReportISO("TAR15_10")
        LOCAL.Code_Report = "241"
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' TA4_10 and TA4_11 are plain modal launches with no properties set and no Ck_ReportISO call.
    ''' </summary>
    Private Sub TA4_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_10.Click

        Dim LOCAL As New frmImportLeaveLotus
        LOCAL.ShowDialog()
    End Sub

    Private Sub TA4_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_11.Click
        Dim LOCAL As New frmExportData
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' For database type 56, frmDBFWordTime opens with case_ 1; TA4_13 sends the same type to the
    ''' same form with case_ 2, so case_ alone tells the two items apart. Every other type gets
    ''' frmDBF_WordTime.
    ''' </summary>
    Private Sub TA4_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_12.Click
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 56 Then
            Dim LOCAL As New frmDBFWordTime
            LOCAL.case_ = 1
            LOCAL.ShowDialog()
        Else
            Dim LOCAL0 As New frmDBF_WordTime
            LOCAL0.ShowDialog()
        End If


    End Sub

    ''' <summary>
    ''' Ck_ReportISO receives an empty key here, as it does in the other handlers whose items are
    ''' not keyed by a TAR code. This item uses code "105" with Case_ 3.
    ''' </summary>
    Private Sub TAR_ZaltaDex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR_ZaltaDex.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลดิบ
        LOCAL.Code_Report = "105"
        LoginTime.Ck_ReportISO("")
        LOCAL.Case_ = 3
        LOCAL.ShowDialog()
    End Sub
    ''' <summary>
    ''' Both branches open FrmReport and differ only in the literal rpt_Name: "wing1" for database
    ''' type 107 and "Working Record" otherwise. No code or case is set, and Ck_ReportISO is not
    ''' called.
    ''' </summary>
    Private Sub MNMileria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNMileria.Click
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 107 Then
            Dim LOCAL0 As New FrmReport
            LOCAL0.rpt_Name = "wing1"
            LOCAL0.ShowDialog()
        Else
            Dim LOCAL As New FrmReport
            LOCAL.rpt_Name = "Working Record"
            LOCAL.ShowDialog()
        End If

    End Sub
    ''' <summary>
    ''' Another minimal launch that sets only a literal rpt_Name.
    ''' </summary>
    Private Sub MN_LandaVel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MN_LandaVel.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = "Time Work Check Sheet"
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' The method name plays no part in wiring; the Handles clause binds it to TAR2_9. This handler
    ''' and the next two share code "118" and Case_ 3 and differ only in the rpt_Name literals
    ''' Pritara_AbNormal1 to Pritara_AbNormal3.
    ''' </summary>
    Private Sub รายงานผดปกตการบนทกเวลาผดปกตToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_9.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = "Pritara_AbNormal1"
        LOCAL.Code_Report = "118"
        LoginTime.Ck_ReportISO("")
        LOCAL.Case_ = 3
        LOCAL.ShowDialog()
    End Sub

    Private Sub รายงานผดปกตพกเกนเวลาToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_10.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = "Pritara_AbNormal2"
        LOCAL.Code_Report = "118"
        LOCAL.Case_ = 3
        LoginTime.Ck_ReportISO("")
        LOCAL.ShowDialog()
    End Sub

    Private Sub รายงานผดปกตพกนอยกวาเวลาToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_11.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = "Pritara_AbNormal3"
        LOCAL.Code_Report = "118"
        LOCAL.Case_ = 3
        LoginTime.Ck_ReportISO("")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Takes the report name from Report_Name qualified by ModulBut, paired with code "124" and
    ''' Case_ 11.
    ''' </summary>
    Private Sub รายงานรวมผดปกตToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_12.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = ModulBut.Report_Name.รายงานผิดปกติ
        LOCAL.Code_Report = "124"
        LOCAL.Case_ = 11
        LoginTime.Ck_ReportISO("")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' For database type 56, this opens frmDBFWordTime modally with case_ 2. Otherwise
    ''' frmCalService opens non-modally as an MDI child that fills this form. Setting MdiParent to
    ''' Me requires this form to be an MDI container, or WinForms throws ArgumentException.
    ''' </summary>
    Private Sub CalServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_13.Click
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 56 Then
            Dim LOCAL As New frmDBFWordTime
            LOCAL.case_ = 2
            LOCAL.ShowDialog()
        Else
            Dim LOCAL As New frmCalService
            LOCAL.MdiParent = Me
            LOCAL.Show()
            LOCAL.Dock = DockStyle.Fill
        End If


    End Sub

    ''' <summary>
    ''' Opens frmCkLeaveAll_New as a docked MDI child. Dock is set before Show here and after Show
    ''' in other handlers; either order leaves the child filling the client area.
    ''' </summary>
    Private Sub ตรวสสอบสทธการลาคงเหลอใชไปToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR10_7.Click
        Dim LOCAL As New frmCkLeaveAll_New
        LOCAL.MdiParent = Me
        LOCAL.Dock = DockStyle.Fill
        LoginTime.Ck_ReportISO("TAR10_5")
        LOCAL.Show()
    End Sub

    ''' <summary>
    ''' Opens a docked MDI child without a Ck_ReportISO call, the same as TA2_9, TA4_4_3 and
    ''' TA4_4_4.
    ''' </summary>
    Private Sub TA4_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_14.Click
        Dim LOCAL As New frmCutOTTranfer
        LOCAL.MdiParent = Me
        LOCAL.Show()
        LOCAL.Dock = DockStyle.Fill
    End Sub


    ''' <summary>
    ''' Uses the literal rpt_Name "TAP_ObmevikHoliday" with no code and an empty Ck_ReportISO key.
    ''' </summary>
    Private Sub รายงานการขอสลบToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR9_5.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = "TAP_ObmevikHoliday"
        LoginTime.Ck_ReportISO("")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' The handlers from TAR4_4 to TAR4_14, except TAR4_13, share this rpt_Name and pair codes with
    ''' cases out of sequence: 137→101, 138→102, 139→106, 140→107, 141→108, 142→109, 143→110,
    ''' 144→104, 145→103, 147→105. Case_ cannot be derived from the code, so these pairs must be
    ''' kept as written.
    ''' </summary>
    Private Sub DailyAttendanceStatisticToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_4.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "137"
        LOCAL.Case_ = 101
        LoginTime.Ck_ReportISO("TAR4_4")
        LOCAL.ShowDialog()
    End Sub

    Private Sub DailyAttendanceLateArrivalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_5.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "138"
        LOCAL.Case_ = 102
        LoginTime.Ck_ReportISO("TAR4_5")
        LOCAL.ShowDialog()
    End Sub

    Private Sub DailyAttendanceEarlyArrivalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_6.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "139"
        LOCAL.Case_ = 106
        LoginTime.Ck_ReportISO("TAR4_6")
        LOCAL.ShowDialog()
    End Sub

    Private Sub DailyAttendanceAbsentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_7.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "140"
        LOCAL.Case_ = 107
        LoginTime.Ck_ReportISO("TAR4_7")
        LOCAL.ShowDialog()
    End Sub

    Private Sub DailyAttendanceNotPunchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_8.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "141"
        LOCAL.Case_ = 108
        LoginTime.Ck_ReportISO("TAR4_8")
        LOCAL.ShowDialog()
    End Sub

    Private Sub DailyAttendancePunchOnDayOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_9.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "142"
        LOCAL.Case_ = 109
        LoginTime.Ck_ReportISO("TAR4_9")
        LOCAL.ShowDialog()
    End Sub

    Private Sub DailyAttendancePunchOnLeaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_10.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "143"
        LOCAL.Case_ = 110
        LoginTime.Ck_ReportISO("TAR4_10")
        LOCAL.ShowDialog()
    End Sub

    Private Sub DailyLeaveReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_11.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "144"
        LOCAL.Case_ = 104
        LoginTime.Ck_ReportISO("TAR4_11")
        LOCAL.ShowDialog()
    End Sub

    Private Sub DailyAttendanceLateEarlyAbsentNotPunchOvertimeLeaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_12.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "145"
        LOCAL.Case_ = 103
        LoginTime.Ck_ReportISO("TAR4_12")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR4_13 is the only item in that group that uses frmReportC, with code "146" and _case 41.
    ''' </summary>
    Private Sub WorkingShiftTableWithCommentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_13.Click
        Dim LOCAL As New frmReportC
        LOCAL.Code_Report = "146"
        LOCAL._case = 41
        LoginTime.Ck_ReportISO("TAR4_13")
        LOCAL.ShowDialog()
    End Sub

    Private Sub AttendanceStatisticForPayrollAllStatisticsPeriodToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_14.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        LOCAL.Code_Report = "147"
        LOCAL.Case_ = 105
        LoginTime.Ck_ReportISO("TAR4_14")
        LOCAL.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses a literal rpt_Name string instead of a Report_Name member, with code "1994" and no
    ''' case.
    ''' </summary>
    Private Sub TAR10_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR10_8.Click
        Dim LOCAL As New FrmReport
        LOCAL.rpt_Name = "ตรวจสอบโอทีสะสมเป็นวันหยุด"
        LOCAL.Code_Report = "1994"
        LoginTime.Ck_ReportISO("")
        LOCAL.ShowDialog()
    End Sub

    Private Sub TA2_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_9.Click
        Dim LOCAL As New frmTeltaRix
        LOCAL.MdiParent = Me
        LOCAL.Show()
        LOCAL.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Hands the whole action to WelnoVioChangeHoliday_Global with True; no form is opened here.
    ''' </summary>
    Private Sub TA4_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_15.Click
        Call WelnoVioChangeHoliday_Global(True)

    End Sub

    Private Sub การกำหนดพกรอนตามระดบToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_4_3.Click
        Dim LOCAL As New frmShiftSummer
        LOCAL.MdiParent = Me
        LOCAL.Show()
        LOCAL.Dock = DockStyle.Fill
    End Sub
    Private Sub TA4_4_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_4_4.Click
        Dim LOCAL As New FrmSummerCutTransfer
        LOCAL.MdiParent = Me
        LOCAL.Show()
        LOCAL.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Only Code_Report differs between the branches. Database type 57 gets the code ending in _57
    ''' and all others get "AVFIN". Both use Case_ 5, and neither calls Ck_ReportISO.
    ''' </summary>
    Private Sub TAR4_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_15.Click
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 57 Then
            Dim LOCAL As New FrmReport
            LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
            LOCAL.Code_Report = "ผลิตภัณฑ์อาหารเมอริทจำกัด_57"
            LOCAL.Case_ = 5
            LOCAL.ShowDialog()
        Else
            Dim LOCAL As New FrmReport
            LOCAL.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
            LOCAL.Code_Report = "AVFIN"
            LOCAL.Case_ = 5
            LOCAL.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' The caption comes from the menu item's text, and rpt_Name is the item key "TAR5_8" itself.
    ''' No code or case is set.
    ''' </summary>
    Private Sub TAR5_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_8.Click
        Dim LOCAL As New FrmReport

        LOCAL.Text = TAR5_8.Text
        LOCAL.rpt_Name = "TAR5_8"
        LoginTime.Ck_ReportISO("")
        LOCAL.ShowDialog()
    End Sub

End Class
