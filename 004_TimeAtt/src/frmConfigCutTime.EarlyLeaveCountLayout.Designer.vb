Partial Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'Label74
        '
        Me.Label74.Size = New System.Drawing.Size(16, 16)
        Me.Label74.TabIndex = 148
        Me.Label74.Text = "="
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label75.Location = New System.Drawing.Point(96, 216)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(16, 16)
        Me.Label75.TabIndex = 147
        Me.Label75.Text = "="
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label76.Location = New System.Drawing.Point(96, 192)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(16, 16)
        Me.Label76.TabIndex = 146
        Me.Label76.Text = "="
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label77.Location = New System.Drawing.Point(96, 168)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(16, 16)
        Me.Label77.TabIndex = 145
        Me.Label77.Text = "="
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label78.Location = New System.Drawing.Point(96, 144)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(16, 16)
        Me.Label78.TabIndex = 144
        Me.Label78.Text = "="
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label79.Location = New System.Drawing.Point(96, 120)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(16, 16)
        Me.Label79.TabIndex = 143
        Me.Label79.Text = "="
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label80.Location = New System.Drawing.Point(96, 96)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(16, 16)
        Me.Label80.TabIndex = 142
        Me.Label80.Text = "="
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label81.Location = New System.Drawing.Point(96, 72)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(16, 16)
        Me.Label81.TabIndex = 141
        Me.Label81.Text = "="
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_Countbeforce8_P3
        '
        Me.txt_Countbeforce8_P3.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce8_P3.Location = New System.Drawing.Point(120, 240)
        Me.txt_Countbeforce8_P3.Name = "txt_Countbeforce8_P3"
        Me.txt_Countbeforce8_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce8_P3.TabIndex = 27
        Me.txt_Countbeforce8_P3.Text = "0"
        '
        'txt_Countbeforce7_P3
        '
        Me.txt_Countbeforce7_P3.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce7_P3.Location = New System.Drawing.Point(120, 216)
        Me.txt_Countbeforce7_P3.Name = "txt_Countbeforce7_P3"
        Me.txt_Countbeforce7_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce7_P3.TabIndex = 24
        Me.txt_Countbeforce7_P3.Text = "0"
        '
        'txt_Countbeforce6_P3
        '
        Me.txt_Countbeforce6_P3.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce6_P3.Location = New System.Drawing.Point(120, 192)
        Me.txt_Countbeforce6_P3.Name = "txt_Countbeforce6_P3"
        Me.txt_Countbeforce6_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce6_P3.TabIndex = 21
        Me.txt_Countbeforce6_P3.Text = "0"
        '
        'txt_Countbeforce5_P3
        '
        Me.txt_Countbeforce5_P3.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce5_P3.Location = New System.Drawing.Point(120, 168)
        Me.txt_Countbeforce5_P3.Name = "txt_Countbeforce5_P3"
        Me.txt_Countbeforce5_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce5_P3.TabIndex = 18
        Me.txt_Countbeforce5_P3.Text = "0"
        '
        'txt_Countbeforce4_P3
        '
        Me.txt_Countbeforce4_P3.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce4_P3.Location = New System.Drawing.Point(120, 144)
        Me.txt_Countbeforce4_P3.Name = "txt_Countbeforce4_P3"
        Me.txt_Countbeforce4_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce4_P3.TabIndex = 15
        Me.txt_Countbeforce4_P3.Text = "0"
        '
        'txt_Countbeforce3_P3
        '
        Me.txt_Countbeforce3_P3.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce3_P3.Location = New System.Drawing.Point(120, 120)
        Me.txt_Countbeforce3_P3.Name = "txt_Countbeforce3_P3"
        Me.txt_Countbeforce3_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce3_P3.TabIndex = 12
        Me.txt_Countbeforce3_P3.Text = "0"
        '
        'txt_Countbeforce2_P3
        '
        Me.txt_Countbeforce2_P3.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce2_P3.Location = New System.Drawing.Point(120, 96)
        Me.txt_Countbeforce2_P3.Name = "txt_Countbeforce2_P3"
        Me.txt_Countbeforce2_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce2_P3.TabIndex = 9
        Me.txt_Countbeforce2_P3.Text = "0"
        '
        'txt_Countbeforce1_P3
        '
        Me.txt_Countbeforce1_P3.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce1_P3.Location = New System.Drawing.Point(120, 72)
        Me.txt_Countbeforce1_P3.Name = "txt_Countbeforce1_P3"
        Me.txt_Countbeforce1_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce1_P3.TabIndex = 6
        Me.txt_Countbeforce1_P3.Text = "0"
        '
        'txt_Countbeforce8_P2
        '
        Me.txt_Countbeforce8_P2.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce8_P2.Location = New System.Drawing.Point(56, 240)
        Me.txt_Countbeforce8_P2.Name = "txt_Countbeforce8_P2"
        Me.txt_Countbeforce8_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce8_P2.TabIndex = 26
        Me.txt_Countbeforce8_P2.Text = "0"
        '
        'txt_Countbeforce7_P2
        '
        Me.txt_Countbeforce7_P2.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce7_P2.Location = New System.Drawing.Point(56, 216)
        Me.txt_Countbeforce7_P2.Name = "txt_Countbeforce7_P2"
        Me.txt_Countbeforce7_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce7_P2.TabIndex = 23
        Me.txt_Countbeforce7_P2.Text = "0"
        '
        'txt_Countbeforce6_P2
        '
        Me.txt_Countbeforce6_P2.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce6_P2.Location = New System.Drawing.Point(56, 192)
        Me.txt_Countbeforce6_P2.Name = "txt_Countbeforce6_P2"
        Me.txt_Countbeforce6_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce6_P2.TabIndex = 20
        Me.txt_Countbeforce6_P2.Text = "0"
        '
        'txt_Countbeforce5_P2
        '
        Me.txt_Countbeforce5_P2.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce5_P2.Location = New System.Drawing.Point(56, 168)
        Me.txt_Countbeforce5_P2.Name = "txt_Countbeforce5_P2"
        Me.txt_Countbeforce5_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce5_P2.TabIndex = 17
        Me.txt_Countbeforce5_P2.Text = "0"
        '
        'txt_Countbeforce4_P2
        '
        Me.txt_Countbeforce4_P2.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce4_P2.Location = New System.Drawing.Point(56, 144)
        Me.txt_Countbeforce4_P2.Name = "txt_Countbeforce4_P2"
        Me.txt_Countbeforce4_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce4_P2.TabIndex = 14
        Me.txt_Countbeforce4_P2.Text = "0"
        '
        'txt_Countbeforce3_P2
        '
        Me.txt_Countbeforce3_P2.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce3_P2.Location = New System.Drawing.Point(56, 120)
        Me.txt_Countbeforce3_P2.Name = "txt_Countbeforce3_P2"
        Me.txt_Countbeforce3_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce3_P2.TabIndex = 11
        Me.txt_Countbeforce3_P2.Text = "0"
        '
        'txt_Countbeforce2_P2
        '
        Me.txt_Countbeforce2_P2.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce2_P2.Location = New System.Drawing.Point(56, 96)
        Me.txt_Countbeforce2_P2.Name = "txt_Countbeforce2_P2"
        Me.txt_Countbeforce2_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce2_P2.TabIndex = 8
        Me.txt_Countbeforce2_P2.Text = "0"
        '
        'txt_Countbeforce1_P2
        '
        Me.txt_Countbeforce1_P2.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce1_P2.Location = New System.Drawing.Point(56, 72)
        Me.txt_Countbeforce1_P2.Name = "txt_Countbeforce1_P2"
        Me.txt_Countbeforce1_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce1_P2.TabIndex = 5
        Me.txt_Countbeforce1_P2.Text = "0"
        '
        'txt_Countbeforce8_P1
        '
        Me.txt_Countbeforce8_P1.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce8_P1.Location = New System.Drawing.Point(16, 240)
        Me.txt_Countbeforce8_P1.Name = "txt_Countbeforce8_P1"
        Me.txt_Countbeforce8_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce8_P1.TabIndex = 25
        Me.txt_Countbeforce8_P1.Text = "0"
        '
        'txt_Countbeforce7_P1
        '
        Me.txt_Countbeforce7_P1.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce7_P1.Location = New System.Drawing.Point(16, 216)
        Me.txt_Countbeforce7_P1.Name = "txt_Countbeforce7_P1"
        Me.txt_Countbeforce7_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce7_P1.TabIndex = 22
        Me.txt_Countbeforce7_P1.Text = "0"
        '
        'txt_Countbeforce6_P1
        '
        Me.txt_Countbeforce6_P1.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce6_P1.Location = New System.Drawing.Point(16, 192)
        Me.txt_Countbeforce6_P1.Name = "txt_Countbeforce6_P1"
        Me.txt_Countbeforce6_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce6_P1.TabIndex = 19
        Me.txt_Countbeforce6_P1.Text = "0"
        '
        'txt_Countbeforce5_P1
        '
        Me.txt_Countbeforce5_P1.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce5_P1.Location = New System.Drawing.Point(16, 168)
        Me.txt_Countbeforce5_P1.Name = "txt_Countbeforce5_P1"
        Me.txt_Countbeforce5_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce5_P1.TabIndex = 16
        Me.txt_Countbeforce5_P1.Text = "0"
        '
        'txt_Countbeforce4_P1
        '
        Me.txt_Countbeforce4_P1.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce4_P1.Location = New System.Drawing.Point(16, 144)
        Me.txt_Countbeforce4_P1.Name = "txt_Countbeforce4_P1"
        Me.txt_Countbeforce4_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce4_P1.TabIndex = 13
        Me.txt_Countbeforce4_P1.Text = "0"
        '
        'txt_Countbeforce3_P1
        '
        Me.txt_Countbeforce3_P1.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce3_P1.Location = New System.Drawing.Point(16, 120)
        Me.txt_Countbeforce3_P1.Name = "txt_Countbeforce3_P1"
        Me.txt_Countbeforce3_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce3_P1.TabIndex = 10
        Me.txt_Countbeforce3_P1.Text = "0"
        '
        'txt_Countbeforce2_P1
        '
        Me.txt_Countbeforce2_P1.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce2_P1.Location = New System.Drawing.Point(16, 96)
        Me.txt_Countbeforce2_P1.Name = "txt_Countbeforce2_P1"
        Me.txt_Countbeforce2_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce2_P1.TabIndex = 7
        Me.txt_Countbeforce2_P1.Text = "0"
        '
        'txt_Countbeforce1_P1
        '
        Me.txt_Countbeforce1_P1.BackColor = System.Drawing.Color.White
        Me.txt_Countbeforce1_P1.Location = New System.Drawing.Point(16, 72)
        Me.txt_Countbeforce1_P1.Name = "txt_Countbeforce1_P1"
        Me.txt_Countbeforce1_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Countbeforce1_P1.TabIndex = 4
        Me.txt_Countbeforce1_P1.Text = "0"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(104, 48)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(80, 16)
        Me.RadioButton7.TabIndex = 3
        Me.RadioButton7.Text = "เหมาเป็นบาท"
        '
        'rdb_Ckbforce_TimeorMoney
        '
        Me.rdb_Ckbforce_TimeorMoney.Checked = True
        Me.rdb_Ckbforce_TimeorMoney.Location = New System.Drawing.Point(16, 48)
        Me.rdb_Ckbforce_TimeorMoney.Name = "rdb_Ckbforce_TimeorMoney"
        Me.rdb_Ckbforce_TimeorMoney.Size = New System.Drawing.Size(88, 16)
        Me.rdb_Ckbforce_TimeorMoney.TabIndex = 2
        Me.rdb_Ckbforce_TimeorMoney.TabStop = True
        Me.rdb_Ckbforce_TimeorMoney.Text = "คิดเป็นเวลา"
        '
        'ckb_ckCountBeforceP
        '
        Me.ckb_ckCountBeforceP.Location = New System.Drawing.Point(16, 16)
        Me.ckb_ckCountBeforceP.Name = "ckb_ckCountBeforceP"
        Me.ckb_ckCountBeforceP.Size = New System.Drawing.Size(176, 24)
        Me.ckb_ckCountBeforceP.TabIndex = 1
        Me.ckb_ckCountBeforceP.Text = "ใช้นับครั้งหักออกก่อน"
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.ckb_CK_CUTBeforce)
        Me.GroupBox11.Controls.Add(Me.ckb_NoCountBeforce)
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Controls.Add(Me.Label9)
        Me.GroupBox11.Controls.Add(Me.txtOverBeforceTime)
        Me.GroupBox11.Controls.Add(Me.ckbOverBeforce)
        Me.GroupBox11.Controls.Add(Me.GroupBox7)
        Me.GroupBox11.Location = New System.Drawing.Point(225, 9)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(408, 96)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "การนับเวลาออกก่อน เกินเวลาคิดเป็นขาดงาน"
        '
        'ckb_CK_CUTBeforce
        '
        Me.ckb_CK_CUTBeforce.Location = New System.Drawing.Point(32, 64)
        Me.ckb_CK_CUTBeforce.Name = "ckb_CK_CUTBeforce"
        Me.ckb_CK_CUTBeforce.Size = New System.Drawing.Size(168, 32)
        Me.ckb_CK_CUTBeforce.TabIndex = 9
        Me.ckb_CK_CUTBeforce.Text = "ตัดเวลาออกก่อนทิ้ง"
        '
        'ckb_NoCountBeforce
        '
        Me.ckb_NoCountBeforce.Location = New System.Drawing.Point(32, 40)
        Me.ckb_NoCountBeforce.Name = "ckb_NoCountBeforce"
        Me.ckb_NoCountBeforce.Size = New System.Drawing.Size(168, 32)
        Me.ckb_NoCountBeforce.TabIndex = 3
        Me.ckb_NoCountBeforce.Text = "ไม่นับครั้งออกก่อน"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(136, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "นาที"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(32, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 13)
        Me.Label9.TabIndex = 3
        '
        'txtOverBeforceTime
        '
        Me.txtOverBeforceTime.BackColor = System.Drawing.Color.White
        Me.txtOverBeforceTime.Location = New System.Drawing.Point(88, 19)
        Me.txtOverBeforceTime.Name = "txtOverBeforceTime"
        Me.txtOverBeforceTime.Size = New System.Drawing.Size(40, 20)
        Me.txtOverBeforceTime.TabIndex = 2
        Me.txtOverBeforceTime.Text = "120"
        '
        'ckbOverBeforce
        '
        Me.ckbOverBeforce.Location = New System.Drawing.Point(6, 21)
        Me.ckbOverBeforce.Name = "ckbOverBeforce"
        Me.ckbOverBeforce.Size = New System.Drawing.Size(80, 16)
        Me.ckbOverBeforce.TabIndex = 1
        Me.ckbOverBeforce.Text = "ออกก่อนเกิน"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.rdb_CkBeforce_To_Abs)
        Me.GroupBox7.Controls.Add(Me.rdb_CkBeforce_To_Abs2)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.txt_Beforce_AbsHour)
        Me.GroupBox7.Location = New System.Drawing.Point(208, 16)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(192, 72)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "กรณีคิดเป็นขาดงาน"
        '
        'rdb_CkBeforce_To_Abs
        '
        Me.rdb_CkBeforce_To_Abs.Location = New System.Drawing.Point(8, 24)
        Me.rdb_CkBeforce_To_Abs.Name = "rdb_CkBeforce_To_Abs"
        Me.rdb_CkBeforce_To_Abs.Size = New System.Drawing.Size(72, 16)
        Me.rdb_CkBeforce_To_Abs.TabIndex = 4
        Me.rdb_CkBeforce_To_Abs.Text = "คิดเป็นขาดงาน"
        '
        'rdb_CkBeforce_To_Abs2
        '
        Me.rdb_CkBeforce_To_Abs2.Location = New System.Drawing.Point(8, 48)
        Me.rdb_CkBeforce_To_Abs2.Name = "rdb_CkBeforce_To_Abs2"
        Me.rdb_CkBeforce_To_Abs2.Size = New System.Drawing.Size(176, 16)
        Me.rdb_CkBeforce_To_Abs2.TabIndex = 6
        Me.rdb_CkBeforce_To_Abs2.Text = "คิดเป็นขาดงานตามนาทีที่ออกก่อน"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(136, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "นาที"
        '
        'txt_Beforce_AbsHour
        '
        Me.txt_Beforce_AbsHour.BackColor = System.Drawing.Color.White
        Me.txt_Beforce_AbsHour.Location = New System.Drawing.Point(88, 24)
        Me.txt_Beforce_AbsHour.Name = "txt_Beforce_AbsHour"
        Me.txt_Beforce_AbsHour.Size = New System.Drawing.Size(40, 20)
        Me.txt_Beforce_AbsHour.TabIndex = 5
        Me.txt_Beforce_AbsHour.Text = "1:30"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.Label90)
        Me.GroupBox8.Controls.Add(Me.Label91)
        Me.GroupBox8.Controls.Add(Me.Label92)
        Me.GroupBox8.Controls.Add(Me.Label93)
        Me.GroupBox8.Controls.Add(Me.Label94)
        Me.GroupBox8.Controls.Add(Me.Label95)
        Me.GroupBox8.Controls.Add(Me.Label96)
        Me.GroupBox8.Controls.Add(Me.Label97)
        Me.GroupBox8.Controls.Add(Me.Label66)
        Me.GroupBox8.Controls.Add(Me.Label67)
        Me.GroupBox8.Controls.Add(Me.Label68)
        Me.GroupBox8.Controls.Add(Me.Label69)
        Me.GroupBox8.Controls.Add(Me.Label70)
        Me.GroupBox8.Controls.Add(Me.Label71)
        Me.GroupBox8.Controls.Add(Me.Label72)
        Me.GroupBox8.Controls.Add(Me.Label73)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce8_P3)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce7_P3)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce6_P3)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce5_P3)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce4_P3)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce3_P3)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce2_P3)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce1_P3)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce8_P2)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce7_P2)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce6_P2)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce5_P2)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce4_P2)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce3_P2)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce2_P2)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce1_P2)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce8_P1)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce7_P1)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce6_P1)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce5_P1)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce4_P1)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce3_P1)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce2_P1)
        Me.GroupBox8.Controls.Add(Me.txt_CutBeforce1_P1)
        Me.GroupBox8.Controls.Add(Me.rdbCk_CutBeforceP2)
        Me.GroupBox8.Controls.Add(Me.rdbCk_CutBeforceP)
        Me.GroupBox8.Location = New System.Drawing.Point(224, 112)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(200, 272)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "ออกก่อนสะสม / งวด"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(160, 240)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(27, 13)
        Me.Label90.TabIndex = 116
        Me.Label90.Text = "นาที"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(160, 216)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(27, 13)
        Me.Label91.TabIndex = 115
        Me.Label91.Text = "นาที"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(160, 192)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(27, 13)
        Me.Label92.TabIndex = 114
        Me.Label92.Text = "นาที"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(160, 168)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(27, 13)
        Me.Label93.TabIndex = 113
        Me.Label93.Text = "นาที"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(160, 144)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(27, 13)
        Me.Label94.TabIndex = 112
        Me.Label94.Text = "นาที"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(160, 120)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(27, 13)
        Me.Label95.TabIndex = 111
        Me.Label95.Text = "นาที"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(160, 96)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(27, 13)
        Me.Label96.TabIndex = 110
        Me.Label96.Text = "นาที"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(160, 72)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(27, 13)
        Me.Label97.TabIndex = 109
        Me.Label97.Text = "นาที"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label66.Location = New System.Drawing.Point(96, 240)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(16, 16)
        Me.Label66.TabIndex = 108
        Me.Label66.Text = "="
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label67.Location = New System.Drawing.Point(96, 216)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(16, 16)
        Me.Label67.TabIndex = 107
        Me.Label67.Text = "="
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label68.Location = New System.Drawing.Point(96, 192)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(16, 16)
        Me.Label68.TabIndex = 106
        Me.Label68.Text = "="
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label69.Location = New System.Drawing.Point(96, 168)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(16, 16)
        Me.Label69.TabIndex = 105
        Me.Label69.Text = "="
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label70.Location = New System.Drawing.Point(96, 144)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(16, 16)
        Me.Label70.TabIndex = 104
        Me.Label70.Text = "="
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label71.Location = New System.Drawing.Point(96, 120)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(16, 16)
        Me.Label71.TabIndex = 103
        Me.Label71.Text = "="
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label72.Location = New System.Drawing.Point(96, 96)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(16, 16)
        Me.Label72.TabIndex = 102
        Me.Label72.Text = "="
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label73.Location = New System.Drawing.Point(96, 72)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(16, 16)
        Me.Label73.TabIndex = 101
        Me.Label73.Text = "="
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutBeforce8_P3
        '
        Me.txt_CutBeforce8_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce8_P3.Location = New System.Drawing.Point(116, 240)
        Me.txt_CutBeforce8_P3.Name = "txt_CutBeforce8_P3"
        Me.txt_CutBeforce8_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce8_P3.TabIndex = 26
        Me.txt_CutBeforce8_P3.Text = "0"
        '
        'txt_CutBeforce7_P3
        '
        Me.txt_CutBeforce7_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce7_P3.Location = New System.Drawing.Point(116, 216)
        Me.txt_CutBeforce7_P3.Name = "txt_CutBeforce7_P3"
        Me.txt_CutBeforce7_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce7_P3.TabIndex = 23
        Me.txt_CutBeforce7_P3.Text = "0"
        '
        'txt_CutBeforce6_P3
        '
        Me.txt_CutBeforce6_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce6_P3.Location = New System.Drawing.Point(116, 192)
        Me.txt_CutBeforce6_P3.Name = "txt_CutBeforce6_P3"
        Me.txt_CutBeforce6_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce6_P3.TabIndex = 20
        Me.txt_CutBeforce6_P3.Text = "0"
        '
        'txt_CutBeforce5_P3
        '
        Me.txt_CutBeforce5_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce5_P3.Location = New System.Drawing.Point(116, 168)
        Me.txt_CutBeforce5_P3.Name = "txt_CutBeforce5_P3"
        Me.txt_CutBeforce5_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce5_P3.TabIndex = 17
        Me.txt_CutBeforce5_P3.Text = "0"
        '
        'txt_CutBeforce4_P3
        '
        Me.txt_CutBeforce4_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce4_P3.Location = New System.Drawing.Point(116, 144)
        Me.txt_CutBeforce4_P3.Name = "txt_CutBeforce4_P3"
        Me.txt_CutBeforce4_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce4_P3.TabIndex = 14
        Me.txt_CutBeforce4_P3.Text = "0"
        '
        'txt_CutBeforce3_P3
        '
        Me.txt_CutBeforce3_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce3_P3.Location = New System.Drawing.Point(116, 120)
        Me.txt_CutBeforce3_P3.Name = "txt_CutBeforce3_P3"
        Me.txt_CutBeforce3_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce3_P3.TabIndex = 11
        Me.txt_CutBeforce3_P3.Text = "0"
        '
        'txt_CutBeforce2_P3
        '
        Me.txt_CutBeforce2_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce2_P3.Location = New System.Drawing.Point(116, 96)
        Me.txt_CutBeforce2_P3.Name = "txt_CutBeforce2_P3"
        Me.txt_CutBeforce2_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce2_P3.TabIndex = 8
        Me.txt_CutBeforce2_P3.Text = "0"
        '
        'txt_CutBeforce1_P3
        '
        Me.txt_CutBeforce1_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce1_P3.Location = New System.Drawing.Point(116, 72)
        Me.txt_CutBeforce1_P3.Name = "txt_CutBeforce1_P3"
        Me.txt_CutBeforce1_P3.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce1_P3.TabIndex = 5
        Me.txt_CutBeforce1_P3.Text = "0"
        '
        'txt_CutBeforce8_P2
        '
        Me.txt_CutBeforce8_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce8_P2.Location = New System.Drawing.Point(52, 240)
        Me.txt_CutBeforce8_P2.Name = "txt_CutBeforce8_P2"
        Me.txt_CutBeforce8_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce8_P2.TabIndex = 25
        Me.txt_CutBeforce8_P2.Text = "0"
        '
        'txt_CutBeforce7_P2
        '
        Me.txt_CutBeforce7_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce7_P2.Location = New System.Drawing.Point(52, 216)
        Me.txt_CutBeforce7_P2.Name = "txt_CutBeforce7_P2"
        Me.txt_CutBeforce7_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce7_P2.TabIndex = 22
        Me.txt_CutBeforce7_P2.Text = "0"
        '
        'txt_CutBeforce6_P2
        '
        Me.txt_CutBeforce6_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce6_P2.Location = New System.Drawing.Point(52, 192)
        Me.txt_CutBeforce6_P2.Name = "txt_CutBeforce6_P2"
        Me.txt_CutBeforce6_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce6_P2.TabIndex = 19
        Me.txt_CutBeforce6_P2.Text = "0"
        '
        'txt_CutBeforce5_P2
        '
        Me.txt_CutBeforce5_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce5_P2.Location = New System.Drawing.Point(52, 168)
        Me.txt_CutBeforce5_P2.Name = "txt_CutBeforce5_P2"
        Me.txt_CutBeforce5_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce5_P2.TabIndex = 16
        Me.txt_CutBeforce5_P2.Text = "0"
        '
        'txt_CutBeforce4_P2
        '
        Me.txt_CutBeforce4_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce4_P2.Location = New System.Drawing.Point(52, 144)
        Me.txt_CutBeforce4_P2.Name = "txt_CutBeforce4_P2"
        Me.txt_CutBeforce4_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce4_P2.TabIndex = 13
        Me.txt_CutBeforce4_P2.Text = "0"
        '
        'txt_CutBeforce3_P2
        '
        Me.txt_CutBeforce3_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce3_P2.Location = New System.Drawing.Point(52, 120)
        Me.txt_CutBeforce3_P2.Name = "txt_CutBeforce3_P2"
        Me.txt_CutBeforce3_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce3_P2.TabIndex = 10
        Me.txt_CutBeforce3_P2.Text = "0"
        '
        'txt_CutBeforce2_P2
        '
        Me.txt_CutBeforce2_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce2_P2.Location = New System.Drawing.Point(52, 96)
        Me.txt_CutBeforce2_P2.Name = "txt_CutBeforce2_P2"
        Me.txt_CutBeforce2_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce2_P2.TabIndex = 7
        Me.txt_CutBeforce2_P2.Text = "0"
        '
        'txt_CutBeforce1_P2
        '
        Me.txt_CutBeforce1_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce1_P2.Location = New System.Drawing.Point(52, 72)
        Me.txt_CutBeforce1_P2.Name = "txt_CutBeforce1_P2"
        Me.txt_CutBeforce1_P2.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce1_P2.TabIndex = 4
        Me.txt_CutBeforce1_P2.Text = "0"
        '
        'txt_CutBeforce8_P1
        '
        Me.txt_CutBeforce8_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce8_P1.Location = New System.Drawing.Point(12, 240)
        Me.txt_CutBeforce8_P1.Name = "txt_CutBeforce8_P1"
        Me.txt_CutBeforce8_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce8_P1.TabIndex = 24
        Me.txt_CutBeforce8_P1.Text = "0"
        '
        'txt_CutBeforce7_P1
        '
        Me.txt_CutBeforce7_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce7_P1.Location = New System.Drawing.Point(12, 216)
        Me.txt_CutBeforce7_P1.Name = "txt_CutBeforce7_P1"
        Me.txt_CutBeforce7_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce7_P1.TabIndex = 21
        Me.txt_CutBeforce7_P1.Text = "0"
        '
        'txt_CutBeforce6_P1
        '
        Me.txt_CutBeforce6_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce6_P1.Location = New System.Drawing.Point(12, 192)
        Me.txt_CutBeforce6_P1.Name = "txt_CutBeforce6_P1"
        Me.txt_CutBeforce6_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce6_P1.TabIndex = 18
        Me.txt_CutBeforce6_P1.Text = "0"
        '
        'txt_CutBeforce5_P1
        '
        Me.txt_CutBeforce5_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce5_P1.Location = New System.Drawing.Point(12, 168)
        Me.txt_CutBeforce5_P1.Name = "txt_CutBeforce5_P1"
        Me.txt_CutBeforce5_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce5_P1.TabIndex = 15
        Me.txt_CutBeforce5_P1.Text = "0"
        '
        'txt_CutBeforce4_P1
        '
        Me.txt_CutBeforce4_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce4_P1.Location = New System.Drawing.Point(12, 144)
        Me.txt_CutBeforce4_P1.Name = "txt_CutBeforce4_P1"
        Me.txt_CutBeforce4_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce4_P1.TabIndex = 12
        Me.txt_CutBeforce4_P1.Text = "0"
        '
        'txt_CutBeforce3_P1
        '
        Me.txt_CutBeforce3_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce3_P1.Location = New System.Drawing.Point(12, 120)
        Me.txt_CutBeforce3_P1.Name = "txt_CutBeforce3_P1"
        Me.txt_CutBeforce3_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce3_P1.TabIndex = 9
        Me.txt_CutBeforce3_P1.Text = "0"
        '
        'txt_CutBeforce2_P1
        '
        Me.txt_CutBeforce2_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce2_P1.Location = New System.Drawing.Point(12, 96)
        Me.txt_CutBeforce2_P1.Name = "txt_CutBeforce2_P1"
        Me.txt_CutBeforce2_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce2_P1.TabIndex = 6
        Me.txt_CutBeforce2_P1.Text = "0"
        '
        'txt_CutBeforce1_P1
        '
        Me.txt_CutBeforce1_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutBeforce1_P1.Location = New System.Drawing.Point(12, 72)
        Me.txt_CutBeforce1_P1.Name = "txt_CutBeforce1_P1"
        Me.txt_CutBeforce1_P1.Size = New System.Drawing.Size(32, 20)
        Me.txt_CutBeforce1_P1.TabIndex = 3
        Me.txt_CutBeforce1_P1.Text = "0"
        '
        'rdbCk_CutBeforceP2
        '
        Me.rdbCk_CutBeforceP2.Location = New System.Drawing.Point(16, 48)
        Me.rdbCk_CutBeforceP2.Name = "rdbCk_CutBeforceP2"
        Me.rdbCk_CutBeforceP2.Size = New System.Drawing.Size(176, 16)
        Me.rdbCk_CutBeforceP2.TabIndex = 2
        Me.rdbCk_CutBeforceP2.Text = "รามทั้งหมดทุกนาทีแล้วปัด"
        '
        'rdbCk_CutBeforceP
        '
        Me.rdbCk_CutBeforceP.Checked = True
        Me.rdbCk_CutBeforceP.Location = New System.Drawing.Point(16, 24)
        Me.rdbCk_CutBeforceP.Name = "rdbCk_CutBeforceP"
        Me.rdbCk_CutBeforceP.Size = New System.Drawing.Size(176, 16)
        Me.rdbCk_CutBeforceP.TabIndex = 1
        Me.rdbCk_CutBeforceP.TabStop = True
        Me.rdbCk_CutBeforceP.Text = "ปัดเฉพาะเศษที่เกิน ชั่วโมง"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.Label82)
        Me.GroupBox10.Controls.Add(Me.Label83)
        Me.GroupBox10.Controls.Add(Me.Label84)
        Me.GroupBox10.Controls.Add(Me.Label85)
        Me.GroupBox10.Controls.Add(Me.Label86)
        Me.GroupBox10.Controls.Add(Me.Label87)
        Me.GroupBox10.Controls.Add(Me.Label88)
        Me.GroupBox10.Controls.Add(Me.Label89)
        Me.GroupBox10.Controls.Add(Me.Label58)
        Me.GroupBox10.Controls.Add(Me.Label59)
        Me.GroupBox10.Controls.Add(Me.Label60)
        Me.GroupBox10.Controls.Add(Me.Label61)
        Me.GroupBox10.Controls.Add(Me.Label62)
        Me.GroupBox10.Controls.Add(Me.Label63)
        Me.GroupBox10.Controls.Add(Me.Label64)
        Me.GroupBox10.Controls.Add(Me.Label65)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce8_D3)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce7_D3)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce6_D3)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce5_D3)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce4_D3)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce3_D3)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce2_D3)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce1_D3)
        Me.GroupBox10.Controls.Add(Me.rdb_ck_CutbeforceD2)
        Me.GroupBox10.Controls.Add(Me.rdb_ck_CutbeforceD)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce8_D2)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce7_D2)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce6_D2)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce5_D2)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce4_D2)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce3_D2)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce2_D2)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce1_D2)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce8_D1)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce7_D1)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce6_D1)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce5_D1)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce4_D1)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce3_D1)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce2_D1)
        Me.GroupBox10.Controls.Add(Me.txt_Cut_Beforce1_D1)
        Me.GroupBox10.Location = New System.Drawing.Point(16, 112)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(200, 272)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "ปัดเศษเวลาออกก่อน / วัน"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(160, 240)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(27, 13)
        Me.Label82.TabIndex = 86
        Me.Label82.Text = "นาที"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(160, 216)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(27, 13)
        Me.Label83.TabIndex = 85
        Me.Label83.Text = "นาที"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(160, 192)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(27, 13)
        Me.Label84.TabIndex = 84
        Me.Label84.Text = "นาที"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(160, 168)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(27, 13)
        Me.Label85.TabIndex = 83
        Me.Label85.Text = "นาที"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(160, 144)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(27, 13)
        Me.Label86.TabIndex = 82
        Me.Label86.Text = "นาที"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(160, 120)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(27, 13)
        Me.Label87.TabIndex = 81
        Me.Label87.Text = "นาที"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(160, 96)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(27, 13)
        Me.Label88.TabIndex = 80
        Me.Label88.Text = "นาที"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(160, 72)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(27, 13)
        Me.Label89.TabIndex = 79
        Me.Label89.Text = "นาที"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label58.Location = New System.Drawing.Point(96, 240)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(16, 16)
        Me.Label58.TabIndex = 78
        Me.Label58.Text = "="
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label59.Location = New System.Drawing.Point(96, 216)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(16, 16)
        Me.Label59.TabIndex = 77
        Me.Label59.Text = "="
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label60.Location = New System.Drawing.Point(96, 192)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(16, 16)
        Me.Label60.TabIndex = 76
        Me.Label60.Text = "="
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label61.Location = New System.Drawing.Point(96, 168)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(16, 16)
        Me.Label61.TabIndex = 75
        Me.Label61.Text = "="
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label62.Location = New System.Drawing.Point(96, 144)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(16, 16)
        Me.Label62.TabIndex = 74
        Me.Label62.Text = "="
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label63.Location = New System.Drawing.Point(96, 120)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(16, 16)
        Me.Label63.TabIndex = 73
        Me.Label63.Text = "="
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    End Sub

End Class
