' Routes the main form's report menu clicks to report screens and tool forms. Most handlers create
' a new FrmReport or frmReportC, copy a report name, a report code and a case number onto it, and
' open it with ShowDialog. ShowDialog blocks the main form until that dialog closes, and each
' click starts from a fresh instance. Five handlers instead load a Crystal Reports .rpt file from
' Reports\ReportTime under the startup path, fill its tables and formula fields, and show it in
' FrmReportView. A few tool entries open other forms, either modally or as MDI children docked to
' fill this form. The CA_ helper reformats comma-separated rounding settings and is used only by
' the cut-time report.
Imports Microsoft.Win32
Imports System.Web
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient


Partial Public Class frmMainE_Plus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike TAR2_2 and TAR2_3, which share this report name, this entry leaves Case_ at whatever
    ''' FrmReport starts with.
    ''' </summary>
    Private Sub TAR2_1_Click(sender As Object, e As EventArgs) Handles TAR2_1.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานขาดงานติดต่อกัน
        FRP.Code_Report = "TAR2_1"
        FRP.ShowDialog()
    End Sub
    ''' <summary>
    ''' TAR2_2 and TAR2_3 send the same report name and the same code "114"; Case_ (2 versus 3) is
    ''' the only value that differs between them.
    ''' </summary>
    Private Sub TAR2_2_Click(sender As Object, e As EventArgs) Handles TAR2_2.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานขาดงานติดต่อกัน
        FRP.Code_Report = "114"
        FRP.Case_ = 2
        FRP.ShowDialog()
    End Sub

    Private Sub TAR2_3_Click(sender As Object, e As EventArgs) Handles TAR2_3.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานขาดงานติดต่อกัน
        FRP.Code_Report = "114"
        FRP.Case_ = 3
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets a report name and Case_ 1111 but no Code_Report. TAR2_8, TAR10_4, TAR10_6 and TAR11
    ''' reuse the same Report_Name member, each with its own code and case.
    ''' </summary>
    Private Sub TAR2_4_Click(sender As Object, e As EventArgs) Handles TAR2_4.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการลาสะสม
        FRP.Case_ = 1111
        FRP.ShowDialog()
    End Sub

    Private Sub TAR2_5_Click(sender As Object, e As EventArgs) Handles TAR2_5.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานสรุปผลการมาทำงาน
        FRP.Code_Report = "116"
        FRP.Case_ = 1
        FRP.ShowDialog()
    End Sub

    Private Sub TAR2_6_Click(sender As Object, e As EventArgs) Handles TAR2_6.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานสาย_ออกก่อน
        FRP.Code_Report = "119"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR2_7_Click(sender As Object, e As EventArgs) Handles TAR2_7.Click

        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการลางาน
        FRP.Code_Report = "120"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR2_8_Click(sender As Object, e As EventArgs) Handles TAR2_8.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการลาสะสม
        FRP.Code_Report = "127"
        FRP.Case_ = 8
        FRP.ShowDialog()
    End Sub

    Private Sub TAR3_1_Click(sender As Object, e As EventArgs) Handles TAR3_1.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        FRP.Code_Report = "134"
        FRP.Case_ = 1
        FRP.ShowDialog()
    End Sub

    Private Sub TAR3_2_Click(sender As Object, e As EventArgs) Handles TAR3_2.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.เปอร์เซ็นต์การมาทำงานของพนักงานรายบุคคล
        FRP.Code_Report = "135"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR4_1 uses the same report name as the FrmReport entries TAR4_4 to TAR4_14, but with code
    ''' "151" and Case_ 5.
    ''' </summary>
    Private Sub TAR4_1_Click(sender As Object, e As EventArgs) Handles TAR4_1.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "151"
        FRP.Case_ = 5
        FRP.ShowDialog()
    End Sub

    Private Sub TAR4_2_Click(sender As Object, e As EventArgs) Handles TAR4_2.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามวัน
        FRP.Code_Report = "158"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR4_3, TAR5_5 and TAR5_6 all send code "1890" under the same report name; only Case_
    ''' separates them (51112, 5111 and 5112).
    ''' </summary>
    Private Sub TAR4_3_Click(sender As Object, e As EventArgs) Handles TAR4_3.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        FRP.Case_ = 51112
        FRP.Code_Report = "1890"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR5_1 to TAR5_3 share TAR4_3's report name, but each has its own code (170, 171, 173) and
    ''' case (2, 1, 51).
    ''' </summary>
    Private Sub TAR5_1_Click(sender As Object, e As EventArgs) Handles TAR5_1.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        FRP.Code_Report = "170"
        FRP.Case_ = 2
        FRP.ShowDialog()
    End Sub

    Private Sub TAR5_2_Click(sender As Object, e As EventArgs) Handles TAR5_2.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        FRP.Code_Report = "171"
        FRP.Case_ = 1
        FRP.ShowDialog()
    End Sub

    Private Sub TAR5_3_Click(sender As Object, e As EventArgs) Handles TAR5_3.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        FRP.Code_Report = "173"
        FRP.Case_ = 51
        FRP.ShowDialog()
    End Sub

    Private Sub TAR5_4_Click(sender As Object, e As EventArgs) Handles TAR5_4.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานตรวจสอบการทำโอที
        FRP.Code_Report = "183"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR5_5_Click(sender As Object, e As EventArgs) Handles TAR5_5.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        FRP.Case_ = 5111
        FRP.Code_Report = "1890"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR5_6_Click(sender As Object, e As EventArgs) Handles TAR5_6.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        FRP.Case_ = 5112
        FRP.Code_Report = "1890"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR5_7_Click(sender As Object, e As EventArgs) Handles TAR5_7.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานโอทีตกเบิก
        FRP.Code_Report = "190"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR6_1_Click(sender As Object, e As EventArgs) Handles TAR6_1.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามพนักงาน
        FRP.Code_Report = "192"
        FRP.Case_ = 1
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR6_2 to TAR6_4 share one report name and differ by code (194, 196, 199) and by case (1, 2,
    ''' 5).
    ''' </summary>
    Private Sub TAR6_2_Click(sender As Object, e As EventArgs) Handles TAR6_2.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        FRP.Code_Report = "194"
        FRP.Case_ = 1
        FRP.ShowDialog()
    End Sub

    Private Sub TAR6_3_Click(sender As Object, e As EventArgs) Handles TAR6_3.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        FRP.Code_Report = "196"
        FRP.Case_ = 2
        FRP.ShowDialog()
    End Sub

    Private Sub TAR6_4_Click(sender As Object, e As EventArgs) Handles TAR6_4.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        FRP.Code_Report = "199"
        FRP.Case_ = 5
        FRP.ShowDialog()
    End Sub

    Private Sub TAR7_Click(sender As Object, e As EventArgs) Handles TAR7.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานใบคำร้องขอทำโอที1
        FRP.Code_Report = "201"
        FRP.Case_ = 1
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR8_1 to TAR8_3 each pass their own report name and code (204 to 206) and leave Case_
    ''' unset.
    ''' </summary>
    Private Sub TAR8_1_Click(sender As Object, e As EventArgs) Handles TAR8_1.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการขอโอทีปกติ
        FRP.Code_Report = "204"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR8_2_Click(sender As Object, e As EventArgs) Handles TAR8_2.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการขอโอทีพิเศษ
        FRP.Code_Report = "205"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR8_3_Click(sender As Object, e As EventArgs) Handles TAR8_3.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการขอโอทีอัตโนมัต
        FRP.Code_Report = "206"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reuses TAR8_1's report name with a different code, "1993", and Case_ 2.
    ''' </summary>
    Private Sub TAR8_4_Click(sender As Object, e As EventArgs) Handles TAR8_4.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการขอโอทีปกติ
        FRP.Code_Report = "1993"
        FRP.Case_ = 2
        FRP.ShowDialog()
    End Sub

    Private Sub TAR9_1_Click(sender As Object, e As EventArgs) Handles TAR9_1.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการตั้งกะแยกตามเดือน
        FRP.Code_Report = "208"
        FRP.Case_ = 1
        FRP.ShowDialog()
    End Sub

    Private Sub TAR9_2_Click(sender As Object, e As EventArgs) Handles TAR9_2.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการตั้งกะแยกตามพนักงาน
        FRP.Code_Report = "209"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only the report name is set; Code_Report and Case_ keep whatever FrmReport starts with.
    ''' </summary>
    Private Sub TAR9_3_Click(sender As Object, e As EventArgs) Handles TAR9_3.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการเปลี่ยนกะงาน
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' frmReportC takes its case through _case rather than Case_, and this form gives it no report
    ''' name.
    ''' </summary>
    Private Sub TAR9_4_Click(sender As Object, e As EventArgs) Handles TAR9_4.Click
        Dim FRP As New frmReportC
        FRP.Code_Report = "210"
        FRP._case = 3
        FRP.ShowDialog()
    End Sub

    Private Sub TAR10_1_Click(sender As Object, e As EventArgs) Handles TAR10_1.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานสรุปใบลางาน
        FRP.Code_Report = "213"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same report name and code "213" as TAR10_1; setting Case_ to 2 is the only difference.
    ''' </summary>
    Private Sub TAR10_2_Click(sender As Object, e As EventArgs) Handles TAR10_2.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานสรุปใบลางาน
        FRP.Code_Report = "213"
        FRP.Case_ = 2
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens frmLeaveFrom modally and passes nothing in.
    ''' </summary>
    Private Sub TAR10_3_Click(sender As Object, e As EventArgs) Handles TAR10_3.Click
        Dim FRP As New frmLeaveFrom
        FRP.ShowDialog()
    End Sub

    Private Sub TAR10_4_Click(sender As Object, e As EventArgs) Handles TAR10_4.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการลาสะสม
        FRP.Code_Report = "217"
        FRP.Case_ = 21
        FRP.ShowDialog()
    End Sub

    Private Sub TAR10_5_Click(sender As Object, e As EventArgs) Handles TAR10_5.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานตรวจสอบสิทธ์การงางาน
        FRP.Code_Report = "2170"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR10_6_Click(sender As Object, e As EventArgs) Handles TAR10_6.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการลาสะสม
        FRP.Code_Report = "2171"
        FRP.Case_ = 4111
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passes the menu item's caption as C_Name, so changing TAR11's text also changes the value
    ''' FrmReport receives.
    ''' </summary>
    Private Sub TAR11_Click(sender As Object, e As EventArgs) Handles TAR11.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการลาสะสม
        FRP.Code_Report = "220"
        FRP.Case_ = 1
        FRP.C_Name = TAR11.Text
        FRP.ShowDialog()
    End Sub

    Private Sub TAR12_Click(sender As Object, e As EventArgs) Handles TAR12.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานManHour
        FRP.Code_Report = "2241"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR13_Click(sender As Object, e As EventArgs) Handles TAR13.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานเบี้ยขยัน
        FRP.Code_Report = "225"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets the dialog caption to the report name before showing it; the other FrmReport handlers
    ''' here leave Text untouched.
    ''' </summary>
    Private Sub TAR14_Click(sender As Object, e As EventArgs) Handles TAR14.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการโอนสิทธิ์พักร้อน
        FRP.Code_Report = "226"
        FRP.Text = FRP.rpt_Name
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR15_1, TAR15_2, TAR15_3 and TAR15_5 use frmReportC with codes 232 to 234 and 236 and cases
    ''' 1, 2, 4 and 5. TAR9_4 and TAR4_13 also use it, with cases 3 and 41.
    ''' </summary>
    Private Sub TAR15_1_Click(sender As Object, e As EventArgs) Handles TAR15_1.Click
        Dim FRP As New frmReportC
        FRP.Code_Report = "232"
        FRP._case = 1
        FRP.ShowDialog()
    End Sub

    Private Sub TAR15_2_Click(sender As Object, e As EventArgs) Handles TAR15_2.Click
        Dim FRP As New frmReportC
        FRP._case = 2
        FRP.Code_Report = "233"
        FRP.ShowDialog()
    End Sub

    Private Sub TAR15_3_Click(sender As Object, e As EventArgs) Handles TAR15_3.Click
        Dim FRP As New frmReportC
        FRP.Code_Report = "234"
        FRP._case = 4
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the cut-time settings report directly. It loads rptCutTime.rpt and reads the login
    ''' company's TAM_CutTime rows into mydt. It then rewrites eight groups of comma-list columns in
    ''' the first row through CA_. Finally it binds the table, sets the title, company, language and
    ''' ISO formula fields, and shows FrmReportView modally.
    ''' </summary>
    Private Sub TAR15_4_Click(sender As Object, e As EventArgs) Handles TAR15_4.Click
        Dim mydt As New DataSet
        Dim myd As New Mydata(adoConn, "", "")
        Dim FRV As New FrmReportView
        FRV._ReportFile = New ReportClass
        ' The path is built from Application.StartupPath, so rptCutTime.rpt has to sit in
        ' Reports\ReportTime beside the executable.
        FRV._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptCutTime.rpt")
        FRV._ReportFile.Refresh()
        ' Only the login company's settings are fetched. If that company has no TAM_CutTime row,
        ' the loop below is skipped and the report opens without data.
        myd.GetDataset(mydt, "SELECT TAM_CutTime.*  FROM TAM_CutTime Where TAM_CutTime.ID_Company=" & LoginTime.ID_Company, "TAM_CutTime")

        ' This guard is needed because Rows(0) below would throw IndexOutOfRangeException on an
        ' empty table.
        If mydt.Tables("TAM_CutTime").Rows.Count > 0 Then
        ' Each pass rewrites seven columns of the first row for one index. With iii = 3 it touches
        ' CutLate3_D, CutLate3_P, CountLate3_P, CutBeforce3_D, CutBeforce3_P, CountBeforce3_P and
        ' CutOT3_D. All 56 columns named this way must exist, or Item throws. Any rows after
        ' Rows(0) keep their stored form.
        For iii = 1 To 8
            mydt.Tables("TAM_CutTime").Rows(0).Item("CutLate" & CStr(iii) & "_D") = CA_(mydt.Tables("TAM_CutTime").Rows(0).Item("CutLate" & CStr(iii) & "_D"))
            mydt.Tables("TAM_CutTime").Rows(0).Item("CutLate" & CStr(iii) & "_P") = CA_(mydt.Tables("TAM_CutTime").Rows(0).Item("CutLate" & CStr(iii) & "_P"))
            mydt.Tables("TAM_CutTime").Rows(0).Item("CountLate" & CStr(iii) & "_P") = CA_(mydt.Tables("TAM_CutTime").Rows(0).Item("CountLate" & CStr(iii) & "_P"))
            mydt.Tables("TAM_CutTime").Rows(0).Item("CutBeforce" & CStr(iii) & "_D") = CA_(mydt.Tables("TAM_CutTime").Rows(0).Item("CutBeforce" & CStr(iii) & "_D"))
            mydt.Tables("TAM_CutTime").Rows(0).Item("CutBeforce" & CStr(iii) & "_P") = CA_(mydt.Tables("TAM_CutTime").Rows(0).Item("CutBeforce" & CStr(iii) & "_P"))
            mydt.Tables("TAM_CutTime").Rows(0).Item("CountBeforce" & CStr(iii) & "_P") = CA_(mydt.Tables("TAM_CutTime").Rows(0).Item("CountBeforce" & CStr(iii) & "_P"))
            mydt.Tables("TAM_CutTime").Rows(0).Item("CutOT" & CStr(iii) & "_D") = CA_(mydt.Tables("TAM_CutTime").Rows(0).Item("CutOT" & CStr(iii) & "_D"))
        Next
        End If
        ' Ck_ReportISO is called with this report's code just before T_TigerNo and T_ISONo are
        ' copied into formulas; every hand-built report in this form keeps that order.
        LoginTime.Ck_ReportISO("235")
        ' The value is wrapped in single quotes so Crystal reads it as a string literal. The value
        ' therefore must not contain a single quote itself.
        FRV._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"

        ' The table is bound only after the CA_ rewrite, so the report receives the formatted text
        ' instead of the raw comma lists.
        FRV._ReportFile.Database.Tables("TAM_CutTime").SetDataSource(mydt.Tables("TAM_CutTime"))
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งค่าการปัดเศษเวลา & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" + LoginTime.Company_Name + "'"
        FRV._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" + LoginTime.Lang + "'"
        FRV.ShowDialog()
    End Sub
    ''' <summary>
    ''' Turns a comma list into tab-spaced range text. For example, "5,10,15" splits into 5, 10 and
    ''' 15 and returns "5&lt;Tab&gt;-&lt;Tab&gt;10&lt;Tab&gt;=&lt;Tab&gt;15". Parts after the third
    ''' are dropped. An input with fewer than three parts throws IndexOutOfRangeException when the
    ''' missing index is read.
    ''' </summary>
    Function CA_(ByVal a As String) As String
        Return Split(a, ",")(0) & "" & vbTab & "-" & vbTab & "" & Split(a, ",")(1) & "" & Vbtab & "=" & Vbtab & "" & Split(a, ",")(2)
    End Function
    Private Sub TAR15_5_Click(sender As Object, e As EventArgs) Handles TAR15_5.Click
        Dim FRP As New frmReportC
        FRP.Code_Report = "236"
        FRP._case = 5
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads the holiday report and passes each table name with a SELECT to _Table.
    ''' TAM_PlateHoliday is read with no filter, while TAM_Holiday is limited to the login company's
    ''' rows.
    ''' </summary>
    Private Sub TAR15_6_Click(sender As Object, e As EventArgs) Handles TAR15_6.Click
        Dim FRV As New FrmReportView
        FRV._ReportFile = New ReportClass
        FRV._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptTAM_Holiday.rpt")
        FRV._ReportFile.Refresh()
        FRV._ReportFile._Table("TAM_PlateHoliday", "SELECT TAM_PlateHoliday.* FROM TAM_PlateHoliday")
        FRV._ReportFile._Table("TAM_Holiday", "SELECT TAM_Holiday.* FROM TAM_Holiday Where TAM_Holiday.ID_Company=" & LoginTime.ID_Company)
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งวันหยุดประจำปี & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" + LoginTime.Company_Name + "'"
        FRV._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" + LoginTime.Lang + "'"
        LoginTime.Ck_ReportISO("237")
        FRV._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"
        FRV.ShowDialog()
    End Sub

    ''' <summary>
    ''' Follows the same steps for TAM_SETPayMent, limited to the login company's rows, and then
    ''' sets the title, company, language and ISO formulas.
    ''' </summary>
    Private Sub TAR15_7_Click(sender As Object, e As EventArgs) Handles TAR15_7.Click
        Dim FRV As New FrmReportView
        FRV._ReportFile = New ReportClass
        FRV._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptTAM_SETPayMent.rpt")
        FRV._ReportFile.Refresh()
        FRV._ReportFile._Table("TAM_SETPayMent", "SELECT TAM_SETPayMent.* FROM TAM_SETPayMent Where TAM_SETPayMent.ID_Company=" & LoginTime.ID_Company)
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" + LoginTime.Company_Name + "'"
        FRV._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" + LoginTime.Lang + "'"
        LoginTime.Ck_ReportISO("238")
        FRV._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"
        FRV.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAM_Leave is queried without a company filter. Unlike the other hand-built reports, no Lang
    ''' formula is set here, so that formula keeps the text stored in rptTAM_Leave.rpt.
    ''' </summary>
    Private Sub TAR15_8_Click(sender As Object, e As EventArgs) Handles TAR15_8.Click
        Dim FRV As New FrmReportView
        FRV._ReportFile = New ReportClass
        FRV._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptTAM_Leave.rpt")
        FRV._ReportFile.Refresh()
        FRV._ReportFile._Table("TAM_Leave", "SELECT TAM_Leave.* FROM TAM_Leave")
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานชื่อการลา & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" + LoginTime.Company_Name + "'"
        LoginTime.Ck_ReportISO("239")
        FRV._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"
        FRV.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAM_Machine is read in full, with no company filter; the remaining steps match TAR15_7.
    ''' </summary>
    Private Sub TAR15_9_Click(sender As Object, e As EventArgs) Handles TAR15_9.Click
        Dim FRV As New FrmReportView
        FRV._ReportFile = New ReportClass
        FRV._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptTAM_Machine.rpt")
        FRV._ReportFile.Refresh()
        FRV._ReportFile._Table("TAM_Machine", "SELECT TAM_Machine.* FROM TAM_Machine")
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งค่าเครื่องรูดบัตร & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("TXT_Company").Text = "'" + LoginTime.Company_Name + "'"
        FRV._ReportFile.DataDefinition.FormulaFields("Lang").Text = "'" + LoginTime.Lang + "'"
        LoginTime.Ck_ReportISO("240")
        FRV._ReportFile.DataDefinition.FormulaFields("TigerNo").Text = "'" & T_TigerNo & "'"
        FRV._ReportFile.DataDefinition.FormulaFields("ISONo").Text = "'" & T_ISONo & "'"
        FRV.ShowDialog()
    End Sub

    Private Sub TAR15_10_Click(sender As Object, e As EventArgs) Handles TAR15_10.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานการตังค่าประวัติพนักงาน
        FRP.Code_Report = "241"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' TA4_10 to TA4_12 open tool forms modally and pass nothing in.
    ''' </summary>
    Private Sub TA4_10_Click(sender As Object, e As EventArgs) Handles TA4_10.Click
        Dim FRP As New frmImportLeaveLotus
        FRP.ShowDialog()
    End Sub

    Private Sub TA4_11_Click(sender As Object, e As EventArgs) Handles TA4_11.Click
        Dim FRP As New frmExportData
        FRP.ShowDialog()
    End Sub

    Private Sub TA4_12_Click(sender As Object, e As EventArgs) Handles TA4_12.Click
        Dim FRP As New frmDBF_WordTime
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses code "105" with Case_ 3 under its own report name.
    ''' </summary>
    Private Sub TAR_ZaltaDex_Click(sender As Object, e As EventArgs) Handles TAR_ZaltaDex.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลดิบ
        FRP.Code_Report = "105"
        FRP.Case_ = 3
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' This entry and MN_LandaVel set rpt_Name to literal English text instead of a Report_Name
    ''' member, and pass no code or case.
    ''' </summary>
    Private Sub MNMileria_Click(sender As Object, e As EventArgs) Handles MNMileria.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = "Working Record"
        FRP.ShowDialog()
    End Sub

    Private Sub MN_LandaVel_Click(sender As Object, e As EventArgs) Handles MN_LandaVel.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = "Time Work Check Sheet"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR2_9 to TAR2_11 all send code "118" with Case_ 3; they differ only in the literal
    ''' rpt_Name, which ends in 1, 2 or 3.
    ''' </summary>
    Private Sub รายงานผดปกตการบนทกเวลาผดปกตToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR2_9.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = "Pritara_AbNormal1"
        FRP.Code_Report = "118"
        FRP.Case_ = 3
        FRP.ShowDialog()
    End Sub

    Private Sub รายงานผดปกตพกเกนเวลาToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR2_10.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = "Pritara_AbNormal2"
        FRP.Code_Report = "118"
        FRP.Case_ = 3
        FRP.ShowDialog()
    End Sub

    Private Sub รายงานผดปกตพกนอยกวาเวลาToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR2_11.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = "Pritara_AbNormal3"
        FRP.Code_Report = "118"
        FRP.Case_ = 3
        FRP.ShowDialog()
    End Sub


    ''' <summary>
    ''' Uses code "124" with Case_ 11 under a Report_Name member.
    ''' </summary>
    Private Sub รายงานรวมผดปกตToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR2_12.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานผิดปกติ
        FRP.Code_Report = "124"
        FRP.Case_ = 11
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens frmCalService as a non-modal MDI child. Setting MdiParent to Me requires this form to
    ''' be an MDI container. The handler returns at once, so each click adds another instance. Dock
    ''' is set after Show here, while TAR10_7 sets it before.
    ''' </summary>
    Private Sub CalServiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TA4_13.Click
        Dim FRP As New frmCalService
        FRP.MdiParent = Me
        FRP.Show()
        FRP.Dock = Windows.Forms.DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Uses the same docked MDI-child pattern, with the form type qualified by the TimeAtt
    ''' namespace.
    ''' </summary>
    Private Sub ตรวสสอบสทธการลาคงเหลอใชไปToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR10_7.Click
        Dim frm As New TimeAtt.frmCkLeaveAll_New
        frm.MdiParent = Me
        frm.Dock = System.Windows.Forms.DockStyle.Fill
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opens frmCutOTTranfer as another docked, non-modal MDI child, with Dock set after Show.
    ''' </summary>
    Private Sub TA4_14_Click(sender As Object, e As EventArgs) Handles TA4_14.Click
        Dim FRP As New frmCutOTTranfer
        FRP.MdiParent = Me
        FRP.Show()
        FRP.Dock = Windows.Forms.DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Passes only a literal rpt_Name, with no code or case.
    ''' </summary>
    Private Sub รายงานการขอสลบToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR9_5.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = "TAP_ObmevikHoliday"
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR4_4 to TAR4_12 and TAR4_14 reuse one report name with codes 137 to 145 and 147. They use
    ''' cases 101 to 110, each once but not in code order. Code 146 goes to frmReportC in TAR4_13.
    ''' </summary>
    Private Sub DailyAttendanceStatisticToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_4.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "137"
        FRP.Case_ = 101
        FRP.ShowDialog()
    End Sub

    Private Sub DailyAttendanceLateArrivalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_5.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "138"
        FRP.Case_ = 102
        FRP.ShowDialog()
    End Sub

    Private Sub DailyAttendanceEarlyArrivalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_6.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "139"
        FRP.Case_ = 106
        FRP.ShowDialog()
    End Sub

    Private Sub DailyAttendanceAbsentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_7.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "140"
        FRP.Case_ = 107
        FRP.ShowDialog()
    End Sub

    Private Sub DailyAttendanceNotPunchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_8.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "141"
        FRP.Case_ = 108
        FRP.ShowDialog()
    End Sub

    Private Sub DailyAttendancePunchOnDayOffToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_9.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "142"
        FRP.Case_ = 109
        FRP.ShowDialog()
    End Sub

    Private Sub DailyAttendancePunchOnLeaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_10.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "143"
        FRP.Case_ = 110
        FRP.ShowDialog()
    End Sub

    Private Sub DailyLeaveReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_11.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "144"
        FRP.Case_ = 104
        FRP.ShowDialog()
    End Sub

    Private Sub DailyAttendanceLateEarlyAbsentNotPunchOvertimeLeaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_12.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "145"
        FRP.Case_ = 103
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Takes code 146, the one code missing from the FrmReport series of TAR4_4 to TAR4_14, and
    ''' hands it to frmReportC with case 41.
    ''' </summary>
    Private Sub WorkingShiftTableWithCommentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_13.Click
        Dim FRP As New frmReportC
        FRP.Code_Report = "146"
        FRP._case = 41
        FRP.ShowDialog()
    End Sub

    Private Sub AttendanceStatisticForPayrollAllStatisticsPeriodToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TAR4_14.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        FRP.Code_Report = "147"
        FRP.Case_ = 105
        FRP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passes a literal report name rather than a Report_Name member, with code "1994" and no case.
    ''' </summary>
    Private Sub TAR10_8_Click(sender As Object, e As EventArgs) Handles TAR10_8.Click
        Dim FRP As New FrmReport
        FRP.rpt_Name = "ตรวจสอบโอทีสะสมเป็นวันหยุด"
        FRP.Code_Report = "1994"
        FRP.ShowDialog()
    End Sub
End Class
