Partial Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(96, 96)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(16, 16)
        Me.Label64.TabIndex = 72
        Me.Label64.Text = "="
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label65.Location = New System.Drawing.Point(96, 72)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(16, 16)
        Me.Label65.TabIndex = 71
        Me.Label65.Text = "="
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_Cut_Beforce8_D3
        '
        Me.txt_Cut_Beforce8_D3.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce8_D3.Location = New System.Drawing.Point(120, 240)
        Me.txt_Cut_Beforce8_D3.Name = "txt_Cut_Beforce8_D3"
        Me.txt_Cut_Beforce8_D3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce8_D3.TabIndex = 26
        Me.txt_Cut_Beforce8_D3.Text = "0"
        '
        'txt_Cut_Beforce7_D3
        '
        Me.txt_Cut_Beforce7_D3.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce7_D3.Location = New System.Drawing.Point(120, 216)
        Me.txt_Cut_Beforce7_D3.Name = "txt_Cut_Beforce7_D3"
        Me.txt_Cut_Beforce7_D3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce7_D3.TabIndex = 23
        Me.txt_Cut_Beforce7_D3.Text = "0"
        '
        'txt_Cut_Beforce6_D3
        '
        Me.txt_Cut_Beforce6_D3.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce6_D3.Location = New System.Drawing.Point(120, 192)
        Me.txt_Cut_Beforce6_D3.Name = "txt_Cut_Beforce6_D3"
        Me.txt_Cut_Beforce6_D3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce6_D3.TabIndex = 20
        Me.txt_Cut_Beforce6_D3.Text = "0"
        '
        'txt_Cut_Beforce5_D3
        '
        Me.txt_Cut_Beforce5_D3.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce5_D3.Location = New System.Drawing.Point(120, 168)
        Me.txt_Cut_Beforce5_D3.Name = "txt_Cut_Beforce5_D3"
        Me.txt_Cut_Beforce5_D3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce5_D3.TabIndex = 17
        Me.txt_Cut_Beforce5_D3.Text = "0"
        '
        'txt_Cut_Beforce4_D3
        '
        Me.txt_Cut_Beforce4_D3.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce4_D3.Location = New System.Drawing.Point(120, 144)
        Me.txt_Cut_Beforce4_D3.Name = "txt_Cut_Beforce4_D3"
        Me.txt_Cut_Beforce4_D3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce4_D3.TabIndex = 14
        Me.txt_Cut_Beforce4_D3.Text = "0"
        '
        'txt_Cut_Beforce3_D3
        '
        Me.txt_Cut_Beforce3_D3.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce3_D3.Location = New System.Drawing.Point(120, 120)
        Me.txt_Cut_Beforce3_D3.Name = "txt_Cut_Beforce3_D3"
        Me.txt_Cut_Beforce3_D3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce3_D3.TabIndex = 11
        Me.txt_Cut_Beforce3_D3.Text = "0"
        '
        'txt_Cut_Beforce2_D3
        '
        Me.txt_Cut_Beforce2_D3.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce2_D3.Location = New System.Drawing.Point(120, 96)
        Me.txt_Cut_Beforce2_D3.Name = "txt_Cut_Beforce2_D3"
        Me.txt_Cut_Beforce2_D3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce2_D3.TabIndex = 8
        Me.txt_Cut_Beforce2_D3.Text = "0"
        '
        'txt_Cut_Beforce1_D3
        '
        Me.txt_Cut_Beforce1_D3.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce1_D3.Location = New System.Drawing.Point(120, 72)
        Me.txt_Cut_Beforce1_D3.Name = "txt_Cut_Beforce1_D3"
        Me.txt_Cut_Beforce1_D3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce1_D3.TabIndex = 5
        Me.txt_Cut_Beforce1_D3.Text = "0"
        '
        'rdb_ck_CutbeforceD2
        '
        Me.rdb_ck_CutbeforceD2.Location = New System.Drawing.Point(16, 48)
        Me.rdb_ck_CutbeforceD2.Name = "rdb_ck_CutbeforceD2"
        Me.rdb_ck_CutbeforceD2.Size = New System.Drawing.Size(176, 16)
        Me.rdb_ck_CutbeforceD2.TabIndex = 2
        Me.rdb_ck_CutbeforceD2.Text = "รามทั้งหมดทุกนาทีแล้วปัด"
        '
        'rdb_ck_CutbeforceD
        '
        Me.rdb_ck_CutbeforceD.Checked = True
        Me.rdb_ck_CutbeforceD.Location = New System.Drawing.Point(16, 24)
        Me.rdb_ck_CutbeforceD.Name = "rdb_ck_CutbeforceD"
        Me.rdb_ck_CutbeforceD.Size = New System.Drawing.Size(176, 16)
        Me.rdb_ck_CutbeforceD.TabIndex = 1
        Me.rdb_ck_CutbeforceD.TabStop = True
        Me.rdb_ck_CutbeforceD.Text = "ปัดเฉพาะเศษที่เกิน ชั่วโมง"
        '
        'txt_Cut_Beforce8_D2
        '
        Me.txt_Cut_Beforce8_D2.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce8_D2.Location = New System.Drawing.Point(56, 240)
        Me.txt_Cut_Beforce8_D2.Name = "txt_Cut_Beforce8_D2"
        Me.txt_Cut_Beforce8_D2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce8_D2.TabIndex = 25
        Me.txt_Cut_Beforce8_D2.Text = "0"
        '
        'txt_Cut_Beforce7_D2
        '
        Me.txt_Cut_Beforce7_D2.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce7_D2.Location = New System.Drawing.Point(56, 216)
        Me.txt_Cut_Beforce7_D2.Name = "txt_Cut_Beforce7_D2"
        Me.txt_Cut_Beforce7_D2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce7_D2.TabIndex = 22
        Me.txt_Cut_Beforce7_D2.Text = "0"
        '
        'txt_Cut_Beforce6_D2
        '
        Me.txt_Cut_Beforce6_D2.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce6_D2.Location = New System.Drawing.Point(56, 192)
        Me.txt_Cut_Beforce6_D2.Name = "txt_Cut_Beforce6_D2"
        Me.txt_Cut_Beforce6_D2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce6_D2.TabIndex = 19
        Me.txt_Cut_Beforce6_D2.Text = "0"
        '
        'txt_Cut_Beforce5_D2
        '
        Me.txt_Cut_Beforce5_D2.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce5_D2.Location = New System.Drawing.Point(56, 168)
        Me.txt_Cut_Beforce5_D2.Name = "txt_Cut_Beforce5_D2"
        Me.txt_Cut_Beforce5_D2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce5_D2.TabIndex = 16
        Me.txt_Cut_Beforce5_D2.Text = "0"
        '
        'txt_Cut_Beforce4_D2
        '
        Me.txt_Cut_Beforce4_D2.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce4_D2.Location = New System.Drawing.Point(56, 144)
        Me.txt_Cut_Beforce4_D2.Name = "txt_Cut_Beforce4_D2"
        Me.txt_Cut_Beforce4_D2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce4_D2.TabIndex = 13
        Me.txt_Cut_Beforce4_D2.Text = "0"
        '
        'txt_Cut_Beforce3_D2
        '
        Me.txt_Cut_Beforce3_D2.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce3_D2.Location = New System.Drawing.Point(56, 120)
        Me.txt_Cut_Beforce3_D2.Name = "txt_Cut_Beforce3_D2"
        Me.txt_Cut_Beforce3_D2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce3_D2.TabIndex = 10
        Me.txt_Cut_Beforce3_D2.Text = "0"
        '
        'txt_Cut_Beforce2_D2
        '
        Me.txt_Cut_Beforce2_D2.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce2_D2.Location = New System.Drawing.Point(56, 96)
        Me.txt_Cut_Beforce2_D2.Name = "txt_Cut_Beforce2_D2"
        Me.txt_Cut_Beforce2_D2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce2_D2.TabIndex = 7
        Me.txt_Cut_Beforce2_D2.Text = "0"
        '
        'txt_Cut_Beforce1_D2
        '
        Me.txt_Cut_Beforce1_D2.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce1_D2.Location = New System.Drawing.Point(56, 72)
        Me.txt_Cut_Beforce1_D2.Name = "txt_Cut_Beforce1_D2"
        Me.txt_Cut_Beforce1_D2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce1_D2.TabIndex = 4
        Me.txt_Cut_Beforce1_D2.Text = "0"
        '
        'txt_Cut_Beforce8_D1
        '
        Me.txt_Cut_Beforce8_D1.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce8_D1.Location = New System.Drawing.Point(16, 240)
        Me.txt_Cut_Beforce8_D1.Name = "txt_Cut_Beforce8_D1"
        Me.txt_Cut_Beforce8_D1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce8_D1.TabIndex = 24
        Me.txt_Cut_Beforce8_D1.Text = "0"
        '
        'txt_Cut_Beforce7_D1
        '
        Me.txt_Cut_Beforce7_D1.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce7_D1.Location = New System.Drawing.Point(16, 216)
        Me.txt_Cut_Beforce7_D1.Name = "txt_Cut_Beforce7_D1"
        Me.txt_Cut_Beforce7_D1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce7_D1.TabIndex = 21
        Me.txt_Cut_Beforce7_D1.Text = "0"
        '
        'txt_Cut_Beforce6_D1
        '
        Me.txt_Cut_Beforce6_D1.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce6_D1.Location = New System.Drawing.Point(16, 192)
        Me.txt_Cut_Beforce6_D1.Name = "txt_Cut_Beforce6_D1"
        Me.txt_Cut_Beforce6_D1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce6_D1.TabIndex = 18
        Me.txt_Cut_Beforce6_D1.Text = "0"
        '
        'txt_Cut_Beforce5_D1
        '
        Me.txt_Cut_Beforce5_D1.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce5_D1.Location = New System.Drawing.Point(16, 168)
        Me.txt_Cut_Beforce5_D1.Name = "txt_Cut_Beforce5_D1"
        Me.txt_Cut_Beforce5_D1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce5_D1.TabIndex = 15
        Me.txt_Cut_Beforce5_D1.Text = "0"
        '
        'txt_Cut_Beforce4_D1
        '
        Me.txt_Cut_Beforce4_D1.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce4_D1.Location = New System.Drawing.Point(16, 144)
        Me.txt_Cut_Beforce4_D1.Name = "txt_Cut_Beforce4_D1"
        Me.txt_Cut_Beforce4_D1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce4_D1.TabIndex = 12
        Me.txt_Cut_Beforce4_D1.Text = "0"
        '
        'txt_Cut_Beforce3_D1
        '
        Me.txt_Cut_Beforce3_D1.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce3_D1.Location = New System.Drawing.Point(16, 120)
        Me.txt_Cut_Beforce3_D1.Name = "txt_Cut_Beforce3_D1"
        Me.txt_Cut_Beforce3_D1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce3_D1.TabIndex = 9
        Me.txt_Cut_Beforce3_D1.Text = "0"
        '
        'txt_Cut_Beforce2_D1
        '
        Me.txt_Cut_Beforce2_D1.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce2_D1.Location = New System.Drawing.Point(16, 96)
        Me.txt_Cut_Beforce2_D1.Name = "txt_Cut_Beforce2_D1"
        Me.txt_Cut_Beforce2_D1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce2_D1.TabIndex = 6
        Me.txt_Cut_Beforce2_D1.Text = "0"
        '
        'txt_Cut_Beforce1_D1
        '
        Me.txt_Cut_Beforce1_D1.BackColor = System.Drawing.Color.White
        Me.txt_Cut_Beforce1_D1.Location = New System.Drawing.Point(16, 72)
        Me.txt_Cut_Beforce1_D1.Name = "txt_Cut_Beforce1_D1"
        Me.txt_Cut_Beforce1_D1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Cut_Beforce1_D1.TabIndex = 3
        Me.txt_Cut_Beforce1_D1.Text = "0"
        '
        'ck_BeforceToPayroll
        '
        Me.ck_BeforceToPayroll.BackColor = System.Drawing.Color.Transparent
        Me.ck_BeforceToPayroll.Location = New System.Drawing.Point(24, 17)
        Me.ck_BeforceToPayroll.Name = "ck_BeforceToPayroll"
        Me.ck_BeforceToPayroll.Size = New System.Drawing.Size(200, 39)
        Me.ck_BeforceToPayroll.TabIndex = 2
        Me.ck_BeforceToPayroll.Text = "รวมออกก่อนส่งระบบเงินเดือน"
        Me.ck_BeforceToPayroll.UseVisualStyleBackColor = False
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage6.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(872, 433)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "โอที"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabPage6.Visible = False
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.Button2)
        Me.XpGradientPanel2.Controls.Add(Me.ck_notCalOTH_HD)
        Me.XpGradientPanel2.Controls.Add(Me.RadioButton3)
        Me.XpGradientPanel2.Controls.Add(Me.RadioButton4)
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox12)
        Me.XpGradientPanel2.Controls.Add(Me.ck_ProcessOTAll)
        Me.XpGradientPanel2.Controls.Add(Me.Label115)
        Me.XpGradientPanel2.Controls.Add(Me.txtOTOver)
        Me.XpGradientPanel2.Controls.Add(Me.Label114)
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox15)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(872, 433)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 9
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(352, 30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(296, 32)
        Me.Button2.TabIndex = 174
        Me.Button2.Text = "ปัดเศษเวลาเข้าออกวันหยุดเพื่อคิดโอ"
        Me.Button2.Visible = False
        '
        'ck_notCalOTH_HD
        '
        Me.ck_notCalOTH_HD.AutoSize = True
        Me.ck_notCalOTH_HD.BackColor = System.Drawing.Color.Transparent
        Me.ck_notCalOTH_HD.ForeColor = System.Drawing.Color.Red
        Me.ck_notCalOTH_HD.Location = New System.Drawing.Point(418, 9)
        Me.ck_notCalOTH_HD.Name = "ck_notCalOTH_HD"
        Me.ck_notCalOTH_HD.Size = New System.Drawing.Size(267, 17)
        Me.ck_notCalOTH_HD.TabIndex = 35
        Me.ck_notCalOTH_HD.Text = "กรณีวันหยุด ไม่มีเวลาเข้า หรือ ออก จะไม่คำนวนโอที"
        Me.ck_notCalOTH_HD.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton3.Location = New System.Drawing.Point(167, 32)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(145, 24)
        Me.RadioButton3.TabIndex = 32
        Me.RadioButton3.Text = "ปัดเศษโอทีแบบ 2"
        Me.RadioButton3.UseVisualStyleBackColor = False
        Me.RadioButton3.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(24, 32)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(128, 24)
        Me.RadioButton4.TabIndex = 33
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "ปัดเศษโอทีแบบ 1"
        Me.RadioButton4.UseVisualStyleBackColor = False
        Me.RadioButton4.Visible = False
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.Label120)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT12_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT12_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT12_P1)
        Me.GroupBox12.Controls.Add(Me.Label121)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT11_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT11_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT11_P1)
        Me.GroupBox12.Controls.Add(Me.Label122)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT10_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT10_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT10_P1)
        Me.GroupBox12.Controls.Add(Me.Label123)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT9_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT9_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT9_P1)
        Me.GroupBox12.Controls.Add(Me.Label124)
        Me.GroupBox12.Controls.Add(Me.Label125)
        Me.GroupBox12.Controls.Add(Me.Label126)
        Me.GroupBox12.Controls.Add(Me.Label127)
        Me.GroupBox12.Controls.Add(Me.Label128)
        Me.GroupBox12.Controls.Add(Me.Label129)
        Me.GroupBox12.Controls.Add(Me.Label130)
        Me.GroupBox12.Controls.Add(Me.Label131)
        Me.GroupBox12.Controls.Add(Me.rdb_Ck_CutAllTimeOTP2)
        Me.GroupBox12.Controls.Add(Me.rdb_Ck_CutAllTimeOTP)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT8_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT7_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT6_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT5_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT4_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT3_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT2_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT1_P3)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT8_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT7_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT6_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT5_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT4_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT3_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT2_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT1_P2)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT8_P1)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT7_P1)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT6_P1)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT5_P1)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT4_P1)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT3_P1)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT2_P1)
        Me.GroupBox12.Controls.Add(Me.txt_CutOT1_P1)
        Me.GroupBox12.Location = New System.Drawing.Point(352, 64)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(296, 320)
        Me.GroupBox12.TabIndex = 31
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "ปัดเศษเวลาโอที / งวด"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label120.Location = New System.Drawing.Point(218, 292)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(16, 16)
        Me.Label120.TabIndex = 172
        Me.Label120.Text = "="
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT12_P3
        '
        Me.txt_CutOT12_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_P3.Location = New System.Drawing.Point(242, 292)
        Me.txt_CutOT12_P3.Name = "txt_CutOT12_P3"
        Me.txt_CutOT12_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT12_P3.TabIndex = 171
        Me.txt_CutOT12_P3.Text = "0"
        '
        'txt_CutOT12_P2
        '
        Me.txt_CutOT12_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_P2.Location = New System.Drawing.Point(170, 292)
        Me.txt_CutOT12_P2.Name = "txt_CutOT12_P2"
        Me.txt_CutOT12_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT12_P2.TabIndex = 170
        Me.txt_CutOT12_P2.Text = "0"
        '
        'txt_CutOT12_P1
        '
        Me.txt_CutOT12_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_P1.Location = New System.Drawing.Point(114, 292)
        Me.txt_CutOT12_P1.Name = "txt_CutOT12_P1"
        Me.txt_CutOT12_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT12_P1.TabIndex = 169
        Me.txt_CutOT12_P1.Text = "0"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label121.Location = New System.Drawing.Point(218, 268)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(16, 16)
        Me.Label121.TabIndex = 168
        Me.Label121.Text = "="
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT11_P3
        '
        Me.txt_CutOT11_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_P3.Location = New System.Drawing.Point(242, 268)
        Me.txt_CutOT11_P3.Name = "txt_CutOT11_P3"
        Me.txt_CutOT11_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT11_P3.TabIndex = 167
        Me.txt_CutOT11_P3.Text = "0"
        '
        'txt_CutOT11_P2
        '
        Me.txt_CutOT11_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_P2.Location = New System.Drawing.Point(170, 268)
        Me.txt_CutOT11_P2.Name = "txt_CutOT11_P2"
        Me.txt_CutOT11_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT11_P2.TabIndex = 166
        Me.txt_CutOT11_P2.Text = "0"
        '
        'txt_CutOT11_P1
        '
        Me.txt_CutOT11_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_P1.Location = New System.Drawing.Point(114, 268)
        Me.txt_CutOT11_P1.Name = "txt_CutOT11_P1"
        Me.txt_CutOT11_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT11_P1.TabIndex = 165
        Me.txt_CutOT11_P1.Text = "0"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label122.Location = New System.Drawing.Point(218, 244)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(16, 16)
        Me.Label122.TabIndex = 164
        Me.Label122.Text = "="
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT10_P3
        '
        Me.txt_CutOT10_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_P3.Location = New System.Drawing.Point(242, 244)
        Me.txt_CutOT10_P3.Name = "txt_CutOT10_P3"
        Me.txt_CutOT10_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT10_P3.TabIndex = 163
        Me.txt_CutOT10_P3.Text = "0"
        '
        'txt_CutOT10_P2
        '
        Me.txt_CutOT10_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_P2.Location = New System.Drawing.Point(170, 244)
        Me.txt_CutOT10_P2.Name = "txt_CutOT10_P2"
        Me.txt_CutOT10_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT10_P2.TabIndex = 162
        Me.txt_CutOT10_P2.Text = "0"
        '
        'txt_CutOT10_P1
        '
        Me.txt_CutOT10_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_P1.Location = New System.Drawing.Point(114, 244)
        Me.txt_CutOT10_P1.Name = "txt_CutOT10_P1"
        Me.txt_CutOT10_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT10_P1.TabIndex = 161
        Me.txt_CutOT10_P1.Text = "0"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label123.Location = New System.Drawing.Point(218, 220)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(16, 16)
        Me.Label123.TabIndex = 160
        Me.Label123.Text = "="
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT9_P3
        '
        Me.txt_CutOT9_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_P3.Location = New System.Drawing.Point(242, 220)
        Me.txt_CutOT9_P3.Name = "txt_CutOT9_P3"
        Me.txt_CutOT9_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT9_P3.TabIndex = 159
        Me.txt_CutOT9_P3.Text = "0"
        '
        'txt_CutOT9_P2
        '
        Me.txt_CutOT9_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_P2.Location = New System.Drawing.Point(170, 220)
        Me.txt_CutOT9_P2.Name = "txt_CutOT9_P2"
        Me.txt_CutOT9_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT9_P2.TabIndex = 158
        Me.txt_CutOT9_P2.Text = "0"
        '
        'txt_CutOT9_P1
        '
        Me.txt_CutOT9_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_P1.Location = New System.Drawing.Point(114, 220)
        Me.txt_CutOT9_P1.Name = "txt_CutOT9_P1"
        Me.txt_CutOT9_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT9_P1.TabIndex = 157
        Me.txt_CutOT9_P1.Text = "0"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label124.Location = New System.Drawing.Point(218, 196)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(16, 16)
        Me.Label124.TabIndex = 156
        Me.Label124.Text = "="
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label125.Location = New System.Drawing.Point(218, 172)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(16, 16)
        Me.Label125.TabIndex = 155
        Me.Label125.Text = "="
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label126.Location = New System.Drawing.Point(218, 148)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(16, 16)
        Me.Label126.TabIndex = 154
        Me.Label126.Text = "="
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label127.Location = New System.Drawing.Point(218, 124)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(16, 16)
        Me.Label127.TabIndex = 153
        Me.Label127.Text = "="
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label128.Location = New System.Drawing.Point(218, 100)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(16, 16)
        Me.Label128.TabIndex = 152
        Me.Label128.Text = "="
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label129.Location = New System.Drawing.Point(218, 76)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(16, 16)
        Me.Label129.TabIndex = 151
        Me.Label129.Text = "="
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label130.Location = New System.Drawing.Point(218, 52)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(16, 16)
        Me.Label130.TabIndex = 150
        Me.Label130.Text = "="
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label131.Location = New System.Drawing.Point(218, 28)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(16, 16)
        Me.Label131.TabIndex = 149
        Me.Label131.Text = "="
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'rdb_Ck_CutAllTimeOTP2
        '
        Me.rdb_Ck_CutAllTimeOTP2.Location = New System.Drawing.Point(15, 76)
        Me.rdb_Ck_CutAllTimeOTP2.Name = "rdb_Ck_CutAllTimeOTP2"
        Me.rdb_Ck_CutAllTimeOTP2.Size = New System.Drawing.Size(96, 64)
        Me.rdb_Ck_CutAllTimeOTP2.TabIndex = 3
        Me.rdb_Ck_CutAllTimeOTP2.Text = "รามทั้งหมดทุกนาทีแล้วปัด"
        '
        'rdb_Ck_CutAllTimeOTP
        '
        Me.rdb_Ck_CutAllTimeOTP.Checked = True
        Me.rdb_Ck_CutAllTimeOTP.Location = New System.Drawing.Point(15, 20)
        Me.rdb_Ck_CutAllTimeOTP.Name = "rdb_Ck_CutAllTimeOTP"
        Me.rdb_Ck_CutAllTimeOTP.Size = New System.Drawing.Size(96, 56)
        Me.rdb_Ck_CutAllTimeOTP.TabIndex = 2
        Me.rdb_Ck_CutAllTimeOTP.TabStop = True
        Me.rdb_Ck_CutAllTimeOTP.Text = "ปัดเฉพาะเศษที่เกิน ชั่วโมง"
        '
        'txt_CutOT8_P3
        '
        Me.txt_CutOT8_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_P3.Location = New System.Drawing.Point(242, 196)
        Me.txt_CutOT8_P3.Name = "txt_CutOT8_P3"
        Me.txt_CutOT8_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_P3.TabIndex = 27
        Me.txt_CutOT8_P3.Text = "0"
        '
        'txt_CutOT7_P3
        '
        Me.txt_CutOT7_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_P3.Location = New System.Drawing.Point(242, 172)
        Me.txt_CutOT7_P3.Name = "txt_CutOT7_P3"
        Me.txt_CutOT7_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_P3.TabIndex = 24
        Me.txt_CutOT7_P3.Text = "0"
        '
        'txt_CutOT6_P3
        '
        Me.txt_CutOT6_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_P3.Location = New System.Drawing.Point(242, 148)
        Me.txt_CutOT6_P3.Name = "txt_CutOT6_P3"
        Me.txt_CutOT6_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_P3.TabIndex = 21
        Me.txt_CutOT6_P3.Text = "0"
        '
        'txt_CutOT5_P3
        '
        Me.txt_CutOT5_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_P3.Location = New System.Drawing.Point(242, 124)
        Me.txt_CutOT5_P3.Name = "txt_CutOT5_P3"
        Me.txt_CutOT5_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_P3.TabIndex = 18
        Me.txt_CutOT5_P3.Text = "0"
        '
        'txt_CutOT4_P3
        '
        Me.txt_CutOT4_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_P3.Location = New System.Drawing.Point(242, 100)
        Me.txt_CutOT4_P3.Name = "txt_CutOT4_P3"
        Me.txt_CutOT4_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_P3.TabIndex = 15
        Me.txt_CutOT4_P3.Text = "0"
        '
        'txt_CutOT3_P3
        '
        Me.txt_CutOT3_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_P3.Location = New System.Drawing.Point(242, 76)
        Me.txt_CutOT3_P3.Name = "txt_CutOT3_P3"
        Me.txt_CutOT3_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_P3.TabIndex = 12
        Me.txt_CutOT3_P3.Text = "0"
        '
        'txt_CutOT2_P3
        '
        Me.txt_CutOT2_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_P3.Location = New System.Drawing.Point(242, 52)
        Me.txt_CutOT2_P3.Name = "txt_CutOT2_P3"
        Me.txt_CutOT2_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_P3.TabIndex = 9
        Me.txt_CutOT2_P3.Text = "0"
        '
        'txt_CutOT1_P3
        '
        Me.txt_CutOT1_P3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_P3.Location = New System.Drawing.Point(242, 28)
        Me.txt_CutOT1_P3.Name = "txt_CutOT1_P3"
        Me.txt_CutOT1_P3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_P3.TabIndex = 6
        Me.txt_CutOT1_P3.Text = "0"
        '
        'txt_CutOT8_P2
        '
        Me.txt_CutOT8_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_P2.Location = New System.Drawing.Point(170, 196)
        Me.txt_CutOT8_P2.Name = "txt_CutOT8_P2"
        Me.txt_CutOT8_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_P2.TabIndex = 26
        Me.txt_CutOT8_P2.Text = "0"
        '
        'txt_CutOT7_P2
        '
        Me.txt_CutOT7_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_P2.Location = New System.Drawing.Point(170, 172)
        Me.txt_CutOT7_P2.Name = "txt_CutOT7_P2"
        Me.txt_CutOT7_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_P2.TabIndex = 23
        Me.txt_CutOT7_P2.Text = "0"
        '
        'txt_CutOT6_P2
        '
        Me.txt_CutOT6_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_P2.Location = New System.Drawing.Point(170, 148)
        Me.txt_CutOT6_P2.Name = "txt_CutOT6_P2"
        Me.txt_CutOT6_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_P2.TabIndex = 20
        Me.txt_CutOT6_P2.Text = "0"
        '
        'txt_CutOT5_P2
        '
        Me.txt_CutOT5_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_P2.Location = New System.Drawing.Point(170, 124)
        Me.txt_CutOT5_P2.Name = "txt_CutOT5_P2"
        Me.txt_CutOT5_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_P2.TabIndex = 17
        Me.txt_CutOT5_P2.Text = "0"
        '
        'txt_CutOT4_P2
        '
        Me.txt_CutOT4_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_P2.Location = New System.Drawing.Point(170, 100)
        Me.txt_CutOT4_P2.Name = "txt_CutOT4_P2"
        Me.txt_CutOT4_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_P2.TabIndex = 14
        Me.txt_CutOT4_P2.Text = "0"
        '
        'txt_CutOT3_P2
        '
        Me.txt_CutOT3_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_P2.Location = New System.Drawing.Point(170, 76)
        Me.txt_CutOT3_P2.Name = "txt_CutOT3_P2"
        Me.txt_CutOT3_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_P2.TabIndex = 11
        Me.txt_CutOT3_P2.Text = "0"
        '
        'txt_CutOT2_P2
        '
        Me.txt_CutOT2_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_P2.Location = New System.Drawing.Point(170, 52)
        Me.txt_CutOT2_P2.Name = "txt_CutOT2_P2"
        Me.txt_CutOT2_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_P2.TabIndex = 8
        Me.txt_CutOT2_P2.Text = "0"
        '
        'txt_CutOT1_P2
        '
        Me.txt_CutOT1_P2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_P2.Location = New System.Drawing.Point(170, 28)
        Me.txt_CutOT1_P2.Name = "txt_CutOT1_P2"
        Me.txt_CutOT1_P2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_P2.TabIndex = 5
        Me.txt_CutOT1_P2.Text = "0"
        '
        'txt_CutOT8_P1
        '
        Me.txt_CutOT8_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_P1.Location = New System.Drawing.Point(114, 196)
        Me.txt_CutOT8_P1.Name = "txt_CutOT8_P1"
        Me.txt_CutOT8_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_P1.TabIndex = 25
        Me.txt_CutOT8_P1.Text = "0"
        '
        'txt_CutOT7_P1
        '
        Me.txt_CutOT7_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_P1.Location = New System.Drawing.Point(114, 172)
        Me.txt_CutOT7_P1.Name = "txt_CutOT7_P1"
        Me.txt_CutOT7_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_P1.TabIndex = 22
        Me.txt_CutOT7_P1.Text = "0"
        '
        'txt_CutOT6_P1
        '
        Me.txt_CutOT6_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_P1.Location = New System.Drawing.Point(114, 148)
        Me.txt_CutOT6_P1.Name = "txt_CutOT6_P1"
        Me.txt_CutOT6_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_P1.TabIndex = 19
        Me.txt_CutOT6_P1.Text = "0"
        '
        'txt_CutOT5_P1
        '
        Me.txt_CutOT5_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_P1.Location = New System.Drawing.Point(114, 124)
        Me.txt_CutOT5_P1.Name = "txt_CutOT5_P1"
        Me.txt_CutOT5_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_P1.TabIndex = 16
        Me.txt_CutOT5_P1.Text = "0"
        '
        'txt_CutOT4_P1
        '
        Me.txt_CutOT4_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_P1.Location = New System.Drawing.Point(114, 100)
        Me.txt_CutOT4_P1.Name = "txt_CutOT4_P1"
        Me.txt_CutOT4_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_P1.TabIndex = 13
        Me.txt_CutOT4_P1.Text = "0"
        '
        'txt_CutOT3_P1
        '
        Me.txt_CutOT3_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_P1.Location = New System.Drawing.Point(114, 76)
        Me.txt_CutOT3_P1.Name = "txt_CutOT3_P1"
        Me.txt_CutOT3_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_P1.TabIndex = 10
        Me.txt_CutOT3_P1.Text = "0"
        '
        'txt_CutOT2_P1
        '
        Me.txt_CutOT2_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_P1.Location = New System.Drawing.Point(114, 52)
        Me.txt_CutOT2_P1.Name = "txt_CutOT2_P1"
        Me.txt_CutOT2_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_P1.TabIndex = 7
        Me.txt_CutOT2_P1.Text = "0"
        '
        'txt_CutOT1_P1
        '
        Me.txt_CutOT1_P1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_P1.Location = New System.Drawing.Point(114, 28)
        Me.txt_CutOT1_P1.Name = "txt_CutOT1_P1"
        Me.txt_CutOT1_P1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_P1.TabIndex = 4
        Me.txt_CutOT1_P1.Text = "0"
        '
        'ck_ProcessOTAll
        '
        Me.ck_ProcessOTAll.AutoSize = True
        Me.ck_ProcessOTAll.BackColor = System.Drawing.Color.Transparent
        Me.ck_ProcessOTAll.Location = New System.Drawing.Point(24, 9)
        Me.ck_ProcessOTAll.Name = "ck_ProcessOTAll"
        Me.ck_ProcessOTAll.Size = New System.Drawing.Size(373, 17)
        Me.ck_ProcessOTAll.TabIndex = 30
        Me.ck_ProcessOTAll.Text = "การประมวลผลส่งระบบเงินเดือนไม่ต้องการแยกโอที วันหยุดออกจากวันปกติ"
        Me.ck_ProcessOTAll.UseVisualStyleBackColor = False
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Location = New System.Drawing.Point(398, 386)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(184, 24)
        Me.Label115.TabIndex = 29
        Me.Label115.Text = "นาที จะคิดเงินเป็น ตาม ชม ของแต่ละคน"
        Me.Label115.Visible = False
        '
        'txtOTOver
        '
        Me.txtOTOver.BackColor = System.Drawing.Color.White
        Me.txtOTOver.Location = New System.Drawing.Point(350, 386)
        Me.txtOTOver.Name = "txtOTOver"
        Me.txtOTOver.Size = New System.Drawing.Size(40, 20)
        Me.txtOTOver.TabIndex = 28
        Me.txtOTOver.Text = "0"
        Me.txtOTOver.Visible = False
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Location = New System.Drawing.Point(72, 386)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(256, 24)
        Me.Label114.TabIndex = 2
        Me.Label114.Text = "เงือนไข การคิดโอทีพิเศษ ถ้า โอทีรวมในแต่ละวัน น้อยกว่า"
        Me.Label114.Visible = False
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.CKNoCut_HD)
        Me.GroupBox13.Controls.Add(Me.CKNoCut_N)
        Me.GroupBox13.Controls.Add(Me.CKNoCut_H)
        Me.GroupBox13.Controls.Add(Me.Button1)
        Me.GroupBox13.Controls.Add(Me.Label119)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT12_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT12_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT12_D1)
        Me.GroupBox13.Controls.Add(Me.Label118)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT11_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT11_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT11_D1)
        Me.GroupBox13.Controls.Add(Me.Label117)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT10_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT10_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT10_D1)
        Me.GroupBox13.Controls.Add(Me.Label116)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT9_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT9_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT9_D1)
        Me.GroupBox13.Controls.Add(Me.Label106)
        Me.GroupBox13.Controls.Add(Me.Label107)
        Me.GroupBox13.Controls.Add(Me.Label108)
        Me.GroupBox13.Controls.Add(Me.Label109)
        Me.GroupBox13.Controls.Add(Me.Label110)
        Me.GroupBox13.Controls.Add(Me.Label111)
        Me.GroupBox13.Controls.Add(Me.Label112)
        Me.GroupBox13.Controls.Add(Me.Label113)
        Me.GroupBox13.Controls.Add(Me.ckb_ck_CutOT)
        Me.GroupBox13.Controls.Add(Me.rdb_Ck_CutAllTimeOT2)
        Me.GroupBox13.Controls.Add(Me.rdb_Ck_CutAllTimeOT)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT8_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT7_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT6_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT5_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT8_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT7_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT6_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT5_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT8_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT7_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT6_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT5_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D1)
        Me.GroupBox13.Location = New System.Drawing.Point(25, 64)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(296, 320)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "ปัดเศษเวลาโอที / วัน"
        '
        'CKNoCut_HD
        '
        Me.CKNoCut_HD.Location = New System.Drawing.Point(16, 240)
        Me.CKNoCut_HD.Name = "CKNoCut_HD"
        Me.CKNoCut_HD.Size = New System.Drawing.Size(88, 32)
        Me.CKNoCut_HD.TabIndex = 176
        Me.CKNoCut_HD.Text = "ไม่ปัดวันหยุดประจำปี"
        Me.CKNoCut_HD.Visible = False
        '
        'CKNoCut_N
        '
        Me.CKNoCut_N.Location = New System.Drawing.Point(16, 190)
        Me.CKNoCut_N.Name = "CKNoCut_N"
        Me.CKNoCut_N.Size = New System.Drawing.Size(88, 26)
        Me.CKNoCut_N.TabIndex = 175
        Me.CKNoCut_N.Text = "ไม่ปัดวันปกติ"
        Me.CKNoCut_N.Visible = False
        '
        'CKNoCut_H
        '
        Me.CKNoCut_H.Location = New System.Drawing.Point(16, 216)
        Me.CKNoCut_H.Name = "CKNoCut_H"
        Me.CKNoCut_H.Size = New System.Drawing.Size(88, 24)
        Me.CKNoCut_H.TabIndex = 174
        Me.CKNoCut_H.Text = "ไม่ปัดวันหยุด"
        Me.CKNoCut_H.Visible = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(16, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 32)
        Me.Button1.TabIndex = 173
        Me.Button1.Text = "กำหนดปัดเวลาโอที/เวร (+)"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label119.Location = New System.Drawing.Point(216, 288)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(16, 16)
        Me.Label119.TabIndex = 172
        Me.Label119.Text = "="
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT12_D3
        '
        Me.txt_CutOT12_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_D3.Location = New System.Drawing.Point(240, 288)
        Me.txt_CutOT12_D3.Name = "txt_CutOT12_D3"
        Me.txt_CutOT12_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT12_D3.TabIndex = 171
        Me.txt_CutOT12_D3.Text = "0"
        '
        'txt_CutOT12_D2
        '
        Me.txt_CutOT12_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_D2.Location = New System.Drawing.Point(168, 288)
        Me.txt_CutOT12_D2.Name = "txt_CutOT12_D2"
        Me.txt_CutOT12_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT12_D2.TabIndex = 170
        Me.txt_CutOT12_D2.Text = "0"
        '
        'txt_CutOT12_D1
        '
        Me.txt_CutOT12_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_D1.Location = New System.Drawing.Point(112, 288)
        Me.txt_CutOT12_D1.Name = "txt_CutOT12_D1"
        Me.txt_CutOT12_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT12_D1.TabIndex = 169
        Me.txt_CutOT12_D1.Text = "0"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
    End Sub
End Class
