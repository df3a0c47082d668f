Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiligent))
        Dim GridEX1_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        '
        'txt_F8
        '
        Me.txt_F8.Location = New System.Drawing.Point(400, 84)
        Me.txt_F8.Name = "txt_F8"
        Me.txt_F8.Size = New System.Drawing.Size(32, 20)
        Me.txt_F8.TabIndex = 29
        '
        'txt_F7
        '
        Me.txt_F7.Location = New System.Drawing.Point(368, 84)
        Me.txt_F7.Name = "txt_F7"
        Me.txt_F7.Size = New System.Drawing.Size(32, 20)
        Me.txt_F7.TabIndex = 27
        '
        'txt_FFP2
        '
        Me.txt_FFP2.Location = New System.Drawing.Point(416, 59)
        Me.txt_FFP2.Name = "txt_FFP2"
        Me.txt_FFP2.Size = New System.Drawing.Size(40, 20)
        Me.txt_FFP2.TabIndex = 9
        '
        'txt_F6
        '
        Me.txt_F6.Location = New System.Drawing.Point(336, 84)
        Me.txt_F6.Name = "txt_F6"
        Me.txt_F6.Size = New System.Drawing.Size(32, 20)
        Me.txt_F6.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(272, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "+  อัตราคงที่ % ของ แรง"
        '
        'txt_F5
        '
        Me.txt_F5.Location = New System.Drawing.Point(304, 84)
        Me.txt_F5.Name = "txt_F5"
        Me.txt_F5.Size = New System.Drawing.Size(32, 20)
        Me.txt_F5.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(456, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "%"
        '
        'txt_F1
        '
        Me.txt_F1.Location = New System.Drawing.Point(176, 84)
        Me.txt_F1.Name = "txt_F1"
        Me.txt_F1.Size = New System.Drawing.Size(32, 20)
        Me.txt_F1.TabIndex = 15
        '
        'txt_FFP1
        '
        Me.txt_FFP1.Location = New System.Drawing.Point(176, 59)
        Me.txt_FFP1.Name = "txt_FFP1"
        Me.txt_FFP1.Size = New System.Drawing.Size(40, 20)
        Me.txt_FFP1.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(224, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 24)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "%"
        '
        'txt_F4
        '
        Me.txt_F4.Location = New System.Drawing.Point(272, 84)
        Me.txt_F4.Name = "txt_F4"
        Me.txt_F4.Size = New System.Drawing.Size(32, 20)
        Me.txt_F4.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(224, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 24)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "บาท"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(224, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "บาท"
        '
        'txt_F3
        '
        Me.txt_F3.Location = New System.Drawing.Point(240, 84)
        Me.txt_F3.Name = "txt_F3"
        Me.txt_F3.Size = New System.Drawing.Size(32, 20)
        Me.txt_F3.TabIndex = 19
        '
        'txt_F2
        '
        Me.txt_F2.Location = New System.Drawing.Point(208, 84)
        Me.txt_F2.Name = "txt_F2"
        Me.txt_F2.Size = New System.Drawing.Size(32, 20)
        Me.txt_F2.TabIndex = 17
        '
        'rdb1
        '
        Me.rdb1.BackColor = System.Drawing.Color.Transparent
        Me.rdb1.Location = New System.Drawing.Point(8, 11)
        Me.rdb1.Name = "rdb1"
        Me.rdb1.Size = New System.Drawing.Size(120, 24)
        Me.rdb1.TabIndex = 0
        Me.rdb1.Text = "อัตราคงที่"
        Me.rdb1.UseVisualStyleBackColor = False
        '
        'rdb2
        '
        Me.rdb2.BackColor = System.Drawing.Color.Transparent
        Me.rdb2.Location = New System.Drawing.Point(8, 33)
        Me.rdb2.Name = "rdb2"
        Me.rdb2.Size = New System.Drawing.Size(248, 24)
        Me.rdb2.TabIndex = 6
        Me.rdb2.Text = "อัตราคงที่ % ของ แรง"
        Me.rdb2.UseVisualStyleBackColor = False
        '
        'TXT_DiligentName
        '
        Me.TXT_DiligentName.Location = New System.Drawing.Point(77, 12)
        Me.TXT_DiligentName.Name = "TXT_DiligentName"
        Me.TXT_DiligentName.Size = New System.Drawing.Size(219, 20)
        Me.TXT_DiligentName.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 24)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "ชื่อเบี้ยขยัน"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.XpGradientPanel10)
        Me.GroupBox14.Location = New System.Drawing.Point(7, 156)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(740, 373)
        Me.GroupBox14.TabIndex = 65
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "เงื่อนไขการการตัดเบี้ยขยัน"
        Me.GroupBox14.Visible = False
        '
        'XpGradientPanel10
        '
        Me.XpGradientPanel10.Controls.Add(Me.Label117)
        Me.XpGradientPanel10.Controls.Add(Me.Button15)
        Me.XpGradientPanel10.Controls.Add(Me.Behave_100Percent)
        Me.XpGradientPanel10.Controls.Add(Me.Label116)
        Me.XpGradientPanel10.Controls.Add(Me.Button13)
        Me.XpGradientPanel10.Controls.Add(Me.SU9)
        Me.XpGradientPanel10.Controls.Add(Me.Label145)
        Me.XpGradientPanel10.Controls.Add(Me.Label142)
        Me.XpGradientPanel10.Controls.Add(Me.Label141)
        Me.XpGradientPanel10.Controls.Add(Me.Label140)
        Me.XpGradientPanel10.Controls.Add(Me.Label139)
        Me.XpGradientPanel10.Controls.Add(Me.Label127)
        Me.XpGradientPanel10.Controls.Add(Me.Su14)
        Me.XpGradientPanel10.Controls.Add(Me.Label128)
        Me.XpGradientPanel10.Controls.Add(Me.Label129)
        Me.XpGradientPanel10.Controls.Add(Me.Su13)
        Me.XpGradientPanel10.Controls.Add(Me.Label130)
        Me.XpGradientPanel10.Controls.Add(Me.Label131)
        Me.XpGradientPanel10.Controls.Add(Me.Su12)
        Me.XpGradientPanel10.Controls.Add(Me.Label132)
        Me.XpGradientPanel10.Controls.Add(Me.Label137)
        Me.XpGradientPanel10.Controls.Add(Me.su11)
        Me.XpGradientPanel10.Controls.Add(Me.Label138)
        Me.XpGradientPanel10.Controls.Add(Me.Label120)
        Me.XpGradientPanel10.Controls.Add(Me.su10)
        Me.XpGradientPanel10.Controls.Add(Me.Label121)
        Me.XpGradientPanel10.Controls.Add(Me.Label118)
        Me.XpGradientPanel10.Controls.Add(Me.su8)
        Me.XpGradientPanel10.Controls.Add(Me.Label119)
        Me.XpGradientPanel10.Controls.Add(Me.Label114)
        Me.XpGradientPanel10.Controls.Add(Me.su7)
        Me.XpGradientPanel10.Controls.Add(Me.Label115)
        Me.XpGradientPanel10.Controls.Add(Me.Label113)
        Me.XpGradientPanel10.Controls.Add(Me.Label112)
        Me.XpGradientPanel10.Controls.Add(Me.Label110)
        Me.XpGradientPanel10.Controls.Add(Me.su6)
        Me.XpGradientPanel10.Controls.Add(Me.Label111)
        Me.XpGradientPanel10.Controls.Add(Me.Label143)
        Me.XpGradientPanel10.Controls.Add(Me.su5)
        Me.XpGradientPanel10.Controls.Add(Me.Label144)
        Me.XpGradientPanel10.Controls.Add(Me.su4)
        Me.XpGradientPanel10.Controls.Add(Me.Label123)
        Me.XpGradientPanel10.Controls.Add(Me.Label124)
        Me.XpGradientPanel10.Controls.Add(Me.Label125)
        Me.XpGradientPanel10.Controls.Add(Me.su3)
        Me.XpGradientPanel10.Controls.Add(Me.Label133)
        Me.XpGradientPanel10.Controls.Add(Me.su2)
        Me.XpGradientPanel10.Controls.Add(Me.Label134)
        Me.XpGradientPanel10.Controls.Add(Me.su1)
        Me.XpGradientPanel10.Controls.Add(Me.Label135)
        Me.XpGradientPanel10.Controls.Add(Me.Label136)
        Me.XpGradientPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel10.EndColor = System.Drawing.Color.Thistle
        Me.XpGradientPanel10.Location = New System.Drawing.Point(3, 16)
        Me.XpGradientPanel10.Name = "XpGradientPanel10"
        Me.XpGradientPanel10.Size = New System.Drawing.Size(734, 354)
        Me.XpGradientPanel10.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel10.TabIndex = 34
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Location = New System.Drawing.Point(301, 32)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(204, 13)
        Me.Label117.TabIndex = 455
        Me.Label117.Text = "9. กำหนดวันห้ามหยุด (คลังสินค้าและขนส่ง)"
        '
        'Button15
        '
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button15.Location = New System.Drawing.Point(700, 211)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(20, 20)
        Me.Button15.TabIndex = 454
        Me.Button15.Text = "..."
        '
        'Behave_100Percent
        '
        Me.Behave_100Percent.Location = New System.Drawing.Point(591, 211)
        Me.Behave_100Percent.Name = "Behave_100Percent"
        Me.Behave_100Percent.Size = New System.Drawing.Size(106, 20)
        Me.Behave_100Percent.TabIndex = 453
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.ForeColor = System.Drawing.Color.Red
        Me.Label116.Location = New System.Drawing.Point(300, 218)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(172, 13)
        Me.Label116.TabIndex = 133
        Me.Label116.Text = "17.หมายเลขใบเตือน หักเงินทั้งหมด"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(588, 14)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(101, 34)
        Me.Button13.TabIndex = 132
        Me.Button13.Text = "วันห้ามหยุด"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'SU9
        '
        Me.SU9.Location = New System.Drawing.Point(641, 54)
        Me.SU9.Name = "SU9"
        Me.SU9.Size = New System.Drawing.Size(48, 20)
        Me.SU9.TabIndex = 131
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.Location = New System.Drawing.Point(20, 235)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(129, 13)
        Me.Label145.TabIndex = 130
        Me.Label145.Text = "หมายเหตุ/เงื่อนไขการจ่าย"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        Me.Label142.ForeColor = System.Drawing.Color.Red
        Me.Label142.Location = New System.Drawing.Point(20, 288)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(432, 13)
        Me.Label142.TabIndex = 129
        Me.Label142.Text = "3. กรณีพนักงานลาออกไม่ถูกต้อง-พ้นสภาพ จะไม่ได้รับเบี้ยขยันในเดือนสุดท้ายของกา" & _
            "รทำงาน"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.Color.Transparent
        Me.Label141.ForeColor = System.Drawing.Color.Red
        Me.Label141.Location = New System.Drawing.Point(20, 270)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(321, 13)
        Me.Label141.TabIndex = 128
        Me.Label141.Text = "2. พนักงานต้องลาออกถูกต้องตามระเบียบบริษัทฯ จึงจะได้รับเบี้ยขยัน"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.BackColor = System.Drawing.Color.Transparent
        Me.Label140.ForeColor = System.Drawing.Color.Red
        Me.Label140.Location = New System.Drawing.Point(20, 252)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(447, 13)
        Me.Label140.TabIndex = 127
        Me.Label140.Text = "1. พนักงานที่จะได้รับเบี้ยขยัน จะต้องมีวันทำงานไม่ต่ำกว่า 22 วัน/เดือน นับรวมก" & _
            "ารลา ไม่หักเงิน"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        Me.Label139.ForeColor = System.Drawing.Color.Red
        Me.Label139.Location = New System.Drawing.Point(300, 193)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(287, 13)
        Me.Label139.TabIndex = 126
        Me.Label139.Text = "16.เข้าสายหรือกลับก่อนเวลาเกิน 7 ครั้ง/เดือน ตัดเงินทั้งหมด"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Location = New System.Drawing.Point(300, 172)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(199, 13)
        Me.Label127.TabIndex = 125
        Me.Label127.Text = "15.เข้าสายหรือกลับก่อนเวลา 7 ครั้ง/เดือน"
        '
        'Su14
        '
        Me.Su14.Location = New System.Drawing.Point(590, 172)
        Me.Su14.Name = "Su14"
        Me.Su14.Size = New System.Drawing.Size(48, 20)
        Me.Su14.TabIndex = 124
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Location = New System.Drawing.Point(693, 172)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(32, 23)
        Me.Label128.TabIndex = 123
        Me.Label128.Text = "บาท"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Location = New System.Drawing.Point(300, 149)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(199, 13)
        Me.Label129.TabIndex = 121
        Me.Label129.Text = "14.เข้าสายหรือกลับก่อนเวลา 6 ครั้ง/เดือน"
        '
        'Su13
        '
        Me.Su13.Location = New System.Drawing.Point(590, 149)
        Me.Su13.Name = "Su13"
        Me.Su13.Size = New System.Drawing.Size(48, 20)
        Me.Su13.TabIndex = 120
        '
        'Label130
        '
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Location = New System.Drawing.Point(693, 149)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(32, 23)
        Me.Label130.TabIndex = 119
        Me.Label130.Text = "บาท"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Location = New System.Drawing.Point(300, 125)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(199, 13)
        Me.Label131.TabIndex = 117
        Me.Label131.Text = "13.เข้าสายหรือกลับก่อนเวลา 5 ครั้ง/เดือน"
        '
        'Su12
        '
        Me.Su12.Location = New System.Drawing.Point(590, 125)
        Me.Su12.Name = "Su12"
        Me.Su12.Size = New System.Drawing.Size(48, 20)
        Me.Su12.TabIndex = 116
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Location = New System.Drawing.Point(693, 125)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(32, 23)
        Me.Label132.TabIndex = 115
        Me.Label132.Text = "บาท"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.BackColor = System.Drawing.Color.Transparent
        Me.Label137.Location = New System.Drawing.Point(300, 102)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(199, 13)
        Me.Label137.TabIndex = 113
        Me.Label137.Text = "12.เข้าสายหรือกลับก่อนเวลา 4 ครั้ง/เดือน"
        '
        'su11
        '
        Me.su11.Location = New System.Drawing.Point(590, 102)
        Me.su11.Name = "su11"
        Me.su11.Size = New System.Drawing.Size(48, 20)
        Me.su11.TabIndex = 112
        '
        'Label138
        '
        Me.Label138.BackColor = System.Drawing.Color.Transparent
        Me.Label138.Location = New System.Drawing.Point(693, 102)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(32, 23)
        Me.Label138.TabIndex = 111
        Me.Label138.Text = "บาท"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Location = New System.Drawing.Point(300, 79)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(199, 13)
        Me.Label120.TabIndex = 109
        Me.Label120.Text = "11.เข้าสายหรือกลับก่อนเวลา 3 ครั้ง/เดือน"
        '
        'su10
        '
        Me.su10.Location = New System.Drawing.Point(590, 79)
        Me.su10.Name = "su10"
        Me.su10.Size = New System.Drawing.Size(48, 20)
        Me.su10.TabIndex = 108
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Location = New System.Drawing.Point(693, 79)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(32, 23)
        Me.Label121.TabIndex = 107
        Me.Label121.Text = "บาท"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Location = New System.Drawing.Point(300, 55)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(281, 13)
        Me.Label118.TabIndex = 101
        Me.Label118.Text = "10.เข้าสายหรือออกก่อนเกิน 30 นาที/ครั้ง แต่ไม่ถึง 1 ชั่วโมง"
        '
        'su8
        '
        Me.su8.Location = New System.Drawing.Point(590, 54)
        Me.su8.Name = "su8"
        Me.su8.Size = New System.Drawing.Size(48, 20)
        Me.su8.TabIndex = 100
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Location = New System.Drawing.Point(693, 54)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(32, 23)
        Me.Label119.TabIndex = 99
        Me.Label119.Text = "บาท"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Location = New System.Drawing.Point(17, 151)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(65, 13)
        Me.Label114.TabIndex = 93
        Me.Label114.Text = "6.ลา พักร้อน"
        '
        'su7
        '
        Me.su7.Location = New System.Drawing.Point(223, 151)
        Me.su7.Name = "su7"
        Me.su7.Size = New System.Drawing.Size(48, 20)
        Me.su7.TabIndex = 92
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Location = New System.Drawing.Point(271, 151)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(32, 23)
        Me.Label115.TabIndex = 91
        Me.Label115.Text = "บาท"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.ForeColor = System.Drawing.Color.Red
        Me.Label113.Location = New System.Drawing.Point(16, 198)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(220, 13)
        Me.Label113.TabIndex = 88
        Me.Label113.Text = "8.วันห้ามหยุด (คลังสินค้าและขนส่ง)  ตัดทั้งหมด"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.ForeColor = System.Drawing.Color.Red
        Me.Label112.Location = New System.Drawing.Point(16, 176)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(102, 13)
        Me.Label112.TabIndex = 87
        Me.Label112.Text = "7.ขาดงาน ตัดทั้งหมด"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Location = New System.Drawing.Point(17, 127)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(54, 13)
        Me.Label110.TabIndex = 86
        Me.Label110.Text = "5.ลา Extra"
        '
        'su6
        '
        Me.su6.Location = New System.Drawing.Point(223, 127)
        Me.su6.Name = "su6"
        Me.su6.Size = New System.Drawing.Size(48, 20)
        Me.su6.TabIndex = 85
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Location = New System.Drawing.Point(271, 127)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(32, 23)
        Me.Label111.TabIndex = 84
        Me.Label111.Text = "บาท"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.BackColor = System.Drawing.Color.Transparent
        Me.Label143.Location = New System.Drawing.Point(16, 103)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(75, 13)
        Me.Label143.TabIndex = 82
        Me.Label143.Text = "4.ลากิจ หักเงิน"
        '
        'su5
        '
        Me.su5.Location = New System.Drawing.Point(222, 103)
        Me.su5.Name = "su5"
        Me.su5.Size = New System.Drawing.Size(48, 20)
        Me.su5.TabIndex = 81
        '
        'Label144
        '
        Me.Label144.BackColor = System.Drawing.Color.Transparent
        Me.Label144.Location = New System.Drawing.Point(270, 103)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(32, 23)
        Me.Label144.TabIndex = 80
        Me.Label144.Text = "บาท"
        '
        'su4
        '
        Me.su4.Location = New System.Drawing.Point(171, 103)
        Me.su4.Name = "su4"
        Me.su4.Size = New System.Drawing.Size(48, 20)
        Me.su4.TabIndex = 79
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Location = New System.Drawing.Point(16, 80)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(88, 13)
        Me.Label123.TabIndex = 51
        Me.Label123.Text = "3.ลากิจ ไม่หักเงิน"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Location = New System.Drawing.Point(16, 56)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(132, 13)
        Me.Label124.TabIndex = 50
        Me.Label124.Text = "2.ป่วย ไม่มีใบรับรองแพทย์"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Location = New System.Drawing.Point(16, 32)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(119, 13)
        Me.Label125.TabIndex = 49
        Me.Label125.Text = "1.ป่วย มีใบรับรองแพทย์"
        '
        'su3
        '
        Me.su3.Location = New System.Drawing.Point(222, 80)
        Me.su3.Name = "su3"
        Me.su3.Size = New System.Drawing.Size(48, 20)
        Me.su3.TabIndex = 31
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Location = New System.Drawing.Point(270, 80)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(32, 23)
        Me.Label133.TabIndex = 30
        Me.Label133.Text = "บาท"
        '
        'su2
        '
        Me.su2.Location = New System.Drawing.Point(222, 56)
        Me.su2.Name = "su2"
        Me.su2.Size = New System.Drawing.Size(48, 20)
        Me.su2.TabIndex = 27
        '
        'Label134
        '
        Me.Label134.BackColor = System.Drawing.Color.Transparent
        Me.Label134.Location = New System.Drawing.Point(270, 56)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(32, 23)
        Me.Label134.TabIndex = 26
        Me.Label134.Text = "บาท"
        '
        'su1
        '
        Me.su1.Location = New System.Drawing.Point(171, 56)
        Me.su1.Name = "su1"
        Me.su1.Size = New System.Drawing.Size(48, 20)
        Me.su1.TabIndex = 24
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.Color.Transparent
        Me.Label135.Location = New System.Drawing.Point(222, 8)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(42, 13)
        Me.Label135.TabIndex = 23
        Me.Label135.Text = "วันหยุด"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        Me.Label136.Location = New System.Drawing.Point(174, 8)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(42, 13)
        Me.Label136.TabIndex = 21
        Me.Label136.Text = "วันปกติ"
        '
        'GridEX1
        '
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        GridEX1_Layout_0.LayoutString = resources.GetString("GridEXLayout10.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEX1_Layout_0
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 8)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.RowFormatStyle.Blend = 0.7!
        Me.GridEX1.Size = New System.Drawing.Size(152, 618)
        Me.GridEX1.TabIndex = 266
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.XpGradientPanel5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(947, 637)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ค่าครองชีพ"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'XpGradientPanel5
        '
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox7)
        Me.XpGradientPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel5.EndColor = System.Drawing.Color.Orchid
        Me.XpGradientPanel5.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel5.Name = "XpGradientPanel5"
        Me.XpGradientPanel5.Size = New System.Drawing.Size(947, 637)
        Me.XpGradientPanel5.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel5.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.CT13)
        Me.GroupBox7.Controls.Add(Me.CT12)
        Me.GroupBox7.Controls.Add(Me.CT11)
        Me.GroupBox7.Controls.Add(Me.CT10)
        Me.GroupBox7.Controls.Add(Me.CT20)
        Me.GroupBox7.Controls.Add(Me.CT19)
        Me.GroupBox7.Controls.Add(Me.CT9)
        Me.GroupBox7.Controls.Add(Me.CT18)
        Me.GroupBox7.Controls.Add(Me.CT17)
        Me.GroupBox7.Controls.Add(Me.CT16)
        Me.GroupBox7.Controls.Add(Me.CT15)
        Me.GroupBox7.Controls.Add(Me.CT14)
        Me.GroupBox7.Controls.Add(Me.CT7)
        Me.GroupBox7.Controls.Add(Me.CT5)
        Me.GroupBox7.Controls.Add(Me.CT6)
        Me.GroupBox7.Controls.Add(Me.CT3)
        Me.GroupBox7.Controls.Add(Me.CT4)
        Me.GroupBox7.Controls.Add(Me.CT2)
        Me.GroupBox7.Controls.Add(Me.CT1)
        Me.GroupBox7.Controls.Add(Me.CT8)
        Me.GroupBox7.Location = New System.Drawing.Point(136, 72)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(424, 232)
        Me.GroupBox7.TabIndex = 42
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "เงื่อนไขการลาที่ไม่ได้รับค่าครองชีพ"
        '
        'CT13
        '
        Me.CT13.Location = New System.Drawing.Point(152, 80)
        Me.CT13.Name = "CT13"
        Me.CT13.Size = New System.Drawing.Size(128, 32)
        Me.CT13.TabIndex = 79
        Me.CT13.Text = "CheckBox15"
        '
        'CT12
        '
        Me.CT12.Location = New System.Drawing.Point(152, 56)
        Me.CT12.Name = "CT12"
        Me.CT12.Size = New System.Drawing.Size(128, 32)
        Me.CT12.TabIndex = 76
        Me.CT12.Text = "CheckBox16"
        '
        'CT11
        '
        Me.CT11.Location = New System.Drawing.Point(152, 32)
        Me.CT11.Name = "CT11"
        Me.CT11.Size = New System.Drawing.Size(128, 32)
        Me.CT11.TabIndex = 75
        Me.CT11.Text = "CheckBox17"
        '
        'CT10
        '
        Me.CT10.Location = New System.Drawing.Point(152, 8)
        Me.CT10.Name = "CT10"
        Me.CT10.Size = New System.Drawing.Size(128, 32)
        Me.CT10.TabIndex = 72
        Me.CT10.Text = "CheckBox18"
        '
        'CT20
        '
        Me.CT20.Location = New System.Drawing.Point(288, 200)
        Me.CT20.Name = "CT20"
        Me.CT20.Size = New System.Drawing.Size(128, 32)
        Me.CT20.TabIndex = 71
        Me.CT20.Text = "CheckBox19"
        '
        'CT19
        '
        Me.CT19.Location = New System.Drawing.Point(288, 176)
        Me.CT19.Name = "CT19"
        Me.CT19.Size = New System.Drawing.Size(128, 32)
        Me.CT19.TabIndex = 68
        Me.CT19.Text = "CheckBox20"
        '
        'CT9
        '
        Me.CT9.Location = New System.Drawing.Point(16, 200)
        Me.CT9.Name = "CT9"
        Me.CT9.Size = New System.Drawing.Size(128, 32)
        Me.CT9.TabIndex = 62
        Me.CT9.Text = "CheckBox9"
        '
        'CT18
        '
        Me.CT18.Location = New System.Drawing.Point(152, 200)
        Me.CT18.Name = "CT18"
        Me.CT18.Size = New System.Drawing.Size(128, 32)
        Me.CT18.TabIndex = 61
        Me.CT18.Text = "CheckBox10"
        '
        'CT17
        '
        Me.CT17.Location = New System.Drawing.Point(152, 176)
        Me.CT17.Name = "CT17"
        Me.CT17.Size = New System.Drawing.Size(128, 32)
        Me.CT17.TabIndex = 58
        Me.CT17.Text = "CheckBox11"
        '
        'CT16
        '
        Me.CT16.Location = New System.Drawing.Point(152, 152)
        Me.CT16.Name = "CT16"
        Me.CT16.Size = New System.Drawing.Size(128, 32)
        Me.CT16.TabIndex = 57
        Me.CT16.Text = "CheckBox12"
        '
        'CT15
        '
        Me.CT15.Location = New System.Drawing.Point(152, 128)
        Me.CT15.Name = "CT15"
        Me.CT15.Size = New System.Drawing.Size(128, 32)
        Me.CT15.TabIndex = 54
        Me.CT15.Text = "CheckBox13"
        '
        'CT14
        '
        Me.CT14.Location = New System.Drawing.Point(152, 104)
        Me.CT14.Name = "CT14"
        Me.CT14.Size = New System.Drawing.Size(128, 32)
        Me.CT14.TabIndex = 53
        Me.CT14.Text = "CheckBox14"
        '
        'CT7
        '
        Me.CT7.Location = New System.Drawing.Point(16, 152)
        Me.CT7.Name = "CT7"
        Me.CT7.Size = New System.Drawing.Size(128, 32)
        Me.CT7.TabIndex = 51
        Me.CT7.Text = "CheckBox7"
        '
        'CT5
        '
        Me.CT5.Location = New System.Drawing.Point(16, 104)
        Me.CT5.Name = "CT5"
        Me.CT5.Size = New System.Drawing.Size(128, 32)
        Me.CT5.TabIndex = 48
        Me.CT5.Text = "CheckBox5"
        '
        'CT6
        '
        Me.CT6.Location = New System.Drawing.Point(16, 128)
        Me.CT6.Name = "CT6"
        Me.CT6.Size = New System.Drawing.Size(128, 32)
        Me.CT6.TabIndex = 47
        Me.CT6.Text = "CheckBox6"
        '
        'CT3
        '
        Me.CT3.Location = New System.Drawing.Point(16, 56)
        Me.CT3.Name = "CT3"
        Me.CT3.Size = New System.Drawing.Size(128, 32)
        Me.CT3.TabIndex = 44
        Me.CT3.Text = "CheckBox3"
        '
        'CT4
        '
        Me.CT4.Location = New System.Drawing.Point(16, 80)
        Me.CT4.Name = "CT4"
        Me.CT4.Size = New System.Drawing.Size(128, 32)
        Me.CT4.TabIndex = 43
        Me.CT4.Text = "CheckBox4"
        '
        'CT2
        '
        Me.CT2.Location = New System.Drawing.Point(16, 32)
        Me.CT2.Name = "CT2"
        Me.CT2.Size = New System.Drawing.Size(128, 32)
        Me.CT2.TabIndex = 40
        Me.CT2.Text = "CheckBox2"
        '
        'CT1
        '
        Me.CT1.Location = New System.Drawing.Point(16, 8)
        Me.CT1.Name = "CT1"
        Me.CT1.Size = New System.Drawing.Size(128, 32)
        Me.CT1.TabIndex = 39
        Me.CT1.Text = "CheckBox1"
        '
        'CT8
        '
        Me.CT8.Location = New System.Drawing.Point(16, 176)
        Me.CT8.Name = "CT8"
        Me.CT8.Size = New System.Drawing.Size(128, 32)
        Me.CT8.TabIndex = 65
        Me.CT8.Text = "CheckBox8"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.XpGradientPanel6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(947, 637)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ค่า ซักผ้า / เบี้ยขยันวันหยุด"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'XpGradientPanel6
        '
        Me.XpGradientPanel6.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel6.Controls.Add(Me.Button8)
        Me.XpGradientPanel6.Controls.Add(Me.Button9)
        Me.XpGradientPanel6.Controls.Add(Me.Button7)
        Me.XpGradientPanel6.Controls.Add(Me.GroupBox9)
        Me.XpGradientPanel6.Controls.Add(Me.GroupBox8)
        Me.XpGradientPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel6.EndColor = System.Drawing.Color.Orchid
        Me.XpGradientPanel6.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel6.Name = "XpGradientPanel6"
        Me.XpGradientPanel6.Size = New System.Drawing.Size(947, 637)
        Me.XpGradientPanel6.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel6.TabIndex = 1
        '
        'GroupBox13
        '
        Me.GroupBox13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.Label108)
        Me.GroupBox13.Controls.Add(Me.Label109)
        Me.GroupBox13.Controls.Add(Me.Tj4)
        Me.GroupBox13.Controls.Add(Me.Label106)
        Me.GroupBox13.Controls.Add(Me.Label107)
        Me.GroupBox13.Controls.Add(Me.Tj3)
        Me.GroupBox13.Controls.Add(Me.Label105)
        Me.GroupBox13.Controls.Add(Me.Label102)
        Me.GroupBox13.Controls.Add(Me.Tj2)
        Me.GroupBox13.Controls.Add(Me.Tj1)
        Me.GroupBox13.Controls.Add(Me.Label103)
        Me.GroupBox13.Controls.Add(Me.Label104)
        Me.GroupBox13.Location = New System.Drawing.Point(16, 182)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(928, 139)
        Me.GroupBox13.TabIndex = 50
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Visible = False
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(8, 109)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(206, 13)
        Me.Label108.TabIndex = 16
        Me.Label108.Text = "ไม่เปลี่ยน กะ และวันหยุดประจำสัปดาห์เกิน"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(267, 109)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(25, 13)
        Me.Label109.TabIndex = 15
        Me.Label109.Text = "ครั้ง"
        '
        'Tj4
        '
        Me.Tj4.Location = New System.Drawing.Point(229, 106)
        Me.Tj4.Name = "Tj4"
        Me.Tj4.Size = New System.Drawing.Size(32, 20)
        Me.Tj4.TabIndex = 14
        Me.Tj4.Text = "5"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(8, 85)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(134, 13)
        Me.Label106.TabIndex = 13
        Me.Label106.Text = "ต้องมีวันทำงานปกติไม่น้อย "
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(267, 85)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(24, 13)
        Me.Label107.TabIndex = 12
        Me.Label107.Text = "วัน "
        '
        'Tj3
        '
        Me.Tj3.Location = New System.Drawing.Point(229, 82)
        Me.Tj3.Name = "Tj3"
        Me.Tj3.Size = New System.Drawing.Size(32, 20)
        Me.Tj3.TabIndex = 11
        Me.Tj3.Text = "20"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(8, 59)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(146, 13)
        Me.Label105.TabIndex = 10
        Me.Label105.Text = "ต้องมาทำงานก่อนเวลาเริ่มงาน"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(267, 59)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(27, 13)
        Me.Label102.TabIndex = 9
        Me.Label102.Text = "นาที"
        '
        'Tj2
        '
        Me.Tj2.Location = New System.Drawing.Point(229, 56)
        Me.Tj2.Name = "Tj2"
        Me.Tj2.Size = New System.Drawing.Size(32, 20)
        Me.Tj2.TabIndex = 8
        Me.Tj2.Text = "480"
        '
        'Tj1
        '
        Me.Tj1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tj1.Location = New System.Drawing.Point(231, 13)
        Me.Tj1.Name = "Tj1"
        Me.Tj1.Size = New System.Drawing.Size(691, 20)
        Me.Tj1.TabIndex = 6
        Me.Tj1.Text = "480"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(228, 36)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(49, 13)
        Me.Label103.TabIndex = 5
        Me.Label103.Text = "01,02,...."
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(8, 16)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(217, 13)
        Me.Label104.TabIndex = 0
        Me.Label104.Text = "กำหนดกะงานที่ต้องมาทำงานก่อนเวลาเริ่มงาน"
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(656, 288)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(104, 48)
        Me.Button8.TabIndex = 49
        Me.Button8.Text = "โอนค่าซักผ้าเข้ารายการได้  (ส่งเงินเดือน)"
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(656, 344)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(104, 48)
        Me.Button9.TabIndex = 48
        Me.Button9.Text = "โอนเบี้ยขยันวันหยุดพิเศษเข้ารายการได้  (ส่งเงินเดือน)"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(656, 104)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(104, 40)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "บันทึกการตั้งค่า"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.J4)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.Label31)
        Me.GroupBox9.Location = New System.Drawing.Point(16, 96)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(488, 80)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ค่าเบี้ยขยันวันหยุด"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(160, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(27, 13)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "นาที"
        '
        'J4
        '
        Me.J4.Location = New System.Drawing.Point(120, 40)
        Me.J4.Name = "J4"
        Me.J4.Size = New System.Drawing.Size(32, 20)
        Me.J4.TabIndex = 6
        Me.J4.Text = "480"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "และทําโอที "
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(415, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "ต้องได้ ค่าซักผ้า และเมื่อทำโอทีวันหยุด ในช่วงเวลาทำงาน และต้องทำงานครบ ชั่วโมง" & _
            "ปกติ"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.J3)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.J2)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.J1)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(736, 80)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "ค่าซักผ้า"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(264, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(389, 13)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "ไม่จําเป็นต้องเริ่ม วันต้นงวด แต่ให้อยู่ในงวดนั้นและอยู่ในเงื่อนไข วันทำงานข้างบน"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(240, 43)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(21, 13)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "วัน"
        '
        'J3
        '
        Me.J3.Location = New System.Drawing.Point(200, 43)
        Me.J3.Name = "J3"
        Me.J3.Size = New System.Drawing.Size(32, 20)
        Me.J3.TabIndex = 6
        Me.J3.Text = "10"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(427, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(21, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "วัน"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(112, 43)
        Me.Label21.Name = "Label21"
    End Sub

#End Region

End Class
