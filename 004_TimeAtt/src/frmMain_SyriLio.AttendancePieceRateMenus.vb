' Nearly every handler here answers a command-bar click by building a new form, setting its public
' properties and showing it; the one exception calls CkAlert.CkWEBOTSP instead. Report items
' create a FrmReport (a few use FrmReport2), set rpt_Name and usually Code_Report and Case_,
' sometimes also Text or C_Name, then open it modally with ShowDialog. Graph items pass a category
' key to FrmSelectDataGraph through C_Name. Working screens open as MDI children docked to fill
' this window, so several can stay open at once. Some handlers read LoginTime.TypeProcess at click
' time to choose a different form or report setup for particular values, with a fallback for all
' others; nothing is kept between clicks.
Imports System.Windows.Forms
Imports System.Data.OLEDB
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class frmMain_SyriLio

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Every property is assigned before ShowDialog because ShowDialog blocks until the dialog
    ''' closes, so anything set after it would reach the form only once the user had finished with
    ''' it. This keeps that order throughout.
    ''' </summary>
    Private Sub CommandBarButtonItem287_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem287.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        ck.Case_ = 201
        ck.Code_Report = "1991"
        ck.ShowDialog()
    End Sub

    ''' <summary>
    ''' The tests run top to bottom and the first match wins. Any TypeProcess value that none of the
    ''' four tests matches falls through to FrmShiftCallFood. Every branch opens a fresh instance,
    ''' so repeated clicks add more windows rather than reusing one.
    ''' </summary>
    Private Sub CommandBarButtonItem288_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem288.Click
        If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            Dim fm As New frmPayroll_processSTO
            ' Setting MdiParent before Show places the form inside this window rather than as its
            ' own top-level window. This form must be an MDI container, or .NET throws an
            ' ArgumentException here.
            fm.MdiParent = Me
            fm.Show()
            ' Dock = Fill stretches the child over the MDI client area and keeps it sized along
            ' with the main window.
            fm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            Dim fm As New frmPayroll_processSOLVOFEN
            fm.MdiParent = Me
            fm.Show()
            fm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = 256 Then
            Dim fm As New frmCal_galravan
            fm.MdiParent = Me
            fm.Show()
            fm.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = 186 Then
            Dim fm As New frmIxreZo
            fm.MdiParent = Me
            ' This is the one branch of the chain that passes a mode value. Case_ is set before
            ' Show, so the form already has it when its Load event runs.
            fm.Case_ = 2
            fm.Show()
            fm.Dock = DockStyle.Fill
        Else
            Dim ck As New FrmShiftCallFood
            ck.MdiParent = Me
            ck.Show()
            ck.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' The graph handlers differ only in the key sent through C_Name: "Late" here, and elsewhere
    ''' "Early", "OT", "Absent", "Leave", "LateOrder", "EarlyOrder", "OTDay", "LateorDay" and
    ''' "OTEmp". The key is a string literal, so a misspelt key still compiles; keep the exact
    ''' spelling when copying a handler.
    ''' </summary>
    Private Sub CommandBarButtonItem289_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem289.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "Late"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem290_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem290.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "Early"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem291_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem291.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "OT"
        ck.ShowDialog()
    End Sub

    ''' <summary>
    ''' The Handles clause binds this method to CommandBarButtonItem242, so the trailing "1" in its
    ''' name plays no part in which button fires it.
    ''' </summary>
    Private Sub CommandBarButtonItem242_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem242.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "Absent"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem292_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem292.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "Leave"
        ck.ShowDialog()
    End Sub

    ''' <summary>
    ''' This is one of three handlers sharing this rpt_Name, with the others for
    ''' CommandBarButtonItem341 and CommandBarButtonItem376. They pair codes "1571", "1572" and
    ''' "1573" with Case_ 81, 312 and 501 respectively.
    ''' </summary>
    Private Sub CommandBarButtonItem294_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem294.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        ck.Code_Report = "1571"
        ck.Case_ = 81
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem295_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem295.Click
        Dim fm As New frmCT
        fm.MdiParent = Me
        fm.Show()
        fm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem296_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem296.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "LateOrder"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem297_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem297.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "EarlyOrder"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem298_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem298.Click
        Dim ck As New FrmReport
        ' Unlike the other accumulated-leave handlers below, this one takes C_Name from its own
        ' button's caption. Renaming the menu item therefore changes the value the report
        ' receives.
        ck.rpt_Name = Report_Name.รายงานการลาสะสม
        ck.Case_ = 22
        ck.C_Name = CommandBarButtonItem298.Text
        ck.Code_Report = "2242"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem299_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem299.Click
        ' Or evaluates both comparisons without short-circuiting, which is harmless here because
        ' neither has side effects. Both 45 and 76 open FrmMisTime, and every other value opens
        ' the training/meeting topics (frmVelnoLiaAdd).
        If LoginTime.TypeProcess = 45 Or LoginTime.TypeProcess = 76 Then
            Dim ck As New FrmMisTime
            ' Button2, Button3 and Button4 are hidden before the dialog opens, so only the form's
            ' other controls are reachable from this menu entry.
            ck.Button2.Visible = False
            ck.Button3.Visible = False
            ck.Button4.Visible = False
            ck.ShowDialog()
        Else
            Dim db As New frmVelnoLiaAdd
            db.ShowDialog()
        End If
    End Sub

    Private Sub CommandBarButtonItem301_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem301.Click
        Dim ck As New EV
        ck.ShowDialog()
    End Sub

    ''' <summary>
    ''' The Report_Name.CT_ handlers, from this one through CommandBarButtonItem308, pick a layout
    ''' with Case_ 1 to 7 and set the window caption through Text. Code_Report does not climb with
    ''' Case_: Case_ 4 takes "311", while Cases 5, 6 and 7 take "308", "309" and "310". Copy each
    ''' Case_/Code_Report pair as a unit rather than renumbering.
    ''' </summary>
    Private Sub CommandBarButtonItem302_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem302.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.CT_
        ck.Case_ = 1
        ck.Text = "รายงาน สรุปจำนวนเงินรายเหมา"
        ck.Code_Report = "305"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem303_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem303.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.CT_
        ck.Case_ = 2
        ' Text sets the dialog's title bar. Cases 2, 3, 5, 6 and 7 all share this caption, so only
        ' Case_ and Code_Report tell those reports apart.
        ck.Text = "รายงาน รายละเอียด"
        ck.Code_Report = "306"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem304_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem304.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.CT_
        ck.Case_ = 3
        ck.Text = "รายงาน รายละเอียด"
        ck.Code_Report = "307"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem305_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem305.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.CT_
        ck.Case_ = 4
        ck.Text = "รายงาน สรุปจำนวนเงินรายเหมา แบบตาราง"
        ck.Code_Report = "311"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem306_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem306.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.CT_
        ck.Case_ = 5
        ck.Text = "รายงาน รายละเอียด"
        ck.Code_Report = "308"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem307_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem307.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.CT_
        ck.Case_ = 6
        ck.Text = "รายงาน รายละเอียด"
        ck.Code_Report = "309"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem308_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem308.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.CT_
        ck.Case_ = 7
        ck.Text = "รายงาน รายละเอียด"
        ck.Code_Report = "310"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem310_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem310.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "OTDay"
        ck.ShowDialog()
    End Sub

    ''' <summary>
    ''' "LateorDay" has a lowercase "or" and is a separate key from "LateOrder" in the
    ''' CommandBarButtonItem296 handler; keep it exactly as written.
    ''' </summary>
    Private Sub CommandBarButtonItem311_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem311.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "LateorDay"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem312_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem312.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานขาดงานติดต่อกัน
        ck.Code_Report = "114"
        ck.Case_ = 3
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem313_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem313.Click
        Dim ck As New FrmReport
        ' Only rpt_Name and Code_Report are set here, so Case_ keeps whatever value FrmReport
        ' starts with.
        ck.rpt_Name = "รายงานค่าอาหาร/เดือน"
        ck.Code_Report = "400"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem314_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem314.Click
        ' Reshapes frmProcessAUTO before it is shown. Six controls (Button2 to Button6 and
        ' txtManch) are hidden, and TextBox5, Button9 and Button10 are made visible. ListBox1 and
        ' Button8 are moved to TextBox3's left edge, and ListBox1 also takes TextBox3's width.
        Dim ck As New frmProcessAUTO
        ck.Button8.Visible = True
        ck.Button6.Visible = False
        ck.Button3.Visible = False
        ck.Button2.Visible = False
        ck.Button5.Visible = False
        ck.Button4.Visible = False
        ck.txtManch.Visible = False
        ' Left and Width are copied as plain integers from TextBox3's layout at this moment,
        ' before the form is shown. A later move or resize of TextBox3 does not carry ListBox1 or
        ' Button8 with it.
        ck.ListBox1.Left = ck.TextBox3.Left
        ck.ListBox1.Width = ck.TextBox3.Width
        ck.Button8.Left = ck.TextBox3.Left
        ck.TextBox5.Visible = True
        ck.Button9.Visible = True
        ck.Button10.Visible = True
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem315_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem315.Click
        Dim ck As New frmConfigProcessTime
        ck.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem316_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem316.Click
        Dim ck As New FrmReport
        ' This handler and the next differ only in name and code: "Request" with "303", and
        ' "Request_1" with "304". Neither sets Case_.
        ck.rpt_Name = "Request"
        ck.Code_Report = "303"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem317_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem317.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "Request_1"
        ck.Code_Report = "304"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem318_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem318.Click
        Dim ck As New FrmReport
        ' The attendance handlers from here through CommandBarButtonItem326, plus
        ' CommandBarButtonItem336, vary only Code_Report and Case_. Case_ 2, 3, 4, 5, 6, 7, 8, 9
        ' and 20 pair with "1341", "1350", "1353", "1354", "1355", "1356", "1351", "1352" and
        ' "1357". Case_ 3 applies only when TypeProcess is not 291. For example, Case_ 8 takes
        ' "1351", which is lower than Case_ 4's "1353", so a code cannot be worked out from its
        ' Case_.
        ck.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        ck.Code_Report = "1341"
        ck.Case_ = 2
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem319_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem319.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการขอโทีปกติแยกตามสายรถ
        ck.Code_Report = "2021"
        ck.Case_ = 2
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem320_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem320.Click
        ' Configuration 291 gets the "SELVILIN" report with only rpt_Name set. Every other value gets
        ' the attendance report with code "1350" and Case_ 3.
        If LoginTime.TypeProcess = 291 Then
            Dim ck As New FrmReport
            ck.rpt_Name = "SELVILIN"
            ck.ShowDialog()
        Else
            Dim ck As New FrmReport
            ck.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
            ck.Code_Report = "1350"
            ck.Case_ = 3
            ck.ShowDialog()
        End If

    End Sub

    Private Sub CommandBarButtonItem321_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem321.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        ck.Code_Report = "1353"
        ck.Case_ = 4
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem322_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem322.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        ck.Code_Report = "1354"
        ck.Case_ = 5
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem323_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem323.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        ck.Code_Report = "1355"
        ck.Case_ = 6
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem324_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem324.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        ck.Code_Report = "1356"
        ck.Case_ = 7
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem325_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem325.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        ck.Code_Report = "1351"
        ck.Case_ = 8
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem326_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem326.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        ck.Code_Report = "1352"
        ck.Case_ = 9
        ck.ShowDialog()
    End Sub

    ''' <summary>
    ''' This Report_Name member appears again in the CommandBarButtonItem340 handler, where the
    ''' fallback branch uses code "2020" with Case_ 3. This handler is the Case_ 2 variant, with
    ''' "1993".
    ''' </summary>
    Private Sub CommandBarButtonItem327_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem327.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการขอโอทีปกติ
        ck.Code_Report = "1993"
        ck.Case_ = 2
        ck.ShowDialog()
    End Sub

    ''' <summary>
    ''' Many handlers share this rpt_Name and are told apart by Case_ and Code_Report. The Case_
    ''' values are 130 here; 10001 to 10004 with code "171"; and 51112, 5112 and -1 elsewhere.
    ''' </summary>
    Private Sub CommandBarButtonItem328_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem328.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        ck.Code_Report = "173"
        ck.Case_ = 130
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem329_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem329.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "ตรวจสอบโอทีสะสมเป็นวันหยุด"
        ck.Code_Report = "1994"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem330_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem330.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานสรุปใบลางาน
        ck.Code_Report = "2131"
        ck.Case_ = 2
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem331_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem331.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "% Cost Center"
        ck.Code_Report = "1992"
        ck.ShowDialog()
    End Sub

    ''' <summary>
    ''' This is the only handler in this set that opens no form. It calls CkAlert.CkWEBOTSP directly
    ''' with fixed arguments, so whatever appears is decided inside that routine.
    ''' </summary>
    Private Sub CommandBarButtonItem332_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem332.Click
        CkAlert.CkWEBOTSP(True, "", 1, 1)
    End Sub

    Private Sub CommandBarButtonItem333_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem333.Click
        ' TypeProcess 240 and EmName_VB.P275_LANLENEX_OTON each get a report chosen by name alone,
        ' the latter through FrmReport2 instead of FrmReport. Every other value gets the
        ' literal-named report with code "1683".
        If LoginTime.TypeProcess = 240 Then
            Dim ck As New FrmReport
            ck.rpt_Name = "VCHR2"
            ck.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            Dim ck As New FrmReport2
            ck.rpt_Name = "STH"
            ck.ShowDialog()
        Else
            Dim ck As New FrmReport
            ck.rpt_Name = "รายงาน ข้อมูลพนักงานประจำเดือน"
            ck.Code_Report = "1683"
            ck.ShowDialog()
        End If
    End Sub

    Private Sub CommandBarButtonItem334_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem334.Click
        Dim ck As New FrmCkcost
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem335_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem335.Click
        Dim ck As New frmCostByDay
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem336_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem336.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        ck.Code_Report = "1357"
        ck.Case_ = 20
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem337_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem337.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "สรุปหลักฐานการลงเวลาปฏิบัติงานของเจ้าหน้าที่"
        ck.Code_Report = "2243"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem338_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem338.Click
        Dim ck As New FrmReport
        ' This uses the same rpt_Name as the CommandBarButtonItem287 handler, but with code "197"
        ' and Case_ 61 instead of "1991" and 201.
        ck.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        ck.Code_Report = "197"
        ck.Case_ = 61
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem339_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem339.Click
        Dim fm As New frmCutOTTranfer
        fm.MdiParent = Me
        fm.Show()
        fm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem340_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem340.Click
        ' One FrmReport is created before the branch, and whichever arm runs configures it. For
        ' TypeProcess 51 only rpt_Name is set; any other value also gets code "2020" and Case_ 3.
        Dim ck As New FrmReport
        If LoginTime.TypeProcess = 51 Then
            ck.rpt_Name = "Shift and Overtime Planning Report"
            ck.ShowDialog()
        Else
            ck.rpt_Name = Report_Name.รายงานการขอโอทีปกติ
            ck.Code_Report = "2020"
            ck.Case_ = 3
            ck.ShowDialog()
        End If

    End Sub

    Private Sub CommandBarButtonItem341_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem341.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        ck.Code_Report = "1572"
        ck.Case_ = 312
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem342_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem342.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการลาสะสม
        ck.Code_Report = "2171"
        ck.Case_ = 4111
        ' C_Name reads CommandBarButtonItem109's caption rather than this button's, as the
        ' CommandBarButtonItem367 handler also does. Renaming CommandBarButtonItem109 changes what
        ' both reports receive.
        ck.C_Name = CommandBarButtonItem109.Text
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem343_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem343.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร
        ck.Code_Report = "1020"
        ck.Case_ = 2
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem193_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem193.Click
        ' Case_ 901 here and 902 in the next handler set no Code_Report. The other handlers on
        ' this rpt_Name do set one: "2242", "2171" and "222".
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการลาสะสม
        ck.Case_ = 901
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem344_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem344.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการลาสะสม
        ck.Case_ = 902
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem345_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem345.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "รายงานตรวจสอบโอทีสะสมวันหยุด"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem346_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem346.Click
        Dim ck As New frmSummerOld
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem348_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem348.Click
        ' "Time Attendance Report" and its numbered variants 2 to 5 are told apart only by the
        ' rpt_Name string, with no Code_Report or Case_.
        Dim ck As New FrmReport
        ck.rpt_Name = "Time Attendance Report"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem349_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem349.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "Time Attendance Report2"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem350_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem350.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "Time Attendance Report3"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem351_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem351.Click
        ' This is a three-way choice. TypeProcess 341 goes to FrmReport2 with "Mic72". Otherwise a
        ' FrmReport is built: EmName_VB.P15_CYTATRA gets its own named report with Case_ 2, and
        ' every other value gets code "171" with Case_ 10001. That is the first of the 10001 to
        ' 10004 set continued by the CommandBarButtonItem362 to 364 handlers.
        If LoginTime.TypeProcess = 341 Then
            Dim ck As New FrmReport2
            ck.rpt_Name = "Mic72"
            ck.ShowDialog()
        Else
            Dim ck As New FrmReport
            If LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then
                ck.rpt_Name = "สุรพลฟู้ด-1"
                ck.Case_ = 2
                ck.ShowDialog()
            Else
                ck.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
                ck.Code_Report = "171"
                ck.Case_ = 10001
                ck.ShowDialog()
            End If
        End If
    End Sub

    Private Sub CommandBarButtonItem353_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem353.Click
        ' This handler and the next use the same literal rpt_Name and differ only in Case_, 1 here
        ' and 2 there.
        Dim ck As New FrmReport
        ck.rpt_Name = "ใบสรุปสถิติรวมการทำงาน / การลาพนักงาน"
        ck.Case_ = 1
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem354_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem354.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "ใบสรุปสถิติรวมการทำงาน / การลาพนักงาน"
        ck.Case_ = 2
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem355_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem355.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        ck.Case_ = 51112
        ck.Code_Report = "1684"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem356_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem356.Click
        Dim ck As New LogFile
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem358_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem358.Click
        ' FrmReport opens with no properties set, so rpt_Name, Code_Report and Case_ all keep the
        ' form's own starting values.
        Dim ck As New FrmReport
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem359_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem359.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "ตรวจสอบOT"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem360_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem360.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "รายละเอียดแสดงการหยุดงาน"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem361_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem361.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "รายงานสรุปเปอร์เซ็นต์ค่าล่วงเวลาและค่าทำงานวันหยุด ตามเหตุผลที่ขอทำ"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem362_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem362.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        ck.Code_Report = "171"
        ck.Case_ = 10002
        ' The override runs after Code_Report and Case_ are set and replaces only rpt_Name. With
        ' TypeProcess 144, the "PTA1" report therefore still receives code "171" and Case_ 10002.
        If LoginTime.TypeProcess = 144 Then ck.rpt_Name = "PTA1"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem363_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem363.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        ck.Code_Report = "171"
        ck.Case_ = 10003
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem364_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem364.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        ck.Code_Report = "171"
        ck.Case_ = 10004
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem366_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem366.Click
        Dim ck As New frmMetFormOldEmp
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem367_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem367.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการลาสะสม
        ck.Code_Report = "222"
        ck.Case_ = 41112
        ' As with the CommandBarButtonItem342 handler, C_Name comes from CommandBarButtonItem109's
        ' caption, here paired with code "222" and Case_ 41112.
        ck.C_Name = CommandBarButtonItem109.Text
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem368_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem368.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "รายงานจำนวนพนักงานแยกตามสายรถ"
        ck.Code_Report = "1574"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem369_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem369.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "Time Attendance Report4"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem370_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem370.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "Time Attendance Report5"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem371_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem371.Click
        ' TypeProcess 341 opens frmSickRefund with Case_ 1, and any other value opens
        ' frmShift_LanleNex. Dock and Case_ are assigned before Show here, so the form has them
        ' when its Load runs.
        If LoginTime.TypeProcess = 341 Then
            Dim fm As New frmSickRefund
            fm.MdiParent = Me
            fm.Dock = DockStyle.Fill
            fm.Case_ = 1
            fm.Show()
        Else
            Dim fm As New frmShift_LanleNex
            fm.MdiParent = Me
            fm.Dock = DockStyle.Fill
            fm.Show()
        End If
    End Sub

    Private Sub CommandBarButtonItem372_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem372.Click
        Dim fm As New frmWelnovioOTLeave
        fm.MdiParent = Me
        fm.Dock = DockStyle.Fill
        fm.Show()
    End Sub

    Private Sub CommandBarButtonItem373_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem373.Click
        Dim fm As New frm_ckLeaveSolsatro
        fm.MdiParent = Me
        fm.Dock = DockStyle.Fill
        fm.Show()
    End Sub

    Private Sub CommandBarButtonItem374_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem374.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการตรวจสอบโอทีแบบตาราง
        ck.Code_Report = "184"
        ck.Case_ = 2
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem375_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem375.Click
        ' TypeProcess 216 uses FrmReport2 with "VSTCS". EmName_VB.P21_Brilanix_Food_Product gets
        ' the shared Report_Name member with Code_Report "TANA" and no Case_. Every other value
        ' gets code "101" with Case_ 101.
        If LoginTime.TypeProcess = 216 Then
            Dim ck As New FrmReport2
            ck.rpt_Name = "VSTCS"
            ck.ShowDialog()
        ElseIf LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            Dim ck As New FrmReport
            ck.rpt_Name = Report_Name.รายงานข้อมูลดิบ
            ck.Code_Report = "TANA"
            ck.ShowDialog()
        Else
            Dim ck As New FrmReport
            ck.rpt_Name = Report_Name.รายงานข้อมูลดิบ
            ck.Code_Report = "101"
            ck.Case_ = 101
            ck.ShowDialog()
        End If
    End Sub

    Private Sub CommandBarButtonItem376_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem376.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        ck.Code_Report = "1573"
        ck.Case_ = 501
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem377_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem377.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        ck.Case_ = 5112
        ck.Code_Report = "1891"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem309_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem309.Click
        Dim ck As New FrmSelectDataGraph
        ck.C_Name = "OTEmp"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem378_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem378.Click
        Dim ck As New FrmReport
        ck.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        ck.Code_Report = "1902"
        ' This is the only negative Case_ among these handlers, paired with code "1902" on the
        ' shared OT-by-code rpt_Name.
        ck.Case_ = -1
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem379_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem379.Click
        Dim fm As New frmOTNormal
        fm.MdiParent = Me
        fm.Dock = DockStyle.Fill
        fm.Show()
    End Sub

    Private Sub CommandBarButtonItem380_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem380.Click
        Dim ck As New FrmOTjobG
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem381_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem381.Click
        Dim ck As New FrmReport
        ' This handler and the three after it set only rpt_Name. The four long strings differ only
        ' in their endings, so each must be kept exactly as written for the intended report to
        ' open.
        ck.rpt_Name = "รายงานสรุปเปอร์เซ็นต์ค่าล่วงเวลาและค่าทำงานวันหยุด ตามเหตุผลที่ขอทำ2"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem382_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem382.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "รายงานสรุปเปอร์เซ็นต์ค่าล่วงเวลาและค่าทำงานวันหยุด ตามพนักงาน"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem383_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem383.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "รายงานสรุปเปอร์เซ็นต์ค่าล่วงเวลาและค่าทำงานวันหยุด ตามเหตุผลการขอโอที/ต้นสังกัด"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem384_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem384.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "รายงานสรุปเปอร์เซ็นต์ค่าล่วงเวลาและค่าทำงานวันหยุด ตามเหตุผลการขอโอที/หน่วยงานที่ขอ"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem386_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem386.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "รายงานสถิติการมาทำงาน"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem387_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem387.Click
        Dim ck As New FrmReport
        ck.rpt_Name = "รายงานสรุปการมาปฏิบัติงาน"
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem388_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem388.Click
        Dim ck As New FrmShiftbyuser
        ck.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem389_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem389.Click
        ' TypeProcess 341 opens frmExportMicro as a fill-docked MDI child instead of a report. The
        ' same value also diverts the CommandBarButtonItem351 and CommandBarButtonItem371
        ' handlers.
        If LoginTime.TypeProcess = 341 Then
            Dim fm As New frmExportMicro
            fm.MdiParent = Me
            fm.Show()
            fm.Dock = DockStyle.Fill
        Else
            Dim ck As New FrmReport
            ' One FrmReport serves both inner branches, and each sets only rpt_Name. TypeProcess
            ' 136 opens "NorrarixEngin", and any other value except 341 opens the report named in
            ' the inner Else.
            If LoginTime.TypeProcess = 136 Then
                ck.rpt_Name = "NorrarixEngin"
                ck.ShowDialog()
            Else
                ck.rpt_Name = "รายงานชั่วโมงการทำงาน"
                ck.ShowDialog()
            End If
        End If

    End Sub
End Class
