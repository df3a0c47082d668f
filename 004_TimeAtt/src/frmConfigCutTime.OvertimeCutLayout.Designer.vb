Partial Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label118.Location = New System.Drawing.Point(216, 264)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(16, 16)
        Me.Label118.TabIndex = 168
        Me.Label118.Text = "="
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT11_D3
        '
        Me.txt_CutOT11_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_D3.Location = New System.Drawing.Point(240, 264)
        Me.txt_CutOT11_D3.Name = "txt_CutOT11_D3"
        Me.txt_CutOT11_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT11_D3.TabIndex = 167
        Me.txt_CutOT11_D3.Text = "0"
        '
        'txt_CutOT11_D2
        '
        Me.txt_CutOT11_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_D2.Location = New System.Drawing.Point(168, 264)
        Me.txt_CutOT11_D2.Name = "txt_CutOT11_D2"
        Me.txt_CutOT11_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT11_D2.TabIndex = 166
        Me.txt_CutOT11_D2.Text = "0"
        '
        'txt_CutOT11_D1
        '
        Me.txt_CutOT11_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_D1.Location = New System.Drawing.Point(112, 264)
        Me.txt_CutOT11_D1.Name = "txt_CutOT11_D1"
        Me.txt_CutOT11_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT11_D1.TabIndex = 165
        Me.txt_CutOT11_D1.Text = "0"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label117.Location = New System.Drawing.Point(216, 240)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(16, 16)
        Me.Label117.TabIndex = 164
        Me.Label117.Text = "="
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT10_D3
        '
        Me.txt_CutOT10_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_D3.Location = New System.Drawing.Point(240, 240)
        Me.txt_CutOT10_D3.Name = "txt_CutOT10_D3"
        Me.txt_CutOT10_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT10_D3.TabIndex = 163
        Me.txt_CutOT10_D3.Text = "0"
        '
        'txt_CutOT10_D2
        '
        Me.txt_CutOT10_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_D2.Location = New System.Drawing.Point(168, 240)
        Me.txt_CutOT10_D2.Name = "txt_CutOT10_D2"
        Me.txt_CutOT10_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT10_D2.TabIndex = 162
        Me.txt_CutOT10_D2.Text = "0"
        '
        'txt_CutOT10_D1
        '
        Me.txt_CutOT10_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_D1.Location = New System.Drawing.Point(112, 240)
        Me.txt_CutOT10_D1.Name = "txt_CutOT10_D1"
        Me.txt_CutOT10_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT10_D1.TabIndex = 161
        Me.txt_CutOT10_D1.Text = "0"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label116.Location = New System.Drawing.Point(216, 216)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(16, 16)
        Me.Label116.TabIndex = 160
        Me.Label116.Text = "="
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT9_D3
        '
        Me.txt_CutOT9_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_D3.Location = New System.Drawing.Point(240, 216)
        Me.txt_CutOT9_D3.Name = "txt_CutOT9_D3"
        Me.txt_CutOT9_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT9_D3.TabIndex = 159
        Me.txt_CutOT9_D3.Text = "0"
        '
        'txt_CutOT9_D2
        '
        Me.txt_CutOT9_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_D2.Location = New System.Drawing.Point(168, 216)
        Me.txt_CutOT9_D2.Name = "txt_CutOT9_D2"
        Me.txt_CutOT9_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT9_D2.TabIndex = 158
        Me.txt_CutOT9_D2.Text = "0"
        '
        'txt_CutOT9_D1
        '
        Me.txt_CutOT9_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_D1.Location = New System.Drawing.Point(112, 216)
        Me.txt_CutOT9_D1.Name = "txt_CutOT9_D1"
        Me.txt_CutOT9_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT9_D1.TabIndex = 157
        Me.txt_CutOT9_D1.Text = "0"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label106.Location = New System.Drawing.Point(216, 192)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(16, 16)
        Me.Label106.TabIndex = 156
        Me.Label106.Text = "="
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label107.Location = New System.Drawing.Point(216, 168)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(16, 16)
        Me.Label107.TabIndex = 155
        Me.Label107.Text = "="
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label108.Location = New System.Drawing.Point(216, 144)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(16, 16)
        Me.Label108.TabIndex = 154
        Me.Label108.Text = "="
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label109.Location = New System.Drawing.Point(216, 120)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(16, 16)
        Me.Label109.TabIndex = 153
        Me.Label109.Text = "="
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label110.Location = New System.Drawing.Point(216, 96)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(16, 16)
        Me.Label110.TabIndex = 152
        Me.Label110.Text = "="
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label111.Location = New System.Drawing.Point(216, 72)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(16, 16)
        Me.Label111.TabIndex = 151
        Me.Label111.Text = "="
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label112.Location = New System.Drawing.Point(216, 48)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(16, 16)
        Me.Label112.TabIndex = 150
        Me.Label112.Text = "="
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label113.Location = New System.Drawing.Point(216, 24)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(16, 16)
        Me.Label113.TabIndex = 149
        Me.Label113.Text = "="
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ckb_ck_CutOT
        '
        Me.ckb_ck_CutOT.Location = New System.Drawing.Point(16, 24)
        Me.ckb_ck_CutOT.Name = "ckb_ck_CutOT"
        Me.ckb_ck_CutOT.Size = New System.Drawing.Size(88, 32)
        Me.ckb_ck_CutOT.TabIndex = 1
        Me.ckb_ck_CutOT.Text = "ปัดเศษโอที"
        '
        'rdb_Ck_CutAllTimeOT2
        '
        Me.rdb_Ck_CutAllTimeOT2.Location = New System.Drawing.Point(16, 95)
        Me.rdb_Ck_CutAllTimeOT2.Name = "rdb_Ck_CutAllTimeOT2"
        Me.rdb_Ck_CutAllTimeOT2.Size = New System.Drawing.Size(88, 65)
        Me.rdb_Ck_CutAllTimeOT2.TabIndex = 3
        Me.rdb_Ck_CutAllTimeOT2.Text = "รามทั้งหมดทุกนาทีแล้วปัด"
        '
        'rdb_Ck_CutAllTimeOT
        '
        Me.rdb_Ck_CutAllTimeOT.Checked = True
        Me.rdb_Ck_CutAllTimeOT.Location = New System.Drawing.Point(16, 56)
        Me.rdb_Ck_CutAllTimeOT.Name = "rdb_Ck_CutAllTimeOT"
        Me.rdb_Ck_CutAllTimeOT.Size = New System.Drawing.Size(96, 48)
        Me.rdb_Ck_CutAllTimeOT.TabIndex = 2
        Me.rdb_Ck_CutAllTimeOT.TabStop = True
        Me.rdb_Ck_CutAllTimeOT.Text = "ปัดเฉพาะเศษที่เกิน ชั่วโมง"
        '
        'txt_CutOT8_D3
        '
        Me.txt_CutOT8_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D3.Location = New System.Drawing.Point(240, 192)
        Me.txt_CutOT8_D3.Name = "txt_CutOT8_D3"
        Me.txt_CutOT8_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_D3.TabIndex = 27
        Me.txt_CutOT8_D3.Text = "0"
        '
        'txt_CutOT7_D3
        '
        Me.txt_CutOT7_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D3.Location = New System.Drawing.Point(240, 168)
        Me.txt_CutOT7_D3.Name = "txt_CutOT7_D3"
        Me.txt_CutOT7_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_D3.TabIndex = 24
        Me.txt_CutOT7_D3.Text = "0"
        '
        'txt_CutOT6_D3
        '
        Me.txt_CutOT6_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D3.Location = New System.Drawing.Point(240, 144)
        Me.txt_CutOT6_D3.Name = "txt_CutOT6_D3"
        Me.txt_CutOT6_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_D3.TabIndex = 21
        Me.txt_CutOT6_D3.Text = "0"
        '
        'txt_CutOT5_D3
        '
        Me.txt_CutOT5_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D3.Location = New System.Drawing.Point(240, 120)
        Me.txt_CutOT5_D3.Name = "txt_CutOT5_D3"
        Me.txt_CutOT5_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_D3.TabIndex = 18
        Me.txt_CutOT5_D3.Text = "0"
        '
        'txt_CutOT4_D3
        '
        Me.txt_CutOT4_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D3.Location = New System.Drawing.Point(240, 96)
        Me.txt_CutOT4_D3.Name = "txt_CutOT4_D3"
        Me.txt_CutOT4_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_D3.TabIndex = 15
        Me.txt_CutOT4_D3.Text = "0"
        '
        'txt_CutOT3_D3
        '
        Me.txt_CutOT3_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D3.Location = New System.Drawing.Point(240, 72)
        Me.txt_CutOT3_D3.Name = "txt_CutOT3_D3"
        Me.txt_CutOT3_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_D3.TabIndex = 12
        Me.txt_CutOT3_D3.Text = "0"
        '
        'txt_CutOT2_D3
        '
        Me.txt_CutOT2_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D3.Location = New System.Drawing.Point(240, 48)
        Me.txt_CutOT2_D3.Name = "txt_CutOT2_D3"
        Me.txt_CutOT2_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_D3.TabIndex = 9
        Me.txt_CutOT2_D3.Text = "0"
        '
        'txt_CutOT1_D3
        '
        Me.txt_CutOT1_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D3.Location = New System.Drawing.Point(240, 24)
        Me.txt_CutOT1_D3.Name = "txt_CutOT1_D3"
        Me.txt_CutOT1_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_D3.TabIndex = 6
        Me.txt_CutOT1_D3.Text = "0"
        '
        'txt_CutOT8_D2
        '
        Me.txt_CutOT8_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D2.Location = New System.Drawing.Point(168, 192)
        Me.txt_CutOT8_D2.Name = "txt_CutOT8_D2"
        Me.txt_CutOT8_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_D2.TabIndex = 26
        Me.txt_CutOT8_D2.Text = "0"
        '
        'txt_CutOT7_D2
        '
        Me.txt_CutOT7_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D2.Location = New System.Drawing.Point(168, 168)
        Me.txt_CutOT7_D2.Name = "txt_CutOT7_D2"
        Me.txt_CutOT7_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_D2.TabIndex = 23
        Me.txt_CutOT7_D2.Text = "0"
        '
        'txt_CutOT6_D2
        '
        Me.txt_CutOT6_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D2.Location = New System.Drawing.Point(168, 144)
        Me.txt_CutOT6_D2.Name = "txt_CutOT6_D2"
        Me.txt_CutOT6_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_D2.TabIndex = 20
        Me.txt_CutOT6_D2.Text = "0"
        '
        'txt_CutOT5_D2
        '
        Me.txt_CutOT5_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D2.Location = New System.Drawing.Point(168, 120)
        Me.txt_CutOT5_D2.Name = "txt_CutOT5_D2"
        Me.txt_CutOT5_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_D2.TabIndex = 17
        Me.txt_CutOT5_D2.Text = "0"
        '
        'txt_CutOT4_D2
        '
        Me.txt_CutOT4_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D2.Location = New System.Drawing.Point(168, 96)
        Me.txt_CutOT4_D2.Name = "txt_CutOT4_D2"
        Me.txt_CutOT4_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_D2.TabIndex = 14
        Me.txt_CutOT4_D2.Text = "0"
        '
        'txt_CutOT3_D2
        '
        Me.txt_CutOT3_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D2.Location = New System.Drawing.Point(168, 72)
        Me.txt_CutOT3_D2.Name = "txt_CutOT3_D2"
        Me.txt_CutOT3_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_D2.TabIndex = 11
        Me.txt_CutOT3_D2.Text = "0"
        '
        'txt_CutOT2_D2
        '
        Me.txt_CutOT2_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D2.Location = New System.Drawing.Point(168, 48)
        Me.txt_CutOT2_D2.Name = "txt_CutOT2_D2"
        Me.txt_CutOT2_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_D2.TabIndex = 8
        Me.txt_CutOT2_D2.Text = "0"
        '
        'txt_CutOT1_D2
        '
        Me.txt_CutOT1_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D2.Location = New System.Drawing.Point(168, 24)
        Me.txt_CutOT1_D2.Name = "txt_CutOT1_D2"
        Me.txt_CutOT1_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_D2.TabIndex = 5
        Me.txt_CutOT1_D2.Text = "0"
        '
        'txt_CutOT8_D1
        '
        Me.txt_CutOT8_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D1.Location = New System.Drawing.Point(112, 192)
        Me.txt_CutOT8_D1.Name = "txt_CutOT8_D1"
        Me.txt_CutOT8_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_D1.TabIndex = 25
        Me.txt_CutOT8_D1.Text = "0"
        '
        'txt_CutOT7_D1
        '
        Me.txt_CutOT7_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D1.Location = New System.Drawing.Point(112, 168)
        Me.txt_CutOT7_D1.Name = "txt_CutOT7_D1"
        Me.txt_CutOT7_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_D1.TabIndex = 22
        Me.txt_CutOT7_D1.Text = "0"
        '
        'txt_CutOT6_D1
        '
        Me.txt_CutOT6_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D1.Location = New System.Drawing.Point(112, 144)
        Me.txt_CutOT6_D1.Name = "txt_CutOT6_D1"
        Me.txt_CutOT6_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_D1.TabIndex = 19
        Me.txt_CutOT6_D1.Text = "0"
        '
        'txt_CutOT5_D1
        '
        Me.txt_CutOT5_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D1.Location = New System.Drawing.Point(112, 120)
        Me.txt_CutOT5_D1.Name = "txt_CutOT5_D1"
        Me.txt_CutOT5_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_D1.TabIndex = 16
        Me.txt_CutOT5_D1.Text = "0"
        '
        'txt_CutOT4_D1
        '
        Me.txt_CutOT4_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D1.Location = New System.Drawing.Point(112, 96)
        Me.txt_CutOT4_D1.Name = "txt_CutOT4_D1"
        Me.txt_CutOT4_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_D1.TabIndex = 13
        Me.txt_CutOT4_D1.Text = "0"
        '
        'txt_CutOT3_D1
        '
        Me.txt_CutOT3_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D1.Location = New System.Drawing.Point(112, 72)
        Me.txt_CutOT3_D1.Name = "txt_CutOT3_D1"
        Me.txt_CutOT3_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_D1.TabIndex = 10
        Me.txt_CutOT3_D1.Text = "0"
        '
        'txt_CutOT2_D1
        '
        Me.txt_CutOT2_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D1.Location = New System.Drawing.Point(112, 48)
        Me.txt_CutOT2_D1.Name = "txt_CutOT2_D1"
        Me.txt_CutOT2_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_D1.TabIndex = 7
        Me.txt_CutOT2_D1.Text = "0"
        '
        'txt_CutOT1_D1
        '
        Me.txt_CutOT1_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D1.Location = New System.Drawing.Point(112, 24)
        Me.txt_CutOT1_D1.Name = "txt_CutOT1_D1"
        Me.txt_CutOT1_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_D1.TabIndex = 4
        Me.txt_CutOT1_D1.Text = "0"
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox15.Controls.Add(Me.Label148)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT12_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT12_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT12_D1)
        Me.GroupBox15.Controls.Add(Me.Label149)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT11_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT11_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT11_D1)
        Me.GroupBox15.Controls.Add(Me.Label150)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT10_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT10_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT10_D1)
        Me.GroupBox15.Controls.Add(Me.Label151)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT9_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT9_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT9_D1)
        Me.GroupBox15.Controls.Add(Me.Label152)
        Me.GroupBox15.Controls.Add(Me.Label153)
        Me.GroupBox15.Controls.Add(Me.Label154)
        Me.GroupBox15.Controls.Add(Me.Label155)
        Me.GroupBox15.Controls.Add(Me.Label156)
        Me.GroupBox15.Controls.Add(Me.Label157)
        Me.GroupBox15.Controls.Add(Me.Label158)
        Me.GroupBox15.Controls.Add(Me.Label159)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT8_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT7_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT6_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT5_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT4_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT3_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT2_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT1_D3)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT8_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT7_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT6_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT5_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT4_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT3_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT2_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT1_D2)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT8_D1)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT7_D1)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT6_D1)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT5_D1)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT4_D1)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT3_D1)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT2_D1)
        Me.GroupBox15.Controls.Add(Me.txt_2CutOT1_D1)
        Me.GroupBox15.Location = New System.Drawing.Point(24, 64)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(296, 320)
        Me.GroupBox15.TabIndex = 34
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "ปัดเศษเวลาโอที / วัน"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label148.Location = New System.Drawing.Point(216, 288)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(16, 16)
        Me.Label148.TabIndex = 172
        Me.Label148.Text = "="
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_2CutOT12_D3
        '
        Me.txt_2CutOT12_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT12_D3.Location = New System.Drawing.Point(240, 288)
        Me.txt_2CutOT12_D3.Name = "txt_2CutOT12_D3"
        Me.txt_2CutOT12_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT12_D3.TabIndex = 171
        Me.txt_2CutOT12_D3.Text = "0"
        '
        'txt_2CutOT12_D2
        '
        Me.txt_2CutOT12_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT12_D2.Location = New System.Drawing.Point(168, 288)
        Me.txt_2CutOT12_D2.Name = "txt_2CutOT12_D2"
        Me.txt_2CutOT12_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT12_D2.TabIndex = 170
        Me.txt_2CutOT12_D2.Text = "0"
        '
        'txt_2CutOT12_D1
        '
        Me.txt_2CutOT12_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT12_D1.Location = New System.Drawing.Point(112, 288)
        Me.txt_2CutOT12_D1.Name = "txt_2CutOT12_D1"
        Me.txt_2CutOT12_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT12_D1.TabIndex = 169
        Me.txt_2CutOT12_D1.Text = "0"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label149.Location = New System.Drawing.Point(216, 264)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(16, 16)
        Me.Label149.TabIndex = 168
        Me.Label149.Text = "="
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_2CutOT11_D3
        '
        Me.txt_2CutOT11_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT11_D3.Location = New System.Drawing.Point(240, 264)
        Me.txt_2CutOT11_D3.Name = "txt_2CutOT11_D3"
        Me.txt_2CutOT11_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT11_D3.TabIndex = 167
        Me.txt_2CutOT11_D3.Text = "0"
        '
        'txt_2CutOT11_D2
        '
        Me.txt_2CutOT11_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT11_D2.Location = New System.Drawing.Point(168, 264)
        Me.txt_2CutOT11_D2.Name = "txt_2CutOT11_D2"
        Me.txt_2CutOT11_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT11_D2.TabIndex = 166
        Me.txt_2CutOT11_D2.Text = "0"
        '
        'txt_2CutOT11_D1
        '
        Me.txt_2CutOT11_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT11_D1.Location = New System.Drawing.Point(112, 264)
        Me.txt_2CutOT11_D1.Name = "txt_2CutOT11_D1"
        Me.txt_2CutOT11_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT11_D1.TabIndex = 165
        Me.txt_2CutOT11_D1.Text = "0"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label150.Location = New System.Drawing.Point(216, 240)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(16, 16)
        Me.Label150.TabIndex = 164
        Me.Label150.Text = "="
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_2CutOT10_D3
        '
        Me.txt_2CutOT10_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT10_D3.Location = New System.Drawing.Point(240, 240)
        Me.txt_2CutOT10_D3.Name = "txt_2CutOT10_D3"
        Me.txt_2CutOT10_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT10_D3.TabIndex = 163
        Me.txt_2CutOT10_D3.Text = "0"
        '
        'txt_2CutOT10_D2
        '
        Me.txt_2CutOT10_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT10_D2.Location = New System.Drawing.Point(168, 240)
        Me.txt_2CutOT10_D2.Name = "txt_2CutOT10_D2"
        Me.txt_2CutOT10_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT10_D2.TabIndex = 162
        Me.txt_2CutOT10_D2.Text = "0"
        '
        'txt_2CutOT10_D1
        '
        Me.txt_2CutOT10_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT10_D1.Location = New System.Drawing.Point(112, 240)
        Me.txt_2CutOT10_D1.Name = "txt_2CutOT10_D1"
        Me.txt_2CutOT10_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT10_D1.TabIndex = 161
        Me.txt_2CutOT10_D1.Text = "0"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label151.Location = New System.Drawing.Point(216, 216)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(16, 16)
        Me.Label151.TabIndex = 160
        Me.Label151.Text = "="
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_2CutOT9_D3
        '
        Me.txt_2CutOT9_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT9_D3.Location = New System.Drawing.Point(240, 216)
        Me.txt_2CutOT9_D3.Name = "txt_2CutOT9_D3"
        Me.txt_2CutOT9_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT9_D3.TabIndex = 159
        Me.txt_2CutOT9_D3.Text = "0"
        '
        'txt_2CutOT9_D2
        '
        Me.txt_2CutOT9_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT9_D2.Location = New System.Drawing.Point(168, 216)
        Me.txt_2CutOT9_D2.Name = "txt_2CutOT9_D2"
        Me.txt_2CutOT9_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT9_D2.TabIndex = 158
        Me.txt_2CutOT9_D2.Text = "0"
        '
        'txt_2CutOT9_D1
        '
        Me.txt_2CutOT9_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT9_D1.Location = New System.Drawing.Point(112, 216)
        Me.txt_2CutOT9_D1.Name = "txt_2CutOT9_D1"
        Me.txt_2CutOT9_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT9_D1.TabIndex = 157
        Me.txt_2CutOT9_D1.Text = "0"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label152.Location = New System.Drawing.Point(216, 192)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(16, 16)
        Me.Label152.TabIndex = 156
        Me.Label152.Text = "="
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label153.Location = New System.Drawing.Point(216, 168)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(16, 16)
        Me.Label153.TabIndex = 155
        Me.Label153.Text = "="
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label154.Location = New System.Drawing.Point(216, 144)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(16, 16)
        Me.Label154.TabIndex = 154
        Me.Label154.Text = "="
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label155.Location = New System.Drawing.Point(216, 120)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(16, 16)
        Me.Label155.TabIndex = 153
        Me.Label155.Text = "="
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label156.Location = New System.Drawing.Point(216, 96)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(16, 16)
        Me.Label156.TabIndex = 152
        Me.Label156.Text = "="
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label157.Location = New System.Drawing.Point(216, 72)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(16, 16)
        Me.Label157.TabIndex = 151
        Me.Label157.Text = "="
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label158.Location = New System.Drawing.Point(216, 48)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(16, 16)
        Me.Label158.TabIndex = 150
        Me.Label158.Text = "="
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label159.Location = New System.Drawing.Point(216, 24)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(16, 16)
        Me.Label159.TabIndex = 149
        Me.Label159.Text = "="
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_2CutOT8_D3
        '
        Me.txt_2CutOT8_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT8_D3.Location = New System.Drawing.Point(240, 192)
        Me.txt_2CutOT8_D3.Name = "txt_2CutOT8_D3"
        Me.txt_2CutOT8_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT8_D3.TabIndex = 27
        Me.txt_2CutOT8_D3.Text = "0"
        '
        'txt_2CutOT7_D3
        '
        Me.txt_2CutOT7_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT7_D3.Location = New System.Drawing.Point(240, 168)
        Me.txt_2CutOT7_D3.Name = "txt_2CutOT7_D3"
        Me.txt_2CutOT7_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT7_D3.TabIndex = 24
        Me.txt_2CutOT7_D3.Text = "0"
        '
        'txt_2CutOT6_D3
        '
        Me.txt_2CutOT6_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT6_D3.Location = New System.Drawing.Point(240, 144)
        Me.txt_2CutOT6_D3.Name = "txt_2CutOT6_D3"
        Me.txt_2CutOT6_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT6_D3.TabIndex = 21
        Me.txt_2CutOT6_D3.Text = "0"
        '
        'txt_2CutOT5_D3
        '
        Me.txt_2CutOT5_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT5_D3.Location = New System.Drawing.Point(240, 120)
        Me.txt_2CutOT5_D3.Name = "txt_2CutOT5_D3"
        Me.txt_2CutOT5_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT5_D3.TabIndex = 18
        Me.txt_2CutOT5_D3.Text = "0"
        '
        'txt_2CutOT4_D3
        '
        Me.txt_2CutOT4_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT4_D3.Location = New System.Drawing.Point(240, 96)
        Me.txt_2CutOT4_D3.Name = "txt_2CutOT4_D3"
        Me.txt_2CutOT4_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT4_D3.TabIndex = 15
        Me.txt_2CutOT4_D3.Text = "0"
        '
        'txt_2CutOT3_D3
        '
        Me.txt_2CutOT3_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT3_D3.Location = New System.Drawing.Point(240, 72)
        Me.txt_2CutOT3_D3.Name = "txt_2CutOT3_D3"
        Me.txt_2CutOT3_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT3_D3.TabIndex = 12
        Me.txt_2CutOT3_D3.Text = "0"
        '
        'txt_2CutOT2_D3
        '
        Me.txt_2CutOT2_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT2_D3.Location = New System.Drawing.Point(240, 48)
        Me.txt_2CutOT2_D3.Name = "txt_2CutOT2_D3"
        Me.txt_2CutOT2_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT2_D3.TabIndex = 9
        Me.txt_2CutOT2_D3.Text = "0"
        '
        'txt_2CutOT1_D3
        '
        Me.txt_2CutOT1_D3.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT1_D3.Location = New System.Drawing.Point(240, 24)
        Me.txt_2CutOT1_D3.Name = "txt_2CutOT1_D3"
        Me.txt_2CutOT1_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT1_D3.TabIndex = 6
        Me.txt_2CutOT1_D3.Text = "0"
        '
        'txt_2CutOT8_D2
        '
        Me.txt_2CutOT8_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT8_D2.Location = New System.Drawing.Point(168, 192)
        Me.txt_2CutOT8_D2.Name = "txt_2CutOT8_D2"
        Me.txt_2CutOT8_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT8_D2.TabIndex = 26
        Me.txt_2CutOT8_D2.Text = "0"
        '
        'txt_2CutOT7_D2
        '
        Me.txt_2CutOT7_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT7_D2.Location = New System.Drawing.Point(168, 168)
        Me.txt_2CutOT7_D2.Name = "txt_2CutOT7_D2"
        Me.txt_2CutOT7_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT7_D2.TabIndex = 23
        Me.txt_2CutOT7_D2.Text = "0"
        '
        'txt_2CutOT6_D2
        '
        Me.txt_2CutOT6_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT6_D2.Location = New System.Drawing.Point(168, 144)
        Me.txt_2CutOT6_D2.Name = "txt_2CutOT6_D2"
        Me.txt_2CutOT6_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT6_D2.TabIndex = 20
        Me.txt_2CutOT6_D2.Text = "0"
        '
        'txt_2CutOT5_D2
        '
        Me.txt_2CutOT5_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT5_D2.Location = New System.Drawing.Point(168, 120)
        Me.txt_2CutOT5_D2.Name = "txt_2CutOT5_D2"
        Me.txt_2CutOT5_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT5_D2.TabIndex = 17
        Me.txt_2CutOT5_D2.Text = "0"
        '
        'txt_2CutOT4_D2
        '
        Me.txt_2CutOT4_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT4_D2.Location = New System.Drawing.Point(168, 96)
        Me.txt_2CutOT4_D2.Name = "txt_2CutOT4_D2"
        Me.txt_2CutOT4_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT4_D2.TabIndex = 14
        Me.txt_2CutOT4_D2.Text = "0"
        '
        'txt_2CutOT3_D2
        '
        Me.txt_2CutOT3_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT3_D2.Location = New System.Drawing.Point(168, 72)
        Me.txt_2CutOT3_D2.Name = "txt_2CutOT3_D2"
        Me.txt_2CutOT3_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT3_D2.TabIndex = 11
        Me.txt_2CutOT3_D2.Text = "0"
        '
        'txt_2CutOT2_D2
        '
        Me.txt_2CutOT2_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT2_D2.Location = New System.Drawing.Point(168, 48)
        Me.txt_2CutOT2_D2.Name = "txt_2CutOT2_D2"
        Me.txt_2CutOT2_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT2_D2.TabIndex = 8
        Me.txt_2CutOT2_D2.Text = "0"
        '
        'txt_2CutOT1_D2
        '
        Me.txt_2CutOT1_D2.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT1_D2.Location = New System.Drawing.Point(168, 24)
        Me.txt_2CutOT1_D2.Name = "txt_2CutOT1_D2"
        Me.txt_2CutOT1_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT1_D2.TabIndex = 5
        Me.txt_2CutOT1_D2.Text = "0"
        '
        'txt_2CutOT8_D1
        '
        Me.txt_2CutOT8_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT8_D1.Location = New System.Drawing.Point(112, 192)
        Me.txt_2CutOT8_D1.Name = "txt_2CutOT8_D1"
        Me.txt_2CutOT8_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT8_D1.TabIndex = 25
        Me.txt_2CutOT8_D1.Text = "0"
        '
        'txt_2CutOT7_D1
        '
        Me.txt_2CutOT7_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT7_D1.Location = New System.Drawing.Point(112, 168)
        Me.txt_2CutOT7_D1.Name = "txt_2CutOT7_D1"
        Me.txt_2CutOT7_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT7_D1.TabIndex = 22
        Me.txt_2CutOT7_D1.Text = "0"
        '
        'txt_2CutOT6_D1
        '
        Me.txt_2CutOT6_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT6_D1.Location = New System.Drawing.Point(112, 144)
        Me.txt_2CutOT6_D1.Name = "txt_2CutOT6_D1"
        Me.txt_2CutOT6_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT6_D1.TabIndex = 19
        Me.txt_2CutOT6_D1.Text = "0"
        '
        'txt_2CutOT5_D1
        '
        Me.txt_2CutOT5_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT5_D1.Location = New System.Drawing.Point(112, 120)
        Me.txt_2CutOT5_D1.Name = "txt_2CutOT5_D1"
        Me.txt_2CutOT5_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT5_D1.TabIndex = 16
        Me.txt_2CutOT5_D1.Text = "0"
        '
        'txt_2CutOT4_D1
        '
        Me.txt_2CutOT4_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT4_D1.Location = New System.Drawing.Point(112, 96)
        Me.txt_2CutOT4_D1.Name = "txt_2CutOT4_D1"
        Me.txt_2CutOT4_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT4_D1.TabIndex = 13
        Me.txt_2CutOT4_D1.Text = "0"
        '
        'txt_2CutOT3_D1
        '
        Me.txt_2CutOT3_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT3_D1.Location = New System.Drawing.Point(112, 72)
        Me.txt_2CutOT3_D1.Name = "txt_2CutOT3_D1"
        Me.txt_2CutOT3_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT3_D1.TabIndex = 10
        Me.txt_2CutOT3_D1.Text = "0"
        '
        'txt_2CutOT2_D1
        '
        Me.txt_2CutOT2_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT2_D1.Location = New System.Drawing.Point(112, 48)
        Me.txt_2CutOT2_D1.Name = "txt_2CutOT2_D1"
        Me.txt_2CutOT2_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT2_D1.TabIndex = 7
        Me.txt_2CutOT2_D1.Text = "0"
        '
        'txt_2CutOT1_D1
        '
        Me.txt_2CutOT1_D1.BackColor = System.Drawing.Color.White
        Me.txt_2CutOT1_D1.Location = New System.Drawing.Point(112, 24)
        Me.txt_2CutOT1_D1.Name = "txt_2CutOT1_D1"
        Me.txt_2CutOT1_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_2CutOT1_D1.TabIndex = 4
        Me.txt_2CutOT1_D1.Text = "0"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(872, 433)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Text = "ปัดเศษเงินพิเศษ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'XpGradientPanel5
        '
        Me.XpGradientPanel5.Controls.Add(Me.Label201)
        Me.XpGradientPanel5.Controls.Add(Me.Label200)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox23)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox22)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox21)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox20)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox19)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox18)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox17)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox16)
        Me.XpGradientPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel5.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel5.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel5.Name = "XpGradientPanel5"
        Me.XpGradientPanel5.Size = New System.Drawing.Size(866, 427)
        Me.XpGradientPanel5.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel5.TabIndex = 17
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label201.Location = New System.Drawing.Point(278, 206)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(101, 20)
        Me.Label201.TabIndex = 33
        Me.Label201.Text = "ปัดเศษต่องวด"
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label200.Location = New System.Drawing.Point(278, 14)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(93, 20)
        Me.Label200.TabIndex = 32
        Me.Label200.Text = "ปัดเศษต่อวัน"
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox23.Controls.Add(Me.Label195)
        Me.GroupBox23.Controls.Add(Me.Label196)
        Me.GroupBox23.Controls.Add(Me.Label197)
        Me.GroupBox23.Controls.Add(Me.Label198)
        Me.GroupBox23.Controls.Add(Me.Label199)
        Me.GroupBox23.Controls.Add(Me.DCB45)
        Me.GroupBox23.Controls.Add(Me.DCB44)
        Me.GroupBox23.Controls.Add(Me.DCB43)
        Me.GroupBox23.Controls.Add(Me.DCB42)
        Me.GroupBox23.Controls.Add(Me.DCB41)
        Me.GroupBox23.Controls.Add(Me.DCE45)
        Me.GroupBox23.Controls.Add(Me.DCE44)
        Me.GroupBox23.Controls.Add(Me.DCE43)
        Me.GroupBox23.Controls.Add(Me.DCE42)
        Me.GroupBox23.Controls.Add(Me.DCE41)
        Me.GroupBox23.Controls.Add(Me.DCT45)
        Me.GroupBox23.Controls.Add(Me.DCT44)
        Me.GroupBox23.Controls.Add(Me.DCT43)
        Me.GroupBox23.Controls.Add(Me.DCT42)
        Me.GroupBox23.Controls.Add(Me.DCT41)
        Me.GroupBox23.Enabled = False
        Me.GroupBox23.Location = New System.Drawing.Point(479, 37)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(152, 148)
        Me.GroupBox23.TabIndex = 31
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "เงินพิเศษ 4"
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label195.Location = New System.Drawing.Point(86, 115)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(16, 16)
        Me.Label195.TabIndex = 75
        Me.Label195.Text = "="
        Me.Label195.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label196.Location = New System.Drawing.Point(86, 91)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(16, 16)
        Me.Label196.TabIndex = 74
        Me.Label196.Text = "="
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label197.Location = New System.Drawing.Point(86, 67)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(16, 16)
        Me.Label197.TabIndex = 73
        Me.Label197.Text = "="
        Me.Label197.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label198.Location = New System.Drawing.Point(86, 43)
    End Sub

End Class
