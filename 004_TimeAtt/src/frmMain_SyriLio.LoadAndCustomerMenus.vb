' Decides, each time the main form loads, which menu and toolbar items this installation and user
' can see, and sets a number of login-wide flags that other screens read. Almost every rule is
' keyed on M_Declared.LoginTime.TypeProcess. Pay-related items are further gated by S_ckMoney,
' CkEditMoney or a per-user row in ADM_ckProgram. The rules run top to bottom and many set
' LoginTime flags that later rules read, so the order of the blocks matters, and the last
' assignment to an item's Visible or Text is the one the user sees. After the named process codes,
' a Select Case on TypeProcess minus 21 handles a further set of codes, and a few global flags are
' applied at the very end.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.IO
Imports UtilityClass
Imports Microsoft.Win32

Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load event entry point. All of the work happens in LoadMain, so the same rules apply whether
    ''' they are reached from Load or from a direct call to the Public LoadMain.
    ''' </summary>
    Private Sub frmMain_SyriLio_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadMain()
    End Sub

    ''' <summary>
    ''' Produces no return value. Its result is the Visible and Text state of the form's items plus
    ''' the LoginTime flags it writes. Because blocks overlap, a later block can undo an earlier
    ''' one. For example, item 212 is shown for TypeProcess 14, 26, 28 and 30, then hidden for
    ''' everything except 28, then shown again for 29. It therefore ends visible only for 28 and 29.
    ''' </summary>
    Public Sub LoadMain()
        ' These eight items start hidden so that each one appears only where a later block sets it
        ' True. Item 122, for instance, ends visible for TypeProcess 11, 48, 50, 71 and 75, for
        ' the P194 constant, and for TypeProcess 375 through the Select case 354.
        CommandBarButtonItem379.Visible = False
        CommandBarButtonItem299.Visible = False
        CommandBarButtonItem122.Visible = False
        CommandBarButtonItem352.Visible = False
        CommandBarButtonItem351.Visible = False
        MTWorkcenter1.Visible = False
        CommandBarButtonItem366.Visible = False
        CommandBarButtonItem367.Visible = False
        ' ShowMenu runs before every TypeProcess rule. Any Visible or Text it sets on an item is
        ' overwritten by a later assignment here to the same item.
        ShowMenu()

        ' Runs before any LoginTime flag in this method is changed, so it sees the flags as they
        ' stood at login.
        CkAlert.ckLase_Update()

        ' Code 243 switches on three LoginTime flags before anything reads them. Later checks use
        ' Type_OpenOTHoTel to keep item 150 and show MTImportOTLeave. They use Type_LeaveOT to
        ' show item 339, and Type_Leave4_20TR to pick item 339's caption and to show
        ' ToolStripMenuItem42. Moving this block lower would make those checks miss the flags.
        If M_Declared.LoginTime.TypeProcess = 243 Then
            M_Declared.LoginTime.Type_OpenOTHoTel = 1
            M_Declared.LoginTime.Type_Leave4_20TR = 1
            M_Declared.LoginTime.Type_LeaveOT = 1
        End If
        ' For code 40, both holiday alert routines are called once during load with False.
        If M_Declared.LoginTime.TypeProcess = 40 Then
            CkAlert.WelnoVioChangeHoliday_Global(False)
            CkAlert.WelnoVioCompensateHoliday_Global(False)
        End If
        ' Code 6 runs RSP during load. The empty Else has no effect.
        If M_Declared.LoginTime.TypeProcess = 6 Then
            RSP()
        Else
        End If
        ' Item 157 is hidden for everything except the BELMETEC constant. Codes 49 and 51 show it
        ' again later with their own captions.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P18_BELMETEC Then
            CommandBarButtonItem157.Visible = False
        End If

        ' Same condition as the previous block, applied to item 227 alone.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P18_BELMETEC Then
            CommandBarButtonItem227.Visible = False
        End If

        ' Item 115 survives only for code 5.
        If M_Declared.LoginTime.TypeProcess <> 5 Then

            CommandBarButtonItem115.Visible = False

        End If

        ' These five items belong to code 4. Code 223 later shows item 92 again with a new
        ' caption.
        If M_Declared.LoginTime.TypeProcess <> 4 Then

            CommandBarButtonItem98.Visible = False
            CommandBarButtonItem92.Visible = False
            CommandBarButtonItem94.Visible = False
            CommandBarButtonItem152.Visible = False
            CommandBarButtonItem100.Visible = False

        End If

        ' Item 113 survives only for code 2.
        If M_Declared.LoginTime.TypeProcess <> 2 Then

            CommandBarButtonItem113.Visible = False

        End If

        ' Item 122 was hidden at the top of the method. Codes 11, 50, 48, 71 and 75 each set it
        ' True again.
        If M_Declared.LoginTime.TypeProcess = 11 Then

            CommandBarButtonItem122.Visible = True
        End If
        ' Item 352 was hidden at the top of the method. Codes 74 and 195 bring it back, and 195
        ' also gives it a caption.
        If M_Declared.LoginTime.TypeProcess = 74 Then
            CommandBarButtonItem352.Visible = True
        End If
        ' Item 125 is hidden unconditionally. Nothing later in this method shows it.
        CommandBarButtonItem125.Visible = False
        ' Item 126 appears when the installation is a Type_CaseProgram 1 build, or when the code
        ' is the P15 constant, 27 or 121. The plain Or evaluates every comparison, which here only
        ' costs the extra reads.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA _
            Or M_Declared.LoginTime.TypeProcess = 27 Or M_Declared.LoginTime.TypeProcess = 121 Then
            CommandBarButtonItem126.Visible = True
        Else
            CommandBarButtonItem126.Visible = False
        End If
        ' Items 201 and 216 start from code 25 here. Codes 34, 41 and 215 later show item 201
        ' again with other captions, and code 41 does the same for item 216.
        If M_Declared.LoginTime.TypeProcess = 25 Then
            CommandBarButtonItem201.Visible = True
            CommandBarButtonItem216.Visible = True
        Else
            CommandBarButtonItem201.Visible = False
            CommandBarButtonItem216.Visible = False
        End If

        ' Item 151 is hidden unconditionally and never shown again in this method.
        CommandBarButtonItem151.Visible = False
        ' Item 150 depends on Type_OpenOTHoTel, which code 243 has already set. Codes 80, 97 and
        ' 21 show it again further down.
        If M_Declared.LoginTime.Type_OpenOTHoTel <> 1 Then

            CommandBarButtonItem150.Visible = False

        End If
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P15_CYTATRA Then
            CommandBarButtonItem158.Visible = False

        End If
        ' The same process codes that show item 126 above, minus the Type_CaseProgram case, also
        ' give it this Thai caption.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or M_Declared.LoginTime.TypeProcess = 27 Or M_Declared.LoginTime.TypeProcess = 121 Then
            CommandBarButtonItem126.Text = "ปัดเศษเวลาการทำงาน "
        End If
        ' Item 143 disappears when automatic summer-leave handling is off (flag value 0). Any
        ' other value leaves it as it was.
        If M_Declared.LoginTime.Type_LeavesummerAuto = 0 Then
            CommandBarButtonItem143.Visible = False
        End If
        ' First of several rules on items 202 and 212. The code-28 rule below hides item 212 again
        ' for 14, 26 and 30, so here only item 202 keeps its visibility for those codes.
        If M_Declared.LoginTime.TypeProcess = 26 Or M_Declared.LoginTime.TypeProcess = 14 _
            Or M_Declared.LoginTime.TypeProcess = 28 Or M_Declared.LoginTime.TypeProcess = 30 Then

            CommandBarButtonItem202.Visible = True
            CommandBarButtonItem212.Visible = True

        Else
            CommandBarButtonItem202.Visible = False
            CommandBarButtonItem212.Visible = False
        End If

        ' Item 465 is kept for code 26 here. It can reappear for TypeProcess 138 and 341 through
        ' the Select near the end.
        If M_Declared.LoginTime.TypeProcess = 26 Then
            CommandBarButtonItem465.Visible = True
        Else
            CommandBarButtonItem465.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess <> 23 Then
            CommandBarButtonItem199.Visible = False
            CommandBarButtonItem206.Visible = False
        End If

        ' Hides item 212 for every code except 28. This cancels the showing done above for 14, 26
        ' and 30, while code 29 restores it just below.
        If M_Declared.LoginTime.TypeProcess <> 28 Then
            CommandBarButtonItem211.Visible = False
            CommandBarButtonItem212.Visible = False
            CommandBarButtonItem403.Visible = False
            CommandBarButtonItem404.Visible = False

        End If
        ' Code 29 re-shows items 202 and 212 after the code-28 rule hid 212, and relabels item
        ' 212.
        If M_Declared.LoginTime.TypeProcess = 29 Then
            CommandBarButtonItem212.Text = "ตั้งค่ากะที่ได้เงินพิเศษ(ค่า 3G2S)"

            CommandBarButtonItem202.Visible = True
            CommandBarButtonItem212.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 32 Then
            CommandBarButtonItem202.Visible = True
        End If
        ' Code 30 keeps items 239 to 245, but items 239 and 245 also require S_ckMoney. Example:
        ' code 30 with S_ckMoney False leaves only items 240 and 241 from this group.
        If M_Declared.LoginTime.TypeProcess <> 30 Then
            CommandBarButtonItem239.Visible = False
            CommandBarButtonItem240.Visible = False
            CommandBarButtonItem241.Visible = False
            CommandBarButtonItem245.Visible = False

        Else
            If M_Declared.LoginTime.S_ckMoney <> True Then
                CommandBarButtonItem239.Visible = False
                CommandBarButtonItem245.Visible = False
            End If
        End If

        ' Code 10 shows four items, then removes the two pay items (244 and 247) when S_ckMoney is
        ' not True. Item 246 is only hidden here, in the Else branch.
        If M_Declared.LoginTime.TypeProcess = 10 Then
            CommandBarButtonItem243.Visible = True
            CommandBarButtonItem244.Visible = True
            CommandBarButtonItem247.Visible = True
            CommandBarButtonItem298.Visible = True
            If M_Declared.LoginTime.S_ckMoney <> True Then
                CommandBarButtonItem244.Visible = False
                CommandBarButtonItem247.Visible = False
            End If

        Else
            CommandBarButtonItem243.Visible = False
            CommandBarButtonItem244.Visible = False
            CommandBarButtonItem246.Visible = False
            CommandBarButtonItem247.Visible = False
            CommandBarButtonItem298.Visible = False

        End If
        ' For the P38 constant, two OT behaviour flags are switched on so later screens apply
        ' them. Nothing in this method reads them.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Then
            M_Declared.LoginTime.Type_ckOTNew = 1
            M_Declared.LoginTime.Type_OpenOTAutoBeforce_Holiday = 1
        End If
        If M_Declared.LoginTime.TypeProcess = 35 Then
            CommandBarButtonItem202.Visible = True

        End If

        ' Item 257 stays only for code 14.
        If M_Declared.LoginTime.TypeProcess <> 14 Then
            CommandBarButtonItem257.Visible = False
        End If
        ' Items 259 and 260 need a Type_CaseProgram 1 build. Codes 53, 169 and 240 show item 259
        ' again later with their own captions.
        If M_Declared.LoginTime.Type_CaseProgram <> 1 Then
            CommandBarButtonItem259.Visible = False
            CommandBarButtonItem260.Visible = False
        End If
        ' Code 34 reuses item 201 under its own caption, after the code-25 rule hid it. The empty
        ' Else changes nothing.
        If M_Declared.LoginTime.TypeProcess = 34 Then
            CommandBarButtonItem201.Visible = True
            CommandBarButtonItem201.Text = "ค่าเหนื่อย"

        Else
        End If
        ' For the P21 constant, items 375 and 243 are shown and 243 is relabelled. The
        ' code-27/P15/121 rule further down hides item 375 again unless the code is one of those
        ' three, so any final showing comes from later rules such as Select case 0.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            CommandBarButtonItem375.Visible = True
            CommandBarButtonItem243.Visible = True
            CommandBarButtonItem243.Text = "การคำนวนโบนัส ทนาอาหาร"
        Else
            CommandBarButtonItem314.Visible = False
            CommandBarButtonItem393.Visible = False
            CommandBarButtonItem394.Visible = False
        End If
        ' The empty Then keeps item 266 as it stood for code 31. Every other code hides it, and
        ' the RENVIVEX_Endless constant shows it again later.
        If M_Declared.LoginTime.TypeProcess = 31 Then

        Else
            CommandBarButtonItem266.Visible = False
        End If
        ' Same pattern as the code-31 rule: item 268 is left alone only for code 44.
        If M_Declared.LoginTime.TypeProcess = 44 Then

        Else
            CommandBarButtonItem268.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P24_Brilanix_Zenranix Then
            CommandBarButtonItem269.Visible = True
        Else
            CommandBarButtonItem269.Visible = False
        End If
        ' Codes 45 and 76 show item 299. Every other code loses this group of six items. Codes 64,
        ' 186, 256, 272 and 273 and several Select cases later show item 273 again.
        If M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Then
            CommandBarButtonItem299.Visible = True
        Else
            CommandBarButtonItem270.Visible = False
            CommandBarButtonItem273.Visible = False
            CommandBarButtonItem272.Visible = False
            CommandBarButtonItem335.Visible = False
            CommandBarButtonItem334.Visible = False
            CommandBarButtonItem331.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess = 47 Then

            CommandBarButtonItem93.Text = "รายงานวันทำงาน Contoso"

        End If

        ' For 41, item 328 also needs S_ckMoney, and GALRAVIO1 and GALRAVIO2 each need their own
        ' ADM_ckProgram grant.
        If M_Declared.LoginTime.TypeProcess <> 41 Then
            ' Item 277 is also shown later by code 14 and by any code that sets Type_Shutdown75.
            ' This hiding therefore holds only when neither applies.
            CommandBarButtonItem277.Visible = False
            CommandBarButtonItem328.Visible = False
        Else
            If M_Declared.LoginTime.S_ckMoney <> True Then
                CommandBarButtonItem328.Visible = False
            End If
            ' Code 41 shows item 367, which was hidden at the top of the method, and reuses item
            ' 201 with its own caption.
            CommandBarButtonItem367.Visible = True
            CommandBarButtonItem201.Visible = True
            CommandBarButtonItem201.Text = "คำนวณเงินค่าตำแหน่ง"

            ' A local DataSet and data helper are used for the two grant lookups. Both queries
            ' fill the same table name, ADM_Program.
            Dim dsum As New DataSet
            Dim sql As New Mydata(ModulClass.adoConn, "", "")

            ' Looks for an ADM_ckProgram row with ProCode TAMMI1 for the logged-in user name.
            ' Replace doubles every single quote, so a user name containing an apostrophe stays
            ' inside one SQL string literal.
            sqlStr = "SELECT  ADM_ckProgram.UserID  FROM  ADM_User INNER JOIN ADM_ckProgram ON " & _
                         " ADM_User.ID_User = ADM_ckProgram.UserID   Where ADM_ckProgram.ProCode='TAMMI1'  and  ADM_User.UserName ='" & Replace(M_Declared.LoginTime.L_User, "'", "''") & "'"
            sql.GetDataset(dsum, sqlStr, "ADM_Program", False)
            ' Any matching row counts as a grant. With zero rows GALRAVIO1 is hidden, whatever
            ' ShowMenu set.
            If dsum.Tables("ADM_Program").Rows.Count > 0 Then
                GALRAVIO1.Visible = True
            Else
                GALRAVIO1.Visible = False
            End If
            ' Clears the rows left by the TAMMI1 query, so the next count reflects only TAMMI2
            ' rows in the reused table. Any exception here is ignored and the second query still
            ' runs.
            Try
                dsum.Tables("ADM_Program").Rows.Clear()
            Catch ex As Exception

            End Try
            ' Same lookup for ProCode TAMMI2, which decides GALRAVIO2 on its own. A user can hold
            ' either grant, both or neither.
            sqlStr = "SELECT  ADM_ckProgram.UserID  FROM  ADM_User INNER JOIN ADM_ckProgram ON " & _
                           " ADM_User.ID_User = ADM_ckProgram.UserID   Where ADM_ckProgram.ProCode='TAMMI2'  and  ADM_User.UserName ='" & Replace(M_Declared.LoginTime.L_User, "'", "''") & "'"
            sql.GetDataset(dsum, sqlStr, "ADM_Program", False)
            If dsum.Tables("ADM_Program").Rows.Count > 0 Then
                GALRAVIO2.Visible = True
            Else
                GALRAVIO2.Visible = False
            End If
            ' Code 41 also switches on maternity-leave handling for the session.
            M_Declared.LoginTime.Typ_Maternity_leave = 1

        End If

        If M_Declared.LoginTime.TypeProcess = 49 Then
            CommandBarButtonItem157.Visible = True
            CommandBarButtonItem157.Text = "Export Text SAP"
        End If
        If M_Declared.LoginTime.TypeProcess = 50 Then
            CommandBarButtonItem122.Visible = True

        End If
        ' Code 51 keeps items 283 and 285 and re-shows item 157 under an export caption. Its
        ' further items are added in a second code-51 block near the end.
        If M_Declared.LoginTime.TypeProcess <> 51 Then
            CommandBarButtonItem283.Visible = False
            CommandBarButtonItem285.Visible = False
        Else
            CommandBarButtonItem157.Visible = True
            CommandBarButtonItem157.Text = "Export Data To Excel"
            CommandBarButtonItem202.Visible = True
        End If
        ' Code 53 reuses item 259 with its own caption. Every other code hides items 288, 313 and
        ' 434, which several later rules show again with new captions.
        If M_Declared.LoginTime.TypeProcess = 53 Then
            CommandBarButtonItem259.Visible = True
            CommandBarButtonItem259.Text = "กำหนดวันทำงานต่อเดือน"
        Else
            CommandBarButtonItem288.Visible = False
            CommandBarButtonItem313.Visible = False
            CommandBarButtonItem434.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = 14 Then
            CommandBarButtonItem277.Visible = True
        End If

        ' Code 57 re-shows item 299 (otherwise kept only for 45 and 76) together with item 112.
        If M_Declared.LoginTime.TypeProcess <> 57 Then
            CommandBarButtonItem295.Visible = False
            CommandBarButtonItem112.Visible = False

        Else
            CommandBarButtonItem299.Visible = True
            CommandBarButtonItem112.Visible = True
        End If

        ' Code 48 swaps two items out and shows items 122 and 351, which were hidden at the top.
        ' Item 351 is shown later only by the P15 constant and TypeProcess 341.
        If M_Declared.LoginTime.TypeProcess = 48 Then
            CommandBarButtonItem156.Visible = False
            CommandBarButtonItem122.Visible = True
            CommandBarButtonItem122.Text = "โอที+ชั่วโมงการทำงาน  รวมไม่เกิน/สัปดาห์ (จันทร์ -อาทิตย์)"
            CommandBarButtonItem351.Visible = True
            CommandBarButtonItem230.Visible = False
        Else
            CommandBarButtonItem413.Visible = False
            CommandBarButtonItem466.Visible = False
        End If

        ' Item 333 stays only for code 55. Type_CaseProgram builds with code 240 and the
        ' LANLENEX_OTON constant show it again later.
        If M_Declared.LoginTime.TypeProcess <> 55 Then
            CommandBarButtonItem333.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess = 63 Then
            CommandBarButtonItem202.Visible = True
            CommandBarButtonItem435.Visible = True
        Else
            CommandBarButtonItem338.Visible = False
            CommandBarButtonItem435.Visible = False
        End If
        ' Eight items are kept only for the P15 constant. Item 320 alone is shown again for
        ' TypeProcess 291 through Select case 270.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P15_CYTATRA Then
            CommandBarButtonItem320.Visible = False
            CommandBarButtonItem325.Visible = False
            CommandBarButtonItem326.Visible = False
            CommandBarButtonItem321.Visible = False
            CommandBarButtonItem322.Visible = False
            CommandBarButtonItem323.Visible = False
            CommandBarButtonItem324.Visible = False
            CommandBarButtonItem336.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            CommandBarButtonItem202.Visible = True
            ToolStripMenuItem29.Visible = True
            ExportExcel_CP.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P62_Financial Then
            CommandBarButtonItem337.Visible = False
        End If
        ' Code 92 relabels item 402 only when CompanyCode equals that exact literal. The code-92
        ' rule further down decides whether item 402 is shown at all.
        If M_Declared.LoginTime.TypeProcess = 92 Then
            If M_Declared.LoginTime.CompanyCode = "002 SKT" Then
                CommandBarButtonItem402.Text = "บันทึกเวลาทำงาน Northwind"

            End If


        End If
        ' Codes 45, 76 and 61 keep whatever state item 339 already had. Every other code ties it
        ' to Type_LeaveOT as it stands at this point. Later blocks that raise Type_LeaveOT for
        ' codes 155, 182, 221 and 285, and for the CkLeaveOTSTD flag, show item 339 themselves.
        ' Code 213 sets the flag and caption but not Visible, so for 213 item 339 keeps what this
        ' check decided.
        If M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Or M_Declared.LoginTime.TypeProcess = 61 Then

        Else
            If M_Declared.LoginTime.Type_LeaveOT = 1 Then

                CommandBarButtonItem339.Visible = True
            Else
                CommandBarButtonItem339.Visible = False
            End If
        End If

        If M_Declared.LoginTime.TypeProcess <> 70 Then
            CommandBarButtonItem193.Visible = False
            CommandBarButtonItem344.Visible = False

        End If

        If M_Declared.LoginTime.TypeProcess = 71 Then

            CommandBarButtonItem122.Visible = True
            CommandBarButtonItem345.Visible = True

        Else
            CommandBarButtonItem345.Visible = False

        End If
        If M_Declared.LoginTime.TypeProcess <> 72 Then

            CommandBarButtonItem346.Visible = False

        End If
        If M_Declared.LoginTime.TypeProcess <> 73 Then

            CommandBarButtonItem347.Visible = False
            CommandBarButtonItem455.Visible = False
            CommandBarButtonItem471.Visible = False

        Else
            CommandBarButtonItem455.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess <> 69 Then

            CommandBarButtonItem357.Visible = False
            CommandBarButtonItem371.Visible = False
            CommandBarButtonItem380.Visible = False

        End If

        ' Code 75 turns on MTWorkcenter1, three related items and item 122 with an OT-limit
        ' caption. The TypeProcess 375 Select case repeats the same set.
        If M_Declared.LoginTime.TypeProcess = 75 Then
            MTWorkcenter1.Visible = True
            CommandBarButtonItem362.Visible = True
            CommandBarButtonItem363.Visible = True
            CommandBarButtonItem364.Visible = True


            CommandBarButtonItem122.Visible = True
            CommandBarButtonItem122.Text = "โอทีรวมไม่เกิน/สัปดาห์ (จันทร์ -อาทิตย์)"
        End If
        ' Item 375 ends here visible only for 27, 121 and the P15 constant. This overrides the
        ' earlier P21 showing, and Select cases 0 and 195 (TypeProcess 21 and 216) show it again.
        If M_Declared.LoginTime.TypeProcess = 27 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or M_Declared.LoginTime.TypeProcess = 121 Then
            CommandBarButtonItem375.Visible = True
        Else
            CommandBarButtonItem375.Visible = False
        End If
        ' Code 64 keeps item 385 and re-shows item 273, which the 45/76 rule hid, under its own
        ' caption. TypeProcess 64 also matches Select case 43 near the end.
        If M_Declared.LoginTime.TypeProcess <> 64 Then
            CommandBarButtonItem385.Visible = False
        Else
            CommandBarButtonItem385.Visible = True
            CommandBarButtonItem273.Visible = True
            CommandBarButtonItem273.Text = "ตรวจสอบการทำงานต่อเนื่อง"
        End If


        ' Code 80 brings back item 150 even when Type_OpenOTHoTel hid it above.
        If M_Declared.LoginTime.TypeProcess = 80 Then
            CommandBarButtonItem150.Visible = True
        End If
        ' Codes 22 and 112 switch on shift-to-shift processing. Other codes lose item 389 unless
        ' codes 136 or 341 show it again later.
        If M_Declared.LoginTime.TypeProcess = 22 Or M_Declared.LoginTime.TypeProcess = 112 Then
            M_Declared.LoginTime.Type_Shift_To_Shift = 1
        Else
            CommandBarButtonItem389.Visible = False
        End If
        ' The caption is built from the company name held in LoginTime, so it reflects whatever
        ' name was loaded at login.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P85_Galmeno Then

            CommandBarButtonItem165.Text = "รายงานผิดปกติ  (" & M_Declared.LoginTime.Company_Name & ")"
        End If
        ' For the P82 constant, item 396 follows S_ckMoney. Every other code hides it, until the
        ' DorraVel process type or TypeProcess 306 show it again later.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then

            CommandBarButtonItem202.Visible = True
            If M_Declared.LoginTime.S_ckMoney = False Then
                CommandBarButtonItem396.Visible = False
            Else
                CommandBarButtonItem396.Visible = True
            End If
        Else
            CommandBarButtonItem396.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess <> 89 Then
            CommandBarButtonItem395.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess <> 58 Then
            CommandBarButtonItem397.Visible = False
            CommandBarButtonItem432.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess <> 90 Then
            CommandBarButtonItem132.Visible = False
            CommandBarButtonItem133.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess <> 94 Then
            CommandBarButtonItem398.Visible = False
            CommandBarButtonItem410.Visible = False
        End If
        ' ModulBut.Company.Nito is compared directly with the numeric TypeProcess. The Nito rules
        ' further down show items 444 and ToolStripMenuItem5.
        If M_Declared.LoginTime.TypeProcess <> ModulBut.Company.Nito Then
            CommandBarButtonItem401.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess <> 92 Then
            CommandBarButtonItem402.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess = 97 Then
            CommandBarButtonItem150.Visible = True
            CommandBarButtonItem150.Text = "เบี้ยเลี้ยงต่อเดือน"
        End If
        ' Codes 22 and 112 additionally get CaseLockprocessDM set, alongside the shift-to-shift
        ' flag set above.
        If M_Declared.LoginTime.TypeProcess = 22 Or M_Declared.LoginTime.TypeProcess = 112 Then
            M_Declared.LoginTime.CaseLockprocessDM = 1
        End If
        ' For the P102 constant, item 405 is shown only when Type_OpenMenu is not 1. With
        ' Type_OpenMenu 1 the empty branch leaves item 405 as ShowMenu or earlier code left it.
        ' Codes 93, 106, 66 and the P109/131 group below use the same pattern.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P102_Velranex Then
            CommandBarButtonItem405.Visible = False
        Else
            If M_Declared.LoginTime.Type_OpenMenu = 1 Then

            Else
                CommandBarButtonItem405.Visible = True
            End If

        End If
        ' Code 93 keeps items 411 and 412. Every other code hides them, but codes 245 and 307 and
        ' the CkTimeinout_OT check near the end can show them again.
        If M_Declared.LoginTime.TypeProcess = 93 Then
            If M_Declared.LoginTime.Type_OpenMenu = 1 Then

            Else
                CommandBarButtonItem202.Visible = True
            End If
        Else

            CommandBarButtonItem411.Visible = False
            CommandBarButtonItem412.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess <> 106 Then
            CommandBarButtonItem414.Visible = False
        Else
            If M_Declared.LoginTime.Type_OpenMenu = 1 Then

            Else
                CommandBarButtonItem414.Visible = True
            End If

        End If
        ' Item 415 needs both a code other than 87 and a Type_CaseProgram other than 0. Code 240
        ' sets Type_CaseProgram to 1 only later, so at this point 240 is judged on its value from
        ' login.
        If M_Declared.LoginTime.TypeProcess = 87 Or M_Declared.LoginTime.Type_CaseProgram = 0 Then
            CommandBarButtonItem415.Visible = False
        Else
            CommandBarButtonItem415.Visible = True
        End If

        ' Copies the login context into ApproveForm.Sys so the approval module works with the same
        ' process code, language, warehouse and six combo filters. CType on an integer to an enum
        ' does not check the value, so a code with no matching TypeCaseProcess member is passed
        ' through unchanged.
        ApproveForm.Sys.TypeCaseProcess = CType(M_Declared.LoginTime.TypeProcess, ApproveForm.TypeCaseProcess)
        ApproveForm.Sys.Lang = ModulClass.Lang
        ApproveForm.Sys.L_Wh = M_Declared.LoginTime.L_Wh
        ApproveForm.Sys.L_Cmb1 = M_Declared.LoginTime.L_Cmb1
        ApproveForm.Sys.L_Cmb2 = M_Declared.LoginTime.L_Cmb2
        ApproveForm.Sys.L_Cmb3 = M_Declared.LoginTime.L_Cmb3
        ApproveForm.Sys.L_Cmb4 = M_Declared.LoginTime.L_Cmb4
        ApproveForm.Sys.L_Cmb5 = M_Declared.LoginTime.L_Cmb5
        ApproveForm.Sys.L_Cmb6 = M_Declared.LoginTime.L_Cmb6

        ApproveForm.Sys.L_Cmb1E = M_Declared.LoginTime.L_Cmb1E
        ApproveForm.Sys.L_Cmb2E = M_Declared.LoginTime.L_Cmb2E
        ApproveForm.Sys.L_Cmb3E = M_Declared.LoginTime.L_Cmb3E
        ApproveForm.Sys.L_Cmb4E = M_Declared.LoginTime.L_Cmb4E
        ApproveForm.Sys.L_Cmb5E = M_Declared.LoginTime.L_Cmb5E
        ApproveForm.Sys.L_Cmb6E = M_Declared.LoginTime.L_Cmb6E

        ApproveForm.Sys.AppName = "Time"

        ' The approval module is identified by AppName Time and the numeric user ID, not the user
        ' name used by the grant queries above.
        ApproveForm.Sys.LoginUserID = M_Declared.LoginTime.L_IDUser

        If M_Declared.LoginTime.TypeProcess = 66 Then
            If M_Declared.LoginTime.Type_OpenMenu = 1 Then

            Else
                CommandBarButtonItem340.Visible = True
            End If
        Else

            CommandBarButtonItem340.Visible = False
        End If

        ' The And makes both inequalities required. Only a code that is neither the P109 constant
        ' nor 131 hides the three items. Code 124 and TypeProcess 365 show the same three items
        ' later without the Type_OpenMenu test.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P109_DORLEBEX And M_Declared.LoginTime.TypeProcess <> 131 Then


            CommandBarButtonItem416.Visible = False
            CommandBarButtonItem417.Visible = False
            CommandBarButtonItem418.Visible = False
        Else
            If M_Declared.LoginTime.Type_OpenMenu = 1 Then

            Else
                CommandBarButtonItem416.Visible = True
                CommandBarButtonItem417.Visible = True
                CommandBarButtonItem418.Visible = True

            End If

        End If
        If M_Declared.LoginTime.TypeProcess = 107 Then

        Else
            CommandBarButtonItem422.Visible = False
        End If

        ' For the P118 constant, ToolStripMenuItem49 is hidden first and shown again only with
        ' S_ckMoney, so the final state does not depend on its prior value.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P118_J8 Then

            ToolStripMenuItem49.Visible = False
            If M_Declared.LoginTime.S_ckMoney Then
                ToolStripMenuItem49.Visible = True
            End If

        Else
            CommandBarButtonItem425.Visible = False
            CommandBarButtonItem437.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess = 41 Then
            CommandBarButtonItem216.Visible = True
            CommandBarButtonItem216.Text = "รายงานเงินค่าตำแหน่ง"

        End If
        ' The P86 constant sets Type_Shutdown75. It also shows item 277 directly, although the
        ' Type_Shutdown75 check further down would show it as well.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P86_ALLALIO Then

            M_Declared.LoginTime.Type_Shutdown75 = 1
            CommandBarButtonItem277.Visible = True
        End If

        ' Item 433 stays only for code 307 here. The P15 constant, the Valleno company code, and
        ' TypeProcess 177 and 341 show it again later.
        If M_Declared.LoginTime.TypeProcess = 307 Then
            CommandBarButtonItem433.Visible = True
        Else
            CommandBarButtonItem433.Visible = False
        End If


        ' Code 117 opens frmSummerUniming modally in the middle of loading. The rest of LoadMain,
        ' including notifications and the login service, waits until the user closes that dialog.
        If M_Declared.LoginTime.TypeProcess = 117 Then
            Dim myFrm As New frmSummerUniming

            myFrm.ShowDialog()

        End If

        ' The P120 constant switches on the Type_SP flag for the session, next to item 202.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P120_DRABEMEX Then
            CommandBarButtonItem202.Visible = True
            M_Declared.LoginTime.Type_SP = 1
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then


        Else
            CommandBarButtonItem187.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = 34 Then

        Else
            CommandBarButtonItem261.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = 53 Then

        Else
            CommandBarButtonItem286.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P113_Food_51 Then

            CommandBarButtonItem438.Visible = False
            CommandBarButtonItem441.Visible = False

        End If
        If M_Declared.LoginTime.TypeProcess <> 14 Then

            CommandBarButtonItem439.Visible = False
            CommandBarButtonItem440.Visible = False
        End If
        ' Chooses the scanner menu items by substring, ignoring case. A value containing iclock
        ' shows items 443 and 461 unless it also contains tiger. Example: a value with only iclock
        ' shows both items, a value with iclock and tiger hides both, and any other value hides
        ' both.
        If ckCodeFingerSacanner.ToLower.Contains("iclock") Then

            If ckCodeFingerSacanner.ToLower.Contains("tiger") Then
                CommandBarButtonItem461.Visible = False
                CommandBarButtonItem443.Visible = False
            Else
                CommandBarButtonItem443.Visible = True
                CommandBarButtonItem461.Visible = True
            End If

        Else
            CommandBarButtonItem461.Visible = False
            CommandBarButtonItem443.Visible = False
        End If
        ' Code 17 shows item 442 only for users holding the TAPS ADM_ckProgram grant. The lookup
        ' and quote doubling follow the TAMMI1 lookup above.
        If M_Declared.LoginTime.TypeProcess = 17 Then
            Dim dsum As New DataSet
            Dim sql As New Mydata(ModulClass.adoConn, "", "")

            sqlStr = "SELECT  ADM_ckProgram.UserID  FROM  ADM_User INNER JOIN ADM_ckProgram ON " & _
                       " ADM_User.ID_User = ADM_ckProgram.UserID   Where ADM_ckProgram.ProCode='TAPS'  and  ADM_User.UserName ='" & Replace(M_Declared.LoginTime.L_User, "'", "''") & "'"
            sql.GetDataset(dsum, sqlStr, "ADM_Program", False)
            If dsum.Tables("ADM_Program").Rows.Count > 0 Then
                CommandBarButtonItem442.Visible = True
            Else
                CommandBarButtonItem442.Visible = False
            End If
        Else
            CommandBarButtonItem442.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = 115 Then

            CommandBarButtonItem202.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 124 Then
            CommandBarButtonItem416.Visible = True
            CommandBarButtonItem417.Visible = True
            CommandBarButtonItem418.Visible = True

        End If

        If M_Declared.LoginTime.TypeProcess <> 125 Then
            CommandBarButtonItem444.Visible = False
        End If

        ' Code 132 keeps item 445 only when CkEditMoney returns True. Codes 14 and 282 and
        ' TypeProcess 327 show it again later.
        If M_Declared.LoginTime.TypeProcess <> 132 Then
            CommandBarButtonItem445.Visible = False
        Else
            If CkEditMoney() = False Then
                CommandBarButtonItem445.Visible = False
            End If
        End If

        ' The Nito code brings back item 444, which the code-125 rule hid, with its own caption.
        If M_Declared.LoginTime.TypeProcess = ModulBut.Company.Nito Then
            CommandBarButtonItem444.Visible = True
            CommandBarButtonItem444.Text = "คำนวนเงินพิเศษ การทำโอที"


        End If
        ' For code 125, item 447 goes when CkEditMoney is False. For every other code, item 446
        ' goes instead. Codes 7 and 253 later show item 446 again and hide 447, 448 and 449.
        If M_Declared.LoginTime.TypeProcess = 125 Then
            If CkEditMoney() = False Then
                CommandBarButtonItem447.Visible = False
            End If

        Else
            CommandBarButtonItem446.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P135_Selnovia Then
            CommandBarButtonItem202.Visible = True

        Else
            CommandBarButtonItem450.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P133_TorroNex Then
            CommandBarButtonItem451.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P128_Apex Then
            CommandBarButtonItem452.Visible = False
        End If

        ' Code 136 keeps ToolStripMenuItem5 and item 456 and shows two more menu items.
        ' ToolStripMenuItem5 is shown again later for codes 158 and Nito and for several Select
        ' cases.
        If M_Declared.LoginTime.TypeProcess <> 136 Then
            ToolStripMenuItem5.Visible = False
            CommandBarButtonItem456.Visible = False
        Else
            ToolStripMenuItem38.Visible = True
            ToolStripMenuItem46.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess <> 122 Then
            CommandBarButtonItem457.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P137_Wing Then
            CommandBarButtonItem458.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess <> 138 Then
            CommandBarButtonItem459.Visible = False
            CommandBarButtonItem460.Visible = False
        End If
        ' TypeProcess.Dalbeza is a named enum value compared with the numeric code. When it
        ' matches, item 455, hidden for codes other than 73, is shown again.
        If M_Declared.LoginTime.TypeProcess = TypeProcess.Dalbeza Then
            CommandBarButtonItem455.Visible = True
            CommandBarButtonItem472.Visible = True
            CommandBarButtonItem473.Visible = True
        Else
            CommandBarButtonItem472.Visible = False
            CommandBarButtonItem473.Visible = False
        End If
        ' The inner test repeats the outer one, so for code 141 item 200 depends only on
        ' Ck_ShowMoneyDiligent. A value of 0 hides it and any other value leaves it unchanged.
        If M_Declared.LoginTime.TypeProcess = 141 Then
            CommandBarButtonItem202.Visible = True
            If M_Declared.LoginTime.TypeProcess = 141 Then
                If M_Declared.LoginTime.Ck_ShowMoneyDiligent = 0 Then
                    CommandBarButtonItem200.Visible = False
                End If

            End If
        End If
        ' For the Wing constant, item 172 is relabelled and ToolStripMenuItem20 is shown. Other
        ' codes lose items 468 and 470, and the P166 constant and TypeProcess 341 show item 468
        ' again.
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P137_Wing Then

            CommandBarButtonItem468.Visible = False
            CommandBarButtonItem470.Visible = False

        Else
            CommandBarButtonItem172.Text = "นำตารางกะงานเข้าจาก Excel File"
            ToolStripMenuItem20.Visible = True

        End If
        ' Items 462 to 464 stay only for code 140. The RENVIVEX_Endless constant and TypeProcess
        ' 56 and 319 show item 462 again with their own captions.
        If M_Declared.LoginTime.TypeProcess <> 140 Then

            CommandBarButtonItem462.Visible = False
            CommandBarButtonItem463.Visible = False
            CommandBarButtonItem464.Visible = False


        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P128_Apex Then

            CommandBarButtonItem455.Visible = True

        End If


        If M_Declared.LoginTime.TypeProcess <> 105 Then
            CommandBarButtonItem469.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess = 147 Then
            CommandBarButtonItem455.Visible = True

        End If

        ' Code 148 switches on Type_CalToPayrollHour. Nothing in this method reads it.
        If M_Declared.LoginTime.TypeProcess = 148 Then
            M_Declared.LoginTime.Type_CalToPayrollHour = 1

        End If
        If M_Declared.LoginTime.TypeProcess = 98 Then
            CommandBarButtonItem202.Visible = True

        End If

        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P137_Wing Then
            ToolStripMenuItem2.Visible = False

        End If
        If M_Declared.LoginTime.TypeProcess = 154 Then
            ToolStripMenuItem3.Visible = True

        End If
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P153_SelriZa Then
            ToolStripMenuItem4.Visible = False
        Else
            CommandBarButtonItem202.Visible = True
        End If
        ' Code 155 appends to item 264's existing caption and raises Type_LeaveOT and
        ' Type_OpenOTHoTel. These flags are set after the checks that read them further up, so
        ' this block shows items 339 and MTImportOTLeave directly. The later Type_OpenOTHoTel
        ' check shows MTImportOTLeave once more.
        If M_Declared.LoginTime.TypeProcess = 155 Then
            CommandBarButtonItem264.Text &= " / Export Excel OT"
            M_Declared.LoginTime.Type_LeaveOT = 1
            CommandBarButtonItem339.Visible = True
            M_Declared.LoginTime.Type_OpenOTHoTel = 1
            MTImportOTLeave.Visible = True
            ToolStripMenuItem3.Visible = True
            ToolStripMenuItem3.Text = "รายงาน สรุปการลางาน"

        End If
        If M_Declared.LoginTime.TypeProcess = 154 Then
            M_Declared.LoginTime.Type_ckHreal = 1
        End If
        ' Code 26 joins the Type_Shutdown75 group, which the check near the Select also uses to
        ' show item 277.
        If M_Declared.LoginTime.TypeProcess = 26 Then

            M_Declared.LoginTime.Type_Shutdown75 = 1
            CommandBarButtonItem277.Visible = True
            ToolStripMenuItem6.Visible = True
        End If

        If M_Declared.LoginTime.TypeProcess = 158 Then
            ToolStripMenuItem5.Visible = True
            ToolStripMenuItem5.Text = "Export Text File"
        End If
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P24_Brilanix_Zenranix Then
            ToolStripMenuItem7.Visible = False
        Else

        End If
        ' For the RaldaVan constant, cost-center reporting is switched on and the PNM_Cmb2 table
        ' gets an extra column.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            ToolStripMenuItem12.Visible = True
            ToolStripMenuItem8.Visible = True
            ToolStripMenuItem22.Visible = True
            MTWorkcenter1.Text = "รายงาน Work Center"
            MT_Audit4.Text = "Work center Summary Dep."
            Try

                ' Creates a new connExecute in the shared cExecute field and runs the ALTER TABLE
                ' inside a transaction on every load. Once the column exists, adding it again
                ' fails. The empty Catch ignores that failure, so loading continues and the column
                ' is left as it was.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  PNM_Cmb2  add ManchineNoforWorkCenter varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception

            End Try
            ' Ck_Costcenter 1 with iCm_Cost 2 is this installation's cost-center mode. Codes 144,
            ' DorraVel, P176, 199 and P281 use iCm_Cost 4, and several others use 3.
            M_Declared.LoginTime.Ck_Costcenter = 1
            M_Declared.LoginTime.iCm_Cost = 2

            CostCenterToolStripMenuItem.Visible = True
            MTWorkcenter1.Visible = True
            CommandBarButtonItem362.Visible = True
            If M_Declared.LoginTime.S_ckMoney = False Then

                STAToolStripMenuItem.Visible = False
                MTWorkcenter2.Visible = False
                MTWorkcenter3.Visible = False
                MT_Audit4.Visible = False

            Else
                STAToolStripMenuItem.Visible = True
                MTWorkcenter2.Visible = True
                MTWorkcenter3.Visible = True
                MT_Audit4.Visible = True
            End If
            ' Runs after the S_ckMoney branch, so STAToolStripMenuItem and item 362 end hidden
            ' whatever S_ckMoney is. S_ckMoney still decides MTWorkcenter2, MTWorkcenter3 and
            ' MT_Audit4.
            STAToolStripMenuItem.Visible = False
            CommandBarButtonItem362.Visible = False

            MT_CenRaldavan.Visible = True

        End If
        ' Code 91 shows item 455 and a set of menu items that other codes mostly never touch.
        If M_Declared.LoginTime.TypeProcess = 91 Then
            CommandBarButtonItem455.Visible = True
            Manu_TC.Visible = True
            TCMn1.Visible = True
            ToolStripMenuItem27.Visible = True
            ToolStripMenuItem28.Visible = True
            menuHolidaysetyes_no.Visible = True

        End If
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P85_Galmeno Then
            ToolStripMenuItem14.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess <> 2 Then
            CommandBarButtonItem65.Visible = False
        End If
        ' Code 169 reuses item 259 with a weekly working-hours caption, after the Type_CaseProgram
        ' rule may have hidden it.
        If M_Declared.LoginTime.TypeProcess = 169 Then
            ToolStripMenuItem18.Visible = True
            CommandBarButtonItem259.Visible = True
            CommandBarButtonItem259.Text = "กำหนดชั่วโมงการทำงาน/อาทิตย์"
        End If

        ' The P166 constant re-shows items that earlier rules hid for it: ToolStripMenuItem4 (the
        ' SelriZa rule), item 468 (the Wing rule) and item 395 (the code-89 rule).
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then
            ToolStripMenuItem4.Visible = True
            ToolStripMenuItem21.Visible = True
            ToolStripMenuItem23.Visible = True
            CommandBarButtonItem468.Visible = True
            CommandBarButtonItem468.Text = "ตรวจสอบการประมวลผลเมื่ออนุมัติใบลา"
            CommandBarButtonItem395.Visible = True
            CommandBarButtonItem395.Text = "รายงาน สำหรับ Audit"
        End If
        ' Code 168 raises Type_Leave4_20TR before the caption check for item 339 and the
        ' ToolStripMenuItem42 check read it.
        If M_Declared.LoginTime.TypeProcess = 168 Then
            M_Declared.LoginTime.Type_Leave4_20TR = 1

        End If
        If M_Declared.LoginTime.TypeProcess = 174 Then
            DRAVOFENJob.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess <> 175 Then
            ToolStripMenuItem24.Visible = False

        End If
        If M_Declared.LoginTime.TypeProcess = 172 Then
            TCMn1.Visible = True
            TCMn1.Text = "คำนวนพักร้อนกลุ่ม ประจำเดือน"
        End If
        If M_Declared.LoginTime.TypeProcess = 14 Then
            CommandBarButtonItem445.Visible = True
            CommandBarButtonItem445.Text = "โอนเงินค่าทักษะเข้าระบบเงินเดือน"
        End If
        If M_Declared.LoginTime.TypeProcess = 184 Then
            CommandBarButtonItem395.Visible = True
            CommandBarButtonItem395.Text = "รายงานสรุปการทำงาน"
        End If
        If M_Declared.LoginTime.TypeProcess = 185 Then
            M_Declared.LoginTime.Type_OpenOTAutoBeforce_Holiday = True
        End If
        ' Code 144 uses the same cost-center setup as the RaldaVan constant, with iCm_Cost 4. It
        ' does not hide STAToolStripMenuItem and item 362 afterwards, so they stay shown.
        If M_Declared.LoginTime.TypeProcess = 144 Then
            M_Declared.LoginTime.Ck_Costcenter = 1
            M_Declared.LoginTime.iCm_Cost = 4

            CostCenterToolStripMenuItem.Visible = True
            MTWorkcenter1.Visible = True
            CommandBarButtonItem362.Visible = True
            If M_Declared.LoginTime.S_ckMoney = False Then

                STAToolStripMenuItem.Visible = False
                MTWorkcenter2.Visible = False
                MTWorkcenter3.Visible = False
                MT_Audit4.Visible = False

            Else
                STAToolStripMenuItem.Visible = True
                MTWorkcenter2.Visible = True
                MTWorkcenter3.Visible = True
                MT_Audit4.Visible = True
            End If
        End If
        If M_Declared.LoginTime.TypeProcess = 187 Then
            ToolStripMenuItem26.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 189 Then
            CommandBarButtonItem200.Text = "รายงานบันทึกเวลาการทำงานประจำเดือน"
            CommandBarButtonItem200.Image = My.Resources.Resources.Modify.ToBitmap
            CommandBarButtonItem235.Text = "Leave Record"
        End If
        ' Code 188 relabels item 385, which is otherwise kept only for code 64, and shows K1 and
        ' K2 with the same image.
        If M_Declared.LoginTime.TypeProcess = 188 Then
            CommandBarButtonItem385.Text = "Report Modify"
            CommandBarButtonItem385.Visible = True
            CommandBarButtonItem386.Visible = False
            CommandBarButtonItem387.Visible = False
            K1.Visible = True
            K2.Visible = True
            K1.Image = My.Resources.Resources.Modify.ToBitmap
            K2.Image = My.Resources.Resources.Modify.ToBitmap
        End If
        If M_Declared.LoginTime.TypeProcess = 180 Then
            CommandBarButtonItem65.Visible = True
            CommandBarButtonItem65.Text = "รายงานการทำโอทีแยกตามสายรถ"

        End If

        ' Picks item 339's caption by ModulClass.Lang. Only E gives the English text, and any
        ' other value gives the Thai one. Codes 213 and 182 later replace this caption with their
        ' own.
        If M_Declared.LoginTime.Type_Leave4_20TR = 1 Then
            If ModulClass.Lang = "E" Then
                CommandBarButtonItem339.Text = "Transfer OT accumulated/Annual Holiday Collection"

            Else
                CommandBarButtonItem339.Text = "โอนโอทีสะสม / วันหยุดประจำปีสะสม"
            End If

        End If

        ' Code 195 shows a report item hidden at the top of the method, plus a block of TMZenberix
        ' items. It also calls WelnoVioSys, so that routine runs during load for this code only.
        If M_Declared.LoginTime.TypeProcess = 195 Then
            CommandBarButtonItem352.Visible = True
            CommandBarButtonItem352.Text = "รายงานสรุปวันทำงาน"
            CommandBarButtonItem353.Visible = False
            CommandBarButtonItem354.Visible = False

            TMZenberix1.Visible = True

            CommandBarButtonItem301.Visible = False
            TMZenberix5.Visible = True
            TMZenberix6.Visible = True
            ' For 195, TMZenberix2 and TMZenberix3 follow CkEditMoney. The other TMZenberix items
            ' show for every user.
            If CkEditMoney() = False Then
                TMZenberix2.Visible = False
                TMZenberix3.Visible = False
            Else
                TMZenberix2.Visible = True
                TMZenberix3.Visible = True
            End If
            DRAVOFENJob.Visible = True
            DRAVOFENJob.Text = "การคำนวนเงินเหมา หน่วยงาน"
            Call WelnoVioSys()
            CommandBarButtonItem459.Visible = True
            CommandBarButtonItem459.Text = "ข้อมูลหลังประมวลผลเงินเดือน"
            ToolStripMenuItem12.Visible = True
            ToolStripMenuItem12.Text = "ปิดงวดการประมวลผลเงินเดือน"
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P194_Sino Then
            CommandBarButtonItem122.Visible = True
            ToolStripMenuItem27.Visible = True
            ToolStripMenuItem28.Visible = True
            M_Declared.LoginTime.Type_OpenOTAutoBeforce_Holiday = 1
        End If
        ' For the DorraVel process type, the work-center caption depends on LoginTime.Lang, while
        ' the cost-center flags, items and S_ckMoney gating match the other iCm_Cost 4
        ' installations.
        If M_Declared.LoginTime.TypeProcess = Type_process.DorraVel Then
            CommandBarButtonItem434.Visible = True
            CommandBarButtonItem434.Text = "Export Excel"
            CommandBarButtonItem65.Visible = True
            If M_Declared.LoginTime.Lang = "T" Then
                CommandBarButtonItem65.Text = "รายงาน การจัดอาหาร / การขึ้นรถ"
            Else
                CommandBarButtonItem65.Text = "Provide Meal and Transportation Report"
                MTWorkcenter1.Text = "Work Center"
            End If
            M_Declared.LoginTime.Ck_Costcenter = 1
            M_Declared.LoginTime.iCm_Cost = 4
            MTWorkcenter1.Visible = True
            MTWorkcenter4.Visible = True
            If M_Declared.LoginTime.S_ckMoney = False Then

                MTWorkcenter2.Visible = False
                MTWorkcenter3.Visible = False

            Else

                MTWorkcenter2.Visible = True
                MTWorkcenter3.Visible = True
            End If
            ToolStripMenuItem27.Visible = True
            ToolStripMenuItem27.Text = "การอนุมัติรับเงินค่าความร้อน"
            saingo1.Visible = True
            CostCenterToolStripMenuItem.Visible = True
            CommandBarButtonItem396.Visible = True
            CommandBarButtonItem396.Text = "Excel จำนวนพักร้อน"
            CommandBarButtonItem395.Visible = True
            CommandBarButtonItem395.Text = "Excel สรุปวันลา"

        End If
        ' The P176 constant combines the iCm_Cost 4 setup with audit and time-entry menus. Only
        ' MTWorkcenter2, MTWorkcenter3 and MT_Audit4 depend on S_ckMoney.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            M_Declared.LoginTime.Ck_Costcenter = 1
            M_Declared.LoginTime.iCm_Cost = 4
            MTWorkcenter1.Visible = True
            If M_Declared.LoginTime.S_ckMoney = False Then

                MTWorkcenter2.Visible = False
                MTWorkcenter3.Visible = False
                MT_Audit4.Visible = False
            Else
                MTWorkcenter2.Visible = True
                MTWorkcenter3.Visible = True
                MT_Audit4.Visible = True
            End If
            CostCenterToolStripMenuItem.Visible = True
            CommandBarButtonItem283.Visible = True
            CommandBarButtonItem283.Text = "โอนต้นทุน (Work Center) ข้ามหน่วย"
            MT_Audit1.Visible = True
            MT_Audit2.Visible = True
            MT_Audit3.Visible = True

            MakeTimeToNewComapnyToolStripMenuItem.Visible = True
            MakeTimeinoutShow.Visible = True
            NTM1.Visible = True
            NTM2.Visible = True
            NTM3.Visible = True
            NumCAR.Visible = True

        End If
        ' Reads Type_OpenOTHoTel after codes 243 and 155 have set it, so both get MTImportOTLeave
        ' here as well as through their own blocks.
        If M_Declared.LoginTime.Type_OpenOTHoTel = 1 Then
            MTImportOTLeave.Visible = True
        End If
        ' The P15 constant re-shows items 433, 351 and 434, which earlier rules hid for it, and
        ' gives each its own caption.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then

            CommandBarButtonItem433.Visible = True
            CommandBarButtonItem351.Visible = True

            CommandBarButtonItem433.Text = "รายงานสรุป ชั่วโมงโอที  เกินกว่าที่กำหนด "
            CommandBarButtonItem351.Text = "รายงานสรุป ชั่วโมงการทำงาน+โอที  (Export Excel)"

            CommandBarButtonItem434.Visible = True
            CommandBarButtonItem434.Text = "Export Excel การจ่ายเบี้ยขยันประจำปี"

        End If
        If M_Declared.LoginTime.TypeProcess = 199 Then
            M_Declared.LoginTime.Ck_Costcenter = 1
            M_Declared.LoginTime.iCm_Cost = 4
            MTWorkcenter1.Visible = True
            If M_Declared.LoginTime.S_ckMoney = False Then

                MTWorkcenter2.Visible = False
                MTWorkcenter3.Visible = False

            Else

                MTWorkcenter2.Visible = True
                MTWorkcenter3.Visible = True
            End If
            CostCenterToolStripMenuItem.Visible = True

        End If

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P202_DRAVIVIO Then
            CommandBarButtonItem283.Visible = True
            CommandBarButtonItem283.Text = "ข้อมูลการทำงาน ตามหน่วยงาน"
            ToolStripMenuItem30.Visible = True
            ToolStripMenuItem35.Visible = True
            If M_Declared.LoginTime.S_ckMoney = False Then
                ToolStripMenuItem33.Visible = False
                ToolStripMenuItem34.Visible = False
            Else
                ToolStripMenuItem33.Visible = True
                ToolStripMenuItem34.Visible = True
            End If
        End If
        If M_Declared.LoginTime.TypeProcess = 197 Then
            CommandBarButtonItem434.Visible = True
            CommandBarButtonItem434.Text = "Export Data"
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P204_Soltazo Then
            ToolStripMenuItem36.Visible = True

        End If
        If M_Declared.LoginTime.TypeProcess = 206 Then
            ToolStripMenuItem37.Visible = True

        End If
        ' Code 7 keeps MJ1 and MJ2. Every other code hides them. Code 7 also brings back item 446,
        ' which the code-125 rule hid.
        If M_Declared.LoginTime.TypeProcess = 7 Then
            CommandBarButtonItem202.Visible = True
            CommandBarButtonItem446.Visible = True
            CommandBarButtonItem447.Visible = False
            CommandBarButtonItem448.Visible = False
            CommandBarButtonItem449.Visible = False
        Else
            MJ1.Visible = False
            MJ2.Visible = False
        End If

        If M_Declared.LoginTime.TypeProcess = 186 Then
            CommandBarButtonItem273.Visible = True
            CommandBarButtonItem273.Text = "การคิดเงินค่าอายุงาน"
            CommandBarButtonItem288.Visible = True
            CommandBarButtonItem288.Text = "การคิดเงินแผนก"
        End If

        ' Code 211 sets Ck_TransferCMID and a request mode of 2. The Ck_TransferCMID check below
        ' then shows its menus and adds the Cost OT caption for 211.
        If M_Declared.LoginTime.TypeProcess = 211 Then

            M_Declared.LoginTime.Ck_TransferCMID = 1
            M_Declared.LoginTime.Shift_TAM_Work_requestCMID = 2

        End If
        If M_Declared.LoginTime.TypeProcess = 213 Then
            CommandBarButtonItem414.Visible = True
            CommandBarButtonItem414.Text = "รายงานเวลาการทำงานของพนักงาน (Fabrikam)"
            CommandBarButtonItem460.Visible = True
            CommandBarButtonItem460.Text = "การจ่ายค่าวันอาทิตย์"
            M_Declared.LoginTime.Type_Shift_To_Shift = 1
            ToolStripMenuItem39.Visible = True
            MT_Import1_3.Visible = True
            ' Both this caption and item 339's caption below include entry 21 of LoginTime.Leave,
            ' so they follow whatever leave names were loaded for the session.
            MT_Import1_3.Text = "Import " & M_Declared.LoginTime.Leave(21) & " เข้าระบบ "
            M_Declared.LoginTime.Type_LeaveOT = 1
            CommandBarButtonItem339.Text = "คำนวน " & M_Declared.LoginTime.Leave(21) & " คงเหลือ "
        End If
        If M_Declared.LoginTime.TypeProcess = 161 Then
            CommandBarButtonItem455.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 215 Then
            EvvivoActing.Visible = True
            CommandBarButtonItem201.Visible = True
            CommandBarButtonItem201.Text = "คำนวนเงินค่าครองชีพ"
            CommandBarButtonItem211.Visible = True
            CommandBarButtonItem211.Text = "กำหนดค่าเงินเบี้ยเลี้ยง วันหยุดตามตำแหน่ง"
        End If
        If M_Declared.LoginTime.TypeProcess = 218 Then
            MMOT1.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 219 Then
            CommandBarButtonItem202.Visible = True

        End If

        ' Notifications load only after every menu rule above. The login service starts only when
        ' OpenCkLoginAuto is True.
        LoadNotification()
        If MClsCklogin.OpenCkLoginAuto = True Then
            MClsCklogin.StartServiceLogin()
        End If

        ' A Type_CaseProgram 1 build forces shift-to-shift processing except for code 46. Code 240
        ' sets Type_CaseProgram to 1 only later, so it reaches this check with its login value,
        ' while the Type_CaseProgram checks further down do apply to it.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            M_Declared.LoginTime.Type_Shift_To_Shift = 1
            If M_Declared.LoginTime.TypeProcess = 46 Then
                M_Declared.LoginTime.Type_Shift_To_Shift = 0
            End If
        End If
        If M_Declared.LoginTime.TypeProcess = 182 Then

            M_Declared.LoginTime.Type_LeaveOT = 1
            CommandBarButtonItem339.Visible = True
            ToolStripMenuItem40.Visible = True
            If ModulClass.Lang = "T" Then
                CommandBarButtonItem339.Text = "วันหยุดชดเชยสะสม"
            Else
                CommandBarButtonItem339.Text = "Compensate accumulated"
            End If


        End If

        If M_Declared.LoginTime.TypeProcess = Type_process.Evtelor Then
            ToolStripMenuItem41.Visible = True
        End If

        If M_Declared.LoginTime.TypeProcess = 221 Then
            M_Declared.LoginTime.Type_LeaveOT = 1
            CommandBarButtonItem339.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 227 Then
            ToolStripMenuItem44.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 223 Then
            M_Declared.LoginTime.Ck_TransferCMID = 1
            CommandBarButtonItem92.Text = "Import การตั้งค่าได้รับค่าเวร"
            CommandBarButtonItem92.Visible = True

        End If
        ' Code 240 turns on CMID transfer and marks the session as Type_CaseProgram 1. The two
        ' checks that follow then also apply to it, and the second one sets its request mode to 3.
        If M_Declared.LoginTime.TypeProcess = 240 Then
            M_Declared.LoginTime.Ck_TransferCMID = 1
            M_Declared.LoginTime.Type_CaseProgram = 1


            CommandBarButtonItem259.Visible = True
            CommandBarButtonItem259.Text = "กำหนดชั่วโมงการทำงานต่อเดือน"

            If M_Declared.LoginTime.S_ckMoney Then
                ToolStripMenuItem4.Visible = True
                ToolStripMenuItem4.Text = "การตั้งค่าโอทีเหมาจ่าย/ชั่วโมง"


            End If

            menuShowShiftWeb.Visible = True
            MenuVi.Visible = True


        End If
        ' Shared by every code that set Ck_TransferCMID above (211, 223 and 240). A request mode
        ' still at 0 becomes 2, while a non-zero value, such as the 2 set by code 211, is kept.
        If M_Declared.LoginTime.Ck_TransferCMID = 1 Then
            MTWorkcenter1.Visible = True
            If M_Declared.LoginTime.TypeProcess = 211 Then
                MT_Audit4.Visible = True
                MT_Audit4.Text = "รายงาน Cost OT"
            End If

            Mposition.Visible = True
            MT_Audit5.Visible = True
            If M_Declared.LoginTime.Shift_TAM_Work_requestCMID = 0 Then
                M_Declared.LoginTime.Shift_TAM_Work_requestCMID = 2
            End If

        End If
        If M_Declared.LoginTime.Type_Leave4_20TR = 1 Then
            ToolStripMenuItem42.Visible = True
        End If

        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            ToolStripMenuItem43.Visible = True

        End If
        If M_Declared.LoginTime.TypeProcess = 229 Then
            CommandBarButtonItem202.Visible = True

        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P230_ZALRORO Then

            M_Declared.LoginTime.CkTimeinout_OT = 1
            CommandBarButtonItem132.Visible = True
            CommandBarButtonItem132.Text = "รายงานการทำโอที แยกตามรหัสพนักงาน"

            CommandBarButtonItem395.Visible = True
            CommandBarButtonItem395.Text = "รายงานข้อมูล เวลาเข้า-ออก (Modify)"
        End If

        If M_Declared.LoginTime.TypeProcess = 51 Then
            CommandBarButtonItem340.Visible = True
            CommandBarButtonItem340.Text = "Shift and Overtime Planning Report"
            ToolStripMenuItem45.Visible = True
            CommandBarButtonItem455.Visible = True

            ToolStripMenuItem28.Visible = True

            ToolStripMenuItem35.Visible = True
            ToolStripMenuItem35.Text = "Import Excel ค่าอาหารปรับพิเศษ "

            CommandBarButtonItem416.Visible = True
            CommandBarButtonItem416.Text = "รายงานตรวจสอบพนักงานทำงานติดต่อกัน"


        End If
        If M_Declared.LoginTime.TypeProcess = 67 Then
            CostCenterToolStripMenuItem.Visible = True
            CostCenterToolStripMenuItem.Text = "กำหนดหมายเลขเครื่อง"
            CommandBarButtonItem170.Visible = True
            ToolStripMenuItem47.Visible = True


        End If
        ' Re-applies the CMID setup for all Type_CaseProgram 1 builds, which may not have passed
        ' the check above. It forces the request mode to 2, except code 240, which ends at 3.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            Mposition.Visible = True
            M_Declared.LoginTime.Ck_TransferCMID = 1
            M_Declared.LoginTime.Shift_TAM_Work_requestCMID = 2
            MTWorkcenter1.Visible = True
            MT_Audit4.Visible = True
            MT_Audit4.Text = "รายงาน Cost OT"
            MT_Audit5.Visible = True
            If M_Declared.LoginTime.TypeProcess = 240 Then
                M_Declared.LoginTime.Shift_TAM_Work_requestCMID = 3
                CommandBarButtonItem333.Visible = True
                CommandBarButtonItem333.Text = "รายงานสรุปการมาทำงาน"
            End If
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            ' The item's visibility is taken directly from the Boolean that Ck_MENU_VADE returns
            ' for menu 159 and the V flag.
            CommandBarButtonItem202.Visible = M_Declared.LoginTime.Ck_MENU_VADE("159", "V")

            CommandBarButtonItem283.Text = "จัดอาหาร Overtime"
            CommandBarButtonItem283.Visible = True
            MT_Import1_3.Visible = True
            ToolStripMenuItem48.Visible = True
            CommandBarButtonItem452.Visible = True
            CommandBarButtonItem452.Text = "รายงานการใช้คูปองอาหาร"

            CommandBarButtonItem453.Visible = False
            CommandBarButtonItem454.Visible = False

            Norrabex_Food1.Visible = True
            Norrabex_Food2.Visible = True
            Norrabex_Food3.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 136 Then
            CommandBarButtonItem389.Visible = True
            CommandBarButtonItem389.Text = "รายงานโอที"
            MenuCar.Visible = True
            ToolStripMenuItem48.Visible = True

        End If
        If M_Declared.LoginTime.TypeProcess = 142 Then
            ToolStripMenuItem48.Visible = True
        End If

        If M_Declared.LoginTime.TypeProcess = 156 Then
            M_Declared.LoginTime.CkTimeinout_OT = 1
        End If
        If M_Declared.LoginTime.TypeProcess = 235 Or M_Declared.LoginTime.TypeProcess = 236 _
            Or M_Declared.LoginTime.TypeProcess = 238 Or M_Declared.LoginTime.TypeProcess = 254 Then
            CommandBarButtonItem455.Visible = True

        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P241_Jobbyproject Then
            CostProjectName.Visible = True
        End If

        ' Uses the same local grant-lookup pattern as the TAMMI1 lookup, this time for code 244.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P244_TELTEZO Then
            Dim dsum As New DataSet
            Dim sql As New Mydata(ModulClass.adoConn, "", "")

            ' Same grant rule for ProCode TeltezoWork. It decides CostProjectName and MTWorkcenter1
            ' together. The rest of the 244 items show regardless.
            sqlStr = "SELECT  ADM_ckProgram.UserID  FROM  ADM_User INNER JOIN ADM_ckProgram ON " & _
                           " ADM_User.ID_User = ADM_ckProgram.UserID   Where ADM_ckProgram.ProCode='TeltezoWork'  and  ADM_User.UserName ='" & Replace(M_Declared.LoginTime.L_User, "'", "''") & "'"
            sql.GetDataset(dsum, sqlStr, "ADM_Program", False)
            If dsum.Tables("ADM_Program").Rows.Count > 0 Then
                CostProjectName.Visible = True
                MTWorkcenter1.Visible = True
            Else
                CostProjectName.Visible = False
                MTWorkcenter1.Visible = False
            End If
            CommandBarButtonItem439.Visible = True
            CommandBarButtonItem439.Text = "โอนข้อมูลการทำงานเข้าระบบ"

            MTWorkcenter2.Visible = True
            ' These captions are set whether the grant lookup above hid MTWorkcenter1 or not.
            MTWorkcenter1.Text = "Project Report"
            MTWorkcenter2.Text = "Work Center by Project."
            MTWorkcenter3.Visible = True
            MT_Audit5.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = 245 Then
            CommandBarButtonItem411.Visible = True

            CommandBarButtonItem202.Visible = True
            CommandBarButtonItem411.Text = "Attendance Report for Account Department"
            M_Declared.LoginTime.CkTimeinout_OT = 1

        End If
        If M_Declared.LoginTime.TypeProcess = 246 Then
            CommandBarButtonItem202.Visible = True
            M_Declared.LoginTime.Type_Shift_To_Shift = 1
            M_Declared.LoginTime.CkTimeinout_OT = 1
        End If
        If M_Declared.LoginTime.TypeProcess = 248 Then
            CommandBarButtonItem233.Visible = True

        End If
        If M_Declared.LoginTime.TypeProcess = ModulBut.Company.Nito Then
            ToolStripMenuItem5.Visible = True
            ToolStripMenuItem5.Text = "Export Time"
        End If

        ' Code 253 uses the same item-446 arrangement as code 7 and shows MJ3 to MJ5 in place of
        ' MJ1 and MJ2.
        If M_Declared.LoginTime.TypeProcess = 253 Then
            CommandBarButtonItem447.Visible = False
            CommandBarButtonItem448.Visible = False
            CommandBarButtonItem449.Visible = False
            CommandBarButtonItem446.Visible = True
            MJ3.Visible = True
            MJ4.Visible = True
            MJ5.Visible = True
        End If
        ' Sets iCm_Cost to 3 without touching Ck_Costcenter, so that flag keeps its value from
        ' login. The wage summary item 288 needs CkEditMoney.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            CostCenterToolStripMenuItem.Text = "กำหนดเลขเครื่องตาม Project"
            CostCenterToolStripMenuItem.Visible = True
            M_Declared.LoginTime.iCm_Cost = 3
            MTWorkcenter1.Text = "รายงานการทำงานตาม Project"
            MTWorkcenter1.Visible = True
            MTWorkcenter2.Visible = True
            MTWorkcenter2.Text = "Report Cost Center By Project."
            MTWorkcenter3.Visible = True

            MTWorkcenter3.Text = "Report Cost Center By Emp."
            MTWorkcenter4.Visible = True
            MTWorkcenter4.Text = "Report Cost Center By Day."
            If CkEditMoney() Then
                CommandBarButtonItem288.Visible = True
                CommandBarButtonItem288.Text = "สรุปค่าแรงพนักงาน แยกตาม Project"
            End If

        End If
        If M_Declared.LoginTime.TypeProcess = 256 Then

            CommandBarButtonItem202.Visible = True
            CommandBarButtonItem288.Visible = True
            CommandBarButtonItem288.Text = "คำนวนค่าเป้าหมายการทำงาน"
            CommandBarButtonItem455.Visible = True
            CommandBarButtonItem273.Visible = True
            CommandBarButtonItem273.Text = "คำนวนค่าครองชีพ"
            CommandBarButtonItem434.Visible = True
            CommandBarButtonItem434.Text = "เบี้ยขยันประจำปี"
            ToolStripMenuItem4.Text = "กำหนดค่า Class"
            ToolStripMenuItem4.Visible = True
        End If

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
            CommandBarButtonItem434.Visible = True
            CommandBarButtonItem434.Text = "เบี้ยขยัน"
        End If
        If M_Declared.LoginTime.TypeProcess = 197 Then
            TAMASAT1.Visible = True

        End If


        If M_Declared.LoginTime.TypeProcess = 257 Then
            M_Declared.LoginTime.CK_TypeLeaveCode = 1
            MenuVi.Text = "Import Shift 26-25 Excel"
            MenuVi.Visible = True
            Mposition.Visible = True
            Mposition.Text = "Shift schedule"
            ToolStripMenuItem44.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 263 Then
            M_Declared.LoginTime.CkTimeinout_OT = 1
            M_Declared.LoginTime.Type_Shutdown75 = 1
            CommandBarButtonItem202.Visible = True
        End If

        ' Collects every code that set Type_Shutdown75 above (the P86 constant, 26, 263, and login
        ' values) and shows item 277 for them. The Select cases below that set the flag show item
        ' 277 themselves, because this check has already run.
        If M_Declared.LoginTime.Type_Shutdown75 = 1 Then
            CommandBarButtonItem277.Visible = True
        End If

        If M_Declared.LoginTime.TypeProcess = 251 Then
            ToolStripMenuItem4.Text = "กำหนดเงิน Class Allowance"
            ToolStripMenuItem4.Visible = True

        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then
            CommandBarButtonItem266.Text = "รายงาน พิเศษ"
            CommandBarButtonItem266.Visible = True
            CommandBarButtonItem236.Text = "รายงานชั่วโมง การทำ OT"
            CommandBarButtonItem237.Text = "รายงานการมาทำงานของพนักงาน"
            ToolStripMenuItem51.Visible = True
            CommandBarButtonItem462.Visible = True
            CommandBarButtonItem462.Text = "ตั้งค่าเงินค่าอาหาร"
            MT_Import1_3.Visible = True
            MT_Import1_3.Text = "Import เงินชำนาญการ"
        End If

        If M_Declared.LoginTime.TypeProcess = 269 Then
            MProcess3.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 271 Then
            CommandBarButtonItem202.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 272 Then
            CommandBarButtonItem273.Text = "การคำนวนเบี้ยขยันตามวันทำงานจริง"
            CommandBarButtonItem273.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 273 Then
            CommandBarButtonItem273.Text = "การคำนวน " & M_Declared.LoginTime.Name_Special1 & "  /  " & M_Declared.LoginTime.Name_Special2
            CommandBarButtonItem273.Visible = True
        End If
        If M_Declared.LoginTime.TypeProcess = 274 Then
            MTWorkcenter1.Visible = True
            MTWorkcenter1.Text = "รายงานสำหรับ  Audit"
            MT_Audit1.Visible = True
            MT_Audit1.Text = "รายงานบันทึกเวลา "
            MT_Audit2.Visible = True
            MT_Audit3.Visible = True

        End If
        ' Item 205 is reset to hidden here, so the only way it ends visible is the New_work_Out
        ' constant on the next line.
        CommandBarButtonItem205.Visible = False
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            CommandBarButtonItem205.Visible = True
        End If
        ' Compares with the ModulBut.Company.Valleno enum. The item 459 caption for holiday pay
        ' also needs CkEditMoney.
        If M_Declared.LoginTime.TypeProcess = ModulBut.Company.Valleno Then
            CommandBarButtonItem433.Visible = True
            CommandBarButtonItem433.Text = "รายงานสรุปค่าล่วงเวลา"
            If CkEditMoney() Then
                CommandBarButtonItem459.Visible = True
                CommandBarButtonItem459.Text = "การคำนวนเงินพักร้อน"
            End If

        End If
        If M_Declared.LoginTime.TypeProcess = 279 Then
            CommandBarButtonItem132.Visible = True
            CommandBarButtonItem132.Text = "รายงานการทำโอที แยกตามพนักงาน ใบสรุป (ฐาน 100)"


        End If
        ' The LANLENEX_OTON constant uses iCm_Cost 3 with Ck_Costcenter 1. Its labour summary,
        ' item 288, needs CkEditMoney, as for the SYRILIN constant above.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then

            CommandBarButtonItem333.Visible = True
            CostCenterToolStripMenuItem.Text = "บันทึกโครงการ"
            CostCenterToolStripMenuItem.Visible = True
            M_Declared.LoginTime.iCm_Cost = 3
            M_Declared.LoginTime.Ck_Costcenter = 1
            MTWorkcenter1.Visible = True
            MTWorkcenter3.Visible = True
            MTWorkcenter3.Text = "รางานบันทึกเวลาการทำงาน - พนักงาน"
            If CkEditMoney() Then
                CommandBarButtonItem288.Visible = True
                CommandBarButtonItem288.Text = "สรุปค่าแรงพนักงาน แยกตาม Project"
            End If


        End If
        ' The Work Center by Project caption is set before the S_ckMoney test, so the text is in
        ' place even when the item ends hidden.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P281_NORLETOR Then
            M_Declared.LoginTime.Ck_Costcenter = 1
            M_Declared.LoginTime.iCm_Cost = 4
            MTWorkcenter1.Visible = True
            MTWorkcenter2.Text = "Work Center by Project"
            If M_Declared.LoginTime.S_ckMoney = False Then

                MTWorkcenter2.Visible = False
                MTWorkcenter3.Visible = False

            Else

                MTWorkcenter2.Visible = True
                MTWorkcenter3.Visible = True
            End If
            CommandBarButtonItem181.Visible = False
            CostProjectName.Visible = True
            CostProjectName.Text = "ตั้งค่าโครงการตามเครื่องบันทึกเวลา"

        End If
        ' Case labels are offsets, not raw process codes. Each label is TypeProcess minus 21.
        ' Example: TypeProcess 138 gives 117, so Case 117 runs for code 138, and the separate
        ' code-117 dialog block above is unrelated. Code 21 reaches Case 0, and codes below 21
        ' give negative values that match no case. Only the first matching case runs.
        Select Case M_Declared.LoginTime.TypeProcess - 21
            Case 262
                ToolStripMenuItem5.Visible = True
                ToolStripMenuItem5.Text = "Export File"

            ' Case 264 is code 285. It raises Type_LeaveOT after the checks that read it, so it
            ' shows item 339 here itself.
            Case 264

                M_Declared.LoginTime.Type_LeaveOT = 1
                CommandBarButtonItem339.Visible = True
            ' Case 265 is code 286. Items 453 and 454 are hidden so that only item 452 of that
            ' group shows, as for the New_work_Out constant.
            Case 265
                M_Declared.LoginTime.Type_Shutdown75 = 1
                CommandBarButtonItem452.Text = "รายงานตรวจสอบโอทีเปรียบเทียบเวลาบันทึกจริง"
                CommandBarButtonItem452.Visible = True
                CommandBarButtonItem453.Visible = False
                CommandBarButtonItem454.Visible = False

                CommandBarButtonItem277.Visible = True
            Case 266
                CommandBarButtonItem393.Text = "รายงานสรุปยอดส่งเงินเดือน"
                CommandBarButtonItem393.Visible = True

            ' Case 235 is code 256, which also has its own block above. That code gets both sets
            ' of changes, including item 277, because this case runs after the Type_Shutdown75
            ' check.
            Case 235
                M_Declared.LoginTime.Type_Shutdown75 = 1
                CommandBarButtonItem277.Visible = True
            Case 267
                M_Declared.LoginTime.Type_Shutdown75 = 1
                CommandBarButtonItem277.Visible = True
            Case 269
                CostCenterToolStripMenuItem.Text = "Allocate Cost"
                CostCenterToolStripMenuItem.Visible = True
                M_Declared.LoginTime.iCm_Cost = 3
            ' Case 270 is code 291. Item 320 takes the current caption of item 223.
            ' ToolStripMenuItem4 appears only with S_ckMoney.
            Case 270
                CommandBarButtonItem320.Visible = True
                CommandBarButtonItem320.Text = CommandBarButtonItem223.Text
                CommandBarButtonItem202.Visible = True
                If M_Declared.LoginTime.S_ckMoney Then
                    ToolStripMenuItem4.Visible = True
                End If

                ToolStripMenuItem40.Visible = True
                ToolStripMenuItem40.Text = "โอนค่ากะช่วงเวลาที่กำหนด เข้าระบบ"
            ' Runs for TypeProcess 21 and adds to the 21 blocks above. Item 243, shown there, is
            ' hidden again without S_ckMoney. Item 150 also needs a BrilanixCalService grant.
            Case 0
                CommandBarButtonItem375.Visible = True
                CommandBarButtonItem375.Text = "รายงานข้อมูลดิบ"
                CommandBarButtonItem273.Text = "Export Time"
                CommandBarButtonItem273.Visible = True

                ' Item 150 is shown here and then hidden again by the grant lookup below when the
                ' user lacks that grant.
                CommandBarButtonItem150.Visible = True
                CommandBarButtonItem150.Text = "Service Charge"
                M_Declared.LoginTime.Ck_Costcenter = 1
                M_Declared.LoginTime.iCm_Cost = 4

                If M_Declared.LoginTime.S_ckMoney = False Then

                    CommandBarButtonItem243.Visible = False

                End If

                Dim dsum As New DataSet
                Dim sql As New Mydata(ModulClass.adoConn, "", "")

                ' This lookup matches by numeric user ID rather than by user name. The ID is
                ' placed into the SQL text unquoted.
                sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='BrilanixCalService' " & _
                                " and  UserID = " & M_Declared.LoginTime.L_IDUser

                sql.GetDataset(dsum, sqlStr, "ADM_Program", False)

                ' Zero or fewer rows hides item 150. When rows exist, the empty Else leaves it
                ' shown.
                If dsum.Tables("ADM_Program").Rows.Count <= 0 Then
                    CommandBarButtonItem150.Visible = False
                Else
                End If


                CommandBarButtonItem394.Text = "Service Office"
            ' Case 156 is code 177. Item 433 takes the current caption of item 377, so it shows
            ' whatever ShowMenu or earlier code left there.
            Case 156
                CommandBarButtonItem433.Visible = True
                CommandBarButtonItem433.Text = CommandBarButtonItem377.Text
            Case 275
                CommandBarButtonItem202.Visible = True
            Case 261
                CommandBarButtonItem445.Visible = True
                CommandBarButtonItem445.Text = "Export Time"
            Case 281
                ToolStripMenuItem48.Visible = True
            Case 285
                CommandBarButtonItem396.Visible = True
                CommandBarButtonItem396.Text = "Attendance Report"
                ToolStripMenuItem27.Visible = True
            Case 286
                CommandBarButtonItem270.Visible = True
                CommandBarButtonItem270.Text = "โอนข้อมูลเข้าระบบ"
                CommandBarButtonItem271.Text = "Import เงินได้/วัน"
                CommandBarButtonItem278.Text = "Import การสับเปลี่ยนวันหยุด"
                CommandBarButtonItem411.Visible = True
                CommandBarButtonItem411.Text = "Attendance report for emp checking."
                ToolStripMenuItem53.Visible = True
            ' Case 195 is code 216. It shows item 375 with its own caption and hides MenuCheckin.
            Case 195
                CommandBarButtonItem375.Visible = True
                CommandBarButtonItem375.Text = "รายงานเเสดงข้อมูลดิบ สำหรับ Check in"
                MenuCheckin.Visible = False
            ' Case 290 is code 311. Without S_ckMoney, six pay-related items are hidden. With it,
            ' they stay as earlier code left them.
            Case 290
                If M_Declared.LoginTime.S_ckMoney = False Then
                    CommandBarButtonItem55.Visible = False
                    CommandBarButtonItem166.Visible = False
                    CommandBarButtonItem56.Visible = False
                    CommandBarButtonItem167.Visible = False
                    CommandBarButtonItem287.Visible = False
                    CommandBarButtonItem128.Visible = False

                End If
            Case 245
                CommandBarButtonItem273.Visible = True
                CommandBarButtonItem273.Text = "Export Excel (Modify)"
                CommandBarButtonItem202.Visible = True
                ToolStripMenuItem5.Visible = True
                ToolStripMenuItem5.Text = "Export Excel เบี้ยขยัน (Modify)"
            Case 284
                CommandBarButtonItem273.Visible = True
                CommandBarButtonItem273.Text = "Export Excel (Modify)"
            Case 292
                CommandBarButtonItem471.Visible = True
                CommandBarButtonItem471.Text = "ตั้งค่าประเภทเงินพิเศษ"
                ToolStripMenuItem12.Visible = True
                ToolStripMenuItem12.Text = "ตรวจสอบเงินพิเศษ"
            Case 44
                ToolStripMenuItem28.Visible = True
            ' Case 298 is code 319. It sets CkLeaveOTSTD, which the check after the Select turns
            ' into Type_LeaveOT 1 and a visible item 339.
            Case 298
                M_Declared.LoginTime.Type_Shutdown75 = 1
                CommandBarButtonItem277.Visible = True
                M_Declared.LoginTime.CkLeaveOTSTD = 1
                CommandBarButtonItem462.Visible = True
                CommandBarButtonItem462.Text = "ตั้งค่า ตำแหน่งงาน (เงินค่ากะส่งระบบเงินเดือน)  "
            Case 145
                OblaliaDel.Visible = True
            ' Case 303 is code 324. Item 395 is shown, with an export caption, only when the user
            ' holds the grant named in the query. Otherwise it keeps its earlier state.
            Case 303

                Dim dsum As New DataSet
                Dim sql As New Mydata(ModulClass.adoConn, "", "")

                sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='ExportMakita' " & _
                                " and  UserID = " & M_Declared.LoginTime.L_IDUser

                sql.GetDataset(dsum, sqlStr, "ADM_Program", False)

                If dsum.Tables("ADM_Program").Rows.Count <= 0 Then
                Else
                    CommandBarButtonItem395.Visible = True
                    CommandBarButtonItem395.Text = "Export การขอใช้รถ"
                End If
            Case 305
                ToolStripMenuItem45.Text = "ตั้งค่า รายการอาหารประจำวัน"
                ToolStripMenuItem45.Visible = True
                CommandBarButtonItem65.Visible = True
                CommandBarButtonItem65.Text = "รายงานการขอโอที การขอรับอาหาร"
            Case 306
                CommandBarButtonItem445.Text = "Export OT"
                If M_Declared.LoginTime.S_ckMoney = False Then
                    CommandBarButtonItem445.Visible = False

                Else

                    Dim dsum As New DataSet
                    Dim sql As New Mydata(ModulClass.adoConn, "", "")

                    ' Queried only when S_ckMoney is True, so item 445 needs both pay-data access
                    ' and a Brilanix_JEN grant.
                    sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='Brilanix_JEN' " & _
                                    " and  UserID = " & M_Declared.LoginTime.L_IDUser

                    sql.GetDataset(dsum, sqlStr, "ADM_Program", False)

                    If dsum.Tables("ADM_Program").Rows.Count <= 0 Then
                        CommandBarButtonItem445.Visible = False
                    Else
                        CommandBarButtonItem445.Visible = True
                    End If


                End If
                ' ToolStripMenuItem5 is shown for code 327 whatever the S_ckMoney and grant checks
                ' decided for item 445.
                ToolStripMenuItem5.Visible = True
                ToolStripMenuItem5.Text = "Export ManPower"
            ' Case 117 is code 138. The frmCalSummerYer form is always created, but it is shown,
            ' modeless and on top, only when its ckTranAuto is 1, so loading goes on behind it.
            Case 117

                CommandBarButtonItem465.Visible = True
                Dim myfrm As New frmCalSummerYer
                If myfrm.ckTranAuto = 1 Then
                    myfrm.TopMost = True
                    myfrm.Show()

                End If

            Case 311
                CommandBarButtonItem459.Text = "จ่ายเงินสวัสดิการ"
                CommandBarButtonItem459.Visible = True

            Case 312
                CommandBarButtonItem455.Visible = True
                CommandBarButtonItem416.Text = "รายงานสรุปเวลาการทำงาน (ประจำเดือน)"
                CommandBarButtonItem416.Visible = True
                CommandBarButtonItem417.Visible = True
                CommandBarButtonItem417.Text = "รายงานสรุปเวลาการทำงาน (ประจำปี)"
            Case 315
                CostCenterToolStripMenuItem.Text = "โครงการ"
                CostCenterToolStripMenuItem.Visible = True
                M_Declared.LoginTime.iCm_Cost = 3
                M_Declared.LoginTime.Ck_Costcenter = 1
                MTWorkcenter1.Visible = True
                MTWorkcenter2.Visible = True
                MTWorkcenter3.Visible = True
                MTWorkcenter4.Visible = True
                MTWorkcenter2.Text = "รายงานสรุปชั่วโมงการทำงาน แยกตามโครงการ"
                MTWorkcenter3.Text = "รายงานสรุปชั่วโมงการทำงาน แยกตามพนักงาน"
                MTWorkcenter4.Text = "รายงานสรุปชั่วโมงการทำงาน แยกตามพนักงาน (% โครงการ)"

            Case 289
                CommandBarButtonItem132.Visible = True
                CommandBarButtonItem132.Text = "รายงานการทำโอทีแยกตามวัน"
            ' Case 43 is code 64. ID_Company37 is first reset to 0, then set to 1 for the listed
            ' company IDs. Example: ID_Company 37 gives 1, while 38 gives 0.
            Case 43
                ToolStripMenuItem27.Visible = True
                ToolStripMenuItem27.Text = "การอนุมัติรับเงิน " & M_Declared.LoginTime.Name_Special2
                M_Declared.LoginTime.ID_Company37 = 0
                Select Case M_Declared.LoginTime.ID_Company
                    Case 3, 23, 26, 33, 34, 37, 40, 41, 43, 44, 45, 47
                        M_Declared.LoginTime.ID_Company37 = 1
                End Select
            Case 324
                ToolStripMenuItem5.Visible = True
                ToolStripMenuItem5.Text = "Export Excel"

            Case 326
                CommandBarButtonItem459.Visible = True
                CommandBarButtonItem459.Text = "ค่าฝีมือ"

            Case 105
                MTWorkcenter1.Visible = True
                NTM1.Visible = True
                MT_Audit1.Visible = True
                MT_Audit2.Visible = True
                MT_Audit3.Visible = True
                NTM2.Visible = True
                NTM3.Visible = False
                mnuCh1.Visible = True
                mnuCh2.Visible = True
            Case 360
                MenuExportExcel_Cattalor_byPerson.Visible = True
                MenuExportExcel_Cattalor_byMaker.Visible = True


            ' Case 330 is code 351. Only the caption of mnuCalSummerByMonth changes here. Its
            ' visibility is decided by the check at the end of the method.
            Case 330
                mnuCalSummerByMonth.Text = "คำนวนสิทธิ์พักร้อนประจำเดือน"
            ' Case 320 is code 341. It re-shows several items that earlier rules hid, relabels
            ' them, and joins the shutdown group. Items 371, 413 and 465 follow S_ckMoney.
            Case 320
                CommandBarButtonItem434.Visible = True
                CommandBarButtonItem434.Text = "สรุปวันลาส่งระบบเงินเดือน  (การคำนวณโบนัสประจำปี)"
                GALRAVIO1.Visible = True
                GALRAVIO1.Text = "รับข้อมูลใบลาเข้าระบบ (CSV)"
                CommandBarButtonItem468.Visible = True
                CommandBarButtonItem468.Text = " Auto หลังการประมวลผลวันทำงานปกติ (ไม่รวมวันหยุดและวันหยุดนักขัตฤกษ์)"
                CommandBarButtonItem389.Visible = True
                CommandBarButtonItem389.Text = "Export  สรุปโอทีและชั่วโมงการทำงาน"
                M_Declared.LoginTime.Type_Shutdown75 = 1
                CommandBarButtonItem277.Visible = True
                ToolStripMenuItem39.Visible = True
                ToolStripMenuItem39.Text = "ShutDown (by Emp.)"
                CommandBarButtonItem433.Visible = True
                CommandBarButtonItem351.Visible = True
                CommandBarButtonItem433.Text = "รายงานตรวจสอบโอทีที่เกิน  ชั่วโมงต่อสัปดาห์ (เฉพาะชั่วโมงโอที)"
                CommandBarButtonItem351.Text = "รายงานชั่วโมงวันทำงาน + รวมโอที เกิน  ชั่วโมง ต่อสัปดาห์"
                CommandBarButtonItem371.Text = "สวัสดิการเงินจูงใจไม่ลาป่วย (ประจำปี)"
                CommandBarButtonItem413.Text = "สวัสดิการเงินจูงใจไม่ลาป่วย (ประจำเดือน)"
                CommandBarButtonItem465.Text = "เงินคืนพักร้อน ประจำเดือน"
                If M_Declared.LoginTime.S_ckMoney = False Then
                    CommandBarButtonItem371.Visible = False
                    CommandBarButtonItem413.Visible = False
                    CommandBarButtonItem465.Visible = False
                Else
                    CommandBarButtonItem371.Visible = True
                    CommandBarButtonItem413.Visible = True
                    CommandBarButtonItem465.Visible = True
                End If
            Case 333
                CommandBarButtonItem273.Visible = True
                CommandBarButtonItem273.Text = "สรุปวันลาส่งระบบเงินเดือน  (การคำนวณโบนัสประจำปี)"

            Case 332
                ToolStripMenuItem28.Visible = True
            Case 334
                ToolStripMenuItem38.Visible = True

            Case 203
                CommandBarButtonItem460.Visible = True
                CommandBarButtonItem460.Text = "ตั้งค่าเบี้ยเลี้ยง"
                CommandBarButtonItem395.Visible = True
                CommandBarButtonItem395.Text = "รายงานการเบิกค่าเบี้ยเลี้ยง ค่าที่พัก"
                ToolStripMenuItem27.Visible = True
                ToolStripMenuItem27.Text = "อนุมัติการเบิกค่าเบี้ยเลี้ยง ค่าที่พัก"


            Case 337
                CommandBarButtonItem395.Visible = True
                CommandBarButtonItem395.Text = "รายงานสรุปการลาป่วย (Excel)"

            ' Case 338 is code 359. After CkLoad and getPerson run, the prorate form is calculated
            ' and shown, with Button2 hidden, only when its ds_ tmp table has rows. Otherwise
            ' nothing is shown.
            Case 338

                Dim myfrm As New frmCalSummerProrate_Sup
                myfrm.CkLoad()
                myfrm.getPerson()
                If myfrm.ds_.Tables("tmp").Rows.Count > 0 Then
                    myfrm.Cal_()
                    myfrm.TopMost = True
                    myfrm.Button2.Visible = False
                    myfrm.Show()
                End If
            Case 341
                CommandBarButtonItem273.Visible = True
                CommandBarButtonItem273.Text = "Excel ส่งออกข้อมูลหลังการประมวลผลส่งระบบเงินเดือน"
            Case 344
                CommandBarButtonItem416.Visible = True
                CommandBarButtonItem417.Visible = True
                CommandBarButtonItem418.Visible = True
            Case 349
                MTWorkcenter1.Visible = True
                NTM1.Visible = True
                MT_Audit1.Visible = True
                MT_Audit2.Visible = True
                MT_Audit3.Visible = True
                mnuCh2.Visible = True
                mnuCh1.Visible = True
                mnuCh1.Text = "แบบฟอร์มทำงานล่วงเวลา (พนักงาน)"
                mnuCh2.Text = "แบบฟอร์มทำงานล่วงเวลา (วัน)"

            Case 350
                ToolStripMenuItem4.Text = "ตั้งค่า แผนก/ตำแหน่ง"
                ToolStripMenuItem4.Visible = True

            Case 352
                ToolStripMenuItem5.Visible = True
                ToolStripMenuItem5.Text = "Export Excel"

            ' Case 35 is code 56. It sets CK_TypeSick and re-shows item 462 with a sick-leave
            ' caption.
            Case 35
                M_Declared.LoginTime.CK_TypeSick = 1
                CommandBarButtonItem462.Visible = True
                CommandBarButtonItem462.Text = "ตั้งค่าการลาป่วย"
            Case 354
                MTWorkcenter1.Visible = True
                CommandBarButtonItem362.Visible = True
                CommandBarButtonItem363.Visible = True
                CommandBarButtonItem364.Visible = True
                CommandBarButtonItem122.Visible = True
                CommandBarButtonItem122.Text = "โอทีรวมไม่เกิน/สัปดาห์ (จันทร์ -อาทิตย์)"
            Case 355
                CommandBarButtonItem434.Visible = True
                CommandBarButtonItem434.Text = "ระบบนับค่าอาหาร canteen"
            Case 356
                ToolStripMenuItem45.Text = "import Profit Sharing"
                ToolStripMenuItem45.Visible = True

            ' Cases 349, 357 and 358 (codes 370, 378 and 379) apply the same audit and
            ' overtime-form menu set with identical captions. Case 105 (code 126) is similar but
            ' hides NTM3 and keeps the default captions.
            Case 357
                MTWorkcenter1.Visible = True
                NTM1.Visible = True
                MT_Audit1.Visible = True
                MT_Audit2.Visible = True
                MT_Audit3.Visible = True
                mnuCh2.Visible = True
                mnuCh1.Visible = True
                mnuCh1.Text = "แบบฟอร์มทำงานล่วงเวลา (พนักงาน)"
                mnuCh2.Text = "แบบฟอร์มทำงานล่วงเวลา (วัน)"
            Case 358
                MTWorkcenter1.Visible = True
                NTM1.Visible = True
                MT_Audit1.Visible = True
                MT_Audit2.Visible = True
                MT_Audit3.Visible = True
                mnuCh2.Visible = True
                mnuCh1.Visible = True
                mnuCh1.Text = "แบบฟอร์มทำงานล่วงเวลา (พนักงาน)"
                mnuCh2.Text = "แบบฟอร์มทำงานล่วงเวลา (วัน)"



        End Select
        ' Brings together every code that set CkTimeinout_OT above (the P230 constant, 156, 245,
        ' 246 and 263). It re-shows item 412 with its caption, after the code-93 rule hid it.
        If M_Declared.LoginTime.CkTimeinout_OT = 1 Then
            CommandBarButtonItem412.Visible = True
            CommandBarButtonItem412.Text = "รายงานข้อมูลวันทำงานแยกตามพนักงาน (6 เวลา)"
        End If
        ' Runs after the Select so it sees CkLeaveOTSTD set by case 298, as well as any login
        ' value.
        If M_Declared.LoginTime.CkLeaveOTSTD = 1 Then

            M_Declared.LoginTime.Type_LeaveOT = 1
            CommandBarButtonItem339.Visible = True

        End If
        ' security_Ck24 is independent of TypeProcess. When True it shows the cost-center menu
        ' with its own caption, replacing any caption a process-specific block gave it.
        If M_Declared.LoginTime.security_Ck24 = True Then
            CostCenterToolStripMenuItem.Visible = True
            CostCenterToolStripMenuItem.Text = "กำหนดต้นทุนตามหน่วยงาน"
            mnu_security.Visible = True
        End If

        ' Item 455 shows for every user here. mnuCalSummerByMonth also needs ckLORBETOR_Summer.
        If M_Declared.LoginTime.Oper_Function_2565_09_21 Then
            If M_Declared.LoginTime.ckLORBETOR_Summer Then
                mnuCalSummerByMonth.Visible = True
            End If

            CommandBarButtonItem455.Visible = True
        End If

    End Sub

End Class
