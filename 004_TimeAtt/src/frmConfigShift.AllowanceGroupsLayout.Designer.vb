Partial Class frmConfigShift
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Mcar2
        '
        Me.Mcar2.Location = New System.Drawing.Point(158, 24)
        Me.Mcar2.Mask = "##:##"
        Me.Mcar2.Name = "Mcar2"
        Me.Mcar2.Size = New System.Drawing.Size(51, 20)
        Me.Mcar2.TabIndex = 209
        Me.Mcar2.Text = "  :  "
        Me.Mcar2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Mcar1
        '
        Me.Mcar1.BackColor = System.Drawing.Color.White
        Me.Mcar1.Location = New System.Drawing.Point(102, 24)
        Me.Mcar1.Mask = "##:##"
        Me.Mcar1.Name = "Mcar1"
        Me.Mcar1.Size = New System.Drawing.Size(51, 20)
        Me.Mcar1.TabIndex = 208
        Me.Mcar1.Text = "  :  "
        Me.Mcar1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(16, 25)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(62, 13)
        Me.Label115.TabIndex = 208
        Me.Label115.Text = "เข้างานปกติ"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.Compart2)
        Me.GroupBox10.Controls.Add(Me.Label66)
        Me.GroupBox10.Controls.Add(Me.Compart1)
        Me.GroupBox10.Controls.Add(Me.Label65)
        Me.GroupBox10.Controls.Add(Me.Label64)
        Me.GroupBox10.Controls.Add(Me.Label63)
        Me.GroupBox10.Controls.Add(Me.Label59)
        Me.GroupBox10.Controls.Add(Me.Label60)
        Me.GroupBox10.Controls.Add(Me.Compart6)
        Me.GroupBox10.Controls.Add(Me.Compart4)
        Me.GroupBox10.Controls.Add(Me.Label61)
        Me.GroupBox10.Controls.Add(Me.Label62)
        Me.GroupBox10.Controls.Add(Me.Compart5)
        Me.GroupBox10.Controls.Add(Me.Compart3)
        Me.GroupBox10.Location = New System.Drawing.Point(533, 172)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(259, 122)
        Me.GroupBox10.TabIndex = 277
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "การตัดโอทีเป็นเงิน (เฉพาะหลังเลิกงาน)"
        Me.GroupBox10.Visible = False
        '
        'Compart2
        '
        Me.Compart2.BackColor = System.Drawing.Color.White
        Me.Compart2.ContextMenu = Me.CM2
        Me.Compart2.Location = New System.Drawing.Point(14, 37)
        Me.Compart2.Name = "Compart2"
        Me.Compart2.Size = New System.Drawing.Size(42, 20)
        Me.Compart2.TabIndex = 287
        Me.Compart2.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Compart2, "โอทีวันทำงานปกติ")
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(62, 40)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(191, 13)
        Me.Label66.TabIndex = 286
        Me.Label66.Text = "นาที (จากหลังเลิกงานจะคำนวนเป็นเงิน)"
        '
        'Compart1
        '
        Me.Compart1.BackColor = System.Drawing.Color.White
        Me.Compart1.Location = New System.Drawing.Point(184, 17)
        Me.Compart1.Mask = "##:##"
        Me.Compart1.Name = "Compart1"
        Me.Compart1.Size = New System.Drawing.Size(40, 20)
        Me.Compart1.TabIndex = 285
        Me.Compart1.Text = "  :  "
        Me.Compart1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(8, 20)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(170, 13)
        Me.Label65.TabIndex = 284
        Me.Label65.Text = "ต้องทำโอที ถึงเวลา (หลังเลิกงาน) >="
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Location = New System.Drawing.Point(19, 92)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(42, 13)
        Me.Label64.TabIndex = 283
        Me.Label64.Text = "วันหยุด"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(19, 66)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(28, 13)
        Me.Label63.TabIndex = 282
        Me.Label63.Text = "ปกติ"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Location = New System.Drawing.Point(222, 91)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(27, 13)
        Me.Label59.TabIndex = 281
        Me.Label59.Text = "นาที"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(221, 67)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(27, 13)
        Me.Label60.TabIndex = 280
        Me.Label60.Text = "นาที"
        '
        'Compart6
        '
        Me.Compart6.BackColor = System.Drawing.Color.White
        Me.Compart6.Location = New System.Drawing.Point(194, 90)
        Me.Compart6.Name = "Compart6"
        Me.Compart6.Size = New System.Drawing.Size(24, 20)
        Me.Compart6.TabIndex = 279
        Me.Compart6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Compart6, "โอทีวันทำงานปกติ")
        '
        'Compart4
        '
        Me.Compart4.BackColor = System.Drawing.Color.White
        Me.Compart4.Location = New System.Drawing.Point(194, 66)
        Me.Compart4.Name = "Compart4"
        Me.Compart4.Size = New System.Drawing.Size(24, 20)
        Me.Compart4.TabIndex = 278
        Me.Compart4.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Compart4, "โอทีวันทำงานปกติ")
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(121, 91)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(60, 13)
        Me.Label61.TabIndex = 277
        Me.Label61.Text = "แรง  X โอที"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Location = New System.Drawing.Point(121, 67)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(60, 13)
        Me.Label62.TabIndex = 276
        Me.Label62.Text = "แรง  X โอที"
        '
        'Compart5
        '
        Me.Compart5.BackColor = System.Drawing.Color.White
        Me.Compart5.ContextMenu = Me.CM2
        Me.Compart5.Location = New System.Drawing.Point(83, 89)
        Me.Compart5.Name = "Compart5"
        Me.Compart5.Size = New System.Drawing.Size(24, 20)
        Me.Compart5.TabIndex = 273
        Me.Compart5.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Compart5, "โอทีวันทำงานปกติ")
        '
        'Compart3
        '
        Me.Compart3.BackColor = System.Drawing.Color.White
        Me.Compart3.ContextMenu = Me.CM2
        Me.Compart3.Location = New System.Drawing.Point(83, 65)
        Me.Compart3.Name = "Compart3"
        Me.Compart3.Size = New System.Drawing.Size(24, 20)
        Me.Compart3.TabIndex = 272
        Me.Compart3.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Compart3, "โอทีวันทำงานปกติ")
        '
        'GroupBox32
        '
        Me.GroupBox32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox32.Controls.Add(Me.Auto_2)
        Me.GroupBox32.Controls.Add(Me.Auto_1)
        Me.GroupBox32.Controls.Add(Me.Label108)
        Me.GroupBox32.Controls.Add(Me.Label112)
        Me.GroupBox32.Enabled = False
        Me.GroupBox32.Location = New System.Drawing.Point(16, 574)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(271, 71)
        Me.GroupBox32.TabIndex = 284
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "เงื่อนไข นำไปคำนวนเบี้ยขยัน"
        Me.GroupBox32.Visible = False
        '
        'Auto_2
        '
        Me.Auto_2.BackColor = System.Drawing.Color.White
        Me.Auto_2.Location = New System.Drawing.Point(190, 38)
        Me.Auto_2.Mask = "##:##"
        Me.Auto_2.Name = "Auto_2"
        Me.Auto_2.Size = New System.Drawing.Size(51, 20)
        Me.Auto_2.TabIndex = 258
        Me.Auto_2.Text = "  :  "
        Me.Auto_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Auto_1
        '
        Me.Auto_1.BackColor = System.Drawing.Color.White
        Me.Auto_1.Location = New System.Drawing.Point(190, 14)
        Me.Auto_1.Mask = "##:##"
        Me.Auto_1.Name = "Auto_1"
        Me.Auto_1.Size = New System.Drawing.Size(51, 20)
        Me.Auto_1.TabIndex = 257
        Me.Auto_1.Text = "  :  "
        Me.Auto_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Location = New System.Drawing.Point(12, 44)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(125, 13)
        Me.Label108.TabIndex = 256
        Me.Label108.Text = "ทำงานหลังเวลาเลิกงานถึง"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Location = New System.Drawing.Point(14, 18)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(126, 13)
        Me.Label112.TabIndex = 246
        Me.Label112.Text = "กำหนดเวลามาทำงานก่อน"
        '
        'GroupBox31
        '
        Me.GroupBox31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox31.Controls.Add(Me.Label106)
        Me.GroupBox31.Controls.Add(Me.Label105)
        Me.GroupBox31.Controls.Add(Me.Bcar2)
        Me.GroupBox31.Controls.Add(Me.Label101)
        Me.GroupBox31.Controls.Add(Me.Bcar1)
        Me.GroupBox31.Controls.Add(Me.Label102)
        Me.GroupBox31.Controls.Add(Me.Label103)
        Me.GroupBox31.Controls.Add(Me.Label104)
        Me.GroupBox31.Enabled = False
        Me.GroupBox31.Location = New System.Drawing.Point(473, 535)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(427, 94)
        Me.GroupBox31.TabIndex = 283
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "เงื่อนไข ค่ารถโอที"
        Me.GroupBox31.Visible = False
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.ForeColor = System.Drawing.Color.Red
        Me.Label106.Location = New System.Drawing.Point(47, 74)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(165, 13)
        Me.Label106.TabIndex = 257
        Me.Label106.Text = "กรณี เป็น 0 จะ ได้ตามเงื่อนไขเดิม"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Location = New System.Drawing.Point(21, 53)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(225, 13)
        Me.Label105.TabIndex = 256
        Me.Label105.Text = "พนักงานเฉพาะวันหยุดจะต้องทำโอที เฉพาะหลัง"
        '
        'Bcar2
        '
        Me.Bcar2.BackColor = System.Drawing.Color.White
        Me.Bcar2.Location = New System.Drawing.Point(262, 48)
        Me.Bcar2.Name = "Bcar2"
        Me.Bcar2.Size = New System.Drawing.Size(32, 20)
        Me.Bcar2.TabIndex = 254
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Location = New System.Drawing.Point(296, 53)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(97, 13)
        Me.Label101.TabIndex = 255
        Me.Label101.Text = "นาที ถึงจะได้รับเงิน"
        '
        'Bcar1
        '
        Me.Bcar1.BackColor = System.Drawing.Color.White
        Me.Bcar1.Location = New System.Drawing.Point(261, 14)
        Me.Bcar1.Name = "Bcar1"
        Me.Bcar1.Size = New System.Drawing.Size(32, 20)
        Me.Bcar1.TabIndex = 252
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Location = New System.Drawing.Point(295, 19)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(97, 13)
        Me.Label102.TabIndex = 253
        Me.Label102.Text = "นาที ถึงจะได้รับเงิน"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.ForeColor = System.Drawing.Color.Red
        Me.Label103.Location = New System.Drawing.Point(47, 36)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(132, 13)
        Me.Label103.TabIndex = 251
        Me.Label103.Text = "กรณี เป็น 0 จะไม่ได้รับเงิน"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Location = New System.Drawing.Point(23, 17)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(181, 13)
        Me.Label104.TabIndex = 246
        Me.Label104.Text = "หัวหน้างานจะต้องทำโอที วันปกติ/หยุด"
        '
        'GroupBox29
        '
        Me.GroupBox29.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox29.Controls.Add(Me.GroupBox30)
        Me.GroupBox29.Controls.Add(Me.Label95)
        Me.GroupBox29.Controls.Add(Me.Label96)
        Me.GroupBox29.Controls.Add(Me.Label94)
        Me.GroupBox29.Controls.Add(Me.Label93)
        Me.GroupBox29.Controls.Add(Me.TFN5)
        Me.GroupBox29.Controls.Add(Me.TFN3)
        Me.GroupBox29.Controls.Add(Me.TFN1)
        Me.GroupBox29.Controls.Add(Me.TSN6)
        Me.GroupBox29.Controls.Add(Me.TSN4)
        Me.GroupBox29.Controls.Add(Me.TSN2)
        Me.GroupBox29.Controls.Add(Me.TFN6)
        Me.GroupBox29.Controls.Add(Me.TSN5)
        Me.GroupBox29.Controls.Add(Me.Label92)
        Me.GroupBox29.Controls.Add(Me.Label88)
        Me.GroupBox29.Controls.Add(Me.Label89)
        Me.GroupBox29.Controls.Add(Me.TFN4)
        Me.GroupBox29.Controls.Add(Me.TSN3)
        Me.GroupBox29.Controls.Add(Me.Label90)
        Me.GroupBox29.Controls.Add(Me.TFN2)
        Me.GroupBox29.Controls.Add(Me.TSN1)
        Me.GroupBox29.Controls.Add(Me.Label91)
        Me.GroupBox29.Enabled = False
        Me.GroupBox29.Location = New System.Drawing.Point(531, 559)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(309, 223)
        Me.GroupBox29.TabIndex = 282
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "การหักเงินเหมา  กรณีลา/ขาดงาน"
        Me.GroupBox29.Visible = False
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.TFN10)
        Me.GroupBox30.Controls.Add(Me.TFN9)
        Me.GroupBox30.Controls.Add(Me.Label100)
        Me.GroupBox30.Controls.Add(Me.Label99)
        Me.GroupBox30.Controls.Add(Me.Label97)
        Me.GroupBox30.Controls.Add(Me.TFN8)
        Me.GroupBox30.Controls.Add(Me.TFN7)
        Me.GroupBox30.Controls.Add(Me.Label98)
        Me.GroupBox30.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox30.Location = New System.Drawing.Point(4, 122)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(178, 93)
        Me.GroupBox30.TabIndex = 272
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "เงิน เพิ่ม วันหยุด"
        '
        'TFN10
        '
        Me.TFN10.BackColor = System.Drawing.Color.Honeydew
        Me.TFN10.Location = New System.Drawing.Point(123, 67)
        Me.TFN10.Name = "TFN10"
        Me.TFN10.Size = New System.Drawing.Size(32, 20)
        Me.TFN10.TabIndex = 275
        Me.TFN10.Text = "0"
        '
        'TFN9
        '
        Me.TFN9.BackColor = System.Drawing.Color.Honeydew
        Me.TFN9.Location = New System.Drawing.Point(123, 44)
        Me.TFN9.Name = "TFN9"
        Me.TFN9.Size = New System.Drawing.Size(32, 20)
        Me.TFN9.TabIndex = 274
        Me.TFN9.Text = "0"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Location = New System.Drawing.Point(117, 21)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(48, 13)
        Me.Label100.TabIndex = 273
        Me.Label100.Text = "ค่าอาหาร"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Location = New System.Drawing.Point(62, 21)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(31, 13)
        Me.Label99.TabIndex = 272
        Me.Label99.Text = "ค่ากะ"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Location = New System.Drawing.Point(15, 47)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(39, 13)
        Me.Label97.TabIndex = 268
        Me.Label97.Text = "ครึ่งวัน"
        '
        'TFN8
        '
        Me.TFN8.BackColor = System.Drawing.Color.Honeydew
        Me.TFN8.Location = New System.Drawing.Point(65, 67)
        Me.TFN8.Name = "TFN8"
        Me.TFN8.Size = New System.Drawing.Size(32, 20)
        Me.TFN8.TabIndex = 271
        Me.TFN8.Text = "0"
        '
        'TFN7
        '
        Me.TFN7.BackColor = System.Drawing.Color.Honeydew
        Me.TFN7.Location = New System.Drawing.Point(65, 44)
        Me.TFN7.Name = "TFN7"
        Me.TFN7.Size = New System.Drawing.Size(32, 20)
        Me.TFN7.TabIndex = 269
        Me.TFN7.Text = "0"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Location = New System.Drawing.Point(15, 70)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(40, 13)
        Me.Label98.TabIndex = 270
        Me.Label98.Text = "เต็มวัน"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Location = New System.Drawing.Point(250, 29)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(42, 13)
        Me.Label95.TabIndex = 267
        Me.Label95.Text = "วันหยุด"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Location = New System.Drawing.Point(181, 29)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(58, 13)
        Me.Label96.TabIndex = 266
        Me.Label96.Text = "วันธรรมดา"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Location = New System.Drawing.Point(122, 29)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(42, 13)
        Me.Label94.TabIndex = 265
        Me.Label94.Text = "วันหยุด"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Location = New System.Drawing.Point(53, 29)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(58, 13)
        Me.Label93.TabIndex = 264
        Me.Label93.Text = "วันธรรมดา"
        '
        'TFN5
        '
        Me.TFN5.BackColor = System.Drawing.Color.MistyRose
        Me.TFN5.Location = New System.Drawing.Point(196, 97)
        Me.TFN5.Name = "TFN5"
        Me.TFN5.Size = New System.Drawing.Size(32, 20)
        Me.TFN5.TabIndex = 263
        Me.TFN5.Text = "0"
        '
        'TFN3
        '
        Me.TFN3.BackColor = System.Drawing.Color.MistyRose
        Me.TFN3.Location = New System.Drawing.Point(196, 73)
        Me.TFN3.Name = "TFN3"
        Me.TFN3.Size = New System.Drawing.Size(32, 20)
        Me.TFN3.TabIndex = 262
        Me.TFN3.Text = "0"
        '
        'TFN1
        '
        Me.TFN1.BackColor = System.Drawing.Color.MistyRose
        Me.TFN1.Location = New System.Drawing.Point(196, 49)
        Me.TFN1.Name = "TFN1"
        Me.TFN1.Size = New System.Drawing.Size(32, 20)
        Me.TFN1.TabIndex = 261
        Me.TFN1.Text = "0"
        '
        'TSN6
        '
        Me.TSN6.BackColor = System.Drawing.Color.Honeydew
        Me.TSN6.Location = New System.Drawing.Point(127, 97)
        Me.TSN6.Name = "TSN6"
        Me.TSN6.Size = New System.Drawing.Size(32, 20)
        Me.TSN6.TabIndex = 260
        Me.TSN6.Text = "0"
        '
        'TSN4
        '
        Me.TSN4.BackColor = System.Drawing.Color.Honeydew
        Me.TSN4.Location = New System.Drawing.Point(127, 73)
        Me.TSN4.Name = "TSN4"
        Me.TSN4.Size = New System.Drawing.Size(32, 20)
        Me.TSN4.TabIndex = 259
        Me.TSN4.Text = "0"
        '
        'TSN2
        '
        Me.TSN2.BackColor = System.Drawing.Color.Honeydew
        Me.TSN2.Location = New System.Drawing.Point(127, 49)
        Me.TSN2.Name = "TSN2"
        Me.TSN2.Size = New System.Drawing.Size(32, 20)
        Me.TSN2.TabIndex = 258
        Me.TSN2.Text = "0"
        '
        'TFN6
        '
        Me.TFN6.BackColor = System.Drawing.Color.Honeydew
        Me.TFN6.Location = New System.Drawing.Point(254, 97)
        Me.TFN6.Name = "TFN6"
        Me.TFN6.Size = New System.Drawing.Size(32, 20)
        Me.TFN6.TabIndex = 257
        Me.TFN6.Text = "0"
        '
        'TSN5
        '
        Me.TSN5.BackColor = System.Drawing.Color.MistyRose
        Me.TSN5.Location = New System.Drawing.Point(67, 97)
        Me.TSN5.Name = "TSN5"
        Me.TSN5.Size = New System.Drawing.Size(32, 20)
        Me.TSN5.TabIndex = 256
        Me.TSN5.Text = "0"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(4, 97)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(40, 13)
        Me.Label92.TabIndex = 255
        Me.Label92.Text = "เต็มวัน"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Location = New System.Drawing.Point(215, 16)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(48, 13)
        Me.Label88.TabIndex = 254
        Me.Label88.Text = "ค่าอาหาร"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(91, 16)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(31, 13)
        Me.Label89.TabIndex = 253
        Me.Label89.Text = "ค่ากะ"
        '
        'TFN4
        '
        Me.TFN4.BackColor = System.Drawing.Color.Honeydew
        Me.TFN4.Location = New System.Drawing.Point(254, 73)
        Me.TFN4.Name = "TFN4"
        Me.TFN4.Size = New System.Drawing.Size(32, 20)
        Me.TFN4.TabIndex = 247
        Me.TFN4.Text = "0"
        '
        'TSN3
        '
        Me.TSN3.BackColor = System.Drawing.Color.MistyRose
        Me.TSN3.Location = New System.Drawing.Point(67, 73)
        Me.TSN3.Name = "TSN3"
        Me.TSN3.Size = New System.Drawing.Size(32, 20)
        Me.TSN3.TabIndex = 246
        Me.TSN3.Text = "0"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(4, 73)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(43, 13)
        Me.Label90.TabIndex = 245
        Me.Label90.Text = "ครึ่งหลัง"
        '
        'TFN2
        '
        Me.TFN2.BackColor = System.Drawing.Color.Honeydew
        Me.TFN2.Location = New System.Drawing.Point(254, 49)
        Me.TFN2.Name = "TFN2"
        Me.TFN2.Size = New System.Drawing.Size(32, 20)
        Me.TFN2.TabIndex = 196
        Me.TFN2.Text = "0"
        '
        'TSN1
        '
        Me.TSN1.BackColor = System.Drawing.Color.MistyRose
        Me.TSN1.Location = New System.Drawing.Point(67, 49)
        Me.TSN1.Name = "TSN1"
        Me.TSN1.Size = New System.Drawing.Size(32, 20)
        Me.TSN1.TabIndex = 195
        Me.TSN1.Text = "0"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(4, 52)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(46, 13)
        Me.Label91.TabIndex = 21
        Me.Label91.Text = "ครึ่งแรก"
        '
        'GroupBox28
        '
        Me.GroupBox28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox28.Controls.Add(Me.LimitOTB)
        Me.GroupBox28.Controls.Add(Me.Label84)
        Me.GroupBox28.Controls.Add(Me.LimitOTA)
        Me.GroupBox28.Controls.Add(Me.Label87)
        Me.GroupBox28.Controls.Add(Me.CK_LimilOTLowB)
        Me.GroupBox28.Controls.Add(Me.Label86)
        Me.GroupBox28.Controls.Add(Me.ckCalOTAutoShiftB)
        Me.GroupBox28.Controls.Add(Me.ckCalOTAutoShiftA)
        Me.GroupBox28.Controls.Add(Me.CK_LimilOTLowA)
        Me.GroupBox28.Controls.Add(Me.Label85)
        Me.GroupBox28.Enabled = False
        Me.GroupBox28.Location = New System.Drawing.Point(533, 462)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(395, 83)
        Me.GroupBox28.TabIndex = 281
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "กำหนดโอที อัตโนมัติ"
        Me.GroupBox28.Visible = False
        '
        'LimitOTB
        '
        Me.LimitOTB.BackColor = System.Drawing.Color.White
        Me.LimitOTB.Location = New System.Drawing.Point(317, 44)
        Me.LimitOTB.Name = "LimitOTB"
        Me.LimitOTB.Size = New System.Drawing.Size(32, 20)
        Me.LimitOTB.TabIndex = 254
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Location = New System.Drawing.Point(351, 49)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(27, 13)
        Me.Label84.TabIndex = 255
        Me.Label84.Text = "นาที"
        '
        'LimitOTA
        '
        Me.LimitOTA.BackColor = System.Drawing.Color.White
        Me.LimitOTA.Location = New System.Drawing.Point(317, 20)
        Me.LimitOTA.Name = "LimitOTA"
        Me.LimitOTA.Size = New System.Drawing.Size(32, 20)
        Me.LimitOTA.TabIndex = 252
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Location = New System.Drawing.Point(351, 25)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(27, 13)
        Me.Label87.TabIndex = 253
        Me.Label87.Text = "นาที"
        '
        'CK_LimilOTLowB
        '
        Me.CK_LimilOTLowB.BackColor = System.Drawing.Color.White
        Me.CK_LimilOTLowB.Location = New System.Drawing.Point(206, 44)
        Me.CK_LimilOTLowB.Name = "CK_LimilOTLowB"
        Me.CK_LimilOTLowB.Size = New System.Drawing.Size(32, 20)
        Me.CK_LimilOTLowB.TabIndex = 250
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Location = New System.Drawing.Point(246, 49)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(66, 13)
        Me.Label86.TabIndex = 251
        Me.Label86.Text = "นาที  ไม่เกิน"
        '
        'ckCalOTAutoShiftB
        '
        Me.ckCalOTAutoShiftB.AutoSize = True
        Me.ckCalOTAutoShiftB.Location = New System.Drawing.Point(17, 48)
        Me.ckCalOTAutoShiftB.Name = "ckCalOTAutoShiftB"
        Me.ckCalOTAutoShiftB.Size = New System.Drawing.Size(181, 17)
        Me.ckCalOTAutoShiftB.TabIndex = 249
        Me.ckCalOTAutoShiftB.Text = "คำนวนโอทีหลังเลิกงานอัตโนมัติ >"
        '
        'ckCalOTAutoShiftA
        '
        Me.ckCalOTAutoShiftA.AutoSize = True
        Me.ckCalOTAutoShiftA.Location = New System.Drawing.Point(17, 24)
        Me.ckCalOTAutoShiftA.Name = "ckCalOTAutoShiftA"
        Me.ckCalOTAutoShiftA.Size = New System.Drawing.Size(184, 17)
        Me.ckCalOTAutoShiftA.TabIndex = 248
        Me.ckCalOTAutoShiftA.Text = "คำนวนโอทีก่อนเริ่มงานอัตโนมัติ >"
        '
        'CK_LimilOTLowA
        '
        Me.CK_LimilOTLowA.BackColor = System.Drawing.Color.White
        Me.CK_LimilOTLowA.Location = New System.Drawing.Point(206, 20)
        Me.CK_LimilOTLowA.Name = "CK_LimilOTLowA"
        Me.CK_LimilOTLowA.Size = New System.Drawing.Size(32, 20)
        Me.CK_LimilOTLowA.TabIndex = 245
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Location = New System.Drawing.Point(246, 25)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(66, 13)
        Me.Label85.TabIndex = 246
        Me.Label85.Text = "นาที  ไม่เกิน"
        '
        'CK_ViCountShift
        '
        Me.CK_ViCountShift.AutoSize = True
        Me.CK_ViCountShift.BackColor = System.Drawing.Color.Transparent
        Me.CK_ViCountShift.Enabled = False
        Me.CK_ViCountShift.Location = New System.Drawing.Point(536, 8)
        Me.CK_ViCountShift.Name = "CK_ViCountShift"
        Me.CK_ViCountShift.Size = New System.Drawing.Size(259, 17)
        Me.CK_ViCountShift.TabIndex = 280
        Me.CK_ViCountShift.Text = "นับชั่วโมงการทำงาน ได้ค่าเวร (ไม่ใช้เวลาเข้า-ออก)"
        Me.CK_ViCountShift.UseVisualStyleBackColor = False
        Me.CK_ViCountShift.Visible = False
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox19.Controls.Add(Me.Label81)
        Me.GroupBox19.Controls.Add(Me.ark14)
        Me.GroupBox19.Controls.Add(Me.Label82)
        Me.GroupBox19.Controls.Add(Me.ark13)
        Me.GroupBox19.Controls.Add(Me.ark12)
        Me.GroupBox19.Controls.Add(Me.Label83)
        Me.GroupBox19.Controls.Add(Me.ark16)
        Me.GroupBox19.Controls.Add(Me.ark15)
        Me.GroupBox19.Controls.Add(Me.Label80)
        Me.GroupBox19.Controls.Add(Me.ark9)
        Me.GroupBox19.Controls.Add(Me.Label76)
        Me.GroupBox19.Controls.Add(Me.ark8)
        Me.GroupBox19.Controls.Add(Me.ark7)
        Me.GroupBox19.Controls.Add(Me.Label74)
        Me.GroupBox19.Controls.Add(Me.ark5)
        Me.GroupBox19.Controls.Add(Me.ark4)
        Me.GroupBox19.Controls.Add(Me.Label79)
        Me.GroupBox19.Controls.Add(Me.Label78)
        Me.GroupBox19.Controls.Add(Me.ark2)
        Me.GroupBox19.Controls.Add(Me.Label77)
        Me.GroupBox19.Controls.Add(Me.ark11)
        Me.GroupBox19.Controls.Add(Me.ark10)
        Me.GroupBox19.Controls.Add(Me.ark6)
        Me.GroupBox19.Controls.Add(Me.Label73)
        Me.GroupBox19.Controls.Add(Me.ark3)
        Me.GroupBox19.Controls.Add(Me.Label72)
        Me.GroupBox19.Controls.Add(Me.ark1)
        Me.GroupBox19.Controls.Add(Me.Label75)
        Me.GroupBox19.Location = New System.Drawing.Point(592, 28)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(382, 217)
        Me.GroupBox19.TabIndex = 279
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "ค่าอาหาร"
        Me.GroupBox19.Visible = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(177, 192)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(61, 13)
        Me.Label81.TabIndex = 224
        Me.Label81.Text = "เข้างานเกิน"
        '
        'ark14
        '
        Me.ark14.BackColor = System.Drawing.Color.White
        Me.ark14.Location = New System.Drawing.Point(257, 164)
        Me.ark14.Mask = "##:##"
        Me.ark14.Name = "ark14"
        Me.ark14.Size = New System.Drawing.Size(51, 20)
        Me.ark14.TabIndex = 218
        Me.ark14.Text = "  :  "
        Me.ark14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(177, 170)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(74, 13)
        Me.Label82.TabIndex = 222
        Me.Label82.Text = "เข้างานไม่เกิน"
        '
        'ark13
        '
        Me.ark13.BackColor = System.Drawing.Color.White
        Me.ark13.Location = New System.Drawing.Point(120, 164)
        Me.ark13.Mask = "##:##"
        Me.ark13.Name = "ark13"
        Me.ark13.Size = New System.Drawing.Size(51, 20)
        Me.ark13.TabIndex = 217
        Me.ark13.Text = "  :  "
        Me.ark13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ark12
        '
        Me.ark12.BackColor = System.Drawing.Color.White
        Me.ark12.Location = New System.Drawing.Point(64, 164)
        Me.ark12.Mask = "##:##"
        Me.ark12.Name = "ark12"
        Me.ark12.Size = New System.Drawing.Size(51, 20)
        Me.ark12.TabIndex = 216
        Me.ark12.Text = "  :  "
        Me.ark12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(21, 168)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(41, 13)
        Me.Label83.TabIndex = 219
        Me.Label83.Text = "เข้างาน"
        '
        'ark16
        '
        Me.ark16.BackColor = System.Drawing.Color.Honeydew
        Me.ark16.Location = New System.Drawing.Point(319, 188)
        Me.ark16.Name = "ark16"
        Me.ark16.Size = New System.Drawing.Size(32, 20)
        Me.ark16.TabIndex = 220
        Me.ark16.Text = "0"
        '
        'ark15
        '
        Me.ark15.BackColor = System.Drawing.Color.Honeydew
        Me.ark15.Location = New System.Drawing.Point(319, 164)
        Me.ark15.Name = "ark15"
        Me.ark15.Size = New System.Drawing.Size(32, 20)
        Me.ark15.TabIndex = 219
        Me.ark15.Text = "0"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(177, 145)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(61, 13)
        Me.Label80.TabIndex = 216
        Me.Label80.Text = "เข้างานเกิน"
        '
        'ark9
        '
        Me.ark9.BackColor = System.Drawing.Color.White
        Me.ark9.Location = New System.Drawing.Point(257, 117)
        Me.ark9.Mask = "##:##"
        Me.ark9.Name = "ark9"
        Me.ark9.Size = New System.Drawing.Size(51, 20)
        Me.ark9.TabIndex = 213
        Me.ark9.Text = "  :  "
        Me.ark9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(177, 123)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(74, 13)
        Me.Label76.TabIndex = 214
        Me.Label76.Text = "เข้างานไม่เกิน"
        '
        'ark8
        '
        Me.ark8.BackColor = System.Drawing.Color.White
        Me.ark8.Location = New System.Drawing.Point(120, 117)
        Me.ark8.Mask = "##:##"
        Me.ark8.Name = "ark8"
        Me.ark8.Size = New System.Drawing.Size(51, 20)
        Me.ark8.TabIndex = 212
        Me.ark8.Text = "  :  "
        Me.ark8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ark7
        '
        Me.ark7.BackColor = System.Drawing.Color.White
        Me.ark7.Location = New System.Drawing.Point(64, 117)
        Me.ark7.Mask = "##:##"
        Me.ark7.Name = "ark7"
        Me.ark7.Size = New System.Drawing.Size(51, 20)
        Me.ark7.TabIndex = 211
        Me.ark7.Text = "  :  "
        Me.ark7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(21, 121)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(41, 13)
        Me.Label74.TabIndex = 211
        Me.Label74.Text = "เข้างาน"
        '
        'ark5
        '
        Me.ark5.BackColor = System.Drawing.Color.White
        Me.ark5.Location = New System.Drawing.Point(120, 93)
        Me.ark5.Mask = "##:##"
        Me.ark5.Name = "ark5"
        Me.ark5.Size = New System.Drawing.Size(51, 20)
        Me.ark5.TabIndex = 209
        Me.ark5.Text = "  :  "
        Me.ark5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ark4
        '
        Me.ark4.BackColor = System.Drawing.Color.White
        Me.ark4.Location = New System.Drawing.Point(64, 93)
        Me.ark4.Mask = "##:##"
        Me.ark4.Name = "ark4"
        Me.ark4.Size = New System.Drawing.Size(51, 20)
        Me.ark4.TabIndex = 208
        Me.ark4.Text = "  :  "
        Me.ark4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(21, 97)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(41, 13)
        Me.Label79.TabIndex = 208
        Me.Label79.Text = "เข้างาน"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.ForeColor = System.Drawing.Color.Red
        Me.Label78.Location = New System.Drawing.Point(225, 71)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(74, 13)
        Me.Label78.TabIndex = 207
        Me.Label78.Text = "ถึงจะได้รับเงิน"
        '
        'ark2
        '
        Me.ark2.BackColor = System.Drawing.Color.Honeydew
        Me.ark2.Location = New System.Drawing.Point(266, 43)
        Me.ark2.Name = "ark2"
        Me.ark2.Size = New System.Drawing.Size(32, 20)
        Me.ark2.TabIndex = 206
        Me.ark2.Text = "0"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(16, 46)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(227, 13)
        Me.Label77.TabIndex = 205
        Me.Label77.Text = "วันปกติ ทำโอที ต่อเนื่องครบ 12 ชั่วโมงจะได้เพิ่ม"
        '
        'ark11
        '
        Me.ark11.BackColor = System.Drawing.Color.Honeydew
        Me.ark11.Location = New System.Drawing.Point(319, 141)
        Me.ark11.Name = "ark11"
        Me.ark11.Size = New System.Drawing.Size(32, 20)
        Me.ark11.TabIndex = 215
        Me.ark11.Text = "0"
        '
        'ark10
        '
        Me.ark10.BackColor = System.Drawing.Color.Honeydew
        Me.ark10.Location = New System.Drawing.Point(319, 117)
        Me.ark10.Name = "ark10"
        Me.ark10.Size = New System.Drawing.Size(32, 20)
        Me.ark10.TabIndex = 214
        Me.ark10.Text = "0"
        '
        'ark6
        '
        Me.ark6.BackColor = System.Drawing.Color.Honeydew
        Me.ark6.Location = New System.Drawing.Point(319, 93)
        Me.ark6.Name = "ark6"
        Me.ark6.Size = New System.Drawing.Size(32, 20)
        Me.ark6.TabIndex = 210
        Me.ark6.Text = "0"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(177, 97)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(102, 13)
        Me.Label73.TabIndex = 199
        Me.Label73.Text = "เมื่อทำ ครบ 6 ชั่วโมง"
        '
        'ark3
        '
        Me.ark3.BackColor = System.Drawing.Color.White
        Me.ark3.Location = New System.Drawing.Point(168, 68)
        Me.ark3.Mask = "##:##"
        Me.ark3.Name = "ark3"
        Me.ark3.Size = New System.Drawing.Size(51, 20)
        Me.ark3.TabIndex = 207
        Me.ark3.Text = "  :  "
        Me.ark3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.Red
        Me.Label72.Location = New System.Drawing.Point(19, 71)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(140, 13)
        Me.Label72.TabIndex = 197
        Me.Label72.Text = "กรณีวันหยุด ต้องมาก่อนเวลา"
        '
        'ark1
        '
        Me.ark1.BackColor = System.Drawing.Color.Honeydew
        Me.ark1.Location = New System.Drawing.Point(266, 20)
        Me.ark1.Name = "ark1"
        Me.ark1.Size = New System.Drawing.Size(32, 20)
        Me.ark1.TabIndex = 196
        Me.ark1.Text = "0"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(16, 23)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(221, 13)
        Me.Label75.TabIndex = 21
        Me.Label75.Text = "วันปกติ ทำโอที ต่อเนื่องครบ 4 ชั่วโมงจะได้เพิ่ม"
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox11.Controls.Add(Me.CKnotPayOT)
        Me.GroupBox11.Controls.Add(Me.CkLateOT)
        Me.GroupBox11.Controls.Add(Me.Label68)
        Me.GroupBox11.Controls.Add(Me.BreakOT)
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Enabled = False
        Me.GroupBox11.Location = New System.Drawing.Point(14, 460)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(328, 108)
        Me.GroupBox11.TabIndex = 278
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "กำหนดพักก่อนทำ โอที"
        Me.GroupBox11.Visible = False
        '
        'CKnotPayOT
        '
        Me.CKnotPayOT.AutoSize = True
        Me.CKnotPayOT.Location = New System.Drawing.Point(21, 77)
        Me.CKnotPayOT.Name = "CKnotPayOT"
        Me.CKnotPayOT.Size = New System.Drawing.Size(197, 17)
        Me.CKnotPayOT.TabIndex = 249
        Me.CKnotPayOT.Text = "ตัดโอที กรณีไม่ออกพัก เข้าพักไม่ครบ"
        '
        'CkLateOT
        '
        Me.CkLateOT.AutoSize = True
        Me.CkLateOT.Location = New System.Drawing.Point(21, 53)
        Me.CkLateOT.Name = "CkLateOT"
        Me.CkLateOT.Size = New System.Drawing.Size(173, 17)
        Me.CkLateOT.TabIndex = 248
        Me.CkLateOT.Text = "สายพักก่อนเริมโอที หักเวลาโอที"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(18, 23)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(76, 13)
        Me.Label68.TabIndex = 247
        Me.Label68.Text = "พักหลังเลิกงาน"
        '
        'BreakOT
        '
        Me.BreakOT.BackColor = System.Drawing.Color.White
        Me.BreakOT.Location = New System.Drawing.Point(153, 18)
        Me.BreakOT.Name = "BreakOT"
        Me.BreakOT.Size = New System.Drawing.Size(32, 20)
        Me.BreakOT.TabIndex = 245
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(200, 23)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(27, 13)
        Me.Label69.TabIndex = 246
        Me.Label69.Text = "นาที"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.ForeColor = System.Drawing.Color.Red
    End Sub

End Class
