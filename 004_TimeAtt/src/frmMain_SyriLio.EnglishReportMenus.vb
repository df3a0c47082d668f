' Menu click handlers on the main window that open report dialogs, import and export tools, and
' docked work screens. Most handlers build a fresh FrmReport and set three things on it: which
' report to render through rpt_Name, a Code_Report string, and an integer Case_ variant. They then
' call ShowDialog, so the handler waits until the report window closes. A few handlers branch on
' LoginTime.TypeProcess, a value shared across the program, to pick a different form or report
' variant for that process type. Screens meant to stay open alongside other work are made MDI
' children of this form and docked to fill it, while most other forms open modally. Each handler
' creates its own form instances, so no state carries over from one click to the next.
Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens one variant of this report with Code_Report "220" and Case_ 1. Items 107, 108 and 109
    ''' reuse the same Report_Name with codes 223, 221 and 222 and Case_ 2, 3 and 4, so Code_Report
    ''' and Case_ are what tell these variants apart.
    ''' </summary>
    Private Sub CommandBarButtonItem67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem67.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการลาสะสม
        f.Code_Report = "220"
        f.Case_ = 1
        ' C_Name receives the clicked item's own caption, so renaming the menu item in the
        ' designer also changes the text the report is given.
        f.C_Name = CommandBarButtonItem67.Text
        ' ShowDialog blocks this handler until the report window is closed; nothing runs after it
        ' here.
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem68.Click
        Dim f As New FrmReport
        ' This Report_Name is shared by a large family of handlers (items 68, 93, 102, 127, 141,
        ' 154, 158 to 161, 174 to 186 and 200), each pairing it with its own Code_Report and
        ' Case_.
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "152"
        ' Case_ 4 goes with code 152 here; item 93 uses Case_ 5 with code 151 and item 102 uses
        ' Case_ 6 with code 154.
        f.Case_ = 4
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem92.Click

        ' TypeProcess is read at click time, so this one menu item leads to two unrelated screens.
        ' With TypeProcess 223 a modal import dialog opens; with any other value the camera form
        ' opens inside the main window.
        If LoginTime.TypeProcess = 223 Then
            Dim s As New frmImportShiftAllow
            s.ShowDialog()
        Else

            Dim f As New frmCamera
            ' Setting MdiParent before Show makes the form open as a child inside this window
            ' rather than as a separate top-level window. Dock Fill then sizes it to the whole
            ' client area.
            f.MdiParent = Me
            f.Dock = DockStyle.Fill
            ' Show returns at once, so the camera screen stays open while the user keeps working
            ' with the menus.
            f.Show()
        End If

    End Sub

    Private Sub CommandBarButtonItem93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem93.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "151"
        f.Case_ = 5
        f.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem94_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem94.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานตรวจสอบค่ากล้อง

        ' The caption is copied from rpt_Name after rpt_Name has been assigned. Swapping these two
        ' lines would put the report name's earlier value in the title bar.
        f.Text = f.rpt_Name
        ' No Case_ is set, so the report runs with whatever Case_ a new FrmReport starts with.
        f.Code_Report = "2260"
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem95_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem95.Click
        ' frmReportC takes its variant through _case rather than Case_. Items 131, 46 and 177 open
        ' the same form with codes 234, 236 and 146 and _case 4, 5 and 41.
        Dim f As New frmReportC
        f.Code_Report = "210"
        f._case = 3
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem97_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem97.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน

        f.Code_Report = "134"
        f.Case_ = 1
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem98.Click
        Dim f As New frmMoveHoliday_OT
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem99.Click

        Dim f As New frmOTbyUser
        ' The start and end pickers both get the current date and time, so the dialog first opens
        ' on a single-day range that the user can then widen.
        f.ccbDate.Value = Now()
        f.ccbEDate.Value = Now()
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem100.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน

        f.Code_Report = "198"
        f.Case_ = 3
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem101.Click

        Dim f As New FrmReport
        ' Items 101, 114, 118, 119, 139 and 169 share this Report_Name. They step Case_ from 2 to
        ' 7 alongside codes 104 to 109, one code per case.
        f.rpt_Name = Report_Name.รายงานข้อมูลดิบ

        f.Case_ = 2
        f.Code_Report = "104"
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem102.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "154"
        f.Case_ = 6
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem103.Click
        Dim f As New frmExcel
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem104.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการโอนสิทธิ์พักร้อน

        f.Code_Report = "226"
        ' The title bar is filled from rpt_Name, assigned three lines above, before the dialog is
        ' shown.
        f.Text = f.rpt_Name
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem106.Click
        Dim f As New FrmReport
        ' Unlike most of its siblings this report is given Case_ 1; the leave-report handlers that
        ' share the next Report_Name use Case_ 1 through 8.
        f.rpt_Name = Report_Name.รายงานการผลการลงเวลาทำงานของพนักงาน

        f.Code_Report = "155"
        f.Case_ = 1
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem107_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem107.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการลาสะสม

        f.Code_Report = "223"
        f.Case_ = 2

        f.C_Name = CommandBarButtonItem107.Text
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem108_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem108.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการลาสะสม

        f.Code_Report = "221"
        f.Case_ = 3
        f.C_Name = CommandBarButtonItem108.Text
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem109.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการลาสะสม

        f.Code_Report = "222"
        ' Case_ starts at 4 and is replaced by 401 only when TypeProcess matches the EmName_VB
        ' constant tested below; every other process type keeps 4. The override has to stay after
        ' the default assignment, or the default would overwrite it.
        f.Case_ = 4

        If LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then
            f.Case_ = 401
        End If
        ' As in items 67, 107 and 108, the caption of this menu item is passed on as C_Name.
        f.C_Name = CommandBarButtonItem109.Text
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem110.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานผิดปกติ

        ' Items 110, 123, 164, 165 and 199 share this Report_Name, using codes 122 to 126 with
        ' Case_ 1, 2, 11, 211 and 110.
        f.Code_Report = "122"
        f.Case_ = 1
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem112.Click
        Dim f As New EV
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem113_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem113.Click
        Dim f As New frmDBF_LUW
        f.ShowDialog()
    End Sub


    Private Sub CommandBarButtonItem114_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem114.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลดิบ
        f.Code_Report = "105"

        f.Case_ = 3
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem115.Click
        Dim f As New FrmReport
        ' Items 100, 115, 128, 152 and 167 share this Report_Name with Case_ 3 to 7 and codes 198,
        ' 1990, 199, 197 and 195 in that order.
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        f.Case_ = 4

        f.Code_Report = "1990"
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem116_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem116.Click
        Dim f As New frmSetLateNewTime
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem118_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem118.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลดิบ

        f.Code_Report = "106"
        f.Case_ = 4
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem119_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem119.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลดิบ

        f.Case_ = 5
        f.Code_Report = "107"
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem120.Click
        Dim f As New frmDBF_Word
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem121.Click
        Dim f As New FrmReport
        ' The variants of this Report_Name are spread over items 121, 132, 133, 140, 144, 145,
        ' 162, 197 and 198, which use codes 170 to 187 with Case_ 2 to 8, 51, 120 and 121.
        f.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        f.Code_Report = "170"
        f.Case_ = 2
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem122_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem122.Click

        Dim f As New frmLimitOTByperemp
        f.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem123_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem123.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานผิดปกติ
        f.Code_Report = "123"
        f.Case_ = 2
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem124_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem124.Click
        Dim f As New FrmsumLeaveYear
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem125_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem125.Click
        Dim f As New FrmReport
        ' Code "2100" with Case_ 2 is the only setting shown here for this Report_Name.
        f.rpt_Name = Report_Name.รายงานการตั้งกะแยกตามเดือน
        f.Code_Report = "2100"
        f.Case_ = 2
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem127_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem127.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "156"
        f.Case_ = 8
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem129_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem129.Click
        Dim f As New FrmShiftReportHospital
        ' The shift form is shown modally first. Because ShowDialog hides rather than disposes the
        ' form on close, its year and month pickers can still be read afterwards.
        f.ShowDialog()

        Dim t As New FrmReport
        ' TmpS joins the year of ccmYear and the month of CCmMonth, so year Y with month 3 becomes
        ' " (Y / 3)", with no leading zero on the month. The report opens however the shift form
        ' was closed, since its DialogResult is not checked.
        t.TmpS = " (" & f.ccmYear.Value.Year & " / " & f.CCmMonth.Value.Month & ")"

        t.rpt_Name = Report_Name.รายงานตารางเวร
        ' Only rpt_Name, Code_Report and the TmpS suffix are set; Case_ keeps the new form's
        ' starting value.
        t.Code_Report = "211"
        t.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem128_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem128.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน

        f.Code_Report = "199"
        f.Case_ = 5
        f.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem130_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem130.Click

        ' This is a three-way choice on TypeProcess. The value 354 opens one export form, the
        ' EmName_VB constant on the next branch opens an Excel export, and any other value falls
        ' through to the third form. Each branch declares its own f, scoped to that branch.
        If LoginTime.TypeProcess = 354 Then
            Dim f As New frmDBF_Royal
            f.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P128_Apex Then
            Dim f As New frmExport_ExcelTime
            f.ShowDialog()
        Else
            Dim f As New frmDBF_WordTime
            f.ShowDialog()
        End If
    End Sub

    Private Sub CommandBarButtonItem131_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem131.Click
        Dim f As New frmReportC
        f.Code_Report = "234"
        f._case = 4
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem132_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem132.Click
        ' Each TypeProcess gets its own report setup. The first three branches give rpt_Name a
        ' literal string instead of a Report_Name member. The second branch uses FrmReport2 and
        ' sets no Code_Report at all. The 279 branch sets code 173 with Case_ 51, the same pair
        ' item 162 sets under a Report_Name member.
        If LoginTime.TypeProcess = 310 Then
            Dim f As New FrmReport
            f.rpt_Name = "LANTADEX1"
            f.Code_Report = "183"
            f.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P230_ZALRORO Then
            Dim f As New FrmReport2
            f.rpt_Name = "PANDAOT"
            f.ShowDialog()
        ElseIf LoginTime.TypeProcess = 279 Then
            Dim f As New FrmReport
            f.rpt_Name = "Quavovan"
            f.Code_Report = "173"
            f.Case_ = 51
            f.ShowDialog()
        Else
            Dim f As New FrmReport
            f.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
            f.Code_Report = "179"
            ' This is the fallback for every other TypeProcess, giving code 179 with Case_ 3 in
            ' the family that item 121 starts with Case_ 2.
            f.Case_ = 3
            f.ShowDialog()
        End If
    End Sub

    Private Sub CommandBarButtonItem133_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem133.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        f.Code_Report = "182"
        f.Case_ = 4
        f.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem135_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem135.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการลาสะสม

        f.Code_Report = "228"
        ' The leave-report variants continue here and in items 136, 146 and 148, with Case_ 5 to 8
        ' paired with codes 228, 229, 230 and 127.
        f.Case_ = 5

        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem136_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem136.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการลาสะสม

        f.Code_Report = "229"
        f.Case_ = 6

        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem137_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem137.Click
        Dim f As New frmImportExcelOT
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem138.Click
        Dim f As New FrmRead
        ' Case_ is set and LoadData is called before ShowDialog, so the data is already loaded
        ' with Case_ 1 in place when the window appears. Calling LoadData after ShowDialog would
        ' run it only once the dialog had closed.
        f.Case_ = 1
        f.LoadData()
        ' The window caption comes from a TMsg member rather than from a report name.
        f.Text = TMsg.เพิ่มข้อความแจ้งเตือน
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem139_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem139.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลดิบ

        f.Code_Report = "108"
        f.Case_ = 6
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem140.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        f.Code_Report = "172"
        f.Case_ = 5
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem141_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem141.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "157"
        f.Case_ = 9
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem142.Click

        Dim f As New FrmSummer
        ' Like the camera and shift screens, this form becomes a docked MDI child and stays open
        ' beside the menus instead of blocking them.
        f.MdiParent = Me
        f.Dock = DockStyle.Fill
        f.Show()
    End Sub

    Private Sub CommandBarButtonItem143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem143.Click
        Dim f As New frmSummerAuto
        ' Ck_Count runs on the new form before it is shown, so whatever it computes is in place
        ' when the dialog appears.
        f.Ck_Count()
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem144_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem144.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        f.Code_Report = "180"
        f.Case_ = 7
        f.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem145_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem145.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        f.Code_Report = "181"
        f.Case_ = 8
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem146_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem146.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการลาสะสม

        f.Code_Report = "230"
        f.Case_ = 7

        f.ShowDialog()
    End Sub


    Private Sub CommandBarButtonItem148_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem148.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการลาสะสม

        f.Code_Report = "127"
        f.Case_ = 8

        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem150.Click
        ' With the EmName_VB process type tested here, frmCalService_3 opens; otherwise
        ' frmCalService opens. Both become MDI children. Dock is set after Show, so it takes
        ' effect on a child that is already visible.
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            Dim f As New frmCalService_3
            f.MdiParent = Me
            f.Show()
            f.Dock = DockStyle.Fill
        Else
            Dim f As New frmCalService
            f.MdiParent = Me
            f.Show()
            f.Dock = DockStyle.Fill
        End If

    End Sub

    Private Sub CommandBarButtonItem149_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem149.Click
        Dim f As New frmWorkOutside
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem151_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem151.Click
        Dim f As New frmSumIncom
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem152_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem152.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน

        f.Code_Report = "197"
        f.Case_ = 6
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem153_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem153.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานสรุปผลการมาทำงาน

        f.Code_Report = "117"
        f.Case_ = 2
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem154_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem154.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "166"
        f.Case_ = 10
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem126_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem126.Click
        Dim f As New frmBeltanixCutoT
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem155_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem155.Click

        Dim f As New frmShiftClass
        ' This is the same MDI pattern as item 156 below: parent first, then Show, then Dock Fill.
        f.MdiParent = Me
        f.Show()
        f.Dock = DockStyle.Fill

    End Sub

    Private Sub CommandBarButtonItem156_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem156.Click
        Dim f As New frmShiftSummer
        f.MdiParent = Me
        f.Show()
        f.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem46.Click
        Dim f As New frmReportC
        f.Code_Report = "236"
        f._case = 5
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem157_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem157.Click

        ' TypeProcess 51 opens an Excel export, 49 opens a text-file form, and every other value
        ' opens FrmAs400.
        If LoginTime.TypeProcess = 51 Then
            Dim f As New frmExportDataToexcel
            f.ShowDialog()
        ElseIf LoginTime.TypeProcess = 49 Then
            Dim f As New frmTextfile
            f.ShowDialog()
        Else
            Dim f As New FrmAs400()
            f.ShowDialog()
        End If
    End Sub

    Private Sub CommandBarButtonItem158_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem158.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "165"
        f.Case_ = 11
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem159_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem159.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "161"
        f.Case_ = 7
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem160_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem160.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "162"
        ' Case_ 71 and 72 on items 160 and 161 sit next to Case_ 7 on item 159, paired with codes
        ' 162, 163 and 161 respectively.
        f.Case_ = 71
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem161_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem161.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "163"
        f.Case_ = 72
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem162_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem162.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        f.Code_Report = "173"
        f.Case_ = 51
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem163_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem163.Click
        Dim f As New frmOTbyUsersp
        ' All filters are set before LoadOT so that the first load sees them: TextBox1 holds a
        ' single space, both dates hold the current time, and IDEmp is 0. Moving LoadOT above
        ' these lines would load with the form's initial values instead.
        f.TextBox1.Text = " "

        f.ccbDate.Value = Now()
        f.ccbEDate.Value = Now()
        f.IDEmp = 0
        f.LoadOT()
        f.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem164_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem164.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานผิดปกติ

        f.Code_Report = "124"
        f.Case_ = 11
        f.ShowDialog()
    End Sub


    Private Sub CommandBarButtonItem165_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem165.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานผิดปกติ

        f.Code_Report = "125"
        ' Case_ 211 here is distinct from Case_ 11 on item 164, even though both share this
        ' Report_Name.
        f.Case_ = 211
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem166_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem166.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามพนักงาน

        f.Code_Report = "193"
        f.Case_ = 2
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem167_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem167.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน

        f.Code_Report = "195"
        f.Case_ = 7
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem168_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem168.Click
        Dim f As New frmAddStatusInOut
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem169_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem169.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลดิบ
        f.Code_Report = "109"

        f.Case_ = 7
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem171_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem171.Click
        Dim f As New frmShowDatabyday
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem172_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem172.Click
        Dim f As New frmLoadShiftformText
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem174_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem174.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน

        f.Code_Report = "137"
        ' Items 174 to 186 carry Case_ 101 to 110 with codes 137 to 147, but not in the same
        ' order: code 145 goes with Case_ 103, 144 with 104 and 147 with 105.
        f.Case_ = 101
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem175_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem175.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน


        f.Code_Report = "138"
        f.Case_ = 102
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem176_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem176.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        f.Code_Report = "145"
        f.Case_ = 103
        f.ShowDialog()
    End Sub


    Private Sub CommandBarButtonItem178_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem178.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        f.Code_Report = "144"
        f.Case_ = 104
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem177_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem177.Click
        Dim f As New frmReportC

        f.Code_Report = "146"
        ' The _case value 41 here is also used as Case_ by item 200, but there it is set on
        ' FrmReport, a different form type.
        f._case = 41
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem179_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem179.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        f.Code_Report = "147"
        f.Case_ = 105
        f.ShowDialog()
    End Sub


    Private Sub CommandBarButtonItem180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem180.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลเพิ่มเติม
        ' Only rpt_Name and Code_Report 242 are set; Case_ stays at the new form's starting value.
        f.Code_Report = "242"

        f.ShowDialog()
    End Sub
    Private Sub CommandBarButtonItem181_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem181.Click
        Dim f As New frmNumberMachine
        f.ShowDialog()
    End Sub
    Private Sub CommandBarButtonItem182_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem182.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        f.Code_Report = "139"
        f.Case_ = 106
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem183_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem183.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        f.Code_Report = "140"
        f.Case_ = 107
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem184_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem184.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        f.Code_Report = "141"
        f.Case_ = 108
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem185_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem185.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        f.Code_Report = "142"
        f.Case_ = 109
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem186_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem186.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        f.Code_Report = "143"
        f.Case_ = 110
        f.ShowDialog()
    End Sub
    Private Sub CommandBarButtonItem188_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem188.Click
        Dim f As New FrmReport
        ' Items 188 and 189 share this Report_Name, with Case_ 1 and 2 and codes 244 and 245.
        f.rpt_Name = Report_Name.รายงานเวลาการทำงาน_แยกตามเครื่อง

        f.Code_Report = "244"
        f.Case_ = 1
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem189_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem189.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานเวลาการทำงาน_แยกตามเครื่อง
        f.Code_Report = "245"
        f.Case_ = 2
        f.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem190_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem190.Click
        Dim f As New frmConfigSp
        f.ShowDialog()
    End Sub


    Private Sub CommandBarButtonItem111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem111.Click
        ' frmTestTree opens with Show and no MdiParent, so it appears as its own top-level window
        ' and the handler returns at once.
        Dim testTree As New frmTestTree
        testTree.Show()
    End Sub
    Private Sub CommandBarButtonItem191_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem191.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานขาดงานติดต่อกัน
        ' This is the only handler here for this Report_Name, using code 114 with Case_ 2.
        f.Code_Report = "114"
        f.Case_ = 2
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem192_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem192.Click
        Dim f As New frmObmevikHoliday
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem194_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem194.Click
        Dim f As New frmSetconfigbyUser
        Dim ls As String = Lang
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem195_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem195.Click
        Dim f As New frmToolDel
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem197_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem197.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        f.Code_Report = "186"
        f.Case_ = 120
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem198_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem198.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        f.Code_Report = "187"
        f.Case_ = 121
        f.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem199_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem199.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานผิดปกติ
        f.Code_Report = "126"
        ' Case_ 110 also appears on item 186, there with a different Report_Name and code 143, so
        ' Case_ values are reused across report families and are not unique on their own.
        f.Case_ = 110
        f.ShowDialog()
    End Sub
    Private Sub CommandBarButtonItem200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem200.Click
        Dim f As New FrmReport
        f.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        f.Code_Report = "167"
        ' Code 167 with Case_ 41 extends the family of this Report_Name beyond the 101 to 110
        ' range used by items 174 to 186.
        f.Case_ = 41
        f.ShowDialog()
    End Sub

End Class
