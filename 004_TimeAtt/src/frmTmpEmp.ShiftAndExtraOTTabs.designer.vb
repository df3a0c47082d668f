Partial Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTmpEmp))
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.Label62.Size = New System.Drawing.Size(72, 16)
        Me.Label62.TabIndex = 389
        Me.Label62.Text = "โอทีเวรพิเศษ"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txt_B_MoneyShiftpersent.BackColor = System.Drawing.Color.White
        Me.txt_B_MoneyShiftpersent.Location = New System.Drawing.Point(440, 8)
        Me.txt_B_MoneyShiftpersent.Name = "txt_B_MoneyShiftpersent"
        Me.txt_B_MoneyShiftpersent.Size = New System.Drawing.Size(32, 20)
        Me.txt_B_MoneyShiftpersent.TabIndex = 401
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(408, 8)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(26, 13)
        Me.Label67.TabIndex = 400
        Me.Label67.Text = "บาท"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(472, 8)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(96, 16)
        Me.Label69.TabIndex = 402
        Me.Label69.Text = "% ของค่าแรง/วัน"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txt_B_MoneyShiftFix.BackColor = System.Drawing.Color.White
        Me.txt_B_MoneyShiftFix.Location = New System.Drawing.Point(368, 8)
        Me.txt_B_MoneyShiftFix.Name = "txt_B_MoneyShiftFix"
        Me.txt_B_MoneyShiftFix.Size = New System.Drawing.Size(32, 20)
        Me.txt_B_MoneyShiftFix.TabIndex = 399
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Location = New System.Drawing.Point(312, 8)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(56, 25)
        Me.Label68.TabIndex = 398
        Me.Label68.Text = "ค่ากะ(เวร)"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TabPage8.Controls.Add(Me.XpGradientPanel9)
        Me.TabPage8.Location = New System.Drawing.Point(4, 40)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(805, 125)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "ตั้งกะงาน"
        Me.TabPage8.UseVisualStyleBackColor = True
        Me.XpGradientPanel9.Controls.Add(Me.CKDeliNewHD)
        Me.XpGradientPanel9.Controls.Add(Me.CKDeliNewH)
        Me.XpGradientPanel9.Controls.Add(Me.txt_CK_RAM_Saturday_HperMonth)
        Me.XpGradientPanel9.Controls.Add(Me.ck_CK_RAM_Saturday)
        Me.XpGradientPanel9.Controls.Add(Me.GroupBox6)
        Me.XpGradientPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel9.EndColor = System.Drawing.Color.DarkSeaGreen
        Me.XpGradientPanel9.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel9.Name = "XpGradientPanel9"
        Me.XpGradientPanel9.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel9.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel9.TabIndex = 0
        Me.CKDeliNewHD.BackColor = System.Drawing.Color.Transparent
        Me.CKDeliNewHD.Location = New System.Drawing.Point(465, 64)
        Me.CKDeliNewHD.Name = "CKDeliNewHD"
        Me.CKDeliNewHD.Size = New System.Drawing.Size(240, 24)
        Me.CKDeliNewHD.TabIndex = 27
        Me.CKDeliNewHD.Text = "ลาติดวันหยุดปกติประจำปี จะไม่นับการลากะ 2"
        Me.CKDeliNewHD.UseVisualStyleBackColor = False
        Me.CKDeliNewH.BackColor = System.Drawing.Color.Transparent
        Me.CKDeliNewH.Location = New System.Drawing.Point(465, 40)
        Me.CKDeliNewH.Name = "CKDeliNewH"
        Me.CKDeliNewH.Size = New System.Drawing.Size(248, 24)
        Me.CKDeliNewH.TabIndex = 26
        Me.CKDeliNewH.Text = "ลาติดวันหยุดปกติ จะไม่นับการลากะ 2"
        Me.CKDeliNewH.UseVisualStyleBackColor = False
        Me.txt_CK_RAM_Saturday_HperMonth.ContextMenu = Me.CM2
        Me.txt_CK_RAM_Saturday_HperMonth.Location = New System.Drawing.Point(649, 16)
        Me.txt_CK_RAM_Saturday_HperMonth.Name = "txt_CK_RAM_Saturday_HperMonth"
        Me.txt_CK_RAM_Saturday_HperMonth.Size = New System.Drawing.Size(32, 20)
        Me.txt_CK_RAM_Saturday_HperMonth.TabIndex = 25
        Me.ck_CK_RAM_Saturday.BackColor = System.Drawing.Color.Transparent
        Me.ck_CK_RAM_Saturday.Location = New System.Drawing.Point(465, 16)
        Me.ck_CK_RAM_Saturday.Name = "ck_CK_RAM_Saturday"
        Me.ck_CK_RAM_Saturday.Size = New System.Drawing.Size(176, 24)
        Me.ck_CK_RAM_Saturday.TabIndex = 22
        Me.ck_CK_RAM_Saturday.Text = "บังคับทำวันเสาร์  / ชั่วโมงบังคับทำ"
        Me.ck_CK_RAM_Saturday.UseVisualStyleBackColor = False
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Ck123_ShiftAut1)
        Me.GroupBox6.Controls.Add(Me.Ck123_ShiftAuto)
        Me.GroupBox6.Controls.Add(Me.txt_Week4)
        Me.GroupBox6.Controls.Add(Me.txt_Week2)
        Me.GroupBox6.Controls.Add(Me.txt_Week1)
        Me.GroupBox6.Controls.Add(Me.LL4)
        Me.GroupBox6.Controls.Add(Me.LL7)
        Me.GroupBox6.Controls.Add(Me.LL2)
        Me.GroupBox6.Controls.Add(Me.LL6)
        Me.GroupBox6.Controls.Add(Me.LL3)
        Me.GroupBox6.Controls.Add(Me.LL1)
        Me.GroupBox6.Controls.Add(Me.LL5)
        Me.GroupBox6.Controls.Add(Me.txt_Week3)
        Me.GroupBox6.Controls.Add(Me.txt_Week5)
        Me.GroupBox6.Controls.Add(Me.txt_Week6)
        Me.GroupBox6.Controls.Add(Me.txt_Week7)
        Me.GroupBox6.Controls.Add(Me.CKH7)
        Me.GroupBox6.Controls.Add(Me.CKH6)
        Me.GroupBox6.Controls.Add(Me.CKH5)
        Me.GroupBox6.Controls.Add(Me.CKH4)
        Me.GroupBox6.Controls.Add(Me.CKH3)
        Me.GroupBox6.Controls.Add(Me.CKH2)
        Me.GroupBox6.Controls.Add(Me.CKH1)
        Me.GroupBox6.Controls.Add(Me.Label73)
        Me.GroupBox6.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(444, 112)
        Me.GroupBox6.TabIndex = 16
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "สัปดาห์"
        Me.Ck123_ShiftAut1.Location = New System.Drawing.Point(144, 88)
        Me.Ck123_ShiftAut1.Name = "Ck123_ShiftAut1"
        Me.Ck123_ShiftAut1.Size = New System.Drawing.Size(128, 16)
        Me.Ck123_ShiftAut1.TabIndex = 26
        Me.Ck123_ShiftAut1.Text = "แบบอัตโนมัติ"
        Me.Ck123_ShiftAuto.Checked = True
        Me.Ck123_ShiftAuto.Location = New System.Drawing.Point(16, 88)
        Me.Ck123_ShiftAuto.Name = "Ck123_ShiftAuto"
        Me.Ck123_ShiftAuto.Size = New System.Drawing.Size(128, 16)
        Me.Ck123_ShiftAuto.TabIndex = 25
        Me.Ck123_ShiftAuto.TabStop = True
        Me.Ck123_ShiftAuto.Text = "แบบสัปดาห์"
        Me.txt_Week4.ContextMenu = Me.CM2
        Me.txt_Week4.Location = New System.Drawing.Point(182, 46)
        Me.txt_Week4.Name = "txt_Week4"
        Me.txt_Week4.Size = New System.Drawing.Size(51, 20)
        Me.txt_Week4.TabIndex = 24
        Me.txt_Week2.ContextMenu = Me.CM2
        Me.txt_Week2.Location = New System.Drawing.Point(72, 46)
        Me.txt_Week2.Name = "txt_Week2"
        Me.txt_Week2.Size = New System.Drawing.Size(51, 20)
        Me.txt_Week2.TabIndex = 23
        Me.txt_Week1.ContextMenu = Me.CM2
        Me.txt_Week1.Location = New System.Drawing.Point(16, 46)
        Me.txt_Week1.Name = "txt_Week1"
        Me.txt_Week1.Size = New System.Drawing.Size(51, 20)
        Me.txt_Week1.TabIndex = 22
        Me.LL4.AutoSize = True
        Me.LL4.Location = New System.Drawing.Point(190, 11)
        Me.LL4.Name = "LL4"
        Me.LL4.Size = New System.Drawing.Size(21, 13)
        Me.LL4.TabIndex = 3
        Me.LL4.Tag = "พุธ"
        Me.LL4.Text = "พุธ"
        Me.LL4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LL7.AutoSize = True
        Me.LL7.Location = New System.Drawing.Point(355, 11)
        Me.LL7.Name = "LL7"
        Me.LL7.Size = New System.Drawing.Size(29, 13)
        Me.LL7.TabIndex = 6
        Me.LL7.Tag = "เสาร์"
        Me.LL7.Text = "เสาร์"
        Me.LL7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LL2.AutoSize = True
        Me.LL2.Location = New System.Drawing.Point(76, 11)
        Me.LL2.Name = "LL2"
        Me.LL2.Size = New System.Drawing.Size(34, 13)
        Me.LL2.TabIndex = 1
        Me.LL2.Tag = "จันทร์"
        Me.LL2.Text = "จันทร์"
        Me.LL2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LL6.AutoSize = True
        Me.LL6.Location = New System.Drawing.Point(302, 11)
        Me.LL6.Name = "LL6"
        Me.LL6.Size = New System.Drawing.Size(28, 13)
        Me.LL6.TabIndex = 5
        Me.LL6.Tag = "ศุกร์"
        Me.LL6.Text = "ศุกร์"
        Me.LL6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LL3.AutoSize = True
        Me.LL3.Location = New System.Drawing.Point(132, 11)
        Me.LL3.Name = "LL3"
        Me.LL3.Size = New System.Drawing.Size(36, 13)
        Me.LL3.TabIndex = 2
        Me.LL3.Tag = "อังคาร"
        Me.LL3.Text = "อังคาร"
        Me.LL3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LL1.AutoSize = True
        Me.LL1.Location = New System.Drawing.Point(11, 11)
        Me.LL1.Name = "LL1"
        Me.LL1.Size = New System.Drawing.Size(39, 13)
        Me.LL1.TabIndex = 7
        Me.LL1.Tag = "อาทิตย์"
        Me.LL1.Text = "อาทิตย์"
        Me.LL1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LL5.AutoSize = True
        Me.LL5.Location = New System.Drawing.Point(238, 11)
        Me.LL5.Name = "LL5"
        Me.LL5.Size = New System.Drawing.Size(49, 13)
        Me.LL5.TabIndex = 4
        Me.LL5.Tag = "พฤหัสบดี"
        Me.LL5.Text = "พฤหัสบดี"
        Me.LL5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txt_Week3.ContextMenu = Me.CM2
        Me.txt_Week3.Location = New System.Drawing.Point(127, 46)
        Me.txt_Week3.Name = "txt_Week3"
        Me.txt_Week3.Size = New System.Drawing.Size(51, 20)
        Me.txt_Week3.TabIndex = 23
        Me.txt_Week5.ContextMenu = Me.CM2
        Me.txt_Week5.Location = New System.Drawing.Point(237, 46)
        Me.txt_Week5.Name = "txt_Week5"
        Me.txt_Week5.Size = New System.Drawing.Size(51, 20)
        Me.txt_Week5.TabIndex = 24
        Me.txt_Week6.ContextMenu = Me.CM2
        Me.txt_Week6.Location = New System.Drawing.Point(291, 46)
        Me.txt_Week6.Name = "txt_Week6"
        Me.txt_Week6.Size = New System.Drawing.Size(51, 20)
        Me.txt_Week6.TabIndex = 24
        Me.txt_Week7.ContextMenu = Me.CM2
        Me.txt_Week7.Location = New System.Drawing.Point(347, 46)
        Me.txt_Week7.Name = "txt_Week7"
        Me.txt_Week7.Size = New System.Drawing.Size(51, 20)
        Me.txt_Week7.TabIndex = 24
        Me.CKH7.Location = New System.Drawing.Point(348, 24)
        Me.CKH7.Name = "CKH7"
        Me.CKH7.Size = New System.Drawing.Size(20, 24)
        Me.CKH7.TabIndex = 21
        Me.CKH6.Location = New System.Drawing.Point(292, 24)
        Me.CKH6.Name = "CKH6"
        Me.CKH6.Size = New System.Drawing.Size(32, 24)
        Me.CKH6.TabIndex = 20
        Me.CKH5.Location = New System.Drawing.Point(238, 24)
        Me.CKH5.Name = "CKH5"
        Me.CKH5.Size = New System.Drawing.Size(32, 24)
        Me.CKH5.TabIndex = 19
        Me.CKH4.Location = New System.Drawing.Point(182, 24)
        Me.CKH4.Name = "CKH4"
        Me.CKH4.Size = New System.Drawing.Size(32, 24)
        Me.CKH4.TabIndex = 18
        Me.CKH3.Location = New System.Drawing.Point(127, 24)
        Me.CKH3.Name = "CKH3"
        Me.CKH3.Size = New System.Drawing.Size(32, 24)
        Me.CKH3.TabIndex = 17
        Me.CKH2.Location = New System.Drawing.Point(73, 24)
        Me.CKH2.Name = "CKH2"
        Me.CKH2.Size = New System.Drawing.Size(32, 24)
        Me.CKH2.TabIndex = 16
        Me.CKH1.Location = New System.Drawing.Point(16, 24)
        Me.CKH1.Name = "CKH1"
        Me.CKH1.Size = New System.Drawing.Size(32, 24)
        Me.CKH1.TabIndex = 15
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(16, 70)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(195, 13)
        Me.Label73.TabIndex = 27
        Me.Label73.Tag = ""
        Me.Label73.Text = "เรียงลำดับกะงานที่เวลาเข้าน้อยไปหามาก"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label73.Visible = False
        Me.TabPage9.Controls.Add(Me.XpGradientPanel10)
        Me.TabPage9.Location = New System.Drawing.Point(4, 40)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(805, 125)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "ตั้งค่าโอทีเหมา/เดือน "
        Me.TabPage9.UseVisualStyleBackColor = True
        Me.XpGradientPanel10.Controls.Add(Me.Label101)
        Me.XpGradientPanel10.Controls.Add(Me.HperUser)
        Me.XpGradientPanel10.Controls.Add(Me.Label92)
        Me.XpGradientPanel10.Controls.Add(Me.Label80)
        Me.XpGradientPanel10.Controls.Add(Me.HourOT_PerMonth)
        Me.XpGradientPanel10.Controls.Add(Me.Label81)
        Me.XpGradientPanel10.Controls.Add(Me.Label78)
        Me.XpGradientPanel10.Controls.Add(Me.OT_per_Month)
        Me.XpGradientPanel10.Controls.Add(Me.Label79)
        Me.XpGradientPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel10.EndColor = System.Drawing.Color.Cornsilk
        Me.XpGradientPanel10.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel10.Name = "XpGradientPanel10"
        Me.XpGradientPanel10.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel10.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel10.TabIndex = 2
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Location = New System.Drawing.Point(203, 13)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(89, 24)
        Me.Label101.TabIndex = 406
        Me.Label101.Text = "HH:MM (08:00) "
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label101, " ")
        Me.HperUser.BackColor = System.Drawing.Color.White
        Me.HperUser.Location = New System.Drawing.Point(154, 14)
        Me.HperUser.Name = "HperUser"
        Me.HperUser.Size = New System.Drawing.Size(44, 20)
        Me.HperUser.TabIndex = 405
        Me.ToolTip1.SetToolTip(Me.HperUser, " ")
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Location = New System.Drawing.Point(8, 13)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(140, 21)
        Me.Label92.TabIndex = 404
        Me.Label92.Text = "ฐานชั่วโมงการทำงานต่อวัน"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(203, 63)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(63, 24)
        Me.Label80.TabIndex = 399
        Me.Label80.Text = "ชั่วโมง"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HourOT_PerMonth.BackColor = System.Drawing.Color.White
        Me.HourOT_PerMonth.Location = New System.Drawing.Point(154, 66)
        Me.HourOT_PerMonth.Name = "HourOT_PerMonth"
        Me.HourOT_PerMonth.Size = New System.Drawing.Size(44, 20)
        Me.HourOT_PerMonth.TabIndex = 398
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Location = New System.Drawing.Point(8, 66)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(136, 25)
        Me.Label81.TabIndex = 397
        Me.Label81.Text = "บังคับโอทีหลังเลิกงาน/เดือน"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(203, 37)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(89, 24)
        Me.Label78.TabIndex = 396
        Me.Label78.Text = "บาท"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OT_per_Month.BackColor = System.Drawing.Color.White
        Me.OT_per_Month.Location = New System.Drawing.Point(131, 40)
        Me.OT_per_Month.Name = "OT_per_Month"
        Me.OT_per_Month.Size = New System.Drawing.Size(66, 20)
        Me.OT_per_Month.TabIndex = 395
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Location = New System.Drawing.Point(8, 37)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(112, 25)
        Me.Label79.TabIndex = 394
        Me.Label79.Text = "โอทีเหมา/เดือน"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TabPage10.Controls.Add(Me.XpGradientPanel11)
        Me.TabPage10.Location = New System.Drawing.Point(4, 40)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(805, 125)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "ตั้งค่า +โอทีเพิ่ม"
        Me.TabPage10.UseVisualStyleBackColor = True
        Me.XpGradientPanel11.Controls.Add(Me.Label85)
        Me.XpGradientPanel11.Controls.Add(Me.Day_OT_VelnoRio)
        Me.XpGradientPanel11.Controls.Add(Me.Label86)
        Me.XpGradientPanel11.Controls.Add(Me.Label87)
        Me.XpGradientPanel11.Controls.Add(Me.Night_OT_VelnoRio)
        Me.XpGradientPanel11.Controls.Add(Me.Label88)
        Me.XpGradientPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel11.EndColor = System.Drawing.Color.PaleVioletRed
        Me.XpGradientPanel11.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel11.Name = "XpGradientPanel11"
        Me.XpGradientPanel11.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel11.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel11.TabIndex = 3
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Location = New System.Drawing.Point(192, 4)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(40, 24)
        Me.Label85.TabIndex = 399
        Me.Label85.Text = "นาที"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Day_OT_VelnoRio.BackColor = System.Drawing.Color.White
        Me.Day_OT_VelnoRio.Location = New System.Drawing.Point(152, 8)
        Me.Day_OT_VelnoRio.Name = "Day_OT_VelnoRio"
        Me.Day_OT_VelnoRio.Size = New System.Drawing.Size(32, 20)
        Me.Day_OT_VelnoRio.TabIndex = 398
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Location = New System.Drawing.Point(8, 8)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(136, 25)
        Me.Label86.TabIndex = 397
        Me.Label86.Text = "กะเช้าทำหลังเลิกงาน 3  ชั่วโมง"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Location = New System.Drawing.Point(192, 28)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(54, 24)
        Me.Label87.TabIndex = 396
        Me.Label87.Text = "นาที"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Night_OT_VelnoRio.BackColor = System.Drawing.Color.White
        Me.Night_OT_VelnoRio.Location = New System.Drawing.Point(152, 32)
        Me.Night_OT_VelnoRio.Name = "Night_OT_VelnoRio"
        Me.Night_OT_VelnoRio.Size = New System.Drawing.Size(32, 20)
        Me.Night_OT_VelnoRio.TabIndex = 395
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Location = New System.Drawing.Point(8, 32)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(136, 25)
        Me.Label88.TabIndex = 394
        Me.Label88.Text = "กะดึกทำหลังเลิกงาน 3  ชั่วโมง"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TabPage11.Controls.Add(Me.XpGradientPanel12)
        Me.TabPage11.Location = New System.Drawing.Point(4, 40)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(805, 125)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "โอที 6 (เงินตามกะ)"
        Me.TabPage11.UseVisualStyleBackColor = True
        Me.XpGradientPanel12.Controls.Add(Me.Label106)
        Me.XpGradientPanel12.Controls.Add(Me.Shift_OTBPlus)
        Me.XpGradientPanel12.Controls.Add(Me.Label107)
        Me.XpGradientPanel12.Controls.Add(Me.S_OTBPlus)
        Me.XpGradientPanel12.Controls.Add(Me.Label104)
        Me.XpGradientPanel12.Controls.Add(Me.Label105)
        Me.XpGradientPanel12.Controls.Add(Me.ShiftRatOT6_SP3)
        Me.XpGradientPanel12.Controls.Add(Me.RatOT6_SP3)
        Me.XpGradientPanel12.Controls.Add(Me.Label102)
        Me.XpGradientPanel12.Controls.Add(Me.Label103)
        Me.XpGradientPanel12.Controls.Add(Me.ShiftRatOT6_SP2)
        Me.XpGradientPanel12.Controls.Add(Me.RatOT6_SP2)
        Me.XpGradientPanel12.Controls.Add(Me.Label111)
        Me.XpGradientPanel12.Controls.Add(Me.Label110)
        Me.XpGradientPanel12.Controls.Add(Me.ShiftRatOT6_SP1)
        Me.XpGradientPanel12.Controls.Add(Me.RatOT6_SP1)
        Me.XpGradientPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel12.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel12.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel12.Name = "XpGradientPanel12"
        Me.XpGradientPanel12.Size = New System.Drawing.Size(799, 119)
        Me.XpGradientPanel12.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel12.TabIndex = 1
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Location = New System.Drawing.Point(6, 90)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(179, 13)
        Me.Label106.TabIndex = 425
        Me.Label106.Text = "4.โอทีเหมาตามกะ(เวร) เครื่องหมาย +"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Shift_OTBPlus.BackColor = System.Drawing.Color.SeaShell
        Me.Shift_OTBPlus.Location = New System.Drawing.Point(188, 87)
        Me.Shift_OTBPlus.Name = "Shift_OTBPlus"
        Me.Shift_OTBPlus.Size = New System.Drawing.Size(452, 20)
        Me.Shift_OTBPlus.TabIndex = 424
        Me.Label107.AutoSize = True
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Location = New System.Drawing.Point(700, 89)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(54, 13)
        Me.Label107.TabIndex = 423
        Me.Label107.Text = "บาท / เวร"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.S_OTBPlus.BackColor = System.Drawing.Color.SeaShell
        Me.S_OTBPlus.Location = New System.Drawing.Point(646, 87)
        Me.S_OTBPlus.Name = "S_OTBPlus"
        Me.S_OTBPlus.Size = New System.Drawing.Size(48, 20)
        Me.S_OTBPlus.TabIndex = 422
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Location = New System.Drawing.Point(6, 62)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(137, 13)
        Me.Label104.TabIndex = 419
        Me.Label104.Text = "3.โอที กะงานพิเศษ  xx,xx ..."
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Location = New System.Drawing.Point(700, 62)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(45, 13)
        Me.Label105.TabIndex = 421
        Me.Label105.Text = "บาท/ชม"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ShiftRatOT6_SP3.BackColor = System.Drawing.Color.White
        Me.ShiftRatOT6_SP3.Location = New System.Drawing.Point(189, 62)
        Me.ShiftRatOT6_SP3.Name = "ShiftRatOT6_SP3"
        Me.ShiftRatOT6_SP3.Size = New System.Drawing.Size(452, 20)
        Me.ShiftRatOT6_SP3.TabIndex = 418
        Me.RatOT6_SP3.BackColor = System.Drawing.Color.White
        Me.RatOT6_SP3.Location = New System.Drawing.Point(646, 62)
        Me.RatOT6_SP3.Name = "RatOT6_SP3"
        Me.RatOT6_SP3.Size = New System.Drawing.Size(48, 20)
        Me.RatOT6_SP3.TabIndex = 420
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Location = New System.Drawing.Point(6, 36)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(137, 13)
        Me.Label102.TabIndex = 415
        Me.Label102.Text = "2.โอที กะงานพิเศษ  xx,xx ..."
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Location = New System.Drawing.Point(700, 36)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(45, 13)
        Me.Label103.TabIndex = 417
        Me.Label103.Text = "บาท/ชม"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ShiftRatOT6_SP2.BackColor = System.Drawing.Color.White
        Me.ShiftRatOT6_SP2.Location = New System.Drawing.Point(189, 36)
        Me.ShiftRatOT6_SP2.Name = "ShiftRatOT6_SP2"
        Me.ShiftRatOT6_SP2.Size = New System.Drawing.Size(452, 20)
        Me.ShiftRatOT6_SP2.TabIndex = 414
        Me.RatOT6_SP2.BackColor = System.Drawing.Color.White
        Me.RatOT6_SP2.Location = New System.Drawing.Point(646, 36)
        Me.RatOT6_SP2.Name = "RatOT6_SP2"
        Me.RatOT6_SP2.Size = New System.Drawing.Size(48, 20)
        Me.RatOT6_SP2.TabIndex = 416
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Location = New System.Drawing.Point(6, 10)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(137, 13)
        Me.Label111.TabIndex = 389
        Me.Label111.Text = "1.โอที กะงานพิเศษ  xx,xx ..."
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Location = New System.Drawing.Point(700, 10)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(45, 13)
        Me.Label110.TabIndex = 391
        Me.Label110.Text = "บาท/ชม"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ShiftRatOT6_SP1.BackColor = System.Drawing.Color.White
        Me.ShiftRatOT6_SP1.Location = New System.Drawing.Point(189, 10)
        Me.ShiftRatOT6_SP1.Name = "ShiftRatOT6_SP1"
        Me.ShiftRatOT6_SP1.Size = New System.Drawing.Size(452, 20)
        Me.ShiftRatOT6_SP1.TabIndex = 374
        Me.RatOT6_SP1.BackColor = System.Drawing.Color.White
        Me.RatOT6_SP1.Location = New System.Drawing.Point(646, 10)
        Me.RatOT6_SP1.Name = "RatOT6_SP1"
        Me.RatOT6_SP1.Size = New System.Drawing.Size(48, 20)
        Me.RatOT6_SP1.TabIndex = 390
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.cmbLevel)
        Me.GroupBox5.Controls.Add(Me.PictureBox2)
        Me.GroupBox5.Controls.Add(Me.txt_User_Annal_M)
        Me.GroupBox5.Controls.Add(Me.txt_User_Annal_H)
        Me.GroupBox5.Controls.Add(Me.txt_User_Annal_D)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.txt_New_Annal_M)
        Me.GroupBox5.Controls.Add(Me.txt_New_Annal_H)
        Me.GroupBox5.Controls.Add(Me.txt_New_Annal_D)
        Me.GroupBox5.Controls.Add(Me.txt_Move_Annal_M)
        Me.GroupBox5.Controls.Add(Me.txt_Old_Annal_M)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.txt_Move_Annal_H)
        Me.GroupBox5.Controls.Add(Me.txt_Old_Annal_H)
        Me.GroupBox5.Controls.Add(Me.txt_Move_Annal_D)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.txt_Old_Annal_D)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.PictureBox3)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label100)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 396)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(573, 73)
        Me.GroupBox5.TabIndex = 332
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "การลา"
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(352, 46)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 20)
        Me.Button2.TabIndex = 364
        Me.Button2.Text = "ปรับสิทธิ์"
        Me.Button2.Visible = False
        Me.cmbLevel.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbLevel.Location = New System.Drawing.Point(528, 9)
        Me.cmbLevel.Name = "cmbLevel"
        Me.cmbLevel.Size = New System.Drawing.Size(40, 21)
        Me.cmbLevel.TabIndex = 360
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(527, 36)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(37, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 361
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        Me.txt_User_Annal_M.BackColor = System.Drawing.Color.SeaShell
        Me.txt_User_Annal_M.Location = New System.Drawing.Point(384, 24)
        Me.txt_User_Annal_M.Name = "txt_User_Annal_M"
        Me.txt_User_Annal_M.Size = New System.Drawing.Size(32, 20)
        Me.txt_User_Annal_M.TabIndex = 352
        Me.txt_User_Annal_H.BackColor = System.Drawing.Color.SeaShell
        Me.txt_User_Annal_H.Location = New System.Drawing.Point(352, 24)
        Me.txt_User_Annal_H.Name = "txt_User_Annal_H"
        Me.txt_User_Annal_H.Size = New System.Drawing.Size(32, 20)
        Me.txt_User_Annal_H.TabIndex = 351
        Me.txt_User_Annal_D.BackColor = System.Drawing.Color.SeaShell
        Me.txt_User_Annal_D.Location = New System.Drawing.Point(320, 24)
        Me.txt_User_Annal_D.Name = "txt_User_Annal_D"
        Me.txt_User_Annal_D.Size = New System.Drawing.Size(32, 20)
        Me.txt_User_Annal_D.TabIndex = 350
        Me.Label15.Location = New System.Drawing.Point(224, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 16)
        Me.Label15.TabIndex = 349
        Me.Label15.Text = "ลาใช้ไปปีที่แล้ว"
        Me.txt_New_Annal_M.BackColor = System.Drawing.Color.White
        Me.txt_New_Annal_M.Location = New System.Drawing.Point(384, 46)
        Me.txt_New_Annal_M.Name = "txt_New_Annal_M"
        Me.txt_New_Annal_M.Size = New System.Drawing.Size(32, 20)
        Me.txt_New_Annal_M.TabIndex = 348
        Me.txt_New_Annal_H.BackColor = System.Drawing.Color.White
        Me.txt_New_Annal_H.Location = New System.Drawing.Point(352, 46)
        Me.txt_New_Annal_H.Name = "txt_New_Annal_H"
        Me.txt_New_Annal_H.Size = New System.Drawing.Size(32, 20)
        Me.txt_New_Annal_H.TabIndex = 347
        Me.txt_New_Annal_D.BackColor = System.Drawing.Color.White
        Me.txt_New_Annal_D.Location = New System.Drawing.Point(320, 46)
        Me.txt_New_Annal_D.Name = "txt_New_Annal_D"
        Me.txt_New_Annal_D.Size = New System.Drawing.Size(32, 20)
        Me.txt_New_Annal_D.TabIndex = 346
        Me.txt_Move_Annal_M.BackColor = System.Drawing.Color.White
        Me.txt_Move_Annal_M.Location = New System.Drawing.Point(187, 46)
        Me.txt_Move_Annal_M.Name = "txt_Move_Annal_M"
        Me.txt_Move_Annal_M.Size = New System.Drawing.Size(32, 20)
        Me.txt_Move_Annal_M.TabIndex = 345
        Me.txt_Old_Annal_M.BackColor = System.Drawing.Color.SeaShell
        Me.txt_Old_Annal_M.Location = New System.Drawing.Point(187, 24)
        Me.txt_Old_Annal_M.Name = "txt_Old_Annal_M"
        Me.txt_Old_Annal_M.Size = New System.Drawing.Size(32, 20)
        Me.txt_Old_Annal_M.TabIndex = 344
        Me.Label14.Location = New System.Drawing.Point(224, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 16)
        Me.Label14.TabIndex = 343
        Me.Label14.Text = "สิทธิ์การลาปีปัจจุบัน"
        Me.txt_Move_Annal_H.BackColor = System.Drawing.Color.White
        Me.txt_Move_Annal_H.Location = New System.Drawing.Point(153, 46)
        Me.txt_Move_Annal_H.Name = "txt_Move_Annal_H"
        Me.txt_Move_Annal_H.Size = New System.Drawing.Size(32, 20)
        Me.txt_Move_Annal_H.TabIndex = 340
        Me.txt_Old_Annal_H.BackColor = System.Drawing.Color.SeaShell
        Me.txt_Old_Annal_H.Location = New System.Drawing.Point(153, 24)
        Me.txt_Old_Annal_H.Name = "txt_Old_Annal_H"
        Me.txt_Old_Annal_H.Size = New System.Drawing.Size(32, 20)
        Me.txt_Old_Annal_H.TabIndex = 339
        Me.txt_Move_Annal_D.BackColor = System.Drawing.Color.White
        Me.txt_Move_Annal_D.Location = New System.Drawing.Point(120, 46)
        Me.txt_Move_Annal_D.Name = "txt_Move_Annal_D"
        Me.txt_Move_Annal_D.Size = New System.Drawing.Size(32, 20)
        Me.txt_Move_Annal_D.TabIndex = 338
        Me.Label13.Location = New System.Drawing.Point(8, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 16)
        Me.Label13.TabIndex = 337
        Me.Label13.Text = "สิทธิ์การลาปีแล้วโอนมา"
        Me.txt_Old_Annal_D.BackColor = System.Drawing.Color.SeaShell
        Me.txt_Old_Annal_D.Location = New System.Drawing.Point(120, 24)
        Me.txt_Old_Annal_D.Name = "txt_Old_Annal_D"
        Me.txt_Old_Annal_D.Size = New System.Drawing.Size(32, 20)
        Me.txt_Old_Annal_D.TabIndex = 336
        Me.Label12.Location = New System.Drawing.Point(8, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 335
        Me.Label12.Text = "สิทธิ์การลาปีที่แล้ว"
        Me.Label11.Location = New System.Drawing.Point(432, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 276
        Me.Label11.Text = "ระดับการลา"
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(388, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 359
        Me.Label24.Text = "นาที"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(354, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 13)
        Me.Label25.TabIndex = 358
        Me.Label25.Text = "ชม."
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(320, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(21, 13)
        Me.Label26.TabIndex = 357
        Me.Label26.Text = "วัน"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(192, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 356
        Me.Label23.Text = "นาที"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(160, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 13)
        Me.Label22.TabIndex = 355
        Me.Label22.Text = "ชม."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(120, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 13)
        Me.Label20.TabIndex = 354
        Me.Label20.Text = "วัน"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(489, 36)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(37, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 361
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        Me.Label16.Location = New System.Drawing.Point(8, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        Me.Label16.TabIndex = 353
        Me.Label16.Text = "สิทธิ์การพักร้อน"
        Me.Label100.Font = New System.Drawing.Font("AngsanaUPC", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label100.Location = New System.Drawing.Point(222, 59)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(92, 14)
        Me.Label100.TabIndex = 365
        Me.Label100.Text = "2011"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.mccS_Position)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.CCE)
        Me.GroupBox1.Controls.Add(Me.ccB)
        Me.GroupBox1.Controls.Add(Me.Label72)
        Me.GroupBox1.Controls.Add(Me.Label71)
        Me.GroupBox1.Controls.Add(Me.TXT_nnNameE)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm6)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm5)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm4)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm3)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm2)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TXT_nnName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_PersonCode)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.txt_PersonCardID)
        Me.GroupBox1.Location = New System.Drawing.Point(4, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(812, 228)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.mccS_Position.BackColor = System.Drawing.Color.SeaShell
        Me.mccS_Position.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.mccS_Position.DesignTimeLayout = GridEXLayout6
        Me.mccS_Position.DisplayMember = "cmName"
        Me.mccS_Position.Enabled = False
        Me.mccS_Position.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Position.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
    End Sub
End Class
