' Menu click handlers for the main MDI form, each creating a new form instance on every click. A
' handler either opens a child form that fills the MDI area, opens a modal dialog, calls a CkAlert
' check directly, or opens FrmReport configured with a report name and, for some, a report code
' and case number. Some handlers branch on shared program-type values before opening anything.
Imports Microsoft.Office.Core
Imports DevExpress
Imports Microsoft
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports ProgressBar_Wait.clsMyProgress
Imports System.IO.File
Imports XtraProgressBar.clsMyProgress

Partial Public Class frmMainE_Plus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The child is parented to this form and shown, then docked to Fill so it takes the whole MDI
    ''' client area.
    ''' </summary>
    Private Sub TA2_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_9.Click
        Dim frm As New frmTeltaRix()
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub TA4_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_15.Click
        ' Runs the alert routine directly; no form is opened by this item.
        CkAlert.WelnoVioChangeHoliday_Global(True)
    End Sub
    Private Sub การกำหนดพกรอนตามระดบToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_4_3.Click
        Dim frm As New frmShiftSummer()
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub TA4_4_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_4_4.Click
        Dim frm As New FrmSummerCutTransfer()
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Report properties are set before ShowDialog, so FrmReport already holds the name, code
    ''' "AVFIN" and case 5 when it loads; the dialog blocks this form until closed.
    ''' </summary>
    Private Sub TAR4_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_15.Click
        Dim frm As New FrmReport()
        frm.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        frm.Code_Report = "AVFIN"
        frm.Case_ = 5
        frm.ShowDialog()
    End Sub

    Private Sub TAR5_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_8.Click
        Dim frm As New FrmReport()
        ' The dialog caption reuses the menu item's own text, so renaming the menu item also
        ' renames the report window.
        frm.Text = Me.TAR5_8.Text
        frm.rpt_Name = "TAR5_8"
        frm.ShowDialog()
    End Sub

    Private Sub TA2_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_10.Click
        ' A database type value of 45 opens frmExportV as a docked MDI child; any other value
        ' opens frmExportJalvetor as a modal dialog instead.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 45 Then
            Dim frm As New frmExportV()
            frm.MdiParent = Me
            frm.Show()
            frm.Dock = DockStyle.Fill
        Else
            Dim frm As New frmExportJalvetor()
            frm.ShowDialog()
        End If
    End Sub

    Private Sub TAR16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR16.Click
        Dim frm As New FrmReport()
        frm.rpt_Name = "wing1"
        frm.ShowDialog()
    End Sub

    Private Sub TA4_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_16.Click
        Dim frm As New frmSetconfigbyUser()
        Dim lg As String = Lang
        frm.ShowDialog()
    End Sub

    Private Sub TA4_17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_17.Click
        CkAlert.WelnoVioTimeInOut(True, "", 1, True)
    End Sub

    Private Sub TA4_18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_18.Click
        CkAlert.CkWEBOTSP(True, "", 1, 1)
    End Sub

    Private Sub TA1_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_3.Click
        ' The leave form opens only when Ck_TypeProgram_Telrovik_Hotel is 3; for any other value
        ' the click does nothing.
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then
            Dim frm As New frmTmpLeave()
            frm.MdiParent = Me
            frm.Show()
            frm.Dock = DockStyle.Fill
        End If
    End Sub

    Private Sub TAR3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR3.Click
        ' Same guard as TA1_3: with any value other than 3 no report is shown.
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then
            Dim frm As New FrmReport()
            frm.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
            frm.Code_Report = "134"
            frm.Case_ = 1
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Report_Name-based items, this report is selected by a plain string name, with
    ''' code "196" and case 2.
    ''' </summary>
    Private Sub TAR6_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR6_5.Click
        Dim frm As New FrmReport()
        frm.rpt_Name = "Pelteno"
        frm.Code_Report = "196"
        frm.Case_ = 2
        frm.ShowDialog()
    End Sub

    Private Sub TA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1.Click

    End Sub

    Private Sub TA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA3.Click

    End Sub
End Class
