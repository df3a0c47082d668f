' Handles the main window's menu commands by creating and showing the matching screen or report
' viewer. Each handler builds a new form, sets public members such as rpt_Name, Code_Report or
' Case_, and then shows it. It is shown either as a modal dialog through ShowDialog or as an MDI
' child of this window that fills its client area. Where LoginTime.TypeProcess is tested, that
' value alone picks the form class or report name, so one menu item can lead to different screens
' for different process types. API_TableModel at the end is a plain field holder.
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop.Excel
Imports System.Web.HttpUtility
Imports Newtonsoft.Json
Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks one of four car-setting forms from LoginTime.TypeProcess: 302 gives frmcarsetEX, the
    ''' P233_New_work_Out value gives frmcarsetBeltalio, 142 gives frmcarsetVelnevex, and every
    ''' other value falls to frmcarset. The tests run in order, so the first matching branch wins.
    ''' Each form is a docked MDI child shown with Show, so the handler returns at once rather than
    ''' waiting as ShowDialog would.
    ''' </summary>
    Private Sub ToolStripMenuItem48_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem48.Click
        If LoginTime.TypeProcess = 302 Then
            Dim frm As New frmcarsetEX
            frm.MdiParent = Me
            frm.Dock = DockStyle.Fill
            frm.Show()
        ElseIf LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            Dim frm As New frmcarsetBeltalio
            frm.MdiParent = Me
            frm.Dock = DockStyle.Fill
            frm.Show()
        ElseIf LoginTime.TypeProcess = 142 Then
            Dim frm As New frmcarsetVelnevex
            frm.MdiParent = Me
            frm.Dock = DockStyle.Fill
            frm.Show()
        Else
            Dim frm As New frmcarset
            frm.MdiParent = Me
            frm.Dock = DockStyle.Fill
            frm.Show()
        End If

    End Sub
 
    ''' <summary>
    ''' Opens the leave summary report with code 213 and Case_ 3. NTM3_Click below sets the same
    ''' report name and code but leaves Case_ unset, so the two entries differ only in that value.
    ''' </summary>
    Private Sub ToolStripMenuItem49_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem49.Click
        Dim frm As New FrmReport
        frm.rpt_Name = ModulBut.Report_Name.รายงานสรุปใบลางาน
        frm.Code_Report = "213"
        frm.Case_ = 3
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only rpt_Name is set here, so Code_Report and Case_ keep whatever defaults FrmReport gives
    ''' them.
    ''' </summary>
    Private Sub MT_P1_Click(sender As Object, e As EventArgs)
        Dim frm As New FrmReport
        frm.rpt_Name = "P1"
        frm.ShowDialog()
    End Sub

    Private Sub MT_P2_Click(sender As Object, e As EventArgs)
        Dim frm As New frm_Payroll
        frm.MdiParent = Me
        frm.Dock = DockStyle.Fill
        frm.Show()
    End Sub

    ''' <summary>
    ''' Type 213 gets the OT and leave importer, and every other type gets frmImportSP1_3. Both are
    ''' modal, so this handler does not return until the dialog closes.
    ''' </summary>
    Private Sub MT_Import1_3_Click(sender As Object, e As EventArgs)
        If LoginTime.TypeProcess = 213 Then
            Dim frm As New frmImportOTLeave
            frm.ShowDialog()
        Else
            Dim frm As New frmImportSP1_3
            frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Dock is set after Show here, while the car-setting handler sets it before; the form is
    ''' displayed first and then made to fill the MDI client area.
    ''' </summary>
    Private Sub MT_P3_Click(sender As Object, e As EventArgs)
        Dim frm As New frmSetGroup2
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Type 281 keeps machine numbers here instead of project groups. Type 241 uses the general
    ''' project-group form, and all other types use the Teltezo variant.
    ''' </summary>
    Private Sub CostProjectName_Click(sender As Object, e As EventArgs)
        If LoginTime.TypeProcess = EmName_VB.P281_NORLETOR Then
            Dim fm As New frmNumberMachine
            fm.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P241_Jobbyproject Then
            Dim fm As New frmWorkProject
            fm.ShowDialog()
        Else

            Dim fm As New frmGroupProjectTeltezo
            fm.ShowDialog()
        End If

    End Sub

    Private Sub MT_CenRaldavan_Click(sender As Object, e As EventArgs) Handles MT_CenRaldavan.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "CT-ACC"
        frm.ShowDialog()

    End Sub


    Private Sub menuShowShiftWeb_Click(sender As Object, e As EventArgs)
        Dim frm As New frmsetShiftbyDep
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub menuHolidaysetyes_no_Click(sender As Object, e As EventArgs)
        Dim frm As New frmSETHolidayYesno
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Both rpt_Name and Code_Report must be assigned before ShowDialog, because the modal call
    ''' does not return until the viewer is closed.
    ''' </summary>
    Private Sub MJ3_Click(sender As Object, e As EventArgs) Handles MJ3.Click
        Dim frm As New FrmReport
        frm.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร
        frm.Code_Report = "MJ3"
        frm.ShowDialog()
    End Sub

    Private Sub MJ4_Click(sender As Object, e As EventArgs) Handles MJ4.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "รายงาน เงินโอที"
        frm.Code_Report = "MJ4"
        frm.ShowDialog()
    End Sub

    Private Sub MJ5_Click(sender As Object, e As EventArgs) Handles MJ5.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "MJ5"
        frm.ShowDialog()
    End Sub


    Private Sub ToolStripMenuItem50_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem50.Click
        Dim frm As New FrmReport
        frm.rpt_Name = ModulBut.Report_Name.ขอใช้_ไม่ใช้วันหยุดประจำปี
        frm.Code_Report = "4002"
        frm.ShowDialog()
    End Sub

    Private Sub OBTEREL2_Click(sender As Object, e As EventArgs) Handles OBTEREL2.Click
        Dim frm As New frmGroupSickListNA
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Unlike most screens in this file, the export form is non-modal, so the user can keep working
    ''' in other MDI children while it is open.
    ''' </summary>
    Private Sub OBTEREL3_Click(sender As Object, e As EventArgs) Handles OBTEREL3.Click
        Dim frm As New frmExportZENNERO
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill

    End Sub

    ''' <summary>
    ''' Type 257 uses frmLoadShiftformText with Case_ set to 1. All other types use
    ''' frmLoadShiftformTextVI, which is given no Case_.
    ''' </summary>
    Private Sub MenuVi_Click(sender As Object, e As EventArgs)
        If LoginTime.TypeProcess = 257 Then
            Dim frm As New frmLoadShiftformText
            frm.Case_ = 1
            frm.ShowDialog()
        Else


            Dim frm As New frmLoadShiftformTextVI
            frm.ShowDialog()
        End If

    End Sub


    Private Sub Norrabex_Food1_Click(sender As Object, e As EventArgs) Handles Norrabex_Food1.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "NorrabexFood"
        frm.ShowDialog()
    End Sub

    Private Sub Norrabex_Food2_Click(sender As Object, e As EventArgs) Handles Norrabex_Food2.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "NorrabexFood2"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Combines a named report with its own code string and Case_ 5; all three are set before the
    ''' dialog opens.
    ''' </summary>
    Private Sub MProcess3_Click(sender As Object, e As EventArgs) Handles MProcess3.Click
        Dim frm As New FrmReport
        frm.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        frm.Code_Report = "rptTimeProcessDayByEmp_3byHour"
        frm.Case_ = 5

        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only the P268_RENVIVEX_Endless type opens the Reaxt3 report. The Else branch is empty, so
    ''' for any other type the click does nothing.
    ''' </summary>
    Private Sub ToolStripMenuItem51_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem51.Click
        If LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then
            Dim fm As New FrmReport
            fm.rpt_Name = "Reaxt3"
            fm.ShowDialog()
        Else


        End If

    End Sub

    Private Sub Norrabex_Food3_Click(sender As Object, e As EventArgs) Handles Norrabex_Food3.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "NorrabexFood3"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' It opens the report only for
    ''' type 286, and the click does nothing for any other type.
    ''' </summary>
    Private Sub CommandBarButtonItem452_Click(sender As Object, e As EventArgs) Handles CommandBarButtonItem452.Click

        If LoginTime.TypeProcess = 286 Then
            Dim fm As New FrmReport
            fm.rpt_Name = "Apex1"
            fm.ShowDialog()
        End If

    End Sub


    ''' <summary>
    ''' Modal, so the main window takes no input until the copy-to-new-company dialog is closed.
    ''' </summary>
    Private Sub MakeTimeToNewComapnyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MakeTimeToNewComapnyToolStripMenuItem.Click
        Dim fm As New frmCopyDataToNewCompany
        fm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Case_ is assigned before Show, so frmBeforeProcess already holds the value when its Load
    ''' event fires on first display.
    ''' </summary>
    Private Sub MakeTimeinoutShow_Click(sender As Object, e As EventArgs) Handles MakeTimeinoutShow.Click
        Dim fm As New frmBeforeProcess
        fm.MdiParent = Me
        fm.Case_ = 1
        fm.Show()
        fm.Dock = DockStyle.Fill
    End Sub

    Private Sub NTM3_Click(sender As Object, e As EventArgs) Handles NTM3.Click
        Dim frm As New FrmReport
        frm.rpt_Name = ModulBut.Report_Name.รายงานสรุปใบลางาน
        frm.Code_Report = "213"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses FrmReport2 rather than FrmReport; the NumCAR report handlers below do the same.
    ''' </summary>
    Private Sub MenuCheckin_Click(sender As Object, e As EventArgs) Handles MenuCheckin.Click
        Dim fm As New FrmReport2
        fm.rpt_Name = "VSTCS"
        fm.ShowDialog()
    End Sub

    Private Sub OblaliaDel_Click(sender As Object, e As EventArgs)
        Dim fm As New frmDelProcessDay
        fm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Among the NumCAR handlers, NumCAR2 opens car setup and NumCAR9 the bus-time export. The
    ''' others open FrmReport2 with report names that do not follow the menu numbers; for example,
    ''' NumCAR5 opens NumCar1 and NumCAR4 opens NumCar3.
    ''' </summary>
    Private Sub NumCAR2_Click(sender As Object, e As EventArgs)
        Dim fm As New frmsetCar
        fm.ShowDialog()
    End Sub

    Private Sub NumCAR3_Click(sender As Object, e As EventArgs)
        Dim fm As New FrmReport2
        fm.rpt_Name = "NumCar2"
        fm.ShowDialog()
    End Sub

    Private Sub NumCAR5_Click(sender As Object, e As EventArgs)
        Dim fm As New FrmReport2
        fm.rpt_Name = "NumCar1"
        fm.ShowDialog()
    End Sub

    Private Sub NumCAR6_Click(sender As Object, e As EventArgs)
        Dim fm As New FrmReport2
        fm.rpt_Name = "NumCar6"
        fm.ShowDialog()
    End Sub

    Private Sub NumCAR7_Click(sender As Object, e As EventArgs)
        Dim fm As New FrmReport2
        fm.rpt_Name = "NumCar7"
        fm.ShowDialog()
    End Sub

    Private Sub NumCAR8_Click(sender As Object, e As EventArgs)
        Dim fm As New FrmReport2
        fm.rpt_Name = "NumCar8"
        fm.ShowDialog()
    End Sub

    Private Sub NumCAR4_Click(sender As Object, e As EventArgs)
        Dim fm As New FrmReport2
        fm.rpt_Name = "NumCar3"
        fm.ShowDialog()
    End Sub

    Private Sub NumCAR9_Click(sender As Object, e As EventArgs)
        Dim fm As New frmExportTimeBus
        fm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Type 359 uses frmCalSummerProrate_Sup and calls CkLoad before ShowDialog, so that set-up
    ''' runs before the dialog appears. Type 351 uses frmCalSummerYerStar, and every other type uses
    ''' frmCalSummerProrate.
    ''' </summary>
    Private Sub mnuCalSummerByMonth_Click(sender As Object, e As EventArgs)
        If LoginTime.TypeProcess = 359 Then
            Dim fm As New frmCalSummerProrate_Sup
            fm.CkLoad()
            fm.ShowDialog()
        ElseIf LoginTime.TypeProcess = 351 Then
            Dim fm As New frmCalSummerYerStar
            fm.ShowDialog()
        Else
            Dim fm As New frmCalSummerProrate


            fm.ShowDialog()
        End If

    End Sub

    Private Sub mnu_security1_Click(sender As Object, e As EventArgs) Handles mnu_security1.Click
        Dim fm As New frm_ReportCostSecurity

        fm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem52_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem52.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "rptTotalMonth"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Any of the three process types P370_Allerio, P378_Zenmetra or P379_BRARITIX gets the
    ''' rptTotalMonthChOTEmp report, and every other type gets rptTotalMonthCh. Both branches go
    ''' through the same modal FrmReport path.
    ''' </summary>
    Private Sub mnuCh1_Click(sender As Object, e As EventArgs) Handles mnuCh1.Click
        If LoginTime.TypeProcess = EmName_VB.P370_Allerio Or LoginTime.TypeProcess = EmName_VB.P378_Zenmetra Or LoginTime.TypeProcess = EmName_VB.P379_BRARITIX Then
            Dim frm As New FrmReport
            frm.rpt_Name = "rptTotalMonthChOTEmp"
            frm.ShowDialog()
        Else

            Dim frm As New FrmReport
            frm.rpt_Name = "rptTotalMonthCh"
            frm.ShowDialog()
        End If
      
    End Sub

    Private Sub mnuCh2_Click(sender As Object, e As EventArgs) Handles mnuCh2.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "rptTotalMonthChOT"
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem53_Click(sender As Object, e As EventArgs)
        Dim frm As New frmImportTimeinoutx

        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' The method name mentions Melrato, but the handler runs on clicks of
    ''' MenuExportExcel_Cattalor_byPerson. The Handles clause decides which click runs it, not the
    ''' method name.
    ''' </summary>
    Private Sub MenuExportExcel_Melrato1_Click(sender As Object, e As EventArgs) Handles MenuExportExcel_Cattalor_byPerson.Click
        Dim frm As New FrmReport
        frm.rpt_Name = "ExportExcel_Melrato_byPerson"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Follows the same export path as the by-person handler above, with report code 2022 added.
    ''' </summary>
    Private Sub MenuExportExcel_Melrato_byMaker_Click(sender As Object, e As EventArgs) Handles MenuExportExcel_Cattalor_byMaker.Click

        Dim frm As New FrmReport
        frm.rpt_Name = "ExportExcel_Melrato_byMaker"
        frm.Code_Report = "2022"
        frm.ShowDialog()
    End Sub
End Class

''' <summary>
''' Holds connection fields, three TypeProcess values that default to 0, and string lists that start
''' empty, so callers can call Add on them without first checking for Nothing.
''' </summary>
Public Class API_TableModel
    Public CompanyNameT As String
    Public Server As String
    Public Database As String
    Public TypeProcessEHR As Integer = 0
    Public TypeProcessEnterprise As Integer = 0
    Public TypeProcessCkCom As Integer = 0
    Public TAM_TimeDay As List(Of String) = New List(Of String)
    Public PRT_PayMent As List(Of String) = New List(Of String)
    Public PNT_Person As List(Of String) = New List(Of String)

    Public TAM_TimeDay_tmp As List(Of String) = New List(Of String)
    ''' <summary>
    ''' ODBC alone has no initialiser, so it stays Nothing until it is assigned and must be created
    ''' before any items are added.
    ''' </summary>
    Public ODBC As List(Of String)
    ''' <summary>
    ''' Remark starts as an empty string rather than Nothing, so it can be concatenated or compared
    ''' without a null check.
    ''' </summary>
    Public Remark As String = ""

End Class
