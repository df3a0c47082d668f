' Menu click handlers for the main window that open overtime, leave, approval, import/export and
' report screens. Each click creates a new form and either shows it modally with ShowDialog or
' attaches it as an MDI child that fills this window. Many handlers pick the form, or the report
' settings, from LoginTime.TypeProcess. Report buttons set rpt_Name and Code_Report on FrmReport
' or FrmReport2, and sometimes Case_ or TmpS, before showing it. The three web-approval buttons
' first call ICmb, which reads the company's ApproveOtGroup setting, and open frmApproveToPerson
' only when that value is non-zero.
Imports System.Data.SqlClient
Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    Private Sub CommandBarButtonItem201_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem201.Click
        ' These are four separate If tests, not an ElseIf chain. TypeProcess holds one value, so
        ' at most one branch runs, and any type other than 215, 25, 41 or 34 opens nothing. Each
        ' click adds another MDI child, so repeated clicks stack copies of the form.
        If LoginTime.TypeProcess = 215 Then

            Dim ot As New frmEvvivo
            ' MdiParent is assigned before Show so the form opens inside this window rather than
            ' as a top-level window. Setting Dock to Fill afterwards stretches it over the MDI
            ' client area.
            ot.MdiParent = Me
            ot.Show()
            ot.Dock = DockStyle.Fill
        End If
        If LoginTime.TypeProcess = 25 Then

            Dim ot As New frmIxreZo
            ot.MdiParent = Me
            ot.Show()
            ot.Dock = DockStyle.Fill
        End If
        If LoginTime.TypeProcess = 41 Then

            Dim ot As New frmDiliGALRAVIO
            ot.MdiParent = Me
            ot.Show()
            ot.Dock = DockStyle.Fill
        End If
        If LoginTime.TypeProcess = 34 Then

            Dim ot As New frmram
            ot.MdiParent = Me
            ot.Show()
            ot.Dock = DockStyle.Fill
        End If
    End Sub

    Private Sub CommandBarButtonItem202_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem202.Click

        ' ShowDialog blocks this handler until the user closes the dialog, and nothing runs after
        ' it.
        Dim rpt As New frmConfigCaseCal
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem203_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem203.Click
        Dim rpt As New FrmReport
        ' Buttons 203, 221, 222 and 268 all use this rpt_Name. They are told apart only by
        ' Code_Report and Case_; this one sends "1890" with 5111, while 221 sends "188" with 1202.
        rpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        rpt.Case_ = 5111
        rpt.Code_Report = "1890"

        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem204.Click
        Dim rpt As New FrmReport
        ' This report name is also used by button 238, which sends Code_Report "168" with Case_
        ' 211 instead of "164" with 73.
        rpt.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        rpt.Code_Report = "164"
        rpt.Case_ = 73
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem205_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem205.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานสรุปผลการมาทำงาน
        rpt.Code_Report = "118"
        rpt.Case_ = 3
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem207_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem207.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการลาสะสม
        rpt.Case_ = 91
        ' Buttons 207, 208 and 209 set the same rpt_Name and Case_ 91 and differ only in TmpS:
        ' "1", "2" and "3". None of them sets Code_Report.
        rpt.TmpS = "1"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem208.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการลาสะสม
        rpt.Case_ = 91
        rpt.TmpS = "2"
        rpt.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem209_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem209.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการลาสะสม
        rpt.Case_ = 91
        rpt.TmpS = "3"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem210_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem210.Click
        Dim rpt As New frmsetElnozo
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem211_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem211.Click
        ' Type 215 gets its own dialog, and every other type falls through to frmObnedor.
        If LoginTime.TypeProcess = 215 Then
            Dim rpt As New FrmPositionDiligentHoliday
            rpt.ShowDialog()
        Else
            ' Every TypeProcess other than 215 reaches this branch, so frmObnedor is the default
            ' for this button.
            Dim rpt As New frmObnedor
            rpt.ShowDialog()
        End If

    End Sub

    Private Sub CommandBarButtonItem212_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem212.Click
        Dim rpt As New frmConfigShiftTime
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem213_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem213.Click
        ' This handler and the next use FrmReport2, not FrmReport. They share a report name and
        ' differ by Code_Report "214" with Case_ 1 against "215" with Case_ 2.
        Dim rpt As New FrmReport2
        rpt.rpt_Name = Report_Name.รายงานรูปแบบใบลา
        rpt.Code_Report = "214"
        rpt.Case_ = 1
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem214_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem214.Click
        Dim rpt As New FrmReport2
        rpt.rpt_Name = Report_Name.รายงานรูปแบบใบลา
        rpt.Code_Report = "215"
        rpt.Case_ = 2
        rpt.ShowDialog()
    End Sub
    Private Sub CommandBarButtonItem215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem215.Click
        Dim bm As New frmSendMail
        bm.ShowDialog()
    End Sub
    Private Sub CommandBarButtonItem216_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem216.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานเงินจูงใจ
        ' Case_ is not set here, so the report runs with whatever default FrmReport gives it.
        rpt.Code_Report = "2450"
        rpt.ShowDialog()
    End Sub
    Private Sub CommandBarButtonItem217_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem217.Click
        Dim rpt As New frmpoint
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem218_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem218.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการลาสะสม
        rpt.Code_Report = "246"
        ' This uses the same report name as buttons 207 to 209, but with Case_ 92 and Code_Report
        ' "246" in place of Case_ 91 and a TmpS value.
        rpt.Case_ = 92
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem219_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem219.Click
        Dim rpt As New frmTmpLeave
        ' Opened as an MDI child like button 201's forms, so it stays inside the main window and
        ' does not block the menu.
        rpt.MdiParent = Me
        rpt.Show()
        rpt.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem220_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem220.Click
        Dim rpt As New frmImportLeaveHistory
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem221_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem221.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        rpt.Code_Report = "188"
        rpt.Case_ = 1202
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem222_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem222.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        rpt.Code_Report = "189"
        rpt.Case_ = 1212
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem223_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem223.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.เปอร์เซ็นต์การมาทำงานของพนักงานรายบุคคล
        rpt.Code_Report = "135"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem224_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem224.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานผิดปกติ
        rpt.Code_Report = "128"
        ' Buttons 224 and 225 open the same report and step both values together: "128" with 1101,
        ' and "129" with 1102.
        rpt.Case_ = 1101
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem225_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem225.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานผิดปกติ
        rpt.Code_Report = "129"
        rpt.Case_ = 1102
        rpt.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem226_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem226.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการลาสะสม
        rpt.Code_Report = "115"
        ' This report name is shared with several other buttons; Case_ 1111 and Code_Report "115"
        ' are what set this one apart.
        rpt.Case_ = 1111
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem227_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem227.Click
        Dim rpt As New frmNoSpSelmedor
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem228_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem228.Click
        Dim rpt As New frmLeaveFrom
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem229_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem229.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานโอทีตกเบิก
        rpt.Code_Report = "190"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem230_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem230.Click
        Dim rpt As New frmImportSummer
        rpt.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem231_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem231.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานตรวจสอบการแก้ไขข้อมูลหลังการประมวลผล
        rpt.Code_Report = "130"
        rpt.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem232_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem232.Click

        Dim rpt As New rptNoCard
        rpt.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem233_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem233.Click
        ' Or evaluates both comparisons, and either match sends the user to the first export form.
        ' No case_ is set on that form.
        If LoginTime.TypeProcess = 32 Or LoginTime.TypeProcess = 248 Then
            Dim ColData As New frmExportTextTopayrollAlnono()
            ColData.ShowDialog()
        Else
            Dim ColData As New frmExportTxtTopayrollVB6()
            ' case_ starts at 0 for every other type. It becomes 1 only when TypeProcess equals
            ' the EmName_VB member tested next; for example, type 32 never reaches this line, and
            ' any unlisted type keeps 0.
            ColData.case_ = 0
            If LoginTime.TypeProcess = EmName_VB.P85_Galmeno Then
                ColData.case_ = 1
            End If
            ColData.ShowDialog()
        End If

    End Sub

    Private Sub CommandBarButtonItem234_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem234.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการลาสะสม
        rpt.Code_Report = "217"
        rpt.Case_ = 21
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem235_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem235.Click

        ' For type 189, rpt_Name is a literal string and Code_Report and Case_ are left unset.
        ' Every other type gets the named report with Code_Report "224" and Case_ 2.
        If LoginTime.TypeProcess = 189 Then
            Dim rpt As New FrmReport
            rpt.rpt_Name = "DRADELOR"
            rpt.ShowDialog()
        Else
            Dim rpt As New FrmReport
            rpt.rpt_Name = Report_Name.รายงานการผลการลงเวลาทำงานของพนักงาน
            rpt.Code_Report = "224"
            rpt.Case_ = 2
            rpt.ShowDialog()
        End If

    End Sub
    Private Sub CommandBarButtonItem238_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem238.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        rpt.Code_Report = "168"
        rpt.Case_ = 211
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem239_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem239.Click
        Dim rpt As New frmBackPayJALTELIX
        ' This and the next two handlers follow the same MDI pattern: parent set, Show, then Dock
        ' Fill.
        rpt.MdiParent = Me
        rpt.Show()
        rpt.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem240_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem240.Click
        Dim rpt As New frmBenifitJALTELIX
        rpt.MdiParent = Me
        rpt.Show()
        rpt.Dock = DockStyle.Fill
    End Sub
    Private Sub CommandBarButtonItem241_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem241.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานเงินพิเศษ12
        rpt.Code_Report = "2460"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem243_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem243.Click
        ' Type 21 gets frmBenefitBrilanix, and every other type gets frmBonusSelrozo. Both open as
        ' MDI children.
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            Dim rpt As New frmBenefitBrilanix
            rpt.MdiParent = Me
            rpt.Show()
            rpt.Dock = DockStyle.Fill
        Else
            Dim rpt As New frmBonusSelrozo
            rpt.MdiParent = Me
            rpt.Show()
            rpt.Dock = DockStyle.Fill
        End If

    End Sub

    Private Sub CommandBarButtonItem244_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem244.Click
        Dim rpt As New frmBenefitSelrozo
        rpt.MdiParent = Me
        rpt.Show()
        rpt.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem245_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem245.Click
        Dim rpt As New FrmReport
        ' These three handlers pass rpt_Name as literal strings rather than Report_Name members,
        ' with consecutive codes "2461", "2462" and "2463" and no Case_.
        rpt.rpt_Name = "รายงานเงินตกเบิก"
        rpt.Code_Report = "2461"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem246_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem246.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = "รายงานเงินโบนัส"
        rpt.Code_Report = "2462"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem247_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem247.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = "รายงานเงินโบนัสพิเศษ"
        rpt.Code_Report = "2463"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem248_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem248.Click
        ' Modal: the main window is unusable until this dialog closes.
        Dim rpt As New frmCopyShiftToNewCompany
        rpt.ShowDialog()
    End Sub
    Private Sub CommandBarButtonItem249_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem249.Click
        Dim rpt As New frmSetBackup
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem250_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem250.Click
        Dim rpt As New frmTestISOREport
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem251_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem251.Click
        ' No form is created here; the work is handed to CkAlert with the same argument pattern
        ' (True, "", 1, True) that button 267 passes to CkWEBOT.
        CkAlert.WelnoVioLeave(True, "", 1, True)
    End Sub

    Private Sub CommandBarButtonItem253_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem253.Click
        Dim rpt As New frmDBBackupRestore
        ' Show without MdiParent opens a separate, modeless top-level window, and the handler
        ' returns at once.
        rpt.Show()
    End Sub
    ''' <summary>
    ''' Reads the ApproveOtGroup column from the TAM_SETUPCompany row for the logged-in company and
    ''' returns it as an Integer. It warns the user whenever that value is 0 or cannot be read, and
    ''' the approval buttons treat 0 as "do not open".
    ''' </summary>
    Private Function ICmb() As Integer
        Dim chk As Integer = 0
        Dim sql As String
        Dim myDs As DataSet
        ' The company id is concatenated into the SQL text. The table name passed to GetDataset is
        ' the same name read back from myDs.Tables below.
        sql = "select * from TAM_SETUPCompany where id_company = " & LoginTime.ID_Company
        myDs = New DataSet
        Dim CMD As New Mydata(adoConn, "", "")
        CMD.GetDataset(myDs, sql, "tam_setupcompany", False)

        Try
            ' Any failure here lands in the Catch block with chk still 0: no row for the company
            ' (Rows(0) throws), a missing table (Tables returns Nothing), or a DBNull or
            ' non-numeric value that CInt cannot convert.
            chk = CInt(myDs.Tables("tam_setupcompany").Rows(0).Item("ApproveOtGroup"))

            ' A stored 0 gets the same warning as a read failure, so callers see a single signal:
            ' 0 means the approval group is not configured.
            If (chk = 0) Then
                MsgBox("กรุณาตั้งค่า ใน ระบบ Time > ตั้งค่าบริษัทฯ > กำหนดกลุ่มการอนุมัติ web", MsgBoxStyle.Exclamation, "Error")
            End If
        Catch ex As Exception
            MsgBox("กรุณาตั้งค่า ใน ระบบ Time > ตั้งค่าบริษัทฯ > กำหนดกลุ่มการอนุมัติ web", MsgBoxStyle.Exclamation, "Error")
        Finally
            ' Finally disposes the DataSet whether the read succeeded or threw, before the value
            ' is returned.
            myDs.Dispose()
            myDs = Nothing
        End Try
        ' For example, ApproveOtGroup = 4 returns 4, and the caller opens the approval form with
        ' iCmb = 4. A missing row shows the warning and returns 0, and the caller exits.
        Return chk
    End Function
    Private Sub CommandBarButtonItem252_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem252.Click
        Dim cmbGroup As Integer
        ' ICmb has already shown the warning when it returns 0, so this handler only needs to exit
        ' quietly.
        cmbGroup = Me.ICmb()
        If cmbGroup = 0 Then
            Exit Sub
        End If

        ' The company id goes to the constructor, and iCmb and m_OtLeave are assigned before Show,
        ' so the form has them by the time it is displayed.
        Dim frmapp As New ApproveForm.frmApproveToPerson(LoginTime.ID_Company)

        frmapp.MdiParent = Me
        ' The child takes the main title with the tag appended, so only the child shows
        ' "[Approve OT]" and the main window title stays as it was.
        frmapp.Text = Me.Text & " [Approve OT]"
        frmapp.iCmb = cmbGroup
        ' Buttons 252, 300 and 254 open the same form and differ only in m_OtLeave ("ot",
        ' "timeinout", "leave") and in the title tag.
        frmapp.m_OtLeave = "ot"
        frmapp.Show()
        frmapp.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Same flow as the OT approval button, in time in/out mode. The child's title is again the
    ''' main title with the tag appended.
    ''' </summary>
    Private Sub CommandBarButtonItem300_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem300.Click
        Dim cmbGroup As Integer
        cmbGroup = Me.ICmb()
        If cmbGroup = 0 Then
            Exit Sub
        End If
        Dim frmapp As New ApproveForm.frmApproveToPerson(LoginTime.ID_Company)
        frmapp.MdiParent = Me
        frmapp.iCmb = cmbGroup
        frmapp.Text = Me.Text & " [Approve Time In-Out]"

        ' The mode string for this button is "timeinout"; the rest matches the OT approval flow.
        frmapp.m_OtLeave = "timeinout"
        frmapp.Show()
        frmapp.Dock = DockStyle.Fill
    End Sub
    Private Sub CommandBarButtonItem254_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem254.Click
        Dim cmbGroup As Integer
        cmbGroup = Me.ICmb()
        If cmbGroup = 0 Then
            Exit Sub
        End If
        Dim frmapp As New ApproveForm.frmApproveToPerson(LoginTime.ID_Company)
        frmapp.MdiParent = Me
        frmapp.iCmb = cmbGroup
        frmapp.m_OtLeave = "leave"
        frmapp.Text = Me.Text & " [Approve Leave]"
        ' Dock is set before Show here, the reverse of the OT and time in/out handlers. Both
        ' orders leave the child filling the MDI area.
        frmapp.Dock = DockStyle.Fill
        frmapp.Show()
    End Sub

    Private Sub CommandBarButtonItem256_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem256.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานจำนวนวันทำงาน
        rpt.Code_Report = "2240"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem257_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem257.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานตรวจสอบการใช้งานWeb
        rpt.Code_Report = "2464"
        ' Show is used instead of ShowDialog, so this report opens modeless and outside the MDI
        ' area. The handler returns at once and the user can open several copies.
        rpt.Show()
    End Sub

    Private Sub CommandBarButtonItem258_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem258.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานตรวจสอบสิทธ์การงางาน
        rpt.Code_Report = "2170"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem259_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem259.Click

        ' Only type 240 gets the alternate log-work dialog; every other type gets frmSetLogWork.
        If LoginTime.TypeProcess = 240 Then
            Dim rpt As New frmSetLogWorkVit
            rpt.ShowDialog()
        Else
            Dim rpt As New frmSetLogWork
            rpt.ShowDialog()
        End If
    End Sub
    Private Sub CommandBarButtonItem260_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem260.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานตรวจสอบชั่วโมงการทำงาน_เดือน
        rpt.Code_Report = "1680"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem261_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem261.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานตรวจสอบการทำงานวันเสาร์
        ' Buttons 261 and 255 share this report name, with Case_ 1 and Code_Report "1681" here
        ' against Case_ 2 and "1570" there.
        rpt.Case_ = 1
        rpt.Code_Report = "1681"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem262_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem262.Click
        Dim rpt As New frmSearchPersonAll
        ' Like the backup/restore window, this opens modeless and not as an MDI child.
        rpt.Show()
    End Sub

    Private Sub CommandBarButtonItem263_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem263.Click
        Dim rpt As New frmLoadOTPeriod
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem264_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem264.Click
        Dim frm As New frmckOTNormal
        frm.MdiParent = Me
        frm.Show()
        frm.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem255_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem255.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานตรวจสอบการทำงานวันเสาร์
        rpt.Case_ = 2
        rpt.Code_Report = "1570"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem265_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem265.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานขอสับเปลี่ยนวันหยุด
        rpt.Code_Report = "2465"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem236_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem236.Click
        ' The type tested here swaps in literal report names ("Reaxt1" here, "Reaxt2" in button
        ' 237) with no code or case. All other types get the shared report with Code_Report "131"
        ' and Case_ 1 here, or "132" and Case_ 2 in button 237.
        If LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then

            Dim rpt As New FrmReport
            rpt.rpt_Name = "Reaxt1"
            rpt.ShowDialog()
        Else
            Dim rpt As New FrmReport
            rpt.rpt_Name = Report_Name.รายงาน_สำนักงานเศรษฐกิจการเกษตร
            rpt.Code_Report = "131"
            rpt.Case_ = 1
            rpt.ShowDialog()
        End If
    End Sub

    Private Sub CommandBarButtonItem237_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem237.Click

        If LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then

            Dim rpt As New FrmReport
            rpt.rpt_Name = "Reaxt2"
            rpt.ShowDialog()
        Else
            Dim rpt As New FrmReport
            rpt.rpt_Name = Report_Name.รายงาน_สำนักงานเศรษฐกิจการเกษตร
            rpt.Code_Report = "132"
            rpt.Case_ = 2
            rpt.ShowDialog()
        End If

    End Sub

    Private Sub CommandBarButtonItem267_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem267.Click
        ' Like button 251, this delegates straight to CkAlert without opening a form from this
        ' handler.
        CkAlert.CkWEBOT(True, "", 1, True)

    End Sub

    Private Sub CommandBarButtonItem268_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem268.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        rpt.Code_Report = "1996"
        rpt.Case_ = 201
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem269_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem269.Click

        ' Only type 73 gets frmConfigEditTimeweb; any other type opens frmSETconfigWEB.
        If LoginTime.TypeProcess = 73 Then
            Dim rpt As New frmConfigEditTimeweb
            rpt.ShowDialog()
        Else
            Dim rpt As New frmSETconfigWEB
            rpt.ShowDialog()
        End If
    End Sub


    Private Sub CommandBarButtonItem271_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem271.Click
        ' Type 307 opens frmImportSELVILIN from this button and also from button 278, which
        ' additionally sets Case_ = 1 on it.
        If LoginTime.TypeProcess = 307 Then
            Dim rpt As New frmImportSELVILIN
            rpt.ShowDialog()
        Else
            Dim rpt As New frm_Mission1
            rpt.ShowDialog()
        End If

    End Sub


    Private Sub CommandBarButtonItem273_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem273.Click
        ' The ElseIf chain is tested top to bottom and the first match wins. Any type not listed
        ' falls through to frmSetLogProductivity at the end. Every branch opens its form as a
        ' filling MDI child.
        If LoginTime.TypeProcess = 362 Then
            Dim dili As New frmExportRenrovik
            dili.MdiParent = Me
            dili.Show()
            dili.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = 354 Then
            Dim dili As New frmExportRoyal
            dili.MdiParent = Me
            dili.Show()
            dili.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = 305 Then
            Dim dili As New frmExportIXREMEX
            dili.MdiParent = Me
            dili.Show()
            dili.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = 266 Then
            Dim dili As New frmExportDranonia
            dili.MdiParent = Me
            dili.Show()
            dili.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            ' This is the only branch that compares against an EmName_VB member rather than a
            ' number literal.
            Dim tat As New frmExportExcel_TA
            tat.MdiParent = Me
            tat.Show()
            tat.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = 273 Then
            Dim dili As New frmCalLana
            dili.MdiParent = Me
            dili.Show()
            dili.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = 272 Then
            Dim dili As New frmCalGarraVik
            dili.MdiParent = Me
            dili.Show()
            dili.Dock = DockStyle.Fill

        ElseIf LoginTime.TypeProcess = 64 Then
            Dim dili As New frmExportAgility
            dili.MdiParent = Me
            dili.Show()
            dili.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = 256 Then
            Dim dili As New frmCal_expenses
            dili.MdiParent = Me
            dili.Show()
            dili.Dock = DockStyle.Fill
        ElseIf LoginTime.TypeProcess = 186 Then
            ' Type 186 reuses frmIxreZo with Case_ = 1. Button 201 opens the same form for type
            ' 25 without setting Case_.
            Dim rpt As New frmIxreZo
            rpt.MdiParent = Me
            rpt.Case_ = 1
            rpt.Show()
            rpt.Dock = DockStyle.Fill

        Else
            ' This fallback form is what most types see from this button.
            Dim rpt As New frmSetLogProductivity
            rpt.MdiParent = Me
            rpt.Show()
            rpt.Dock = DockStyle.Fill
        End If

    End Sub

    Private Sub CommandBarButtonItem274_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem274.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.Departments_productive_non_productive_hours_report
        rpt.Code_Report = "300"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem275_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem275.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.EmployeeWorkhoursSummarybyDetailedEmployees
        rpt.Code_Report = "301"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem276_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem276.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานการขอโทีปกติแยกตามสายรถ
        rpt.Code_Report = "1901"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem277_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem277.Click
        Dim rpt As New frmWorkDay_Shutdown
        rpt.MdiParent = Me
        rpt.Show()
        rpt.Dock = DockStyle.Fill
    End Sub

    Private Sub CommandBarButtonItem278_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem278.Click

        If LoginTime.TypeProcess = 307 Then
            Dim rpt As New frmImportSELVILIN
            ' Case_ = 1 is the only difference from what button 271 opens for the same type.
            rpt.Case_ = 1
            rpt.ShowDialog()
        Else
            Dim rpt As New frm_Mission2
            rpt.ShowDialog()
        End If

    End Sub

    Private Sub CommandBarButtonItem279_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem279.Click

        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานตรวจสอบค้างเวร
        ' Buttons 279 and 282 share this report name: Case_ 1 with Code_Report "302" here, and
        ' Case_ 2 with "3020" there.
        rpt.Case_ = 1
        rpt.Code_Report = "302"
        rpt.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem280_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem280.Click
        ' Opens modally, so the main window waits until this dialog closes.
        Dim rpt As New FrmLoadLeaveExcel
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem281_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem281.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานManHour
        rpt.Code_Report = "2241"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem282_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem282.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.รายงานตรวจสอบค้างเวร
        rpt.Code_Report = "3020"
        rpt.Case_ = 2
        rpt.ShowDialog()

    End Sub

    Private Sub CommandBarButtonItem283_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem283.Click

        ' Types 233, 176 and 202 open MDI children. Every other type gets frmImportVelnoRio as a
        ' modal dialog that blocks until closed.
        If LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            Dim ImportFN As New frmFood
            ImportFN.MdiParent = Me
            ImportFN.Dock = DockStyle.Fill
            ImportFN.Show()

        ElseIf LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Dim ImportFN As New frmTranferCost
            ImportFN.MdiParent = Me
            ImportFN.Dock = DockStyle.Fill
            ImportFN.Show()
        ElseIf LoginTime.TypeProcess = EmName_VB.P202_DRAVIVIO Then
            Dim ImportFN As New frminputProject
            ImportFN.MdiParent = Me
            ImportFN.Dock = DockStyle.Fill
            ImportFN.Show()
        Else
            ' Only this fallback branch is modal; the handler stays blocked until the dialog
            ' closes.
            Dim ImportFN As New frmImportVelnoRio
            ImportFN.ShowDialog()
        End If

    End Sub

    Private Sub CommandBarButtonItem284_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem284.Click

        Dim rpt As New Form1
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem285_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem285.Click
        Dim rpt As New FrmReport
        rpt.rpt_Name = Report_Name.F_N_Food
        rpt.Code_Report = "1682"
        rpt.ShowDialog()
    End Sub

    Private Sub CommandBarButtonItem286_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandBarButtonItem286.Click
        Dim rep As New frmProcessPelratec
        ' ShowDialog blocks, so the report below opens only after this first dialog is closed. Its
        ' DialogResult is not checked, so the report opens however the dialog was dismissed.
        rep.ShowDialog()

        Dim rpt As New FrmReport
        ' Code_Report "1995" is set with no Case_, after the processing dialog has already been
        ' closed.
        rpt.rpt_Name = Report_Name.รายงานวันทงานทาคาฮาตะ
        rpt.Code_Report = "1995"
        rpt.ShowDialog()
    End Sub
End Class
