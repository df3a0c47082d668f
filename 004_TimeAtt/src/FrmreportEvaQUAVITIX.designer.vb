Partial Class FrmreportEvaQUAVITIX
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout13 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmreportEvaQUAVITIX))
        Dim GridEXLayout14 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout15 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout16 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout17 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout18 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TextBox29 = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.mccPosition = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.MultiColumnCombo3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.ccmMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.cmbYear = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Txtno = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.cry1 = New AxCrystal.AxCrystalReport
        Me.Label3 = New System.Windows.Forms.Label
        Me.MultiColumnCombo2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label15 = New System.Windows.Forms.Label
        Me.MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'GroupBox5
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Button16)
        Me.GroupBox5.Controls.Add(Me.Button15)
        Me.GroupBox5.Controls.Add(Me.Button13)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.Button12)
        Me.GroupBox5.Controls.Add(Me.Button10)
        Me.GroupBox5.Controls.Add(Me.Button8)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Button6)
        Me.GroupBox5.Controls.Add(Me.TextBox2)
        Me.GroupBox5.Controls.Add(Me.Button5)
        Me.GroupBox5.Controls.Add(Me.GroupBox1)
        Me.GroupBox5.Controls.Add(Me.CheckBox2)
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.Button3)
        Me.GroupBox5.Controls.Add(Me.mccPosition)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.CheckBox1)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.MultiColumnCombo3)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.ccb2)
        Me.GroupBox5.Controls.Add(Me.ccb1)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.ccmMonth)
        Me.GroupBox5.Controls.Add(Me.cmbYear)
        Me.GroupBox5.Controls.Add(Me.Txtno)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.RadioButton3)
        Me.GroupBox5.Controls.Add(Me.RadioButton2)
        Me.GroupBox5.Controls.Add(Me.RadioButton1)
        Me.GroupBox5.Controls.Add(Me.cry1)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.MultiColumnCombo2)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.MultiColumnCombo1)
        Me.GroupBox5.Controls.Add(Me.Button11)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.TextBox1)
        Me.GroupBox5.Controls.Add(Me.CheckBox3)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.TextBox4)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1059, 402)
        Me.GroupBox5.TabIndex = 475
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "รายงานสรุปการประเมิน"
        'Button16
        Me.Button16.Location = New System.Drawing.Point(542, 35)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(95, 23)
        Me.Button16.TabIndex = 481
        Me.Button16.Text = "คำนวนตัดเกรด"
        Me.Button16.UseVisualStyleBackColor = True
        'Button15
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button15.Location = New System.Drawing.Point(637, 33)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(134, 26)
        Me.Button15.TabIndex = 478
        Me.Button15.Text = "โหลดสิทธิลาพักร้อนขึ้นเวป .Xlsx เท่านั้น"
        'Button13
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button13.Location = New System.Drawing.Point(868, 10)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(80, 44)
        Me.Button13.TabIndex = 477
        Me.Button13.Text = "โหลดสิทธิลาพักร้อน Excel .Xlsx เท่านั้น"
        'GroupBox7
        Me.GroupBox7.Controls.Add(Me.TextBox3)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.TextBox29)
        Me.GroupBox7.Controls.Add(Me.Button7)
        Me.GroupBox7.Controls.Add(Me.Button14)
        Me.GroupBox7.Controls.Add(Me.GridEX1)
        Me.GroupBox7.Controls.Add(Me.Button9)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(971, 318)
        Me.GroupBox7.TabIndex = 476
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        Me.GroupBox7.Visible = False
        'TextBox3
        Me.TextBox3.Location = New System.Drawing.Point(445, 383)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(106, 20)
        Me.TextBox3.TabIndex = 468
        'Label10
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(241, 386)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(177, 17)
        Me.Label10.TabIndex = 467
        Me.Label10.Text = "กรณี mev_evl รหัสผู้ประเมินซ้ำ"
        'Label31
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(588, 387)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(140, 16)
        Me.Label31.TabIndex = 466
        Me.Label31.Text = "set_id รหัสแบบฟอร์มซ้ำ"
        'TextBox29
        Me.TextBox29.Location = New System.Drawing.Point(734, 383)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(106, 20)
        Me.TextBox29.TabIndex = 463
        'Button7
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(864, 371)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(90, 32)
        Me.Button7.TabIndex = 449
        Me.Button7.Text = "ลบ"
        'Button14
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button14.Location = New System.Drawing.Point(932, 19)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(33, 27)
        Me.Button14.TabIndex = 51
        Me.Button14.Text = "ปิด"
        'GridEX1
        Me.GridEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridEX1.Location = New System.Drawing.Point(11, 8)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(958, 224)
        Me.GridEX1.TabIndex = 1
        'Button9
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(338, 216)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 32)
        Me.Button9.TabIndex = 433
        Me.Button9.Text = "ปิด"
        Me.Button9.Visible = False
        'Button12
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button12.Location = New System.Drawing.Point(964, 9)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(90, 32)
        Me.Button12.TabIndex = 469
        Me.Button12.Text = "ตั้งค่าคำนวนคะแนน"
        'Button10
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button10.Location = New System.Drawing.Point(184, 35)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(90, 26)
        Me.Button10.TabIndex = 463
        Me.Button10.Text = "Print Report Final"
        Me.Button10.Visible = False
        'Button8
        Me.Button8.Location = New System.Drawing.Point(596, 10)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 462
        Me.Button8.Text = "คำนวนTime"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(377, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 461
        Me.Label9.Text = "ใส่รหัสพนักงาน"
        'Button6
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(782, 10)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 44)
        Me.Button6.TabIndex = 449
        Me.Button6.Text = "โหลดสิทธิลาพักร้อน Excel .Xls เท่านั้น"
        Me.Button6.Visible = False
        'TextBox2
        Me.TextBox2.Location = New System.Drawing.Point(459, 64)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(87, 20)
        Me.TextBox2.TabIndex = 460
        'Button5
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(552, 64)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(112, 20)
        Me.Button5.TabIndex = 459
        Me.Button5.Text = "ตรวจสอบข้อมูล"
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.Orchid
        Me.GroupBox1.Controls.Add(Me.XtraProgressBar1)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 112)
        Me.GroupBox1.TabIndex = 440
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        'XtraProgressBar1
        Me.XtraProgressBar1.Location = New System.Drawing.Point(16, 10)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(408, 48)
        Me.XtraProgressBar1.TabIndex = 175
        Me.XtraProgressBar1.Visible = False
        'CheckBox2
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(9, 155)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(116, 17)
        Me.CheckBox2.TabIndex = 454
        Me.CheckBox2.Text = "3.Excel ตาม แผนก"
        Me.CheckBox2.UseVisualStyleBackColor = True
        'Button4
        Me.Button4.Enabled = False
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.ForeColor = System.Drawing.Color.DarkRed
        Me.Button4.Location = New System.Drawing.Point(188, 146)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(164, 32)
        Me.Button4.TabIndex = 453
        Me.Button4.Text = "Export Excel แยกตามแผนกCore managerail PersonalCompetecy "
        'Button3
        Me.Button3.Enabled = False
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ForeColor = System.Drawing.Color.DarkRed
        Me.Button3.Location = New System.Drawing.Point(189, 107)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(164, 32)
        Me.Button3.TabIndex = 450
        Me.Button3.Text = "Export Excel แยกตามตำแหน่ง Functional Competecy "
        'mccPosition
        Me.mccPosition.BackColor = System.Drawing.Color.White
        Me.mccPosition.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout13.LayoutString = resources.GetString("GridEXLayout13.LayoutString")
        Me.mccPosition.DesignTimeLayout = GridEXLayout13
        Me.mccPosition.DisplayMember = "PositionNameT"
        Me.mccPosition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccPosition.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccPosition.Location = New System.Drawing.Point(445, 13)
        Me.mccPosition.Name = "mccPosition"
        Me.mccPosition.Size = New System.Drawing.Size(174, 20)
        Me.mccPosition.TabIndex = 452
        Me.mccPosition.Tag = "PositionNameE"
        Me.mccPosition.ValueMember = "PositionID"
        Me.mccPosition.Visible = False
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(392, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 451
        Me.Label6.Text = "ตำแหน่ง"
        Me.Label6.Visible = False
        'Button1
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.ForeColor = System.Drawing.Color.DarkRed
        Me.Button1.Location = New System.Drawing.Point(189, 65)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(164, 32)
        Me.Button1.TabIndex = 439
        Me.Button1.Text = "Export Excel Core managerail Personal Competency"
        'Button2
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(682, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.TabIndex = 448
        Me.Button2.Text = "Print Report Time"
        Me.Button2.Visible = False
        'CheckBox1
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(9, 108)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(167, 17)
        Me.CheckBox1.TabIndex = 447
        Me.CheckBox1.Text = "2.Excel Function ตามตำแหน่ง"
        Me.CheckBox1.UseVisualStyleBackColor = True
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(392, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 446
        Me.Label5.Text = "แผนก"
        Me.Label5.Visible = False
        'MultiColumnCombo3
        Me.MultiColumnCombo3.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo3.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout14.LayoutString = resources.GetString("GridEXLayout14.LayoutString")
        Me.MultiColumnCombo3.DesignTimeLayout = GridEXLayout14
        Me.MultiColumnCombo3.DisplayMember = "Cmb2NameT"
        Me.MultiColumnCombo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo3.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.MultiColumnCombo3.Location = New System.Drawing.Point(450, 174)
        Me.MultiColumnCombo3.Name = "MultiColumnCombo3"
        Me.MultiColumnCombo3.Size = New System.Drawing.Size(174, 20)
        Me.MultiColumnCombo3.TabIndex = 445
        Me.MultiColumnCombo3.ValueMember = "Cmb2ID"
        Me.MultiColumnCombo3.Visible = False
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(292, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 444
        Me.Label2.Text = "ถึง"
        Me.Label2.Visible = False
        'ccb2
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Enabled = False
        Me.ccb2.Location = New System.Drawing.Point(480, 10)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(110, 20)
        Me.ccb2.TabIndex = 443
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        'ccb1
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Enabled = False
        Me.ccb1.Location = New System.Drawing.Point(380, 10)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(98, 20)
        Me.ccb1.TabIndex = 442
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 13)
        Me.Label1.TabIndex = 441
        Me.Label1.Text = "เลือกช่วงคำนวนสถิติการมาทำงาน"
        Me.Label1.Visible = False
        'ccmMonth
        Me.ccmMonth.BackColor = System.Drawing.SystemColors.Window
        Me.ccmMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout15.LayoutString = resources.GetString("GridEXLayout15.LayoutString")
        Me.ccmMonth.DesignTimeLayout = GridEXLayout15
        Me.ccmMonth.DisplayMember = "mon_nameT"
        Me.ccmMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ccmMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.ccmMonth.Location = New System.Drawing.Point(81, 12)
        Me.ccmMonth.Name = "ccmMonth"
        Me.ccmMonth.Size = New System.Drawing.Size(68, 20)
        Me.ccmMonth.TabIndex = 438
        Me.ccmMonth.ValueMember = "mon_id"
        'cmbYear
        Me.cmbYear.BackColor = System.Drawing.SystemColors.Window
        Me.cmbYear.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout16.LayoutString = resources.GetString("GridEXLayout16.LayoutString")
        Me.cmbYear.DesignTimeLayout = GridEXLayout16
        Me.cmbYear.DisplayMember = "yea_nameT"
        Me.cmbYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbYear.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.cmbYear.Location = New System.Drawing.Point(201, 12)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(69, 20)
        Me.cmbYear.TabIndex = 437
        Me.cmbYear.ValueMember = "yea_id"
        'Txtno
        Me.Txtno.Location = New System.Drawing.Point(339, 12)
        Me.Txtno.Name = "Txtno"
        Me.Txtno.Size = New System.Drawing.Size(25, 20)
        Me.Txtno.TabIndex = 436
        Me.Txtno.Text = "1"
        Me.Txtno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(148, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 435
        Me.Label4.Text = "ปีประเมิน"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 433
        Me.Label13.Text = "เดือนประเมิน"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(270, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 13)
        Me.Label14.TabIndex = 434
        Me.Label14.Text = "ครั้งที่ประเมิน"
        'RadioButton3
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(270, 79)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton3.TabIndex = 425
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "ระดับที่3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        'RadioButton2
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(183, 79)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton2.TabIndex = 424
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "ระดับที่2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        'RadioButton1
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(102, 79)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton1.TabIndex = 423
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ระดับที่1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        'cry1
        Me.cry1.Enabled = True
        Me.cry1.Location = New System.Drawing.Point(305, 24)
        Me.cry1.Name = "cry1"
        Me.cry1.OcxState = CType(resources.GetObject("cry1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.cry1.Size = New System.Drawing.Size(28, 28)
        Me.cry1.TabIndex = 422
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(77, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "ถึง"
        Me.Label3.Visible = False
        'MultiColumnCombo2
        Me.MultiColumnCombo2.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout17.LayoutString = resources.GetString("GridEXLayout17.LayoutString")
        Me.MultiColumnCombo2.DesignTimeLayout = GridEXLayout17
        Me.MultiColumnCombo2.DisplayMember = "Mev_code"
        Me.MultiColumnCombo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.MultiColumnCombo2.Location = New System.Drawing.Point(459, 99)
        Me.MultiColumnCombo2.Name = "MultiColumnCombo2"
        Me.MultiColumnCombo2.Size = New System.Drawing.Size(222, 20)
        Me.MultiColumnCombo2.TabIndex = 64
        Me.MultiColumnCombo2.ValueMember = "mev_code"
        Me.MultiColumnCombo2.Visible = False
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 13)
        Me.Label15.TabIndex = 63
        Me.Label15.Text = "รหัสการประเมิน"
        Me.Label15.Visible = False
        'MultiColumnCombo1
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout18.LayoutString = resources.GetString("GridEXLayout18.LayoutString")
        Me.MultiColumnCombo1.DesignTimeLayout = GridEXLayout18
        Me.MultiColumnCombo1.DisplayMember = "Mev_code"
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(459, 77)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(222, 20)
        Me.MultiColumnCombo1.TabIndex = 62
        Me.MultiColumnCombo1.ValueMember = "mev_code"
        Me.MultiColumnCombo1.Visible = False
        'Button11
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button11.Location = New System.Drawing.Point(459, 179)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(227, 25)
        Me.Button11.TabIndex = 61
        Me.Button11.Text = "รายงานผลการประเมิน Compretency"
        Me.Button11.Visible = False
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(360, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 13)
        Me.Label7.TabIndex = 457
        Me.Label7.Text = "เฉพาะรหัสพนักงาน"
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(459, 123)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(223, 20)
        Me.TextBox1.TabIndex = 456
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'CheckBox3
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(459, 149)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(205, 17)
        Me.CheckBox3.TabIndex = 455
        Me.CheckBox3.Text = "4.รายงานผลการประเมิน Compretency"
        Me.CheckBox3.UseVisualStyleBackColor = True
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(380, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 458
        Me.Label8.Text = "รหัสประเมิน"
        'CheckBox4
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(427, 39)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(119, 17)
        Me.CheckBox4.TabIndex = 480
        Me.CheckBox4.Text = "คิดรวม Bonus Point"
        Me.CheckBox4.UseVisualStyleBackColor = True
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(410, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 482
        Me.Label11.Text = "%"
        'TextBox4
        Me.TextBox4.Location = New System.Drawing.Point(365, 37)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(41, 20)
        Me.TextBox4.TabIndex = 479
        Me.TextBox4.Text = "100"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'FrmreportEvaQUAVITIX
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1058, 438)
        Me.Controls.Add(Me.GroupBox5)
        Me.Name = "FrmreportEvaQUAVITIX"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
