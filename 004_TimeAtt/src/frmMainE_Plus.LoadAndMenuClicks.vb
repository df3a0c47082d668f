' Sets up and runs the main MDI window of the time-attendance program. The Load handler loads the
' user's menu and report rights and titles the window, then picks a background and switches each
' menu and report item on or off. Those choices come from the rights, from the database-type code
' and from the program-type flag, and Load may then show a notification window and record a hotel
' setting. Each click handler after it opens one form or report: some as MDI children filling this
' window, others as modal dialogs, and report items through a shared report form. TA48 and TA49
' are filled during Load and handed to the notification window, so LoadNotification relies on Load
' having read those two rights first.
Imports System.Data.OleDb
Imports System.Data
Partial Public Class frmMainE_Plus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the main window for the logged-in user. Rights are applied first, and the edition and
    ''' installation-type overrides come after them. The order matters because later blocks
    ''' overwrite earlier ones, and the Ck_TypeProgram_Telrovik_Hotel = 3 block runs last, so it has the
    ''' final say on every item it touches.
    ''' </summary>
    Private Sub frmMainTelrovik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CkEditMoney, Menu_ByUser and Report_ByUser are all called here under the "TA" prefix for
        ' the logged-in user id, ahead of every Menu_View and Report_View lookup further down.
        LoginTime.CkEditMoney()
        Menu_ByUser("TA", LoginTime.L_IDUser)
        Report_ByUser("TA", LoginTime.L_IDUser)

        ' The title suffix is the company code in brackets followed by the Thai or English company
        ' name, chosen by Lang. For example, code 01 with English name X ends the title with "
        ' [01]  X". The suffix is appended to TMsg.ระบบเวลา itself, so any later use of that text
        ' also carries it.
        ObmevikLang()
        If Lang = "T" Then
            TMsg.ระบบเวลา = TMsg.ระบบเวลา & " [" & LoginTime.CompanyCode & "]  " & LoginTime.CompanyT & ""
        Else
            TMsg.ระบบเวลา = TMsg.ระบบเวลา & " [" & LoginTime.CompanyCode & "]  " & LoginTime.CompanyE & ""
        End If

        Me.Text = TMsg.ระบบเวลา
        ' Database type 3 stretches an image across this form's own background and shows TA4_10
        ' and TA4_11. Every other type opens a frmBackgroung child that fills the MDI area and
        ' hides those two items. A program-type flag outside 0 to 3 leaves that child's picture as
        ' frmBackgroung sets it.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 3 Then
            Me.BackgroundImage = My.Resources.Tiger_e_RM_TimeAttendanceLotus
            TA4_10.Visible = True
            TA4_11.Visible = True
        Else

            Dim c As New frmBackgroung
            c.MdiParent = Me
            If Ck_TypeProgram_Telrovik_Hotel = 0 Then
                c.PictureBox1.Image = My.Resources.Tiger_e_HR_TimeAttendance
            End If
            If Ck_TypeProgram_Telrovik_Hotel = 1 Then
                c.PictureBox1.Image = My.Resources.TimeAttendance_for_Hotel
            End If
            If Ck_TypeProgram_Telrovik_Hotel = 2 Then
                c.PictureBox1.Image = My.Resources.Tiger_e_HR_TimeAttendance
            End If
            If Ck_TypeProgram_Telrovik_Hotel = 3 Then
                c.PictureBox1.Image = My.Resources.Tiger_e_HR_TimeAttendancePlus
            End If
            c.Dock = DockStyle.Fill
            c.Show()
            ' DoEvents lets pending window messages, such as painting the new background child, be
            ' processed before the long run of visibility lookups below.
            Application.DoEvents()
            TA4_10.Visible = False
            TA4_11.Visible = False
        End If

        ' These items are tied to single database types. TA4_12 is switched on only for type 4,
        ' and TAR_ZaltaDex, MNMileria and MN_LandaVel are hidden unless the type is 5, 7 or 8
        ' respectively. No rights lookup below touches them, so in the other cases they keep their
        ' designer visibility.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
            TA4_12.Visible = True

        End If

        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase <> 5 Then

            TAR_ZaltaDex.Visible = False

        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase <> 7 Then
            MNMileria.Visible = False
        End If

        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase <> 8 Then
            MN_LandaVel.Visible = False
        End If
        Me.BackgroundImageLayout = ImageLayout.Stretch
        ' Each item's visibility comes straight from the user's right for the code of the same
        ' name. Parent and child items are decided independently, so a child can be set visible
        ' while its parent is hidden.
        TA1.Visible = Menu_View("TA1")
        TA1_1.Visible = Menu_View("TA1_1")
        TA1_2.Visible = Menu_View("TA1_2")
        TA1_3.Visible = Menu_View("TA1_3")
        TA1_3_1.Visible = Menu_View("TA1_3_1")
        TA1_3_2.Visible = Menu_View("TA1_3_2")
        TA1_4.Visible = Menu_View("TA1_4")
        TA1_5.Visible = Menu_View("TA1_5")
        TA1_5_1.Visible = Menu_View("TA1_5_1")
        TA1_5_2.Visible = Menu_View("TA1_5_2")
        TA1_5_3.Visible = Menu_View("TA1_5_3")
        TA1_5_4.Visible = Menu_View("TA1_5_4")
        TA1_6.Visible = Menu_View("TA1_6")
        TA1_6_1.Visible = Menu_View("TA1_6_1")
        TA1_6_2.Visible = Menu_View("TA1_6_2")
        TA1_6_3.Visible = Menu_View("TA1_6_3")
        TA1_6_4.Visible = Menu_View("TA1_6_4")
        TA1_6_5.Visible = Menu_View("TA1_6_5")
        TA1_7.Visible = Menu_View("TA1_7")
        TA2.Visible = Menu_View("TA2")
        TA2_1.Visible = Menu_View("TA2_1")
        TA2_2.Visible = Menu_View("TA2_2")
        TA2_3.Visible = Menu_View("TA2_3")
        TA2_4.Visible = Menu_View("TA2_4")
        TA2_5.Visible = Menu_View("TA2_5")
        TA2_6.Visible = Menu_View("TA2_6")
        TA2_7.Visible = Menu_View("TA2_7")
        TA2_8.Visible = Menu_View("TA2_8")
       
        TA4.Visible = Menu_View("TA4")
        TA4_1.Visible = Menu_View("TA4_1")
        TA4_2.Visible = Menu_View("TA4_2")
        TA4_3.Visible = Menu_View("TA4_3")
        TA4_4.Visible = Menu_View("TA4_4")
        TA4_4_1.Visible = Menu_View("TA4_4_1")
        TA4_4_2.Visible = Menu_View("TA4_4_2")
        TA4_5.Visible = Menu_View("TA4_5")
        TA4_6.Visible = Menu_View("TA4_6")
        TA4_7.Visible = Menu_View("TA4_7")
        ' The TA4_8 and TA4_9 rights are also kept in the fields TA48 and TA49, because
        ' LoadNotification later passes them to the Notification window. The type-3 block further
        ' down changes these menu items' visibility without changing the fields.
        TA48 = Menu_View("TA4_8")
        TA49 = Menu_View("TA4_9")
        TA4_8.Visible = TA48
        TA4_9.Visible = TA49

        TA5.Visible = Menu_View("TA5")
        TA5_1.Visible = Menu_View("TA5_1")
        TA5_2.Visible = Menu_View("TA5_2")
        TA5_3.Visible = Menu_View("TA5_3")
        TA5_4.Visible = Menu_View("TA5_4")
        TA5_5.Visible = Menu_View("TA5_5")
        TA5_6.Visible = Menu_View("TA5_6")
        TA5_7.Visible = Menu_View("TA5_7")
        TA5_8.Visible = Menu_View("TA5_8")
        TA5_9.Visible = Menu_View("TA5_9")

        ' Report items follow the same one-to-one naming through Report_View, so an item TARn_m
        ' follows the report right coded TARn_m.
        TAR1.Visible = Report_View("TAR1")
        TAR1_1.Visible = Report_View("TAR1_1")
        TAR1_2.Visible = Report_View("TAR1_2")
        TAR1_3.Visible = Report_View("TAR1_3")
        TAR2.Visible = Report_View("TAR2")
        TAR2_1.Visible = Report_View("TAR2_1")
        TAR2_2.Visible = Report_View("TAR2_2")
        TAR2_3.Visible = Report_View("TAR2_3")
        TAR2_4.Visible = Report_View("TAR2_4")
        TAR2_5.Visible = Report_View("TAR2_5")
        TAR2_6.Visible = Report_View("TAR2_6")
        TAR2_7.Visible = Report_View("TAR2_7")

        TAR2_8.Visible = Report_View("TAR2_8")
        TAR2_9.Visible = Report_View("TAR2_9")

        TAR3.Visible = Report_View("TAR3")
        TAR3_1.Visible = Report_View("TAR3_1")
        TAR3_2.Visible = Report_View("TAR3_2")
        TAR4.Visible = Report_View("TAR4")
        TAR4_1.Visible = Report_View("TAR4_1")
        TAR4_2.Visible = Report_View("TAR4_2")
        TAR4_3.Visible = Report_View("TAR4_3")
        TAR5.Visible = Report_View("TAR5")
        TAR5_1.Visible = Report_View("TAR5_1")
        TAR5_2.Visible = Report_View("TAR5_2")
        TAR5_3.Visible = Report_View("TAR5_3")
        TAR5_4.Visible = Report_View("TAR5_4")
        TAR5_5.Visible = Report_View("TAR5_5")
        TAR5_6.Visible = Report_View("TAR5_6")
        TAR5_7.Visible = Report_View("TAR5_7")

        TAR6.Visible = Report_View("TAR6")
        TAR6_1.Visible = Report_View("TAR6_1")
        TAR6_2.Visible = Report_View("TAR6_2")
        TAR6_3.Visible = Report_View("TAR6_3")
        TAR6_4.Visible = Report_View("TAR6_4")
        TAR7.Visible = Report_View("TAR7")
        TAR8.Visible = Report_View("TAR8")
        TAR8_1.Visible = Report_View("TAR8_1")
        TAR8_2.Visible = Report_View("TAR8_2")
        TAR8_3.Visible = Report_View("TAR8_3")
        TAR8_4.Visible = Report_View("TAR8_4")

        TAR9.Visible = Report_View("TAR9")
        TAR9_1.Visible = Report_View("TAR9_1")
        TAR9_2.Visible = Report_View("TAR9_2")
        TAR9_3.Visible = Report_View("TAR9_3")
        TAR9_4.Visible = Report_View("TAR9_4")
        TAR10.Visible = Report_View("TAR10")
        TAR10_1.Visible = Report_View("TAR10_1")
        TAR10_2.Visible = Report_View("TAR10_2")
        TAR10_3.Visible = Report_View("TAR10_3")
        TAR10_4.Visible = Report_View("TAR10_4")
        TAR10_5.Visible = Report_View("TAR10_5")
        TAR10_6.Visible = Report_View("TAR10_6")
        TAR11.Visible = Report_View("TAR11")

        TAR12.Visible = Report_View("TAR12")
        TAR13.Visible = Report_View("TAR13")
        TAR14.Visible = Report_View("TAR14")
        TAR15.Visible = Report_View("TAR15")

        TAR15_1.Visible = Report_View("TAR15_1")
        TAR15_2.Visible = Report_View("TAR15_2")
        TAR15_3.Visible = Report_View("TAR15_3")
        TAR15_4.Visible = Report_View("TAR15_4")
        TAR15_5.Visible = Report_View("TAR15_5")
        TAR15_6.Visible = Report_View("TAR15_6")
        TAR15_7.Visible = Report_View("TAR15_7")
        TAR15_8.Visible = Report_View("TAR15_8")
        TAR15_9.Visible = Report_View("TAR15_9")
        TAR15_10.Visible = Report_View("TAR15_10")

        ' ckLase_Update runs once all rights-based visibility is set and before the type-specific
        ' overrides below.
        CkAlert.ckLase_Update()

        ' From here on, overrides for specific database types force items on or off regardless of
        ' the rights set above. TAR2_10 and TAR2_11 get no rights lookup anywhere in Load, so type
        ' 9 is the only case in this method that switches them on.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 9 Then
            TAR2_9.Visible = True
            TAR2_10.Visible = True
            TAR2_11.Visible = True
        End If

        ' For type 14, TA2_9 follows LoginTime.S_ckMoney rather than a right. The items that open
        ' frmProcessMonth and frmAfterProcessMonth are hidden even when the user has rights to
        ' them.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 14 Then
            If LoginTime.S_ckMoney = True Then
                TA2_9.Visible = True
            Else
                TA2_9.Visible = False
            End If


            TA2_7.Visible = False
            TA2_8.Visible = False
        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 17 Then
            ' For type 17, TA4_15 follows its own right, and WelnoVioChangeHoliday_Global is
            ' called with False only when that right is granted.
            Dim t_TA4_15_ As Boolean = Menu_View("TA4_15")
            TA4_15.Visible = t_TA4_15_
            If t_TA4_15_ = True Then
                CkAlert.WelnoVioChangeHoliday_Global(False)
            End If

        End If


        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 24 Then
            TA4_4_3.Visible = True
            TA4_4_4.Visible = True
            TAR4_15.Visible = True
        End If

        ' Program-type flag 1 adds rights-based visibility for a set of extra menu and report
        ' items. TA4_17 here is driven by the report right TAR4_17 rather than a menu right.
        If Ck_TypeProgram_Telrovik_Hotel = 1 Then

            TA4_13.Visible = Menu_View("TA4_13")
            TAR10_7.Visible = Report_View("TAR10_7")

            TA4_14.Visible = Menu_View("TA4_14")

            TAR9_5.Visible = Report_View("TAR9_5")
            TAR4_4.Visible = Report_View("TAR4_4")
            TAR4_5.Visible = Report_View("TAR4_5")
            TAR4_6.Visible = Report_View("TAR4_6")
            TAR4_7.Visible = Report_View("TAR4_7")
            TAR4_8.Visible = Report_View("TAR4_8")
            TAR4_9.Visible = Report_View("TAR4_9")
            TAR4_10.Visible = Report_View("TAR4_10")

            TAR4_11.Visible = Report_View("TAR4_11")
            TAR4_12.Visible = Report_View("TAR4_12")
            TAR4_13.Visible = Report_View("TAR4_13")
            TAR4_14.Visible = Report_View("TAR4_14")
            TA4_17.Visible = Report_View("TAR4_17")

            ' These four LoginTime flags are set in memory for the session, while
            ' UpdateEtigerHotel writes the hotel setting to the configuration table.
            LoginTime.Type_LeaveOT = 1
            LoginTime.Type_Leave4_20TR = 1
            LoginTime.Type_OpenOTHoTel = 1
            LoginTime.Type_ckHreal = 1
            UpdateEtigerHotel()

        End If

        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 33 Then
            TAR5_8.Visible = True
        End If


        ' Type 37 forces TAR16 and TA2_10 on. Type 45 below instead starts TA2_10 hidden and shows
        ' it only when the user's own right allows it.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 37 Then
            TAR16.Visible = True
            TA2_10.Visible = True
        End If

        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 22 Then
            TA4_18.Visible = True
        End If

        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 45 Then
            TA2_10.Visible = False
            ' The item text is changed even when the item ends up hidden.
            TA2_10.Text = "สรุปผลวันทำงาน/Export"

            ' The right is read straight from the ckMenu table of ds_TableMenu_ByUser rather than
            ' through Menu_View. An empty table or a missing TA2_10 row leaves the item hidden. A
            ' ckView value that CBool cannot convert, such as DBNull, throws and is caught, which
            ' also hides the item.
            If ds_TableMenu_ByUser.Tables("ckMenu").Rows.Count > 0 Then

                Dim r() As DataRow = ds_TableMenu_ByUser.Tables("ckMenu").Select("Menu_Code='TA2_10'")
                If r.Length > 0 Then
                    Try
                        TA2_10.Visible = CBool(r(0).Item("ckView"))
                    Catch ex As Exception
                        TA2_10.Visible = False
                    End Try


                End If


            End If
        End If

        ' LoadNotification runs after TA48 and TA49 are set and before the flag 2 and flag 3
        ' overrides, so those overrides do not change what the notification window receives.
        LoadNotification()

        ' Flag 2 hides a fixed list of report items and two TA5 items after all the rights and
        ' type overrides above, so none of those settings can bring them back.
        If Ck_TypeProgram_Telrovik_Hotel = 2 Then
            TAR2_2.Visible = False
            TAR2_3.Visible = False
            TAR2_4.Visible = False
            TAR2_8.Visible = False

            TAR5_4.Visible = False
            TAR5_7.Visible = False
            TAR5_5.Visible = False
            TAR6_2.Visible = False
            TAR6_3.Visible = False
            TAR10_3.Visible = False
            TAR15_3.Visible = False

            TA5_4.Visible = False
            TA5_7.Visible = False

        End If

        If Ck_TypeProgram_Telrovik_Hotel = 3 Then

            TA1_3_1.Visible = False
            TA1_3_2.Visible = False 'นำเข้าการลา

            TA1_5_4.Visible = False
            TA1_6_5.Visible = False 'นำเข้าเวลาทำงาน

            TA1_7.Visible = False 'เปลี่ยนวันหยุด

            TA2_3.Visible = False 'Add TimeGroup 

            TAR2_3.Visible = False
            TAR2_9.Visible = False
            TAR3_1.Visible = False
            TAR3_2.Visible = False
            TAR5_3.Visible = False

            TAR5_5.Visible = False
            TAR5_6.Visible = False
            TAR5_7.Visible = False
            TAR5_8.Visible = False
            TAR6_2.Visible = False

            TAR6_1.Visible = False
            ' The TAR6_3 and TAR15_2 captions in this block are switched by LoginTime.Lang, which
            ' is a separate check from the Lang used for the window title.
            If LoginTime.Lang = "E" Then
                TAR6_3.Text = "Payroll summary report by employee"
            Else
                TAR6_3.Text = "รายงานสรุปยอดส่งเงินเดือน"
            End If
            TAR7.Visible = False
            TAR8_4.Visible = False

            TAR9_3.Visible = False
            TAR10_2.Visible = False

            TAR10_3.Visible = False
            TAR10_5.Visible = False
            TAR10_7.Visible = False

            TAR10_8.Visible = False
            TAR12.Visible = False
            TAR15_3.Visible = False
            TAR15_4.Visible = False
            If LoginTime.Lang = "E" Then
                TAR15_2.Text = "Shiftwork setting Report"
            Else
                TAR15_2.Text = "รายงานการตั้งค่ากะงาน"
            End If

            TA4_7.Visible = False

            TA4_18.Visible = False

            TA4_16.Visible = False


            TA5_4.Visible = False
            TA5_6.Visible = False

            TA5_5.Visible = False
            TA5_3.Visible = False 'สถานะINOUT
            ' TA4_8, TA4_9, TA4_17 and TA2_6 first follow LoginTime.Ck_CaseWeb: 1 shows them and
            ' any other value hides them. The two lines after this hide TA4_9 and TA4_17 in both
            ' cases, so only TA4_8 and TA2_6 end up depending on Ck_CaseWeb.
            If LoginTime.Ck_CaseWeb = 1 Then
                TA4_8.Visible = True
                TA4_9.Visible = True
                TA4_17.Visible = True
                TA2_6.Visible = True
            Else
                TA4_8.Visible = False
                TA4_9.Visible = False
                TA4_17.Visible = False
                TA2_6.Visible = False
            End If
            TA4_9.Visible = False
            TA4_17.Visible = False
            
            ' When ck_TypeWorkplaze is 1, TAR6_5 and TA1_6_5 are shown again. TA1_6_5 was hidden
            ' earlier in this same block, so this check must stay after that line to take effect.
            If ck_TypeWorkplaze = 1 Then
                TAR6_5.Visible = True
                TA1_6_5.Visible = True
            End If


        End If


    End Sub

    ''' <summary>
    ''' Shows the Notification window only when ADM_CkProgram has no row with ProCode TACKAler for
    ''' the current user id; any matching row suppresses it. The window receives the TA4_8 and TA4_9
    ''' rights saved in TA48 and TA49, so calling this before Load sets them would pass whatever
    ''' those fields held before.
    ''' </summary>
    Sub LoadNotification()
        Dim ds As New DataSet
        Dim cMydata As New Mydata(adoConn, "", "")
        ' sqlStr is not declared in this method, so this assignment overwrites a variable that is
        ' visible beyond it.
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='TACKAler'  and  UserID = " & LoginTime.L_IDUser
        cMydata.GetDataset(ds, sqlStr, "ADM_CkProgram", False)
        ' The empty Then branch is the case where a row already exists; only the Else path creates
        ' and shows the window.
        If ds.Tables("ADM_CkProgram").Rows.Count > 0 Then
        Else
            Dim NT = New Notification()

            NT.TA4_8 = TA48
            NT.TA4_9 = TA49
            NT.Show()
        End If


    End Sub

    ''' <summary>
    ''' Sets Type_ETiger_for_Hotel to 1 on every row of TAM_ConfigProgramTime, since the UPDATE has
    ''' no WHERE clause. The update runs inside a transaction that is committed after the statement
    ''' executes. Any exception from these steps is caught with nothing done, so Load continues
    ''' either way.
    ''' </summary>
    Sub UpdateEtigerHotel()

        Try
            ' The connExecute calls follow the sequence BeginTransaction, set sqlStr,
            ' cmdConnection, Transaction, ExecuteNonQuery, Commit. cExecute and cmdsqlStr are not
            ' local, so this method replaces whatever they held.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "  Update TAM_ConfigProgramTime  set Type_ETiger_for_Hotel =1 "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception

        End Try
       
    End Sub

    ''' <summary>
    ''' Each click creates a new form instance, so repeated clicks open several copies. MDI children
    ''' are docked to fill the window, and setting Dock after Show, as here, or before Show, as in
    ''' some handlers below, gives the same final layout.
    ''' </summary>
    Private Sub TA1_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_1.Click
        Dim From As New frmTmpEmp
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' frmSearchPersonAll gets no MDI parent and is shown modeless, so it opens as a separate
    ''' top-level window beside the main one.
    ''' </summary>
    Private Sub TA1_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_2.Click
        Dim From As New frmSearchPersonAll
        From.Show()

    End Sub

    Private Sub TA1_3_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_3_1.Click
        Dim From As New frmTmpLeave
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Import-style items open as modal dialogs, so the main window is blocked until the dialog
    ''' closes.
    ''' </summary>
    Private Sub TA1_3_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_3_2.Click
        Dim From As New frmImportLeaveHistory
        From.ShowDialog()

    End Sub
  
    Private Sub TA1_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_4.Click
        Dim From As New frmLeaveForm
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    Private Sub TA1_5_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_5_1.Click
        Dim From As New frmOTNormal
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    Private Sub TA1_5_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_5_2.Click
        Dim From As New frmOTSpecial
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub
    
    Private Sub TA1_5_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_5_3.Click
        Dim From As New frmOTAuto
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    Private Sub TA1_5_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_5_4.Click
        Dim From As New frmLoadOTPeriod
        From.ShowDialog()

    End Sub
   
    Private Sub TA1_6_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_6_1.Click
        Dim From As New frmsetShift
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    Private Sub TA1_6_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_6_2.Click
        Dim From As New frmObmevikShift
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    Private Sub TA1_6_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_6_3.Click
        Dim From As New frmsetShifttemplate
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' This handler is named for TA1_6_4 but is wired to TA1_6_5.Click, so the TA1_6_5 item opens
    ''' frmLoadShiftformText. TA1_6_4 is handled by TA1_6_4_Click_1 further down.
    ''' </summary>
    Private Sub TA1_6_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_6_5.Click
        Dim From As New frmLoadShiftformText
        From.ShowDialog()

    End Sub

    Private Sub TA1_7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_7.Click
        Dim From As New frmSelectPersonHoliday
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    Private Sub TA2_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA2_1.Click
        Dim From As New frmImportTime
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    Private Sub TA2_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA2_2.Click
        Dim From As New frmBeforeProcess
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub
    Private Sub TA2_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA2_3.Click
        Dim From As New frmAddTimeGroup
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub
    Private Sub TA2_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA2_4.Click
        Dim From As New frmProcessDay
        From.ShowDialog()

    End Sub

    
    Private Sub TA2_5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA2_5.Click
        Dim From As New frmAfterProcessDay
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub
 
    Private Sub TA2_6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA2_6.Click
        Dim From As New frmWelnovioOTLeave
        From.MdiParent = Me
        From.Dock = DockStyle.Fill
        From.Show()
    End Sub

   
    Private Sub TA2_7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA2_7.Click
        Dim From As New frmProcessMonth
        From.ShowDialog()

    End Sub

    Private Sub TA2_8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA2_8.Click
        Dim From As New frmAfterProcessMonth
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub


    ''' <summary>
    ''' frmtoolsconfig is docked to the left edge of the MDI area instead of filling it.
    ''' </summary>
    Private Sub TA5_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA5_1.Click
        Dim from As New frmtoolsconfig
        from.MdiParent = Me
        from.Show()
        from.Dock = DockStyle.Left
    End Sub

    Private Sub TA5_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA5_2.Click
        Dim From As New Frm_MLeave
        From.ShowDialog()

    End Sub

    Private Sub TA5_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA5_3.Click
        Dim From As New frmAddStatusInOut
        From.ShowDialog()

    End Sub
    
    Private Sub TA5_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA5_4.Click
        Dim From As New frmpoint
        From.ShowDialog()

    End Sub

    Private Sub TA5_5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA5_5.Click
        Dim From As New frmCopyShiftToNewCompany
        From.ShowDialog()
    End Sub

    Private Sub TA5_6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA5_6.Click
        Dim From As New frmTestISOREport
        From.ShowDialog()
    End Sub

    Private Sub TA5_7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA5_7.Click
        Dim From As New frmConfigProcessTime
        From.ShowDialog()

    End Sub

    Private Sub TA5_8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA5_8.Click
        Dim From As New LogFile
        From.ShowDialog()
    End Sub

    Private Sub TA5_9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA5_9.Click
        Dim From As New FrmAbout_Telrovik
        From.ShowDialog()
    End Sub

    Private Sub TA4_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_1.Click
        Dim From As New frmChangePassword
        From.ShowDialog()

    End Sub


    Private Sub TA4_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_2.Click
        Dim From As New frmDiligent
        From.MdiParent = Me
        From.Dock = DockStyle.Fill
        From.Show()


    End Sub

    Private Sub TA4_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_3.Click
        Dim From As New frmsetSpecial
        From.ShowDialog()

    End Sub
    Private Sub TA4_4_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_4_1.Click
        Dim From As New FrmSummer
        From.MdiParent = Me
        From.Dock = DockStyle.Fill
        From.Show()

    End Sub

    Private Sub TA4_4_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_4_2.Click
        Dim From As New frmImportSummer
        From.ShowDialog()

    End Sub

    Private Sub TA4_5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_5.Click
        Dim From As New frmExcel
        From.ShowDialog()

    End Sub

    Private Sub TA4_6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_6.Click
        Dim From As New frmToolDel
        From.ShowDialog()

    End Sub

    ''' <summary>
    ''' case_ is assigned before ShowDialog, because the dialog runs inside that call until it
    ''' closes.
    ''' </summary>
    Private Sub TA4_7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_7.Click
        Dim From As New frmExportTxtTopayrollVB6
        From.case_ = 0
        From.ShowDialog()

    End Sub

    ''' <summary>
    ''' TA4_8 and TA4_9 open no form of their own; each calls a CkAlert routine directly. In the
    ''' flag-3 setup they are visible only when Ck_CaseWeb allows it, and TA4_9 not at all.
    ''' </summary>
    Private Sub TA4_8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_8.Click
        CkAlert.WelnoVioLeave(True, "", 1, True)
    End Sub

    Private Sub TA4_9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA4_9.Click
        CkAlert.CkWEBOT(True, "", 0, True)
    End Sub
    ''' <summary>
    ''' The End statement stops the whole application at once, without raising the normal
    ''' form-closing events.
    ''' </summary>
    Private Sub TA1_9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_9.Click
        End
    End Sub

    Private Sub TA1_6_4_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles TA1_6_4.Click
        Dim From As New frmsetShiftGroup
        From.MdiParent = Me
        From.Show()

        From.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Each report item opens a new modal FrmReport after setting the report name, the item's own
    ''' code and a case number. TAR1_1 and TAR1_3 share one report name and differ only by code and
    ''' by case 1 versus 4.
    ''' </summary>
    Private Sub TAR1_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TAR1_1.Click
        Dim n As New FrmReport
        n.rpt_Name = Report_Name.รายงานข้อมูลดิบ
        n.Code_Report = "TAR1_1"
        n.Case_ = 1
        n.ShowDialog()
    End Sub

    Private Sub TAR1_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TAR1_2.Click
        Dim n As New FrmReport
        n.rpt_Name = Report_Name.รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร
        n.Code_Report = "TAR1_2"
        n.Case_ = 1
        n.ShowDialog()
    End Sub

    Private Sub TAR1_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TAR1_3.Click
        Dim n As New FrmReport
        n.rpt_Name = Report_Name.รายงานข้อมูลดิบ
        n.Code_Report = "TAR1_3"
        n.Case_ = 4
        n.ShowDialog()
    End Sub

End Class
