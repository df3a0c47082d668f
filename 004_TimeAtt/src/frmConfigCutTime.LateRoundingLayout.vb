Partial Public Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel4.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel4.Name = "XpGradientPanel4"
        Me.XpGradientPanel4.Size = New System.Drawing.Size(872, 433)
        Me.XpGradientPanel4.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel4.TabIndex = 16
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(639, 25)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(162, 40)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "ตั้งค่าปัดเศษสายเป็นขาดงาน"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'HCKLate
        '
        Me.HCKLate.BackColor = System.Drawing.Color.Transparent
        Me.HCKLate.ForeColor = System.Drawing.Color.Red
        Me.HCKLate.Location = New System.Drawing.Point(639, 57)
        Me.HCKLate.Name = "HCKLate"
        Me.HCKLate.Size = New System.Drawing.Size(171, 50)
        Me.HCKLate.TabIndex = 15
        Me.HCKLate.Text = "คิดเป็นขาดงานตามนาทีที่สาย เศษของ ชม จะปัดเป็น 1 ชม"
        Me.HCKLate.UseVisualStyleBackColor = False
        Me.HCKLate.Visible = False
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.BackColor = System.Drawing.Color.Transparent
        Me.Label215.Location = New System.Drawing.Point(8, 391)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(138, 13)
        Me.Label215.TabIndex = 14
        Me.Label215.Text = "สายเฉพาะที่เกินหักเงิน/งวด"
        '
        'Dec_Late
        '
        Me.Dec_Late.BackColor = System.Drawing.Color.White
        Me.Dec_Late.Location = New System.Drawing.Point(152, 388)
        Me.Dec_Late.Name = "Dec_Late"
        Me.Dec_Late.Size = New System.Drawing.Size(39, 20)
        Me.Dec_Late.TabIndex = 12
        Me.Dec_Late.Text = "120"
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.BackColor = System.Drawing.Color.Transparent
        Me.Label214.Location = New System.Drawing.Point(192, 391)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(27, 13)
        Me.Label214.TabIndex = 13
        Me.Label214.Text = "นาที"
        '
        'ck_SumBreakLate
        '
        Me.ck_SumBreakLate.AutoSize = True
        Me.ck_SumBreakLate.BackColor = System.Drawing.Color.Transparent
        Me.ck_SumBreakLate.Location = New System.Drawing.Point(224, 390)
        Me.ck_SumBreakLate.Name = "ck_SumBreakLate"
        Me.ck_SumBreakLate.Size = New System.Drawing.Size(193, 17)
        Me.ck_SumBreakLate.TabIndex = 11
        Me.ck_SumBreakLate.Text = "ใช้ สายพัก + ออกก่อนพัก  รวม/ งวด"
        Me.ck_SumBreakLate.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Location = New System.Drawing.Point(120, 88)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(104, 24)
        Me.RadioButton2.TabIndex = 9
        Me.RadioButton2.Text = "สายแบบที่ 2"
        Me.RadioButton2.UseVisualStyleBackColor = False
        Me.RadioButton2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(16, 88)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(104, 24)
        Me.RadioButton1.TabIndex = 8
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "สายแบบที่ 1"
        Me.RadioButton1.UseVisualStyleBackColor = False
        Me.RadioButton1.Visible = False
        '
        'ck_Late_All_Beforce
        '
        Me.ck_Late_All_Beforce.AutoSize = True
        Me.ck_Late_All_Beforce.BackColor = System.Drawing.Color.Transparent
        Me.ck_Late_All_Beforce.Location = New System.Drawing.Point(448, 390)
        Me.ck_Late_All_Beforce.Name = "ck_Late_All_Beforce"
        Me.ck_Late_All_Beforce.Size = New System.Drawing.Size(188, 17)
        Me.ck_Late_All_Beforce.TabIndex = 7
        Me.ck_Late_All_Beforce.Text = "ใช้นับครั้ง หักสาย + ออกก่อน / งวด"
        Me.ck_Late_All_Beforce.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txt_OverLateTimeM)
        Me.GroupBox1.Controls.Add(Me.ckb_ck_CUTLate)
        Me.GroupBox1.Controls.Add(Me.txt_OverLateTime)
        Me.GroupBox1.Controls.Add(Me.ckb_ckOverLateTime)
        Me.GroupBox1.Controls.Add(Me.ckb_ck_NoCountLate)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Location = New System.Drawing.Point(225, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 96)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "สายเกินเวลาคิดเป็นขาดงาน"
        '
        'txt_OverLateTimeM
        '
        Me.txt_OverLateTimeM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_OverLateTimeM.Location = New System.Drawing.Point(130, 21)
        Me.txt_OverLateTimeM.Name = "txt_OverLateTimeM"
        Me.txt_OverLateTimeM.Size = New System.Drawing.Size(40, 20)
        Me.txt_OverLateTimeM.TabIndex = 9
        Me.txt_OverLateTimeM.Text = "120"
        Me.ToolTip1.SetToolTip(Me.txt_OverLateTimeM, "รายเดือน")
        Me.txt_OverLateTimeM.Visible = False
        '
        'ckb_ck_CUTLate
        '
        Me.ckb_ck_CUTLate.Location = New System.Drawing.Point(40, 64)
        Me.ckb_ck_CUTLate.Name = "ckb_ck_CUTLate"
        Me.ckb_ck_CUTLate.Size = New System.Drawing.Size(160, 24)
        Me.ckb_ck_CUTLate.TabIndex = 8
        Me.ckb_ck_CUTLate.Text = "ตัดเวลาสายทิ้ง"
        '
        'txt_OverLateTime
        '
        Me.txt_OverLateTime.BackColor = System.Drawing.Color.White
        Me.txt_OverLateTime.Location = New System.Drawing.Point(88, 21)
        Me.txt_OverLateTime.Name = "txt_OverLateTime"
        Me.txt_OverLateTime.Size = New System.Drawing.Size(40, 20)
        Me.txt_OverLateTime.TabIndex = 3
        Me.txt_OverLateTime.Text = "120"
        '
        'ckb_ckOverLateTime
        '
        Me.ckb_ckOverLateTime.Location = New System.Drawing.Point(8, 24)
        Me.ckb_ckOverLateTime.Name = "ckb_ckOverLateTime"
        Me.ckb_ckOverLateTime.Size = New System.Drawing.Size(80, 16)
        Me.ckb_ckOverLateTime.TabIndex = 2
        Me.ckb_ckOverLateTime.Text = "สายเกิน"
        '
        'ckb_ck_NoCountLate
        '
        Me.ckb_ck_NoCountLate.Location = New System.Drawing.Point(40, 47)
        Me.ckb_ck_NoCountLate.Name = "ckb_ck_NoCountLate"
        Me.ckb_ck_NoCountLate.Size = New System.Drawing.Size(160, 17)
        Me.ckb_ck_NoCountLate.TabIndex = 4
        Me.ckb_ck_NoCountLate.Text = "ไม่นับครั้งสาย"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(169, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "นาที"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.rdb_ckLate_To_Abs2)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.txt_Late_absHour)
        Me.GroupBox6.Controls.Add(Me.rdb_ckLate_To_Abs)
        Me.GroupBox6.Location = New System.Drawing.Point(208, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(192, 72)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "กรณีคิดเป็นขาดงาน"
        '
        'rdb_ckLate_To_Abs2
        '
        Me.rdb_ckLate_To_Abs2.Location = New System.Drawing.Point(8, 48)
        Me.rdb_ckLate_To_Abs2.Name = "rdb_ckLate_To_Abs2"
        Me.rdb_ckLate_To_Abs2.Size = New System.Drawing.Size(176, 16)
        Me.rdb_ckLate_To_Abs2.TabIndex = 7
        Me.rdb_ckLate_To_Abs2.Text = "คิดเป็นขาดงานตามนาทีที่สาย"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(149, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "นาที"
        '
        'txt_Late_absHour
        '
        Me.txt_Late_absHour.BackColor = System.Drawing.Color.White
        Me.txt_Late_absHour.Location = New System.Drawing.Point(106, 22)
        Me.txt_Late_absHour.Name = "txt_Late_absHour"
        Me.txt_Late_absHour.Size = New System.Drawing.Size(40, 20)
        Me.txt_Late_absHour.TabIndex = 6
        Me.txt_Late_absHour.Text = "1"
        '
        'rdb_ckLate_To_Abs
        '
        Me.rdb_ckLate_To_Abs.Location = New System.Drawing.Point(8, 24)
        Me.rdb_ckLate_To_Abs.Name = "rdb_ckLate_To_Abs"
        Me.rdb_ckLate_To_Abs.Size = New System.Drawing.Size(72, 16)
        Me.rdb_ckLate_To_Abs.TabIndex = 5
        Me.rdb_ckLate_To_Abs.Text = "คิดเป็นขาดงาน"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ckb_ckFirstLate)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 48)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "การนับเวลาสาย"
        '
        'ckb_ckFirstLate
        '
        Me.ckb_ckFirstLate.Location = New System.Drawing.Point(8, 24)
        Me.ckb_ckFirstLate.Name = "ckb_ckFirstLate"
        Me.ckb_ckFirstLate.Size = New System.Drawing.Size(176, 16)
        Me.ckb_ckFirstLate.TabIndex = 1
        Me.ckb_ckFirstLate.Text = "นับสายที่นาทีแรกเข้างาน"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label50)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.Label55)
        Me.GroupBox4.Controls.Add(Me.Label56)
        Me.GroupBox4.Controls.Add(Me.Label57)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.txtCountLate8_P3)
        Me.GroupBox4.Controls.Add(Me.txtCountLate7_P3)
        Me.GroupBox4.Controls.Add(Me.txtCountLate6_P3)
        Me.GroupBox4.Controls.Add(Me.txtCountLate5_P3)
        Me.GroupBox4.Controls.Add(Me.txtCountLate4_P3)
        Me.GroupBox4.Controls.Add(Me.txtCountLate3_P3)
        Me.GroupBox4.Controls.Add(Me.txtCountLate2_P3)
        Me.GroupBox4.Controls.Add(Me.txtCountLate1_P3)
        Me.GroupBox4.Controls.Add(Me.txtCountLate8_P2)
        Me.GroupBox4.Controls.Add(Me.txtCountLate7_P2)
        Me.GroupBox4.Controls.Add(Me.txtCountLate6_P2)
        Me.GroupBox4.Controls.Add(Me.txtCountLate5_P2)
        Me.GroupBox4.Controls.Add(Me.txtCountLate4_P2)
        Me.GroupBox4.Controls.Add(Me.txtCountLate3_P2)
        Me.GroupBox4.Controls.Add(Me.txtCountLate2_P2)
        Me.GroupBox4.Controls.Add(Me.txtCountLate1_P2)
        Me.GroupBox4.Controls.Add(Me.txtCountLate8_P1)
        Me.GroupBox4.Controls.Add(Me.txtCountLate7_P1)
        Me.GroupBox4.Controls.Add(Me.txtCountLate6_P1)
        Me.GroupBox4.Controls.Add(Me.txtCountLate5_P1)
        Me.GroupBox4.Controls.Add(Me.txtCountLate4_P1)
        Me.GroupBox4.Controls.Add(Me.txtCountLate3_P1)
        Me.GroupBox4.Controls.Add(Me.txtCountLate2_P1)
        Me.GroupBox4.Controls.Add(Me.txtCountLate1_P1)
        Me.GroupBox4.Controls.Add(Me.rdbLate_TimeorMoney2)
        Me.GroupBox4.Controls.Add(Me.rdbLate_TimeorMoney)
        Me.GroupBox4.Controls.Add(Me.ckbCountLateP)
        Me.GroupBox4.Location = New System.Drawing.Point(432, 112)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 272)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "นับครั้งสาย / งวด"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label50.Location = New System.Drawing.Point(96, 240)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(16, 16)
        Me.Label50.TabIndex = 156
        Me.Label50.Text = "="
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label51.Location = New System.Drawing.Point(96, 216)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(16, 16)
        Me.Label51.TabIndex = 155
        Me.Label51.Text = "="
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label52.Location = New System.Drawing.Point(96, 192)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(16, 16)
        Me.Label52.TabIndex = 154
        Me.Label52.Text = "="
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label53.Location = New System.Drawing.Point(96, 168)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(16, 16)
        Me.Label53.TabIndex = 153
        Me.Label53.Text = "="
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label54.Location = New System.Drawing.Point(96, 144)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(16, 16)
        Me.Label54.TabIndex = 152
        Me.Label54.Text = "="
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label55.Location = New System.Drawing.Point(96, 120)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(16, 16)
        Me.Label55.TabIndex = 151
        Me.Label55.Text = "="
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label56.Location = New System.Drawing.Point(96, 96)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(16, 16)
        Me.Label56.TabIndex = 150
        Me.Label56.Text = "="
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label57.Location = New System.Drawing.Point(96, 72)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(16, 16)
        Me.Label57.TabIndex = 149
        Me.Label57.Text = "="
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(160, 240)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(27, 13)
        Me.Label34.TabIndex = 148
        Me.Label34.Text = "นาที"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(160, 216)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(27, 13)
        Me.Label35.TabIndex = 147
        Me.Label35.Text = "นาที"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(160, 192)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 13)
        Me.Label36.TabIndex = 146
        Me.Label36.Text = "นาที"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(160, 168)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(27, 13)
        Me.Label37.TabIndex = 145
        Me.Label37.Text = "นาที"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(160, 144)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(27, 13)
        Me.Label38.TabIndex = 144
        Me.Label38.Text = "นาที"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(160, 120)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(27, 13)
        Me.Label39.TabIndex = 143
        Me.Label39.Text = "นาที"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(160, 96)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(27, 13)
        Me.Label40.TabIndex = 142
        Me.Label40.Text = "นาที"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(160, 72)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(27, 13)
        Me.Label41.TabIndex = 141
        Me.Label41.Text = "นาที"
        '
        'txtCountLate8_P3
        '
        Me.txtCountLate8_P3.BackColor = System.Drawing.Color.White
        Me.txtCountLate8_P3.Location = New System.Drawing.Point(120, 240)
        Me.txtCountLate8_P3.Name = "txtCountLate8_P3"
        Me.txtCountLate8_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate8_P3.TabIndex = 27
        Me.txtCountLate8_P3.Text = "0"
        '
        'txtCountLate7_P3
        '
        Me.txtCountLate7_P3.BackColor = System.Drawing.Color.White
        Me.txtCountLate7_P3.Location = New System.Drawing.Point(120, 216)
        Me.txtCountLate7_P3.Name = "txtCountLate7_P3"
        Me.txtCountLate7_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate7_P3.TabIndex = 24
        Me.txtCountLate7_P3.Text = "0"
        '
        'txtCountLate6_P3
        '
        Me.txtCountLate6_P3.BackColor = System.Drawing.Color.White
        Me.txtCountLate6_P3.Location = New System.Drawing.Point(120, 192)
        Me.txtCountLate6_P3.Name = "txtCountLate6_P3"
        Me.txtCountLate6_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate6_P3.TabIndex = 21
        Me.txtCountLate6_P3.Text = "0"
        '
        'txtCountLate5_P3
        '
        Me.txtCountLate5_P3.BackColor = System.Drawing.Color.White
        Me.txtCountLate5_P3.Location = New System.Drawing.Point(120, 168)
        Me.txtCountLate5_P3.Name = "txtCountLate5_P3"
        Me.txtCountLate5_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate5_P3.TabIndex = 18
        Me.txtCountLate5_P3.Text = "0"
        '
        'txtCountLate4_P3
        '
        Me.txtCountLate4_P3.BackColor = System.Drawing.Color.White
        Me.txtCountLate4_P3.Location = New System.Drawing.Point(120, 144)
        Me.txtCountLate4_P3.Name = "txtCountLate4_P3"
        Me.txtCountLate4_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate4_P3.TabIndex = 15
        Me.txtCountLate4_P3.Text = "0"
        '
        'txtCountLate3_P3
        '
        Me.txtCountLate3_P3.BackColor = System.Drawing.Color.White
        Me.txtCountLate3_P3.Location = New System.Drawing.Point(120, 120)
        Me.txtCountLate3_P3.Name = "txtCountLate3_P3"
        Me.txtCountLate3_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate3_P3.TabIndex = 12
        Me.txtCountLate3_P3.Text = "0"
        '
        'txtCountLate2_P3
        '
        Me.txtCountLate2_P3.BackColor = System.Drawing.Color.White
        Me.txtCountLate2_P3.Location = New System.Drawing.Point(120, 96)
        Me.txtCountLate2_P3.Name = "txtCountLate2_P3"
        Me.txtCountLate2_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate2_P3.TabIndex = 9
        Me.txtCountLate2_P3.Text = "0"
        '
        'txtCountLate1_P3
        '
        Me.txtCountLate1_P3.BackColor = System.Drawing.Color.White
        Me.txtCountLate1_P3.Location = New System.Drawing.Point(120, 72)
        Me.txtCountLate1_P3.Name = "txtCountLate1_P3"
        Me.txtCountLate1_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate1_P3.TabIndex = 6
        Me.txtCountLate1_P3.Text = "0"
        '
        'txtCountLate8_P2
        '
        Me.txtCountLate8_P2.BackColor = System.Drawing.Color.White
        Me.txtCountLate8_P2.Location = New System.Drawing.Point(56, 240)
        Me.txtCountLate8_P2.Name = "txtCountLate8_P2"
        Me.txtCountLate8_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate8_P2.TabIndex = 26
        Me.txtCountLate8_P2.Text = "0"
        '
        'txtCountLate7_P2
        '
        Me.txtCountLate7_P2.BackColor = System.Drawing.Color.White
        Me.txtCountLate7_P2.Location = New System.Drawing.Point(56, 216)
        Me.txtCountLate7_P2.Name = "txtCountLate7_P2"
        Me.txtCountLate7_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate7_P2.TabIndex = 23
        Me.txtCountLate7_P2.Text = "0"
        '
        'txtCountLate6_P2
        '
        Me.txtCountLate6_P2.BackColor = System.Drawing.Color.White
        Me.txtCountLate6_P2.Location = New System.Drawing.Point(56, 192)
        Me.txtCountLate6_P2.Name = "txtCountLate6_P2"
        Me.txtCountLate6_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate6_P2.TabIndex = 20
        Me.txtCountLate6_P2.Text = "0"
        '
        'txtCountLate5_P2
        '
        Me.txtCountLate5_P2.BackColor = System.Drawing.Color.White
        Me.txtCountLate5_P2.Location = New System.Drawing.Point(56, 168)
        Me.txtCountLate5_P2.Name = "txtCountLate5_P2"
        Me.txtCountLate5_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate5_P2.TabIndex = 17
        Me.txtCountLate5_P2.Text = "0"
        '
        'txtCountLate4_P2
        '
        Me.txtCountLate4_P2.BackColor = System.Drawing.Color.White
        Me.txtCountLate4_P2.Location = New System.Drawing.Point(56, 144)
        Me.txtCountLate4_P2.Name = "txtCountLate4_P2"
        Me.txtCountLate4_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate4_P2.TabIndex = 14
        Me.txtCountLate4_P2.Text = "0"
        '
        'txtCountLate3_P2
        '
        Me.txtCountLate3_P2.BackColor = System.Drawing.Color.White
        Me.txtCountLate3_P2.Location = New System.Drawing.Point(56, 120)
        Me.txtCountLate3_P2.Name = "txtCountLate3_P2"
        Me.txtCountLate3_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate3_P2.TabIndex = 11
        Me.txtCountLate3_P2.Text = "0"
        '
        'txtCountLate2_P2
        '
        Me.txtCountLate2_P2.BackColor = System.Drawing.Color.White
        Me.txtCountLate2_P2.Location = New System.Drawing.Point(56, 96)
        Me.txtCountLate2_P2.Name = "txtCountLate2_P2"
        Me.txtCountLate2_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate2_P2.TabIndex = 8
        Me.txtCountLate2_P2.Text = "0"
        '
        'txtCountLate1_P2
        '
        Me.txtCountLate1_P2.BackColor = System.Drawing.Color.White
        Me.txtCountLate1_P2.Location = New System.Drawing.Point(56, 72)
        Me.txtCountLate1_P2.Name = "txtCountLate1_P2"
        Me.txtCountLate1_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate1_P2.TabIndex = 5
        Me.txtCountLate1_P2.Text = "0"
        '
        'txtCountLate8_P1
        '
        Me.txtCountLate8_P1.BackColor = System.Drawing.Color.White
        Me.txtCountLate8_P1.Location = New System.Drawing.Point(16, 240)
        Me.txtCountLate8_P1.Name = "txtCountLate8_P1"
        Me.txtCountLate8_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate8_P1.TabIndex = 25
        Me.txtCountLate8_P1.Text = "0"
        '
        'txtCountLate7_P1
        '
        Me.txtCountLate7_P1.BackColor = System.Drawing.Color.White
        Me.txtCountLate7_P1.Location = New System.Drawing.Point(16, 216)
        Me.txtCountLate7_P1.Name = "txtCountLate7_P1"
        Me.txtCountLate7_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate7_P1.TabIndex = 22
        Me.txtCountLate7_P1.Text = "0"
        '
        'txtCountLate6_P1
        '
        Me.txtCountLate6_P1.BackColor = System.Drawing.Color.White
        Me.txtCountLate6_P1.Location = New System.Drawing.Point(16, 192)
        Me.txtCountLate6_P1.Name = "txtCountLate6_P1"
        Me.txtCountLate6_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate6_P1.TabIndex = 19
        Me.txtCountLate6_P1.Text = "0"
        '
        'txtCountLate5_P1
        '
        Me.txtCountLate5_P1.BackColor = System.Drawing.Color.White
        Me.txtCountLate5_P1.Location = New System.Drawing.Point(16, 168)
        Me.txtCountLate5_P1.Name = "txtCountLate5_P1"
        Me.txtCountLate5_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate5_P1.TabIndex = 16
        Me.txtCountLate5_P1.Text = "0"
        '
        'txtCountLate4_P1
        '
        Me.txtCountLate4_P1.BackColor = System.Drawing.Color.White
        Me.txtCountLate4_P1.Location = New System.Drawing.Point(16, 144)
        Me.txtCountLate4_P1.Name = "txtCountLate4_P1"
        Me.txtCountLate4_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate4_P1.TabIndex = 13
        Me.txtCountLate4_P1.Text = "0"
        '
        'txtCountLate3_P1
        '
        Me.txtCountLate3_P1.BackColor = System.Drawing.Color.White
        Me.txtCountLate3_P1.Location = New System.Drawing.Point(16, 120)
        Me.txtCountLate3_P1.Name = "txtCountLate3_P1"
        Me.txtCountLate3_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate3_P1.TabIndex = 10
        Me.txtCountLate3_P1.Text = "0"
        '
        'txtCountLate2_P1
        '
        Me.txtCountLate2_P1.BackColor = System.Drawing.Color.White
        Me.txtCountLate2_P1.Location = New System.Drawing.Point(16, 96)
        Me.txtCountLate2_P1.Name = "txtCountLate2_P1"
        Me.txtCountLate2_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate2_P1.TabIndex = 7
        Me.txtCountLate2_P1.Text = "0"
        '
        'txtCountLate1_P1
        '
        Me.txtCountLate1_P1.BackColor = System.Drawing.Color.White
        Me.txtCountLate1_P1.Location = New System.Drawing.Point(16, 72)
        Me.txtCountLate1_P1.Name = "txtCountLate1_P1"
        Me.txtCountLate1_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCountLate1_P1.TabIndex = 4
        Me.txtCountLate1_P1.Text = "0"
        '
        'rdbLate_TimeorMoney2
        '
        Me.rdbLate_TimeorMoney2.Location = New System.Drawing.Point(104, 48)
        Me.rdbLate_TimeorMoney2.Name = "rdbLate_TimeorMoney2"
        Me.rdbLate_TimeorMoney2.Size = New System.Drawing.Size(80, 16)
        Me.rdbLate_TimeorMoney2.TabIndex = 3
        Me.rdbLate_TimeorMoney2.Text = "เหมาเป็นบาท"
        '
        'rdbLate_TimeorMoney
        '
        Me.rdbLate_TimeorMoney.Checked = True
        Me.rdbLate_TimeorMoney.Location = New System.Drawing.Point(16, 48)
        Me.rdbLate_TimeorMoney.Name = "rdbLate_TimeorMoney"
        Me.rdbLate_TimeorMoney.Size = New System.Drawing.Size(88, 16)
        Me.rdbLate_TimeorMoney.TabIndex = 2
        Me.rdbLate_TimeorMoney.TabStop = True
        Me.rdbLate_TimeorMoney.Text = "คิดเป็นเวลา"
        '
        'ckbCountLateP
        '
        Me.ckbCountLateP.Location = New System.Drawing.Point(16, 16)
        Me.ckbCountLateP.Name = "ckbCountLateP"
        Me.ckbCountLateP.Size = New System.Drawing.Size(160, 24)
        Me.ckbCountLateP.TabIndex = 1
        Me.ckbCountLateP.Text = "ใช้นับครั้งหักสาย"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.txtCutLate8_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate7_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate6_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate5_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate4_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate3_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate2_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate1_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate8_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate7_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate6_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate5_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate4_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate3_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate2_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate1_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate8_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate7_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate6_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate5_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate4_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate3_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate2_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate1_P1)
        Me.GroupBox5.Controls.Add(Me.rdb_ck_CutLateP2)
        Me.GroupBox5.Controls.Add(Me.rdb_ck_CutLateP)
        Me.GroupBox5.Location = New System.Drawing.Point(224, 112)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(200, 272)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "สายสะสม / งวด"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label42.Location = New System.Drawing.Point(96, 240)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(16, 16)
        Me.Label42.TabIndex = 116
        Me.Label42.Text = "="
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label43.Location = New System.Drawing.Point(96, 216)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(16, 16)
        Me.Label43.TabIndex = 115
        Me.Label43.Text = "="
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label44.Location = New System.Drawing.Point(96, 192)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(16, 16)
        Me.Label44.TabIndex = 114
        Me.Label44.Text = "="
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label45.Location = New System.Drawing.Point(96, 168)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(16, 16)
        Me.Label45.TabIndex = 113
        Me.Label45.Text = "="
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label46.Location = New System.Drawing.Point(96, 144)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(16, 16)
        Me.Label46.TabIndex = 112
        Me.Label46.Text = "="
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label47.Location = New System.Drawing.Point(96, 120)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(16, 16)
        Me.Label47.TabIndex = 111
        Me.Label47.Text = "="
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label48.Location = New System.Drawing.Point(96, 96)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(16, 16)
        Me.Label48.TabIndex = 110
        Me.Label48.Text = "="
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label49.Location = New System.Drawing.Point(96, 72)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(16, 16)
        Me.Label49.TabIndex = 109
        Me.Label49.Text = "="
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(160, 240)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(27, 13)
        Me.Label26.TabIndex = 108
        Me.Label26.Text = "นาที"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(160, 216)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 13)
        Me.Label27.TabIndex = 107
        Me.Label27.Text = "นาที"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(160, 192)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 13)
        Me.Label28.TabIndex = 106
        Me.Label28.Text = "นาที"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(160, 168)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 13)
        Me.Label29.TabIndex = 105
        Me.Label29.Text = "นาที"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(160, 144)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 13)
        Me.Label30.TabIndex = 104
        Me.Label30.Text = "นาที"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(160, 120)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(27, 13)
        Me.Label31.TabIndex = 103
        Me.Label31.Text = "นาที"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(160, 96)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 13)
        Me.Label32.TabIndex = 102
        Me.Label32.Text = "นาที"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(160, 72)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 13)
        Me.Label33.TabIndex = 101
        Me.Label33.Text = "นาที"
        '
        'txtCutLate8_P3
        '
        Me.txtCutLate8_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate8_P3.Location = New System.Drawing.Point(116, 240)
        Me.txtCutLate8_P3.Name = "txtCutLate8_P3"
        Me.txtCutLate8_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate8_P3.TabIndex = 26
        Me.txtCutLate8_P3.Text = "0"
        '
        'txtCutLate7_P3
        '
        Me.txtCutLate7_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate7_P3.Location = New System.Drawing.Point(116, 216)
        Me.txtCutLate7_P3.Name = "txtCutLate7_P3"
        Me.txtCutLate7_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate7_P3.TabIndex = 23
        Me.txtCutLate7_P3.Text = "0"
        '
        'txtCutLate6_P3
        '
        Me.txtCutLate6_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate6_P3.Location = New System.Drawing.Point(116, 192)
        Me.txtCutLate6_P3.Name = "txtCutLate6_P3"
        Me.txtCutLate6_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate6_P3.TabIndex = 20
        Me.txtCutLate6_P3.Text = "0"
        '
        'txtCutLate5_P3
        '
        Me.txtCutLate5_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate5_P3.Location = New System.Drawing.Point(116, 168)
        Me.txtCutLate5_P3.Name = "txtCutLate5_P3"
        Me.txtCutLate5_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate5_P3.TabIndex = 17
        Me.txtCutLate5_P3.Text = "0"
        '
        'txtCutLate4_P3
        '
        Me.txtCutLate4_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate4_P3.Location = New System.Drawing.Point(116, 144)
        Me.txtCutLate4_P3.Name = "txtCutLate4_P3"
        Me.txtCutLate4_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate4_P3.TabIndex = 14
        Me.txtCutLate4_P3.Text = "0"
        '
        'txtCutLate3_P3
        '
        Me.txtCutLate3_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate3_P3.Location = New System.Drawing.Point(116, 120)
        Me.txtCutLate3_P3.Name = "txtCutLate3_P3"
        Me.txtCutLate3_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate3_P3.TabIndex = 11
        Me.txtCutLate3_P3.Text = "0"
        '
        'txtCutLate2_P3
        '
        Me.txtCutLate2_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate2_P3.Location = New System.Drawing.Point(116, 96)
        Me.txtCutLate2_P3.Name = "txtCutLate2_P3"
        Me.txtCutLate2_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate2_P3.TabIndex = 8
        Me.txtCutLate2_P3.Text = "0"
        '
        'txtCutLate1_P3
        '
        Me.txtCutLate1_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate1_P3.Location = New System.Drawing.Point(116, 72)
        Me.txtCutLate1_P3.Name = "txtCutLate1_P3"
        Me.txtCutLate1_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate1_P3.TabIndex = 5
        Me.txtCutLate1_P3.Text = "0"
        '
        'txtCutLate8_P2
        '
        Me.txtCutLate8_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate8_P2.Location = New System.Drawing.Point(52, 240)
        Me.txtCutLate8_P2.Name = "txtCutLate8_P2"
        Me.txtCutLate8_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate8_P2.TabIndex = 25
        Me.txtCutLate8_P2.Text = "0"
        '
        'txtCutLate7_P2
        '
        Me.txtCutLate7_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate7_P2.Location = New System.Drawing.Point(52, 216)
        Me.txtCutLate7_P2.Name = "txtCutLate7_P2"
        Me.txtCutLate7_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate7_P2.TabIndex = 22
        Me.txtCutLate7_P2.Text = "0"
        '
        'txtCutLate6_P2
        '
        Me.txtCutLate6_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate6_P2.Location = New System.Drawing.Point(52, 192)
        Me.txtCutLate6_P2.Name = "txtCutLate6_P2"
        Me.txtCutLate6_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate6_P2.TabIndex = 19
        Me.txtCutLate6_P2.Text = "0"
        '
        'txtCutLate5_P2
        '
        Me.txtCutLate5_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate5_P2.Location = New System.Drawing.Point(52, 168)
        Me.txtCutLate5_P2.Name = "txtCutLate5_P2"
        Me.txtCutLate5_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate5_P2.TabIndex = 16
        Me.txtCutLate5_P2.Text = "0"
        '
        'txtCutLate4_P2
        '
        Me.txtCutLate4_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate4_P2.Location = New System.Drawing.Point(52, 144)
        Me.txtCutLate4_P2.Name = "txtCutLate4_P2"
        Me.txtCutLate4_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate4_P2.TabIndex = 13
        Me.txtCutLate4_P2.Text = "0"
        '
        'txtCutLate3_P2
        '
        Me.txtCutLate3_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate3_P2.Location = New System.Drawing.Point(52, 120)
        Me.txtCutLate3_P2.Name = "txtCutLate3_P2"
        Me.txtCutLate3_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate3_P2.TabIndex = 10
        Me.txtCutLate3_P2.Text = "0"
        '
        'txtCutLate2_P2
        '
        Me.txtCutLate2_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate2_P2.Location = New System.Drawing.Point(52, 96)
        Me.txtCutLate2_P2.Name = "txtCutLate2_P2"
        Me.txtCutLate2_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate2_P2.TabIndex = 7
        Me.txtCutLate2_P2.Text = "0"
        '
        'txtCutLate1_P2
        '
        Me.txtCutLate1_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate1_P2.Location = New System.Drawing.Point(52, 72)
        Me.txtCutLate1_P2.Name = "txtCutLate1_P2"
        Me.txtCutLate1_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate1_P2.TabIndex = 4
        Me.txtCutLate1_P2.Text = "0"
        '
        'txtCutLate8_P1
        '
        Me.txtCutLate8_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate8_P1.Location = New System.Drawing.Point(12, 240)
        Me.txtCutLate8_P1.Name = "txtCutLate8_P1"
        Me.txtCutLate8_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate8_P1.TabIndex = 24
        Me.txtCutLate8_P1.Text = "0"
        '
        'txtCutLate7_P1
        '
        Me.txtCutLate7_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate7_P1.Location = New System.Drawing.Point(12, 216)
        Me.txtCutLate7_P1.Name = "txtCutLate7_P1"
        Me.txtCutLate7_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate7_P1.TabIndex = 21
        Me.txtCutLate7_P1.Text = "0"
        '
        'txtCutLate6_P1
        '
        Me.txtCutLate6_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate6_P1.Location = New System.Drawing.Point(12, 192)
        Me.txtCutLate6_P1.Name = "txtCutLate6_P1"
        Me.txtCutLate6_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate6_P1.TabIndex = 18
        Me.txtCutLate6_P1.Text = "0"
        '
        'txtCutLate5_P1
        '
        Me.txtCutLate5_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate5_P1.Location = New System.Drawing.Point(12, 168)
        Me.txtCutLate5_P1.Name = "txtCutLate5_P1"
        Me.txtCutLate5_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate5_P1.TabIndex = 15
        Me.txtCutLate5_P1.Text = "0"
        '
        'txtCutLate4_P1
        '
        Me.txtCutLate4_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate4_P1.Location = New System.Drawing.Point(12, 144)
        Me.txtCutLate4_P1.Name = "txtCutLate4_P1"
        Me.txtCutLate4_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate4_P1.TabIndex = 12
        Me.txtCutLate4_P1.Text = "0"
        '
        'txtCutLate3_P1
        '
        Me.txtCutLate3_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate3_P1.Location = New System.Drawing.Point(12, 120)
        Me.txtCutLate3_P1.Name = "txtCutLate3_P1"
        Me.txtCutLate3_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate3_P1.TabIndex = 9
        Me.txtCutLate3_P1.Text = "0"
        '
        'txtCutLate2_P1
        '
        Me.txtCutLate2_P1.BackColor = System.Drawing.Color.White

    End Sub

End Class
