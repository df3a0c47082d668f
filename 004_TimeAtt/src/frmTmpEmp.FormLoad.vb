' Sets up the employee settings form when it loads, shaped by the process mode and flags in
' M_Declared.LoginTime. It loads language text, rebuilds the tab order, loads lookup data and
' bindings, and fills captions from login configuration. It then moves to the first record and
' applies a long series of per-mode visibility, caption and layout overrides. The order of steps
' matters: bindings and navigation setup come before the first record is shown, and later mode
' checks overwrite what earlier ones did to shared controls such as ck3G2S, TabPage9, Label31 and
' GroupBox7. ck_Loaddata is 1 while data loads and 2 once grouping is done.
Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once as the form loads, and every check reads the shared LoginTime settings, so those
    ''' must be filled before the form is shown. One TypeProcess value can match several If blocks
    ''' and the closing Select Case, and their effects stack in source order. For example, mode 213
    ''' first shows ck3G2S with its own caption in an If block, and then Case 213 also sets
    ''' Label93's caption.
    ''' </summary>
    Private Sub frmTmpEmp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Runs before any caption assignments below, so any text it puts on the controls assigned
        ' later is replaced by those assignments.
        LoadLang()
        ' Mode 177 also gets GroupBox9 near the end of this handler, so it needs both this call
        ' and that later block.
        If M_Declared.LoginTime.TypeProcess = 177 Then LoadY()
        If M_Declared.LoginTime.TypeProcess = 41 Then Fumction.SummerClassGALRAVIO()
        ' ck3G2S starts hidden for every mode but 29. Many later branches show it again with their
        ' own caption, colour and offset, so its final state comes from the last branch that
        ' touches it.
        If M_Declared.LoginTime.TypeProcess <> 29 Then ck3G2S.Visible = False
        ' In a single-line If, every colon-joined statement after Then and before Else belongs to
        ' the Then part, and the rest belongs to Else. So these three OT controls are either all
        ' shown or all hidden. Case 371 at the end shows them again.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Or M_Declared.LoginTime.TypeProcess = 97 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then rdOT1.Visible = True : rdOT2.Visible = True : GroupBox3.Visible = True Else rdOT1.Visible = False : rdOT2.Visible = False : GroupBox3.Visible = False
        If M_Declared.LoginTime.TypeProcess = 20 Then Label40.Text = "%"

        ' All eleven pages are taken out and then added back one by one. The Add order, not the
        ' designer order, then sets the tab order. Optional pages can be left out, and TabPage11
        ' is added back only by the later checks.
        Me.TabControl1.Controls.Remove(Me.TabPage1)
        Me.TabControl1.Controls.Remove(Me.TabPage2)
        Me.TabControl1.Controls.Remove(Me.TabPage3)
        Me.TabControl1.Controls.Remove(Me.TabPage4)
        Me.TabControl1.Controls.Remove(Me.TabPage5)
        Me.TabControl1.Controls.Remove(Me.TabPage6)
        Me.TabControl1.Controls.Remove(Me.TabPage7)
        Me.TabControl1.Controls.Remove(Me.TabPage8)
        Me.TabControl1.Controls.Remove(Me.TabPage9)
        Me.TabControl1.Controls.Remove(Me.TabPage10)
        Me.TabControl1.Controls.Remove(Me.TabPage11)

        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        ' TabPage6 is present only when Type_CaseProgram is 1. Without it, every page added after
        ' it sits one index lower.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            Me.TabControl1.Controls.Add(Me.TabPage6)
            ' Mode 12 swaps the per-hour normal and special fields for the OT-per-hour compare
            ' fields. Other modes keep the per-hour fields and hide the compare group.
            If M_Declared.LoginTime.TypeProcess = 12 Then
                ckb_ck_PerHour.Visible = False
                Label45.Visible = False
                txt_B_PerHourNormal.Visible = False
                Label64.Visible = False
                txt_Shift_PerHourSpecial.Visible = False
                txt_B_PerHourSpecial.Visible = False
                Label63.Visible = False
                ckb_Ck_OTPerHourCompare.Visible = True
                Label66.Visible = True
                txt_B_OTPerHourCompare.Visible = True
                Label65.Visible = True
            Else
                ckb_Ck_OTPerHourCompare.Visible = False
                Label66.Visible = False
                txt_B_OTPerHourCompare.Visible = False
                Label65.Visible = False
            End If
        End If
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)

        ' ck_Loaddata stays at 1 through the data loading and grouping below, and is set to 2
        ' after SetGroup.
        ck_Loaddata = 1
        ck_loadFirst = False
        Enabled_G(False)
        ' Moves the tree into the first button-bar group's container and fills it, so the tree
        ' sits inside that group instead of its designer location.
        ButtonBar1.Groups(0).ContainerControl.Controls.Add(gexTree)
        gexTree.Dock = DockStyle.Fill
        ' The drop-down binding names table NameSP in ds_Table, so it comes after the two load
        ' calls.
        Me.loadDataSelect()
        Me.loaddataSP()
        grd_Detail.DropDowns(0).SetDataBinding(ds_Table, "NameSP")

        ' Navigation and bindings are set up here, before DS_MoveFirst further down shows the
        ' first navigation record in the bound controls.
        LoadNavigation()
        SetDataBindings()

        ' The six L_Cmb captions appear twice, on the menu items and on Label3 to Label8, so both
        ' places show the same six names.
        Me.MenuItem3.Text = M_Declared.LoginTime.L_Cmb1
        Me.MenuItem4.Text = M_Declared.LoginTime.L_Cmb2
        Me.MenuItem5.Text = M_Declared.LoginTime.L_Cmb3
        Me.MenuItem6.Text = M_Declared.LoginTime.L_Cmb4
        Me.MenuItem7.Text = M_Declared.LoginTime.L_Cmb5
        Me.MenuItem8.Text = M_Declared.LoginTime.L_Cmb6

        Me.Label3.Text = M_Declared.LoginTime.L_Cmb1
        Me.Label4.Text = M_Declared.LoginTime.L_Cmb2
        Me.Label5.Text = M_Declared.LoginTime.L_Cmb3
        Me.Label6.Text = M_Declared.LoginTime.L_Cmb4
        Me.Label7.Text = M_Declared.LoginTime.L_Cmb5
        Me.Label8.Text = M_Declared.LoginTime.L_Cmb6

        Me.lblSP_1.Text = M_Declared.LoginTime.Name_Special1
        Me.lblSP_2.Text = M_Declared.LoginTime.Name_Special2
        Me.lblSP_3.Text = M_Declared.LoginTime.Name_Special3

        ' The two toolbar calls differ only in flags six to ten after tlbMenubar: False in the
        ' first call, True in the second. The second branch also sets the main form's title.
        If ckshow = 1 Then
            Call SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, Ck_codeMenu)
        Else
            ModulBut.FMain.Text = TMsg.ระบบเวลา & " [" & TMsg.ข้อมูลทะเบียนประวัติ & "]"
            Call SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, True, False, False, True, Ck_codeMenu)
        End If
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        ' GroupBy is set for every mode, but grouping is applied only when ckGroupbyCompany is 0.
        GroupBy = "Cmb1NameT" : If ckGroupbyCompany = 0 Then SetGroup()
        ck_Loaddata = 2
        ' Hides the shifted-OT lump-sum controls outside program type 1. Mode 251 shows several of
        ' them again with its own captions.
        If Not M_Declared.LoginTime.Type_CaseProgram = 1 Then
            Me.ckB_Sot.Visible = False : Me.txt_SotB.Visible = False : Me.Label34.Visible = False : Me.Label84.Visible = False : Me.ShiftS_OTB2.Visible = False : Me.S_OTB2.Visible = False : Me.Label83.Visible = False
        End If
        ' The OT6 holiday rate field is hidden for every mode but 8. Modes 36, 28 and 165 show it
        ' again further down.
        If M_Declared.LoginTime.TypeProcess <> 8 Then
            Label41.Visible = False
            txt_OT6perHD.Visible = False
            Label37.Visible = False
        End If

        If M_Declared.LoginTime.Type_OpenMenu = 1 Then CkEditMoney()
        If M_Declared.LoginTime.Type_OpenOTNextDayonWeekHoliday = 1 Then
            Me.ck_Type_OpenOTNextDayonWeekHoliday.Visible = True
        Else
            Me.ck_Type_OpenOTNextDayonWeekHoliday.Visible = False
        End If

        ' The six food labels read CodeFood and NameFood at indexes 1 to 6, each joined with a
        ' single space. Index 0 is not used here.
        Me.L1.Text = M_Declared.LoginTime.CodeFood(1) & " " & M_Declared.LoginTime.NameFood(1)
        Me.L2.Text = M_Declared.LoginTime.CodeFood(2) & " " & M_Declared.LoginTime.NameFood(2)
        Me.L3.Text = M_Declared.LoginTime.CodeFood(3) & " " & M_Declared.LoginTime.NameFood(3)
        Me.L4.Text = M_Declared.LoginTime.CodeFood(4) & " " & M_Declared.LoginTime.NameFood(4)
        Me.L5.Text = M_Declared.LoginTime.CodeFood(5) & " " & M_Declared.LoginTime.NameFood(5)
        Me.L6.Text = M_Declared.LoginTime.CodeFood(6) & " " & M_Declared.LoginTime.NameFood(6)
        ' Selecting each index from 1 to 9 in turn makes each page the selected one once. In
        ' Windows Forms this creates the child controls of pages not yet shown, before some pages
        ' are removed and index 0 is selected again further down.
        Me.TabControl1.SelectedIndex = 1
        Me.TabControl1.SelectedIndex = 2
        Me.TabControl1.SelectedIndex = 3
        Me.TabControl1.SelectedIndex = 4
        Me.TabControl1.SelectedIndex = 5
        Me.TabControl1.SelectedIndex = 6
        Me.TabControl1.SelectedIndex = 7
        Me.TabControl1.SelectedIndex = 8
        Me.TabControl1.SelectedIndex = 9
        ' Pages 4 and 5 are removed only after the selection loop. If a later block adds TabPage4
        ' back, as mode 114 does, it is appended after the last page rather than returning to its
        ' first position.
        If M_Declared.LoginTime.Type_CaseProgram <> 1 Then
            ckNOSOTpShift.Visible = False
            Me.TabControl1.Controls.Remove(Me.TabPage4)
            Me.TabControl1.Controls.Remove(Me.TabPage5)
            ck_CutBahtOTPerShift.Visible = False
        End If
        Load_shift()
        If M_Declared.LoginTime.Type_LeavesummerAuto = 0 Then ck_SummerAuto.Visible = False
        If M_Declared.LoginTime.TypeProcess <> 34 Then ck_CK_RAM_Saturday.Visible = False : txt_CK_RAM_Saturday_HperMonth.Visible = False
        ' Shows the first record only after bindings, shifts and navigation are ready.
        da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
        If M_Declared.LoginTime.TypeProcess <> EmName_VB.P33_Pigeon Then CKDeliNewH.Visible = False : CKDeliNewHD.Visible = False
        ' Mode 36 shows again the OT6 controls hidden earlier for modes other than 8, with its own
        ' captions. Case 36 at the end moves further OT controls for this mode.
        If M_Declared.LoginTime.TypeProcess = 36 Then Label41.Text = "ตัวคูณ โอที พิเศษ" : Label37.Text = "แรง" : txt_OT6perHD.Visible = True : Label37.Visible = True : Label41.Visible = True
        ' The Then part is empty, so TabPage9 stays only for modes 64, 46, 77 and 41. Any other
        ' mode that wants it adds it back later, appended after the pages already present.
        If M_Declared.LoginTime.TypeProcess = 64 Or M_Declared.LoginTime.TypeProcess = 46 Or M_Declared.LoginTime.TypeProcess = 77 Or M_Declared.LoginTime.TypeProcess = 41 Then
        Else
            Me.TabControl1.Controls.Remove(Me.TabPage9)
        End If
        ' Hides the six monthly OT controls on TabPage9 and renames the page. Many later mode
        ' blocks repeat this same hide-and-retitle group after adding TabPage9 back.
        If M_Declared.LoginTime.TypeProcess = 64 Or M_Declared.LoginTime.TypeProcess = 77 Or M_Declared.LoginTime.TypeProcess = 41 Then
            Label79.Visible = False
            OT_per_Month.Visible = False
            HourOT_PerMonth.Visible = False
            Label81.Visible = False
            Label78.Visible = False
            Label80.Visible = False
            TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
        End If
        If Not M_Declared.LoginTime.TypeProcess = 51 Then
            Label82.Visible = False : VelnoRio_Food.Visible = False
        End If
        ' TabPage10 stays only for mode 53.
        If Not M_Declared.LoginTime.TypeProcess = 53 Then Me.TabControl1.Controls.Remove(Me.TabPage10)
        ' For this gtTypeProcess member, the old and used annual-leave fields and the new hour and
        ' minute fields are hidden. Three labels get new captions, and Button2 is shown.
        If M_Declared.LoginTime.TypeProcess = gtTypeProcess.GarvaTor Then
            Label12.Visible = False
            Label16.Visible = False
            txt_Old_Annal_D.Visible = False
            txt_Old_Annal_H.Visible = False
            txt_Old_Annal_M.Visible = False
            txt_User_Annal_D.Visible = False

            txt_New_Annal_H.Visible = False
            txt_New_Annal_M.Visible = False

            Label14.Text = "สิทธิ์ต่อปี"
            Label13.Text = "สิทธิ์สะสมจากปีก่อน"
            Label15.Text = "โอทีสะสม"
            Button2.Visible = True
        End If
        ' Returns the selection to the first page once the selection loop and page removals are
        ' done.
        Me.TabControl1.SelectedIndex = 0
        ' txt_S_Money moves to a fixed x of 120, and Label32 moves to Label38's left edge.
        ' Removing TabPage5 does nothing if it was already removed for program types other than 1,
        ' because the control collection ignores a control it does not hold.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            Label31.Text = "ค่าพาหนะ"
            Label32.Left = Label38.Left
            txt_S_Shift1.Visible = False
            txt_S_Shift2.Visible = False
            Label33.Visible = False
            txt_S_Money.Left = 120
            Me.TabControl1.Controls.Remove(Me.TabPage5)
        End If

        ' GroupBox7 shows the accumulated count for leave type 4 when Type_LeaveOT is 1 or the
        ' mode is 45 or 76. When Type_Leave4_20TR is 0, the box stays visible but its label and
        ' year field are hidden.
        If M_Declared.LoginTime.Type_LeaveOT = 1 Or M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Then
            Label108.Visible = True
            Label108.Text = M_Declared.LoginTime.Leave(4) & " สะสม"
            GroupBox7.Visible = True
            If M_Declared.LoginTime.Type_Leave4_20TR = 0 Then
                Label109.Visible = False
                Label108.Visible = False
                Year_Leave4.Visible = False
            End If
        Else
            Label109.Visible = False
            Label108.Visible = False
            GroupBox7.Visible = False
            Year_Leave4.Visible = False
        End If
        ' Sets Ck_CutOTAgility for every mode here. Modes 125 and 226 show it again later with
        ' their own captions.
        If M_Declared.LoginTime.TypeProcess = 64 Then
            Ck_CutOTAgility.Visible = True
        Else
            Ck_CutOTAgility.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P86_ALLALIO Then Label38.Text = "%" : Label39.Text = "กรณีที่ไม่ได้รับค่าอายุงานให้ใส่ -1 ในช่องนี้"
        ' Mode 61 reuses GroupBox7 with a new caption. It adds TabPage9, which the earlier check
        ' removed for this mode, so the page goes to the end of the tab order, and then hides the
        ' monthly OT controls without renaming the page.
        If M_Declared.LoginTime.TypeProcess = 61 Then
            GroupBox7.Visible = True
            Label93.Text = "สิทธิ์ชดเชย"
            Me.TabControl1.Controls.Add(Me.TabPage9)
            Label79.Visible = False
            OT_per_Month.Visible = False
            Label78.Visible = False
            Label81.Visible = False
            HourOT_PerMonth.Visible = False
            Label80.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = 114 Then Me.TabControl1.Controls.Add(Me.TabPage4)
        If M_Declared.LoginTime.TypeProcess = 115 Then
            ' VelnoRio_Food.Left uses Label82.Width, so Label82's Text and AutoSize must be set
            ' before that line. For example, if Label82 ends up 70 pixels wide, the box starts 75
            ' pixels to the right of the label, and the label itself sits 20 pixels left of
            ' txt_S_Money.
            Label82.Visible = True : VelnoRio_Food.Visible = True : VelnoRio_Food.Top = Txt_Special3.Top : Label82.Top = Txt_Special3.Top : Label82.Text = "เหมาต่อเดือน" : Label82.AutoSize = True : Label82.Left = txt_S_Money.Left - 20 : VelnoRio_Food.Left = Label82.Left + Label82.Width + 5 : VelnoRio_Food.Width = 50 : lblSP_3.Text = M_Declared.LoginTime.Name_Special3 & "[หัก/วัน]"
        End If
        ' Mode 125 hides the first special field and shows ck3G2S and Ck_CutOTAgility with their
        ' own captions.
        If M_Declared.LoginTime.TypeProcess = 125 Then
            lblSP_1.Visible = False : Txt_Special1.Visible = False : Label38.Visible = False
            ' The -= shift is relative, so offsets add up when several blocks apply. Mode 125 with
            ' Type_CalToPayrollHour set to 1 and security_Ck24 set moves ck3G2S left by 15 + 20 +
            ' 15 = 50 pixels.
            ck3G2S.Visible = True : ck3G2S.Text = "ได้ค่าน้ำมัน(กะ)" : ck3G2S.Left -= 15
            Ck_CutOTAgility.Visible = True : Ck_CutOTAgility.Text = "ได้รับเงินพิเศษ ทำโอที5-6วัน/สัปดาห์"
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P135_Selnovia Then lblSP_3.Text = "หักค่าอาหาร/วัน"
        If M_Declared.LoginTime.TypeProcess = 122 Then ck3G2S.Visible = True : ck3G2S.Text = "ได้ค่าทำงานวันหยุด" : ck3G2S.Left -= 30
        ' Mode 138 places ck3G2S at ck_SummerAuto's absolute position, even if ck_SummerAuto was
        ' hidden earlier.
        If M_Declared.LoginTime.TypeProcess = 138 Then lblSP_3.Visible = False : Txt_Special3.Visible = False : Label40.Visible = False : ck3G2S.Visible = True : ck3G2S.Text = "ได้เบี้ยเลี้ยงหัวหน้างาน" : ck3G2S.Left = ck_SummerAuto.Left : ck3G2S.Top = ck_SummerAuto.Top
        If M_Declared.LoginTime.TypeProcess = 28 Then txt_OT6perHD.Visible = True : Label41.Visible = True : Label41.Text = "(โอที6)ชมละ วันหยุด "
        ' The Else binds to the inner single-line If. When Type_CalToPayrollHour is 1, the
        ' EmName_VB member checked here falls into an empty Then, and every other mode gets the
        ' ck3G2S caption, shift and tooltip.
        If M_Declared.LoginTime.Type_CalToPayrollHour = 1 Then If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then Else ck3G2S.Visible = True : ck3G2S.Text = "นับฐานชม(รายวัน)" : ck3G2S.Left -= 20 : ToolTip1.SetToolTip(ck3G2S, "เป็นการนับฐาน ชม/วัน (กรณีไม่ได้เลือกจะเป็น เป็นวัน ส่งระบบเงินเดือน / กรณีเลือกจะเป็นฐาน ชม ส่งระบบเงินเดือน) มีเฉพาะรายวันเท่านั้น ")
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P137_Wing Then ck3G2S.Visible = True : ck3G2S.Text = "โอที1=2"
        ' This mode adds TabPage9 with its own title and places OT_per_Month at HourOT_PerMonth's
        ' width and left edge. It keeps the monthly fields visible but relabels them, unlike the
        ' hide-and-retitle blocks.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            Me.TabControl1.Controls.Add(Me.TabPage9) : TabPage9.Text = "ตั้งค่าเงินต่อ /ชม  part Time" : OT_per_Month.Width = HourOT_PerMonth.Width : OT_per_Month.Left = HourOT_PerMonth.Left : Label80.Text = "บาท" : Label92.Visible = False : HperUser.Visible = False : Label101.Visible = False : Label79.Text = "ช่วงเวลา 06:00-23:00" : Label81.Text = "ช่วงเวลา 23:00-06:00"
        End If
        If M_Declared.LoginTime.TypeProcess = 165 Then Label41.Visible = True : txt_OT6perHD.Visible = True : Label37.Visible = True
        ' When Ck_TypeProgram_Telrovik is 2, TabPage7 and the shift money row are removed for every
        ' mode. The later branches for mode 242 and for E_TigerTypeCase_ForDatabase 47 make
        ' txt_S_Money, Label31 and Label32 visible again.
        If Ck_TypeProgram_Telrovik = 2 Then
            Me.TabControl1.Controls.Remove(Me.TabPage7)
            Label31.Visible = False : txt_S_Shift1.Visible = False : txt_S_Shift2.Visible = False : Label33.Visible = False : txt_S_Money.Visible = False : Label32.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = 167 Then Label106.Visible = False : Shift_OTBPlus.Visible = False : S_OTBPlus.Visible = False : Label107.Visible = False

        ' TabPage11 is appended after every page added so far. A mode that adds TabPage9 later,
        ' such as 175 with program type 1, ends with TabPage11 before TabPage9.
        If M_Declared.LoginTime.Type_CaseProgram = 1 AndAlso M_Declared.LoginTime.TypeProcess <> EmName_VB.P21_Brilanix_Food_Product Then Me.TabControl1.Controls.Add(Me.TabPage11)
        ' This member gets TabPage11 whatever Type_CaseProgram is, because the check above leaves
        ' it out. It hides the OT6 special-rate fields and renames the per-hour lump-sum labels.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            Me.TabControl1.Controls.Add(Me.TabPage11) : TabPage11.Text = "ตั้งค่าเงิน ต่อ ชม รายเหมา / โอทีหลังเลิกงานแต่ละคน"
            ShiftRatOT6_SP1.Visible = False : ShiftRatOT6_SP2.Visible = False : ShiftRatOT6_SP3.Visible = False
            Shift_OTBPlus.Visible = False
            Label111.Text = "เงินเหมา ต่อชั่วโมงการทำงานวันปกติ"
            Label102.Text = "เงินเหมา ต่อชั่วโมงการทำงานวันหยุด"
            Label104.Text = "เงินเหมา ต่อชั่วโมงการทำงานวันหยุดประจำปี"

            Label106.Text = "กำหนดอัตรา โอที/ ชม (กรณีหลังเลิกงาน เฉพาะวันปกติ)"
            Label107.Text = "แรง"
        End If
        ' Same layout as mode 115 but aligned to Txt_Special1's row. The box position again
        ' depends on Label82's width after AutoSize. For example, a label starting at x 100 and 70
        ' pixels wide puts the box at x 175.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P153_SelriZa Then
            Label82.Visible = True : VelnoRio_Food.Visible = True : VelnoRio_Food.Top = Txt_Special1.Top : Label82.Top = Txt_Special1.Top : Label82.Text = "เหมาต่องวด" : Label82.AutoSize = True : Label82.Left = txt_S_Money.Left - 20 : VelnoRio_Food.Left = Label82.Left + Label82.Width + 5 : VelnoRio_Food.Width = 50 : lblSP_1.Text = M_Declared.LoginTime.Name_Special1 & "[หัก/วัน]"
        End If
        If M_Declared.LoginTime.TypeProcess = 175 Then
            Me.TabControl1.Controls.Add(Me.TabPage9)
            Label79.Visible = False
            OT_per_Month.Visible = False
            HourOT_PerMonth.Visible = False
            Label81.Visible = False
            Label78.Visible = False
            Label80.Visible = False
            TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P202_DRAVIVIO Then
            Label35.Text = "หักบาท/วัน"
        End If
        ' Mode 195 renames ckb_OTPayB and applies the usual TabPage9 hide-and-retitle.
        If M_Declared.LoginTime.TypeProcess = 195 Then
            ckb_OTPayB.Text = "อัตราฐานการคิด OT/ชม"
            Me.TabControl1.Controls.Add(Me.TabPage9)
            Label79.Visible = False
            OT_per_Month.Visible = False
            HourOT_PerMonth.Visible = False
            Label81.Visible = False
            Label78.Visible = False
            Label80.Visible = False
            TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
        End If
        ' Shows the Saturday hour fields hidden earlier for modes other than 34, using this
        ' field's case instead of a TypeProcess value.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 26 Then
            ck_CK_RAM_Saturday.Visible = True : ck_CK_RAM_Saturday.Text = "รวมชม (เกินคิดโอที 1.5 เท่า)"
            txt_CK_RAM_Saturday_HperMonth.Visible = True
        End If
        ' Mode 186 drops the two shift fields. It aligns txt_S_Money with Txt_Special1, and
        ' Label32 takes Label33's left edge, even though Label33 is hidden here.
        If M_Declared.LoginTime.TypeProcess = 186 Then
            txt_S_Shift1.Visible = False : txt_S_Shift2.Visible = False : Label31.AutoSize = True : Label31.Text = "เงินแผนก ต่อวัน " : Label33.Visible = False : txt_S_Money.Left = Txt_Special1.Left : Label32.Left = Label33.Left
        End If
        If M_Declared.LoginTime.TypeProcess = 213 Then
            ck3G2S.Visible = True : ck3G2S.Text = "เงินวันอาทิตย์"
        End If

        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 14 Then
            Label35.Text = "Late(MMK)"
        End If
        ' Besides the TabPage9 hide-and-retitle, mode 182 shows the three shift-special fields and
        ' their labels. The labels get English text only when Lang is "E", and GroupBox7 and
        ' Label93 are recaptioned.
        If M_Declared.LoginTime.TypeProcess = 182 Then
            Me.TabControl1.Controls.Add(Me.TabPage9)
            Label79.Visible = False
            OT_per_Month.Visible = False
            HourOT_PerMonth.Visible = False
            Label81.Visible = False
            Label78.Visible = False
            Label80.Visible = False
            TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน

            Label113.Visible = True
            Label114.Visible = True
            Label115.Visible = True
            txtShift_SP1.Visible = True
            txtShift_SP2.Visible = True
            txtShift_SP3.Visible = True
            If Lang = "E" Then
                Label113.Text = "Get Shift"
                Label114.Text = "Get Shift"
                Label115.Text = "Get Shift"
            End If
            GroupBox7.Text = "สิทธิ์สะสม"
            Label93.Text = "วันหยุดชดเชยสะสม"
        End If
        ' Puts Ck_CutOTAgility at a fixed Top of 105 in blue, replacing the position it had for
        ' other modes.
        If M_Declared.LoginTime.TypeProcess = 226 Then
            Ck_CutOTAgility.Visible = True
            Ck_CutOTAgility.Text = "กรณีวันอาทิตย์กับวันหยุดประเพณีคิดอัตราเดียวกัน"
            Ck_CutOTAgility.Top = 105
            Ck_CutOTAgility.ForeColor = Color.Blue
        End If
        ' Mode 51 places GroupBox8 at GroupBox7's vertical position. GroupBox7 is hidden for this
        ' mode unless Type_LeaveOT is 1.
        If M_Declared.LoginTime.TypeProcess = 51 Then
            GroupBox8.Visible = True
            GroupBox8.Top = GroupBox7.Top
        End If
        ' Mode 215 reuses GroupBox7 for extra leave: it shows New_Annal_AVG at 40 pixels wide and
        ' hides the accumulated OT field and its label.
        If M_Declared.LoginTime.TypeProcess = 215 Then
            GroupBox7.Visible = True
            GroupBox7.Text = "พักร้อนเพิ่มระหว่างปี"
            Label93.Text = "จำนวนวันพักร้อนเพิ่ม"
            Label93.Visible = True

            New_Annal_AVG.Visible = True
            New_Annal_AVG.Width = 40

            Label112.Visible = False
            txt_OTSum_Year.Visible = False
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P230_ZALRORO Then
            Me.TabControl1.Controls.Add(Me.TabPage9)
            Label79.Visible = False
            OT_per_Month.Visible = False
            HourOT_PerMonth.Visible = False
            Label81.Visible = False
            Label78.Visible = False
            Label80.Visible = False
            TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
        End If

        ' Mode 240 adds TabPage9 and rearranges the per-hour fields into fixed x columns. Labels
        ' go at 50, text boxes at 100 and unit labels at 160, and the three Melrorel checkboxes
        ' are shown.
        If M_Declared.LoginTime.TypeProcess = 240 Then
            Me.TabControl1.Controls.Add(Me.TabPage9)
            Label79.Visible = False
            OT_per_Month.Visible = False
            HourOT_PerMonth.Visible = False
            Label81.Visible = False
            Label78.Visible = False
            Label80.Visible = False
            TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน

            ckShift_Melrorel.Visible = True
            ckShift_Melrorel_Order.Visible = True
            ckShift_Melrorel_Active.Visible = True
            Label45.Text = "กะเช้า"
            Label45.Left = 50
            Label62.Text = "กะบ่าย"
            Label62.Left = 50
            Label117.Left = 50
            txt_Shift_PerHourSpecial.Visible = False
            Label117.Visible = True

            Label117.AutoSize = True
            txt_B_OTPerHourCompare.Visible = True
            txt_B_OTPerHourCompare.Left = 100
            txt_B_PerHourSpecial.Left = 100
            txt_B_PerHourNormal.Left = 100
            Label65.Visible = True
            Label63.Left = 160
            Label64.Left = 160
            Label65.Left = 160
        End If
        ' These controls may have been hidden by the Ck_TypeProgram_Telrovik check. This block
        ' shows them again in red with an AutoSize caption.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 47 Then
            Label31.Visible = True
            Label31.Text = "หักเงินเดือนกรณีลืมบันทึกเวลาเกิน  1 ครั้งครั้งละ"
            Label31.ForeColor = Color.Red
            Label31.AutoSize = True
            txt_S_Money.Visible = True
            Label32.Visible = True

        End If
        ' Shows the shift money row again with only txt_S_Money, aligned to Txt_Special1. Label32
        ' takes Label38's left edge.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P242_BinBin Then
            Label31.Visible = True
            Label31.Text = "ค่าอาหารเหมาจ่าย/งวด"
            Label31.ForeColor = Color.Red
            Label31.AutoSize = True
            txt_S_Money.Visible = True
            Label32.Visible = True
            txt_S_Shift1.Visible = False : txt_S_Shift2.Visible = False
            Label33.Visible = False
            txt_S_Money.Left = Txt_Special1.Left
            Label32.Left = Label38.Left
        End If
        ' Hotel type 3 keeps only the first special field and moves it up to Label31's row. It
        ' also hides the level and cost controls and removes TabPage8.
        If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 3 Then
            lblSP_3.Visible = False
            Txt_Special3.Visible = False
            Label40.Visible = False
            ' When Ck_TypeProgram_Telrovik_Hotel is 3, only level "1" remains in cmbLevel, and the box
            ' itself is hidden a few lines below.
            cmbLevel.Items.Clear()
            cmbLevel.Items.Add("1")
            Label71.Visible = False
            Label72.Visible = False
            ccB.Visible = False
            CCE.Visible = False

            lblSP_2.Visible = False
            Txt_Special2.Visible = False
            Label39.Visible = False
            lblSP_1.Top = Label31.Top
            Txt_Special1.Top = Label31.Top
            Label38.Top = Label31.Top

            Label11.Visible = False
            cmbLevel.Visible = False

            Me.TabControl1.Controls.Remove(Me.TabPage8)
        End If
        ' Mode 251 shows again the shifted-OT controls hidden for program types other than 1. It
        ' gives them red, AutoSize captions and puts Label84 at x 300.
        If M_Declared.LoginTime.TypeProcess = 251 Then
            ckB_Sot.Visible = True
            ckB_Sot.AutoSize = True
            ckB_Sot.Text = "โอทีเหมาสำหรับหัวหน้า วันหยุดปกติ"
            ckB_Sot.ForeColor = Color.Red
            Label84.Visible = True
            Label84.Text = "วันหยุดประจำปี (พิเศษ)"
            Label84.AutoSize = True
            Label84.ForeColor = Color.Red
            Label84.Left = 300
            txt_SotB.Visible = True
            S_OTB2.Visible = True
            Label34.Visible = True
            Label83.Visible = True
            Label83.ForeColor = Color.Red
            Label34.ForeColor = Color.Red
            Label83.Text = " บาท / 8 ชม"
            Label83.AutoSize = True
            Label34.Text = " บาท / 8 ชม"
            Label34.AutoSize = True

        End If
        ' Mode 256 only shows the first Melrorel checkbox with a new caption. Its other two
        ' checkboxes keep their designer visibility.
        If M_Declared.LoginTime.TypeProcess = 256 Then
            ckShift_Melrorel.Visible = True
            ckShift_Melrorel.Text = "ได้รับค่าครองชีพ"


        End If
        ' Mode 257 uses TabPage9's hide-and-retitle and also shows ck3G2S in red with its own
        ' caption.
        If M_Declared.LoginTime.TypeProcess = 257 Then
            Me.TabControl1.Controls.Add(Me.TabPage9)
            Label79.Visible = False
            OT_per_Month.Visible = False
            HourOT_PerMonth.Visible = False
            Label81.Visible = False
            Label78.Visible = False
            Label80.Visible = False
            TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
            ck3G2S.Text = "โอทีเป็นสะสม"
            ck3G2S.ForeColor = Color.Red
            ck3G2S.Visible = True
        End If


        If M_Declared.LoginTime.TypeProcess = 262 Then
            Me.TabControl1.Controls.Add(Me.TabPage9)
            Label79.Visible = False
            OT_per_Month.Visible = False
            HourOT_PerMonth.Visible = False
            Label81.Visible = False
            Label78.Visible = False
            Label80.Visible = False
            TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P264_RENRAVEL Then
            ck3G2S.Text = "ไม่เช็คเวลาพัก"
            ck3G2S.ForeColor = Color.Red
            ck3G2S.Visible = True
        End If


        If M_Declared.LoginTime.TypeProcess = 269 Then
            Me.TabControl1.Controls.Add(Me.TabPage9)
            Label79.Visible = False
            OT_per_Month.Visible = False
            HourOT_PerMonth.Visible = False
            Label81.Visible = False
            Label78.Visible = False
            Label80.Visible = False
            TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
        End If
        ' The two shift-special fields take Txt_Special1's width. The first moves 50 pixels right
        ' of its designer position, and the second lines up under it.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then
            ck3G2S.Text = "ได้รับค่าข้าว"
            ck3G2S.Visible = True
            ck3G2S.ForeColor = Color.Blue

            txtShift_SP1.Visible = True
            txtShift_SP2.Visible = True
            txtShift_SP1.Width = Txt_Special1.Width
            txtShift_SP2.Width = Txt_Special1.Width
            txtShift_SP1.Left += 50
            txtShift_SP2.Left = txtShift_SP1.Left
            Label113.Visible = True
            Label114.Visible = True
            Label113.Text = "ค่าชำนาญการ (รายวัน)"
            Label114.Text = "ค่าชำนาญการ (รายเดือน)"

        End If

        If M_Declared.LoginTime.TypeProcess = 272 Then
            ck3G2S.Text = "ไม่คิดเบี้ยขยัน"
            ck3G2S.Visible = True
            ck3G2S.ForeColor = Color.Blue
        End If
        ' Mode 177 lays GroupBox9 over GroupBox7's position and captions Label123 with leave type
        ' 15's name. LoadY was already called for this mode at the start.
        If M_Declared.LoginTime.TypeProcess = 177 Then
            GroupBox9.Visible = True
            GroupBox9.Left = GroupBox7.Left
            GroupBox9.Top = GroupBox7.Top
            Label123.Text = M_Declared.LoginTime.Leave(15)
        End If

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            ck3G2S.Text = "ใช้ TimeSheet"
            ck3G2S.Visible = True
            ck3G2S.ForeColor = Color.Blue

        End If

        ' Uses the same Mobile caption on ckShift_Melrorel as cases 296 and 310 below, but is
        ' chosen by the database case field rather than TypeProcess.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 65 Then
            ckShift_Melrorel.Visible = True
            ckShift_Melrorel.Text = "ลงเวลาในพื้นที่ที่กำหนด (Mobile)"
        End If
        ' Runs after every If block, so a matching Case has the last word on the controls it
        ' touches. Only the first matching Case runs.
        Select Case M_Declared.LoginTime.TypeProcess
            Case 291
                txtShift_SP1.Visible = True
                txtShift_SP2.Visible = True
                txtShift_SP3.Visible = True
            Case 295

                Label113.Text = "ค่ากะ/เดือน"
                Label114.Text = "ค่าอาหาร/เดือน"
                txtShift_SP1.Width = 70
                txtShift_SP2.Width = 70
                txtShift_SP2.Visible = True
                txtShift_SP1.Visible = True
                Label113.Visible = True
                Label114.Visible = True
            ' Shows two Melrorel checkboxes: the first with the Mobile caption, the second
            ' repurposed for a late-deduction option.
            Case 296
                ckShift_Melrorel.Visible = True
                ckShift_Melrorel.Text = "ลงเวลาในพื้นที่ที่กำหนด (Mobile)"


                ckShift_Melrorel_Active.Visible = True
                ckShift_Melrorel_Active.Text = "สาย/งวด หักลดหย่อน ก่อนส่งระบบเงินเดือน"
            Case 306
                Me.TabControl1.Controls.Add(Me.TabPage9)
                Label79.Visible = False
                OT_per_Month.Visible = False
                HourOT_PerMonth.Visible = False
                Label81.Visible = False
                Label78.Visible = False
                Label80.Visible = False
                TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
            Case EmName_VB.P176_dranobex
                ck3G2S.Visible = True
                ck3G2S.ForeColor = Color.Blue
                ck3G2S.Text = "Make Time"
            Case 310
                ckShift_Melrorel.Visible = True
                ckShift_Melrorel.Text = "ลงเวลาในพื้นที่ที่กำหนด (Mobile)"
            Case 213
                Label93.Text = M_Declared.LoginTime.Leave(21)
            Case 315
                Me.TabControl1.Controls.Add(Me.TabPage9)
                Label79.Visible = False
                OT_per_Month.Visible = False
                HourOT_PerMonth.Visible = False
                Label81.Visible = False
                Label78.Visible = False
                Label80.Visible = False
                TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
            Case 325
                Me.TabControl1.Controls.Add(Me.TabPage9)
                Label79.Visible = False
                OT_per_Month.Visible = False
                HourOT_PerMonth.Visible = False
                Label81.Visible = False
                Label78.Visible = False
                Label80.Visible = False
                TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
            Case 317
                Me.TabControl1.Controls.Add(Me.TabPage9)
                Label79.Visible = False
                OT_per_Month.Visible = False
                HourOT_PerMonth.Visible = False
                Label81.Visible = False
                Label78.Visible = False
                Label80.Visible = False
                TabPage9.Text = TMsg.ตั้งค่าฐานวันทำงาน
            ' VelnoRio_Food takes txt_S_Money's left edge and width, so the food amount sits in
            ' the slot of the hidden shift money box. Label32 then carries a long AutoSize-free
            ' explanation caption.
            Case 338
                txt_S_Shift1.Visible = False
                txt_S_Shift2.Visible = False
                txt_S_Money.Visible = False
                VelnoRio_Food.Left = txt_S_Money.Left
                VelnoRio_Food.Width = txt_S_Money.Width
                VelnoRio_Food.Visible = True

                Label31.Text = "เงินพิเศษ ค่าอาหาร เหมา/งวด"
                Label31.AutoSize = True

                Label32.Text = "ลาเต็มวัน หักวันละ (เงิน/งวด)/30 X จำนวนวันที่หัก  [เศษการลา ครึ่งวันไม่นับวันหัก เกิน ครึ่งวัน นับเป็น 1 วัน]"
            ' Places Label116 on Label36's row, 5 pixels right of ckShift_Melrorel_Active's left
            ' edge. The Order checkbox then sits 10 pixels past the label's end: a label at x 105
            ' and 120 wide puts it at x 235, 2 pixels higher.
            Case 322
                Label116.Visible = True
                Label116.Text = "รวม ชม.ทำงาน + OT"
                Label116.ForeColor = Color.Blue
                Label116.Top = Label36.Top
                Label116.Left = ckShift_Melrorel_Active.Left + 5

                ckShift_Melrorel_Order.Left = Label116.Left + 10 + Label116.Width
                ckShift_Melrorel_Order.Top = Label116.Top - 2
                ckShift_Melrorel_Order.Visible = True
            ' Mode 36 moves Label84, S_OTB2 and Label83 onto txt_OT_PayBH's row and shows them, on
            ' top of the OT6 captions set for this mode earlier.
            Case 36
                Label84.AutoSize = True
                Label84.Text = "โอทีคิดเป็นชม (โอที6) ชมละ วันหยุด"
                Label84.Top = txt_OT_PayBH.Top
                S_OTB2.Top = txt_OT_PayBH.Top
                Label83.Top = txt_OT_PayBH.Top

                Label84.Visible = True
                S_OTB2.Visible = True
                Label83.Visible = True
            ' Mode 341 shows a start-date picker aligned with txtShift_SP3, plus two red Melrorel
            ' checkboxes with their own captions.
            Case 341
                Me.SP3_DateStart.Visible = True
                Me.SP3_DateStart.Left = txtShift_SP3.Left
                Label115.Visible = True
                Label115.Text = "วันที่เริ่ม"

                ckShift_Melrorel.Visible = True
                ckShift_Melrorel.ForeColor = Color.Red
                ckShift_Melrorel.Text = "สวัสดิการจูงใจไม่ลาป่วย ประจำเดือน"

                ckShift_Melrorel_Active.Visible = True
                ckShift_Melrorel_Active.ForeColor = Color.Red
                ckShift_Melrorel_Active.Text = "สวัสดิการจูงใจไม่ลาป่วย ปี"
            ' Mode 371 disables the lump-sum OT field and shows the OT radio buttons and GroupBox3
            ' that the mode check at the start hid.
            Case 371
                Label34.Text = "** การกำหนดเงินเวรโอทีเหมาจะอยู่ที่  ตั้งค่า แผนก/ตำแหน่ง **"
                Label34.ForeColor = Color.Red
                Label34.AutoSize = True
                txt_SotB.Enabled = False
                rdOT1.Visible = True : rdOT2.Visible = True : GroupBox3.Visible = True
        End Select

        ' Runs last, so when security_Ck24 is True its caption and red colour replace whatever a
        ' mode block gave ck3G2S. Its 15-pixel left shift adds to any earlier relative shifts.
        If M_Declared.LoginTime.security_Ck24 = True Then
            ck3G2S.Visible = True
            ck3G2S.Text = "คำนวนการทำงาน แบบ รปภ"
            ck3G2S.Left -= 15
            ck3G2S.ForeColor = Color.Red
        End If
    End Sub

End Class
