' Opens reports, calculation screens and import tools from the ribbon and menu buttons of the main
' window. Most Click handlers create a fresh report viewer (FrmReport or FrmReport2), set rpt_Name
' and sometimes Code_Report and Case_, and show it modally. The rest open a work form, either as
' an MDI child docked to fill this window or as a modal dialog. Many handlers branch on
' LoginTime.TypeProcess, a login-wide setting, so one button can open a different screen for each
' company; the first matching branch wins and the Else branch is the default. Properties are
' always set before Show or ShowDialog, because the target form reads them when it loads.
Imports TimeAtt.clsFunConn
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Management
Imports Microsoft.Win32
Imports ClosedXML
Imports ClosedXML.Excel
Imports CrystalDecisions.CrystalReports.Engine
Imports FileHelpers
Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pattern shared by most report buttons: a local FrmReport gets its settings and ShowDialog
    ''' blocks until the viewer closes. The instance is not read afterwards, so each click starts
    ''' from a new viewer with no leftover state.
    ''' </summary>
    Private Sub CommandBarButtonItem392_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem392.Click 'รายงานโอทีสะสมวันหยุด
        ' A new viewer per click means Code_Report and Case_, when not set, keep whatever defaults
        ' FrmReport gives them.
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "รายงานโอทีสะสมวันหยุด"
        Rpt.Code_Report = "2172"
        Rpt.ShowDialog()
    End Sub
    Private Sub CommandBarButtonItem393_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem393.Click  'รายงานสรุปส่งเงินเดือน
        ' Only Pelteno sets Code_Report and Case_ here. The other branch sets only rpt_Name, so
        ' FrmReport uses whatever defaults it has for the rest.
        If LoginTime.TypeProcess = ModulBut.Company.Pelteno Then
            Dim Rpt2 As New FrmReport
            Rpt2.rpt_Name = "Pelteno"
            Rpt2.Code_Report = "196"
            Rpt2.Case_ = 2
            Rpt2.ShowDialog()
        Else
            ' This default branch uses a different rpt_Name from the Pelteno branch and leaves
            ' Code_Report and Case_ at their defaults.
            Dim Rpt As New FrmReport
            Rpt.rpt_Name = "รายงานสรุปส่งเงินเดือนธนาอาหาร"
            Rpt.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Opens the holiday calculation form as an MDI child of this window rather than as a dialog,
    ''' so the user can keep using the menus while it is open.
    ''' </summary>
    Private Sub CommandBarButtonItem394_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem394.Click 'คำนวนวันหยุด
        Dim frm As New FrmCalServiceBrilanix
        frm.MdiParent = Me
        frm.Show()
        ' Dock is set after Show here, while some handlers set it before Show. In both orders the
        ' docked child ends up filling the MDI client area.
        frm.Dock = DockStyle.Fill
    End Sub
    Private Sub CommandBarButtonItem395_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem395.Click 'รายงานสถิติการลาพนักงาน
        ' The first matching company wins. Companies not listed fall through to FrmReport, where
        ' SEA and TelroTro get their own report names and all others get the generic leave
        ' statistics report.
        If LoginTime.TypeProcess = ModulBut.Company.Ellatia Then
            ' Export form opened non-modally as a docked MDI child, with Dock set before Show.
            Dim Frm As New frmExportSickNA
            Frm.MdiParent = Me
            Frm.Dock = DockStyle.Fill
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Sain Then
            Dim Frm As New frmExportSain
            Frm.MdiParent = Me
            ' frmExportSain also serves CommandBarButtonItem396 with case_ = 0, so this value is
            ' what tells the shared export screen which variant to run.
            Frm.case_ = 1
            Frm.Dock = DockStyle.Fill
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Garvoria Then
            ' FrmReport2 is a separate viewer class with its own rpt_Name property, so a name such
            ' as "GarvoriaIncom" is looked up by that viewer and not by FrmReport.
            Dim Rpt As New FrmReport2
            Rpt.rpt_Name = "GarvoriaIncom"
            Rpt.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Fentavik Then
            ' Same MDI child pattern as the other export branches, but Dock is applied after Show.
            Dim Frm As New frmExportFentavik
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Panda Then
            Dim Rpt As New FrmReport2
            Rpt.rpt_Name = "PANDA"
            Rpt.ShowDialog()
        Else
            ' Rpt is created once before the inner If and shared by all three inner branches. Each
            ' branch calls ShowDialog itself, so a new inner branch must also call it or the
            ' viewer never appears.
            Dim Rpt As New FrmReport
            If LoginTime.TypeProcess = ModulBut.Company.SEA Then
                Rpt.rpt_Name = "audit3tp"
                Rpt.ShowDialog()
            ElseIf LoginTime.TypeProcess = ModulBut.Company.TelroTro Then
                Rpt.rpt_Name = "TelroTro"
                Rpt.ShowDialog()
            Else
                Rpt.rpt_Name = "รายงานสถิติวันหยุดวันลา"
                Rpt.ShowDialog()
            End If
        End If

    End Sub
    Private Sub CommandBarButtonItem396_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem396.Click 'รายงานรายละเอียดการทำงาน และค่าจ้างพนักงาน
        ' Sain gets the same frmExportSain screen as the leave statistics button, here with case_
        ' = 0.
        If LoginTime.TypeProcess = ModulBut.Company.Sain Then
            Dim Frm As New frmExportSain
            Frm.MdiParent = Me
            Frm.case_ = 0
            Frm.Dock = DockStyle.Fill
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Zalleto Then
            Dim Rpt As New FrmReport
            Rpt.rpt_Name = "Zalleto"
            Rpt.ShowDialog()
        Else
            Dim Rpt As New FrmReport
            Rpt.rpt_Name = "รายงาน รายละเอียดการทำงาน และค่าจ้างพนักงาน"
            Rpt.ShowDialog()
        End If
    End Sub

    Private Sub CommandBarButtonItem397_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem397.Click 'รายงานการลาพนักงาน
        Dim Rpt As New FrmReport
        ' The rpt_Name comes from the ModulBut.Report_Name constants. CommandBarButtonItem432 sets
        ' the same name and Code_Report "246" with Case_ 94, so Case_ 93 against 94 is the only
        ' thing that tells the two buttons apart.
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานการลาสะสม
        Rpt.Code_Report = "246"
        Rpt.Case_ = 93
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' The report name comes from the shared constant. Code_Report "2081" is set, and Case_ is left
    ''' at its default.
    ''' </summary>
    Private Sub CommandBarButtonItem390_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem390.Click ' รายงานเปลี่ยนกะ
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานการเปลี่ยนกะงาน
        Rpt.Code_Report = "2081"
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal import dialog with no configuration. The handler returns only after the dialog closes.
    ''' </summary>
    Private Sub CommandBarButtonItem391_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem391.Click  'นำเข้าเปลี่ยน/ยืมพนักงาน
        Dim ObmevikCpn As New frmObmevikCompany
        ObmevikCpn.ShowDialog()
    End Sub

    ''' <summary>
    ''' Calculation screen opened as a docked MDI child; nothing is passed to it.
    ''' </summary>
    Private Sub CommandBarButtonItem399_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem399.Click 'คำนวณหวัด
        Dim Frm As New frmCalwut
        Frm.MdiParent = Me
        Frm.Show()
        Frm.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The variable is named Rpt, but it holds a commission calculation form, not a report viewer,
    ''' and it is shown as an MDI child.
    ''' </summary>
    Private Sub CommandBarButtonItem400_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem400.Click 'คำนวณค่าคอม
        Dim Rpt As New frmCommisionPerBranch
        Rpt.MdiParent = Me
        Rpt.Show()
        Rpt.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Only rpt_Name is set, so both Code_Report and Case_ keep their FrmReport defaults.
    ''' </summary>
    Private Sub CommandBarButtonItem401_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem401.Click 'รายงานวันทำงานจริง (% การมาทำงาน)
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานวันทำงานจริง_Percen
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem402_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem402.Click 'รายงานบันทึกเวลาการทำงาน
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานบันทึกเวลาการทำงานSMC
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal DBF import dialog with no properties set before it opens.
    ''' </summary>
    Private Sub CommandBarButtonItem403_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem403.Click 'นำเข้าDBF
        Dim Frm As New frmDBF_Fendetor
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The name is a literal string rather than a Report_Name constant, so it has to match the
    ''' viewer's lookup exactly.
    ''' </summary>
    Private Sub CommandBarButtonItem404_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem404.Click 'รายงาน Overtime Requistion
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Overtimerequistion"
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' This button and the next two differ only in the Report_Name constant passed to the viewer.
    ''' </summary>
    Private Sub CommandBarButtonItem406_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem406.Click 'รายงานการทำงานแยกตามหน่วยงาน
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานการทำงานแยกตามหน่วยงาน
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem407_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem407.Click 'รายงานแยกตามพนักงาน
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานแยกตามพนักงาน
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem408_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem408.Click 'รายงานแยกตามวันที่
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานแยกตามวันที่
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Code_Report "4001" is set alongside the report name. Case_ keeps its default.
    ''' </summary>
    Private Sub CommandBarButtonItem409_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem409.Click 'รายงานพนังงานที่ไม่จ่ายวันหยุดประจำปี
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานพนังงานที่ไม่จ่ายวันหยุดประจำปี
        Rpt.Code_Report = "4001"
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem410_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem410.Click 'ข้อมูิลดิบ
        Dim Rpt As New FrmReport
        ' Here Case_ 102 is set without any Code_Report, so the viewer gets a case number and its
        ' default code.
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลดิบ
        Rpt.Case_ = 102
        Rpt.ShowDialog()

    End Sub

    ''' <summary>
    ''' Each branch builds its own FrmReport, and the branches differ only in the literal rpt_Name.
    ''' </summary>
    Private Sub CommandBarButtonItem411_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem411.Click 'รายงานสถิติการมา
        If LoginTime.TypeProcess = ModulBut.Company.ISI Then
            Dim Rpt As New FrmReport
            Rpt.rpt_Name = "ISI"
            Rpt.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.CyleBex Then
            Dim Rpt As New FrmReport
            Rpt.rpt_Name = "Attendance Report for Account Department"
            Rpt.ShowDialog()
        Else
            Dim Rpt As New FrmReport
            Rpt.rpt_Name = "Daily Attendance Report"
            Rpt.ShowDialog()
        End If

    End Sub

    Private Sub CommandBarButtonItem412_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem412.Click '% การมา
        ' The first test reads LoginTime.CkTimeinout_OT, not the company. When it equals 1 this
        ' branch wins for every company, so a Ranbow login reaches its bus route report only when
        ' CkTimeinout_OT is not 1.
        If LoginTime.CkTimeinout_OT = 1 Then
            Dim Rpt As New FrmReport
            Rpt.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
            ' Code_Report is a string, so non-numeric codes such as "OT151" sit alongside numeric
            ' ones like "167".
            Rpt.Code_Report = "OT151"
            Rpt.Case_ = 5
            Rpt.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Ranbow Then
            ' Ranbow uses FrmReport2 while the other two branches use FrmReport.
            Dim Rpt As New FrmReport2
            Rpt.rpt_Name = "รายงานสรุปการใช้สายรถรับส่ง"
            Rpt.ShowDialog()
        Else
            Dim Rpt As New FrmReport
            Rpt.rpt_Name = "รายงาน % การมาทำงาน"
            Rpt.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Both branches open docked MDI children, with Dock set on opposite sides of Show.
    ''' </summary>
    Private Sub CommandBarButtonItem413_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem413.Click 'คำนวณเบี้ยขยันนักษัตร
        ' Mic gets the sick refund screen. Every other company, including ones unrelated to this
        ' button's label, gets frmDalbelio.
        If LoginTime.TypeProcess = ModulBut.Company.Mic Then
            Dim Frm As New frmSickRefund
            Frm.MdiParent = Me
            Frm.Dock = DockStyle.Fill
            Frm.Show()
        Else
            Dim Frm As New frmDalbelio
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        End If
    End Sub

    Private Sub CommandBarButtonItem414_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem414.Click 'รายงานเวลาทำงานพนักงาน
        ' One viewer is created before the If, and both branches set only rpt_Name before showing
        ' it.
        Dim Rpt As New FrmReport
        If LoginTime.TypeProcess = ModulBut.Company.MOG Then
            Rpt.rpt_Name = "Mog1"
            Rpt.ShowDialog()
        Else
            Rpt.rpt_Name = "รายงานเวลาการทำงานของพนักงาน"
            Rpt.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Runs two dialogs in sequence. The shift form is shown first with ckReport248 = 1, then the
    ''' report viewer is opened with a caption suffix taken from that form's year and month pickers.
    ''' </summary>
    Private Sub CommandBarButtonItem415_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem415.Click 'ตารางเวรนับคนตามช่วงเวลา
        Dim Frm As New FrmShiftReportHospital
        Frm.ckReport248 = 1
        ' ShowDialog does not dispose the form when it closes, so its picker values are still
        ' readable on the next lines. DialogResult is not checked, so the report always follows
        ' the first dialog.
        Frm.ShowDialog()
        Dim Rpt As New FrmReport
        ' Builds the suffix from the year and month parts of two separate pickers, with no zero
        ' padding. For example, year Y and month 3 give " (Y / 3)".
        Rpt.TmpS = " (" & Frm.ccmYear.Value.Year & " / " & Frm.CCmMonth.Value.Month & ")"
        Rpt.rpt_Name = ModulBut.Report_Name.ตารางเวรนับคนตามช่วงเวลา
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' One viewer is created up front. The branch decides its name and, for the default only,
    ''' Code_Report and Case_.
    ''' </summary>
    Private Sub CommandBarButtonItem416_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem416.Click 'รายงานสาย-ขาดติต่อกัน
        Dim Rpt As New FrmReport
        ' Mivomex gets a report without Code_Report or Case_ set, unlike the default AbNormal1
        ' report.
        If LoginTime.TypeProcess = ModulBut.Company.Mivomex Then
            Rpt.rpt_Name = "พูลผล1"
            Rpt.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.GARNORA Then
            Rpt.rpt_Name = "รายงานตรวจสอบพนักงานทำงานติดต่อกัน"
            ' Only the GARNORA branch copies the report name into the window caption. The other
            ' branches keep FrmReport's own caption.
            Rpt.Text = Rpt.rpt_Name
            Rpt.ShowDialog()
        Else
            ' The three AbNormal reports on this button and the next two share Code_Report "118"
            ' and Case_ 3 and differ only by rpt_Name. Mivomex has its own variants for the first
            ' two, but CommandBarButtonItem418 has no Mivomex branch.
            Rpt.rpt_Name = "Pritara_AbNormal1"
            Rpt.Code_Report = "118"
            Rpt.Case_ = 3
            Rpt.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Same layout as CommandBarButtonItem416 without the GARNORA branch. Mivomex gets its second
    ''' variant, and every other company gets AbNormal2.
    ''' </summary>
    Private Sub CommandBarButtonItem417_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem417.Click
        Dim Rpt As New FrmReport
        If LoginTime.TypeProcess = ModulBut.Company.Mivomex Then
            Rpt.rpt_Name = "พูลผล2"
            Rpt.ShowDialog()
        Else
            Rpt.rpt_Name = "Pritara_AbNormal2"
            Rpt.Code_Report = "118"
            Rpt.Case_ = 3
            Rpt.ShowDialog()
        End If
    End Sub

    Private Sub CommandBarButtonItem418_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem418.Click
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Pritara_AbNormal3"
        Rpt.Code_Report = "118"
        Rpt.Case_ = 3
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal export dialog. No property is set on it.
    ''' </summary>
    Private Sub CommandBarButtonItem419_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem419.Click 'ข้อมูลส่งเงินเดือน
        Dim Frm As New frmExportCaldevel
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Daily production import form shown as an MDI child. The Casino reports on buttons 423, 424,
    ''' 421 and 428 are separate viewer calls that do not pass anything from this form.
    ''' </summary>
    Private Sub CommandBarButtonItem420_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem420.Click 'นำเข้าผลผลิตรายวัน
        Dim Frm As New frmCasino
        Frm.MdiParent = Me
        Frm.Show()
        Frm.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Casino1 to Casino4 map to buttons 423, 424, 421 and 428, so the button numbers do not follow
    ''' report order.
    ''' </summary>
    Private Sub CommandBarButtonItem423_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem423.Click 'Report 1
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Casino1"
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem424_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem424.Click 'Report 2
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Casino2"
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem421_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem421.Click 'Report 3
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Casino3"
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal dialog for product groups, with nothing passed in.
    ''' </summary>
    Private Sub CommandBarButtonItem426_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem426.Click 'กำหนดกลุ่มผลผลิต
        Dim Frm As New frmGroupProduct
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Income import form as an MDI child. Reports Pigeon1 to Pigeon4 are on buttons 429, 430, 431
    ''' and 436, and frmPigeon2 is on button 437.
    ''' </summary>
    Private Sub CommandBarButtonItem427_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem427.Click ' นำเข้ารายได้ อาหาร
        Dim Frm As New frmPigeon
        Frm.MdiParent = Me
        Frm.Show()
        Frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem428_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem428.Click 'Report 4
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Casino4"
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem429_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem429.Click 'Report 1(จัดหน้าใหม่)
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Pigeon1"
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem430_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem430.Click 'Report 2
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Pigeon2"
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem431_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem431.Click 'Report 3
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Pigeon3"
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Pair of CommandBarButtonItem397: same name and Code_Report "246", with Case_ 94 instead of
    ''' 93.
    ''' </summary>
    Private Sub CommandBarButtonItem432_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem432.Click
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานการลาสะสม
        Rpt.Code_Report = "246"
        Rpt.Case_ = 94
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem433_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem433.Click
        ' Mic, Brararen and Valleno open FrmReport2. DranoviaFood and the default open FrmReport.
        If LoginTime.TypeProcess = ModulBut.Company.Mic Then
            Dim Rpt As New FrmReport2
            Rpt.rpt_Name = "Mic36"
            Rpt.ShowDialog()
        Else
            ' This FrmReport is created for the whole Else part but is shown only by the last two
            ' branches. Brararen and Valleno show their own FrmReport2 instead.
            Dim Rpt As New FrmReport
            If LoginTime.TypeProcess = ModulBut.Company.Brararen Then
                Dim Rpt2 As New FrmReport2
                Rpt2.rpt_Name = "เอสซีลอร์_177"
                Rpt2.ShowDialog()
            ElseIf LoginTime.TypeProcess = ModulBut.Company.Valleno Then
                Dim Rpt2 As New FrmReport2
                Rpt2.rpt_Name = "Valleno"
                Rpt2.ShowDialog()
            ElseIf LoginTime.TypeProcess = ModulBut.Company.DranoviaFood Then
                ' DranoviaFood sets Case_ 1 and no Code_Report. The default branch below sets
                ' both.
                Rpt.rpt_Name = "สุรพลฟู้ด-1"
                Rpt.Case_ = 1
                Rpt.ShowDialog()
            Else
                ' The default pairs Case_ 5113 with Code_Report "1890". Both are set before
                ' ShowDialog so the viewer sees them together.
                Rpt.rpt_Name = ModulBut.Report_Name.รายงานการทำโอทีแยกตามรหัส
                Rpt.Case_ = 5113
                Rpt.Code_Report = "1890"
                Rpt.ShowDialog()
            End If
        End If
    End Sub

    Private Sub CommandBarButtonItem434_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem434.Click 'คำนวณวันหยุด
        ' Each company opens a different screen here. TuAC and Sain get modal dialogs.
        ' DranoviaFood's export window is shown modeless without MdiParent, so it opens as a
        ' separate top-level window that does not block this form.
        If LoginTime.TypeProcess = ModulBut.Company.Brilanix Then
            Dim Frm As New frmCal_FoodBrilanix
            Frm.MdiParent = Me
            Frm.Dock = DockStyle.Fill
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Mic Then
            Dim Frm As New frmCkLeaveAll_NewMic
            Frm.MdiParent = Me
            Frm.Dock = DockStyle.Fill
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.CenBkk Then
            Dim Frm As New frmCal_DiligenCen
            Frm.MdiParent = Me
            Frm.Dock = DockStyle.Fill
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.SanamTorrenix Then
            Dim Frm As New frmCal_DiligentYear
            Frm.MdiParent = Me
            Frm.Dock = DockStyle.Fill
            Frm.Show()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.TuAC Then
            Dim Frm As New frmExport_Data_Tu_ac
            Frm.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Sain Then
            Dim Frm As New frmExportBratazo
            Frm.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.DranoviaFood Then
            Dim Frm As New frmExportExcel_SolleVik
            Frm.Show()
        Else
            ' Default for companies not listed above, shown as a docked MDI child with Dock set
            ' after Show.
            Dim Frm As New FrmShiftCallFood2
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        End If

    End Sub

    ''' <summary>
    ''' The report name is a literal string. Only rpt_Name is set.
    ''' </summary>
    Private Sub CommandBarButtonItem435_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem435.Click 'รายงาน Job
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "สตรงแพคJob"
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fourth of the Pigeon reports, set up like the other three with only a name.
    ''' </summary>
    Private Sub CommandBarButtonItem436_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem436.Click
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Pigeon4"
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Production calculation is opened modally, unlike frmPigeon, which is an MDI child.
    ''' </summary>
    Private Sub CommandBarButtonItem437_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem437.Click 'คำนวณผลผลิต
        Dim Frm As New frmPigeon2
        Frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem438_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CommandBarButtonItem439_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem439.Click 'นำเข้า (ชม. / โครงการ)
        ' Project logins get their own import dialog; every other company gets frmImportMelveNia.
        ' Both are modal.
        If LoginTime.TypeProcess = ModulBut.Company.Project Then
            Dim Frm As New frmImportProject
            Frm.ShowDialog()
        Else
            Dim Frm As New frmImportMelveNia
            Frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' PersonID is given as the string "0" before ShowDialog, so the skill form has it when it
    ''' loads.
    ''' </summary>
    Private Sub CommandBarButtonItem440_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem440.Click 'นำเข้าEXCEL(ทักษะ)
        Dim Frm As New frmCkSkill
        Frm.PersonID = "0"
        Frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem441_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 'นำเข้า(SCAN ข้อมูลเวลาในการทำงาน)

    End Sub

    ''' <summary>
    ''' Modal data lock report form, opened with no settings.
    ''' </summary>
    Private Sub CommandBarButtonItem442_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem442.Click 'รายงานล็อคข้อมูล
        Dim Frm As New frmReportLock
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal iClock import dialog. The matching delete tool on CommandBarButtonItem461 sits behind
    ''' a password prompt.
    ''' </summary>
    Private Sub CommandBarButtonItem443_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem443.Click 'นำเข้าiClock
        Dim Frm As New frmImportIClock
        Frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem444_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem444.Click 'ขั้นอาทิตย์
        ' Both branches open an OT form as a docked MDI child. Only the form class depends on the
        ' company.
        If LoginTime.TypeProcess = ModulBut.Company.Nito Then
            Dim Frm As New frmNito_OT
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        Else
            Dim Frm As New frmOT_WeekSUS
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        End If
    End Sub

    Private Sub CommandBarButtonItem445_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem445.Click 'Ot
        ' Bith reuses frmDalbelio, the same form that CommandBarButtonItem413 opens. The default
        ' frmSendOT is modal, unlike the other three branches.
        If LoginTime.TypeProcess = ModulBut.Company.ALTATEC Then
            Dim Frm As New frmExportExcel_Altatec
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = ModulBut.Company.MET Then
            Dim Frm As New frmExportExcel_MET
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Bith Then
            Dim Frm As New frmDalbelio
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        Else
            Dim Frm As New frmSendOT
            Frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Only the literal rpt_Name is passed.
    ''' </summary>
    Private Sub CommandBarButtonItem447_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem447.Click
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "SUS1"
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' case_ = 1 is set before the modal dialog opens, so the diligence group form loads in that
    ''' mode.
    ''' </summary>
    Private Sub CommandBarButtonItem450_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem450.Click 'กำหนดเลขที่กะสำหรับxls
        Dim Frm As New frmSetGroupDiligent
        Frm.case_ = 1
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' This button and CommandBarButtonItem449 share the report name and Code_Report "167" and
    ''' differ only by Case_ 41 against 42.
    ''' </summary>
    Private Sub CommandBarButtonItem448_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem448.Click 'รายงานรายการสแกน
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        Rpt.Code_Report = "167"
        Rpt.Case_ = 41
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem449_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem449.Click 'รายงานรายการสแกน
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        Rpt.Code_Report = "167"
        Rpt.Case_ = 42
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' This button and the next set only a literal report name.
    ''' </summary>
    Private Sub CommandBarButtonItem451_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem451.Click
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Torronex1"
        Rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem453_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem453.Click
        Dim Rpt As New FrmReport
        Rpt.rpt_Name = "Apex1"
        Rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Modal Excel import dialog with no parameters.
    ''' </summary>
    Private Sub CommandBarButtonItem454_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem454.Click 'นำเข้า
        Dim Frm As New frmApexExcel
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Holiday cut transfer form opened as a docked MDI child.
    ''' </summary>
    Private Sub CommandBarButtonItem455_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem455.Click 'ตัดวันหยุด
        Dim Frm As New FrmSummerCutTransfer
        Frm.MdiParent = Me
        Frm.Show()
        Frm.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The report name comes from the shared constant. Code_Report and Case_ keep their defaults.
    ''' </summary>
    Private Sub CommandBarButtonItem456_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem456.Click 'รายงานการมา
        Dim rpt As New FrmReport
        rpt.rpt_Name = ModulBut.Report_Name.รายงานการมาปฏิบัติงาน_แบบแจกแจงรายละเอียด
        rpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Working day setup form opened as a docked MDI child.
    ''' </summary>
    Private Sub CommandBarButtonItem457_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem457.Click 'กำหนดวันทำงาน XLS
        Dim frm As New frmHoliday_Month
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem459_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem459.Click
        ' Hino1 gets the payroll process screen from this button. Companies not matched get
        ' frmGarrivex.
        If LoginTime.TypeProcess = ModulBut.Company.GroupHome Then
            Dim Frm As New frmCalSkill_GH
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Almezo Then
            Dim Frm As New frmCalAlmezo
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Valleno Then
            Dim Frm As New frmCalSummerValleno
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Hino1 Then
            Dim Frm As New frmPayroll_process
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill
        Else
            Dim Frm As New frmGarrivex
            Frm.MdiParent = Me
            Frm.Show()
            Frm.Dock = DockStyle.Fill

        End If

    End Sub

    ''' <summary>
    ''' Inter gets frmLevel_Inter, and all other companies get frmSetOT. Both open modally.
    ''' </summary>
    Private Sub CommandBarButtonItem460_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem460.Click
        If LoginTime.TypeProcess = ModulBut.Company.Inter Then
            Dim Frm As New frmLevel_Inter
            Frm.ShowDialog()
        Else
            Dim Frm As New frmSetOT
            Frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Guards frmDeleteIClock behind a password prompt. The input dialog's caption and label come
    ''' from ModulClass.TMsg with dots appended, and the dialog is shown modally first.
    ''' </summary>
    Private Sub CommandBarButtonItem461_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem461.Click
        Dim frm_ck As New frmShowInpout
        frm_ck.Text = ModulClass.TMsg.รหัสผ่าน & "......."
        frm_ck.lblDefal.Text = ModulClass.TMsg.ป้อนรหัส & "......."
        frm_ck.ShowDialog()
        ' After the prompt closes, only the typed text is compared with the DeleteIClockPassword
        ' application setting, whatever button closed the dialog. If they differ, including an
        ' empty entry, the handler ends without any message.
        If frm_ck.txtInput.Text = My.Settings.DeleteIClockPassword Then
            Dim Frm As New frmDeleteIClock
            Frm.ShowDialog()
        Else
        End If

    End Sub

    ''' <summary>
    ''' Modal import dialog with no properties set.
    ''' </summary>
    Private Sub CommandBarButtonItem458_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem458.Click 'นำเข้า
        Dim Frm As New frmImportWingSpan
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Mic gets frmCm5setOT instead of the load file checker. Both are modal.
    ''' </summary>
    Private Sub CommandBarButtonItem468_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem468.Click ' ไฟล์เวลาทำงาน 
        If LoginTime.TypeProcess = ModulBut.Company.Mic Then
            Dim Frm As New frmCm5setOT
            Frm.ShowDialog()
        Else
            Dim Frm As New frmCheckLoadFile
            Frm.ShowDialog()
        End If


    End Sub

    Private Sub CommandBarButtonItem462_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem462.Click 'ตัดสาย ตัดมาย
        ' The screen differs by company: GPV, TELMEZO and ALCO2 each get their own setup dialog,
        ' and the default is the late deduction dialog.
        If LoginTime.TypeProcess = ModulBut.Company.GPV Then
            Dim Frm As New frmGroupSickListNA
            Frm.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.TELMEZO Then
            Dim Frm As New frmSETPositionTelmezo
            Frm.ShowDialog()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.ALCO2 Then
            Dim Frm As New frmSETFood
            Frm.ShowDialog()
        Else
            Dim Frm As New frmTalmevioCutLate
            Frm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Report viewer held in a variable named Frm. Only the constant report name is set.
    ''' </summary>
    Private Sub CommandBarButtonItem463_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem463.Click 'รายงานเปรียบเทียบสาย
        Dim Frm As New FrmReport
        Frm.rpt_Name = ModulBut.Report_Name.รายงานเปรียบเทียบสาย
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same layout as the previous button, with a different Report_Name constant.
    ''' </summary>
    Private Sub CommandBarButtonItem464_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem464.Click 'รายงานนับจำนวนสาย
        Dim Frm As New FrmReport
        Frm.rpt_Name = ModulBut.Report_Name.รายงานนับจำนวนสาย
        Frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem465_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem465.Click
        ' Mic gets the annual refund child, and Valtenor gets a modal dialog. Other companies get
        ' FrmSummer with CkCompart set to 1 before Show, so the form has the value when it loads.
        If LoginTime.TypeProcess = ModulBut.Company.Mic Then
            Dim frmAnnal As New frmAnnalRefund
            frmAnnal.MdiParent = Me
            frmAnnal.Dock = DockStyle.Fill
            frmAnnal.Show()
        ElseIf LoginTime.TypeProcess = ModulBut.Company.Valtenor Then
            Dim frm As New frmCalSummerYer
            frm.ShowDialog()
        Else
            Dim Frm As New FrmSummer
            Frm.MdiParent = Me
            Frm.Dock = DockStyle.Fill
            Frm.CkCompart = 1
            Frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Case_ 2 and Code_Report "2241" are both set before ShowDialog, so the ManHour report opens
    ''' with that pair.
    ''' </summary>
    Private Sub CommandBarButtonItem466_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem466.Click 'รายงานManHour
        Dim frm As New FrmReport
        frm.rpt_Name = ModulBut.Report_Name.รายงานManHour
        frm.Case_ = 2
        frm.Code_Report = "2241"
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Import form opened as a docked MDI child, with Dock set before Show.
    ''' </summary>
    Private Sub CommandBarButtonItem469_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem469.Click 'Import shift Holiday
        Dim Frm As New frmImportShift_Holiday
        Frm.MdiParent = Me
        Frm.Dock = DockStyle.Fill
        Frm.Show()
    End Sub

    ''' <summary>
    ''' Only the literal name "wing1" is passed to the viewer.
    ''' </summary>
    Private Sub CommandBarButtonItem470_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem470.Click 'รายงานsetgroupdiligentนับตามวัน
        Dim Frm As New FrmReport
        Frm.rpt_Name = "wing1"
        Frm.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem471_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem471.Click 'set ot
        ' Ralleria's OT setup is shown modeless without MdiParent, so it opens outside this window.
        ' The default travel class screen is an MDI child.
        If LoginTime.TypeProcess = ModulBut.Company.Ralleria Then
            Dim Frm As New frm_SetOTYA
            Frm.Show()
        Else
            Dim Frm As New frmTravelClass
            Frm.MdiParent = Me
            Frm.Dock = DockStyle.Fill
            Frm.Show()
        End If


    End Sub

    ''' <summary>
    ''' Wage calculation setup opened as a docked MDI child. Its report is on the next button as
    ''' "Dalbeza1".
    ''' </summary>
    Private Sub CommandBarButtonItem472_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem472.Click 'ระบบคำนวณค่าแรง
        Dim frm As New frmSetupDalbeza
        frm.MdiParent = Me
        frm.Dock = DockStyle.Fill
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opens the report that goes with the wage calculation setup on CommandBarButtonItem472.
    ''' </summary>
    Private Sub CommandBarButtonItem473_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem473.Click 'รายงานคำนวณค่าแรง
        Dim Rpt As New FrmReport
        'Report Name
        Rpt.rpt_Name = "Dalbeza1"
        'Show Report
        Rpt.ShowDialog()
    End Sub


    ''' <summary>
    ''' All the work happens in CkAlert.WelnoVioTimeInOut, called here with fixed arguments. The
    ''' meaning of the flags is defined by that method.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem1.Click
        CkAlert.WelnoVioTimeInOut(True, "", 1, True)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem2.Click
        ' Show_CheckTimeFromManchine runs on a new thread, and the Thread object is stored in the
        ' CheckTimeFromManchine field. Each click replaces that reference with a new thread, and
        ' nothing here joins or stops the earlier one.
        CheckTimeFromManchine = New System.Threading.Thread(AddressOf Show_CheckTimeFromManchine)
        ' The apartment state must be set before Start, or the call throws. STA is needed for a
        ' thread that creates Windows Forms windows or uses COM components.
        CheckTimeFromManchine.SetApartmentState(System.Threading.ApartmentState.STA)
        CheckTimeFromManchine.Start()
    End Sub


End Class
