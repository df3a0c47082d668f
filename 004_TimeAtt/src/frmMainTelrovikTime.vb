' Menu click handlers on the main form that open export, import, configuration, memo and report
' windows. Several handlers pick the form or report by comparing
' LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase with the E_TigerType members, or by checking
' Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel. A window opens in one of two ways: as an MDI
' child of this form, shown without blocking and docked to fill the client area, or as a modal
' dialog through ShowDialog. Report windows get rpt_Name, and most also get Code_Report and Case_,
' before ShowDialog is called. Each click creates a new form instance, so the handlers share no
' state.
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Management
Imports System.Drawing.Printing
Imports ClosedXML.Excel

Partial Public Class frmMainTelrovik
    Inherits System.Windows.Forms.Form

    Private Sub TA2_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_10.Click
        ' Only ASIA_JALVETOR and NORROLIX_E_VISION open their export form as a docked MDI child.
        ' Every other value, including one that matches no member, falls to the modal
        ' frmExportJalvetor.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = E_TigerType.ASIA_JALVETOR Then
            Dim myfrm1 As New frmExportExcel_Asia
            ' MdiParent is set before Show so the window opens inside this form rather than as a
            ' separate top-level window. Dock Fill then stretches it over the whole client area.
            myfrm1.MdiParent = Me
            myfrm1.Show()
            myfrm1.Dock = DockStyle.Fill
        ElseIf M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = E_TigerType.NORROLIX_E_VISION Then
            Dim myfrm1 As New frmExportV
            myfrm1.MdiParent = Me
            myfrm1.Show()
            myfrm1.Dock = DockStyle.Fill
        Else
            Dim myfrm As New frmExportJalvetor()
            ' ShowDialog blocks this handler until the export dialog closes, and this form is
            ' never made its MDI parent.
            myfrm.ShowDialog()
        End If


    End Sub
    Private Sub TAR16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR16.Click
        Dim myfrm As New FrmReport()
        ' Here the report key is a literal string, and no Code_Report or Case_ is set, unlike most
        ' report handlers below.
        myfrm.rpt_Name = "wing1"
        myfrm.ShowDialog()
    End Sub

    Private Sub TA4_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_16.Click
        Dim myfrm As New frmSetconfigbyUser
        Dim TID As String = Lang
        myfrm.ShowDialog()
    End Sub

    Private Sub TA4_17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_17.Click
        CkAlert.WelnoVioTimeInOut(True, "", 0, True)
    End Sub

    Private Sub TA4_18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_18.Click
        CkAlert.CkWEBOTSP(True, "", 1, 1)
    End Sub

    ''' <summary>
    ''' Nothing happens on click unless Ck_TypeProgram_Telrovik_Hotel is 3. Any other value makes this
    ''' menu item do nothing.
    ''' </summary>
    Private Sub TA1_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_3.Click
        If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 3 Then
            Dim myfrm As New frmTmpLeave
            myfrm.MdiParent = Me
            myfrm.Show()
            myfrm.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' Same gate as TA1_3: the report opens only when Ck_TypeProgram_Telrovik_Hotel is 3.
    ''' </summary>
    Private Sub TAR3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR3.Click
        If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 3 Then
            Dim myfrm1 As New FrmReport
            myfrm1.rpt_Name = ModulBut.Report_Name.รายงานการมาปฏิบัติงาน
            myfrm1.Code_Report = "134"
            myfrm1.Case_ = 1
            myfrm1.ShowDialog()
        End If
    End Sub

    Private Sub TAR17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR17.Click
        ' Both branches pass Code_Report 246 and Case_ 96. They differ only in the form class
        ' (FrmReport2 against FrmReport) and in the report name, which is a literal for Ralleria
        ' and a Report_Name member otherwise.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = E_TigerType.Ralleria Then
            Dim myfrm1 As New FrmReport2
            myfrm1.rpt_Name = "SA_U"
            myfrm1.Code_Report = "246"
            myfrm1.Case_ = 96
            myfrm1.ShowDialog()
        Else
            Dim myfrm As New FrmReport
            myfrm.rpt_Name = ModulBut.Report_Name.รายงานการลาสะสม
            myfrm.Code_Report = "246"
            myfrm.Case_ = 96
            myfrm.ShowDialog()
        End If



    End Sub

    Private Sub TA4_19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_19.Click
        Dim myfrm As New FrmAddMemo
        myfrm._Case = 2
        myfrm.ShowDialog()
    End Sub

    Private Sub TAR5_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_9.Click
        ' Both branches open FrmReport2 without Code_Report or Case_, and only rpt_Name changes
        ' with the database type.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = E_TigerType.RalteDorChicken Then
            Dim myfrm As New FrmReport2
            myfrm.rpt_Name = "RalteDor"
            myfrm.ShowDialog()
        Else
            Dim myfrm As New FrmReport2
            myfrm.rpt_Name = ModulBut.Report_Name.รายงานตรวจสอบการขอโอที
            myfrm.ShowDialog()
        End If
       
    End Sub

    Private Sub TAR9_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR9_6.Click
        Dim myfrm As New FrmReport2
        myfrm.rpt_Name = "บริษัท_welviren_จำกัด_73"
        ' Ck_ReportISO is called with an empty argument before the dialog opens, while
        ' TARTimeInWEB_Click passes the menu item's name, TAR1_4.
        LoginTime.Ck_ReportISO("")
        myfrm.ShowDialog()
    End Sub

    Private Sub TA1_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_10.Click
        Dim myfrm1 As New frmWorkDay_Shutdown
        myfrm1.MdiParent = Me
        myfrm1.Show()
        myfrm1.Dock = DockStyle.Fill
    End Sub

    Private Sub MenuCheckin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCheckin.Click
        Dim myfrm As New FrmReport2
        myfrm.rpt_Name = "VSTCS"
        LoginTime.Ck_ReportISO("")
        myfrm.ShowDialog()
    End Sub

    Private Sub mnuReport6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReport6.Click
        Dim myfrm As New FrmReport
        myfrm.rpt_Name = ModulBut.Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        myfrm.Code_Report = "OT151"
        myfrm.Case_ = 5
        myfrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The handler name does not match its menu item: it handles TA4_4_5.Click.
    ''' </summary>
    Private Sub mnuCalSummerByMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_4_5.Click
        Dim myfrm As New frmCalSummerProrate
        myfrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' This handles TAR1_4.Click despite its name, and the dialog caption below is copied from that
    ''' item's text.
    ''' </summary>
    Private Sub TARTimeInWEB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR1_4.Click
        Dim myfrm1 As New FrmReport2
        myfrm1.Text = TAR1_4.Text
        myfrm1.Code_Report = "1111"

        LoginTime.Ck_ReportISO("TAR1_4")
        myfrm1.rpt_Name = "รายงานตรวจสอบข้อมูลการลงเวลา (Web)"
        myfrm1.ShowDialog()
    End Sub

    Private Sub rptMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rptMonth.Click
        Dim myfrm1 As New FrmReport
        myfrm1.rpt_Name = "rptTotalMonth"
        myfrm1.ShowDialog()
    End Sub

    Private Sub TA1_5_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_5_5.Click
        Dim myfrm1 As New frmImportExcelOT
        myfrm1.ShowDialog()
    End Sub

    Private Sub TAR5_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_10.Click
        Dim myfrm As New FrmReport
        ' TAR5_10 and TAR5_11 open the same Report_Name member and differ only in Code_Report (180
        ' against 181) and Case_ (7 against 8).
        myfrm.rpt_Name = ModulBut.Report_Name.รายงานการทำโอทีแยกตามรหัส
        myfrm.Code_Report = "180"
        myfrm.Case_ = 7
        myfrm.ShowDialog()
    End Sub

    Private Sub TAR5_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_11.Click
        Dim myfrm As New FrmReport
        myfrm.rpt_Name = ModulBut.Report_Name.รายงานการทำโอทีแยกตามรหัส
        myfrm.Code_Report = "181"
        myfrm.Case_ = 8
        myfrm.ShowDialog()
    End Sub
    ''' <summary>
    ''' The enum is nested in the form class, so the handlers above refer to its members unqualified
    ''' when they compare them with E_TigerTypeCase_ForDatabase.
    ''' </summary>
    Enum E_TigerType
        ' The numbers the installations store for these cases are not in the sources. Each member
        ' holds a value that no setting takes, so its branch stays off until the real number is
        ' written here.
        ASIA_JALVETOR = -1
        NORROLIX_E_VISION = -2
        Ralleria = -3
        RalteDorChicken = -4
    End Enum
End Class
