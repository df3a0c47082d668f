' Builds the main time-attendance window when it loads, and releases the fingerprint engine when
' it closes. On load it fills ds_TableMenu_ByUser with the user's menu and report rights, and
' builds the title. It then sets the background by the database type case and
' Ck_TypeProgram_Telrovik_Hotel, and sets each menu item's Visible from Menu_View or Report_View.
' Later blocks override those results for particular type cases and program types, so the order of
' the blocks decides what the user finally sees. The update check is queued on a thread-pool
' thread and runs alongside this setup rather than before it.
Option Strict On
Option Explicit On
Imports System.Data.SqlClient
Imports System.Threading
Partial Public Class frmMainTelrovik
    Inherits Form
#Region "Load Event MainForm"
    Private Sub frmMainTelrovik_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoginTime.CkEditMoney()
        ' The two computer-name tests are complementary. On the machine with exactly that name,
        ' TypeProcess is forced and the update check is not queued. On every other machine the
        ' reverse holds.
        If My.Computer.Name = "20240329-4859" Then
            LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product
        End If
        If My.Computer.Name <> "20240329-4859" Then
            ' QueueUserWorkItem returns at once, so Load does not wait for CkUpdateprom; that
            ' method runs on a pool thread while the rest of Load continues here.
            ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf CkUpdateprom))
        End If
        '--------------Ck Menu = 1 Show Report
        Menu_ByUser("TA", CStr(LoginTime.L_IDUser))
        ' The ckReport and ckMenu tables read next are expected to be in ds_TableMenu_ByUser after
        ' these calls. If either is absent, the lookup throws and the outer Catch skips the TA3
        ' adjustment without stopping Load.
        Report_ByUser("TA", CStr(LoginTime.L_IDUser))
        Try
            ' When the user has at least one report row, the TA3 entry in ckMenu is made viewable.
            ' A missing TA3 row is added with ckView True, and an existing row has ckView set to
            ' True. Either way, ckMenu holds a viewable TA3 before TA3.Visible is assigned further
            ' down.
            If ds_TableMenu_ByUser.Tables("ckReport").Rows.Count > 0 Then
                Dim drMe() As DataRow = ds_TableMenu_ByUser.Tables("ckMenu").Select("Menu_Code='TA3'")
                If drMe.Length = 0 Then
                    Dim dNew As DataRow
                    dNew = ds_TableMenu_ByUser.Tables("ckMenu").NewRow()
                    dNew.Item("Menu_Code") = "TA3"
                    dNew.Item("ckView") = True
                    ds_TableMenu_ByUser.Tables("ckMenu").Rows.Add(dNew)
                    ' AcceptChanges marks the added row as unchanged, so the table carries no
                    ' pending insert for it.
                    ds_TableMenu_ByUser.Tables("ckMenu").AcceptChanges()
                Else
                    Try
                        ' A failure here is swallowed by the inner Catch, which leaves the row as
                        ' it was and lets Load continue.
                        drMe(0).Item("ckView") = True
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception

        End Try
        ' The suffix is written back into TMsg.ระบบเวลา itself, so that shared value keeps it
        ' after Load. Lang "T" picks CompanyT and any other value picks CompanyE. For example,
        ' with CompanyCode "A01" and Lang "T", the title becomes the original text followed by "
        ' [A01]  " and CompanyT.
        ObmevikLang()
        If Lang = "T" Then
            TMsg.ระบบเวลา = TMsg.ระบบเวลา & " [" & LoginTime.CompanyCode & "]  " & LoginTime.CompanyT
        Else
            TMsg.ระบบเวลา = TMsg.ระบบเวลา & " [" & LoginTime.CompanyCode & "]  " & LoginTime.CompanyE
        End If

        Text = TMsg.ระบบเวลา
        ' Type case 3 uses the form's own background image and shows TA4_10 and TA4_11. Every
        ' other case opens a frmBackgroung child that fills the MDI client area and hides those
        ' two items.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 3 Then
            Me.BackgroundImage = My.Resources.Tiger_e_RM_TimeAttendanceLotus
            TA4_10.Visible = True
            TA4_11.Visible = True

        Else
            Dim fMain As frmBackgroung = New frmBackgroung()
            fMain.MdiParent = Me
            ' Ck_TypeProgram_Telrovik_Hotel values 0 and 2 share one picture, and 1 and 3 each get
            ' their own. Any other value leaves the PictureBox with the image it already had.
            If Ck_TypeProgram_Telrovik_Hotel = 0 Then
                fMain.PictureBox1.Image = My.Resources.Tiger_e_HR_TimeAttendance
            End If
            If Ck_TypeProgram_Telrovik_Hotel = 1 Then
                fMain.PictureBox1.Image = My.Resources.TimeAttendance_for_Hotel
            End If
            If Ck_TypeProgram_Telrovik_Hotel = 2 Then
                fMain.PictureBox1.Image = My.Resources.Tiger_e_HR_TimeAttendance
            End If
            If Ck_TypeProgram_Telrovik_Hotel = 3 Then
                fMain.PictureBox1.Image = My.Resources.Tiger_e_HR_TimeAttendancePlus
            End If
            fMain.Dock = DockStyle.Fill
            fMain.Show()
            ' DoEvents processes pending window messages, so the child can paint before the long
            ' run of menu assignments below.
            Application.DoEvents()
            TA4_10.Visible = False
            TA4_11.Visible = False
        End If
        ' For cases other than 4, TA4_12 keeps its current visibility unless case 56 sets it
        ' later.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
            TA4_12.Visible = True
        End If
        ' These items are hidden for every case except their own. Some are shown again further
        ' down: TAR_ZaltaDex for case 57 and MNMileria for case 107.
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
        ' Each item takes its visibility from Menu_View with a code matching its own name. These
        ' lines overwrite anything set above for the same items. TA4_10, TA4_11, TA4_12,
        ' TAR_ZaltaDex, MNMileria and MN_LandaVel are not in this list, so their earlier settings
        ' survive.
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
        TA3.Visible = Menu_View("TA3")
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
        ' The TA4_8 and TA4_9 results are kept in the TA48 and TA49 fields as well as applied to
        ' the items.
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
        ' Report items follow the same pattern through Report_View. Each item is set once in this
        ' run, so the order within the list does not matter.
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
        TAR5_10.Visible = Report_View("TAR5_10")
        TAR5_11.Visible = Report_View("TAR5_11")
        CkAlert.ckLase_Update()
        ' From here on, type-case blocks set items directly, whatever Menu_View or Report_View
        ' returned. For example, case 9 shows TAR2_9 even when the user has no right to it.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 9 Then
            TAR2_9.Visible = True
            TAR2_10.Visible = True
            TAR2_11.Visible = True
        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 14 Then
            '-------------ck Money-----------------------
            If LoginTime.S_ckMoney = True Then
                TA2_9.Visible = True
            Else
                TA2_9.Visible = False
            End If
            TA2_7.Visible = False
            TA2_8.Visible = False '----Att Weekly
        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 17 Then
            ' For case 17, TA4_15 follows its menu right.
            ' CkAlert.WelnoVioChangeHoliday_Global(False) is called only when that right is
            ' granted.
            Dim ckHoliday As Boolean = Menu_View("TA4_15")
            TA4_15.Visible = ckHoliday
            If ckHoliday Then
                CkAlert.WelnoVioChangeHoliday_Global(False)
            End If
        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 24 Then
            TA4_4_3.Visible = True
            TA4_4_4.Visible = True
            TAR4_15.Visible = True
        End If
        ' Program type 1 applies rights for its extra items and sets four LoginTime type flags to
        ' 1. Only then does UpdateEtigerHotel run, so it runs with those flags already set.
        If Ck_TypeProgram_Telrovik_Hotel = 1 Then '------Hotel------------------------
            TA4_13.Visible = Menu_View("TA4_13")
            TAR10_7.Visible = Report_View("TAR10_7")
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
            LoginTime.Type_LeaveOT = 1
            LoginTime.Type_Leave4_20TR = 1
            LoginTime.Type_OpenOTHoTel = 1  '-----OT
            LoginTime.Type_ckHreal = 1
            UpdateEtigerHotel()
        End If

        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 33 Then
            TAR5_8.Visible = True
        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 37 Then
            TAR16.Visible = True
            TA2_10.Visible = True
        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 22 Then
            TA4_18.Visible = True
        End If
        ' Case 45 starts with TA2_10 hidden and renamed, then shows it only when the ckMenu row
        ' for TA2_10 has ckView true. A missing row keeps it hidden. A ckView value CBool cannot
        ' convert, such as DBNull, raises an exception that the Catch turns into hidden.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 45 Then
            '-------------------------------ตัด Report Time
            TA2_10.Visible = False
            TA2_10.Text = "สรุปผลวันทำงาน/Export"
            If ds_TableMenu_ByUser.Tables("ckMenu").Rows.Count > 0 Then
                Dim drView() As DataRow
                drView = ds_TableMenu_ByUser.Tables("ckMenu").Select("Menu_Code='TA2_10'") '---MNU_View
                If drView.Length > 0 Then
                    Try
                        TA2_10.Visible = CBool(drView(0).Item("ckView"))
                    Catch ex As Exception
                        TA2_10.Visible = False
                    End Try

                End If
            End If
        End If
        ' LoadNotification runs after the type-case overrides and before the program-type 2 and 3
        ' blocks.
        LoadNotification()
        ' Program types 2 and 3 run after all earlier settings, so their hides win over both
        ' rights and type cases. For example, case 33 with program type 3 ends with TAR5_8 hidden.
        If Ck_TypeProgram_Telrovik_Hotel = 2 Then '-----Hotel----------------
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
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then '-----Smart Salary + Att----------------
            TA1_3_1.Visible = False
            TA1_3_2.Visible = False
            TA1_5_4.Visible = False
            TA1_6_5.Visible = False
            TA1_7.Visible = False
            TA2_3.Visible = False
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
            ' LoginTime.Lang "E" gets the English caption, and any other value gets the Thai one.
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
            TA5_3.Visible = False
        End If
        ' For case 56, TA4_12 is renamed and follows S_ckMoney, and TA4_13 is renamed and always
        ' shown.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 56 Then
            TA4_12.Text = "หนังสือสัญญาจ้าง"
            If LoginTime.S_ckMoney = False Then
                TA4_12.Visible = False
            Else
                TA4_12.Visible = True
            End If
            TA4_13.Visible = True
            TA4_13.Text = "ประเมินทดลองงาน"
        End If
        ' Case 57 shows TAR_ZaltaDex again after the earlier test hid it for every case other than
        ' 5.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 57 Then
            TAR4_15.Visible = True
            TAR_ZaltaDex.Visible = True
        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 62 Then
            TAR5_9.Text = Report_Name.รายงานตรวจสอบการขอโอที
            TAR5_9.Visible = True
        End If
        ' Case 107 shows MNMileria again after the earlier test hid it for every case other than
        ' 7. Case 78 also sets Type_Shutdown75 to 1 besides showing TA1_10. Other values leave
        ' these items as they are.
        Select Case LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase
            Case 73
                TAR9_6.Visible = True
            Case 78
                LoginTime.Type_Shutdown75 = 1
                TA1_10.Visible = True
            Case 107
                MNMileria.Visible = True
                MNMileria.Text = "รายงานสรุปประจำเดือน"
            Case 95
                TA2_10.Text = "สถิติการลาส่งออกเป็น Excel"
                TA2_10.Visible = True
            Case 110
                TA1_5_5.Visible = True

        End Select
        ' Cases 62 and 79 both show TAR5_9 but give it different captions.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 79 Then
            TAR5_9.Visible = True
            TAR5_9.Text = "รายงานการทำโอที"
        End If
        ' mnuReport6 is only ever shown here, never hidden, so when CkTimeinout_OT is not 1 it
        ' keeps its current visibility.
        If LoginTime.CkTimeinout_OT = 1 Then
            mnuReport6.Visible = True
        End If
        ' These flags are set to 1 for every login. The hotel block's Type_LeaveOT = 1 therefore
        ' makes no difference to the final value.
        LoginTime.CkLeaveOTSTD = 1
        LoginTime.Type_LeaveOT = 1
        ' TA4_14 is set from its right only after all type blocks. TA4_4_5 follows
        ' ckLORBETOR_Summer for every case and program type.
        TA4_14.Visible = Menu_View("TA4_14")
        If LoginTime.ckLORBETOR_Summer = True Then
            TA4_4_5.Visible = True
        Else
            TA4_4_5.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' The fingerprint engine is released only when the login form is a frmLogin_Telrovik; other login
    ''' form types are left alone. Any exception is ignored so that closing is never interrupted.
    ''' </summary>
    Private Sub frmMainTelrovik_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' TypeOf ... Is yields False when fLogin is Nothing, so no cast or Dispose is
            ' attempted in that case.
            If TypeOf ModulBut.fLogin Is frmLogin_Telrovik Then
                DirectCast(ModulBut.fLogin, frmLogin_Telrovik).ZKFPEngX1.Dispose()
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region


    ''' <summary>
    ''' The start-up check for a newer program, run on a pool thread. No file tells where a newer
    ''' program is published, so it finds none; the database upgrade offer (CkAlert.ckLase_Update)
    ''' is made separately.
    ''' </summary>
    Private Sub CkUpdateprom(ByVal state As Object)
    End Sub
End Class
