Partial Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'txtCutLate2_P1
        '
        Me.txtCutLate2_P1.Location = New System.Drawing.Point(12, 96)
        Me.txtCutLate2_P1.Name = "txtCutLate2_P1"
        Me.txtCutLate2_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate2_P1.TabIndex = 6
        Me.txtCutLate2_P1.Text = "0"
        '
        'txtCutLate1_P1
        '
        Me.txtCutLate1_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate1_P1.Location = New System.Drawing.Point(12, 72)
        Me.txtCutLate1_P1.Name = "txtCutLate1_P1"
        Me.txtCutLate1_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate1_P1.TabIndex = 3
        Me.txtCutLate1_P1.Text = "0"
        '
        'rdb_ck_CutLateP2
        '
        Me.rdb_ck_CutLateP2.Location = New System.Drawing.Point(16, 48)
        Me.rdb_ck_CutLateP2.Name = "rdb_ck_CutLateP2"
        Me.rdb_ck_CutLateP2.Size = New System.Drawing.Size(176, 16)
        Me.rdb_ck_CutLateP2.TabIndex = 2
        Me.rdb_ck_CutLateP2.Text = "รามทั้งหมดทุกนาทีแล้วปัด"
        '
        'rdb_ck_CutLateP
        '
        Me.rdb_ck_CutLateP.Checked = True
        Me.rdb_ck_CutLateP.Location = New System.Drawing.Point(16, 24)
        Me.rdb_ck_CutLateP.Name = "rdb_ck_CutLateP"
        Me.rdb_ck_CutLateP.Size = New System.Drawing.Size(176, 16)
        Me.rdb_ck_CutLateP.TabIndex = 1
        Me.rdb_ck_CutLateP.TabStop = True
        Me.rdb_ck_CutLateP.Text = "ปัดเฉพาะเศษที่เกิน ชั่วโมง"
        '
        'ck_LateToPayroll
        '
        Me.ck_LateToPayroll.BackColor = System.Drawing.Color.Transparent
        Me.ck_LateToPayroll.Location = New System.Drawing.Point(24, 16)
        Me.ck_LateToPayroll.Name = "ck_LateToPayroll"
        Me.ck_LateToPayroll.Size = New System.Drawing.Size(192, 27)
        Me.ck_LateToPayroll.TabIndex = 2
        Me.ck_LateToPayroll.Text = "รวมสายส่งระบบเงินเดือน"
        Me.ck_LateToPayroll.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtCutLate8_D3)
        Me.GroupBox3.Controls.Add(Me.txtCutLate7_D3)
        Me.GroupBox3.Controls.Add(Me.txtCutLate6_D3)
        Me.GroupBox3.Controls.Add(Me.txtCutLate5_D3)
        Me.GroupBox3.Controls.Add(Me.txtCutLate4_D3)
        Me.GroupBox3.Controls.Add(Me.txtCutLate3_D3)
        Me.GroupBox3.Controls.Add(Me.txtCutLate2_D3)
        Me.GroupBox3.Controls.Add(Me.txtCutLate1_D3)
        Me.GroupBox3.Controls.Add(Me.rdb_ck_CutLateD2)
        Me.GroupBox3.Controls.Add(Me.rdb_ck_CutLateD)
        Me.GroupBox3.Controls.Add(Me.txtCutLate8_D2)
        Me.GroupBox3.Controls.Add(Me.txtCutLate7_D2)
        Me.GroupBox3.Controls.Add(Me.txtCutLate6_D2)
        Me.GroupBox3.Controls.Add(Me.txtCutLate5_D2)
        Me.GroupBox3.Controls.Add(Me.txtCutLate4_D2)
        Me.GroupBox3.Controls.Add(Me.txtCutLate3_D2)
        Me.GroupBox3.Controls.Add(Me.txtCutLate2_D2)
        Me.GroupBox3.Controls.Add(Me.txtCutLate1_D2)
        Me.GroupBox3.Controls.Add(Me.txtCutLate8_D1)
        Me.GroupBox3.Controls.Add(Me.txtCutLate7_D1)
        Me.GroupBox3.Controls.Add(Me.txtCutLate6_D1)
        Me.GroupBox3.Controls.Add(Me.txtCutLate5_D1)
        Me.GroupBox3.Controls.Add(Me.txtCutLate4_D1)
        Me.GroupBox3.Controls.Add(Me.txtCutLate3_D1)
        Me.GroupBox3.Controls.Add(Me.txtCutLate2_D1)
        Me.GroupBox3.Controls.Add(Me.txtCutLate1_D1)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 112)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 272)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ปัดเศษเวลาสาย / วัน"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(156, 240)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 76
        Me.Label24.Text = "นาที"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(156, 216)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 75
        Me.Label25.Text = "นาที"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(156, 192)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 13)
        Me.Label22.TabIndex = 74
        Me.Label22.Text = "นาที"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(156, 168)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 73
        Me.Label23.Text = "นาที"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(156, 144)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 72
        Me.Label20.Text = "นาที"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(156, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 13)
        Me.Label21.TabIndex = 71
        Me.Label21.Text = "นาที"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label18.Location = New System.Drawing.Point(96, 240)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 16)
        Me.Label18.TabIndex = 70
        Me.Label18.Text = "="
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label19.Location = New System.Drawing.Point(96, 216)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 16)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "="
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label16.Location = New System.Drawing.Point(96, 192)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 16)
        Me.Label16.TabIndex = 68
        Me.Label16.Text = "="
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label17.Location = New System.Drawing.Point(96, 168)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 16)
        Me.Label17.TabIndex = 67
        Me.Label17.Text = "="
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label14.Location = New System.Drawing.Point(96, 144)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 16)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "="
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label15.Location = New System.Drawing.Point(96, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 16)
        Me.Label15.TabIndex = 65
        Me.Label15.Text = "="
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label12.Location = New System.Drawing.Point(96, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 16)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "="
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(156, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 63
        Me.Label13.Text = "นาที"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label11.Location = New System.Drawing.Point(96, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 16)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "="
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(156, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "นาที"
        '
        'txtCutLate8_D3
        '
        Me.txtCutLate8_D3.BackColor = System.Drawing.Color.White
        Me.txtCutLate8_D3.Location = New System.Drawing.Point(120, 240)
        Me.txtCutLate8_D3.Name = "txtCutLate8_D3"
        Me.txtCutLate8_D3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate8_D3.TabIndex = 26
        Me.txtCutLate8_D3.Text = "0"
        '
        'txtCutLate7_D3
        '
        Me.txtCutLate7_D3.BackColor = System.Drawing.Color.White
        Me.txtCutLate7_D3.Location = New System.Drawing.Point(120, 216)
        Me.txtCutLate7_D3.Name = "txtCutLate7_D3"
        Me.txtCutLate7_D3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate7_D3.TabIndex = 23
        Me.txtCutLate7_D3.Text = "0"
        '
        'txtCutLate6_D3
        '
        Me.txtCutLate6_D3.BackColor = System.Drawing.Color.White
        Me.txtCutLate6_D3.Location = New System.Drawing.Point(120, 192)
        Me.txtCutLate6_D3.Name = "txtCutLate6_D3"
        Me.txtCutLate6_D3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate6_D3.TabIndex = 20
        Me.txtCutLate6_D3.Text = "0"
        '
        'txtCutLate5_D3
        '
        Me.txtCutLate5_D3.BackColor = System.Drawing.Color.White
        Me.txtCutLate5_D3.Location = New System.Drawing.Point(120, 168)
        Me.txtCutLate5_D3.Name = "txtCutLate5_D3"
        Me.txtCutLate5_D3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate5_D3.TabIndex = 17
        Me.txtCutLate5_D3.Text = "0"
        '
        'txtCutLate4_D3
        '
        Me.txtCutLate4_D3.BackColor = System.Drawing.Color.White
        Me.txtCutLate4_D3.Location = New System.Drawing.Point(120, 144)
        Me.txtCutLate4_D3.Name = "txtCutLate4_D3"
        Me.txtCutLate4_D3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate4_D3.TabIndex = 14
        Me.txtCutLate4_D3.Text = "0"
        '
        'txtCutLate3_D3
        '
        Me.txtCutLate3_D3.BackColor = System.Drawing.Color.White
        Me.txtCutLate3_D3.Location = New System.Drawing.Point(120, 120)
        Me.txtCutLate3_D3.Name = "txtCutLate3_D3"
        Me.txtCutLate3_D3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate3_D3.TabIndex = 11
        Me.txtCutLate3_D3.Text = "0"
        '
        'txtCutLate2_D3
        '
        Me.txtCutLate2_D3.BackColor = System.Drawing.Color.White
        Me.txtCutLate2_D3.Location = New System.Drawing.Point(120, 96)
        Me.txtCutLate2_D3.Name = "txtCutLate2_D3"
        Me.txtCutLate2_D3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate2_D3.TabIndex = 8
        Me.txtCutLate2_D3.Text = "0"
        '
        'txtCutLate1_D3
        '
        Me.txtCutLate1_D3.BackColor = System.Drawing.Color.White
        Me.txtCutLate1_D3.Location = New System.Drawing.Point(120, 72)
        Me.txtCutLate1_D3.Name = "txtCutLate1_D3"
        Me.txtCutLate1_D3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate1_D3.TabIndex = 5
        Me.txtCutLate1_D3.Text = "0"
        '
        'rdb_ck_CutLateD2
        '
        Me.rdb_ck_CutLateD2.Location = New System.Drawing.Point(16, 48)
        Me.rdb_ck_CutLateD2.Name = "rdb_ck_CutLateD2"
        Me.rdb_ck_CutLateD2.Size = New System.Drawing.Size(176, 16)
        Me.rdb_ck_CutLateD2.TabIndex = 2
        Me.rdb_ck_CutLateD2.Text = "รามทั้งหมดทุกนาทีแล้วปัด"
        '
        'rdb_ck_CutLateD
        '
        Me.rdb_ck_CutLateD.Checked = True
        Me.rdb_ck_CutLateD.Location = New System.Drawing.Point(16, 24)
        Me.rdb_ck_CutLateD.Name = "rdb_ck_CutLateD"
        Me.rdb_ck_CutLateD.Size = New System.Drawing.Size(176, 16)
        Me.rdb_ck_CutLateD.TabIndex = 1
        Me.rdb_ck_CutLateD.TabStop = True
        Me.rdb_ck_CutLateD.Text = "ปัดเฉพาะเศษที่เกิน ชั่วโมง"
        '
        'txtCutLate8_D2
        '
        Me.txtCutLate8_D2.BackColor = System.Drawing.Color.White
        Me.txtCutLate8_D2.Location = New System.Drawing.Point(56, 240)
        Me.txtCutLate8_D2.Name = "txtCutLate8_D2"
        Me.txtCutLate8_D2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate8_D2.TabIndex = 25
        Me.txtCutLate8_D2.Text = "0"
        '
        'txtCutLate7_D2
        '
        Me.txtCutLate7_D2.BackColor = System.Drawing.Color.White
        Me.txtCutLate7_D2.Location = New System.Drawing.Point(56, 216)
        Me.txtCutLate7_D2.Name = "txtCutLate7_D2"
        Me.txtCutLate7_D2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate7_D2.TabIndex = 22
        Me.txtCutLate7_D2.Text = "0"
        '
        'txtCutLate6_D2
        '
        Me.txtCutLate6_D2.BackColor = System.Drawing.Color.White
        Me.txtCutLate6_D2.Location = New System.Drawing.Point(56, 192)
        Me.txtCutLate6_D2.Name = "txtCutLate6_D2"
        Me.txtCutLate6_D2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate6_D2.TabIndex = 19
        Me.txtCutLate6_D2.Text = "0"
        '
        'txtCutLate5_D2
        '
        Me.txtCutLate5_D2.BackColor = System.Drawing.Color.White
        Me.txtCutLate5_D2.Location = New System.Drawing.Point(56, 168)
        Me.txtCutLate5_D2.Name = "txtCutLate5_D2"
        Me.txtCutLate5_D2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate5_D2.TabIndex = 16
        Me.txtCutLate5_D2.Text = "0"
        '
        'txtCutLate4_D2
        '
        Me.txtCutLate4_D2.BackColor = System.Drawing.Color.White
        Me.txtCutLate4_D2.Location = New System.Drawing.Point(56, 144)
        Me.txtCutLate4_D2.Name = "txtCutLate4_D2"
        Me.txtCutLate4_D2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate4_D2.TabIndex = 13
        Me.txtCutLate4_D2.Text = "0"
        '
        'txtCutLate3_D2
        '
        Me.txtCutLate3_D2.BackColor = System.Drawing.Color.White
        Me.txtCutLate3_D2.Location = New System.Drawing.Point(56, 120)
        Me.txtCutLate3_D2.Name = "txtCutLate3_D2"
        Me.txtCutLate3_D2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate3_D2.TabIndex = 10
        Me.txtCutLate3_D2.Text = "0"
        '
        'txtCutLate2_D2
        '
        Me.txtCutLate2_D2.BackColor = System.Drawing.Color.White
        Me.txtCutLate2_D2.Location = New System.Drawing.Point(56, 96)
        Me.txtCutLate2_D2.Name = "txtCutLate2_D2"
        Me.txtCutLate2_D2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate2_D2.TabIndex = 7
        Me.txtCutLate2_D2.Text = "0"
        '
        'txtCutLate1_D2
        '
        Me.txtCutLate1_D2.BackColor = System.Drawing.Color.White
        Me.txtCutLate1_D2.Location = New System.Drawing.Point(56, 72)
        Me.txtCutLate1_D2.Name = "txtCutLate1_D2"
        Me.txtCutLate1_D2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate1_D2.TabIndex = 4
        Me.txtCutLate1_D2.Text = "0"
        '
        'txtCutLate8_D1
        '
        Me.txtCutLate8_D1.BackColor = System.Drawing.Color.White
        Me.txtCutLate8_D1.Location = New System.Drawing.Point(16, 240)
        Me.txtCutLate8_D1.Name = "txtCutLate8_D1"
        Me.txtCutLate8_D1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate8_D1.TabIndex = 24
        Me.txtCutLate8_D1.Text = "0"
        '
        'txtCutLate7_D1
        '
        Me.txtCutLate7_D1.BackColor = System.Drawing.Color.White
        Me.txtCutLate7_D1.Location = New System.Drawing.Point(16, 216)
        Me.txtCutLate7_D1.Name = "txtCutLate7_D1"
        Me.txtCutLate7_D1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate7_D1.TabIndex = 21
        Me.txtCutLate7_D1.Text = "0"
        '
        'txtCutLate6_D1
        '
        Me.txtCutLate6_D1.BackColor = System.Drawing.Color.White
        Me.txtCutLate6_D1.Location = New System.Drawing.Point(16, 192)
        Me.txtCutLate6_D1.Name = "txtCutLate6_D1"
        Me.txtCutLate6_D1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate6_D1.TabIndex = 18
        Me.txtCutLate6_D1.Text = "0"
        '
        'txtCutLate5_D1
        '
        Me.txtCutLate5_D1.BackColor = System.Drawing.Color.White
        Me.txtCutLate5_D1.Location = New System.Drawing.Point(16, 168)
        Me.txtCutLate5_D1.Name = "txtCutLate5_D1"
        Me.txtCutLate5_D1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate5_D1.TabIndex = 15
        Me.txtCutLate5_D1.Text = "0"
        '
        'txtCutLate4_D1
        '
        Me.txtCutLate4_D1.BackColor = System.Drawing.Color.White
        Me.txtCutLate4_D1.Location = New System.Drawing.Point(16, 144)
        Me.txtCutLate4_D1.Name = "txtCutLate4_D1"
        Me.txtCutLate4_D1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate4_D1.TabIndex = 12
        Me.txtCutLate4_D1.Text = "0"
        '
        'txtCutLate3_D1
        '
        Me.txtCutLate3_D1.BackColor = System.Drawing.Color.White
        Me.txtCutLate3_D1.Location = New System.Drawing.Point(16, 120)
        Me.txtCutLate3_D1.Name = "txtCutLate3_D1"
        Me.txtCutLate3_D1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate3_D1.TabIndex = 9
        Me.txtCutLate3_D1.Text = "0"
        '
        'txtCutLate2_D1
        '
        Me.txtCutLate2_D1.BackColor = System.Drawing.Color.White
        Me.txtCutLate2_D1.Location = New System.Drawing.Point(16, 96)
        Me.txtCutLate2_D1.Name = "txtCutLate2_D1"
        Me.txtCutLate2_D1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate2_D1.TabIndex = 6
        Me.txtCutLate2_D1.Text = "0"
        '
        'txtCutLate1_D1
        '
        Me.txtCutLate1_D1.BackColor = System.Drawing.Color.White
        Me.txtCutLate1_D1.Location = New System.Drawing.Point(16, 72)
        Me.txtCutLate1_D1.Name = "txtCutLate1_D1"
        Me.txtCutLate1_D1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate1_D1.TabIndex = 3
        Me.txtCutLate1_D1.Text = "0"
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox14.Controls.Add(Me.Label132)
        Me.GroupBox14.Controls.Add(Me.Label133)
        Me.GroupBox14.Controls.Add(Me.Label134)
        Me.GroupBox14.Controls.Add(Me.Label135)
        Me.GroupBox14.Controls.Add(Me.Label136)
        Me.GroupBox14.Controls.Add(Me.Label137)
        Me.GroupBox14.Controls.Add(Me.Label138)
        Me.GroupBox14.Controls.Add(Me.Label139)
        Me.GroupBox14.Controls.Add(Me.Label140)
        Me.GroupBox14.Controls.Add(Me.Label141)
        Me.GroupBox14.Controls.Add(Me.Label142)
        Me.GroupBox14.Controls.Add(Me.Label143)
        Me.GroupBox14.Controls.Add(Me.Label144)
        Me.GroupBox14.Controls.Add(Me.Label145)
        Me.GroupBox14.Controls.Add(Me.Label146)
        Me.GroupBox14.Controls.Add(Me.Label147)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late8_P3)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late7_P3)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late6_P3)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late5_P3)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late4_P3)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late3_P3)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late2_P3)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late1_P3)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late8_P2)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late7_P2)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late6_P2)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late5_P2)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late4_P2)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late3_P2)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late2_P2)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late1_P2)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late8_P1)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late7_P1)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late6_P1)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late5_P1)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late4_P1)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late3_P1)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late2_P1)
        Me.GroupBox14.Controls.Add(Me.txtCut2Late1_P1)
        Me.GroupBox14.Location = New System.Drawing.Point(16, 112)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(200, 272)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "ปัดเศษเวลาสาย / วัน"
        Me.GroupBox14.Visible = False
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(160, 240)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(27, 13)
        Me.Label132.TabIndex = 76
        Me.Label132.Text = "นาที"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(160, 216)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(27, 13)
        Me.Label133.TabIndex = 75
        Me.Label133.Text = "นาที"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(160, 192)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(27, 13)
        Me.Label134.TabIndex = 74
        Me.Label134.Text = "นาที"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(160, 168)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(27, 13)
        Me.Label135.TabIndex = 73
        Me.Label135.Text = "นาที"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(160, 144)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(27, 13)
        Me.Label136.TabIndex = 72
        Me.Label136.Text = "นาที"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(160, 120)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(27, 13)
        Me.Label137.TabIndex = 71
        Me.Label137.Text = "นาที"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label138.Location = New System.Drawing.Point(96, 240)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(16, 16)
        Me.Label138.TabIndex = 70
        Me.Label138.Text = "="
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label139.Location = New System.Drawing.Point(96, 216)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(16, 16)
        Me.Label139.TabIndex = 69
        Me.Label139.Text = "="
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label140.Location = New System.Drawing.Point(96, 192)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(16, 16)
        Me.Label140.TabIndex = 68
        Me.Label140.Text = "="
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label141.Location = New System.Drawing.Point(96, 168)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(16, 16)
        Me.Label141.TabIndex = 67
        Me.Label141.Text = "="
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label142.Location = New System.Drawing.Point(96, 144)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(16, 16)
        Me.Label142.TabIndex = 66
        Me.Label142.Text = "="
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label143.Location = New System.Drawing.Point(96, 120)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(16, 16)
        Me.Label143.TabIndex = 65
        Me.Label143.Text = "="
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label144.Location = New System.Drawing.Point(96, 96)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(16, 16)
        Me.Label144.TabIndex = 64
        Me.Label144.Text = "="
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(160, 96)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(27, 13)
        Me.Label145.TabIndex = 63
        Me.Label145.Text = "นาที"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label146.Location = New System.Drawing.Point(96, 72)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(16, 16)
        Me.Label146.TabIndex = 62
        Me.Label146.Text = "="
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(160, 72)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(27, 13)
        Me.Label147.TabIndex = 61
        Me.Label147.Text = "นาที"
        '
        'txtCut2Late8_P3
        '
        Me.txtCut2Late8_P3.BackColor = System.Drawing.Color.White
        Me.txtCut2Late8_P3.Location = New System.Drawing.Point(120, 240)
        Me.txtCut2Late8_P3.Name = "txtCut2Late8_P3"
        Me.txtCut2Late8_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late8_P3.TabIndex = 26
        Me.txtCut2Late8_P3.Text = "0"
        '
        'txtCut2Late7_P3
        '
        Me.txtCut2Late7_P3.BackColor = System.Drawing.Color.White
        Me.txtCut2Late7_P3.Location = New System.Drawing.Point(120, 216)
        Me.txtCut2Late7_P3.Name = "txtCut2Late7_P3"
        Me.txtCut2Late7_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late7_P3.TabIndex = 23
        Me.txtCut2Late7_P3.Text = "0"
        '
        'txtCut2Late6_P3
        '
        Me.txtCut2Late6_P3.BackColor = System.Drawing.Color.White
        Me.txtCut2Late6_P3.Location = New System.Drawing.Point(120, 192)
        Me.txtCut2Late6_P3.Name = "txtCut2Late6_P3"
        Me.txtCut2Late6_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late6_P3.TabIndex = 20
        Me.txtCut2Late6_P3.Text = "0"
        '
        'txtCut2Late5_P3
        '
        Me.txtCut2Late5_P3.BackColor = System.Drawing.Color.White
        Me.txtCut2Late5_P3.Location = New System.Drawing.Point(120, 168)
        Me.txtCut2Late5_P3.Name = "txtCut2Late5_P3"
        Me.txtCut2Late5_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late5_P3.TabIndex = 17
        Me.txtCut2Late5_P3.Text = "0"
        '
        'txtCut2Late4_P3
        '
        Me.txtCut2Late4_P3.BackColor = System.Drawing.Color.White
        Me.txtCut2Late4_P3.Location = New System.Drawing.Point(120, 144)
        Me.txtCut2Late4_P3.Name = "txtCut2Late4_P3"
        Me.txtCut2Late4_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late4_P3.TabIndex = 14
        Me.txtCut2Late4_P3.Text = "0"
        '
        'txtCut2Late3_P3
        '
        Me.txtCut2Late3_P3.BackColor = System.Drawing.Color.White
        Me.txtCut2Late3_P3.Location = New System.Drawing.Point(120, 120)
        Me.txtCut2Late3_P3.Name = "txtCut2Late3_P3"
        Me.txtCut2Late3_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late3_P3.TabIndex = 11
        Me.txtCut2Late3_P3.Text = "0"
        '
        'txtCut2Late2_P3
        '
        Me.txtCut2Late2_P3.BackColor = System.Drawing.Color.White
        Me.txtCut2Late2_P3.Location = New System.Drawing.Point(120, 96)
        Me.txtCut2Late2_P3.Name = "txtCut2Late2_P3"
        Me.txtCut2Late2_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late2_P3.TabIndex = 8
        Me.txtCut2Late2_P3.Text = "0"
        '
        'txtCut2Late1_P3
        '
        Me.txtCut2Late1_P3.BackColor = System.Drawing.Color.White
        Me.txtCut2Late1_P3.Location = New System.Drawing.Point(120, 72)
        Me.txtCut2Late1_P3.Name = "txtCut2Late1_P3"
        Me.txtCut2Late1_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late1_P3.TabIndex = 5
        Me.txtCut2Late1_P3.Text = "0"
        '
        'txtCut2Late8_P2
        '
        Me.txtCut2Late8_P2.BackColor = System.Drawing.Color.White
        Me.txtCut2Late8_P2.Location = New System.Drawing.Point(56, 240)
        Me.txtCut2Late8_P2.Name = "txtCut2Late8_P2"
        Me.txtCut2Late8_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late8_P2.TabIndex = 25
        Me.txtCut2Late8_P2.Text = "0"
        '
        'txtCut2Late7_P2
        '
        Me.txtCut2Late7_P2.BackColor = System.Drawing.Color.White
        Me.txtCut2Late7_P2.Location = New System.Drawing.Point(56, 216)
        Me.txtCut2Late7_P2.Name = "txtCut2Late7_P2"
        Me.txtCut2Late7_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late7_P2.TabIndex = 22
        Me.txtCut2Late7_P2.Text = "0"
        '
        'txtCut2Late6_P2
        '
        Me.txtCut2Late6_P2.BackColor = System.Drawing.Color.White
        Me.txtCut2Late6_P2.Location = New System.Drawing.Point(56, 192)
        Me.txtCut2Late6_P2.Name = "txtCut2Late6_P2"
        Me.txtCut2Late6_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late6_P2.TabIndex = 19
        Me.txtCut2Late6_P2.Text = "0"
        '
        'txtCut2Late5_P2
        '
        Me.txtCut2Late5_P2.BackColor = System.Drawing.Color.White
        Me.txtCut2Late5_P2.Location = New System.Drawing.Point(56, 168)
        Me.txtCut2Late5_P2.Name = "txtCut2Late5_P2"
        Me.txtCut2Late5_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late5_P2.TabIndex = 16
        Me.txtCut2Late5_P2.Text = "0"
        '
        'txtCut2Late4_P2
        '
        Me.txtCut2Late4_P2.BackColor = System.Drawing.Color.White
        Me.txtCut2Late4_P2.Location = New System.Drawing.Point(56, 144)
        Me.txtCut2Late4_P2.Name = "txtCut2Late4_P2"
        Me.txtCut2Late4_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late4_P2.TabIndex = 13
        Me.txtCut2Late4_P2.Text = "0"
        '
        'txtCut2Late3_P2
        '
        Me.txtCut2Late3_P2.BackColor = System.Drawing.Color.White
        Me.txtCut2Late3_P2.Location = New System.Drawing.Point(56, 120)
        Me.txtCut2Late3_P2.Name = "txtCut2Late3_P2"
        Me.txtCut2Late3_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late3_P2.TabIndex = 10
        Me.txtCut2Late3_P2.Text = "0"
        '
        'txtCut2Late2_P2
        '
        Me.txtCut2Late2_P2.BackColor = System.Drawing.Color.White
        Me.txtCut2Late2_P2.Location = New System.Drawing.Point(56, 96)
        Me.txtCut2Late2_P2.Name = "txtCut2Late2_P2"
        Me.txtCut2Late2_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late2_P2.TabIndex = 7
        Me.txtCut2Late2_P2.Text = "0"
        '
        'txtCut2Late1_P2
        '
        Me.txtCut2Late1_P2.BackColor = System.Drawing.Color.White
        Me.txtCut2Late1_P2.Location = New System.Drawing.Point(56, 72)
        Me.txtCut2Late1_P2.Name = "txtCut2Late1_P2"
        Me.txtCut2Late1_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late1_P2.TabIndex = 4
        Me.txtCut2Late1_P2.Text = "0"
        '
        'txtCut2Late8_P1
        '
        Me.txtCut2Late8_P1.BackColor = System.Drawing.Color.White
        Me.txtCut2Late8_P1.Location = New System.Drawing.Point(16, 240)
        Me.txtCut2Late8_P1.Name = "txtCut2Late8_P1"
        Me.txtCut2Late8_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late8_P1.TabIndex = 24
        Me.txtCut2Late8_P1.Text = "0"
        '
        'txtCut2Late7_P1
        '
        Me.txtCut2Late7_P1.BackColor = System.Drawing.Color.White
        Me.txtCut2Late7_P1.Location = New System.Drawing.Point(16, 216)
        Me.txtCut2Late7_P1.Name = "txtCut2Late7_P1"
        Me.txtCut2Late7_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late7_P1.TabIndex = 21
        Me.txtCut2Late7_P1.Text = "0"
        '
        'txtCut2Late6_P1
        '
        Me.txtCut2Late6_P1.BackColor = System.Drawing.Color.White
        Me.txtCut2Late6_P1.Location = New System.Drawing.Point(16, 192)
        Me.txtCut2Late6_P1.Name = "txtCut2Late6_P1"
        Me.txtCut2Late6_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late6_P1.TabIndex = 18
        Me.txtCut2Late6_P1.Text = "0"
        '
        'txtCut2Late5_P1
        '
        Me.txtCut2Late5_P1.BackColor = System.Drawing.Color.White
        Me.txtCut2Late5_P1.Location = New System.Drawing.Point(16, 168)
        Me.txtCut2Late5_P1.Name = "txtCut2Late5_P1"
        Me.txtCut2Late5_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late5_P1.TabIndex = 15
        Me.txtCut2Late5_P1.Text = "0"
        '
        'txtCut2Late4_P1
        '
        Me.txtCut2Late4_P1.BackColor = System.Drawing.Color.White
        Me.txtCut2Late4_P1.Location = New System.Drawing.Point(16, 144)
        Me.txtCut2Late4_P1.Name = "txtCut2Late4_P1"
        Me.txtCut2Late4_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late4_P1.TabIndex = 12
        Me.txtCut2Late4_P1.Text = "0"
        '
        'txtCut2Late3_P1
        '
        Me.txtCut2Late3_P1.BackColor = System.Drawing.Color.White
        Me.txtCut2Late3_P1.Location = New System.Drawing.Point(16, 120)
        Me.txtCut2Late3_P1.Name = "txtCut2Late3_P1"
        Me.txtCut2Late3_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late3_P1.TabIndex = 9
        Me.txtCut2Late3_P1.Text = "0"
        '
        'txtCut2Late2_P1
        '
        Me.txtCut2Late2_P1.BackColor = System.Drawing.Color.White
        Me.txtCut2Late2_P1.Location = New System.Drawing.Point(16, 96)
        Me.txtCut2Late2_P1.Name = "txtCut2Late2_P1"
        Me.txtCut2Late2_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late2_P1.TabIndex = 6
        Me.txtCut2Late2_P1.Text = "0"
        '
        'txtCut2Late1_P1
        '
        Me.txtCut2Late1_P1.BackColor = System.Drawing.Color.White
        Me.txtCut2Late1_P1.Location = New System.Drawing.Point(16, 72)
        Me.txtCut2Late1_P1.Name = "txtCut2Late1_P1"
        Me.txtCut2Late1_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCut2Late1_P1.TabIndex = 3
        Me.txtCut2Late1_P1.Text = "0"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage3.Controls.Add(Me.XpGradientPanel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(872, 433)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ออกก่อน"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Visible = False
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.Button4)
        Me.XpGradientPanel3.Controls.Add(Me.HCKElary)
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox9)
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox11)
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox8)
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox10)
        Me.XpGradientPanel3.Controls.Add(Me.ck_BeforceToPayroll)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel3.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(872, 433)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 16
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(640, 22)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(178, 40)
        Me.Button4.TabIndex = 17
        Me.Button4.Text = "ตั้งค่าปัดเศษออกก่อนเป็นขาดงาน"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'HCKElary
        '
        Me.HCKElary.BackColor = System.Drawing.Color.Transparent
        Me.HCKElary.ForeColor = System.Drawing.Color.Red
        Me.HCKElary.Location = New System.Drawing.Point(640, 57)
        Me.HCKElary.Name = "HCKElary"
        Me.HCKElary.Size = New System.Drawing.Size(199, 50)
        Me.HCKElary.TabIndex = 16
        Me.HCKElary.Text = "คิดเป็นขาดงานตามนาทีที่ออกก่อน เศษของ ชม จะปัดเป็น 1 ชม"
        Me.HCKElary.UseVisualStyleBackColor = False
        Me.HCKElary.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.Label98)
        Me.GroupBox9.Controls.Add(Me.Label99)
        Me.GroupBox9.Controls.Add(Me.Label100)
        Me.GroupBox9.Controls.Add(Me.Label101)
        Me.GroupBox9.Controls.Add(Me.Label102)
        Me.GroupBox9.Controls.Add(Me.Label103)
        Me.GroupBox9.Controls.Add(Me.Label104)
        Me.GroupBox9.Controls.Add(Me.Label105)
        Me.GroupBox9.Controls.Add(Me.Label74)
        Me.GroupBox9.Controls.Add(Me.Label75)
        Me.GroupBox9.Controls.Add(Me.Label76)
        Me.GroupBox9.Controls.Add(Me.Label77)
        Me.GroupBox9.Controls.Add(Me.Label78)
        Me.GroupBox9.Controls.Add(Me.Label79)
        Me.GroupBox9.Controls.Add(Me.Label80)
        Me.GroupBox9.Controls.Add(Me.Label81)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce8_P3)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce7_P3)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce6_P3)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce5_P3)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce4_P3)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce3_P3)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce2_P3)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce1_P3)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce8_P2)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce7_P2)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce6_P2)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce5_P2)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce4_P2)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce3_P2)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce2_P2)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce1_P2)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce8_P1)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce7_P1)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce6_P1)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce5_P1)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce4_P1)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce3_P1)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce2_P1)
        Me.GroupBox9.Controls.Add(Me.txt_Countbeforce1_P1)
        Me.GroupBox9.Controls.Add(Me.RadioButton7)
        Me.GroupBox9.Controls.Add(Me.rdb_Ckbforce_TimeorMoney)
        Me.GroupBox9.Controls.Add(Me.ckb_ckCountBeforceP)
        Me.GroupBox9.Location = New System.Drawing.Point(432, 112)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(200, 272)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "นับครั้งออก่อน / งวด"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(160, 240)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(27, 13)
        Me.Label98.TabIndex = 156
        Me.Label98.Text = "นาที"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(160, 216)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(27, 13)
        Me.Label99.TabIndex = 155
        Me.Label99.Text = "นาที"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(160, 192)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(27, 13)
        Me.Label100.TabIndex = 154
        Me.Label100.Text = "นาที"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(160, 168)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(27, 13)
        Me.Label101.TabIndex = 153
        Me.Label101.Text = "นาที"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(160, 144)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(27, 13)
        Me.Label102.TabIndex = 152
        Me.Label102.Text = "นาที"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(160, 120)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(27, 13)
        Me.Label103.TabIndex = 151
        Me.Label103.Text = "นาที"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(160, 96)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(27, 13)
        Me.Label104.TabIndex = 150
        Me.Label104.Text = "นาที"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(160, 72)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(27, 13)
        Me.Label105.TabIndex = 149
        Me.Label105.Text = "นาที"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label74.Location = New System.Drawing.Point(96, 240)
        Me.Label74.Name = "Label74"
    End Sub
End Class
