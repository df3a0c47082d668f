Partial Class frmDiligent
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiligent))
        Dim GridEXLayout17 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccMonth.Location = New System.Drawing.Point(88, 30)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(88, 20)
        Me.mccMonth.TabIndex = 39
        Me.mccMonth.ValueMember = "ID"
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.CustomFormat
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.Location = New System.Drawing.Point(16, 30)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(64, 20)
        Me.ccmYear.TabIndex = 38
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmPeriod.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ccmPeriod.Location = New System.Drawing.Point(184, 30)
        Me.ccmPeriod.Name = "ccmPeriod"
        Me.ccmPeriod.Size = New System.Drawing.Size(56, 21)
        Me.ccmPeriod.TabIndex = 43
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(16, 56)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 48)
        Me.Button2.TabIndex = 45
        Me.Button2.Text = "กำหนดกลุ่มเบี้ยขยัน"
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(16, 112)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(224, 48)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "ประมวลผลเบี้ยขยัน"
        Me.Label10.Location = New System.Drawing.Point(88, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 16)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "เดือน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(24, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 16)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "ปี"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(192, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "งวด"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(16, 168)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 48)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "โอนเบี้ยขยันเข้ารายการได้  (ส่งเงินเดือน)"
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.ContextMenu = Me.ContextMenu1
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout17.LayoutString = resources.GetString("GridEXLayout17.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout17
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexPerson.Location = New System.Drawing.Point(280, 12)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(659, 618)
        Me.gexPerson.TabIndex = 21
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4})
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ตรวจสอบข้อมูล"
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "กำหนดวันที่ตรวจสอบ"
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Export Excel  (เฉพาะที่ได้)"
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "Export Excel  (ทั้งหมด)"
        Me.TabPage2.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(947, 637)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ตั้งค่าเบี้ยขยัน"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel2.Controls.Add(Me.GridEX1)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(947, 637)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 1
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.GroupBox16)
        Me.GroupBox2.Controls.Add(Me.GroupBox17)
        Me.GroupBox2.Controls.Add(Me.GroupBox18)
        Me.GroupBox2.Controls.Add(Me.GroupBox21)
        Me.GroupBox2.Controls.Add(Me.GroupBox20)
        Me.GroupBox2.Controls.Add(Me.GroupBox15)
        Me.GroupBox2.Controls.Add(Me.GroupBox12)
        Me.GroupBox2.Controls.Add(Me.GroupBox19)
        Me.GroupBox2.Controls.Add(Me.CK_reduceLevel)
        Me.GroupBox2.Controls.Add(Me.GroupBox11)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.TXT_DiligentName)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.GroupBox14)
        Me.GroupBox2.Location = New System.Drawing.Point(168, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(771, 623)
        Me.GroupBox2.TabIndex = 267
        Me.GroupBox2.TabStop = False
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.LavenderBlush
        Me.GroupBox21.Controls.Add(Me.Label176)
        Me.GroupBox21.Controls.Add(Me.Label186)
        Me.GroupBox21.Controls.Add(Me.TextBox2)
        Me.GroupBox21.Controls.Add(Me.Label188)
        Me.GroupBox21.Location = New System.Drawing.Point(261, 444)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(507, 75)
        Me.GroupBox21.TabIndex = 72
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "เงื่อนไข "
        Me.GroupBox21.Visible = False
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.ForeColor = System.Drawing.Color.Red
        Me.Label176.Location = New System.Drawing.Point(14, 50)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(278, 13)
        Me.Label176.TabIndex = 28
        Me.Label176.Text = "มีการลาตัวที่หักเบี้ยขัน 2 ครั้งคิดไป จะไม่ได้รับเงินเบี้ยขยัน"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(255, 24)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(26, 13)
        Me.Label186.TabIndex = 25
        Me.Label186.Text = "บาท"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(189, 21)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(57, 20)
        Me.TextBox2.TabIndex = 12
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(15, 24)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(147, 13)
        Me.Label188.TabIndex = 11
        Me.Label188.Text = "มีการลาตัวที่หักเบี้ยขยัน 1 ครั้ง"
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox20.Controls.Add(Me.Label172)
        Me.GroupBox20.Controls.Add(Me.Label173)
        Me.GroupBox20.Controls.Add(Me.Label178)
        Me.GroupBox20.Controls.Add(Me.txtroyal)
        Me.GroupBox20.Controls.Add(Me.Label182)
        Me.GroupBox20.Location = New System.Drawing.Point(132, 413)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(633, 114)
        Me.GroupBox20.TabIndex = 71
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "เงื่อนไข  ลาป่วย(02), ลากิจ (ไม่ได้รับค่าจ้าง)(04),  ลาทำหมัน(05), ลาระดมพล(08)" & _
            ", ลาป่วยเกิน(09),ลากิจ(10) ,  ลากิจเกิน(11)"
        Me.GroupBox20.Visible = False
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.ForeColor = System.Drawing.Color.Red
        Me.Label172.Location = New System.Drawing.Point(17, 66)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(243, 13)
        Me.Label172.TabIndex = 28
        Me.Label172.Text = "ลาตั้งแต่ 2.30 ชั่วโมงเป็นต้นไป จะไม่ได้รับเบี้ยขยัน"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(12, 19)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(302, 13)
        Me.Label173.TabIndex = 27
        Me.Label173.Text = "การลาใน 1 เดือน ถ้าน้อยกว่าหรือเท่ากับ 2 ชม. ยังได้รับเบี้ยขยัน"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(402, 42)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(26, 13)
        Me.Label178.TabIndex = 25
        Me.Label178.Text = "บาท"
        '
        'txtroyal
        '
        Me.txtroyal.Location = New System.Drawing.Point(335, 34)
        Me.txtroyal.Name = "txtroyal"
        Me.txtroyal.Size = New System.Drawing.Size(57, 20)
        Me.txtroyal.TabIndex = 12
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(10, 42)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(240, 13)
        Me.Label182.TabIndex = 11
        Me.Label182.Text = " ลา 2 ชั่วโมง แต่ไม่เกิน 2.30 ชั่วโมง ได้รับเบี้ยขยัน"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.txt_J7)
        Me.GroupBox15.Controls.Add(Me.txt_J6)
        Me.GroupBox15.Controls.Add(Me.Label157)
        Me.GroupBox15.Controls.Add(Me.Label156)
        Me.GroupBox15.Controls.Add(Me.Label155)
        Me.GroupBox15.Controls.Add(Me.Label154)
        Me.GroupBox15.Controls.Add(Me.Label153)
        Me.GroupBox15.Controls.Add(Me.Label150)
        Me.GroupBox15.Controls.Add(Me.Label148)
        Me.GroupBox15.Controls.Add(Me.Label152)
        Me.GroupBox15.Controls.Add(Me.txt_J5)
        Me.GroupBox15.Controls.Add(Me.Label151)
        Me.GroupBox15.Controls.Add(Me.txt_J4)
        Me.GroupBox15.Controls.Add(Me.Label149)
        Me.GroupBox15.Controls.Add(Me.Label146)
        Me.GroupBox15.Controls.Add(Me.txt_J3)
        Me.GroupBox15.Controls.Add(Me.Label147)
        Me.GroupBox15.Controls.Add(Me.Label122)
        Me.GroupBox15.Controls.Add(Me.txt_J2)
        Me.GroupBox15.Controls.Add(Me.Label126)
        Me.GroupBox15.Controls.Add(Me.Label167)
        Me.GroupBox15.Controls.Add(Me.txt_J1)
        Me.GroupBox15.Controls.Add(Me.Label168)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 394)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(507, 154)
        Me.GroupBox15.TabIndex = 66
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "เงื่อนไข"
        Me.GroupBox15.Visible = False
        '
        'txt_J7
        '
        Me.txt_J7.Location = New System.Drawing.Point(462, 105)
        Me.txt_J7.Name = "txt_J7"
        Me.txt_J7.Size = New System.Drawing.Size(39, 20)
        Me.txt_J7.TabIndex = 29
        '
        'txt_J6
        '
        Me.txt_J6.Location = New System.Drawing.Point(462, 82)
        Me.txt_J6.Name = "txt_J6"
        Me.txt_J6.Size = New System.Drawing.Size(39, 20)
        Me.txt_J6.TabIndex = 28
        Me.txt_J6.Visible = False
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(432, 108)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(26, 13)
        Me.Label157.TabIndex = 27
        Me.Label157.Text = "บาท"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(432, 86)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(26, 13)
        Me.Label156.TabIndex = 26
        Me.Label156.Text = "บาท"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(431, 63)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(26, 13)
        Me.Label155.TabIndex = 25
        Me.Label155.Text = "บาท"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(326, 132)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(140, 13)
        Me.Label154.TabIndex = 24
        Me.Label154.Text = "4 ครั้งขึ้นไปไม่ได้รับเบี้ยขยัน"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(326, 108)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(37, 13)
        Me.Label153.TabIndex = 23
        Me.Label153.Text = "3. ครั้ง"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(326, 86)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(37, 13)
        Me.Label150.TabIndex = 22
        Me.Label150.Text = "2. ครั้ง"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(326, 63)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(37, 13)
        Me.Label148.TabIndex = 21
        Me.Label148.Text = "1. ครั้ง"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(38, 132)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(174, 13)
        Me.Label152.TabIndex = 20
        Me.Label152.Text = "6. พนักงานลางานเกิน 3 วัน = 4 ครั้ง"
        '
        'txt_J5
        '
        Me.txt_J5.Location = New System.Drawing.Point(383, 105)
        Me.txt_J5.Name = "txt_J5"
        Me.txt_J5.Size = New System.Drawing.Size(39, 20)
        Me.txt_J5.TabIndex = 18
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(39, 108)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(166, 13)
        Me.Label151.TabIndex = 17
        Me.Label151.Text = "5. พนักงานลางาน <= 3 วัน =3 ครั้ง"
        '
        'txt_J4
        '
        Me.txt_J4.Location = New System.Drawing.Point(383, 82)
        Me.txt_J4.Name = "txt_J4"
        Me.txt_J4.Size = New System.Drawing.Size(39, 20)
        Me.txt_J4.TabIndex = 15
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(39, 86)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(166, 13)
        Me.Label149.TabIndex = 14
        Me.Label149.Text = "4. พนักงานลางาน <= 2 วัน =2 ครั้ง"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(318, 42)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(77, 13)
        Me.Label146.TabIndex = 13
        Me.Label146.Text = "รวมจำนวนครั้ง"
        '
        'txt_J3
        '
        Me.txt_J3.Location = New System.Drawing.Point(383, 60)
        Me.txt_J3.Name = "txt_J3"
        Me.txt_J3.Size = New System.Drawing.Size(39, 20)
        Me.txt_J3.TabIndex = 12
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(39, 63)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(166, 13)
        Me.Label147.TabIndex = 11
        Me.Label147.Text = "3. พนักงานลางาน <= 1 วัน =1 ครั้ง"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(295, 20)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(116, 13)
        Me.Label122.TabIndex = 10
        Me.Label122.Text = " ครั้ง จะนับทุกครั้งที่เกิน"
        '
        'txt_J2
        '
        Me.txt_J2.Location = New System.Drawing.Point(247, 13)
        Me.txt_J2.Name = "txt_J2"
        Me.txt_J2.Size = New System.Drawing.Size(39, 20)
        Me.txt_J2.TabIndex = 9
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(40, 42)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(149, 13)
        Me.Label126.TabIndex = 8
        Me.Label126.Text = "2. สายเกิน ข้อที่ 1 จะนับทุกครั้ง"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(167, 20)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(82, 13)
        Me.Label167.TabIndex = 7
        Me.Label167.Text = "นาที /ครั้ง เกิน  "
        '
        'txt_J1
        '
        Me.txt_J1.Location = New System.Drawing.Point(122, 13)
        Me.txt_J1.Name = "txt_J1"
        Me.txt_J1.Size = New System.Drawing.Size(39, 20)
        Me.txt_J1.TabIndex = 6
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(40, 20)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(70, 13)
        Me.Label168.TabIndex = 3
        Me.Label168.Text = "1. สายไม่เกิน"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label101)
        Me.GroupBox12.Controls.Add(Me.Label100)
        Me.GroupBox12.Controls.Add(Me.txtGarriVex4)
        Me.GroupBox12.Controls.Add(Me.Label98)
        Me.GroupBox12.Controls.Add(Me.txtGarriVex3)
        Me.GroupBox12.Controls.Add(Me.Label99)
        Me.GroupBox12.Controls.Add(Me.Label96)
        Me.GroupBox12.Controls.Add(Me.txtGarriVex2)
        Me.GroupBox12.Controls.Add(Me.Label97)
        Me.GroupBox12.Controls.Add(Me.Label94)
        Me.GroupBox12.Controls.Add(Me.txtGarriVex1)
        Me.GroupBox12.Controls.Add(Me.Label95)
        Me.GroupBox12.Location = New System.Drawing.Point(7, 390)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(586, 88)
        Me.GroupBox12.TabIndex = 43
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "ลาที่ตัด % จากการได้รับเงิน (นับครั้ง/วัน)"
        Me.GroupBox12.Visible = False
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(407, 24)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(67, 13)
        Me.Label101.TabIndex = 19
        Me.Label101.Text = "Ex. 01,02,05"
        Me.Label101.Visible = False
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(225, 24)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(83, 13)
        Me.Label100.TabIndex = 18
        Me.Label100.Text = "รหัสลาที่นำมาคิด"
        Me.Label100.Visible = False
        '
        'txtGarriVex4
        '
        Me.txtGarriVex4.Location = New System.Drawing.Point(328, 17)
        Me.txtGarriVex4.Name = "txtGarriVex4"
        Me.txtGarriVex4.Size = New System.Drawing.Size(73, 20)
        Me.txtGarriVex4.TabIndex = 17
        Me.txtGarriVex4.Visible = False
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(130, 64)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(15, 13)
        Me.Label98.TabIndex = 16
        Me.Label98.Text = "%"
        '
        'txtGarriVex3
        '
        Me.txtGarriVex3.Location = New System.Drawing.Point(88, 61)
        Me.txtGarriVex3.Name = "txtGarriVex3"
        Me.txtGarriVex3.Size = New System.Drawing.Size(39, 20)
        Me.txtGarriVex3.TabIndex = 15
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(14, 65)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(61, 13)
        Me.Label99.TabIndex = 14
        Me.Label99.Text = "ครั้งที่  3 ตัด"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(130, 42)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(15, 13)
        Me.Label96.TabIndex = 13
        Me.Label96.Text = "%"
        '
        'txtGarriVex2
        '
        Me.txtGarriVex2.Location = New System.Drawing.Point(88, 39)
        Me.txtGarriVex2.Name = "txtGarriVex2"
        Me.txtGarriVex2.Size = New System.Drawing.Size(39, 20)
        Me.txtGarriVex2.TabIndex = 12
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(14, 43)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(61, 13)
        Me.Label97.TabIndex = 11
        Me.Label97.Text = "ครั้งที่  2 ตัด"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(130, 20)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(15, 13)
        Me.Label94.TabIndex = 10
        Me.Label94.Text = "%"
        '
        'txtGarriVex1
        '
        Me.txtGarriVex1.Location = New System.Drawing.Point(88, 17)
        Me.txtGarriVex1.Name = "txtGarriVex1"
        Me.txtGarriVex1.Size = New System.Drawing.Size(39, 20)
        Me.txtGarriVex1.TabIndex = 9
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(14, 21)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(61, 13)
        Me.Label95.TabIndex = 8
        Me.Label95.Text = "ครั้งที่  1 ตัด"
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.MistyRose
        Me.GroupBox19.Controls.Add(Me.lan2)
        Me.GroupBox19.Controls.Add(Me.lan1)
        Me.GroupBox19.Controls.Add(Me.Label174)
        Me.GroupBox19.Controls.Add(Me.Label175)
        Me.GroupBox19.Controls.Add(Me.lan4)
        Me.GroupBox19.Controls.Add(Me.lan3)
        Me.GroupBox19.Location = New System.Drawing.Point(160, 435)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(310, 71)
        Me.GroupBox19.TabIndex = 70
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "เงื่อนไข  เพิ่มเติม"
        Me.GroupBox19.Visible = False
        '
        'lan2
        '
        Me.lan2.AutoSize = True
        Me.lan2.Location = New System.Drawing.Point(13, 40)
        Me.lan2.Name = "lan2"
        Me.lan2.Size = New System.Drawing.Size(118, 17)
        Me.lan2.TabIndex = 63
        Me.lan2.Text = "ใบเตือนทางวินัย >="
        '
        'lan1
        '
        Me.lan1.AutoSize = True
        Me.lan1.Location = New System.Drawing.Point(13, 19)
        Me.lan1.Name = "lan1"
        Me.lan1.Size = New System.Drawing.Size(150, 17)
        Me.lan1.TabIndex = 62
        Me.lan1.Text = "วันทำงาน + วันหยุดโอที >="
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(242, 42)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(20, 13)
        Me.Label174.TabIndex = 26
        Me.Label174.Text = "ใบ"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(241, 19)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(21, 13)
        Me.Label175.TabIndex = 25
        Me.Label175.Text = "วัน"
        '
        'lan4
        '
        Me.lan4.Location = New System.Drawing.Point(175, 38)
        Me.lan4.Name = "lan4"
        Me.lan4.Size = New System.Drawing.Size(57, 20)
        Me.lan4.TabIndex = 15
        '
        'lan3
        '
        Me.lan3.Location = New System.Drawing.Point(175, 16)
        Me.lan3.Name = "lan3"
        Me.lan3.Size = New System.Drawing.Size(57, 20)
        Me.lan3.TabIndex = 12
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox18.Controls.Add(Me.Label171)
        Me.GroupBox18.Controls.Add(Me.Label163)
        Me.GroupBox18.Controls.Add(Me.Label164)
        Me.GroupBox18.Controls.Add(Me.Label165)
        Me.GroupBox18.Controls.Add(Me.txt_Li2)
        Me.GroupBox18.Controls.Add(Me.Label177)
        Me.GroupBox18.Controls.Add(Me.txt_Li1)
        Me.GroupBox18.Controls.Add(Me.Label179)
        Me.GroupBox18.Location = New System.Drawing.Point(132, 510)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(507, 114)
        Me.GroupBox18.TabIndex = 69
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "เงื่อนไข (อัตราเปลี่ยนแปลง)"
        Me.GroupBox18.Visible = False
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.ForeColor = System.Drawing.Color.Red
        Me.Label171.Location = New System.Drawing.Point(10, 91)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(319, 13)
        Me.Label171.TabIndex = 28
        Me.Label171.Text = "กรณีพนักงานได้ระดับ 12 ได้เงินเพิ่ม ในเดือนต่อไปจะเริ่ม ที่ระดับ 1"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(12, 19)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(193, 13)
        Me.Label163.TabIndex = 27
        Me.Label163.Text = "เฉพาะ เดือน กุมภาพันธ์ เดือน สิงหาคม  "
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(403, 65)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(26, 13)
        Me.Label164.TabIndex = 26
        Me.Label164.Text = "บาท"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(402, 42)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(26, 13)
        Me.Label165.TabIndex = 25
        Me.Label165.Text = "บาท"
        '
        'txt_Li2
        '
        Me.txt_Li2.Location = New System.Drawing.Point(336, 61)
        Me.txt_Li2.Name = "txt_Li2"
        Me.txt_Li2.Size = New System.Drawing.Size(57, 20)
        Me.txt_Li2.TabIndex = 15
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(10, 65)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(207, 13)
        Me.Label177.TabIndex = 14
        Me.Label177.Text = "กรณีพนักงานได้ระดับ 12 ขึ้นไป ได้เงินเพิ่ม"
        '
        'txt_Li1
        '
        Me.txt_Li1.Location = New System.Drawing.Point(336, 39)
        Me.txt_Li1.Name = "txt_Li1"
        Me.txt_Li1.Size = New System.Drawing.Size(57, 20)
        Me.txt_Li1.TabIndex = 12
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(10, 42)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(186, 13)
        Me.Label179.TabIndex = 11
        Me.Label179.Text = "กรณีพนักงานได้ระดับ 6-11 ได้เงินเพิ่ม"
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.AntiqueWhite
        Me.GroupBox17.Controls.Add(Me.Button16)
        Me.GroupBox17.Controls.Add(Me.Label162)
        Me.GroupBox17.Controls.Add(Me.txtBrilanixG2)
        Me.GroupBox17.Controls.Add(Me.Label166)
        Me.GroupBox17.Controls.Add(Me.Label169)
        Me.GroupBox17.Controls.Add(Me.txtBrilanixG1)
        Me.GroupBox17.Controls.Add(Me.Label170)
        Me.GroupBox17.Location = New System.Drawing.Point(78, 507)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(335, 107)
        Me.GroupBox17.TabIndex = 68
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "เงื่อนไข  (ข้อมูลจากการบันทึกประวัติทางวินัย)"
        Me.GroupBox17.Visible = False
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(113, 70)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(140, 33)
        Me.Button16.TabIndex = 133
        Me.Button16.Text = "ประเภทความประพฤติ"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(159, 54)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(78, 13)
        Me.Label162.TabIndex = 11
        Me.Label162.Text = "ไม่จ่ายเบี้ยขยัน"
        '
        'txtBrilanixG2
        '
        Me.txtBrilanixG2.Location = New System.Drawing.Point(114, 47)
        Me.txtBrilanixG2.Name = "txtBrilanixG2"
        Me.txtBrilanixG2.Size = New System.Drawing.Size(39, 20)
        Me.txtBrilanixG2.TabIndex = 10
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(18, 54)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(79, 13)
        Me.Label166.TabIndex = 9
        Me.Label166.Text = "ลืมบัตร  (02) >="
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(155, 26)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(78, 13)
        Me.Label169.TabIndex = 7
        Me.Label169.Text = "ไม่จ่ายเบี้ยขยัน"
        '
        'txtBrilanixG1
        '
        Me.txtBrilanixG1.Location = New System.Drawing.Point(114, 23)
        Me.txtBrilanixG1.Name = "txtBrilanixG1"
        Me.txtBrilanixG1.Size = New System.Drawing.Size(39, 20)
        Me.txtBrilanixG1.TabIndex = 6
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(18, 27)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(86, 13)
        Me.Label170.TabIndex = 3
        Me.Label170.Text = "ลืมหมวก (01)  >="
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox16.Controls.Add(Me.Label160)
        Me.GroupBox16.Controls.Add(Me.txtAuto4)
        Me.GroupBox16.Controls.Add(Me.Label161)
        Me.GroupBox16.Controls.Add(Me.Label158)
        Me.GroupBox16.Controls.Add(Me.Label159)
        Me.GroupBox16.Controls.Add(Me.txtAuto2)
        Me.GroupBox16.Controls.Add(Me.txtAuto3)
        Me.GroupBox16.Controls.Add(Me.Label181)
        Me.GroupBox16.Controls.Add(Me.Label183)
        Me.GroupBox16.Controls.Add(Me.txtAuto1)
        Me.GroupBox16.Controls.Add(Me.Label184)
        Me.GroupBox16.Location = New System.Drawing.Point(92, 482)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(586, 110)
        Me.GroupBox16.TabIndex = 67
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "เงื่อนไข"
        Me.GroupBox16.Visible = False
        '
        'Label160
        '
        Me.Label160.BackColor = System.Drawing.Color.Transparent
        Me.Label160.Location = New System.Drawing.Point(360, 77)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(111, 23)
        Me.Label160.TabIndex = 103
        Me.Label160.Text = "บาท"
        '
        'txtAuto4
        '
        Me.txtAuto4.Location = New System.Drawing.Point(313, 76)
        Me.txtAuto4.Name = "txtAuto4"
        Me.txtAuto4.Size = New System.Drawing.Size(39, 20)
        Me.txtAuto4.TabIndex = 102
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(17, 80)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(149, 13)
        Me.Label161.TabIndex = 101
        Me.Label161.Text = "เลิกงานในเวลาปกติตามกะงาน"
        '
        'Label158
        '
        Me.Label158.BackColor = System.Drawing.Color.Transparent
        Me.Label158.Location = New System.Drawing.Point(361, 51)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(111, 23)
        Me.Label158.TabIndex = 100
        Me.Label158.Text = "บาท"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(360, 27)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(172, 13)
        Me.Label159.TabIndex = 43
        Me.Label159.Text = "บาท   มากกว่า ไม่ได้รับเงินเบี้ยขยัน"
        '
        'txtAuto2
        '
        Me.txtAuto2.Location = New System.Drawing.Point(315, 23)
        Me.txtAuto2.Name = "txtAuto2"
        Me.txtAuto2.Size = New System.Drawing.Size(39, 20)
        Me.txtAuto2.TabIndex = 42
        '
        'txtAuto3
        '
        Me.txtAuto3.Location = New System.Drawing.Point(314, 50)
        Me.txtAuto3.Name = "txtAuto3"
        Me.txtAuto3.Size = New System.Drawing.Size(39, 20)
        Me.txtAuto3.TabIndex = 15
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(18, 54)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(149, 13)
        Me.Label181.TabIndex = 9
        Me.Label181.Text = "เริ่มงานในเวลาปกติตามกะงาน"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(264, 26)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(45, 13)
        Me.Label183.TabIndex = 7
        Me.Label183.Text = "วัน  จ่าย"
        '
        'txtAuto1
        '
        Me.txtAuto1.Location = New System.Drawing.Point(222, 23)
        Me.txtAuto1.Name = "txtAuto1"
        Me.txtAuto1.Size = New System.Drawing.Size(39, 20)
        Me.txtAuto1.TabIndex = 6
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(18, 27)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(202, 13)
        Me.Label184.TabIndex = 3
        Me.Label184.Text = " ลาพักร้อน เเละ ลากิจ น้อยกว่า หรือเท่ากับ"
        '
        'CK_reduceLevel
        '
        Me.CK_reduceLevel.AutoSize = True
        Me.CK_reduceLevel.ForeColor = System.Drawing.Color.Red
        Me.CK_reduceLevel.Location = New System.Drawing.Point(25, 591)
        Me.CK_reduceLevel.Name = "CK_reduceLevel"
        Me.CK_reduceLevel.Size = New System.Drawing.Size(272, 17)
        Me.CK_reduceLevel.TabIndex = 64
        Me.CK_reduceLevel.Text = "ลดขั้นเบี้ยขยัน 1 ขั้นกรณีที่เดือนนั้น ไม่ได้รับเบี้ยขยัน"
        Me.CK_reduceLevel.Visible = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label93)
        Me.GroupBox11.Controls.Add(Me.Label91)
        Me.GroupBox11.Controls.Add(Me.S12)
        Me.GroupBox11.Controls.Add(Me.Label92)
        Me.GroupBox11.Controls.Add(Me.Label90)
        Me.GroupBox11.Controls.Add(Me.Label89)
        Me.GroupBox11.Controls.Add(Me.Label83)
        Me.GroupBox11.Controls.Add(Me.S11)
        Me.GroupBox11.Controls.Add(Me.Label88)
        Me.GroupBox11.Controls.Add(Me.S10)
        Me.GroupBox11.Controls.Add(Me.Label81)
        Me.GroupBox11.Controls.Add(Me.Label87)
        Me.GroupBox11.Controls.Add(Me.S9)
        Me.GroupBox11.Controls.Add(Me.Label86)
        Me.GroupBox11.Controls.Add(Me.Label80)
        Me.GroupBox11.Controls.Add(Me.S6)
        Me.GroupBox11.Controls.Add(Me.S8)
        Me.GroupBox11.Controls.Add(Me.Label82)
        Me.GroupBox11.Controls.Add(Me.S7)
        Me.GroupBox11.Controls.Add(Me.Label84)
        Me.GroupBox11.Controls.Add(Me.Label85)
        Me.GroupBox11.Controls.Add(Me.Label79)
        Me.GroupBox11.Controls.Add(Me.S3)
        Me.GroupBox11.Controls.Add(Me.Label73)
        Me.GroupBox11.Controls.Add(Me.S5)
        Me.GroupBox11.Controls.Add(Me.Label78)
        Me.GroupBox11.Controls.Add(Me.Label77)
        Me.GroupBox11.Controls.Add(Me.S2)
        Me.GroupBox11.Controls.Add(Me.Label74)
        Me.GroupBox11.Controls.Add(Me.S4)
        Me.GroupBox11.Controls.Add(Me.Label75)
        Me.GroupBox11.Controls.Add(Me.Label76)
        Me.GroupBox11.Controls.Add(Me.Label70)
        Me.GroupBox11.Controls.Add(Me.Label72)
        Me.GroupBox11.Controls.Add(Me.Label71)
        Me.GroupBox11.Controls.Add(Me.S1)
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Controls.Add(Me.Label68)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 484)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(586, 85)
        Me.GroupBox11.TabIndex = 42
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "เงื่อนไข"
        Me.GroupBox11.Visible = False
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(292, 96)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(100, 13)
        Me.Label93.TabIndex = 44
        Me.Label93.Text = "1.5  ขาดงานทุกกรณี"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(495, 78)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(25, 13)
        Me.Label91.TabIndex = 43
        Me.Label91.Text = "ครั้ง"
        '
        'S12
        '
        Me.S12.Location = New System.Drawing.Point(450, 70)
        Me.S12.Name = "S12"
        Me.S12.Size = New System.Drawing.Size(39, 20)
        Me.S12.TabIndex = 42
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(292, 77)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(146, 13)
        Me.Label92.TabIndex = 41
        Me.Label92.Text = "1.4  ขอลาสาย /  ออกก่อน เกิน"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(266, 204)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(25, 13)
        Me.Label90.TabIndex = 40
        Me.Label90.Text = "ครั้ง"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(41, 204)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(156, 13)
        Me.Label89.TabIndex = 39
        Me.Label89.Text = "2.3 ขอลาสาย /  ออกก่อน ไม่เกิน"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(270, 311)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(74, 13)
        Me.Label83.TabIndex = 38
        Me.Label83.Text = "รหัสการขอสาย"
        '
        'S11
        '
        Me.S11.Location = New System.Drawing.Point(370, 325)
        Me.S11.Name = "S11"
        Me.S11.Size = New System.Drawing.Size(39, 20)
        Me.S11.TabIndex = 37
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(270, 332)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(96, 13)
        Me.Label88.TabIndex = 36
        Me.Label88.Text = "รหัสการขอออกก่อน"
        '
        'S10
        '
        Me.S10.Location = New System.Drawing.Point(370, 304)
        Me.S10.Name = "S10"
        Me.S10.Size = New System.Drawing.Size(39, 20)
        Me.S10.TabIndex = 35
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(40, 290)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(181, 13)
        Me.Label81.TabIndex = 34
        Me.Label81.Text = "3.3 ไม่มีการบันทึกลาขอ สาย/ออกก่อน"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(132, 311)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(81, 13)
        Me.Label87.TabIndex = 33
        Me.Label87.Text = "รหัสการลาคลอด"
        '
        'S9
        '
        Me.S9.Location = New System.Drawing.Point(221, 325)
        Me.S9.Name = "S9"
        Me.S9.Size = New System.Drawing.Size(39, 20)
        Me.S9.TabIndex = 32
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(132, 332)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(75, 13)
        Me.Label86.TabIndex = 31
        Me.Label86.Text = "รหัสการลาป่วย"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(265, 226)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(26, 13)
        Me.Label80.TabIndex = 30
        Me.Label80.Text = "บาท"
        '
        'S6
        '
        Me.S6.Location = New System.Drawing.Point(223, 223)
        Me.S6.Name = "S6"
        Me.S6.Size = New System.Drawing.Size(39, 20)
        Me.S6.TabIndex = 29
        '
        'S8
        '
        Me.S8.Location = New System.Drawing.Point(221, 304)
        Me.S8.Name = "S8"
        Me.S8.Size = New System.Drawing.Size(39, 20)
        Me.S8.TabIndex = 27
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(40, 272)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(355, 13)
        Me.Label82.TabIndex = 26
        Me.Label82.Text = "3.2 กรณีลาป่วยและลาคลอด ไม่เกิน ข้อ 2.2  และต้องมีใบรับรองแพทย์ทุกรณี"
        '
        'S7
        '
        Me.S7.Location = New System.Drawing.Point(223, 199)
        Me.S7.Name = "S7"
        Me.S7.Size = New System.Drawing.Size(39, 20)
        Me.S7.TabIndex = 24
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(42, 251)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(139, 13)
        Me.Label84.TabIndex = 23
        Me.Label84.Text = "3.1 สายสะสมน้อยกว่า ข้อ 2.1"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(26, 226)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(128, 13)
        Me.Label85.TabIndex = 22
        Me.Label85.Text = "3. กรณีได้รับเงิน เบี้ยขยัน"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(265, 127)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(26, 13)

    End Sub
End Class
