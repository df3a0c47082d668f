Partial Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTmpEmp))
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_B6)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_Code6)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_B5)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_Code5)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_B4)
        Me.XpGradientPanel6.Controls.Add(Me.Label44)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_Code4)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_B3)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_Code3)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_B2)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_Code2)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_B1)
        Me.XpGradientPanel6.Controls.Add(Me.Label43)
        Me.XpGradientPanel6.Controls.Add(Me.txt_Shift_Code1)
        Me.XpGradientPanel6.Controls.Add(Me.Label42)
        Me.XpGradientPanel6.Controls.Add(Me.Label56)
        Me.XpGradientPanel6.Controls.Add(Me.Label57)
        Me.XpGradientPanel6.Controls.Add(Me.Label58)
        Me.XpGradientPanel6.Controls.Add(Me.Label59)
        Me.XpGradientPanel6.Controls.Add(Me.Label60)
        Me.XpGradientPanel6.Controls.Add(Me.Label61)
        Me.XpGradientPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel6.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel6.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel6.Name = "XpGradientPanel6"
        Me.XpGradientPanel6.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel6.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel6.TabIndex = 0
        '
        'txt_Shift_B9
        '
        Me.txt_Shift_B9.BackColor = System.Drawing.Color.White
        Me.txt_Shift_B9.Location = New System.Drawing.Point(371, 96)
        Me.txt_Shift_B9.Name = "txt_Shift_B9"
        Me.txt_Shift_B9.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_B9.TabIndex = 418
        '
        'txt_Shift_Code9
        '
        Me.txt_Shift_Code9.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code9.ContextMenu = Me.CM2
        Me.txt_Shift_Code9.Location = New System.Drawing.Point(331, 96)
        Me.txt_Shift_Code9.Name = "txt_Shift_Code9"
        Me.txt_Shift_Code9.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code9.TabIndex = 417
        '
        'txt_Shift_B8
        '
        Me.txt_Shift_B8.BackColor = System.Drawing.Color.White
        Me.txt_Shift_B8.Location = New System.Drawing.Point(371, 72)
        Me.txt_Shift_B8.Name = "txt_Shift_B8"
        Me.txt_Shift_B8.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_B8.TabIndex = 416
        '
        'txt_Shift_Code8
        '
        Me.txt_Shift_Code8.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code8.ContextMenu = Me.CM2
        Me.txt_Shift_Code8.Location = New System.Drawing.Point(331, 72)
        Me.txt_Shift_Code8.Name = "txt_Shift_Code8"
        Me.txt_Shift_Code8.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code8.TabIndex = 415
        '
        'txt_Shift_B7
        '
        Me.txt_Shift_B7.BackColor = System.Drawing.Color.White
        Me.txt_Shift_B7.Location = New System.Drawing.Point(371, 48)
        Me.txt_Shift_B7.Name = "txt_Shift_B7"
        Me.txt_Shift_B7.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_B7.TabIndex = 414
        '
        'txt_Shift_Code7
        '
        Me.txt_Shift_Code7.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code7.ContextMenu = Me.CM2
        Me.txt_Shift_Code7.Location = New System.Drawing.Point(331, 48)
        Me.txt_Shift_Code7.Name = "txt_Shift_Code7"
        Me.txt_Shift_Code7.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code7.TabIndex = 413
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Location = New System.Drawing.Point(307, 96)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(21, 16)
        Me.Label94.TabIndex = 421
        Me.Label94.Text = "กะ"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Location = New System.Drawing.Point(307, 72)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(21, 16)
        Me.Label95.TabIndex = 420
        Me.Label95.Text = "กะ"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Location = New System.Drawing.Point(307, 48)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(21, 16)
        Me.Label96.TabIndex = 419
        Me.Label96.Text = "กะ"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Location = New System.Drawing.Point(411, 97)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(31, 16)
        Me.Label97.TabIndex = 424
        Me.Label97.Text = "บาท"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Location = New System.Drawing.Point(411, 73)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(31, 16)
        Me.Label98.TabIndex = 423
        Me.Label98.Text = "บาท"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Location = New System.Drawing.Point(411, 49)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(31, 16)
        Me.Label99.TabIndex = 422
        Me.Label99.Text = "บาท"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(32, 96)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(24, 16)
        Me.Label55.TabIndex = 406
        Me.Label55.Text = "กะ"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(32, 72)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(24, 16)
        Me.Label54.TabIndex = 405
        Me.Label54.Text = "กะ"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(136, 98)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(30, 16)
        Me.Label53.TabIndex = 404
        Me.Label53.Text = "บาท"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckNoShift_B
        '
        Me.ckNoShift_B.BackColor = System.Drawing.Color.Transparent
        Me.ckNoShift_B.Location = New System.Drawing.Point(32, 24)
        Me.ckNoShift_B.Name = "ckNoShift_B"
        Me.ckNoShift_B.Size = New System.Drawing.Size(232, 24)
        Me.ckNoShift_B.TabIndex = 403
        Me.ckNoShift_B.Text = "ไม่จ่าย กรณีไม่มีเวลาเข้าออก"
        Me.ckNoShift_B.UseVisualStyleBackColor = False
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(16, 8)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(256, 19)
        Me.Label46.TabIndex = 402
        Me.Label46.Text = "เป็นการกำหนดเงินตามแต่ละกะงานถ้ามาทำงานถึงจะได้"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Shift_B6
        '
        Me.txt_Shift_B6.BackColor = System.Drawing.Color.White
        Me.txt_Shift_B6.Location = New System.Drawing.Point(232, 96)
        Me.txt_Shift_B6.Name = "txt_Shift_B6"
        Me.txt_Shift_B6.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_B6.TabIndex = 401
        '
        'txt_Shift_Code6
        '
        Me.txt_Shift_Code6.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code6.ContextMenu = Me.CM2
        Me.txt_Shift_Code6.Location = New System.Drawing.Point(192, 96)
        Me.txt_Shift_Code6.Name = "txt_Shift_Code6"
        Me.txt_Shift_Code6.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code6.TabIndex = 400
        '
        'txt_Shift_B5
        '
        Me.txt_Shift_B5.BackColor = System.Drawing.Color.White
        Me.txt_Shift_B5.Location = New System.Drawing.Point(232, 72)
        Me.txt_Shift_B5.Name = "txt_Shift_B5"
        Me.txt_Shift_B5.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_B5.TabIndex = 399
        '
        'txt_Shift_Code5
        '
        Me.txt_Shift_Code5.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code5.ContextMenu = Me.CM2
        Me.txt_Shift_Code5.Location = New System.Drawing.Point(192, 72)
        Me.txt_Shift_Code5.Name = "txt_Shift_Code5"
        Me.txt_Shift_Code5.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code5.TabIndex = 398
        '
        'txt_Shift_B4
        '
        Me.txt_Shift_B4.BackColor = System.Drawing.Color.White
        Me.txt_Shift_B4.Location = New System.Drawing.Point(232, 48)
        Me.txt_Shift_B4.Name = "txt_Shift_B4"
        Me.txt_Shift_B4.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_B4.TabIndex = 397
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(136, 74)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(30, 16)
        Me.Label44.TabIndex = 396
        Me.Label44.Text = "บาท"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Shift_Code4
        '
        Me.txt_Shift_Code4.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code4.ContextMenu = Me.CM2
        Me.txt_Shift_Code4.Location = New System.Drawing.Point(192, 48)
        Me.txt_Shift_Code4.Name = "txt_Shift_Code4"
        Me.txt_Shift_Code4.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code4.TabIndex = 394
        '
        'txt_Shift_B3
        '
        Me.txt_Shift_B3.BackColor = System.Drawing.Color.White
        Me.txt_Shift_B3.Location = New System.Drawing.Point(96, 96)
        Me.txt_Shift_B3.Name = "txt_Shift_B3"
        Me.txt_Shift_B3.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_B3.TabIndex = 393
        '
        'txt_Shift_Code3
        '
        Me.txt_Shift_Code3.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code3.ContextMenu = Me.CM2
        Me.txt_Shift_Code3.Location = New System.Drawing.Point(56, 96)
        Me.txt_Shift_Code3.Name = "txt_Shift_Code3"
        Me.txt_Shift_Code3.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code3.TabIndex = 392
        '
        'txt_Shift_B2
        '
        Me.txt_Shift_B2.BackColor = System.Drawing.Color.White
        Me.txt_Shift_B2.Location = New System.Drawing.Point(96, 72)
        Me.txt_Shift_B2.Name = "txt_Shift_B2"
        Me.txt_Shift_B2.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_B2.TabIndex = 391
        '
        'txt_Shift_Code2
        '
        Me.txt_Shift_Code2.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code2.ContextMenu = Me.CM2
        Me.txt_Shift_Code2.Location = New System.Drawing.Point(56, 72)
        Me.txt_Shift_Code2.Name = "txt_Shift_Code2"
        Me.txt_Shift_Code2.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code2.TabIndex = 390
        '
        'txt_Shift_B1
        '
        Me.txt_Shift_B1.BackColor = System.Drawing.Color.White
        Me.txt_Shift_B1.Location = New System.Drawing.Point(96, 48)
        Me.txt_Shift_B1.Name = "txt_Shift_B1"
        Me.txt_Shift_B1.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_B1.TabIndex = 389
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(136, 49)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 16)
        Me.Label43.TabIndex = 388
        Me.Label43.Text = "บาท"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Shift_Code1
        '
        Me.txt_Shift_Code1.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code1.ContextMenu = Me.CM2
        Me.txt_Shift_Code1.Location = New System.Drawing.Point(56, 48)
        Me.txt_Shift_Code1.Name = "txt_Shift_Code1"
        Me.txt_Shift_Code1.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code1.TabIndex = 376
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(32, 48)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(24, 16)
        Me.Label42.TabIndex = 387
        Me.Label42.Text = "กะ"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(168, 96)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(21, 16)
        Me.Label56.TabIndex = 409
        Me.Label56.Text = "กะ"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(168, 72)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(21, 16)
        Me.Label57.TabIndex = 408
        Me.Label57.Text = "กะ"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Location = New System.Drawing.Point(168, 48)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(21, 16)
        Me.Label58.TabIndex = 407
        Me.Label58.Text = "กะ"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Location = New System.Drawing.Point(272, 97)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(31, 16)
        Me.Label59.TabIndex = 412
        Me.Label59.Text = "บาท"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(272, 73)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(31, 16)
        Me.Label60.TabIndex = 411
        Me.Label60.Text = "บาท"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(272, 49)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(31, 16)
        Me.Label61.TabIndex = 410
        Me.Label61.Text = "บาท"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 40)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(805, 125)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ตั้งค่าโอที"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.Ck_CutOTAgility)
        Me.XpGradientPanel3.Controls.Add(Me.ck_CutBahtOTPerShift)
        Me.XpGradientPanel3.Controls.Add(Me.Label84)
        Me.XpGradientPanel3.Controls.Add(Me.ShiftS_OTB2)
        Me.XpGradientPanel3.Controls.Add(Me.Label83)
        Me.XpGradientPanel3.Controls.Add(Me.S_OTB2)
        Me.XpGradientPanel3.Controls.Add(Me.CK_TotalOT6ALL)
        Me.XpGradientPanel3.Controls.Add(Me.ck_Type_OpenOTNextDayonWeekHoliday)
        Me.XpGradientPanel3.Controls.Add(Me.ckb_CK_CUTOT)
        Me.XpGradientPanel3.Controls.Add(Me.Label41)
        Me.XpGradientPanel3.Controls.Add(Me.Label37)
        Me.XpGradientPanel3.Controls.Add(Me.txt_OT6perHD)
        Me.XpGradientPanel3.Controls.Add(Me.Label29)
        Me.XpGradientPanel3.Controls.Add(Me.txt_OT_Break)
        Me.XpGradientPanel3.Controls.Add(Me.Label28)
        Me.XpGradientPanel3.Controls.Add(Me.Label30)
        Me.XpGradientPanel3.Controls.Add(Me.ckb_OTPayB)
        Me.XpGradientPanel3.Controls.Add(Me.txt_OT_PayBH)
        Me.XpGradientPanel3.Controls.Add(Me.ckb_CkPayOT)
        Me.XpGradientPanel3.Controls.Add(Me.Label34)
        Me.XpGradientPanel3.Controls.Add(Me.txt_SotB)
        Me.XpGradientPanel3.Controls.Add(Me.ckB_Sot)
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel3.Controls.Add(Me.ckNOSOTpShift)
        Me.XpGradientPanel3.Controls.Add(Me.ck_OTAutoHDbyEmp)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel3.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 1
        '
        'Ck_CutOTAgility
        '
        Me.Ck_CutOTAgility.AutoSize = True
        Me.Ck_CutOTAgility.BackColor = System.Drawing.Color.Transparent
        Me.Ck_CutOTAgility.Location = New System.Drawing.Point(288, 102)
        Me.Ck_CutOTAgility.Name = "Ck_CutOTAgility"
        Me.Ck_CutOTAgility.Size = New System.Drawing.Size(115, 17)
        Me.Ck_CutOTAgility.TabIndex = 405
        Me.Ck_CutOTAgility.Text = "โอทีไม่ตัดสาย/1-49"
        Me.Ck_CutOTAgility.UseVisualStyleBackColor = False
        '
        'ck_CutBahtOTPerShift
        '
        Me.ck_CutBahtOTPerShift.BackColor = System.Drawing.Color.Transparent
        Me.ck_CutBahtOTPerShift.Location = New System.Drawing.Point(288, 64)
        Me.ck_CutBahtOTPerShift.Name = "ck_CutBahtOTPerShift"
        Me.ck_CutBahtOTPerShift.Size = New System.Drawing.Size(272, 15)
        Me.ck_CutBahtOTPerShift.TabIndex = 394
        Me.ck_CutBahtOTPerShift.Text = "ตัดเงินกรณีที่เวลาทำงานโอทีเหมาไม่ครบตามกำหนดเวลา"
        Me.ck_CutBahtOTPerShift.UseVisualStyleBackColor = False
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Location = New System.Drawing.Point(316, 28)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(56, 16)
        Me.Label84.TabIndex = 404
        Me.Label84.Text = "กะพิเศษ"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ShiftS_OTB2
        '
        Me.ShiftS_OTB2.BackColor = System.Drawing.Color.SeaShell
        Me.ShiftS_OTB2.Location = New System.Drawing.Point(376, 26)
        Me.ShiftS_OTB2.Name = "ShiftS_OTB2"
        Me.ShiftS_OTB2.Size = New System.Drawing.Size(104, 20)
        Me.ShiftS_OTB2.TabIndex = 403
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Location = New System.Drawing.Point(539, 27)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(34, 18)
        Me.Label83.TabIndex = 402
        Me.Label83.Text = "บาท"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'S_OTB2
        '
        Me.S_OTB2.BackColor = System.Drawing.Color.SeaShell
        Me.S_OTB2.Location = New System.Drawing.Point(483, 26)
        Me.S_OTB2.Name = "S_OTB2"
        Me.S_OTB2.Size = New System.Drawing.Size(48, 20)
        Me.S_OTB2.TabIndex = 401
        '
        'CK_TotalOT6ALL
        '
        Me.CK_TotalOT6ALL.BackColor = System.Drawing.Color.Transparent
        Me.CK_TotalOT6ALL.Location = New System.Drawing.Point(12, 67)
        Me.CK_TotalOT6ALL.Name = "CK_TotalOT6ALL"
        Me.CK_TotalOT6ALL.Size = New System.Drawing.Size(82, 35)
        Me.CK_TotalOT6ALL.TabIndex = 400
        Me.CK_TotalOT6ALL.Text = "โอทีทุกตัวเป็น OT6"
        Me.CK_TotalOT6ALL.UseVisualStyleBackColor = False
        '
        'ck_Type_OpenOTNextDayonWeekHoliday
        '
        Me.ck_Type_OpenOTNextDayonWeekHoliday.AutoSize = True
        Me.ck_Type_OpenOTNextDayonWeekHoliday.BackColor = System.Drawing.Color.Transparent
        Me.ck_Type_OpenOTNextDayonWeekHoliday.Location = New System.Drawing.Point(112, 8)
        Me.ck_Type_OpenOTNextDayonWeekHoliday.Name = "ck_Type_OpenOTNextDayonWeekHoliday"
        Me.ck_Type_OpenOTNextDayonWeekHoliday.Size = New System.Drawing.Size(120, 17)
        Me.ck_Type_OpenOTNextDayonWeekHoliday.TabIndex = 398
        Me.ck_Type_OpenOTNextDayonWeekHoliday.Text = "โอทีข้ามคืนแบบปกติ"
        Me.ck_Type_OpenOTNextDayonWeekHoliday.UseVisualStyleBackColor = False
        '
        'ckb_CK_CUTOT
        '
        Me.ckb_CK_CUTOT.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CK_CUTOT.Location = New System.Drawing.Point(12, 4)
        Me.ckb_CK_CUTOT.Name = "ckb_CK_CUTOT"
        Me.ckb_CK_CUTOT.Size = New System.Drawing.Size(104, 24)
        Me.ckb_CK_CUTOT.TabIndex = 381
        Me.ckb_CK_CUTOT.Text = "ไม่ปัดเศษโอที"
        Me.ckb_CK_CUTOT.UseVisualStyleBackColor = False
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(93, 72)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(107, 16)
        Me.Label41.TabIndex = 365
        Me.Label41.Text = "โอที 6 วันหยุด"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(255, 71)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(32, 16)
        Me.Label37.TabIndex = 364
        Me.Label37.Text = "บาท"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_OT6perHD
        '
        Me.txt_OT6perHD.BackColor = System.Drawing.Color.SeaShell
        Me.txt_OT6perHD.Location = New System.Drawing.Point(200, 71)
        Me.txt_OT6perHD.Name = "txt_OT6perHD"
        Me.txt_OT6perHD.Size = New System.Drawing.Size(48, 20)
        Me.txt_OT6perHD.TabIndex = 363
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(255, 104)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 16)
        Me.Label29.TabIndex = 359
        Me.Label29.Text = "บาท"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_OT_Break
        '
        Me.txt_OT_Break.BackColor = System.Drawing.Color.SeaShell
        Me.txt_OT_Break.Location = New System.Drawing.Point(200, 102)
        Me.txt_OT_Break.Name = "txt_OT_Break"
        Me.txt_OT_Break.Size = New System.Drawing.Size(48, 20)
        Me.txt_OT_Break.TabIndex = 358
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(88, 102)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(108, 21)
        Me.Label28.TabIndex = 357
        Me.Label28.Text = "โอทีพักเที่ยงแต่ละคน"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(255, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 16)
        Me.Label30.TabIndex = 356
        Me.Label30.Text = "บาท"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckb_OTPayB
        '
        Me.ckb_OTPayB.BackColor = System.Drawing.Color.Transparent
        Me.ckb_OTPayB.Location = New System.Drawing.Point(12, 48)
        Me.ckb_OTPayB.Name = "ckb_OTPayB"
        Me.ckb_OTPayB.Size = New System.Drawing.Size(184, 24)
        Me.ckb_OTPayB.TabIndex = 354
        Me.ckb_OTPayB.Text = "โอทีคิดเป็นชม (โอที6) ชมละ วันปกติ"
        Me.ckb_OTPayB.UseVisualStyleBackColor = False
        '
        'txt_OT_PayBH
        '
        Me.txt_OT_PayBH.BackColor = System.Drawing.Color.SeaShell
        Me.txt_OT_PayBH.Location = New System.Drawing.Point(200, 48)
        Me.txt_OT_PayBH.Name = "txt_OT_PayBH"
        Me.txt_OT_PayBH.Size = New System.Drawing.Size(48, 20)
        Me.txt_OT_PayBH.TabIndex = 355
        '
        'ckb_CkPayOT
        '
        Me.ckb_CkPayOT.AutoSize = True
        Me.ckb_CkPayOT.BackColor = System.Drawing.Color.Transparent
        Me.ckb_CkPayOT.Location = New System.Drawing.Point(12, 28)
        Me.ckb_CkPayOT.Name = "ckb_CkPayOT"
        Me.ckb_CkPayOT.Size = New System.Drawing.Size(169, 17)
        Me.ckb_CkPayOT.TabIndex = 350
        Me.ckb_CkPayOT.Text = "ไม่คิดเงินโอทีส่งระบบเงินเดือน"
        Me.ckb_CkPayOT.UseVisualStyleBackColor = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(539, 7)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(32, 17)
        Me.Label34.TabIndex = 362
        Me.Label34.Text = "บาท"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SotB
        '
        Me.txt_SotB.BackColor = System.Drawing.Color.SeaShell
        Me.txt_SotB.Location = New System.Drawing.Point(483, 5)
        Me.txt_SotB.Name = "txt_SotB"
        Me.txt_SotB.Size = New System.Drawing.Size(48, 20)
        Me.txt_SotB.TabIndex = 361
        '
        'ckB_Sot
        '
        Me.ckB_Sot.BackColor = System.Drawing.Color.Transparent
        Me.ckB_Sot.Location = New System.Drawing.Point(288, 7)
        Me.ckB_Sot.Name = "ckB_Sot"
        Me.ckB_Sot.Size = New System.Drawing.Size(192, 17)
        Me.ckB_Sot.TabIndex = 360
        Me.ckB_Sot.Text = "โอทีเหมาตามกะ(เวร) เครื่องหมาย +"
        Me.ckB_Sot.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.rdOT2)
        Me.GroupBox3.Controls.Add(Me.rdOT1)
        Me.GroupBox3.Location = New System.Drawing.Point(417, 75)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(143, 48)
        Me.GroupBox3.TabIndex = 397
        Me.GroupBox3.TabStop = False
        '
        'rdOT2
        '
        Me.rdOT2.BackColor = System.Drawing.Color.Transparent
        Me.rdOT2.Location = New System.Drawing.Point(8, 27)
        Me.rdOT2.Name = "rdOT2"
        Me.rdOT2.Size = New System.Drawing.Size(140, 18)
        Me.rdOT2.TabIndex = 396
        Me.rdOT2.Text = "ใช้ปัดเศษโอทีแบบ ที่  2"
        Me.rdOT2.UseVisualStyleBackColor = False
        '
        'rdOT1
        '
        Me.rdOT1.BackColor = System.Drawing.Color.Transparent
        Me.rdOT1.Location = New System.Drawing.Point(8, 9)
        Me.rdOT1.Name = "rdOT1"
        Me.rdOT1.Size = New System.Drawing.Size(135, 18)
        Me.rdOT1.TabIndex = 395
        Me.rdOT1.Text = "ใช้ปัดเศษโอทีแบบ ที่ 1"
        Me.rdOT1.UseVisualStyleBackColor = False
        '
        'ckNOSOTpShift
        '
        Me.ckNOSOTpShift.BackColor = System.Drawing.Color.Transparent
        Me.ckNOSOTpShift.Location = New System.Drawing.Point(288, 45)
        Me.ckNOSOTpShift.Name = "ckNOSOTpShift"
        Me.ckNOSOTpShift.Size = New System.Drawing.Size(367, 19)
        Me.ckNOSOTpShift.TabIndex = 393
        Me.ckNOSOTpShift.Text = "ไม่จ่าย กรณีไม่มีเวลาเข้าออกโอที (ของโอทีเหมาตามกะ)"
        Me.ckNOSOTpShift.UseVisualStyleBackColor = False
        '
        'ck_OTAutoHDbyEmp
        '
        Me.ck_OTAutoHDbyEmp.BackColor = System.Drawing.Color.Transparent
        Me.ck_OTAutoHDbyEmp.Location = New System.Drawing.Point(288, 82)
        Me.ck_OTAutoHDbyEmp.Name = "ck_OTAutoHDbyEmp"
        Me.ck_OTAutoHDbyEmp.Size = New System.Drawing.Size(120, 20)
        Me.ck_OTAutoHDbyEmp.TabIndex = 399
        Me.ck_OTAutoHDbyEmp.Text = "โอทีอัตโนมัติวันหยุด"
        Me.ck_OTAutoHDbyEmp.UseVisualStyleBackColor = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.XpGradientPanel8)
        Me.TabPage7.Location = New System.Drawing.Point(4, 40)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(805, 125)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "เงินพิเศษ ตามวันทำงาน "
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'XpGradientPanel8
        '
        Me.XpGradientPanel8.Controls.Add(Me.grd_Detail)
        Me.XpGradientPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel8.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XpGradientPanel8.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel8.Name = "XpGradientPanel8"
        Me.XpGradientPanel8.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel8.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel8.TabIndex = 0
        '
        'grd_Detail
        '
        Me.grd_Detail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grd_Detail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grd_Detail.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.grd_Detail.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.grd_Detail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grd_Detail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grd_Detail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grd_Detail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout5.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column0.Image", CType(resources.GetObject("GridEXLayout5.LayoutReferences"), Object))})
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.grd_Detail.DesignTimeLayout = GridEXLayout5
        Me.grd_Detail.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Default
        Me.grd_Detail.EmptyRows = True
        Me.grd_Detail.FlatBorderColor = System.Drawing.Color.Empty
        Me.grd_Detail.FlatBorderInHeaders = False
        Me.grd_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grd_Detail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grd_Detail.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.grd_Detail.GroupByBoxVisible = False
        Me.grd_Detail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grd_Detail.HasEditorsControlStyle = True
        Me.grd_Detail.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.grd_Detail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grd_Detail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.Location = New System.Drawing.Point(8, 8)
        Me.grd_Detail.Name = "grd_Detail"
        Me.grd_Detail.RowFormatStyle.BackColor = System.Drawing.Color.MintCream
        Me.grd_Detail.SelectedFormatStyle.Blend = 0.0!
        Me.grd_Detail.Size = New System.Drawing.Size(328, 112)
        Me.grd_Detail.TabIndex = 325
        Me.grd_Detail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.XpGradientPanel7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 40)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(805, 125)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "รายเหมาชั่วโมง/โอทีชั่วโมง/ค่าเวร"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'XpGradientPanel7
        '
        Me.XpGradientPanel7.Controls.Add(Me.txt_ShiftperDayRalmerex3)
        Me.XpGradientPanel7.Controls.Add(Me.Label118)
        Me.XpGradientPanel7.Controls.Add(Me.txt_B_MoneyShiftFix3)
        Me.XpGradientPanel7.Controls.Add(Me.Label119)
        Me.XpGradientPanel7.Controls.Add(Me.Ckpay_HireShift)
        Me.XpGradientPanel7.Controls.Add(Me.Label91)
        Me.XpGradientPanel7.Controls.Add(Me.txt_ShiftperDayRalmerex2)
        Me.XpGradientPanel7.Controls.Add(Me.Label89)
        Me.XpGradientPanel7.Controls.Add(Me.txt_B_MoneyShiftFix2)
        Me.XpGradientPanel7.Controls.Add(Me.Label90)
        Me.XpGradientPanel7.Controls.Add(Me.txt_ShiftperDayRalmerex)
        Me.XpGradientPanel7.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel7.Controls.Add(Me.txt_B_MoneyShiftpersent)
        Me.XpGradientPanel7.Controls.Add(Me.Label67)
        Me.XpGradientPanel7.Controls.Add(Me.Label69)
        Me.XpGradientPanel7.Controls.Add(Me.txt_B_MoneyShiftFix)
        Me.XpGradientPanel7.Controls.Add(Me.Label68)
        Me.XpGradientPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel7.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel7.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel7.Name = "XpGradientPanel7"
        Me.XpGradientPanel7.Size = New System.Drawing.Size(805, 125)
        Me.XpGradientPanel7.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel7.TabIndex = 0
        '
        'txt_ShiftperDayRalmerex3
        '
        Me.txt_ShiftperDayRalmerex3.BackColor = System.Drawing.Color.LightYellow
        Me.txt_ShiftperDayRalmerex3.Location = New System.Drawing.Point(440, 80)
        Me.txt_ShiftperDayRalmerex3.Name = "txt_ShiftperDayRalmerex3"
        Me.txt_ShiftperDayRalmerex3.Size = New System.Drawing.Size(352, 20)
        Me.txt_ShiftperDayRalmerex3.TabIndex = 417
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Location = New System.Drawing.Point(408, 83)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(26, 13)
        Me.Label118.TabIndex = 416
        Me.Label118.Text = "บาท"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_B_MoneyShiftFix3
        '
        Me.txt_B_MoneyShiftFix3.BackColor = System.Drawing.Color.LightYellow
        Me.txt_B_MoneyShiftFix3.Location = New System.Drawing.Point(368, 81)
        Me.txt_B_MoneyShiftFix3.Name = "txt_B_MoneyShiftFix3"
        Me.txt_B_MoneyShiftFix3.Size = New System.Drawing.Size(32, 20)
        Me.txt_B_MoneyShiftFix3.TabIndex = 415
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Location = New System.Drawing.Point(312, 77)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(56, 25)
        Me.Label119.TabIndex = 414
        Me.Label119.Text = "ค่ากะ(เวร)"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ckpay_HireShift
        '
        Me.Ckpay_HireShift.BackColor = System.Drawing.Color.Transparent
        Me.Ckpay_HireShift.Location = New System.Drawing.Point(440, 100)
        Me.Ckpay_HireShift.Name = "Ckpay_HireShift"
        Me.Ckpay_HireShift.Size = New System.Drawing.Size(176, 24)
        Me.Ckpay_HireShift.TabIndex = 413
        Me.Ckpay_HireShift.Text = "จ่ายกรณีเป็นเวรเหมา(+)"
        Me.Ckpay_HireShift.UseVisualStyleBackColor = False
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Location = New System.Drawing.Point(365, 30)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(56, 25)
        Me.Label91.TabIndex = 412
        Me.Label91.Text = "ชื่อกะ(เวร)"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ShiftperDayRalmerex2
        '
        Me.txt_ShiftperDayRalmerex2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_ShiftperDayRalmerex2.Location = New System.Drawing.Point(440, 55)
        Me.txt_ShiftperDayRalmerex2.Name = "txt_ShiftperDayRalmerex2"
        Me.txt_ShiftperDayRalmerex2.Size = New System.Drawing.Size(352, 20)
        Me.txt_ShiftperDayRalmerex2.TabIndex = 411
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(408, 57)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(26, 13)
        Me.Label89.TabIndex = 410
        Me.Label89.Text = "บาท"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_B_MoneyShiftFix2
        '
        Me.txt_B_MoneyShiftFix2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_B_MoneyShiftFix2.Location = New System.Drawing.Point(368, 56)
        Me.txt_B_MoneyShiftFix2.Name = "txt_B_MoneyShiftFix2"
        Me.txt_B_MoneyShiftFix2.Size = New System.Drawing.Size(32, 20)
        Me.txt_B_MoneyShiftFix2.TabIndex = 409
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Location = New System.Drawing.Point(312, 52)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(56, 25)
        Me.Label90.TabIndex = 408
        Me.Label90.Text = "ค่ากะ(เวร)"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ShiftperDayRalmerex
        '
        Me.txt_ShiftperDayRalmerex.Location = New System.Drawing.Point(440, 32)
        Me.txt_ShiftperDayRalmerex.Name = "txt_ShiftperDayRalmerex"
        Me.txt_ShiftperDayRalmerex.Size = New System.Drawing.Size(352, 20)
        Me.txt_ShiftperDayRalmerex.TabIndex = 404
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label117)
        Me.GroupBox2.Controls.Add(Me.Label66)
        Me.GroupBox2.Controls.Add(Me.Label65)
        Me.GroupBox2.Controls.Add(Me.txt_B_OTPerHourCompare)
        Me.GroupBox2.Controls.Add(Me.ckb_Ck_OTPerHourCompare)
        Me.GroupBox2.Controls.Add(Me.Label64)
        Me.GroupBox2.Controls.Add(Me.txt_B_PerHourNormal)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.Label63)
        Me.GroupBox2.Controls.Add(Me.txt_B_PerHourSpecial)
        Me.GroupBox2.Controls.Add(Me.txt_Shift_PerHourSpecial)
        Me.GroupBox2.Controls.Add(Me.ckb_ck_PerHour)
        Me.GroupBox2.Controls.Add(Me.Label62)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 124)
        Me.GroupBox2.TabIndex = 403
        Me.GroupBox2.TabStop = False
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Location = New System.Drawing.Point(26, 83)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(72, 16)
        Me.Label117.TabIndex = 398
        Me.Label117.Text = "กะดึก"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label117.Visible = False
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(24, 83)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(178, 40)
        Me.Label66.TabIndex = 397
        Me.Label66.Text = "ใช้การจ่ายเงินโอทีเปรียบเทียบโอทีเหมา/ชั่วโมง  กับฐานเงินเดือน/วัน (ไม่รวมรายเ" & _
            "หมาชั่วโมง)"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(256, 83)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(26, 13)
        Me.Label65.TabIndex = 396
        Me.Label65.Text = "บาท"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_B_OTPerHourCompare
        '
        Me.txt_B_OTPerHourCompare.BackColor = System.Drawing.Color.White
        Me.txt_B_OTPerHourCompare.Location = New System.Drawing.Point(208, 83)
        Me.txt_B_OTPerHourCompare.Name = "txt_B_OTPerHourCompare"
        Me.txt_B_OTPerHourCompare.Size = New System.Drawing.Size(48, 20)
        Me.txt_B_OTPerHourCompare.TabIndex = 395
        '
        'ckb_Ck_OTPerHourCompare
        '
        Me.ckb_Ck_OTPerHourCompare.BackColor = System.Drawing.Color.Transparent
        Me.ckb_Ck_OTPerHourCompare.Location = New System.Drawing.Point(8, 88)
        Me.ckb_Ck_OTPerHourCompare.Name = "ckb_Ck_OTPerHourCompare"
        Me.ckb_Ck_OTPerHourCompare.Size = New System.Drawing.Size(24, 24)
        Me.ckb_Ck_OTPerHourCompare.TabIndex = 394
        Me.ckb_Ck_OTPerHourCompare.UseVisualStyleBackColor = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Location = New System.Drawing.Point(256, 35)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(26, 13)
        Me.Label64.TabIndex = 393
        Me.Label64.Text = "บาท"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_B_PerHourNormal
        '
        Me.txt_B_PerHourNormal.BackColor = System.Drawing.Color.White
        Me.txt_B_PerHourNormal.Location = New System.Drawing.Point(208, 35)
        Me.txt_B_PerHourNormal.Name = "txt_B_PerHourNormal"
        Me.txt_B_PerHourNormal.Size = New System.Drawing.Size(48, 20)
        Me.txt_B_PerHourNormal.TabIndex = 392
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(24, 29)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(136, 25)
        Me.Label45.TabIndex = 388
        Me.Label45.Text = "โอทีเวรปกติทั่วไป"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(256, 59)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(26, 13)
        Me.Label63.TabIndex = 391
        Me.Label63.Text = "บาท"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_B_PerHourSpecial
        '
        Me.txt_B_PerHourSpecial.BackColor = System.Drawing.Color.White
        Me.txt_B_PerHourSpecial.Location = New System.Drawing.Point(208, 59)
        Me.txt_B_PerHourSpecial.Name = "txt_B_PerHourSpecial"
        Me.txt_B_PerHourSpecial.Size = New System.Drawing.Size(48, 20)
        Me.txt_B_PerHourSpecial.TabIndex = 390
        '
        'txt_Shift_PerHourSpecial
        '
        Me.txt_Shift_PerHourSpecial.BackColor = System.Drawing.Color.White
        Me.txt_Shift_PerHourSpecial.Location = New System.Drawing.Point(101, 59)
        Me.txt_Shift_PerHourSpecial.Name = "txt_Shift_PerHourSpecial"
        Me.txt_Shift_PerHourSpecial.Size = New System.Drawing.Size(99, 20)
        Me.txt_Shift_PerHourSpecial.TabIndex = 374
        '
        'ckb_ck_PerHour
        '
        Me.ckb_ck_PerHour.BackColor = System.Drawing.Color.Transparent
        Me.ckb_ck_PerHour.Location = New System.Drawing.Point(8, 9)
        Me.ckb_ck_PerHour.Name = "ckb_ck_PerHour"
        Me.ckb_ck_PerHour.Size = New System.Drawing.Size(248, 24)
        Me.ckb_ck_PerHour.TabIndex = 351
        Me.ckb_ck_PerHour.Text = "คิดเงินเป็นรายเหมา ชั่วโมง/บาท"
        Me.ckb_ck_PerHour.UseVisualStyleBackColor = False
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Location = New System.Drawing.Point(24, 59)
        Me.Label62.Name = "Label62"
    End Sub

End Class
