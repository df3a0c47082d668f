<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmreportEva
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmreportEva))
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout10 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.MultiColumnCombo3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.Button1 = New System.Windows.Forms.Button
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
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TextBox29 = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Button9 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.CheckBox5)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.Controls.Add(Me.CheckBox3)
        Me.GroupBox5.Controls.Add(Me.CheckBox2)
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.MultiColumnCombo3)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.ccb2)
        Me.GroupBox5.Controls.Add(Me.ccb1)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.GroupBox1)
        Me.GroupBox5.Controls.Add(Me.Button1)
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
        Me.GroupBox5.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(640, 191)
        Me.GroupBox5.TabIndex = 475
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "รายงานสรุปการประเมิน"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(505, 58)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox4.TabIndex = 481
        Me.CheckBox4.Text = "ไม่แสดงคนลาออก"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(422, 170)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(221, 17)
        Me.CheckBox3.TabIndex = 480
        Me.CheckBox3.Text = "แสดงคะแนนเฉพาะผู้ประเมินลำดับสุดท้าย"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(464, 116)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(172, 17)
        Me.CheckBox2.TabIndex = 479
        Me.CheckBox2.Text = "แสดงคะแนนผู้ประเมินทุกลำดับ"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(490, 77)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(135, 32)
        Me.Button2.TabIndex = 478
        Me.Button2.Text = "ตั้งค่าระบบและรายคน"
        Me.Button2.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(522, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 446
        Me.Label5.Text = "ฝ่าย"
        Me.Label5.Visible = False
        '
        'MultiColumnCombo3
        '
        Me.MultiColumnCombo3.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo3.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.MultiColumnCombo3.DesignTimeLayout = GridEXLayout6
        Me.MultiColumnCombo3.DisplayMember = "Cmb1NameT"
        Me.MultiColumnCombo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo3.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Top
        Me.MultiColumnCombo3.Location = New System.Drawing.Point(406, 79)
        Me.MultiColumnCombo3.Name = "MultiColumnCombo3"
        Me.MultiColumnCombo3.Size = New System.Drawing.Size(219, 20)
        Me.MultiColumnCombo3.TabIndex = 445
        Me.MultiColumnCombo3.ValueMember = "Cmb1ID"
        Me.MultiColumnCombo3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(292, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 444
        Me.Label2.Text = "ถึง"
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Enabled = False
        Me.ccb2.Location = New System.Drawing.Point(326, 148)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(102, 20)
        Me.ccb2.TabIndex = 443
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb2.Visible = False
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Enabled = False
        Me.ccb1.Location = New System.Drawing.Point(188, 148)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(98, 20)
        Me.ccb1.TabIndex = 442
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 13)
        Me.Label1.TabIndex = 441
        Me.Label1.Text = "เลือกช่วงคำนวนประวัติทางวินัย"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Orchid
        Me.GroupBox1.Controls.Add(Me.XtraProgressBar1)
        Me.GroupBox1.Location = New System.Drawing.Point(52, 93)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 112)
        Me.GroupBox1.TabIndex = 440
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'XtraProgressBar1
        '
        Me.XtraProgressBar1.Location = New System.Drawing.Point(16, 32)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(408, 48)
        Me.XtraProgressBar1.TabIndex = 175
        Me.XtraProgressBar1.Visible = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(490, 136)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(135, 32)
        Me.Button1.TabIndex = 439
        Me.Button1.Text = "คำนวนคะแนน"
        Me.Button1.Visible = False
        '
        'ccmMonth
        '
        Me.ccmMonth.BackColor = System.Drawing.SystemColors.Window
        Me.ccmMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.ccmMonth.DesignTimeLayout = GridEXLayout7
        Me.ccmMonth.DisplayMember = "mon_nameT"
        Me.ccmMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ccmMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Top
        Me.ccmMonth.Location = New System.Drawing.Point(255, 68)
        Me.ccmMonth.Name = "ccmMonth"
        Me.ccmMonth.Size = New System.Drawing.Size(68, 20)
        Me.ccmMonth.TabIndex = 438
        Me.ccmMonth.ValueMember = "mon_id"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.SystemColors.Window
        Me.cmbYear.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.cmbYear.DesignTimeLayout = GridEXLayout8
        Me.cmbYear.DisplayMember = "yea_nameT"
        Me.cmbYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbYear.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Top
        Me.cmbYear.Location = New System.Drawing.Point(102, 67)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(69, 20)
        Me.cmbYear.TabIndex = 437
        Me.cmbYear.ValueMember = "yea_id"
        '
        'Txtno
        '
        Me.Txtno.Location = New System.Drawing.Point(396, 71)
        Me.Txtno.Name = "Txtno"
        Me.Txtno.Size = New System.Drawing.Size(48, 20)
        Me.Txtno.TabIndex = 436
        Me.Txtno.Text = "1"
        Me.Txtno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 435
        Me.Label4.Text = "ปีประเมิน"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(183, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 433
        Me.Label13.Text = "เดือนประเมิน"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(327, 77)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 13)
        Me.Label14.TabIndex = 434
        Me.Label14.Text = "ครั้งที่ประเมิน"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(270, 116)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton3.TabIndex = 425
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "ระดับที่3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(183, 116)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton2.TabIndex = 424
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "ระดับที่2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(102, 116)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton1.TabIndex = 423
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ระดับที่1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'cry1
        '
        Me.cry1.Enabled = True
        Me.cry1.Location = New System.Drawing.Point(305, 24)
        Me.cry1.Name = "cry1"
        Me.cry1.OcxState = CType(resources.GetObject("cry1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.cry1.Size = New System.Drawing.Size(28, 28)
        Me.cry1.TabIndex = 422
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(77, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "ถึง"
        '
        'MultiColumnCombo2
        '
        Me.MultiColumnCombo2.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.MultiColumnCombo2.DesignTimeLayout = GridEXLayout9
        Me.MultiColumnCombo2.DisplayMember = "Mev_code"
        Me.MultiColumnCombo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Top
        Me.MultiColumnCombo2.Location = New System.Drawing.Point(102, 43)
        Me.MultiColumnCombo2.Name = "MultiColumnCombo2"
        Me.MultiColumnCombo2.Size = New System.Drawing.Size(360, 20)
        Me.MultiColumnCombo2.TabIndex = 64
        Me.MultiColumnCombo2.ValueMember = "mev_code"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 13)
        Me.Label15.TabIndex = 63
        Me.Label15.Text = "รหัสการประเมิน"
        '
        'MultiColumnCombo1
        '
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout10.LayoutString = resources.GetString("GridEXLayout10.LayoutString")
        Me.MultiColumnCombo1.DesignTimeLayout = GridEXLayout10
        Me.MultiColumnCombo1.DisplayMember = "Mev_code"
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Top
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(102, 19)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(360, 20)
        Me.MultiColumnCombo1.TabIndex = 62
        Me.MultiColumnCombo1.ValueMember = "mev_code"
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button11.Location = New System.Drawing.Point(490, 24)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(135, 32)
        Me.Button11.TabIndex = 61
        Me.Button11.Text = "Print Report"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CheckBox1)
        Me.GroupBox7.Controls.Add(Me.TextBox10)
        Me.GroupBox7.Controls.Add(Me.Button5)
        Me.GroupBox7.Controls.Add(Me.Button4)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.TextBox6)
        Me.GroupBox7.Controls.Add(Me.TextBox7)
        Me.GroupBox7.Controls.Add(Me.TextBox8)
        Me.GroupBox7.Controls.Add(Me.TextBox9)
        Me.GroupBox7.Controls.Add(Me.TextBox3)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.TextBox29)
        Me.GroupBox7.Controls.Add(Me.Button7)
        Me.GroupBox7.Controls.Add(Me.Button14)
        Me.GroupBox7.Controls.Add(Me.GridEX1)
        Me.GroupBox7.Controls.Add(Me.Button9)
        Me.GroupBox7.Location = New System.Drawing.Point(9, 207)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(844, 260)
        Me.GroupBox7.TabIndex = 477
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "ตั้งค่าคำนวนรายบุคคล"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(584, 152)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox1.TabIndex = 499
        Me.CheckBox1.Text = "ต้องการใช้เรทตั้งค่าระบบ"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(734, 126)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(94, 20)
        Me.TextBox10.TabIndex = 498
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(740, 172)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(88, 32)
        Me.Button5.TabIndex = 497
        Me.Button5.Text = "ค้นหาตามรหัสพนักงาน"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(564, 173)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(135, 32)
        Me.Button4.TabIndex = 496
        Me.Button4.Text = "บันทึก"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(684, 129)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(15, 13)
        Me.Label22.TabIndex = 495
        Me.Label22.Text = "%"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(684, 104)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 13)
        Me.Label23.TabIndex = 494
        Me.Label23.Text = "%"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(684, 75)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(15, 13)
        Me.Label24.TabIndex = 493
        Me.Label24.Text = "%"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(684, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(15, 13)
        Me.Label25.TabIndex = 492
        Me.Label25.Text = "%"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(537, 132)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 491
        Me.Label18.Text = "4"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(538, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 490
        Me.Label19.Text = "3"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(537, 78)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 489
        Me.Label20.Text = "2"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(537, 52)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 488
        Me.Label21.Text = "1"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(584, 126)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(94, 20)
        Me.TextBox6.TabIndex = 487
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(584, 100)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(94, 20)
        Me.TextBox7.TabIndex = 486
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(584, 71)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(94, 20)
        Me.TextBox8.TabIndex = 485
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(584, 45)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(94, 20)
        Me.TextBox9.TabIndex = 484
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(445, 383)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(106, 20)
        Me.TextBox3.TabIndex = 468
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(241, 386)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(177, 17)
        Me.Label10.TabIndex = 467
        Me.Label10.Text = "กรณี mev_evl รหัสผู้ประเมินซ้ำ"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(588, 387)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(140, 16)
        Me.Label31.TabIndex = 466
        Me.Label31.Text = "set_id รหัสแบบฟอร์มซ้ำ"
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(734, 383)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(106, 20)
        Me.TextBox29.TabIndex = 463
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(864, 371)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(90, 32)
        Me.Button7.TabIndex = 449
        Me.Button7.Text = "ลบ"
        '
        'Button14
        '
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button14.Location = New System.Drawing.Point(932, 19)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(33, 27)
        Me.Button14.TabIndex = 51
        Me.Button14.Text = "ปิด"
        '
        'GridEX1
        '
        Me.GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.Location = New System.Drawing.Point(11, 19)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(372, 155)
        Me.GridEX1.TabIndex = 1
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(338, 216)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 32)
        Me.Button9.TabIndex = 433
        Me.Button9.Text = "ปิด"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Location = New System.Drawing.Point(668, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(185, 181)
        Me.GroupBox2.TabIndex = 478
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ตัั้งค่าระบบ(%)ตามลำดับขั้น 4 ลำดับ"
        Me.GroupBox2.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(140, 104)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 491
        Me.Label17.Text = "%"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(140, 79)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 490
        Me.Label16.Text = "%"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(140, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 489
        Me.Label12.Text = "%"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(140, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 488
        Me.Label11.Text = "%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 487
        Me.Label9.Text = "4"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 486
        Me.Label8.Text = "3"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 485
        Me.Label7.Text = "2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 484
        Me.Label6.Text = "1"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(40, 101)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(94, 20)
        Me.TextBox5.TabIndex = 483
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(40, 75)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(94, 20)
        Me.TextBox4.TabIndex = 482
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(40, 46)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(94, 20)
        Me.TextBox2.TabIndex = 481
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(40, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(94, 20)
        Me.TextBox1.TabIndex = 480
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(27, 141)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(135, 32)
        Me.Button3.TabIndex = 479
        Me.Button3.Text = "บันทึกและคำนวน"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(17, 93)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(157, 17)
        Me.CheckBox5.TabIndex = 482
        Me.CheckBox5.Text = "แสดงคะแนนตามงานโม WL"
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Visible = False
        '
        'FrmreportEva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(661, 206)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox7)
        Me.Name = "FrmreportEva"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents MultiColumnCombo2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents cry1 As AxCrystal.AxCrystalReport
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
