Partial Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTmpEmp))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.XpGradientPanel2.Controls.Add(Me.Label36)
        Me.XpGradientPanel2.Controls.Add(Me.mccTp)
        Me.XpGradientPanel2.Controls.Add(Me.ck_NocutLateTime)
        Me.XpGradientPanel2.Controls.Add(Me.ck_NocutEarlyTime)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 0
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.ForeColor = System.Drawing.Color.Red
        Me.Label116.Location = New System.Drawing.Point(681, 54)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(103, 13)
        Me.Label116.TabIndex = 389
        Me.Label116.Text = "ลำดับในการแสดงผล"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label116.Visible = False
        '
        'ckShift_Melrorel_Order
        '
        Me.ckShift_Melrorel_Order.BackColor = System.Drawing.Color.White
        Me.ckShift_Melrorel_Order.Location = New System.Drawing.Point(609, 52)
        Me.ckShift_Melrorel_Order.Name = "ckShift_Melrorel_Order"
        Me.ckShift_Melrorel_Order.Size = New System.Drawing.Size(66, 20)
        Me.ckShift_Melrorel_Order.TabIndex = 388
        Me.ckShift_Melrorel_Order.Visible = False
        '
        'ckShift_Melrorel_Active
        '
        Me.ckShift_Melrorel_Active.AutoSize = True
        Me.ckShift_Melrorel_Active.BackColor = System.Drawing.Color.Transparent
        Me.ckShift_Melrorel_Active.ForeColor = System.Drawing.Color.Red
        Me.ckShift_Melrorel_Active.Location = New System.Drawing.Point(586, 31)
        Me.ckShift_Melrorel_Active.Name = "ckShift_Melrorel_Active"
        Me.ckShift_Melrorel_Active.Size = New System.Drawing.Size(82, 17)
        Me.ckShift_Melrorel_Active.TabIndex = 387
        Me.ckShift_Melrorel_Active.Text = "Non Active "
        Me.ckShift_Melrorel_Active.UseVisualStyleBackColor = False
        Me.ckShift_Melrorel_Active.Visible = False
        '
        'ckShift_Melrorel
        '
        Me.ckShift_Melrorel.AutoSize = True
        Me.ckShift_Melrorel.BackColor = System.Drawing.Color.Transparent
        Me.ckShift_Melrorel.ForeColor = System.Drawing.Color.Red
        Me.ckShift_Melrorel.Location = New System.Drawing.Point(586, 7)
        Me.ckShift_Melrorel.Name = "ckShift_Melrorel"
        Me.ckShift_Melrorel.Size = New System.Drawing.Size(219, 17)
        Me.ckShift_Melrorel.TabIndex = 386
        Me.ckShift_Melrorel.Text = "เพิ่มในหน่วยพิเศษ(สำหรับตั้งกะงาน web)"
        Me.ckShift_Melrorel.UseVisualStyleBackColor = False
        Me.ckShift_Melrorel.Visible = False
        '
        'txt_DecLateB
        '
        Me.txt_DecLateB.BackColor = System.Drawing.Color.White
        Me.txt_DecLateB.Location = New System.Drawing.Point(538, 7)
        Me.txt_DecLateB.Name = "txt_DecLateB"
        Me.txt_DecLateB.Size = New System.Drawing.Size(32, 20)
        Me.txt_DecLateB.TabIndex = 368
        Me.txt_DecLateB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ck3G2S
        '
        Me.ck3G2S.AutoSize = True
        Me.ck3G2S.BackColor = System.Drawing.Color.Transparent
        Me.ck3G2S.Location = New System.Drawing.Point(500, 55)
        Me.ck3G2S.Name = "ck3G2S"
        Me.ck3G2S.Size = New System.Drawing.Size(82, 17)
        Me.ck3G2S.TabIndex = 381
        Me.ck3G2S.Text = "ได้รับ 3G2S"
        Me.ck3G2S.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.Location = New System.Drawing.Point(248, 79)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 21)
        Me.Button5.TabIndex = 383
        Me.Button5.TabStop = False
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = False
        '
        'CkNoProcessDayToPayroll
        '
        Me.CkNoProcessDayToPayroll.AutoSize = True
        Me.CkNoProcessDayToPayroll.BackColor = System.Drawing.Color.Transparent
        Me.CkNoProcessDayToPayroll.Location = New System.Drawing.Point(500, 79)
        Me.CkNoProcessDayToPayroll.Name = "CkNoProcessDayToPayroll"
        Me.CkNoProcessDayToPayroll.Size = New System.Drawing.Size(97, 17)
        Me.CkNoProcessDayToPayroll.TabIndex = 382
        Me.CkNoProcessDayToPayroll.Text = "วันทำงานOT=0"
        Me.CkNoProcessDayToPayroll.UseVisualStyleBackColor = False
        '
        'ck_SummerAuto
        '
        Me.ck_SummerAuto.BackColor = System.Drawing.Color.Transparent
        Me.ck_SummerAuto.Location = New System.Drawing.Point(287, 103)
        Me.ck_SummerAuto.Name = "ck_SummerAuto"
        Me.ck_SummerAuto.Size = New System.Drawing.Size(128, 18)
        Me.ck_SummerAuto.TabIndex = 380
        Me.ck_SummerAuto.Text = "พักร้อนคิดอัตโนมัติ"
        Me.ck_SummerAuto.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label35.Location = New System.Drawing.Point(473, 7)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(94, 20)
        Me.Label35.TabIndex = 379
        Me.Label35.Text = "หักบาท/นาที"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_DecBeforceB
        '
        Me.txt_DecBeforceB.BackColor = System.Drawing.Color.White
        Me.txt_DecBeforceB.Location = New System.Drawing.Point(538, 31)
        Me.txt_DecBeforceB.Name = "txt_DecBeforceB"
        Me.txt_DecBeforceB.Size = New System.Drawing.Size(32, 20)
        Me.txt_DecBeforceB.TabIndex = 369
        Me.txt_DecBeforceB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckb_CkPayLate
        '
        Me.ckb_CkPayLate.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CkPayLate.Location = New System.Drawing.Point(402, 68)
        Me.ckb_CkPayLate.Name = "ckb_CkPayLate"
        Me.ckb_CkPayLate.Size = New System.Drawing.Size(168, 18)
        Me.ckb_CkPayLate.TabIndex = 362
        Me.ckb_CkPayLate.Text = "ไม่คิดเงินสาย"
        Me.ckb_CkPayLate.UseVisualStyleBackColor = False
        '
        'ckb_CkPayBeforce
        '
        Me.ckb_CkPayBeforce.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CkPayBeforce.Location = New System.Drawing.Point(287, 68)
        Me.ckb_CkPayBeforce.Name = "ckb_CkPayBeforce"
        Me.ckb_CkPayBeforce.Size = New System.Drawing.Size(128, 18)
        Me.ckb_CkPayBeforce.TabIndex = 361
        Me.ckb_CkPayBeforce.Text = "ไม่คิดเงินออกก่อน"
        Me.ckb_CkPayBeforce.UseVisualStyleBackColor = False
        '
        'ckb_CkPayShift
        '
        Me.ckb_CkPayShift.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CkPayShift.Location = New System.Drawing.Point(402, 50)
        Me.ckb_CkPayShift.Name = "ckb_CkPayShift"
        Me.ckb_CkPayShift.Size = New System.Drawing.Size(168, 18)
        Me.ckb_CkPayShift.TabIndex = 353
        Me.ckb_CkPayShift.Text = "ได้รับค่ากะ"
        Me.ckb_CkPayShift.UseVisualStyleBackColor = False
        '
        'ckb_CkPayFood
        '
        Me.ckb_CkPayFood.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CkPayFood.Location = New System.Drawing.Point(287, 50)
        Me.ckb_CkPayFood.Name = "ckb_CkPayFood"
        Me.ckb_CkPayFood.Size = New System.Drawing.Size(144, 18)
        Me.ckb_CkPayFood.TabIndex = 352
        Me.ckb_CkPayFood.Text = "ได้รับค่าอาหาร"
        Me.ckb_CkPayFood.UseVisualStyleBackColor = False
        '
        'ckb_CkBeforce
        '
        Me.ckb_CkBeforce.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CkBeforce.Location = New System.Drawing.Point(402, 31)
        Me.ckb_CkBeforce.Name = "ckb_CkBeforce"
        Me.ckb_CkBeforce.Size = New System.Drawing.Size(160, 18)
        Me.ckb_CkBeforce.TabIndex = 351
        Me.ckb_CkBeforce.Text = "หักออกก่อน"
        Me.ckb_CkBeforce.UseVisualStyleBackColor = False
        '
        'ckb_CkLate
        '
        Me.ckb_CkLate.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CkLate.Location = New System.Drawing.Point(402, 7)
        Me.ckb_CkLate.Name = "ckb_CkLate"
        Me.ckb_CkLate.Size = New System.Drawing.Size(170, 24)
        Me.ckb_CkLate.TabIndex = 350
        Me.ckb_CkLate.Text = "หักสาย"
        Me.ckb_CkLate.UseVisualStyleBackColor = False
        '
        'ckb_CkTimeOut
        '
        Me.ckb_CkTimeOut.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CkTimeOut.Location = New System.Drawing.Point(248, 31)
        Me.ckb_CkTimeOut.Name = "ckb_CkTimeOut"
        Me.ckb_CkTimeOut.Size = New System.Drawing.Size(158, 18)
        Me.ckb_CkTimeOut.TabIndex = 347
        Me.ckb_CkTimeOut.Text = "รูดบัตรออก"
        Me.ckb_CkTimeOut.UseVisualStyleBackColor = False
        '
        'ckb_CkTimeIn
        '
        Me.ckb_CkTimeIn.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CkTimeIn.Location = New System.Drawing.Point(248, 7)
        Me.ckb_CkTimeIn.Name = "ckb_CkTimeIn"
        Me.ckb_CkTimeIn.Size = New System.Drawing.Size(158, 24)
        Me.ckb_CkTimeIn.TabIndex = 340
        Me.ckb_CkTimeIn.Text = "รูดบัตรเข้า"
        Me.ckb_CkTimeIn.UseVisualStyleBackColor = False
        '
        'mcc_Holiday
        '
        Me.mcc_Holiday.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Holiday.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mcc_Holiday.DesignTimeLayout = GridEXLayout2
        Me.mcc_Holiday.DisplayMember = "NamePlateHoliday"
        Me.mcc_Holiday.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Holiday.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_Holiday.Location = New System.Drawing.Point(112, 79)
        Me.mcc_Holiday.Name = "mcc_Holiday"
        Me.mcc_Holiday.Size = New System.Drawing.Size(128, 20)
        Me.mcc_Holiday.TabIndex = 341
        Me.mcc_Holiday.ValueMember = "ID_PlateHoliday"
        '
        'mcc_Shifttemplate
        '
        Me.mcc_Shifttemplate.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Shifttemplate.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mcc_Shifttemplate.DesignTimeLayout = GridEXLayout3
        Me.mcc_Shifttemplate.DisplayMember = "Shifttemplate_Name"
        Me.mcc_Shifttemplate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Shifttemplate.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_Shifttemplate.Location = New System.Drawing.Point(112, 102)
        Me.mcc_Shifttemplate.Name = "mcc_Shifttemplate"
        Me.mcc_Shifttemplate.Size = New System.Drawing.Size(160, 20)
        Me.mcc_Shifttemplate.TabIndex = 330
        Me.mcc_Shifttemplate.ValueMember = "ID_Shifttemplate"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(6, 79)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(106, 20)
        Me.Label27.TabIndex = 342
        Me.Label27.Text = "รูปแบบวันหยุดประจำปี"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(8, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 21)
        Me.Label9.TabIndex = 329
        Me.Label9.Text = "แม่แบบกะงาน"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPWork
        '
        Me.txtPWork.BackColor = System.Drawing.Color.SeaShell
        Me.txtPWork.Location = New System.Drawing.Point(221, 56)
        Me.txtPWork.Name = "txtPWork"
        Me.txtPWork.Size = New System.Drawing.Size(60, 20)
        Me.txtPWork.TabIndex = 340
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(173, 59)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 339
        Me.Label21.Text = "อายุงาน"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(148, 59)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 13)
        Me.Label19.TabIndex = 338
        Me.Label19.Text = "วัน"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_numProof
        '
        Me.txt_numProof.BackColor = System.Drawing.Color.SeaShell
        Me.txt_numProof.Location = New System.Drawing.Point(112, 56)
        Me.txt_numProof.Name = "txt_numProof"
        Me.txt_numProof.Size = New System.Drawing.Size(32, 20)
        Me.txt_numProof.TabIndex = 337
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(6, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(106, 24)
        Me.Label18.TabIndex = 335
        Me.Label18.Text = "จำนวนวันทดลองงาน"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccm_PassDate
        '
        Me.ccm_PassDate.BackColor = System.Drawing.Color.SeaShell
        Me.ccm_PassDate.BindableValue = New Date(2004, 10, 22, 0, 0, 0, 0)
        Me.ccm_PassDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccm_PassDate.DropDownCalendar.Name = ""
        Me.ccm_PassDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccm_PassDate.DropDownCalendar.TabIndex = 0
        Me.ccm_PassDate.Location = New System.Drawing.Point(112, 32)
        Me.ccm_PassDate.Name = "ccm_PassDate"
        Me.ccm_PassDate.Size = New System.Drawing.Size(120, 20)
        Me.ccm_PassDate.TabIndex = 333
        Me.ccm_PassDate.Value = New Date(2004, 10, 22, 0, 0, 0, 0)
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(6, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 24)
        Me.Label10.TabIndex = 332
        Me.Label10.Text = "วันเริ่มงาน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccm_StartDate
        '
        Me.ccm_StartDate.BackColor = System.Drawing.Color.SeaShell
        Me.ccm_StartDate.BindableValue = New Date(2004, 10, 22, 0, 0, 0, 0)
        Me.ccm_StartDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccm_StartDate.DropDownCalendar.Name = ""
        Me.ccm_StartDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccm_StartDate.DropDownCalendar.TabIndex = 0
        Me.ccm_StartDate.Location = New System.Drawing.Point(112, 8)
        Me.ccm_StartDate.Name = "ccm_StartDate"
        Me.ccm_StartDate.Size = New System.Drawing.Size(120, 20)
        Me.ccm_StartDate.TabIndex = 331
        Me.ccm_StartDate.Value = New Date(2004, 10, 22, 0, 0, 0, 0)
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(6, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(106, 24)
        Me.Label17.TabIndex = 334
        Me.Label17.Text = "วันครบทดลองงาน"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(424, 105)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(57, 13)
        Me.Label36.TabIndex = 295
        Me.Label36.Text = "การคิดเงิน"
        '
        'mccTp
        '
        Me.mccTp.BackColor = System.Drawing.Color.SeaShell
        Me.mccTp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.mccTp.DesignTimeLayout = GridEXLayout4
        Me.mccTp.DisplayMember = "P_Name"
        Me.mccTp.Enabled = False
        Me.mccTp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccTp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccTp.Location = New System.Drawing.Point(497, 103)
        Me.mccTp.Name = "mccTp"
        Me.mccTp.Size = New System.Drawing.Size(88, 20)
        Me.mccTp.TabIndex = 296
        Me.mccTp.ValueMember = "P_Type"
        '
        'ck_NocutLateTime
        '
        Me.ck_NocutLateTime.BackColor = System.Drawing.Color.Transparent
        Me.ck_NocutLateTime.Location = New System.Drawing.Point(402, 85)
        Me.ck_NocutLateTime.Name = "ck_NocutLateTime"
        Me.ck_NocutLateTime.Size = New System.Drawing.Size(124, 18)
        Me.ck_NocutLateTime.TabIndex = 384
        Me.ck_NocutLateTime.Text = "ไม่ปัดเศษสาย"
        Me.ck_NocutLateTime.UseVisualStyleBackColor = False
        '
        'ck_NocutEarlyTime
        '
        Me.ck_NocutEarlyTime.BackColor = System.Drawing.Color.Transparent
        Me.ck_NocutEarlyTime.Location = New System.Drawing.Point(287, 85)
        Me.ck_NocutEarlyTime.Name = "ck_NocutEarlyTime"
        Me.ck_NocutEarlyTime.Size = New System.Drawing.Size(119, 18)
        Me.ck_NocutEarlyTime.TabIndex = 385
        Me.ck_NocutEarlyTime.Text = "ไม่ปัดเศษออกก่อน"
        Me.ck_NocutEarlyTime.UseVisualStyleBackColor = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.XpGradientPanel5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 40)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(805, 125)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "เงินค่าอาหารพิเศษ"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'XpGradientPanel5
        '
        Me.XpGradientPanel5.Controls.Add(Me.Label77)
        Me.XpGradientPanel5.Controls.Add(Me.Money_Food6NotINout)
        Me.XpGradientPanel5.Controls.Add(Me.Money_Food5NotINout)
        Me.XpGradientPanel5.Controls.Add(Me.Money_Food4NotINout)
        Me.XpGradientPanel5.Controls.Add(Me.Money_Food3NotINout)
        Me.XpGradientPanel5.Controls.Add(Me.Money_Food2NotINout)
        Me.XpGradientPanel5.Controls.Add(Me.Money_Food1NotINout)
        Me.XpGradientPanel5.Controls.Add(Me.Label75)
        Me.XpGradientPanel5.Controls.Add(Me.CkNoMoney_Food)
        Me.XpGradientPanel5.Controls.Add(Me.Label52)
        Me.XpGradientPanel5.Controls.Add(Me.Label51)
        Me.XpGradientPanel5.Controls.Add(Me.Label50)
        Me.XpGradientPanel5.Controls.Add(Me.Label47)
        Me.XpGradientPanel5.Controls.Add(Me.Label49)
        Me.XpGradientPanel5.Controls.Add(Me.txtMoney_Food6)
        Me.XpGradientPanel5.Controls.Add(Me.L6)
        Me.XpGradientPanel5.Controls.Add(Me.txtMoney_Food5)
        Me.XpGradientPanel5.Controls.Add(Me.L5)
        Me.XpGradientPanel5.Controls.Add(Me.txtMoney_Food4)
        Me.XpGradientPanel5.Controls.Add(Me.L4)
        Me.XpGradientPanel5.Controls.Add(Me.txtMoney_Food3)
        Me.XpGradientPanel5.Controls.Add(Me.L3)
        Me.XpGradientPanel5.Controls.Add(Me.txtMoney_Food2)
        Me.XpGradientPanel5.Controls.Add(Me.L2)
        Me.XpGradientPanel5.Controls.Add(Me.txtMoney_Food1)
        Me.XpGradientPanel5.Controls.Add(Me.L1)
        Me.XpGradientPanel5.Controls.Add(Me.Label48)
        Me.XpGradientPanel5.Controls.Add(Me.Label76)
        Me.XpGradientPanel5.Controls.Add(Me.Label74)
        Me.XpGradientPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel5.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel5.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel5.Name = "XpGradientPanel5"
        Me.XpGradientPanel5.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel5.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel5.TabIndex = 0
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Location = New System.Drawing.Point(409, 24)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(72, 24)
        Me.Label77.TabIndex = 402
        Me.Label77.Text = "ไม่รูดบัตรจ่าย"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Money_Food6NotINout
        '
        Me.Money_Food6NotINout.BackColor = System.Drawing.Color.White
        Me.Money_Food6NotINout.Location = New System.Drawing.Point(416, 96)
        Me.Money_Food6NotINout.Name = "Money_Food6NotINout"
        Me.Money_Food6NotINout.Size = New System.Drawing.Size(48, 20)
        Me.Money_Food6NotINout.TabIndex = 400
        '
        'Money_Food5NotINout
        '
        Me.Money_Food5NotINout.BackColor = System.Drawing.Color.White
        Me.Money_Food5NotINout.Location = New System.Drawing.Point(416, 72)
        Me.Money_Food5NotINout.Name = "Money_Food5NotINout"
        Me.Money_Food5NotINout.Size = New System.Drawing.Size(48, 20)
        Me.Money_Food5NotINout.TabIndex = 399
        '
        'Money_Food4NotINout
        '
        Me.Money_Food4NotINout.BackColor = System.Drawing.Color.White
        Me.Money_Food4NotINout.Location = New System.Drawing.Point(416, 48)
        Me.Money_Food4NotINout.Name = "Money_Food4NotINout"
        Me.Money_Food4NotINout.Size = New System.Drawing.Size(48, 20)
        Me.Money_Food4NotINout.TabIndex = 398
        '
        'Money_Food3NotINout
        '
        Me.Money_Food3NotINout.BackColor = System.Drawing.Color.White
        Me.Money_Food3NotINout.Location = New System.Drawing.Point(176, 96)
        Me.Money_Food3NotINout.Name = "Money_Food3NotINout"
        Me.Money_Food3NotINout.Size = New System.Drawing.Size(48, 20)
        Me.Money_Food3NotINout.TabIndex = 397
        '
        'Money_Food2NotINout
        '
        Me.Money_Food2NotINout.BackColor = System.Drawing.Color.White
        Me.Money_Food2NotINout.Location = New System.Drawing.Point(176, 72)
        Me.Money_Food2NotINout.Name = "Money_Food2NotINout"
        Me.Money_Food2NotINout.Size = New System.Drawing.Size(48, 20)
        Me.Money_Food2NotINout.TabIndex = 396
        '
        'Money_Food1NotINout
        '
        Me.Money_Food1NotINout.BackColor = System.Drawing.Color.White
        Me.Money_Food1NotINout.Location = New System.Drawing.Point(176, 48)
        Me.Money_Food1NotINout.Name = "Money_Food1NotINout"
        Me.Money_Food1NotINout.Size = New System.Drawing.Size(48, 20)
        Me.Money_Food1NotINout.TabIndex = 395
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(352, 24)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(72, 24)
        Me.Label75.TabIndex = 394
        Me.Label75.Text = "รูดบัตรจ่าย"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CkNoMoney_Food
        '
        Me.CkNoMoney_Food.BackColor = System.Drawing.Color.Transparent
        Me.CkNoMoney_Food.Location = New System.Drawing.Point(24, 5)
        Me.CkNoMoney_Food.Name = "CkNoMoney_Food"
        Me.CkNoMoney_Food.Size = New System.Drawing.Size(176, 24)
        Me.CkNoMoney_Food.TabIndex = 392
        Me.CkNoMoney_Food.Text = "ไม่จ่าย กรณีไม่มีเวลาเข้าหรือออก"
        Me.CkNoMoney_Food.UseVisualStyleBackColor = False
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(472, 96)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(32, 24)
        Me.Label52.TabIndex = 391
        Me.Label52.Text = "บาท"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(472, 72)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 24)
        Me.Label51.TabIndex = 390
        Me.Label51.Text = "บาท"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(232, 96)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(32, 24)
        Me.Label50.TabIndex = 389
        Me.Label50.Text = "บาท"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(232, 72)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(32, 24)
        Me.Label47.TabIndex = 388
        Me.Label47.Text = "บาท"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(472, 48)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(64, 24)
        Me.Label49.TabIndex = 387
        Me.Label49.Text = "บาท"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoney_Food6
        '
        Me.txtMoney_Food6.BackColor = System.Drawing.Color.White
        Me.txtMoney_Food6.Location = New System.Drawing.Point(360, 96)
        Me.txtMoney_Food6.Name = "txtMoney_Food6"
        Me.txtMoney_Food6.Size = New System.Drawing.Size(48, 20)
        Me.txtMoney_Food6.TabIndex = 385
        '
        'L6
        '
        Me.L6.BackColor = System.Drawing.Color.Transparent
        Me.L6.Location = New System.Drawing.Point(296, 96)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(64, 21)
        Me.L6.TabIndex = 384
        Me.L6.Text = "พิเศษ 1"
        Me.L6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoney_Food5
        '
        Me.txtMoney_Food5.BackColor = System.Drawing.Color.White
        Me.txtMoney_Food5.Location = New System.Drawing.Point(360, 72)
        Me.txtMoney_Food5.Name = "txtMoney_Food5"
        Me.txtMoney_Food5.Size = New System.Drawing.Size(48, 20)
        Me.txtMoney_Food5.TabIndex = 383
        '
        'L5
        '
        Me.L5.BackColor = System.Drawing.Color.Transparent
        Me.L5.Location = New System.Drawing.Point(296, 72)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(64, 21)
        Me.L5.TabIndex = 382
        Me.L5.Text = "พิเศษ 1"
        Me.L5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoney_Food4
        '
        Me.txtMoney_Food4.BackColor = System.Drawing.Color.White
        Me.txtMoney_Food4.Location = New System.Drawing.Point(360, 48)
        Me.txtMoney_Food4.Name = "txtMoney_Food4"
        Me.txtMoney_Food4.Size = New System.Drawing.Size(48, 20)
        Me.txtMoney_Food4.TabIndex = 381
        '
        'L4
        '
        Me.L4.BackColor = System.Drawing.Color.Transparent
        Me.L4.Location = New System.Drawing.Point(296, 48)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(64, 21)
        Me.L4.TabIndex = 380
        Me.L4.Text = "พิเศษ 1"
        Me.L4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoney_Food3
        '
        Me.txtMoney_Food3.BackColor = System.Drawing.Color.White
        Me.txtMoney_Food3.Location = New System.Drawing.Point(120, 96)
        Me.txtMoney_Food3.Name = "txtMoney_Food3"
        Me.txtMoney_Food3.Size = New System.Drawing.Size(48, 20)
        Me.txtMoney_Food3.TabIndex = 379
        '
        'L3
        '
        Me.L3.BackColor = System.Drawing.Color.Transparent
        Me.L3.Location = New System.Drawing.Point(48, 96)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(72, 21)
        Me.L3.TabIndex = 378
        Me.L3.Text = "พิเศษ 1"
        Me.L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoney_Food2
        '
        Me.txtMoney_Food2.BackColor = System.Drawing.Color.White
        Me.txtMoney_Food2.Location = New System.Drawing.Point(120, 72)
        Me.txtMoney_Food2.Name = "txtMoney_Food2"
        Me.txtMoney_Food2.Size = New System.Drawing.Size(48, 20)
        Me.txtMoney_Food2.TabIndex = 377
        '
        'L2
        '
        Me.L2.BackColor = System.Drawing.Color.Transparent
        Me.L2.Location = New System.Drawing.Point(48, 72)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(72, 21)
        Me.L2.TabIndex = 376
        Me.L2.Text = "พิเศษ 1"
        Me.L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoney_Food1
        '
        Me.txtMoney_Food1.BackColor = System.Drawing.Color.White
        Me.txtMoney_Food1.Location = New System.Drawing.Point(120, 48)
        Me.txtMoney_Food1.Name = "txtMoney_Food1"
        Me.txtMoney_Food1.Size = New System.Drawing.Size(48, 20)
        Me.txtMoney_Food1.TabIndex = 375
        '
        'L1
        '
        Me.L1.BackColor = System.Drawing.Color.Transparent
        Me.L1.Location = New System.Drawing.Point(48, 48)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(72, 21)
        Me.L1.TabIndex = 374
        Me.L1.Text = "พิเศษ 1"
        Me.L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(232, 48)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(32, 24)
        Me.Label48.TabIndex = 386
        Me.Label48.Text = "บาท"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Location = New System.Drawing.Point(176, 27)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(72, 24)
        Me.Label76.TabIndex = 401
        Me.Label76.Text = "ไม่รูดบัตรจ่าย"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(112, 26)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(72, 24)
        Me.Label74.TabIndex = 393
        Me.Label74.Text = "รูดบัตรจ่าย"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.XpGradientPanel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 40)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(805, 125)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "เงินพิเศษ"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.Controls.Add(Me.SP3_DateStart)
        Me.XpGradientPanel4.Controls.Add(Me.txtShift_SP3)
        Me.XpGradientPanel4.Controls.Add(Me.Label115)
        Me.XpGradientPanel4.Controls.Add(Me.txtShift_SP2)
        Me.XpGradientPanel4.Controls.Add(Me.Label114)
        Me.XpGradientPanel4.Controls.Add(Me.txtShift_SP1)
        Me.XpGradientPanel4.Controls.Add(Me.Label113)
        Me.XpGradientPanel4.Controls.Add(Me.Label82)
        Me.XpGradientPanel4.Controls.Add(Me.VelnoRio_Food)
        Me.XpGradientPanel4.Controls.Add(Me.Label40)
        Me.XpGradientPanel4.Controls.Add(Me.Label39)
        Me.XpGradientPanel4.Controls.Add(Me.Label38)
        Me.XpGradientPanel4.Controls.Add(Me.Txt_Special3)
        Me.XpGradientPanel4.Controls.Add(Me.lblSP_3)
        Me.XpGradientPanel4.Controls.Add(Me.Txt_Special2)
        Me.XpGradientPanel4.Controls.Add(Me.lblSP_2)
        Me.XpGradientPanel4.Controls.Add(Me.Txt_Special1)
        Me.XpGradientPanel4.Controls.Add(Me.lblSP_1)
        Me.XpGradientPanel4.Controls.Add(Me.Label33)
        Me.XpGradientPanel4.Controls.Add(Me.Label32)
        Me.XpGradientPanel4.Controls.Add(Me.txt_S_Money)
        Me.XpGradientPanel4.Controls.Add(Me.txt_S_Shift2)
        Me.XpGradientPanel4.Controls.Add(Me.txt_S_Shift1)
        Me.XpGradientPanel4.Controls.Add(Me.Label31)
        Me.XpGradientPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel4.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel4.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel4.Name = "XpGradientPanel4"
        Me.XpGradientPanel4.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel4.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel4.TabIndex = 0
        '
        'txtShift_SP3
        '
        Me.txtShift_SP3.BackColor = System.Drawing.Color.White
        Me.txtShift_SP3.Location = New System.Drawing.Point(312, 96)
        Me.txtShift_SP3.Name = "txtShift_SP3"
        Me.txtShift_SP3.Size = New System.Drawing.Size(257, 20)
        Me.txtShift_SP3.TabIndex = 388
        Me.txtShift_SP3.Visible = False
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Location = New System.Drawing.Point(238, 100)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(52, 13)
        Me.Label115.TabIndex = 387
        Me.Label115.Text = "กะที่ได้รับ"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label115.Visible = False
        '
        'txtShift_SP2
        '
        Me.txtShift_SP2.BackColor = System.Drawing.Color.White
        Me.txtShift_SP2.Location = New System.Drawing.Point(312, 73)
        Me.txtShift_SP2.Name = "txtShift_SP2"
        Me.txtShift_SP2.Size = New System.Drawing.Size(257, 20)
        Me.txtShift_SP2.TabIndex = 386
        Me.txtShift_SP2.Visible = False
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Location = New System.Drawing.Point(238, 78)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(52, 13)
        Me.Label114.TabIndex = 385
        Me.Label114.Text = "กะที่ได้รับ"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label114.Visible = False
        '
        'txtShift_SP1
        '
        Me.txtShift_SP1.BackColor = System.Drawing.Color.White
        Me.txtShift_SP1.Location = New System.Drawing.Point(311, 50)
        Me.txtShift_SP1.Name = "txtShift_SP1"
        Me.txtShift_SP1.Size = New System.Drawing.Size(257, 20)
        Me.txtShift_SP1.TabIndex = 384
        Me.txtShift_SP1.Visible = False
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Location = New System.Drawing.Point(237, 54)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(52, 13)
        Me.Label113.TabIndex = 383
        Me.Label113.Text = "กะที่ได้รับ"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label113.Visible = False
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Location = New System.Drawing.Point(360, 19)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(56, 24)
        Me.Label82.TabIndex = 382
        Me.Label82.Text = "หมายเลขบัตรอาหาร"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VelnoRio_Food
        '
        Me.VelnoRio_Food.BackColor = System.Drawing.Color.White
        Me.VelnoRio_Food.Location = New System.Drawing.Point(416, 19)
        Me.VelnoRio_Food.Name = "VelnoRio_Food"
        Me.VelnoRio_Food.Size = New System.Drawing.Size(154, 20)
        Me.VelnoRio_Food.TabIndex = 381
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(190, 100)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(26, 13)
        Me.Label40.TabIndex = 380
        Me.Label40.Text = "บาท"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(190, 76)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(26, 13)
        Me.Label39.TabIndex = 379
        Me.Label39.Text = "บาท"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(190, 52)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(26, 13)
        Me.Label38.TabIndex = 378
        Me.Label38.Text = "บาท"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_Special3
        '
        Me.Txt_Special3.BackColor = System.Drawing.Color.White
        Me.Txt_Special3.Location = New System.Drawing.Point(120, 96)
        Me.Txt_Special3.Name = "Txt_Special3"
        Me.Txt_Special3.Size = New System.Drawing.Size(64, 20)
        Me.Txt_Special3.TabIndex = 377
        '
        'lblSP_3
        '
        Me.lblSP_3.BackColor = System.Drawing.Color.Transparent
        Me.lblSP_3.Location = New System.Drawing.Point(9, 96)
        Me.lblSP_3.Name = "lblSP_3"
        Me.lblSP_3.Size = New System.Drawing.Size(104, 21)
        Me.lblSP_3.TabIndex = 376
        Me.lblSP_3.Text = "พิเศษ 3"
        Me.lblSP_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_Special2
        '
        Me.Txt_Special2.BackColor = System.Drawing.Color.White
        Me.Txt_Special2.Location = New System.Drawing.Point(120, 72)
        Me.Txt_Special2.Name = "Txt_Special2"
        Me.Txt_Special2.Size = New System.Drawing.Size(64, 20)
        Me.Txt_Special2.TabIndex = 375
        '
        'lblSP_2
        '
        Me.lblSP_2.BackColor = System.Drawing.Color.Transparent
        Me.lblSP_2.Location = New System.Drawing.Point(9, 72)
        Me.lblSP_2.Name = "lblSP_2"
        Me.lblSP_2.Size = New System.Drawing.Size(104, 21)
        Me.lblSP_2.TabIndex = 374
        Me.lblSP_2.Text = "พิเศษ 2"
        Me.lblSP_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_Special1
        '
        Me.Txt_Special1.BackColor = System.Drawing.Color.White
        Me.Txt_Special1.Location = New System.Drawing.Point(120, 48)
        Me.Txt_Special1.Name = "Txt_Special1"
        Me.Txt_Special1.Size = New System.Drawing.Size(64, 20)
        Me.Txt_Special1.TabIndex = 373
        '
        'lblSP_1
        '
        Me.lblSP_1.BackColor = System.Drawing.Color.Transparent
        Me.lblSP_1.Location = New System.Drawing.Point(9, 48)
        Me.lblSP_1.Name = "lblSP_1"
        Me.lblSP_1.Size = New System.Drawing.Size(104, 21)
        Me.lblSP_1.TabIndex = 372
        Me.lblSP_1.Text = "พิเศษ 1"
        Me.lblSP_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(214, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(8, 16)
        Me.Label33.TabIndex = 371
        Me.Label33.Text = "="
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(286, 19)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(26, 13)
        Me.Label32.TabIndex = 370
        Me.Label32.Text = "บาท"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_S_Money
        '
        Me.txt_S_Money.BackColor = System.Drawing.Color.SeaShell
        Me.txt_S_Money.Location = New System.Drawing.Point(230, 16)
        Me.txt_S_Money.Name = "txt_S_Money"
        Me.txt_S_Money.Size = New System.Drawing.Size(48, 20)
        Me.txt_S_Money.TabIndex = 369
        '
        'txt_S_Shift2
        '
        Me.txt_S_Shift2.BackColor = System.Drawing.Color.SeaShell
        Me.txt_S_Shift2.Location = New System.Drawing.Point(174, 16)
        Me.txt_S_Shift2.Name = "txt_S_Shift2"
        Me.txt_S_Shift2.Size = New System.Drawing.Size(32, 20)
        Me.txt_S_Shift2.TabIndex = 368
        '
        'txt_S_Shift1
        '
        Me.txt_S_Shift1.BackColor = System.Drawing.Color.White
        Me.txt_S_Shift1.Location = New System.Drawing.Point(142, 16)
        Me.txt_S_Shift1.Name = "txt_S_Shift1"
        Me.txt_S_Shift1.Size = New System.Drawing.Size(32, 20)
        Me.txt_S_Shift1.TabIndex = 367
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(9, 14)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(120, 21)
        Me.Label31.TabIndex = 366
        Me.Label31.Text = "ทำควบกะ 2 กะในวัน"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.XpGradientPanel6)
        Me.TabPage5.Location = New System.Drawing.Point(4, 40)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(805, 125)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "เงินค่าอาหารตามกะงาน"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'XpGradientPanel6
        '
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_B9)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_Code9)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_B8)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_Code8)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_B7)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_Code7)
        Me.XpGradientPanel6.Controls.Add(Me.Label94)
        Me.XpGradientPanel6.Controls.Add(Me.Label95)
        Me.XpGradientPanel6.Controls.Add(Me.Label96)
        Me.XpGradientPanel6.Controls.Add(Me.Label97)
        Me.XpGradientPanel6.Controls.Add(Me.Label98)
        Me.XpGradientPanel6.Controls.Add(Me.Label99)
        Me.XpGradientPanel6.Controls.Add(Me.Label55)
        Me.XpGradientPanel6.Controls.Add(Me.Label54)
        Me.XpGradientPanel6.Controls.Add(Me.Label53)
        Me.XpGradientPanel6.Controls.Add(Me.ckNoShift_B)
        Me.XpGradientPanel6.Controls.Add(Me.Label46)
    End Sub
End Class
