' Connects the main window's menu and toolbar clicks to report viewers, import and export forms
' and setup screens. Most handlers just create a form, set a few properties such as rpt_Name,
' Code_Report or Case_, and show it. Many handlers branch on LoginTime.TypeProcess, so one menu
' item opens a different form or report for each customer type; the first matching branch wins and
' the Else is the default. Forms opened with ShowDialog block until they close, while forms given
' MdiParent = Me and Dock Fill open as children that fill the main window. WelnoVioSys and
' sysWebTime_Click share the person code, password and web address fields: the first fills them
' from the database and reveals the menu item, and the second builds an encrypted link from them
' and opens it.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports Utility
Imports System.Management
Imports ProgressBar_Wait
Imports System.DirectoryServices
Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    Friend WithEvents dorrenix1 As ToolStripMenuItem

#Region "Show Tmp"

    ''' <summary>
    ''' Public, so other code can open the time-check dialog; ShowDialog blocks the caller until the
    ''' dialog is closed.
    ''' </summary>
    Public Sub Show_CheckTimeFromManchine()
        Dim fm As New frmCheckNoTimeInTimeout
        fm.ShowDialog()
    End Sub

#End Region
#Region "Menu_2014_1"
    ''' <summary>
    ''' Opens FrmReport2 rather than FrmReport. The dialog title is copied from the menu item's own
    ''' text, so renaming the menu also renames the window, and the report is chosen by both
    ''' rpt_Name and Code_Report "1111".
    ''' </summary>
    Private Sub Menu_2014_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_2014_1.Click
        Dim frm As New FrmReport2
        frm.Text = Menu_2014_1.Text
        frm.Code_Report = "1111"
        frm.rpt_Name = "รายงานตรวจสอบข้อมูลการลงเวลา (Web)"
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' NordeRo gets a report. All other types get the leave form instead.
        If LoginTime.TypeProcess = ProcessReport.NordeRo Then
            Dim Frm As New FrmReport
            Frm.rpt_Name = "Nordero"
            Frm.ShowDialog()
        Else
            Dim frm As New frmLeave_Gartenix
            frm.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' TypeProcess picks a customer-specific setup form. The first matching branch wins, and
        ' anything unmatched falls to frmSetup_Cyretix.
        If LoginTime.TypeProcess = ProcessReport.STS_WorkArea Then
            ' Only the Else branch attaches its form to the main window. The other branches call
            ' Show without MdiParent, so those forms open as separate non-modal windows that do
            ' not block the menu.
            Dim Frm As New frm_Set_ShiftL
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ProcessReport.P_GoodHouse Then
            Dim Frm As New frmLevel
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ProcessReport.HOC_Vi Then
            Dim Frm As New frm_SetOTVi
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ProcessReport.Set_Alvavik Or LoginTime.TypeProcess = ProcessReport.Set_Com Then
            Dim Frm As New frm_SetOTSETCom
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ProcessReport.Set_BRARENO Then
            Dim Frm As New frmSetOT
            Frm.Show()
        Else
            Dim frm As New frmSetup_Cyretix
            ' MdiParent must be set before Show so the form opens inside the main window; Dock
            ' Fill then sizes it to the whole client area.
            frm.MdiParent = Me
            frm.Dock = DockStyle.Fill
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Picks an export or man-power form by TypeProcess. The comparisons mix members of
    ''' ProcessReport and ModulBut.Company with the bare number 283, all tested against the same
    ''' numeric value, so if two of them ever share a value the earlier branch wins. The first four
    ''' branches open docked child forms, the rest open modal dialogs, and frmExportCSV is the
    ''' default.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        If LoginTime.TypeProcess = ProcessReport.iQ Then
            Dim frm As New frmExportExcel_Su
            frm.MdiParent = Me
            ' Here Dock is set after Show. The child still fills the main window because a Dock
            ' change applies as soon as it is assigned, even on a visible form.
            frm.Show()
            frm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = ProcessReport.Nada Then
            Dim frm As New frmExportExcel_King
            frm.MdiParent = Me
            frm.Show()
            frm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = ProcessReport.Diligent Then
            Dim frm As New frmExportDiligent
            frm.MdiParent = Me
            frm.Show()
            frm.Dock = DockStyle.Fill

        ElseIf LoginTime.TypeProcess = ProcessReport.Heart Then
            Dim fm As New frmManPowerFu
            fm.MdiParent = Me
            fm.Dock = DockStyle.Fill
            fm.Show()
        ElseIf LoginTime.TypeProcess = 283 Then
            Dim frmNew As New frmExportSymelin
            frmNew.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Nito Then
            Dim frmNew As New frmExportNito
            frmNew.ShowDialog()
        ElseIf LoginTime.TypeProcess = ProcessReport.ELE_3 Then
            Dim frmnew As New frmTextfile_Q
            frmnew.ShowDialog()
        Else
            Dim frm As New frmExportCSV
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens as a docked child of the main window for every customer type, with no TypeProcess
    ''' check.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Dim frm As New FrmDiligenperyear
        frm.MdiParent = Me
        frm.Dock = DockStyle.Fill
        frm.Show()

    End Sub

    ''' <summary>
    ''' Case_ = 95 is handed to FrmReport together with a report name taken from
    ''' ModulBut.Report_Name rather than a literal string; both are set before ShowDialog so the
    ''' dialog has them when it loads.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Dim frm As New FrmReport
        frm.rpt_Name = ModulBut.Report_Name.รายงานการลาสะสม
        frm.Case_ = 95
        frm.ShowDialog()
    End Sub

#End Region

    Private Sub CommandBarButtonItem69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem69.Click

    End Sub

    ''' <summary>
    ''' This handler and the Raldavan2, Raldavan3 and Raldavan4 handlers differ only in the rpt_Name
    ''' string passed to the same modal FrmReport.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Raldavan1"
        frm.ShowDialog()

    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Raldavan2"
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Raldavan3"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Yuth gets a docked export form, Oki gets a modal period-closing dialog, and every other type
    ''' gets the machine dialog; only the first becomes a child of the main window.
    ''' </summary>
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        If LoginTime.TypeProcess = ProcessReport.Yuth Then
            Dim frm As New frmExportExcel_RALNODEX
            frm.MdiParent = Me
            frm.Dock = DockStyle.Fill
            frm.Show()
        ElseIf LoginTime.TypeProcess = ProcessReport.Oki Then
            Dim frm2 As New frmClosePeriod
            frm2.ShowDialog()

        Else
            Dim frm As New frmRaldaVanMachine
            frm.ShowDialog()
        End If

    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Raldavan4"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Plain report launch: the viewer picks the report solely by the rpt_Name "TC".
    ''' </summary>
    Private Sub Manu_TC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Manu_TC.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "TC"
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' The mimetix1, mimetix2 and mimetix3 handlers follow the same pattern and differ only by
    ''' report name.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "mimetix1"
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "mimetix2"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The form is a docked child in both branches; only CkCompart differs. Worked: TypeProcess 172
    ''' sets CkCompart to 3, and any other value, such as 171, sets it to 2. The value is assigned
    ''' before Show, so the form already holds it when it loads.
    ''' </summary>
    Private Sub TCMn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCMn1.Click
        Dim frm As New FrmSummer
        If LoginTime.TypeProcess = 172 Then
            frm.MdiParent = Me
            frm.Dock = DockStyle.Fill
            frm.CkCompart = 3
            frm.Show()
        Else
            frm.MdiParent = Me
            frm.Dock = DockStyle.Fill
            frm.CkCompart = 2
            frm.Show()
        End If


    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "mimetix3"
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' The report is chosen by a ModulBut.Report_Name member, and neither Case_ nor Code_Report is
    ''' set, so FrmReport gets only the name.
    ''' </summary>
    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        Dim frm As New FrmReport
        frm.rpt_Name = ModulBut.Report_Name.รายงานตรวจสอบการทำงาน_ต่อ_สัปดาห์
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' P275_LANLENEX_OTON gets the _NewSTO variant of the leave-check form and every other type
    ''' gets frmCkLeaveAll_New; both open as docked children.
    ''' </summary>
    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            Dim frmnew As New frmCkLeaveAll_NewSTO
            frmnew.MdiParent = Me
            frmnew.Dock = DockStyle.Fill
            frmnew.Show()
        Else
            Dim fn As New frmCkLeaveAll_New
            fn.MdiParent = Me
            fn.Dock = DockStyle.Fill
            fn.Show()
        End If

    End Sub

    ''' <summary>
    ''' Modal import dialog with no per-customer branching; the next three handlers likewise just
    ''' open one fixed dialog.
    ''' </summary>
    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        Dim frm As New frmImportWingSpan_New
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        Dim frm As New frmTorvaNiaFoods
        frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem293_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem293.Click
        Dim fm As New FrmShowAnalyLeave
        fm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        Dim frm As New FrmAppDayTopayroll
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "TepObnoro"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Note the branch: only SelnoVia_TextFile avoids the GALRAVIO import form.
    ''' </summary>
    Private Sub GALRAVIO1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GALRAVIO1.Click
        ' SelnoVia_TextFile loads leave from Excel. Others use the GALRAVIO import with case_ = 0. The
        ' GALRAVIO2 handler opens the same form with case_ = 1.
        If LoginTime.TypeProcess = ProcessReport.SelnoVia_TextFile Then
            Dim fm As New FrmLoadLeaveExcelMicro
            fm.ShowDialog()
        Else
            Dim frm As New frmImportGALRAVIO
            ' case_ is set before ShowDialog so the import form already knows its mode when it
            ' loads.
            frm.case_ = 0
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The bare number 195 is compared with TypeProcess. A match gets frmCal_Sys and any other
    ''' value gets frmJobDRAVOFEN; both open as docked children.
    ''' </summary>
    Private Sub DRAVOFENJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DRAVOFENJob.Click
        If LoginTime.TypeProcess = 195 Then
            Dim frm As New frmCal_Sys
            frm.MdiParent = Me
            frm.Dock = DockStyle.Fill
            frm.Show()
        Else
            Dim Fm As New frmJobDRAVOFEN
            Fm.MdiParent = Me
            Fm.Dock = DockStyle.Fill
            Fm.Show()
        End If
    End Sub

    ''' <summary>
    ''' The report is chosen by its Thai title together with Code_Report "154", and both are set
    ''' before the modal viewer opens.
    ''' </summary>
    Private Sub ToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน (Modify)"
        frm.Code_Report = "154"
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Opens the same import form as GALRAVIO1 but with case_ = 1 instead of 0.
    ''' </summary>
    Private Sub GALRAVIO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GALRAVIO2.Click
        Dim frm As New frmImportGALRAVIO
        frm.case_ = 1
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same pattern as the previous handler: a Thai report title paired with Code_Report "2111".
    ''' The next handler uses "2173".
    ''' </summary>
    Private Sub Mposition2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mposition2.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "รายงานตารางเวรจัดกลุ่ม ตามตำแหน่ง"
        Frm.Code_Report = "2111"
        Frm.ShowDialog()
    End Sub


    Private Sub ToolStripMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem25.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "รายงานสิทธิ์การลาคงเหลือใช้ไป"
        Frm.Code_Report = "2173"
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Branches on the login's security_Ck24 flag rather than on TypeProcess. When the flag is set,
    ''' frmJob opens as a docked child; otherwise frmSetWorkCenter opens as a modal dialog.
    ''' </summary>
    Private Sub CostCenterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CostCenterToolStripMenuItem.Click
        If M_Declared.LoginTime.security_Ck24 Then
            Dim frm As New frmJob
            frm.MdiParent = Me
            frm.Show()
            frm.Dock = DockStyle.Fill
        Else
            Dim frm As New frmSetWorkCenter
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' SYRILIN and LandScap get project-based reports. Every other type starts from "WorkCenter",
    ''' and only RaldaVan changes it: with P164_RaldaVan the dialog opens "WorkCenterF1", while any
    ''' unlisted type keeps "WorkCenter".
    ''' </summary>
    Private Sub MTWorkcenter2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTWorkcenter2.Click
        If LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            Dim frm As New FrmReport
            frm.rpt_Name = "WorkCenterByProject"
            frm.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P336_LandScap Then
            Dim frm As New FrmReport
            frm.rpt_Name = "WorkCenterByProject_9"
            frm.ShowDialog()

        Else
            Dim Frm As New FrmReport
            Frm.rpt_Name = "WorkCenter"
            If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                ' This overwrites the default set just above, which is why the default assignment
                ' must come first.
                Frm.rpt_Name = "WorkCenterF1"
            End If
            Frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' BWA_3 goes to FrmReport2 with the "STI" report. The other branches follow the same pattern
    ''' as MTWorkcenter2, using per-employee report names and a RaldaVan override of the default.
    ''' </summary>
    Private Sub MTWorkcenter3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTWorkcenter3.Click
        If LoginTime.TypeProcess = ProcessReport.BWA_3 Then
            Dim frm As New FrmReport2
            frm.rpt_Name = "STI"
            frm.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            Dim frm As New FrmReport
            frm.rpt_Name = "WorkCenterProjectByEmp"
            frm.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P336_LandScap Then
            Dim frm As New FrmReport
            frm.rpt_Name = "WorkCenterProjectByEmp_9"
            frm.ShowDialog()

        Else
            Dim Frm As New FrmReport
            Frm.rpt_Name = "WorkCenterEmp"
            If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                Frm.rpt_Name = "WorkCenterEmpF2"
            End If
            Frm.ShowDialog()
        End If

    End Sub

    Private Sub ToolStripMenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem26.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "BravaLor1"
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Text replaces the viewer's caption with a fixed Thai title before the dialog opens; K2 below
    ''' does the same with its own title.
    ''' </summary>
    Private Sub K1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles K1.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "K1"
        Frm.Text = "รายงานการลงเวลาประจำวัน"
        Frm.ShowDialog()
    End Sub

    Private Sub K2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles K2.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "K2"
        Frm.Text = "รายงานสถิติ"
        Frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' The menu item's name and the report name "PTA2" differ; only rpt_Name decides which report
    ''' opens.
    ''' </summary>
    Private Sub STAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STAToolStripMenuItem.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "PTA2"
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Wired through Handles TMAbsent1; the Thai method name plays no part in the wiring. C_Name
    ''' tells the graph selector which data set to chart.
    ''' </summary>
    Private Sub วเคราะหการขาดงานของพนกงานToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMAbsent1.Click
        Dim Frm As New FrmSelectDataGraph
        Frm.C_Name = "Absent2"
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lanvobex1 and Lanvobex2 are plain report launches that differ only by name.
    ''' </summary>
    Private Sub TMSaimlanvobex1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMSaimlanvobex1.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "Lanvobex1"
        Frm.ShowDialog()

    End Sub

    Private Sub TMSaimlanvobex2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMSaimlanvobex2.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "Lanvobex2"
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Connected to the MTImportOTLeave menu item through Handles, despite the method name.
    ''' </summary>
    Private Sub รบขอมลโอทสะสมเปนลาเขาระบบToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTImportOTLeave.Click
        Dim frm As New frmImportOTLeave
        frm.ShowDialog()
    End Sub

#Region "Send Request Sys To Web "
    ''' <summary>
    ''' Sends a request to the web side chosen by customer type: Garvoria, DorraVel, the bare value
    ''' 64, and otherwise the holiday-change call. DorraVel is compared through Type_process,
    ''' Garvoria through ModulBut.Company and 64 as a literal, all against the same TypeProcess
    ''' value, so the order of the branches decides any overlap.
    ''' </summary>
    Private Sub ToolStripMenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem27.Click
        If LoginTime.TypeProcess = ModulBut.Company.Garvoria Then
            CkAlert.TAP_GarvoRiaIncom(True, True)
        ElseIf LoginTime.TypeProcess = Type_process.DorraVel Then
            CkAlert.CkWEBTAP_Request_Special(True)
        ElseIf LoginTime.TypeProcess = 64 Then
            CkAlert.CkWEBTAP_IncomeSpecial_YMT(True)
        Else
            CkAlert.WelnoVioChangeHoliday(True)
        End If

    End Sub

    Private Sub ToolStripMenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem28.Click
        ' This handler sends the shift-change request for every customer type, with no TypeProcess
        ' branch.
        CkAlert.WelnoVioChangeShift(True)
    End Sub
#End Region

    ''' <summary>
    ''' In the default branch, Case_ = 2 reuses the "WorkCenterEmp" report that MTWorkcenter3 opens
    ''' without a Case_, so the two menus show variants of the same report.
    ''' </summary>
    Private Sub MTWorkcenter4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTWorkcenter4.Click
        If LoginTime.TypeProcess = EmName_VB.P336_LandScap Then
            Dim frm As New FrmReport
            frm.rpt_Name = "WorkCenterProjectByEmp_9P"
            frm.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            Dim frm As New FrmReport
            frm.rpt_Name = "WorkCenterByDay"
            frm.ShowDialog()
        Else
            Dim Frm As New FrmReport
            Frm.rpt_Name = "WorkCenterEmp"
            Frm.Case_ = 2
            Frm.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripMenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem29.Click
        Dim fm As New frmWelnovioOTLeave
        fm.MdiParent = Me
        ' case_ gets the type_OT value of WelnoVioOT before Show, so the docked form opens with
        ' that type already set.
        fm.case_ = WelnoVioOT.type_OT
        fm.Dock = DockStyle.Fill
        fm.Show()
    End Sub

    ''' <summary>
    ''' Audit1 and Audit2 are plain report launches and differ only in rpt_Name.
    ''' </summary>
    Private Sub MT_Audit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MT_Audit2.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Audit2"
        frm.ShowDialog()
    End Sub

    Private Sub MT_Audit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MT_Audit1.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Audit1"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' All three branches open the same report with Code_Report "196"; only Case_ differs: 101 for
    ''' IXLEDOR, 2 for kiT, and 100 for every other type.
    ''' </summary>
    Private Sub MT_Audit3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MT_Audit3.Click
        If LoginTime.TypeProcess = EmName_VB.P126_IXLEDOR Then
            Dim frm As New FrmReport
            frm.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
            frm.Code_Report = "196"
            frm.Case_ = 101
            frm.ShowDialog()
        ElseIf LoginTime.TypeProcess = ProcessReport.kiT Then
            Dim frm As New FrmReport
            frm.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
            frm.Code_Report = "196"
            frm.Case_ = 2
            frm.ShowDialog()
        Else
            Dim frm As New FrmReport
            frm.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
            frm.Code_Report = "196"
            frm.Case_ = 100
            frm.ShowDialog()
        End If

    End Sub


    Private Sub TMSaimlanvobex3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FrmReport
        frm.rpt_Name = "Lanvobex3"
        frm.ShowDialog()
    End Sub

    Private Sub TMSaimlanvobex4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FrmReport
        frm.rpt_Name = "Lanvobex4"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' SV_1 to SV_4 are four plain report launches that differ only by name.
    ''' </summary>
    Private Sub ToolStripMenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem31.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "SV_1"
        frm.ShowDialog()

    End Sub

    Private Sub ToolStripMenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem32.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "SV_2"
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem33.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "SV_3"
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem34.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "SV_4"
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem35.Click
        ' VelnoRio_SP has its own import form. Every other type uses the QuavoRo import.
        If LoginTime.TypeProcess = ProcessReport.VelnoRio_SP Then
            Dim frm As New frmImportVelnoRio
            frm.ShowDialog()
        Else
            Dim frm As New frmImportQuavoRo
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Soltazo1, QTY1 and Norrarix below each open their one fixed report.
    ''' </summary>
    Private Sub ToolStripMenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem36.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Soltazo1"
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem37.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "QTY1"
        frm.ShowDialog()
    End Sub

    Private Sub dorrenix1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FrmReport
        frm.rpt_Name = "dorrenix1"
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem38.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Norrarix"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Later assignments overwrite earlier ones, so the RaldaVan check outranks the transfer flag.
    ''' Worked: Ck_TransferCMID 1 with P164_RaldaVan ends at "Audit4F3", Ck_TransferCMID 1 with
    ''' another type ends at "Audit5", and 0 with another type stays "Audit4".
    ''' </summary>
    Private Sub MT_Audit4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MT_Audit4.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Audit4"
        If LoginTime.Ck_TransferCMID = 1 Then
            frm.rpt_Name = "Audit5"
        End If
        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            frm.rpt_Name = "Audit4F3"
        End If
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' MJ1 and MJ2 differ only by report name.
    ''' </summary>
    Private Sub MJ1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MJ1.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "MJ1"
        frm.ShowDialog()
    End Sub

    Private Sub MJ2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MJ2.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "MJ2"
        frm.ShowDialog()

    End Sub

    Private Sub TMSaimlanvobex6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Frm As New FrmReport
        Frm.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        Frm.Code_Report = "153"
        Frm.Case_ = 3
        Frm.ShowDialog()
    End Sub

    Private Sub TMSaimlanvobex5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Frm As New FrmReport
        Frm.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        Frm.Code_Report = "196"
        Frm.Case_ = 2
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the current login's person code and password into PersonCode_Sys and Pass_Sys, and
    ''' shows the sysWebTime menu item when a matching row exists. It also loads the web address
    ''' into HttpProcess_OnwebSys. These three fields are what sysWebTime_Click turns into its link.
    ''' </summary>
    Public Sub WelnoVioSys()
        Dim _Obj As Mydata
        Dim dsTmp As New DataSet
        ' The Mydata object wraps the shared adoConn connection, and both queries below fill
        ' tables of the same local DataSet through it.
        _Obj = New Mydata(adoConn, "", "")

        Try
            dsTmp.Tables("AMD_User").Clear()
        Catch ex As Exception

        End Try

        ' Joins the password table to the person and user tables, so one row gives the person code
        ' and password for a user name. sqlStr is a class member, not a local, so this overwrites
        ' whatever it held before.
        sqlStr = "SELECT      PNT_Person.PersonCode, ADM_UserPws.Pws, ADM_User.UserName,  ADM_User.Pwd2    FROM     ADM_UserPws INNER JOIN   PNT_Person ON ADM_UserPws.PersonID = PNT_Person.PersonID INNER JOIN   ADM_User ON ADM_UserPws.User2PWD = ADM_User.UserName "
        ' The login name is trimmed and each single quote is doubled, so a name that contains one
        ' still forms a valid SQL string literal.
        sqlStr = sqlStr & " Where  ADM_UserPws.User2PWD  ='" & LoginTime.L_User.Trim.Replace("'", "''") & "'  "


        _Obj.GetDataset(dsTmp, sqlStr, "AMD_User", False)
        ' Only the first row is used. With no rows, the two fields keep their previous values and
        ' sysWebTime's visibility is left unchanged.
        If dsTmp.Tables("AMD_User").Rows.Count > 0 Then
            ' Appending & "" turns a DBNull column into a String, so a null person code or
            ' password does not throw on assignment.
            PersonCode_Sys = dsTmp.Tables("AMD_User").Rows(0).Item("PersonCode") & ""
            Pass_Sys = dsTmp.Tables("AMD_User").Rows(0).Item("Pws") & ""

            sysWebTime.Visible = True
        End If


        Try
            ' Reads the whole config table but consults only row 0. If the table is empty, Rows(0)
            ' throws and the inner Catch leaves HttpProcess_OnwebSys unchanged.
            sqlStr = " SELECT *  FROM   TAM_ConfigProgramTime  "
            _Obj.GetDataset(dsTmp, sqlStr, "TAM_ConfigProgramTime", False)
            Try
                ' The field is assigned only when the column holds text, so a null or blank value
                ' keeps any address stored earlier.
                If dsTmp.Tables("TAM_ConfigProgramTime").Rows(0).Item("HttpProcess_Onweb") & "" <> "" Then
                    HttpProcess_OnwebSys = dsTmp.Tables("TAM_ConfigProgramTime").Rows(0).Item("HttpProcess_Onweb") & ""

                End If

            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Opens the web time system for the current user. It relies on WelnoVioSys having run first.
    ''' Before that, PersonCode_Sys, Pass_Sys and HttpProcess_OnwebSys are still Nothing and the URL
    ''' starts with "?x=".
    ''' </summary>
    Private Sub sysWebTime_Click(ByVal sender As Object, ByVal e As EventArgs) Handles sysWebTime.Click
        Dim C As New Cipher("YOUR_CIPHER_KEY")
        ' The payload joins the person code, the password and the fixed fields 1, 0 and 1 with
        ' pipes before encryption. The cipher text is then URL-encoded so any reserved characters
        ' in it survive as the value of the x query parameter.
        Dim str As String = C.Encrypt(PersonCode_Sys & "|" & Pass_Sys & "|1|0|1")
        Try
            ' First tries to open the link with a named browser executable. If starting that
            ' throws, the Catch passes the bare URL to the shell so the system's default handler
            ' opens it; a failure in that second call is not caught and reaches the click event.
            System.Diagnostics.Process.Start("chrome.exe", HttpProcess_OnwebSys & "?x=" + System.Web.HttpUtility.UrlEncode(str))
        Catch ex As Exception
            System.Diagnostics.Process.Start(HttpProcess_OnwebSys & "?x=" + System.Web.HttpUtility.UrlEncode(str))
        End Try


    End Sub

    Private Sub ToolStripMenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem39.Click
        ' SelnoVia_TextFile uses FrmReport2 with the "ShutDown" report. Every other type uses
        ' FrmReport with "Mog2".
        If LoginTime.TypeProcess = ProcessReport.SelnoVia_TextFile Then
            Dim fm As New FrmReport2
            fm.rpt_Name = "ShutDown"
            fm.ShowDialog()
        Else
            Dim frm As New FrmReport
            frm.rpt_Name = "Mog2"
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Opens the export dialog modally, with no per-customer branching.
    ''' </summary>
    Private Sub ExportExcel_CP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportExcel_CP.Click
        Dim frm As New frmExportCP
        frm.ShowDialog()
    End Sub


    Private Sub EvvivoActing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvvivoActing.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "ActingEvvivo"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The menu name and the "QUATELIO" report name differ; the report is chosen only by rpt_Name.
    ''' </summary>
    Private Sub MMOT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MMOT1.Click
        Dim frm2 As New FrmReport
        frm2.rpt_Name = "QUATELIO"
        frm2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal shift-import dialog, shown the same way for every customer type.
    ''' </summary>
    Private Sub ToolStripMenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem40.Click
        Dim frm As New frmImportShifrAero
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem41.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "EvteLorR1"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The report is chosen by rpt_Name "ByTime" together with Code_Report "2022".
    ''' </summary>
    Private Sub CommandBarButtonItem319_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem319_1.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "ByTime"
        frm.Code_Report = "2022"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' MT_Audit5 opens the report named "Audit6"; report selection depends only on the string.
    ''' </summary>
    Private Sub MT_Audit5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MT_Audit5.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "Audit6"
        frm.ShowDialog()
    End Sub


    Private Sub Mposition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mposition.Click
        ' QuavoRo gets the "ObviNex" report in place of the standard "Mposition" one.
        If LoginTime.TypeProcess = ProcessReport.QuavoRo Then
            Dim Frm As New FrmReport
            Frm.rpt_Name = "ObviNex"
            Frm.ShowDialog()
        Else
            Dim Frm As New FrmReport
            Frm.rpt_Name = "Mposition"
            Frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Modal leave-import dialog with no TypeProcess branch.
    ''' </summary>
    Private Sub ToolStripMenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem42.Click
        Dim fm As New frmImportLeave4
        fm.ShowDialog()
    End Sub

    ''' <summary>
    ''' This handler and the next open their forms as docked children of the main window, with
    ''' MdiParent set before Show.
    ''' </summary>
    Private Sub ToolStripMenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem43.Click
        Dim fm As New frmUnfinish
        fm.MdiParent = Me
        fm.Dock = DockStyle.Fill
        fm.Show()
    End Sub

    Private Sub ToolStripMenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem44.Click
        Dim fm As New frmCutOTTranfer
        fm.MdiParent = Me
        fm.Dock = DockStyle.Fill
        fm.Show()
    End Sub

    Private Sub ToolStripMenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem45.Click
        ' The same menu item opens unrelated forms per customer: profit sharing for Accord, a food
        ' list for zenritro, and a file-load check for everyone else.
        If LoginTime.TypeProcess = ProcessReport.Accord Then
            Dim Fm As New frmProfitSharing
            Fm.MdiParent = Me
            Fm.Dock = DockStyle.Fill
            Fm.Show()
        ElseIf LoginTime.TypeProcess = ProcessReport.zenritro Then
            Dim fm As New frmAddListFoodThai
            fm.ShowDialog()
        Else
            Dim fm As New frmCheckLoadFileF
            fm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Plain report launch: "ShowMachineNotInPlan" is passed as the report name.
    ''' </summary>
    Private Sub CommandBarButtonItem170_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem170.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "ShowMachineNotInPlan"
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the car setup dialog modally for every customer type.
    ''' </summary>
    Private Sub MenuCar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCar.Click
        Dim fm As New frmsetCarNorrarix
        fm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Plain report launch with the report name "Ku1".
    ''' </summary>
    Private Sub ToolStripMenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem46.Click
        Dim Frm As New FrmReport
        Frm.rpt_Name = "Ku1"
        Frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem47.Click
        ' Opens as a docked child of the main window, like the other Show-based handlers, so it
        ' does not block the menu.
        Dim Fm As New frmCKLeave_
        Fm.MdiParent = Me
        Fm.Dock = DockStyle.Fill
        Fm.Show()
    End Sub
End Class
