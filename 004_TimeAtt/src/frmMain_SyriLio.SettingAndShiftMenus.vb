' Wires the main window's menus for a time-attendance program. Each command bar button creates a
' fresh form, either docked as an MDI child of this window or shown modally. Report buttons hand a
' report name, a report code and sometimes a case number to a report form. Beside the handlers,
' two per-user lookups in ADM_CkProgram decide whether the Notification form opens and what
' CkEditMoney returns, RSP hides a fixed set of buttons, and ShowUpdateForm shows a topmost web
' form from any thread. The five handlers that build a Crystal Reports document themselves each
' load an .rpt file, bind data, call LoginTime.Ck_ReportISO with a report code and copy T_TigerNo
' and T_ISONo into formula fields.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX


Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is cached between calls. Each call queries ADM_CkProgram for a row with ProCode
    ''' 'TACKAler' that belongs to the logged-in user, and opens the Notification form only when
    ''' that query returns no rows. With no row stored, every call opens one more non-modal
    ''' Notification window.
    ''' </summary>
    Public Sub LoadNotification()
        'ตรวจสอบว่าเคย Remove ข้อความ แจ้งเตือน
        Dim dssCk As New DataSet
        Dim cCkUpdate As New Mydata(adoConn, "", "")
        ' LoginTime.L_IDUser is appended without quotes, so it must hold a numeric user id for the
        ' WHERE clause to compare UserID as a number.
        sqlStr = "SELECT  " & _
                " * " & _
                "FROM  ADM_CkProgram " & _
                "WHERE  ProCode='TACKAler' " & _
               " and  UserID = " & LoginTime.L_IDUser
        ' The rows are loaded into a table named ADM_CkProgram inside dssCk, and the next line
        ' reads that table back by the same name.
        cCkUpdate.GetDataset(dssCk, sqlStr, "ADM_CkProgram", False)
        ' Only the row count is checked. One matching row or several, whatever their columns hold,
        ' takes the empty branch and nothing is shown.
        If dssCk.Tables("ADM_CkProgram").Rows.Count > 0 Then

        Else    'ยังไม่เงยเตือน
            Dim frm As New Notification
            ' Both flags are set before Show, so they are already in place when the Notification
            ' form's Load runs.
            frm.TA4_8 = True
            frm.TA4_9 = True
            frm.Show()
        End If
    End Sub
    ''' <summary>
    ''' Returns True exactly when the logged-in user has at least one ADM_CkProgram row with ProCode
    ''' 'ZVSA'. Otherwise it returns False, including for a user with no rows at all. The query has
    ''' the same shape as in LoadNotification and differs only in ProCode.
    ''' </summary>
    Public Function CkEditMoney() As Boolean
        Dim dssCk As New DataSet
        Dim cCkUpdate As New Mydata(adoConn, "", "")
        ' Assigning to the function name sets the default result, so leaving the If without a
        ' match returns False.
        CkEditMoney = False
        sqlStr = "SELECT  " & _
                " * " & _
                "FROM  ADM_CkProgram " & _
                "WHERE  ProCode='ZVSA' " & _
               " and  UserID = " & LoginTime.L_IDUser
        cCkUpdate.GetDataset(dssCk, sqlStr, "ADM_CkProgram", False)
        If dssCk.Tables("ADM_CkProgram").Rows.Count > 0 Then
            CkEditMoney = True
        End If
    End Function
    ''' <summary>
    ''' Returns True only when errors equals SslPolicyErrors.None. Used as a validation callback, it
    ''' rejects a certificate with any policy error, such as a name mismatch or a broken chain, and
    ''' that handshake then fails. The sender, cert and chain arguments are not examined.
    ''' </summary>
    Public Shared Function TrustAllCertificateCallback(ByVal sender As Object, ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal errors As System.Net.Security.SslPolicyErrors) As Boolean
        Return errors = System.Net.Security.SslPolicyErrors.None
    End Function
    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it runs itself again through Invoke, which
    ''' blocks the caller until the UI thread has finished, and then exits so only one frmWebTiger
    ''' is created. On the UI thread it opens frmWebTiger as a non-modal window kept above other
    ''' windows.
    ''' </summary>
    Private Sub ShowUpdateForm()
        If Me.InvokeRequired Then
            ' Invoke needs this form's window handle to exist. The repeated call runs on the UI
            ' thread, where InvokeRequired is False, so it falls through to create the form.
            Me.Invoke(New MethodInvoker(AddressOf ShowUpdateForm))
            Exit Sub
        End If
        Dim fWeb As New frmWebTiger
        fWeb.TopMost = True
        fWeb.Show()

    End Sub
    ''' <summary>
    ''' Hides 33 command bar buttons from one fixed list and changes only Visible, so each hidden
    ''' button keeps its Click handler. Buttons 7, 14, 60, 65, 71, 79, 87 and 89, whose handlers
    ''' appear below, are among them. No method in this file sets any of these buttons visible
    ''' again.
    ''' </summary>
    Public Sub RSP()
        CommandBarButtonItem99.Visible = False
        CommandBarButtonItem98.Visible = False
        CommandBarButtonItem7.Visible = False
        CommandBarButtonItem14.Visible = False
        CommandBarButtonItem87.Visible = False
        CommandBarButtonItem89.Visible = False
        CommandBarButtonItem92.Visible = False
        CommandBarButtonItem108.Visible = False
        CommandBarButtonItem109.Visible = False
        CommandBarButtonItem107.Visible = False
        CommandBarButtonItem71.Visible = False
        CommandBarButtonItem60.Visible = False
        CommandBarButtonItem93.Visible = False
        CommandBarButtonItem68.Visible = False
        CommandBarButtonItem79.Visible = False
        CommandBarButtonItem102.Visible = False
        CommandBarButtonItem106.Visible = False
        CommandBarButtonItem100.Visible = False
        CommandBarButtonItem65.Visible = False
        CommandBarButtonItem94.Visible = False
        CommandBarButtonItem103.Visible = False
        CommandBarButtonItem163.Visible = False
        CommandBarButtonItem137.Visible = False
        CommandBarButtonItem172.Visible = False


        CommandBarButtonItem149.Visible = False
        CommandBarButtonItem171.Visible = False
        CommandBarButtonItem173.Visible = False
        CommandBarButtonItem147.Visible = False
        CommandBarButtonItem157.Visible = False
        CommandBarButtonItem151.Visible = False
        CommandBarButtonItem150.Visible = False
        CommandBarButtonItem138.Visible = False
        CommandBarButtonItem130.Visible = False
    End Sub

    ''' <summary>
    ''' This is the pattern for every docked screen. A new instance is created on each click, made
    ''' an MDI child of this window, shown, and then docked to fill the MDI area. Clicking the same
    ''' button twice opens two copies rather than bringing the first one forward.
    ''' </summary>
    Private Sub CommandBarButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem2.Click

        Dim frm As New frmTmpEmp
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill


    End Sub

    Private Sub CommandBarButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem7.Click
        Dim frm As New frmSelectPersonHoliday
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem17.Click
        Dim frm As New frmsetShifttemplate
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem15.Click
        Dim frm As New frmObmevikShift
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem14.Click
        Dim frm As New frmsetShiftbyGroup
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem13.Click
        Dim frm As New frmsetShift
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem12.Click
        Dim frm As New frmOTAuto
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem11.Click
        Dim frm As New frmOTSpecial
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem10.Click
        Dim frm As New frmOTNormal
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem4.Click
        Dim frm As New frmLeaveForm
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem19.Click
        Dim frm As New frmImportTime
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem20.Click
        Dim frm As New frmBeforeProcess
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem21.Click
        Dim frm As New frmAddTimeGroup
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' frmProcessDay opens with ShowDialog, unlike the docked screens, so the main window stays
    ''' blocked until it is closed. The monthly process at button 26 works the same way.
    ''' </summary>
    Private Sub CommandBarButtonItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem23.Click
        Dim frm As New frmProcessDay
        frm.ShowDialog()
    End Sub


  

    ''' <summary>
    ''' A form docked Left keeps its width while its height follows the MDI area, so this tools
    ''' panel stays 135 pixels wide along the left edge.
    ''' </summary>
    Private Sub CommandBarButtonItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem31.Click
        Dim frm As New frmtoolsconfig
        frm.MdiParent = Me
        frm.Show()
        frm.Width = 135
        frm.Dock = DockStyle.Left
    End Sub

    Private Sub CommandBarButtonItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem33.Click
        Dim frm As New FrmAbout_Telrovik
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Closes the main form through its normal closing sequence.
    ''' </summary>
    Private Sub CommandBarButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem9.Click
        Me.Close()
    End Sub

    Private Sub CommandBarButtonItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem24.Click
        Dim frm As New frmAfterProcessDay
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem26.Click
        Dim frm As New frmProcessMonth
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Report buttons only configure FrmReport and show it modally. rpt_Name takes a Report_Name
    ''' entry as the title, and Code_Report takes a numeric code passed as text. Case_ is set by
    ''' some buttons and left untouched by others.
    ''' </summary>
    Private Sub CommandBarButtonItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem38.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานข้อมูลดิบ
        bc.Code_Report = "101"
        bc.Case_ = 1
        bc.ShowDialog()


    End Sub

    Private Sub CommandBarButtonItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem41.Click
        Dim bc As New FrmReport
        ' Report names are reused across buttons. This entry is used here with code 149 and no
        ' Case_, by button 62 with code 150 and Case_ 2, and by button 79 with code 153 and Case_
        ' 3. Only the code and case tell these three apart.
        bc.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        bc.Code_Report = "149"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem27.Click
        Dim frm As New frmAfterProcessMonth
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem39.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร
        bc.Code_Report = "102"
        bc.ShowDialog()
    End Sub


    ''' <summary>
    ''' Each report-view handler creates a new ReportClass and loads a fixed .rpt from
    ''' Reports\ReportTime under Application.StartupPath. It then supplies data and formula text
    ''' before ShowDialog.
    ''' </summary>
    Private Sub CommandBarButtonItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem49.Click
        Dim bc As New FrmReportView
        bc._ReportFile = New ReportClass
        bc._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptTAM_Leave.rpt")
        bc._ReportFile.Refresh()
        ' _Table is given a table name and a SELECT for it. TAM_Leave is read with no company
        ' filter, whereas TAM_Holiday and TAM_SETPayMent below append ID_Company.
        bc._ReportFile._Table("TAM_Leave", "SELECT TAM_Leave.* FROM TAM_Leave")

        ' Each value is wrapped in single quotes so it reaches the report as a string literal. The
        ' names passed to Item, such as TXT_ReportName and TXT_Company, must match formula fields
        ' defined in the loaded .rpt.
        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_ReportName").Text = "'" & Report_Name.รายงานชื่อการลา & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        ' Ck_ReportISO is called with this report's own code just before T_TigerNo and T_ISONo are
        ' copied. Every report-view handler keeps this order, passing 239 here and 237, 240, 238
        ' and 235 in the others.
        LoginTime.Ck_ReportISO("239")
        bc._ReportFile.DataDefinition.FormulaFields.Item("TigerNo").Text = "'" & T_TigerNo & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("ISONo").Text = "'" & T_ISONo & "'"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem47.Click
        Dim bc As New FrmReportView
        bc._ReportFile = New ReportClass
        bc._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptTAM_Holiday.rpt")
        bc._ReportFile.Refresh()

        ' TAM_PlateHoliday is bound whole, while TAM_Holiday is limited to the logged-in company
        ' through ID_Company appended as a number.
        bc._ReportFile._Table("TAM_PlateHoliday", "SELECT TAM_PlateHoliday.* FROM TAM_PlateHoliday")
        bc._ReportFile._Table("TAM_Holiday", "SELECT TAM_Holiday.* FROM TAM_Holiday Where TAM_Holiday.ID_Company=" & LoginTime.ID_Company)

        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งวันหยุดประจำปี & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        ' Unlike the leave report, this report also receives a Lang formula taken from
        ' LoginTime.Lang.
        bc._ReportFile.DataDefinition.FormulaFields.Item("Lang").Text = "'" & LoginTime.Lang & "'"
        LoginTime.Ck_ReportISO("237")
        bc._ReportFile.DataDefinition.FormulaFields.Item("TigerNo").Text = "'" & T_TigerNo & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("ISONo").Text = "'" & T_ISONo & "'"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem50.Click
        Dim bc As New FrmReportView
        bc._ReportFile = New ReportClass
        bc._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptTAM_Machine.rpt")
        bc._ReportFile.Refresh()

        ' The machine table is bound without a company filter.
        bc._ReportFile._Table("TAM_Machine", "SELECT TAM_Machine.* FROM TAM_Machine")

        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งค่าเครื่องรูดบัตร & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("Lang").Text = "'" & LoginTime.Lang & "'"
        LoginTime.Ck_ReportISO("240")
        bc._ReportFile.DataDefinition.FormulaFields.Item("TigerNo").Text = "'" & T_TigerNo & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("ISONo").Text = "'" & T_ISONo & "'"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem48.Click
        Dim bc As New FrmReportView
        bc._ReportFile = New ReportClass
        bc._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptTAM_SETPayMent.rpt")
        bc._ReportFile.Refresh()

        ' The payment-period table is limited to the logged-in company in the same way as the
        ' holiday table.
        bc._ReportFile._Table("TAM_SETPayMent", "SELECT TAM_SETPayMent.* FROM TAM_SETPayMent Where TAM_SETPayMent.ID_Company=" & LoginTime.ID_Company)

        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("Lang").Text = "'" & LoginTime.Lang & "'"
        LoginTime.Ck_ReportISO("238")
        bc._ReportFile.DataDefinition.FormulaFields.Item("TigerNo").Text = "'" & T_TigerNo & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("ISONo").Text = "'" & T_ISONo & "'"
        bc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Button 52 sets Case_ 1, while button 53 below sets no Case_, so that report runs with
    ''' whatever Case_ FrmReport starts with.
    ''' </summary>
    Private Sub CommandBarButtonItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem52.Click
        Dim frm As New FrmReport
        frm.rpt_Name = Report_Name.รายงานการตั้งกะแยกตามเดือน
        frm.Code_Report = "208"
        frm.Case_ = 1
        frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem53.Click
        Dim frm As New FrmReport
        frm.rpt_Name = Report_Name.รายงานการตั้งกะแยกตามพนักงาน
        frm.Code_Report = "209"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Unlike the other report views, this handler does not bind a SELECT through _Table. It
    ''' fetches TAM_CutTime into a DataSet, rewrites text in the first row, and hands the table to
    ''' the report with SetDataSource.
    ''' </summary>
    Private Sub CommandBarButtonItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem45.Click
        Dim dssCutTime As New DataSet
        Dim cCutTime As New Mydata(adoConn, "", "")
        Dim bc As New FrmReportView
        bc._ReportFile = New ReportClass
        bc._ReportFile.Load(Application.StartupPath + "\Reports\ReportTime\rptCutTime.rpt")
        bc._ReportFile.Refresh()
        ' The report reads only the first row of the result. If the company has no TAM_CutTime
        ' row, the loop below is skipped and the report opens with no data.
        cCutTime.GetDataset(dssCutTime, "SELECT TAM_CutTime.* " & _
                                        " FROM TAM_CutTime Where TAM_CutTime.ID_Company=" & LoginTime.ID_Company, "TAM_CutTime", False)
        If dssCutTime.Tables("TAM_CutTime").Rows.Count > 0 Then
        ' For each i from 1 to 8, seven columns are rewritten through CA_, 56 cells in all. For
        ' example, i = 3 covers CutLate3_D, CutLate3_P, CountLate3_P, CutBeforce3_D,
        ' CutBeforce3_P, CountBeforce3_P and CutOT3_D. Each of these cells must hold at least two
        ' commas for CA_ to succeed. The changes stay in the DataSet and are not written back
        ' here.
        For i As Integer = 1 To 8
            dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutLate" & i & "_D") = CA_(dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutLate" & i & "_D"))
            dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutLate" & i & "_P") = CA_(dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutLate" & i & "_P"))
            dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CountLate" & i & "_P") = CA_(dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CountLate" & i & "_P"))
            dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutBeforce" & i & "_D") = CA_(dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutBeforce" & i & "_D"))
            dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutBeforce" & i & "_P") = CA_(dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutBeforce" & i & "_P"))
            dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CountBeforce" & i & "_P") = CA_(dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CountBeforce" & i & "_P"))
            dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutOT" & i & "_D") = CA_(dssCutTime.Tables("TAM_CutTime").Rows(0).Item("CutOT" & i & "_D"))
        Next i
        End If
        LoginTime.Ck_ReportISO("235")
        bc._ReportFile.DataDefinition.FormulaFields.Item("TigerNo").Text = "'" & T_TigerNo & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("ISONo").Text = "'" & T_ISONo & "'"
        ' SetDataSource runs after the loop, so the report receives the reformatted text rather
        ' than the raw comma-separated values.
        bc._ReportFile.Database.Tables("TAM_CutTime").SetDataSource(dssCutTime.Tables("TAM_CutTime"))
        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_ReportName").Text = "'" & Report_Name.รายงานการตั้งค่าการปัดเศษเวลา & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
        bc._ReportFile.DataDefinition.FormulaFields.Item("Lang").Text = "'" & LoginTime.Lang & "'"

        bc.ShowDialog()
    End Sub
    ''' <summary>
    ''' Splits value on commas and joins the first three parts with a tab, a dash, a tab, an equals
    ''' sign and a tab. For "5,10,2" it returns 5, tab, -, tab, 10, tab, =, tab, 2. Parts after the
    ''' third are dropped, and fewer than three parts raises IndexOutOfRangeException.
    ''' </summary>
    Public Function CA_(ByVal value As String) As String
        Dim parts() As String = Split(value, ",")
        Return parts(0) & vbTab & "-" & vbTab & parts(1) & vbTab & "=" & vbTab & parts(2)
    End Function
    ''' <summary>
    ''' frmReportC is given its case through _case: 2 with code 233 here, and 1 with code 232 for
    ''' button 43. In both handlers the two values are set before ShowDialog.
    ''' </summary>
    Private Sub CommandBarButtonItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem44.Click
        Dim frm As New frmReportC
        frm._case = 2
        frm.Code_Report = "233"
        frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem43.Click
        Dim frm As New frmReportC
        frm.Code_Report = "232"
        frm._case = 1
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Buttons 55 and 56 both pass Case_ 1 and differ in report name and code, 192 and 194.
    ''' </summary>
    Private Sub CommandBarButtonItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem55.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามพนักงาน
        bc.Code_Report = "192"
        bc.Case_ = 1
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem56.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        bc.Code_Report = "194"
        bc.Case_ = 1
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem57.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามวัน
        bc.Code_Report = "158"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem60.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานสรุปผลการมาทำงาน
        bc.Code_Report = "116"
        bc.Case_ = 1
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem59.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานขาดงานติดต่อกัน
        bc.Code_Report = "113"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem61.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานสาย_ออกก่อน
        bc.Code_Report = "119"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem63.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานการลางาน
        bc.Code_Report = "120"
        bc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same docked-child pattern as the screens above, here for shift groups.
    ''' </summary>
    Private Sub CommandBarButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem8.Click
        Dim frm As New frmsetShiftGroup
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem62.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        bc.Code_Report = "150"
        bc.Case_ = 2
        bc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses the same report name as button 57 but with code 159 and Case_ 2, where button 57 passes
    ''' code 158 and no Case_.
    ''' </summary>
    Private Sub CommandBarButtonItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem16.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามวัน
        bc.Code_Report = "159"
        bc.Case_ = 2
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem25.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานสรุปใบลางาน
        bc.Code_Report = "213"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem32.Click
        ' The leave master form and the password form both open modally instead of docking.
        Dim frm As New Frm_MLeave
        frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem70.Click
        Dim frm As New frmChangePassword
        frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem71.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานนับชั่วโมง
        bc.Code_Report = "103"
        bc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Picks the diligence screen by LoginTime.TypeProcess. Evtelor and PROGRE each open their own
    ''' screen and exit, so only one screen opens per click. Every other type falls through to
    ''' frmDiligent.
    ''' </summary>
    Private Sub CommandBarButtonItem72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem72.Click
        If M_Declared.LoginTime.TypeProcess = Type_process.Evtelor Then
            Dim bc As New frmDiliEvtelor
            bc.MdiParent = Me
            ' Here Dock is set before Show, the reverse of the screens above. Either way the child
            ' ends up filling the MDI area.
            bc.Dock = DockStyle.Fill
            bc.Show()
            Exit Sub
        End If
        If M_Declared.LoginTime.TypeProcess = Type_process.PROGRE Then
            Dim bcGro As New frmDiliGro
            bcGro.MdiParent = Me
            bcGro.Dock = DockStyle.Fill
            bcGro.Show()
            Exit Sub
        End If

        Dim bc1 As New frmDiligent
        bc1.MdiParent = Me
        bc1.Dock = DockStyle.Fill
        bc1.Show()
    End Sub

    Private Sub CommandBarButtonItem74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem74.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        bc.Code_Report = "171"
        bc.Case_ = 1
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem77.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานเบี้ยขยัน
        bc.Code_Report = "225"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem76.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานสรุปผลการมาทำงานรวมทั้งหมด
        bc.Code_Report = "219"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem79.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        bc.Code_Report = "153"
        bc.Case_ = 3
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem78.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานตรวจสอบการทำโอที
        bc.Code_Report = "183"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem80.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานการขอโอทีปกติ
        bc.Code_Report = "204"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem81.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานการขอโอทีพิเศษ
        bc.Code_Report = "205"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem82.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานการขอโอทีอัตโนมัต
        bc.Code_Report = "206"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem83.Click
        ' FrmReport2, a different report form, receives the same three properties as FrmReport.
        Dim bc As New FrmReport2
        bc.rpt_Name = Report_Name.รายงานการตรวจสอบโอทีแบบตาราง
        bc.Code_Report = "184"
        bc.Case_ = 1
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem85.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานใบคำร้องขอทำโอที1
        bc.Code_Report = "201"
        bc.Case_ = 1
        bc.ShowDialog()
    End Sub

    ''' <summary>
    ''' The two request forms pair different names with different codes and cases: 201 with Case_ 1
    ''' and 202 with Case_ 2.
    ''' </summary>
    Private Sub CommandBarButtonItem86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem86.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานใบคำร้องขอทำโอที2
        bc.Code_Report = "202"
        bc.Case_ = 2
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem65.Click


        ' FOOD is checked first. It opens FrmReport with the normal-OT name and the text "Food" in
        ' place of a numeric code, then exits, so none of the handling below runs for that type.
        If M_Declared.LoginTime.TypeProcess = Type_process.FOOD Then
            Dim bc1 As New FrmReport
            bc1.rpt_Name = Report_Name.รายงานการขอโอทีปกติ
            bc1.Code_Report = "Food"
            bc1.ShowDialog()
            Exit Sub
        End If
        Dim bc As New FrmReport
        ' This title is set before the type checks, so it stays the title for any type that is
        ' neither PELTETIX nor DorraVel.
        bc.rpt_Name = Report_Name.รายงานการขอโอทีปกติpelvolin
        ' PELTETIX and DorraVel replace the enum report name with a plain string. Every type other
        ' than FOOD still uses Code_Report 207 and Case_ 1.
        If M_Declared.LoginTime.TypeProcess = Type_process.PELTETIX Then
            bc.rpt_Name = "PELTETIX"

        End If
        If M_Declared.LoginTime.TypeProcess = Type_process.DorraVel Then
            bc.rpt_Name = "DorraVel"

        End If
        bc.Code_Report = "207"
        bc.Case_ = 1
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem66.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานผลการมาทำงานรัฐสภา
        bc.Code_Report = "121"
        bc.ShowDialog()
    End Sub

    ''' <summary>
    ''' frmsetSpecial opens modally rather than docked.
    ''' </summary>
    Private Sub CommandBarButtonItem87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem87.Click

        Dim frm As New frmsetSpecial
        frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem88.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานการตังค่าประวัติพนักงาน
        bc.Code_Report = "241"
        bc.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem89.Click
        ' FrmAddMemo opens modally with _Case set to 2 before ShowDialog.
        Dim frm As New FrmAddMemo
        frm._Case = 2
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses the same report name as button 56 but with code 196 and Case_ 2, where button 56 passes
    ''' code 194 and Case_ 1.
    ''' </summary>
    Private Sub CommandBarButtonItem90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem90.Click
        Dim bc As New FrmReport
        bc.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        bc.Code_Report = "196"
        bc.Case_ = 2
        bc.ShowDialog()
    End Sub
End Class
