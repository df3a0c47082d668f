' Builds the main window's menu captions and handles its menu clicks. ObmevikLang overwrites
' captions only for an English session, taking most text from two lookup functions keyed by the
' control name and forcing a few fixed strings. LoadNotification and UpdateEtigerHotel touch the
' database through the shared adoConn, sqlStr, cmdsqlStr and cExecute. Operating-menu handlers
' open forms either as docked MDI children of this window or as modal dialogs. Report handlers
' fill in a new FrmReport (rpt_Name, Code_Report, and in most cases Case_), call
' LoginTime.Ck_ReportISO with the menu code, and then show the form modally.
Imports TimeAtt.ModulClass
Imports TimeAtt.M_Declared
Partial Public Class frmMainTelrovik
    Inherits System.Windows.Forms.Form

''' <summary>
''' Relabels the menu strip only when LoginTime.Lang is exactly "E"; for any other value every item
''' keeps its designer caption. Operating items (TA…) get text from Menu_NameMenu and report items
''' (TAR…) from Report_NameMenu, each passed the control's own name as the key. A block of fixed
''' strings at the end runs after the lookups, so those items end up with the fixed text whatever
''' the lookup returned.
''' </summary>
Sub ObmevikLang()

        If LoginTime.Lang = "E" Then

            TA1.Text = Menu_NameMenu("TA1")
            TA1_1.Text = Menu_NameMenu("TA1_1")
            TA1_2.Text = Menu_NameMenu("TA1_2")
            TA1_3.Text = Menu_NameMenu("TA1_3")
            TA1_3_1.Text = Menu_NameMenu("TA1_3_1")
            TA1_3_2.Text = Menu_NameMenu("TA1_3_2")
            TA1_4.Text = Menu_NameMenu("TA1_4")
            TA1_5.Text = Menu_NameMenu("TA1_5")
            TA1_5_1.Text = Menu_NameMenu("TA1_5_1")
            TA1_5_2.Text = Menu_NameMenu("TA1_5_2")
            TA1_5_3.Text = Menu_NameMenu("TA1_5_3")
            TA1_5_4.Text = Menu_NameMenu("TA1_5_4")
            TA1_6.Text = Menu_NameMenu("TA1_6")
            TA1_6_1.Text = Menu_NameMenu("TA1_6_1")
            TA1_6_2.Text = Menu_NameMenu("TA1_6_2")
            TA1_6_3.Text = Menu_NameMenu("TA1_6_3")
            TA1_6_4.Text = Menu_NameMenu("TA1_6_4")
            TA1_6_5.Text = Menu_NameMenu("TA1_6_5")
            TA1_7.Text = Menu_NameMenu("TA1_7")
            TA2.Text = Menu_NameMenu("TA2")
            TA2_1.Text = Menu_NameMenu("TA2_1")
            TA2_2.Text = Menu_NameMenu("TA2_2")
            TA2_3.Text = Menu_NameMenu("TA2_3")
            TA2_4.Text = Menu_NameMenu("TA2_4")
            TA2_5.Text = Menu_NameMenu("TA2_5")
            TA2_6.Text = Menu_NameMenu("TA2_6")
            TA2_7.Text = Menu_NameMenu("TA2_7")
            TA2_8.Text = Menu_NameMenu("TA2_8")
            TA2_9.Text = Menu_NameMenu("TA2_7")

            ' TA3 gets a literal caption instead of a lookup, so changing the lookup data does not
            ' change this item.
            TA3.Text = "Report"
            TA4.Text = Menu_NameMenu("TA4")
            TA4_1.Text = Menu_NameMenu("TA4_1")
            TA4_2.Text = Menu_NameMenu("TA4_2")
            TA4_3.Text = Menu_NameMenu("TA4_3")
            TA4_4.Text = Menu_NameMenu("TA4_4")
            TA4_4_1.Text = Menu_NameMenu("TA4_4_1")
            TA4_4_2.Text = Menu_NameMenu("TA4_4_2")
            TA4_5.Text = Menu_NameMenu("TA4_5")
            TA4_6.Text = Menu_NameMenu("TA4_6")

            ' TA4_7 also gets a literal caption; its lookup key is never queried.
            TA4_7.Text = "Export Time Summary XML File"
            TA4_8.Text = Menu_NameMenu("TA4_8")
            TA4_9.Text = Menu_NameMenu("TA4_9")
            ' TA4_17 tries the lookup first and falls back to a literal only when the lookup
            ' yields nothing.
            TA4_17.Text = Menu_NameMenu("TA4_17")
            ' Concatenating "" turns a Nothing caption into an empty string, so this one
            ' comparison covers both a missing and an empty lookup result.
            If TA4_17.Text & "" = "" Then
                TA4_17.Text = "Approval Time IN/Out web e-HR"
            End If

            TA5.Text = Menu_NameMenu("TA5")
            TA5_1.Text = Menu_NameMenu("TA5_1")
            TA5_2.Text = Menu_NameMenu("TA5_2")
            TA5_3.Text = Menu_NameMenu("TA5_3")
            TA5_4.Text = Menu_NameMenu("TA5_4")
            TA5_5.Text = Menu_NameMenu("TA5_5")
            TA5_6.Text = Menu_NameMenu("TA5_6")
            TA5_7.Text = Menu_NameMenu("TA5_7")
            TA5_8.Text = Menu_NameMenu("TA5_8")
            TA5_9.Text = Menu_NameMenu("TA5_9")
            ' The exit item's caption is fixed, not looked up.
            TA1_9.Text = "Exit"
            ' Report menu captions come from a separate lookup, Report_NameMenu, so both tables
            ' must contain the TAR keys for English captions to appear.
            TAR1.Text = Report_NameMenu("TAR1")
            TAR1_1.Text = Report_NameMenu("TAR1_1")
            TAR1_2.Text = Report_NameMenu("TAR1_2")
            TAR1_3.Text = Report_NameMenu("TAR1_3")

            TAR2.Text = Report_NameMenu("TAR2")
            TAR2_1.Text = Report_NameMenu("TAR2_1")
            TAR2_2.Text = Report_NameMenu("TAR2_2")
            TAR2_3.Text = Report_NameMenu("TAR2_3")

            TAR2_4.Text = Report_NameMenu("TAR2_4")
            TAR2_5.Text = Report_NameMenu("TAR2_5")
            TAR2_6.Text = Report_NameMenu("TAR2_6")
            TAR2_7.Text = Report_NameMenu("TAR2_7")
            TAR2_8.Text = Report_NameMenu("TAR2_8")

            TAR3.Text = Report_NameMenu("TAR3")

            TAR3_1.Text = Report_NameMenu("TAR3_1")
            TAR3_2.Text = Report_NameMenu("TAR3_2")


            TAR4.Text = Report_NameMenu("TAR4")

            TAR4_1.Text = Report_NameMenu("TAR4_1")
            TAR4_2.Text = Report_NameMenu("TAR4_2")
            TAR4_3.Text = Report_NameMenu("TAR4_3")


            TAR5.Text = Report_NameMenu("TAR5")
            TAR5_1.Text = Report_NameMenu("TAR5_1")
            TAR5_2.Text = Report_NameMenu("TAR5_2")
            TAR5_3.Text = Report_NameMenu("TAR5_3")

            TAR5_4.Text = Report_NameMenu("TAR5_4")
            TAR5_5.Text = Report_NameMenu("TAR5_5")
            TAR5_6.Text = Report_NameMenu("TAR5_6")
            TAR5_7.Text = Report_NameMenu("TAR5_7")


            TAR6.Text = Report_NameMenu("TAR6")
            TAR6_1.Text = Report_NameMenu("TAR6_1")
            TAR6_2.Text = Report_NameMenu("TAR6_2")
            TAR6_3.Text = Report_NameMenu("TAR6_3")
            TAR6_4.Text = Report_NameMenu("TAR6_4")
            TAR7.Text = Report_NameMenu("TAR7")
            TAR8.Text = Report_NameMenu("TAR8")
            TAR8_1.Text = Report_NameMenu("TAR8_1")
            TAR8_2.Text = Report_NameMenu("TAR8_2")
            TAR8_3.Text = Report_NameMenu("TAR8_3")
            TAR8_4.Text = Report_NameMenu("TAR8_4")
            TAR9.Text = Report_NameMenu("TAR9")
            TAR9_1.Text = Report_NameMenu("TAR9_1")
            TAR9_2.Text = Report_NameMenu("TAR9_2")
            TAR9_3.Text = Report_NameMenu("TAR9_3")
            TAR9_4.Text = Report_NameMenu("TAR9_4")
            TAR10.Text = Report_NameMenu("TAR10")
            TAR10_1.Text = Report_NameMenu("TAR10_1")
            TAR10_2.Text = Report_NameMenu("TAR10_2")
            TAR10_3.Text = Report_NameMenu("TAR10_3")
            TAR10_4.Text = Report_NameMenu("TAR10_4")
            TAR10_5.Text = Report_NameMenu("TAR10_5")
            TAR10_6.Text = Report_NameMenu("TAR10_6")
            TAR11.Text = Report_NameMenu("TAR11")
            TAR12.Text = Report_NameMenu("TAR12")
            TAR13.Text = Report_NameMenu("TAR13")
            TAR14.Text = Report_NameMenu("TAR14")
            TAR15.Text = Report_NameMenu("TAR15")
            TAR15_1.Text = Report_NameMenu("TAR15_1")
            TAR15_2.Text = Report_NameMenu("TAR15_2")
            TAR15_3.Text = Report_NameMenu("TAR15_3")
            TAR15_4.Text = Report_NameMenu("TAR15_4")
            TAR15_5.Text = Report_NameMenu("TAR15_5")
            TAR15_6.Text = Report_NameMenu("TAR15_6")
            TAR15_7.Text = Report_NameMenu("TAR15_7")
            TAR15_8.Text = Report_NameMenu("TAR15_8")
            TAR15_9.Text = Report_NameMenu("TAR15_9")

            TAR15_10.Text = Report_NameMenu("TAR15_10")
            TAR5_10.Text = Report_NameMenu("TAR5_10")
            TAR5_11.Text = Report_NameMenu("TAR5_11")
            ' The hotel-only menu items are relabeled only when Ck_TypeProgram_Telrovik_Hotel is 1.
            ' Otherwise they keep their designer captions even in English mode.
            If Ck_TypeProgram_Telrovik_Hotel = 1 Then
                ' Inside the hotel block the two TA4 items are also read through Report_NameMenu,
                ' not Menu_NameMenu, so their keys must exist in the report lookup.
                TA4_13.Text = Report_NameMenu("TA4_13")
                TAR10_7.Text = Report_NameMenu("TAR10_7")
                TA4_14.Text = Report_NameMenu("TA4_14")
                TAR9_5.Text = Report_NameMenu("TAR9_5")

            End If
                ' These fixed captions are applied after all lookups. TA1_5_4 and TAR9_3 were
                ' already given lookup text above and are overwritten here, so editing their
                ' lookup entries has no visible effect in English mode.
                TAR2_12.Text = "Irregular aggregated report(Select list)"
                TAR2_9.Text = "Irregular aggregated report(Break time)"
                TA1_5_4.Text = "Entry remaining OT to the system (Text File)"
                ' Unlike its neighbours, this caption comes from a TMsg member rather than a
                ' literal.
                TAR9_3.Text = TMsg.รายงานการเปลี่ยนกะงาน
                ' TA4_19, TAR17, MenuCheckin and TA4_16 are not looked up anywhere in this method,
                ' so these literals are their only English captions.
                TA4_19.Text = "Master Public Holiday"
                TAR17.Text = "Report for accumulative leaves"
                MenuCheckin.Text = "Report Check In/Out (Web)"
                TA4_16.Text = "Setting for user"

        End If

    End Sub
    ''' <summary>
    ''' Shows the notification window unless the current user already has a matching ADM_CkProgram
    ''' row. With one or more rows the method does nothing. With zero rows it opens a Notification
    ''' window.
    ''' </summary>
    Sub LoadNotification()
        Dim Data_Set As New DataSet
        Dim cData As New Mydata(adoConn, "", "")
        ' The statement is built in the shared sqlStr variable, so code that reads sqlStr after
        ' this call sees this query. L_IDUser is appended without quotes.
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='TACKAler'  and  UserID = " & LoginTime.L_IDUser

        ' The result is loaded into a DataSet table named ADM_CkProgram, which is the name read
        ' back on the next line.
        cData.GetDataset(Data_Set, sqlStr, "ADM_CkProgram", False)
        ' Any matching row counts, so duplicates behave the same as a single row. Only the no-row
        ' branch does anything.
        If Data_Set.Tables("ADM_CkProgram").Rows.Count > 0 Then


        Else
            ' TA48 and TA49 are copied onto the window before Show. Show is modeless, so this
            ' method returns at once while the window stays open.
            Dim fAlert As New Notification
            fAlert.TA4_8 = TA48
            fAlert.TA4_9 = TA49
            fAlert.Show()
        End If

    End Sub
    ''' <summary>
    ''' Sets Type_ETiger_for_Hotel to 1 inside a transaction on a fresh connExecute.
    ''' </summary>
    Sub UpdateEtigerHotel()
        ' An exception at any step is caught and not passed on, so the caller gets no indication
        ' whether the update ran.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The statement has no WHERE clause, so every row of TAM_ConfigProgramTime receives
            ' the value 1.
            cmdsqlStr = "  Update TAM_ConfigProgramTime  set Type_ETiger_for_Hotel =1 "

            ' connExecute is driven step by step: SQL text, connection, transaction, execute,
            ' commit. The statement is only made permanent by the final Commit.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' MDI-child pattern used by many handlers below: MdiParent is set before Show, so the form
    ''' opens inside this window, and Dock Fill makes it fill the client area. Each click creates a
    ''' new instance, so clicking twice opens two copies.
    ''' </summary>
    Private Sub TA1_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_1.Click
        Dim frmEmp As New frmTmpEmp
        frmEmp.MdiParent = Me
        frmEmp.Show()
        frmEmp.Dock = DockStyle.Fill
    End Sub

	
    ''' <summary>
    ''' No MdiParent is set here, so this search form opens as a separate top-level, modeless
    ''' window.
    ''' </summary>
    Private Sub TA1_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_2.Click
        
        Dim frmSch As New frmSearchPersonAll
        frmSch.Show()
    End Sub

    Private Sub TA1_3_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_3_1.Click
        Dim frmLeave As New frmTmpLeave
        frmLeave.MdiParent = Me
        frmLeave.Show()
        frmLeave.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' ShowDialog is modal: the handler waits until the form is closed, and the user cannot use the
    ''' main menu meanwhile.
    ''' </summary>
    Private Sub TA1_3_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_3_2.Click

        Dim frmLeave As New frmImportLeaveHistory
        frmLeave.ShowDialog()
    End Sub

    Private Sub TA1_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_4.Click
        Dim frmLeaveForm As New frmLeaveForm
        frmLeaveForm.MdiParent = Me
        frmLeaveForm.Show()
        frmLeaveForm.Dock = DockStyle.Fill
    End Sub

    Private Sub TA1_5_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_5_1.Click
        Dim frmOt As New frmOTNormal
        frmOt.MdiParent = Me
        frmOt.Show()
        frmOt.Dock = DockStyle.Fill
    End Sub

    Private Sub TA1_5_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_5_2.Click
        Dim frmOT As New frmOTSpecial
        frmOT.MdiParent = Me
        frmOT.Show()
        frmOT.Dock = DockStyle.Fill
    End Sub
    Private Sub TA1_5_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_5_3.Click
        Dim frmOT As New frmOTAuto
        frmOT.MdiParent = Me
        frmOT.Show()
        frmOT.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Caption for this item is forced in English mode by ObmevikLang, but the form opened is the
    ''' same in every language.
    ''' </summary>
    Private Sub TA1_5_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_5_4.Click
        Dim frmmm As New frmLoadOTPeriod
        frmmm.ShowDialog()
    End Sub

    Private Sub TA1_6_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_6_1.Click
        Dim frmSetup As New frmsetShift
        frmSetup.MdiParent = Me
        frmSetup.Show()
        frmSetup.Dock = DockStyle.Fill
    End Sub

    Private Sub TA1_6_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_6_2.Click
        Dim frmSetup As New frmObmevikShift
        frmSetup.MdiParent = Me
        frmSetup.Show()
        frmSetup.Dock = DockStyle.Fill
    End Sub

    Private Sub TA1_6_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_6_3.Click
        Dim frmSetup As New frmsetShifttemplate
        frmSetup.MdiParent = Me
        frmSetup.Show()
        frmSetup.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to TA1_6_5.Click. TA1_6_4 is handled by
    ''' TA1_6_4_Click_1 further down.
    ''' </summary>
    Private Sub TA1_6_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_6_5.Click
        Dim frm As New frmLoadShiftformText
        frm.ShowDialog()
    End Sub
    Private Sub TA1_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_7.Click
        Dim frmLeave As New frmSelectPersonHoliday
        frmLeave.MdiParent = Me
        frmLeave.Show()
        frmLeave.Dock = DockStyle.Fill
    End Sub

    Private Sub TA2_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_1.Click

        Dim frmImportTime As New frmImportTime
        frmImportTime.MdiParent = Me
        frmImportTime.Show()
        frmImportTime.Dock = DockStyle.Fill
    End Sub

    Private Sub TA2_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_2.Click

        Dim frmbefore As New frmBeforeProcess
        frmbefore.MdiParent = Me
        frmbefore.Show()
        frmbefore.Dock = DockStyle.Fill
    End Sub

    Private Sub TA2_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_3.Click

        Dim frmbefore As New frmAddTimeGroup
        frmbefore.MdiParent = Me
        frmbefore.Show()
        frmbefore.Dock = DockStyle.Fill
    End Sub

    Private Sub TA2_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_4.Click

        Dim frmpd As New frmProcessDay
        frmpd.ShowDialog()
    End Sub

    Private Sub TA2_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_5.Click


        Dim frmaf As New frmAfterProcessDay
        frmaf.MdiParent = Me
        frmaf.Show()
        frmaf.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Dock is set before Show here, unlike the handlers above. The form still ends up filling the
    ''' MDI client area.
    ''' </summary>
    Private Sub TA2_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_6.Click
        Dim frmck As New frmWelnovioOTLeave
        frmck.MdiParent = Me
        frmck.Dock = DockStyle.Fill
        frmck.Show()
    End Sub

    Private Sub TA2_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_7.Click
        Dim frmpm As New frmProcessMonth
        frmpm.ShowDialog()
    End Sub

    Private Sub TA2_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA2_8.Click
        Dim frmAf As New frmAfterProcessMonth
        frmAf.MdiParent = Me
        frmAf.Show()
        frmAf.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' This child is docked to the left edge instead of filling the client area.
    ''' </summary>
    Private Sub TA5_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA5_1.Click

        Dim frmConfig As New frmtoolsconfig
        frmConfig.MdiParent = Me
        frmConfig.Show()
        frmConfig.Dock = DockStyle.Left


    End Sub


    ''' <summary>
    ''' Modal dialogs from here through TA5_9 block the main window until closed.
    ''' </summary>
    Private Sub TA5_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA5_2.Click
        Dim Setholiday As New Frm_MLeave
        Setholiday.ShowDialog()
    End Sub

    Private Sub TA5_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA5_3.Click

        Dim Addinout As New frmAddStatusInOut
        Addinout.ShowDialog()
    End Sub

    Private Sub TA5_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA5_4.Click

        Dim frmm As New frmpoint
        frmm.ShowDialog()
    End Sub

    Private Sub TA5_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA5_5.Click
        Dim frmm As New frmCopyShiftToNewCompany
        frmm.ShowDialog()
    End Sub
    Private Sub TA5_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA5_6.Click
        Dim frmm As New frmTestISOREport
        frmm.ShowDialog()
    End Sub

    Private Sub TA5_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA5_7.Click
        Dim frmm As New frmConfigProcessTime
        frmm.ShowDialog()
    End Sub


    Private Sub TA5_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA5_8.Click
        Dim frmm As New LogFile
        frmm.ShowDialog()
    End Sub

    Private Sub TA5_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA5_9.Click
        Dim frmm As New FrmAbout_Telrovik
        frmm.ShowDialog()
    End Sub



    Private Sub TA4_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_1.Click
        Dim frmCgPass As New frmChangePassword
        frmCgPass.ShowDialog()

    End Sub

    ''' <summary>
    ''' Dock is set before Show, as in TA2_6. The form is still an MDI child.
    ''' </summary>
    Private Sub TA4_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_2.Click
        Dim frmSetup As New frmDiligent
        frmSetup.MdiParent = Me
        frmSetup.Dock = DockStyle.Fill
        frmSetup.Show()
    End Sub

    Private Sub TA4_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_3.Click
        Dim frmsetSpecial As New frmsetSpecial

        frmsetSpecial.ShowDialog()
    End Sub

    Private Sub TA4_4_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_4_1.Click
        Dim frmSetup As New FrmSummer
        frmSetup.MdiParent = Me
        frmSetup.Dock = DockStyle.Fill
        frmSetup.Show()

    End Sub
    Private Sub TA4_4_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_4_2.Click
        Dim frmSetup As New frmImportSummer
        frmSetup.ShowDialog()
    End Sub

    Private Sub TA4_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_5.Click
        Dim frmsetSpecial As New frmExcel
        frmsetSpecial.ShowDialog()
    End Sub

    Private Sub TA4_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_6.Click
        Dim frmDel As New frmToolDel
        frmDel.ShowDialog()
    End Sub

    ''' <summary>
    ''' case_ is set before ShowDialog so that it is already assigned when the modal form opens.
    ''' This menu passes 0.
    ''' </summary>
    Private Sub TA4_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_7.Click
        Dim frmsetSpecial As New frmExportTxtTopayrollVB6
        frmsetSpecial.case_ = 0
        frmsetSpecial.ShowDialog()
    End Sub

    ''' <summary>
    ''' This item opens no form of its own. It calls CkAlert.WelnoVioLeave directly, and TA4_9 calls
    ''' CkAlert.CkWEBOT with the same argument pattern.
    ''' </summary>
    Private Sub TA4_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_8.Click
        CkAlert.WelnoVioLeave(True, "", 1, True)
    End Sub

    Private Sub TA4_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA4_9.Click
        CkAlert.CkWEBOT(True, "", 1, True)
    End Sub

    ''' <summary>
    ''' The End statement stops the process at once. Open child forms do not get their FormClosing
    ''' handlers run, and nothing after this line executes.
    ''' </summary>
    Private Sub TA1_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_9.Click
        End
    End Sub

    ''' <summary>
    ''' Handles TA1_6_4, which the earlier TA1_6_4_Click does not.
    ''' </summary>
    Private Sub TA1_6_4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TA1_6_4.Click
        Dim frmSetup As New frmsetShiftGroup
        frmSetup.MdiParent = Me
        frmSetup.Show()
        frmSetup.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Report pattern used by every TAR handler below. A new FrmReport is given rpt_Name (a
    ''' Report_Name member), a Code_Report string and, in most cases, a Case_ number.
    ''' LoginTime.Ck_ReportISO is called with the menu code, and the form is shown modally. Handlers
    ''' that leave Case_ unset get FrmReport's default.
    ''' </summary>
    Private Sub TAR1_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR1_1.Click

        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานข้อมูลดิบ
        frmRpt.Code_Report = "TAR1_1"

        LoginTime.Ck_ReportISO("TAR1_1")
        frmRpt.Case_ = 1
        frmRpt.ShowDialog()

    End Sub

    Private Sub TAR1_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR1_2.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร
        frmRpt.Code_Report = "TAR1_2"

        LoginTime.Ck_ReportISO("TAR1_2")
        frmRpt.Case_ = 1
        frmRpt.ShowDialog()
    End Sub


    ''' <summary>
    ''' Uses the same rpt_Name as TAR1_1. It differs only by Code_Report "TAR1_3" and Case_ 4
    ''' instead of 1.
    ''' </summary>
    Private Sub TAR1_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR1_3.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานข้อมูลดิบ
        frmRpt.Code_Report = "TAR1_3"

        LoginTime.Ck_ReportISO("TAR1_3")
        frmRpt.Case_ = 4
        frmRpt.ShowDialog()

    End Sub

    ''' <summary>
    ''' Neither this handler nor TAR2_6, TAR2_7, TAR3_2, TAR4_2, TAR5_4 or TAR5_7 sets Case_, so all
    ''' of them rely on the FrmReport default.
    ''' </summary>
    Private Sub TAR2_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_1.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานขาดงานติดต่อกัน
        frmRpt.Code_Report = "TAR2_1"

        LoginTime.Ck_ReportISO("TAR2_1")
        frmRpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR2_2 and TAR2_3 share TAR2_1's rpt_Name and the same Code_Report "114". Case_ 2 versus 3
    ''' is the only setting that tells them apart.
    ''' </summary>
    Private Sub TAR2_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_2.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานขาดงานติดต่อกัน
        frmRpt.Code_Report = "114"

        LoginTime.Ck_ReportISO("TAR2_2")
        frmRpt.Case_ = 2
        frmRpt.ShowDialog()
    End Sub

    Private Sub TAR2_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_3.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานขาดงานติดต่อกัน
        frmRpt.Code_Report = "114"

        LoginTime.Ck_ReportISO("TAR2_3")
        frmRpt.Case_ = 3
        frmRpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' No Code_Report is set here, so FrmReport keeps its default for that property. Case_ 1111 is
    ''' the only selector besides rpt_Name.
    ''' </summary>
    Private Sub TAR2_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_4.Click

        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการลาสะสม

        LoginTime.Ck_ReportISO("TAR2_4")
        frmRpt.Case_ = 1111
        frmRpt.ShowDialog()

    End Sub

    ''' <summary>
    ''' From here on, Code_Report is a numeric string rather than the menu code, while Ck_ReportISO
    ''' still receives the menu code ("TAR2_5").
    ''' </summary>
    Private Sub TAR2_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_5.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานสรุปผลการมาทำงาน
        frmRpt.Code_Report = "116"

        LoginTime.Ck_ReportISO("TAR2_5")
        frmRpt.Case_ = 1
        frmRpt.ShowDialog()
    End Sub
    ''' <summary>
    ''' Code_Report is assigned after Ck_ReportISO here. Both are still set before ShowDialog.
    ''' </summary>
    Private Sub TAR2_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_6.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานสาย_ออกก่อน

        LoginTime.Ck_ReportISO("TAR2_6")
        frmRpt.Code_Report = "119"
        frmRpt.ShowDialog()
    End Sub

    Private Sub TAR2_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_7.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการลางาน
        frmRpt.Code_Report = "120"

        LoginTime.Ck_ReportISO("TAR2_7")
        
        frmRpt.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shares rpt_Name with TAR2_4 but adds Code_Report "127" and Case_ 8.
    ''' </summary>
    Private Sub TAR2_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR2_8.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการลาสะสม
        frmRpt.Code_Report = "127"

        LoginTime.Ck_ReportISO("TAR2_8")
        frmRpt.Case_ = 8
        frmRpt.ShowDialog()

    End Sub

    Private Sub TAR3_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR3_1.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการมาปฏิบัติงาน
        frmRpt.Code_Report = "134"

        LoginTime.Ck_ReportISO("TAR3_1")
        frmRpt.Case_ = 1
        frmRpt.ShowDialog()
    End Sub

    Private Sub TAR3_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR3_2.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.เปอร์เซ็นต์การมาทำงานของพนักงานรายบุคคล

        LoginTime.Ck_ReportISO("TAR3_2")
        frmRpt.Code_Report = "135"
        frmRpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Case_ 5 is used only by this handler in this file.
    ''' </summary>
    Private Sub TAR4_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_1.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
        frmRpt.Code_Report = "151"
        LoginTime.Ck_ReportISO("TAR4_1")
        frmRpt.Case_ = 5
        frmRpt.ShowDialog()
    End Sub

    Private Sub TAR4_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_2.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานข้อมูลหลังประมวลผลแยกตามวัน
        frmRpt.Code_Report = "158"

        LoginTime.Ck_ReportISO("TAR4_2")
        frmRpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Code_Report "1890" is shared with TAR5_5 and TAR5_6. The three handlers differ only in
    ''' Case_: 51112 here, 5111 and 5112 there.
    ''' </summary>
    Private Sub TAR4_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR4_3.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        frmRpt.Case_ = 51112
        frmRpt.Code_Report = "1890"
        LoginTime.Ck_ReportISO("TAR4_3")
        frmRpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' TAR5_1, TAR5_2 and TAR5_3 use the same rpt_Name as the "1890" group but have their own
    ''' codes, 170, 171 and 173, with Case_ 2, 1 and 51.
    ''' </summary>
    Private Sub TAR5_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_1.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        frmRpt.Code_Report = "170"
        frmRpt.Case_ = 2
        LoginTime.Ck_ReportISO("TAR5_1")
        frmRpt.ShowDialog()
    End Sub

    Private Sub TAR5_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_2.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        frmRpt.Code_Report = "171"
        frmRpt.Case_ = 1
        LoginTime.Ck_ReportISO("TAR5_2")
        frmRpt.ShowDialog()
    End Sub

    Private Sub TAR5_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_3.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        frmRpt.Code_Report = "173"
        frmRpt.Case_ = 51
        LoginTime.Ck_ReportISO("TAR5_3")
        frmRpt.ShowDialog()
    End Sub

    Private Sub TAR5_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_4.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานตรวจสอบการทำโอที
        frmRpt.Code_Report = "183"
        LoginTime.Ck_ReportISO("TAR5_4")
        frmRpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same rpt_Name and Code_Report as TAR4_3. The report is selected by Case_ 5111.
    ''' </summary>
    Private Sub TAR5_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_5.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        frmRpt.Case_ = 5111
        frmRpt.Code_Report = "1890"

        LoginTime.Ck_ReportISO("TAR5_5")
        frmRpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same as TAR5_5 except Case_ 5112.
    ''' </summary>
    Private Sub TAR5_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_6.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานการทำโอทีแยกตามรหัส
        frmRpt.Case_ = 5112
        frmRpt.Code_Report = "1890"

        LoginTime.Ck_ReportISO("TAR5_6")
        frmRpt.ShowDialog()
    End Sub

    Private Sub TAR5_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR5_7.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานโอทีตกเบิก
        frmRpt.Code_Report = "190"

        LoginTime.Ck_ReportISO("TAR5_7")
        frmRpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' Case_ is set after Ck_ReportISO here and before it in TAR6_2. Both orders still precede
    ''' ShowDialog.
    ''' </summary>
    Private Sub TAR6_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR6_1.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามพนักงาน
        frmRpt.Code_Report = "192"
        
        LoginTime.Ck_ReportISO("TAR6_1")
        frmRpt.Case_ = 1
        frmRpt.ShowDialog()

    End Sub

    ''' <summary>
    ''' TAR6_2 and TAR6_3 share an rpt_Name. They differ by Code_Report, "194" versus "196", and by
    ''' Case_, 1 versus 2.
    ''' </summary>
    Private Sub TAR6_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR6_2.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        frmRpt.Code_Report = "194"

        frmRpt.Case_ = 1
        LoginTime.Ck_ReportISO("TAR6_2")
        frmRpt.ShowDialog()
    End Sub

    Private Sub TAR6_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAR6_3.Click
        Dim frmRpt As New FrmReport
        frmRpt.rpt_Name = Report_Name.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน
        frmRpt.Code_Report = "196"

        frmRpt.Case_ = 2
        LoginTime.Ck_ReportISO("TAR6_3")
        frmRpt.ShowDialog()
    End Sub

   

End Class
