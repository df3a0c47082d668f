Partial Class frmConfigShift
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponentPart4()
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(8, 112)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 13)
        Me.Label33.TabIndex = 159
        Me.Label33.Text = "5."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(8, 88)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(16, 13)
        Me.Label34.TabIndex = 158
        Me.Label34.Text = "4."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(8, 64)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 13)
        Me.Label35.TabIndex = 157
        Me.Label35.Text = "3."
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(8, 40)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(16, 13)
        Me.Label36.TabIndex = 156
        Me.Label36.Text = "2."
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(8, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(16, 13)
        Me.Label37.TabIndex = 155
        Me.Label37.Text = "1."
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.ckbBeforceOT)
        Me.GroupBox6.Controls.Add(Me.ckbLateOT)
        Me.GroupBox6.Location = New System.Drawing.Point(216, 266)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(120, 56)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(72, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "ค่าอาหาร"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(72, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "ค่ากะ"
        '
        'ckbBeforceOT
        '
        Me.ckbBeforceOT.BackColor = System.Drawing.Color.Transparent
        Me.ckbBeforceOT.Location = New System.Drawing.Point(8, 35)
        Me.ckbBeforceOT.Name = "ckbBeforceOT"
        Me.ckbBeforceOT.Size = New System.Drawing.Size(64, 16)
        Me.ckbBeforceOT.TabIndex = 86
        Me.ckbBeforceOT.Text = "ออกก่อน"
        Me.ckbBeforceOT.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ckbBeforceOT.UseVisualStyleBackColor = False
        '
        'ckbLateOT
        '
        Me.ckbLateOT.BackColor = System.Drawing.Color.Transparent
        Me.ckbLateOT.Location = New System.Drawing.Point(8, 14)
        Me.ckbLateOT.Name = "ckbLateOT"
        Me.ckbLateOT.Size = New System.Drawing.Size(64, 16)
        Me.ckbLateOT.TabIndex = 85
        Me.ckbLateOT.Text = "สาย"
        Me.ckbLateOT.UseVisualStyleBackColor = False
        '
        'txt_Shift_Code
        '
        Me.txt_Shift_Code.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Code.Location = New System.Drawing.Point(56, 13)
        Me.txt_Shift_Code.Name = "txt_Shift_Code"
        Me.txt_Shift_Code.Size = New System.Drawing.Size(40, 20)
        Me.txt_Shift_Code.TabIndex = 1
        '
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox22.Controls.Add(Me.txt_TimeOverOT)
        Me.GroupBox22.Controls.Add(Me.Label41)
        Me.GroupBox22.Controls.Add(Me.Label42)
        Me.GroupBox22.Controls.Add(Me.Label43)
        Me.GroupBox22.Location = New System.Drawing.Point(216, 340)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(120, 56)
        Me.GroupBox22.TabIndex = 13
        Me.GroupBox22.TabStop = False
        '
        'txt_TimeOverOT
        '
        Me.txt_TimeOverOT.BackColor = System.Drawing.Color.White
        Me.txt_TimeOverOT.Location = New System.Drawing.Point(8, 11)
        Me.txt_TimeOverOT.Name = "txt_TimeOverOT"
        Me.txt_TimeOverOT.Size = New System.Drawing.Size(32, 20)
        Me.txt_TimeOverOT.TabIndex = 99
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(48, 15)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(27, 13)
        Me.Label41.TabIndex = 193
        Me.Label41.Text = "นาที"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(72, 36)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(48, 13)
        Me.Label42.TabIndex = 21
        Me.Label42.Text = "ค่าอาหาร"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(80, 14)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(31, 13)
        Me.Label43.TabIndex = 20
        Me.Label43.Text = "ค่ากะ"
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox23.Controls.Add(Me.txt_Timespecial)
        Me.GroupBox23.Controls.Add(Me.Label44)
        Me.GroupBox23.Controls.Add(Me.Label45)
        Me.GroupBox23.Location = New System.Drawing.Point(8, 416)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(328, 36)
        Me.GroupBox23.TabIndex = 16
        Me.GroupBox23.TabStop = False
        '
        'txt_Timespecial
        '
        Me.txt_Timespecial.BackColor = System.Drawing.Color.White
        Me.txt_Timespecial.Location = New System.Drawing.Point(265, 10)
        Me.txt_Timespecial.Name = "txt_Timespecial"
        Me.txt_Timespecial.Size = New System.Drawing.Size(31, 20)
        Me.txt_Timespecial.TabIndex = 112
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(8, 16)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(255, 13)
        Me.Label44.TabIndex = 21
        Me.Label44.Text = "เงินพิเศษถ้าทำเกินโอที เกินเวลา (เฉพาะหลังเลิกงาน)"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(296, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(27, 13)
        Me.Label45.TabIndex = 190
        Me.Label45.Text = "นาที"
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox20.Controls.Add(Me.txtM_OverFoodHD)
        Me.GroupBox20.Controls.Add(Me.txtM_OverShiftHD)
        Me.GroupBox20.Controls.Add(Me.txtM_OverFoodH)
        Me.GroupBox20.Controls.Add(Me.txtM_OverShiftH)
        Me.GroupBox20.Controls.Add(Me.txtM_OverFoodD)
        Me.GroupBox20.Controls.Add(Me.txtM_OverShiftD)
        Me.GroupBox20.Location = New System.Drawing.Point(336, 340)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(88, 56)
        Me.GroupBox20.TabIndex = 14
        Me.GroupBox20.TabStop = False
        '
        'txtM_OverFoodHD
        '
        Me.txtM_OverFoodHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_OverFoodHD.Location = New System.Drawing.Point(56, 32)
        Me.txtM_OverFoodHD.Name = "txtM_OverFoodHD"
        Me.txtM_OverFoodHD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_OverFoodHD.TabIndex = 108
        Me.txtM_OverFoodHD.Text = "0"
        '
        'txtM_OverShiftHD
        '
        Me.txtM_OverShiftHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_OverShiftHD.Location = New System.Drawing.Point(56, 8)
        Me.txtM_OverShiftHD.Name = "txtM_OverShiftHD"
        Me.txtM_OverShiftHD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_OverShiftHD.TabIndex = 102
        Me.txtM_OverShiftHD.Text = "0"
        '
        'txtM_OverFoodH
        '
        Me.txtM_OverFoodH.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_OverFoodH.Location = New System.Drawing.Point(32, 32)
        Me.txtM_OverFoodH.Name = "txtM_OverFoodH"
        Me.txtM_OverFoodH.Size = New System.Drawing.Size(24, 20)
        Me.txtM_OverFoodH.TabIndex = 107
        Me.txtM_OverFoodH.Text = "0"
        '
        'txtM_OverShiftH
        '
        Me.txtM_OverShiftH.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_OverShiftH.Location = New System.Drawing.Point(32, 8)
        Me.txtM_OverShiftH.Name = "txtM_OverShiftH"
        Me.txtM_OverShiftH.Size = New System.Drawing.Size(24, 20)
        Me.txtM_OverShiftH.TabIndex = 101
        Me.txtM_OverShiftH.Text = "0"
        '
        'txtM_OverFoodD
        '
        Me.txtM_OverFoodD.BackColor = System.Drawing.Color.White
        Me.txtM_OverFoodD.Location = New System.Drawing.Point(8, 32)
        Me.txtM_OverFoodD.Name = "txtM_OverFoodD"
        Me.txtM_OverFoodD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_OverFoodD.TabIndex = 106
        Me.txtM_OverFoodD.Text = "0"
        '
        'txtM_OverShiftD
        '
        Me.txtM_OverShiftD.BackColor = System.Drawing.Color.White
        Me.txtM_OverShiftD.Location = New System.Drawing.Point(8, 8)
        Me.txtM_OverShiftD.Name = "txtM_OverShiftD"
        Me.txtM_OverShiftD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_OverShiftD.TabIndex = 100
        Me.txtM_OverShiftD.Text = "0"
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox18.Controls.Add(Me.txtD_OverFoodHD)
        Me.GroupBox18.Controls.Add(Me.txtD_OverShiftHD)
        Me.GroupBox18.Controls.Add(Me.txtD_OverFoodH)
        Me.GroupBox18.Controls.Add(Me.txtD_OverShiftH)
        Me.GroupBox18.Controls.Add(Me.txtD_OverFoodD)
        Me.GroupBox18.Controls.Add(Me.txtD_OverShiftD)
        Me.GroupBox18.Location = New System.Drawing.Point(424, 340)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(88, 56)
        Me.GroupBox18.TabIndex = 15
        Me.GroupBox18.TabStop = False
        '
        'txtD_OverFoodHD
        '
        Me.txtD_OverFoodHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_OverFoodHD.Location = New System.Drawing.Point(56, 32)
        Me.txtD_OverFoodHD.Name = "txtD_OverFoodHD"
        Me.txtD_OverFoodHD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_OverFoodHD.TabIndex = 111
        Me.txtD_OverFoodHD.Text = "0"
        '
        'txtD_OverShiftHD
        '
        Me.txtD_OverShiftHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_OverShiftHD.Location = New System.Drawing.Point(56, 8)
        Me.txtD_OverShiftHD.Name = "txtD_OverShiftHD"
        Me.txtD_OverShiftHD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_OverShiftHD.TabIndex = 105
        Me.txtD_OverShiftHD.Text = "0"
        '
        'txtD_OverFoodH
        '
        Me.txtD_OverFoodH.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_OverFoodH.Location = New System.Drawing.Point(32, 32)
        Me.txtD_OverFoodH.Name = "txtD_OverFoodH"
        Me.txtD_OverFoodH.Size = New System.Drawing.Size(24, 20)
        Me.txtD_OverFoodH.TabIndex = 110
        Me.txtD_OverFoodH.Text = "0"
        '
        'txtD_OverShiftH
        '
        Me.txtD_OverShiftH.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_OverShiftH.Location = New System.Drawing.Point(32, 8)
        Me.txtD_OverShiftH.Name = "txtD_OverShiftH"
        Me.txtD_OverShiftH.Size = New System.Drawing.Size(24, 20)
        Me.txtD_OverShiftH.TabIndex = 104
        Me.txtD_OverShiftH.Text = "0"
        '
        'txtD_OverFoodD
        '
        Me.txtD_OverFoodD.BackColor = System.Drawing.Color.White
        Me.txtD_OverFoodD.Location = New System.Drawing.Point(8, 32)
        Me.txtD_OverFoodD.Name = "txtD_OverFoodD"
        Me.txtD_OverFoodD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_OverFoodD.TabIndex = 109
        Me.txtD_OverFoodD.Text = "0"
        '
        'txtD_OverShiftD
        '
        Me.txtD_OverShiftD.BackColor = System.Drawing.Color.White
        Me.txtD_OverShiftD.Location = New System.Drawing.Point(8, 8)
        Me.txtD_OverShiftD.Name = "txtD_OverShiftD"
        Me.txtD_OverShiftD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_OverShiftD.TabIndex = 103
        Me.txtD_OverShiftD.Text = "0"
        '
        'GroupBox24
        '
        Me.GroupBox24.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox24.Controls.Add(Me.txtM_SpecialHD)
        Me.GroupBox24.Controls.Add(Me.txtM_SpecialH)
        Me.GroupBox24.Controls.Add(Me.txtM_SpecialD)
        Me.GroupBox24.Location = New System.Drawing.Point(336, 416)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(86, 36)
        Me.GroupBox24.TabIndex = 17
        Me.GroupBox24.TabStop = False
        '
        'txtM_SpecialHD
        '
        Me.txtM_SpecialHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_SpecialHD.Location = New System.Drawing.Point(56, 11)
        Me.txtM_SpecialHD.Name = "txtM_SpecialHD"
        Me.txtM_SpecialHD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_SpecialHD.TabIndex = 115
        Me.txtM_SpecialHD.Text = "0"
        '
        'txtM_SpecialH
        '
        Me.txtM_SpecialH.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_SpecialH.Location = New System.Drawing.Point(32, 11)
        Me.txtM_SpecialH.Name = "txtM_SpecialH"
        Me.txtM_SpecialH.Size = New System.Drawing.Size(24, 20)
        Me.txtM_SpecialH.TabIndex = 114
        Me.txtM_SpecialH.Text = "0"
        '
        'txtM_SpecialD
        '
        Me.txtM_SpecialD.BackColor = System.Drawing.Color.White
        Me.txtM_SpecialD.Location = New System.Drawing.Point(8, 11)
        Me.txtM_SpecialD.Name = "txtM_SpecialD"
        Me.txtM_SpecialD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_SpecialD.TabIndex = 113
        Me.txtM_SpecialD.Text = "0"
        '
        'GroupBox26
        '
        Me.GroupBox26.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox26.Controls.Add(Me.txtD_SpecialHD)
        Me.GroupBox26.Controls.Add(Me.txtD_SpecialH)
        Me.GroupBox26.Controls.Add(Me.txtD_SpecialD)
        Me.GroupBox26.Location = New System.Drawing.Point(424, 416)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(88, 36)
        Me.GroupBox26.TabIndex = 18
        Me.GroupBox26.TabStop = False
        '
        'txtD_SpecialHD
        '
        Me.txtD_SpecialHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_SpecialHD.Location = New System.Drawing.Point(56, 11)
        Me.txtD_SpecialHD.Name = "txtD_SpecialHD"
        Me.txtD_SpecialHD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_SpecialHD.TabIndex = 118
        Me.txtD_SpecialHD.Text = "0"
        '
        'txtD_SpecialH
        '
        Me.txtD_SpecialH.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_SpecialH.Location = New System.Drawing.Point(32, 11)
        Me.txtD_SpecialH.Name = "txtD_SpecialH"
        Me.txtD_SpecialH.Size = New System.Drawing.Size(24, 20)
        Me.txtD_SpecialH.TabIndex = 117
        Me.txtD_SpecialH.Text = "0"
        '
        'txtD_SpecialD
        '
        Me.txtD_SpecialD.BackColor = System.Drawing.Color.White
        Me.txtD_SpecialD.Location = New System.Drawing.Point(8, 11)
        Me.txtD_SpecialD.Name = "txtD_SpecialD"
        Me.txtD_SpecialD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_SpecialD.TabIndex = 116
        Me.txtD_SpecialD.Text = "0"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(216, 324)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(112, 13)
        Me.Label40.TabIndex = 191
        Me.Label40.Text = "โอทีรวมทั้งวันเกินเวลา"
        '
        'GroupBox27
        '
        Me.GroupBox27.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox27.Controls.Add(Me.Label39)
        Me.GroupBox27.Controls.Add(Me.LateCutShift)
        Me.GroupBox27.Controls.Add(Me.txtShiftD)
        Me.GroupBox27.Controls.Add(Me.ckShiftFood_Leave)
        Me.GroupBox27.Controls.Add(Me.ckPayholidayShift_Food)
        Me.GroupBox27.Controls.Add(Me.txtShiftM)
        Me.GroupBox27.Controls.Add(Me.txtFoodM)
        Me.GroupBox27.Controls.Add(Me.ckbLate_N)
        Me.GroupBox27.Controls.Add(Me.ckbBeforce_N)
        Me.GroupBox27.Controls.Add(Me.Label26)
        Me.GroupBox27.Controls.Add(Me.txtFoodD)
        Me.GroupBox27.Controls.Add(Me.Label12)
        Me.GroupBox27.Controls.Add(Me.Label11)
        Me.GroupBox27.Controls.Add(Me.Label25)
        Me.GroupBox27.Location = New System.Drawing.Point(8, 266)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(200, 72)
        Me.GroupBox27.TabIndex = 9
        Me.GroupBox27.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(57, 26)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 13)
        Me.Label39.TabIndex = 256
        Me.Label39.Text = ">"
        '
        'LateCutShift
        '
        Me.LateCutShift.BackColor = System.Drawing.Color.White
        Me.LateCutShift.Location = New System.Drawing.Point(74, 24)
        Me.LateCutShift.Name = "LateCutShift"
        Me.LateCutShift.Size = New System.Drawing.Size(24, 20)
        Me.LateCutShift.TabIndex = 255
        Me.LateCutShift.Text = "0"
        '
        'txtShiftD
        '
        Me.txtShiftD.BackColor = System.Drawing.Color.White
        Me.txtShiftD.Location = New System.Drawing.Point(129, 24)
        Me.txtShiftD.Name = "txtShiftD"
        Me.txtShiftD.Size = New System.Drawing.Size(28, 20)
        Me.txtShiftD.TabIndex = 81
        Me.txtShiftD.Text = "0"
        '
        'ckShiftFood_Leave
        '
        Me.ckShiftFood_Leave.BackColor = System.Drawing.Color.Transparent
        Me.ckShiftFood_Leave.Location = New System.Drawing.Point(8, 53)
        Me.ckShiftFood_Leave.Name = "ckShiftFood_Leave"
        Me.ckShiftFood_Leave.Size = New System.Drawing.Size(72, 16)
        Me.ckShiftFood_Leave.TabIndex = 254
        Me.ckShiftFood_Leave.Text = "ลา"
        Me.ckShiftFood_Leave.UseVisualStyleBackColor = False
        '
        'ckPayholidayShift_Food
        '
        Me.ckPayholidayShift_Food.BackColor = System.Drawing.Color.Transparent
        Me.ckPayholidayShift_Food.Location = New System.Drawing.Point(8, 8)
        Me.ckPayholidayShift_Food.Name = "ckPayholidayShift_Food"
        Me.ckPayholidayShift_Food.Size = New System.Drawing.Size(96, 16)
        Me.ckPayholidayShift_Food.TabIndex = 253
        Me.ckPayholidayShift_Food.Text = "ทำโอทีวันหยุดได้"
        Me.ckPayholidayShift_Food.UseVisualStyleBackColor = False
        '
        'txtShiftM
        '
        Me.txtShiftM.BackColor = System.Drawing.Color.White
        Me.txtShiftM.Location = New System.Drawing.Point(161, 24)
        Me.txtShiftM.Name = "txtShiftM"
        Me.txtShiftM.Size = New System.Drawing.Size(31, 20)
        Me.txtShiftM.TabIndex = 82
        Me.txtShiftM.Text = "0"
        '
        'txtFoodM
        '
        Me.txtFoodM.BackColor = System.Drawing.Color.White
        Me.txtFoodM.Location = New System.Drawing.Point(161, 48)
        Me.txtFoodM.Name = "txtFoodM"
        Me.txtFoodM.Size = New System.Drawing.Size(31, 20)
        Me.txtFoodM.TabIndex = 84
        Me.txtFoodM.Text = "0"
        '
        'ckbLate_N
        '
        Me.ckbLate_N.BackColor = System.Drawing.Color.Transparent
        Me.ckbLate_N.Location = New System.Drawing.Point(8, 23)
        Me.ckbLate_N.Name = "ckbLate_N"
        Me.ckbLate_N.Size = New System.Drawing.Size(72, 16)
        Me.ckbLate_N.TabIndex = 79
        Me.ckbLate_N.Text = "สาย"
        Me.ckbLate_N.UseVisualStyleBackColor = False
        '
        'ckbBeforce_N
        '
        Me.ckbBeforce_N.BackColor = System.Drawing.Color.Transparent
        Me.ckbBeforce_N.Location = New System.Drawing.Point(8, 38)
        Me.ckbBeforce_N.Name = "ckbBeforce_N"
        Me.ckbBeforce_N.Size = New System.Drawing.Size(72, 16)
        Me.ckbBeforce_N.TabIndex = 80
        Me.ckbBeforce_N.Text = "ออกก่อน"
        Me.ckbBeforce_N.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ckbBeforce_N.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(97, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 231
        Me.Label26.Text = "ค่ากะ"
        '
        'txtFoodD
        '
        Me.txtFoodD.BackColor = System.Drawing.Color.White
        Me.txtFoodD.Location = New System.Drawing.Point(129, 48)
        Me.txtFoodD.Name = "txtFoodD"
        Me.txtFoodD.Size = New System.Drawing.Size(28, 20)
        Me.txtFoodD.TabIndex = 83
        Me.txtFoodD.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(152, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 252
        Me.Label12.Text = "รายเดือน"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(113, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 251
        Me.Label11.Text = "รายวัน"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(82, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 13)
        Me.Label25.TabIndex = 232
        Me.Label25.Text = "ค่าอาหาร"
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox21.Controls.Add(Me.txtM_FoodHD)
        Me.GroupBox21.Controls.Add(Me.txtM_ShiftHD)
        Me.GroupBox21.Controls.Add(Me.txtM_FoodH)
        Me.GroupBox21.Controls.Add(Me.txtM_ShiftH)
        Me.GroupBox21.Controls.Add(Me.txtM_FoodD)
        Me.GroupBox21.Controls.Add(Me.txtM_ShiftD)
        Me.GroupBox21.Location = New System.Drawing.Point(336, 266)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(88, 56)
        Me.GroupBox21.TabIndex = 11
        Me.GroupBox21.TabStop = False
        '
        'txtM_FoodHD
        '
        Me.txtM_FoodHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_FoodHD.Location = New System.Drawing.Point(56, 32)
        Me.txtM_FoodHD.Name = "txtM_FoodHD"
        Me.txtM_FoodHD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_FoodHD.TabIndex = 95
        Me.txtM_FoodHD.Text = "0"
        '
        'txtM_ShiftHD
        '
        Me.txtM_ShiftHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_ShiftHD.Location = New System.Drawing.Point(56, 8)
        Me.txtM_ShiftHD.Name = "txtM_ShiftHD"
        Me.txtM_ShiftHD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_ShiftHD.TabIndex = 89
        Me.txtM_ShiftHD.Text = "0"
        '
        'txtM_FoodH
        '
        Me.txtM_FoodH.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_FoodH.Location = New System.Drawing.Point(32, 32)
        Me.txtM_FoodH.Name = "txtM_FoodH"
        Me.txtM_FoodH.Size = New System.Drawing.Size(24, 20)
        Me.txtM_FoodH.TabIndex = 94
        Me.txtM_FoodH.Text = "0"
        '
        'txtM_ShiftH
        '
        Me.txtM_ShiftH.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_ShiftH.Location = New System.Drawing.Point(32, 8)
        Me.txtM_ShiftH.Name = "txtM_ShiftH"
        Me.txtM_ShiftH.Size = New System.Drawing.Size(24, 20)
        Me.txtM_ShiftH.TabIndex = 88
        Me.txtM_ShiftH.Text = "0"
        '
        'txtM_FoodD
        '
        Me.txtM_FoodD.BackColor = System.Drawing.Color.White
        Me.txtM_FoodD.Location = New System.Drawing.Point(8, 32)
        Me.txtM_FoodD.Name = "txtM_FoodD"
        Me.txtM_FoodD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_FoodD.TabIndex = 93
        Me.txtM_FoodD.Text = "0"
        '
        'txtM_ShiftD
        '
        Me.txtM_ShiftD.BackColor = System.Drawing.Color.White
        Me.txtM_ShiftD.Location = New System.Drawing.Point(8, 8)
        Me.txtM_ShiftD.Name = "txtM_ShiftD"
        Me.txtM_ShiftD.Size = New System.Drawing.Size(24, 20)
        Me.txtM_ShiftD.TabIndex = 87
        Me.txtM_ShiftD.Text = "0"
        '
        'GroupBox25
        '
        Me.GroupBox25.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox25.Controls.Add(Me.txtD_FoodHD)
        Me.GroupBox25.Controls.Add(Me.txtD_ShiftHD)
        Me.GroupBox25.Controls.Add(Me.txtD_FoodH)
        Me.GroupBox25.Controls.Add(Me.txtD_ShiftH)
        Me.GroupBox25.Controls.Add(Me.txtD_FoodD)
        Me.GroupBox25.Controls.Add(Me.txtD_ShiftD)
        Me.GroupBox25.Location = New System.Drawing.Point(424, 266)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(88, 56)
        Me.GroupBox25.TabIndex = 12
        Me.GroupBox25.TabStop = False
        '
        'txtD_FoodHD
        '
        Me.txtD_FoodHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_FoodHD.Location = New System.Drawing.Point(56, 32)
        Me.txtD_FoodHD.Name = "txtD_FoodHD"
        Me.txtD_FoodHD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_FoodHD.TabIndex = 98
        Me.txtD_FoodHD.Text = "0"
        '
        'txtD_ShiftHD
        '
        Me.txtD_ShiftHD.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_ShiftHD.Location = New System.Drawing.Point(56, 8)
        Me.txtD_ShiftHD.Name = "txtD_ShiftHD"
        Me.txtD_ShiftHD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_ShiftHD.TabIndex = 92
        Me.txtD_ShiftHD.Text = "0"
        '
        'txtD_FoodH
        '
        Me.txtD_FoodH.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_FoodH.Location = New System.Drawing.Point(32, 32)
        Me.txtD_FoodH.Name = "txtD_FoodH"
        Me.txtD_FoodH.Size = New System.Drawing.Size(24, 20)
        Me.txtD_FoodH.TabIndex = 97
        Me.txtD_FoodH.Text = "0"
        '
        'txtD_ShiftH
        '
        Me.txtD_ShiftH.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_ShiftH.Location = New System.Drawing.Point(32, 8)
        Me.txtD_ShiftH.Name = "txtD_ShiftH"
        Me.txtD_ShiftH.Size = New System.Drawing.Size(24, 20)
        Me.txtD_ShiftH.TabIndex = 91
        Me.txtD_ShiftH.Text = "0"
        '
        'txtD_FoodD
        '
        Me.txtD_FoodD.BackColor = System.Drawing.Color.White
        Me.txtD_FoodD.Location = New System.Drawing.Point(8, 32)
        Me.txtD_FoodD.Name = "txtD_FoodD"
        Me.txtD_FoodD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_FoodD.TabIndex = 96
        Me.txtD_FoodD.Text = "0"
        '
        'txtD_ShiftD
        '
        Me.txtD_ShiftD.BackColor = System.Drawing.Color.White
        Me.txtD_ShiftD.Location = New System.Drawing.Point(8, 8)
        Me.txtD_ShiftD.Name = "txtD_ShiftD"
        Me.txtD_ShiftD.Size = New System.Drawing.Size(24, 20)
        Me.txtD_ShiftD.TabIndex = 90
        Me.txtD_ShiftD.Text = "0"
        '
        'ckCalOTAutoShift
        '
        Me.ckCalOTAutoShift.Location = New System.Drawing.Point(273, 6)
        Me.ckCalOTAutoShift.Name = "ckCalOTAutoShift"
        Me.ckCalOTAutoShift.Size = New System.Drawing.Size(184, 22)
        Me.ckCalOTAutoShift.TabIndex = 258
        Me.ckCalOTAutoShift.Text = "คำนวนโอทีหลังเลิกงานอัตโนมัต >"
        '
        'ckHreal
        '
        Me.ckHreal.Location = New System.Drawing.Point(273, 24)
        Me.ckHreal.Name = "ckHreal"
        Me.ckHreal.Size = New System.Drawing.Size(196, 23)
        Me.ckHreal.TabIndex = 259
        Me.ckHreal.Text = "นับเวลาตามกะ(ลา/ชั่วโมงทำงาน)"
        '
        'rdb_1
        '
        Me.rdb_1.AutoSize = True
        Me.rdb_1.BackColor = System.Drawing.Color.Transparent
        Me.rdb_1.Checked = True
        Me.rdb_1.Location = New System.Drawing.Point(163, 8)
        Me.rdb_1.Name = "rdb_1"
        Me.rdb_1.Size = New System.Drawing.Size(76, 17)
        Me.rdb_1.TabIndex = 3
        Me.rdb_1.TabStop = True
        Me.rdb_1.Text = "กะงานปกติ"
        Me.rdb_1.UseVisualStyleBackColor = False
        '
        'rdb_2
        '
        Me.rdb_2.AutoSize = True
        Me.rdb_2.BackColor = System.Drawing.Color.Transparent
        Me.rdb_2.Location = New System.Drawing.Point(163, 27)
        Me.rdb_2.Name = "rdb_2"
        Me.rdb_2.Size = New System.Drawing.Size(118, 17)
        Me.rdb_2.TabIndex = 4
        Me.rdb_2.Text = "นับชั่วโมงการทำงาน"
        Me.rdb_2.UseVisualStyleBackColor = False
        '
        'cksplitShift
        '
        Me.cksplitShift.BackColor = System.Drawing.Color.Transparent
        Me.cksplitShift.Location = New System.Drawing.Point(179, 44)
        Me.cksplitShift.Name = "cksplitShift"
        Me.cksplitShift.Size = New System.Drawing.Size(88, 21)
        Me.cksplitShift.TabIndex = 275
        Me.cksplitShift.Text = "Split กะ"
        Me.cksplitShift.UseVisualStyleBackColor = False
        Me.cksplitShift.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "กะงาน"
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox14.Controls.Add(Me.txtD_HD8)
        Me.GroupBox14.Controls.Add(Me.txtD_HD7)
        Me.GroupBox14.Controls.Add(Me.txtD_HD6)
        Me.GroupBox14.Controls.Add(Me.txtD_HD5)
        Me.GroupBox14.Controls.Add(Me.txtD_HD4)
        Me.GroupBox14.Controls.Add(Me.txtD_HD3)
        Me.GroupBox14.Controls.Add(Me.txtD_HD2)
        Me.GroupBox14.Controls.Add(Me.txtD_HD1)
        Me.GroupBox14.Controls.Add(Me.txtD_H8)
        Me.GroupBox14.Controls.Add(Me.txtD_H7)
        Me.GroupBox14.Controls.Add(Me.txtD_H6)
        Me.GroupBox14.Controls.Add(Me.txtD_H5)
        Me.GroupBox14.Controls.Add(Me.txtD_H4)
        Me.GroupBox14.Controls.Add(Me.txtD_H3)
        Me.GroupBox14.Controls.Add(Me.txtD_H2)
        Me.GroupBox14.Controls.Add(Me.txtD_H1)
        Me.GroupBox14.Controls.Add(Me.txtD_D8)
        Me.GroupBox14.Controls.Add(Me.txtD_D7)
        Me.GroupBox14.Controls.Add(Me.txtD_D6)
        Me.GroupBox14.Controls.Add(Me.txtD_D5)
        Me.GroupBox14.Controls.Add(Me.txtD_D4)
        Me.GroupBox14.Controls.Add(Me.txtD_D3)
        Me.GroupBox14.Controls.Add(Me.txtD_D2)
        Me.GroupBox14.Controls.Add(Me.txtD_D1)
        Me.GroupBox14.Location = New System.Drawing.Point(424, 60)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(88, 208)
        Me.GroupBox14.TabIndex = 8
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "รายวัน"
        '
        'txtD_HD8
        '
        Me.txtD_HD8.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_HD8.ContextMenu = Me.CM2
        Me.txtD_HD8.Location = New System.Drawing.Point(56, 182)
        Me.txtD_HD8.Name = "txtD_HD8"
        Me.txtD_HD8.Size = New System.Drawing.Size(24, 20)
        Me.txtD_HD8.TabIndex = 78
        Me.txtD_HD8.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_HD8, "โอทีวันหยุดประเพณี")
        '
        'txtD_HD7
        '
        Me.txtD_HD7.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_HD7.ContextMenu = Me.CM2
        Me.txtD_HD7.Location = New System.Drawing.Point(56, 158)
        Me.txtD_HD7.Name = "txtD_HD7"
        Me.txtD_HD7.Size = New System.Drawing.Size(24, 20)
        Me.txtD_HD7.TabIndex = 72
        Me.txtD_HD7.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_HD7, "โอทีวันหยุดประเพณี")
        '
        'txtD_HD6
        '
        Me.txtD_HD6.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_HD6.ContextMenu = Me.CM2
        Me.txtD_HD6.Location = New System.Drawing.Point(56, 134)
        Me.txtD_HD6.Name = "txtD_HD6"
        Me.txtD_HD6.Size = New System.Drawing.Size(24, 20)
        Me.txtD_HD6.TabIndex = 66
        Me.txtD_HD6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_HD6, "โอทีวันหยุดประเพณี")
        '
        'txtD_HD5
        '
        Me.txtD_HD5.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_HD5.ContextMenu = Me.CM2
        Me.txtD_HD5.Location = New System.Drawing.Point(56, 110)
        Me.txtD_HD5.Name = "txtD_HD5"
        Me.txtD_HD5.Size = New System.Drawing.Size(24, 20)
        Me.txtD_HD5.TabIndex = 60
        Me.txtD_HD5.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_HD5, "โอทีวันหยุดประเพณี")
        '
        'txtD_HD4
        '
        Me.txtD_HD4.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_HD4.ContextMenu = Me.CM2
        Me.txtD_HD4.Location = New System.Drawing.Point(56, 86)
        Me.txtD_HD4.Name = "txtD_HD4"
        Me.txtD_HD4.Size = New System.Drawing.Size(24, 20)
        Me.txtD_HD4.TabIndex = 54
        Me.txtD_HD4.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_HD4, "โอทีวันหยุดประเพณี")
        '
        'txtD_HD3
        '
        Me.txtD_HD3.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_HD3.ContextMenu = Me.CM2
        Me.txtD_HD3.Location = New System.Drawing.Point(56, 62)
        Me.txtD_HD3.Name = "txtD_HD3"
        Me.txtD_HD3.Size = New System.Drawing.Size(24, 20)
        Me.txtD_HD3.TabIndex = 48
        Me.txtD_HD3.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_HD3, "โอทีวันหยุดประเพณี")
        '
        'txtD_HD2
        '
        Me.txtD_HD2.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_HD2.ContextMenu = Me.CM2
        Me.txtD_HD2.Location = New System.Drawing.Point(56, 38)
        Me.txtD_HD2.Name = "txtD_HD2"
        Me.txtD_HD2.Size = New System.Drawing.Size(24, 20)
        Me.txtD_HD2.TabIndex = 42
        Me.txtD_HD2.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_HD2, "โอทีวันหยุดประเพณี")
        '
        'txtD_HD1
        '
        Me.txtD_HD1.BackColor = System.Drawing.Color.MistyRose
        Me.txtD_HD1.ContextMenu = Me.CM2
        Me.txtD_HD1.Location = New System.Drawing.Point(56, 14)
        Me.txtD_HD1.Name = "txtD_HD1"
        Me.txtD_HD1.Size = New System.Drawing.Size(24, 20)
        Me.txtD_HD1.TabIndex = 36
        Me.txtD_HD1.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_HD1, "โอทีวันหยุดประเพณี")
        '
        'txtD_H8
        '
        Me.txtD_H8.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_H8.ContextMenu = Me.CM2
        Me.txtD_H8.Location = New System.Drawing.Point(32, 182)
        Me.txtD_H8.Name = "txtD_H8"
        Me.txtD_H8.Size = New System.Drawing.Size(24, 20)
        Me.txtD_H8.TabIndex = 77
        Me.txtD_H8.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_H8, "โอทีวันหยุดปกติ")
        '
        'txtD_H7
        '
        Me.txtD_H7.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_H7.ContextMenu = Me.CM2
        Me.txtD_H7.Location = New System.Drawing.Point(32, 158)
        Me.txtD_H7.Name = "txtD_H7"
        Me.txtD_H7.Size = New System.Drawing.Size(24, 20)
        Me.txtD_H7.TabIndex = 71
        Me.txtD_H7.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_H7, "โอทีวันหยุดปกติ")
        '
        'txtD_H6
        '
        Me.txtD_H6.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_H6.ContextMenu = Me.CM2
        Me.txtD_H6.Location = New System.Drawing.Point(32, 134)
        Me.txtD_H6.Name = "txtD_H6"
        Me.txtD_H6.Size = New System.Drawing.Size(24, 20)
        Me.txtD_H6.TabIndex = 65
        Me.txtD_H6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_H6, "โอทีวันหยุดปกติ")
        '
        'txtD_H5
        '
        Me.txtD_H5.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_H5.ContextMenu = Me.CM2
        Me.txtD_H5.Location = New System.Drawing.Point(32, 110)
        Me.txtD_H5.Name = "txtD_H5"
        Me.txtD_H5.Size = New System.Drawing.Size(24, 20)
        Me.txtD_H5.TabIndex = 59
        Me.txtD_H5.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_H5, "โอทีวันหยุดปกติ")
        '
        'txtD_H4
        '
        Me.txtD_H4.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_H4.ContextMenu = Me.CM2
        Me.txtD_H4.Location = New System.Drawing.Point(32, 86)
        Me.txtD_H4.Name = "txtD_H4"
        Me.txtD_H4.Size = New System.Drawing.Size(24, 20)
        Me.txtD_H4.TabIndex = 53
        Me.txtD_H4.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_H4, "โอทีวันหยุดปกติ")
        '
        'txtD_H3
        '
        Me.txtD_H3.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_H3.ContextMenu = Me.CM2
        Me.txtD_H3.Location = New System.Drawing.Point(32, 62)
        Me.txtD_H3.Name = "txtD_H3"
        Me.txtD_H3.Size = New System.Drawing.Size(24, 20)
        Me.txtD_H3.TabIndex = 47
        Me.txtD_H3.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_H3, "โอทีวันหยุดปกติ")
        '
        'txtD_H2
        '
        Me.txtD_H2.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_H2.ContextMenu = Me.CM2
        Me.txtD_H2.Location = New System.Drawing.Point(32, 38)
        Me.txtD_H2.Name = "txtD_H2"
        Me.txtD_H2.Size = New System.Drawing.Size(24, 20)
        Me.txtD_H2.TabIndex = 41
        Me.txtD_H2.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_H2, "โอทีวันหยุดปกติ")
        '
        'txtD_H1
        '
        Me.txtD_H1.BackColor = System.Drawing.Color.Honeydew
        Me.txtD_H1.ContextMenu = Me.CM2
        Me.txtD_H1.Location = New System.Drawing.Point(32, 14)
        Me.txtD_H1.Name = "txtD_H1"
        Me.txtD_H1.Size = New System.Drawing.Size(24, 20)
        Me.txtD_H1.TabIndex = 35
        Me.txtD_H1.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_H1, "โอทีวันหยุดปกติ")
        '
        'txtD_D8
        '
        Me.txtD_D8.BackColor = System.Drawing.Color.White
        Me.txtD_D8.ContextMenu = Me.CM2
        Me.txtD_D8.Location = New System.Drawing.Point(8, 182)
        Me.txtD_D8.Name = "txtD_D8"
        Me.txtD_D8.Size = New System.Drawing.Size(24, 20)
        Me.txtD_D8.TabIndex = 76
        Me.txtD_D8.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_D8, "โอทีวันทำงานปกติ")
        '
        'txtD_D7
        '
        Me.txtD_D7.BackColor = System.Drawing.Color.White
        Me.txtD_D7.ContextMenu = Me.CM2
        Me.txtD_D7.Location = New System.Drawing.Point(8, 158)
        Me.txtD_D7.Name = "txtD_D7"
        Me.txtD_D7.Size = New System.Drawing.Size(24, 20)
        Me.txtD_D7.TabIndex = 70
        Me.txtD_D7.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_D7, "โอทีวันทำงานปกติ")
        '
        'txtD_D6
        '
        Me.txtD_D6.BackColor = System.Drawing.Color.White
        Me.txtD_D6.ContextMenu = Me.CM2
        Me.txtD_D6.Location = New System.Drawing.Point(8, 134)
        Me.txtD_D6.Name = "txtD_D6"
        Me.txtD_D6.Size = New System.Drawing.Size(24, 20)
        Me.txtD_D6.TabIndex = 64
        Me.txtD_D6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_D6, "โอทีวันทำงานปกติ")
        '
        'txtD_D5
        '
        Me.txtD_D5.BackColor = System.Drawing.Color.White
        Me.txtD_D5.ContextMenu = Me.CM2
        Me.txtD_D5.Location = New System.Drawing.Point(8, 110)
        Me.txtD_D5.Name = "txtD_D5"
        Me.txtD_D5.Size = New System.Drawing.Size(24, 20)
        Me.txtD_D5.TabIndex = 58
        Me.txtD_D5.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_D5, "โอทีวันทำงานปกติ")
        '
        'txtD_D4
        '
        Me.txtD_D4.BackColor = System.Drawing.Color.White
        Me.txtD_D4.ContextMenu = Me.CM2
        Me.txtD_D4.Location = New System.Drawing.Point(8, 86)
        Me.txtD_D4.Name = "txtD_D4"
        Me.txtD_D4.Size = New System.Drawing.Size(24, 20)
        Me.txtD_D4.TabIndex = 52
        Me.txtD_D4.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_D4, "โอทีวันทำงานปกติ")
        '
        'txtD_D3
        '
        Me.txtD_D3.BackColor = System.Drawing.Color.White
        Me.txtD_D3.ContextMenu = Me.CM2
        Me.txtD_D3.Location = New System.Drawing.Point(8, 62)
        Me.txtD_D3.Name = "txtD_D3"
        Me.txtD_D3.Size = New System.Drawing.Size(24, 20)
        Me.txtD_D3.TabIndex = 46
        Me.txtD_D3.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_D3, "โอทีวันทำงานปกติ")
        '
        'txtD_D2
        '
        Me.txtD_D2.BackColor = System.Drawing.Color.White
        Me.txtD_D2.ContextMenu = Me.CM2
        Me.txtD_D2.Location = New System.Drawing.Point(8, 38)
        Me.txtD_D2.Name = "txtD_D2"
        Me.txtD_D2.Size = New System.Drawing.Size(24, 20)
        Me.txtD_D2.TabIndex = 40
        Me.txtD_D2.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_D2, "โอทีวันทำงานปกติ")
        '
        'txtD_D1
        '
        Me.txtD_D1.BackColor = System.Drawing.Color.White
        Me.txtD_D1.ContextMenu = Me.CM2
        Me.txtD_D1.Location = New System.Drawing.Point(8, 14)
        Me.txtD_D1.Name = "txtD_D1"
        Me.txtD_D1.Size = New System.Drawing.Size(24, 20)
        Me.txtD_D1.TabIndex = 34
        Me.txtD_D1.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtD_D1, "โอทีวันทำงานปกติ")
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.LavenderBlush
        Me.GroupBox4.Controls.Add(Me.prirovexD38)
        Me.GroupBox4.Controls.Add(Me.prirovexD37)
        Me.GroupBox4.Controls.Add(Me.prirovexD36)
        Me.GroupBox4.Controls.Add(Me.prirovexD35)
        Me.GroupBox4.Controls.Add(Me.prirovexD34)
        Me.GroupBox4.Controls.Add(Me.prirovexD33)
        Me.GroupBox4.Controls.Add(Me.prirovexD32)
        Me.GroupBox4.Controls.Add(Me.prirovexD31)
        Me.GroupBox4.Controls.Add(Me.prirovexD28)
        Me.GroupBox4.Controls.Add(Me.prirovexD27)
        Me.GroupBox4.Controls.Add(Me.prirovexD26)
        Me.GroupBox4.Controls.Add(Me.prirovexD25)
        Me.GroupBox4.Controls.Add(Me.prirovexD24)
        Me.GroupBox4.Controls.Add(Me.prirovexD23)
        Me.GroupBox4.Controls.Add(Me.prirovexD22)
        Me.GroupBox4.Controls.Add(Me.prirovexD21)
        Me.GroupBox4.Controls.Add(Me.prirovexD18)
        Me.GroupBox4.Controls.Add(Me.prirovexD17)
        Me.GroupBox4.Controls.Add(Me.prirovexD16)
        Me.GroupBox4.Controls.Add(Me.prirovexD15)
        Me.GroupBox4.Controls.Add(Me.prirovexD14)
        Me.GroupBox4.Controls.Add(Me.prirovexD13)
        Me.GroupBox4.Controls.Add(Me.prirovexD12)
        Me.GroupBox4.Controls.Add(Me.prirovexD11)
        Me.GroupBox4.Location = New System.Drawing.Point(425, 60)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(88, 208)
        Me.GroupBox4.TabIndex = 256
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "รายวัน"
        Me.GroupBox4.Visible = False
        '
        'prirovexD38
        '
        Me.prirovexD38.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexD38.ContextMenu = Me.CM2
        Me.prirovexD38.Location = New System.Drawing.Point(56, 182)
        Me.prirovexD38.Name = "prirovexD38"
        Me.prirovexD38.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD38.TabIndex = 78
        Me.prirovexD38.Text = "0"
        Me.prirovexD38.Visible = False
        '
        'prirovexD37
        '
        Me.prirovexD37.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexD37.ContextMenu = Me.CM2
        Me.prirovexD37.Location = New System.Drawing.Point(56, 158)
        Me.prirovexD37.Name = "prirovexD37"
        Me.prirovexD37.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD37.TabIndex = 72
        Me.prirovexD37.Text = "0"
        Me.prirovexD37.Visible = False
        '
        'prirovexD36
        '
        Me.prirovexD36.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexD36.ContextMenu = Me.CM2
        Me.prirovexD36.Location = New System.Drawing.Point(56, 134)
        Me.prirovexD36.Name = "prirovexD36"
        Me.prirovexD36.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD36.TabIndex = 66
        Me.prirovexD36.Text = "0"
        Me.prirovexD36.Visible = False
        '
        'prirovexD35
        '
        Me.prirovexD35.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexD35.ContextMenu = Me.CM2
        Me.prirovexD35.Location = New System.Drawing.Point(56, 110)
        Me.prirovexD35.Name = "prirovexD35"
        Me.prirovexD35.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD35.TabIndex = 60
        Me.prirovexD35.Text = "0"
        Me.prirovexD35.Visible = False
        '
        'prirovexD34
        '
        Me.prirovexD34.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexD34.ContextMenu = Me.CM2
        Me.prirovexD34.Location = New System.Drawing.Point(56, 86)
        Me.prirovexD34.Name = "prirovexD34"
        Me.prirovexD34.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD34.TabIndex = 54
        Me.prirovexD34.Text = "0"
        Me.prirovexD34.Visible = False
        '
        'prirovexD33
        '
        Me.prirovexD33.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexD33.ContextMenu = Me.CM2
        Me.prirovexD33.Location = New System.Drawing.Point(56, 62)
        Me.prirovexD33.Name = "prirovexD33"
        Me.prirovexD33.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD33.TabIndex = 48
        Me.prirovexD33.Text = "0"
        Me.prirovexD33.Visible = False
        '
        'prirovexD32
        '
        Me.prirovexD32.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexD32.ContextMenu = Me.CM2
        Me.prirovexD32.Location = New System.Drawing.Point(56, 38)
        Me.prirovexD32.Name = "prirovexD32"
        Me.prirovexD32.Size = New System.Drawing.Size(24, 20)
    End Sub

End Class
