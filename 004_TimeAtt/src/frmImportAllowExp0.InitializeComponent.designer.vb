<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents cry1 As AxCrystal.AxCrystalReport

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout25 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportAllowExp0))
        Dim GridEXLayout26 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout27 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout28 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout29 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout30 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout31 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout32 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        RadioButton3 = New System.Windows.Forms.RadioButton
        RadioButton2 = New System.Windows.Forms.RadioButton
        RadioButton1 = New System.Windows.Forms.RadioButton
        Button22 = New System.Windows.Forms.Button
        ccmMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        cmbYear = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Txtno = New System.Windows.Forms.TextBox
        GroupBox3 = New System.Windows.Forms.Panel
        Button47 = New System.Windows.Forms.Button
        Label16 = New System.Windows.Forms.Label
        Label17 = New System.Windows.Forms.Label
        Label18 = New System.Windows.Forms.Label
        TextBox7 = New System.Windows.Forms.TextBox
        TextBox9 = New System.Windows.Forms.TextBox
        Button3 = New System.Windows.Forms.Button
        TextBox10 = New System.Windows.Forms.TextBox
        Button25 = New System.Windows.Forms.Button
        CheckBox2 = New System.Windows.Forms.CheckBox
        cry1 = New AxCrystal.AxCrystalReport
        Button6 = New System.Windows.Forms.Button
        Button1 = New System.Windows.Forms.Button
        Label1 = New System.Windows.Forms.Label
        Button18 = New System.Windows.Forms.Button
        GroupBox13 = New System.Windows.Forms.GroupBox
        Button50 = New System.Windows.Forms.Button
        CheckBox4 = New System.Windows.Forms.CheckBox
        GroupBox19 = New System.Windows.Forms.GroupBox
        MultiColumnCombo5 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Button46 = New System.Windows.Forms.Button
        Button12 = New System.Windows.Forms.Button
        GroupBox1 = New System.Windows.Forms.GroupBox
        TextBox13 = New System.Windows.Forms.TextBox
        TextBox12 = New System.Windows.Forms.TextBox
        TextBox11 = New System.Windows.Forms.TextBox
        Button29 = New System.Windows.Forms.Button
        Button26 = New System.Windows.Forms.Button
        Button21 = New System.Windows.Forms.Button
        TextBox6 = New System.Windows.Forms.TextBox
        Button24 = New System.Windows.Forms.Button
        Button19 = New System.Windows.Forms.Button
        Label6 = New System.Windows.Forms.Label
        Button7 = New System.Windows.Forms.Button
        TextBox2 = New System.Windows.Forms.TextBox
        Button15 = New System.Windows.Forms.Button
        GroupBox8 = New System.Windows.Forms.GroupBox
        CheckBox5 = New System.Windows.Forms.CheckBox
        CheckBox1 = New System.Windows.Forms.CheckBox
        Button20 = New System.Windows.Forms.Button
        Button16 = New System.Windows.Forms.Button
        Button17 = New System.Windows.Forms.Button
        Label9 = New System.Windows.Forms.Label
        Label7 = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        GroupBox7 = New System.Windows.Forms.GroupBox
        Button14 = New System.Windows.Forms.Button
        GridEX1 = New Janus.Windows.GridEX.GridEX
        Button9 = New System.Windows.Forms.Button
        Label2 = New System.Windows.Forms.Label
        Button2 = New System.Windows.Forms.Button
        OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        GroupBox2 = New System.Windows.Forms.GroupBox
        Button5 = New System.Windows.Forms.Button
        Button4 = New System.Windows.Forms.Button
        TextBox1 = New System.Windows.Forms.TextBox
        Label3 = New System.Windows.Forms.Label
        MccOrga = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Button8 = New System.Windows.Forms.Button
        Label4 = New System.Windows.Forms.Label
        GroupBox4 = New System.Windows.Forms.GroupBox
        XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        GroupBox5 = New System.Windows.Forms.GroupBox
        XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        GroupBox6 = New System.Windows.Forms.GroupBox
        TextBox8 = New System.Windows.Forms.TextBox
        Label5 = New System.Windows.Forms.Label
        Button10 = New System.Windows.Forms.Button
        Button11 = New System.Windows.Forms.Button
        Button13 = New System.Windows.Forms.Button
        Label13 = New System.Windows.Forms.Label
        Label12 = New System.Windows.Forms.Label
        Label11 = New System.Windows.Forms.Label
        TextBox3 = New System.Windows.Forms.TextBox
        MultiColumnCombo2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        GroupBox9 = New System.Windows.Forms.GroupBox
        MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        TextBox5 = New System.Windows.Forms.TextBox
        Label15 = New System.Windows.Forms.Label
        TextBox4 = New System.Windows.Forms.TextBox
        Label14 = New System.Windows.Forms.Label
        Label10 = New System.Windows.Forms.Label
        MultiColumnCombo3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Button23 = New System.Windows.Forms.Button
        Button28 = New System.Windows.Forms.Button
        Button27 = New System.Windows.Forms.Button
        Button30 = New System.Windows.Forms.Button
        GroupBox10 = New System.Windows.Forms.GroupBox
        Button49 = New System.Windows.Forms.Button
        GroupBox12 = New System.Windows.Forms.GroupBox
        Button34 = New System.Windows.Forms.Button
        Button35 = New System.Windows.Forms.Button
        Button36 = New System.Windows.Forms.Button
        Button37 = New System.Windows.Forms.Button
        GroupBox11 = New System.Windows.Forms.GroupBox
        GroupBox20 = New System.Windows.Forms.GroupBox
        Panel1 = New System.Windows.Forms.Panel
        Label20 = New System.Windows.Forms.Label
        Label21 = New System.Windows.Forms.Label
        Label22 = New System.Windows.Forms.Label
        TextBox15 = New System.Windows.Forms.TextBox
        TextBox16 = New System.Windows.Forms.TextBox
        Button51 = New System.Windows.Forms.Button
        TextBox17 = New System.Windows.Forms.TextBox
        Button52 = New System.Windows.Forms.Button
        CheckBox6 = New System.Windows.Forms.CheckBox
        AxCrystalReport1 = New AxCrystal.AxCrystalReport
        Button53 = New System.Windows.Forms.Button
        Button54 = New System.Windows.Forms.Button
        Label23 = New System.Windows.Forms.Label
        GroupBox14 = New System.Windows.Forms.GroupBox
        GroupBox17 = New System.Windows.Forms.GroupBox
        CheckBox3 = New System.Windows.Forms.CheckBox
        GroupBox18 = New System.Windows.Forms.GroupBox
        Button48 = New System.Windows.Forms.Button
        MultiColumnCombo4 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Button45 = New System.Windows.Forms.Button
        Button44 = New System.Windows.Forms.Button
        Button43 = New System.Windows.Forms.Button
        Button42 = New System.Windows.Forms.Button
        Button40 = New System.Windows.Forms.Button
        GroupBox15 = New System.Windows.Forms.GroupBox
        Button31 = New System.Windows.Forms.Button
        Button32 = New System.Windows.Forms.Button
        GridEX2 = New Janus.Windows.GridEX.GridEX
        Button33 = New System.Windows.Forms.Button
        GroupBox16 = New System.Windows.Forms.GroupBox
        Button41 = New System.Windows.Forms.Button
        Button39 = New System.Windows.Forms.Button
        Label19 = New System.Windows.Forms.Label
        TextBox14 = New System.Windows.Forms.TextBox
        Button38 = New System.Windows.Forms.Button
        GroupBox21 = New System.Windows.Forms.GroupBox
        TextBox18 = New System.Windows.Forms.TextBox
        Label24 = New System.Windows.Forms.Label
        Button55 = New System.Windows.Forms.Button
        CheckBox7 = New System.Windows.Forms.CheckBox
        GroupBox3.SuspendLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupBox13.SuspendLayout()
        GroupBox19.SuspendLayout()
        GroupBox1.SuspendLayout()
        GroupBox8.SuspendLayout()
        GroupBox7.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupBox2.SuspendLayout()
        GroupBox4.SuspendLayout()
        XpGradientPanel1.SuspendLayout()
        GroupBox5.SuspendLayout()
        GroupBox9.SuspendLayout()
        GroupBox10.SuspendLayout()
        GroupBox12.SuspendLayout()
        GroupBox11.SuspendLayout()
        GroupBox20.SuspendLayout()
        Panel1.SuspendLayout()
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupBox14.SuspendLayout()
        GroupBox17.SuspendLayout()
        GroupBox18.SuspendLayout()
        GroupBox15.SuspendLayout()
        CType(Me.GridEX2, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupBox16.SuspendLayout()
        GroupBox21.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButton3
        '
        RadioButton3.AutoSize = True
        RadioButton3.Location = New System.Drawing.Point(255, 62)
        RadioButton3.Name = "RadioButton3"
        RadioButton3.Size = New System.Drawing.Size(43, 17)
        RadioButton3.TabIndex = 441
        RadioButton3.TabStop = True
        RadioButton3.Text = "360"
        RadioButton3.UseVisualStyleBackColor = True
        RadioButton3.Visible = False
        '
        'RadioButton2
        '
        RadioButton2.AutoSize = True
        RadioButton2.Location = New System.Drawing.Point(202, 61)
        RadioButton2.Name = "RadioButton2"
        RadioButton2.Size = New System.Drawing.Size(46, 17)
        RadioButton2.TabIndex = 440
        RadioButton2.TabStop = True
        RadioButton2.Text = "peer"
        RadioButton2.UseVisualStyleBackColor = True
        RadioButton2.Visible = False
        '
        'RadioButton1
        '
        RadioButton1.AutoSize = True
        RadioButton1.Location = New System.Drawing.Point(153, 62)
        RadioButton1.Name = "RadioButton1"
        RadioButton1.Size = New System.Drawing.Size(42, 17)
        RadioButton1.TabIndex = 439
        RadioButton1.TabStop = True
        RadioButton1.Text = "KPI"
        RadioButton1.UseVisualStyleBackColor = True
        RadioButton1.Visible = False
        '
        'Button22
        '
        Button22.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button22.Location = New System.Drawing.Point(148, 81)
        Button22.Name = "Button22"
        Button22.Size = New System.Drawing.Size(155, 21)
        Button22.TabIndex = 438
        Button22.Text = "Export Excel KPI, peer ,360"
        Button22.Visible = False
        '
        'ccmMonth
        '
        ccmMonth.BackColor = System.Drawing.SystemColors.Window
        ccmMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout25.LayoutString = resources.GetString("GridEXLayout25.LayoutString")
        ccmMonth.DesignTimeLayout = GridEXLayout25
        ccmMonth.DisplayMember = "mon_nameT"
        ccmMonth.ForeColor = System.Drawing.SystemColors.WindowText
        ccmMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        ccmMonth.Location = New System.Drawing.Point(88, 14)
        ccmMonth.Name = "ccmMonth"
        ccmMonth.Size = New System.Drawing.Size(88, 20)
        ccmMonth.TabIndex = 426
        ccmMonth.ValueMember = "mon_id"
        '
        'cmbYear
        '
        cmbYear.BackColor = System.Drawing.SystemColors.Window
        cmbYear.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout26.LayoutString = resources.GetString("GridEXLayout26.LayoutString")
        cmbYear.DesignTimeLayout = GridEXLayout26
        cmbYear.DisplayMember = "yea_nameT"
        cmbYear.ForeColor = System.Drawing.SystemColors.WindowText
        cmbYear.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        cmbYear.Location = New System.Drawing.Point(232, 14)
        cmbYear.Name = "cmbYear"
        cmbYear.Size = New System.Drawing.Size(88, 20)
        cmbYear.TabIndex = 425
        cmbYear.ValueMember = "yea_id"
        '
        'Txtno
        '
        Txtno.Location = New System.Drawing.Point(400, 14)
        Txtno.Name = "Txtno"
        Txtno.Size = New System.Drawing.Size(48, 20)
        Txtno.TabIndex = 53
        '
        'GroupBox3
        '
        GroupBox3.Controls.Add(Button47)
        GroupBox3.Controls.Add(Label16)
        GroupBox3.Controls.Add(Label17)
        GroupBox3.Controls.Add(Label18)
        GroupBox3.Controls.Add(TextBox7)
        GroupBox3.Controls.Add(TextBox9)
        GroupBox3.Controls.Add(Button3)
        GroupBox3.Controls.Add(TextBox10)
        GroupBox3.Controls.Add(Button25)
        GroupBox3.Controls.Add(CheckBox2)
        GroupBox3.Controls.Add(cry1)
        GroupBox3.Controls.Add(Button6)
        GroupBox3.Controls.Add(Button1)
        GroupBox3.Controls.Add(Label1)
        GroupBox3.Location = New System.Drawing.Point(6, 12)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(601, 155)
        GroupBox3.TabIndex = 49
        '
        'Button47
        '
        Button47.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button47.Location = New System.Drawing.Point(27, 68)
        Button47.Name = "Button47"
        Button47.Size = New System.Drawing.Size(141, 32)
        Button47.TabIndex = 444
        Button47.Text = "โหลด Excel .XLS เท่านั้น"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(372, 131)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(75, 13)
        Label16.TabIndex = 443
        Label16.Text = "รหัสแบบฟอร์ม"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(311, 131)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(59, 13)
        Label17.TabIndex = 442
        Label17.Text = "รหัสหัวหน้า"
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Location = New System.Drawing.Point(245, 131)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(58, 13)
        Label18.TabIndex = 441
        Label18.Text = "รหัสลูกน้อง"
        '
        'TextBox7
        '
        TextBox7.Location = New System.Drawing.Point(369, 107)
        TextBox7.Name = "TextBox7"
        TextBox7.Size = New System.Drawing.Size(48, 20)
        TextBox7.TabIndex = 440
        '
        'TextBox9
        '
        TextBox9.Location = New System.Drawing.Point(314, 107)
        TextBox9.Name = "TextBox9"
        TextBox9.Size = New System.Drawing.Size(48, 20)
        TextBox9.TabIndex = 439
        '
        'Button3
        '
        Button3.Location = New System.Drawing.Point(503, 103)
        Button3.Name = "Button3"
        Button3.Size = New System.Drawing.Size(80, 32)
        Button3.TabIndex = 48
        Button3.Text = "ตรวจสอบ KPI"
        '
        'TextBox10
        '
        TextBox10.Location = New System.Drawing.Point(253, 107)
        TextBox10.Name = "TextBox10"
        TextBox10.Size = New System.Drawing.Size(48, 20)
        TextBox10.TabIndex = 438
        '
        'Button25
        '
        Button25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button25.Location = New System.Drawing.Point(194, 106)
        Button25.Name = "Button25"
        Button25.Size = New System.Drawing.Size(50, 22)
        Button25.TabIndex = 437
        Button25.Text = "[ลบ]"
        '
        'CheckBox2
        '
        CheckBox2.AutoSize = True
        CheckBox2.Location = New System.Drawing.Point(343, 78)
        CheckBox2.Name = "CheckBox2"
        CheckBox2.Size = New System.Drawing.Size(166, 17)
        CheckBox2.TabIndex = 435
        CheckBox2.Text = "ไม่อัพเดตคะแนนได้หมายเหตุ"
        CheckBox2.UseVisualStyleBackColor = True
        '
        'cry1
        '
        cry1.Enabled = True
        cry1.Location = New System.Drawing.Point(218, 39)
        cry1.Name = "cry1"
        cry1.OcxState = CType(resources.GetObject("cry1.OcxState"), System.Windows.Forms.AxHost.State)
        cry1.Size = New System.Drawing.Size(28, 28)
        cry1.TabIndex = 433
        '
        'Button6
        '
        Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button6.Location = New System.Drawing.Point(194, 69)
        Button6.Name = "Button6"
        Button6.Size = New System.Drawing.Size(141, 32)
        Button6.TabIndex = 429
        Button6.Text = "โหลด Excel .XLSX เท่านั้น"
        '
        'Button1
        '
        Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button1.Location = New System.Drawing.Point(515, 69)
        Button1.Name = "Button1"
        Button1.Size = New System.Drawing.Size(80, 32)
        Button1.TabIndex = 50
        Button1.Text = "ตกลง"
        Button1.Visible = False
        '
        'Label1
        '
        Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Label1.Location = New System.Drawing.Point(8, 16)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(448, 72)
        Label1.TabIndex = 427
        Label1.Text = resources.GetString("Label1.Text")
        '
        'Button18
        '
        Button18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button18.Location = New System.Drawing.Point(4, 25)
        Button18.Name = "Button18"
        Button18.Size = New System.Drawing.Size(75, 47)
        Button18.TabIndex = 434
        Button18.Text = "โหลด Time.Xls เข้าEVA"
        Button18.Visible = False
        '
        'GroupBox13
        '
        GroupBox13.Controls.Add(Button50)
        GroupBox13.Controls.Add(CheckBox4)
        GroupBox13.Controls.Add(GroupBox19)
        GroupBox13.Controls.Add(Button12)
        GroupBox13.Controls.Add(GroupBox1)
        GroupBox13.Controls.Add(Button26)
        GroupBox13.Controls.Add(Button21)
        GroupBox13.Controls.Add(TextBox6)
        GroupBox13.Controls.Add(Button24)
        GroupBox13.Controls.Add(Button19)
        GroupBox13.Controls.Add(Label6)
        GroupBox13.Controls.Add(Button7)
        GroupBox13.Controls.Add(TextBox2)
        GroupBox13.Controls.Add(Button15)
        GroupBox13.Controls.Add(GroupBox8)
        GroupBox13.Controls.Add(Button16)
        GroupBox13.Controls.Add(Button17)
        GroupBox13.Location = New System.Drawing.Point(6, 21)
        GroupBox13.Name = "GroupBox13"
        GroupBox13.Size = New System.Drawing.Size(625, 191)
        GroupBox13.TabIndex = 0
        GroupBox13.TabStop = False
        GroupBox13.Text = "Export Excel "
        GroupBox13.Visible = False
        '
        'Button50
        '
        Button50.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button50.Location = New System.Drawing.Point(404, 128)
        Button50.Name = "Button50"
        Button50.Size = New System.Drawing.Size(196, 42)
        Button50.TabIndex = 457
        Button50.Text = "Export Excel CP Time Eva"
        Button50.Visible = False
        '
        'CheckBox4
        '
        CheckBox4.AutoSize = True
        CheckBox4.ForeColor = System.Drawing.Color.Blue
        CheckBox4.Location = New System.Drawing.Point(161, 83)
        CheckBox4.Name = "CheckBox4"
        CheckBox4.Size = New System.Drawing.Size(120, 17)
        CheckBox4.TabIndex = 456
        CheckBox4.Text = "ไม่คูณค่าถ่วงน้ำหนัก"
        CheckBox4.UseVisualStyleBackColor = True
        CheckBox4.Visible = False
        '
        'GroupBox19
        '
        GroupBox19.Controls.Add(MultiColumnCombo5)
        GroupBox19.Controls.Add(Button46)
        GroupBox19.Location = New System.Drawing.Point(160, 16)
        GroupBox19.Name = "GroupBox19"
        GroupBox19.Size = New System.Drawing.Size(394, 61)
        GroupBox19.TabIndex = 451
        GroupBox19.TabStop = False
        GroupBox19.Text = "เลือกแบบฟอร์มสำหรับ Export Competency"
        GroupBox19.Visible = False
        '
        'MultiColumnCombo5
        '
        MultiColumnCombo5.BackColor = System.Drawing.SystemColors.Window
        MultiColumnCombo5.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout27.LayoutString = resources.GetString("GridEXLayout27.LayoutString")
        MultiColumnCombo5.DesignTimeLayout = GridEXLayout27
        MultiColumnCombo5.DisplayMember = "setncode"
        MultiColumnCombo5.ForeColor = System.Drawing.SystemColors.WindowText
        MultiColumnCombo5.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        MultiColumnCombo5.Location = New System.Drawing.Point(8, 32)
        MultiColumnCombo5.Name = "MultiColumnCombo5"
        MultiColumnCombo5.Size = New System.Drawing.Size(263, 20)
        MultiColumnCombo5.TabIndex = 447
        MultiColumnCombo5.ValueMember = "set_id"
        '
        'Button46
        '
        Button46.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button46.Location = New System.Drawing.Point(277, 28)
        Button46.Name = "Button46"
        Button46.Size = New System.Drawing.Size(113, 32)
        Button46.TabIndex = 437
        Button46.Text = "Export Excel Competency แนวตั้ง"
        '
        'Button12
        '
        Button12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button12.Location = New System.Drawing.Point(560, 14)
        Button12.Name = "Button12"
        Button12.Size = New System.Drawing.Size(61, 73)
        Button12.TabIndex = 434
        Button12.Text = "Report Evaluation"
        Button12.Visible = False
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(TextBox13)
        GroupBox1.Controls.Add(TextBox12)
        GroupBox1.Controls.Add(TextBox11)
        GroupBox1.Controls.Add(Button29)
        GroupBox1.Location = New System.Drawing.Point(261, 44)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(102, 102)
        GroupBox1.TabIndex = 450
        GroupBox1.TabStop = False
        GroupBox1.Text = "รหัสพนักงานซ้ำ"
        GroupBox1.Visible = False
        '
        'TextBox13
        '
        TextBox13.Location = New System.Drawing.Point(-4, 56)
        TextBox13.Name = "TextBox13"
        TextBox13.Size = New System.Drawing.Size(100, 20)
        TextBox13.TabIndex = 431
        '
        'TextBox12
        '
        TextBox12.Location = New System.Drawing.Point(9, 40)
        TextBox12.Name = "TextBox12"
        TextBox12.Size = New System.Drawing.Size(100, 20)
        TextBox12.TabIndex = 430
        '
        'TextBox11
        '
        TextBox11.Location = New System.Drawing.Point(45, 66)
        TextBox11.Name = "TextBox11"
        TextBox11.Size = New System.Drawing.Size(37, 20)
        TextBox11.TabIndex = 429
        '
        'Button29
        '
        Button29.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button29.Location = New System.Drawing.Point(114, 63)
        Button29.Name = "Button29"
        Button29.Size = New System.Drawing.Size(99, 24)
        Button29.TabIndex = 428
        Button29.Text = "ตกลง"
        '
        'Button26
        '
        Button26.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button26.Location = New System.Drawing.Point(469, 111)
        Button26.Name = "Button26"
        Button26.Size = New System.Drawing.Size(101, 66)
        Button26.TabIndex = 449
        Button26.Text = "Export Excel สรุปGAP Quavitix"
        Button26.Visible = False
        '
        'Button21
        '
        Button21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button21.Location = New System.Drawing.Point(292, 106)
        Button21.Name = "Button21"
        Button21.Size = New System.Drawing.Size(100, 20)
        Button21.TabIndex = 436
        Button21.Text = "Thestar"
        Button21.Visible = False
        '
        'TextBox6
        '
        TextBox6.Location = New System.Drawing.Point(179, 106)
        TextBox6.Name = "TextBox6"
        TextBox6.Size = New System.Drawing.Size(110, 20)
        TextBox6.TabIndex = 447
        TextBox6.Visible = False
        '
        'Button24
        '
        Button24.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button24.Location = New System.Drawing.Point(13, 106)
        Button24.Name = "Button24"
        Button24.Size = New System.Drawing.Size(140, 32)
        Button24.TabIndex = 448
        Button24.Text = "Export Excel KPI แนวตั้งก่อนประเมิน"
        '
        'Button19
        '
        Button19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button19.Location = New System.Drawing.Point(318, 146)
        Button19.Name = "Button19"
        Button19.Size = New System.Drawing.Size(140, 30)
        Button19.TabIndex = 440
        Button19.Text = "Export Excel สรุปเกรดแผนก"
        Button19.Visible = False
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(162, 73)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(71, 13)
        Label6.TabIndex = 445
        Label6.Text = "รหัสผู้ประเมิน"
        Label6.Visible = False
        '
        'Button7
        '
        Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button7.Location = New System.Drawing.Point(13, 63)
        Button7.Name = "Button7"
        Button7.Size = New System.Drawing.Size(140, 32)
        Button7.TabIndex = 429
        Button7.Text = "Export Excel Competency แนวนอน"
        '
        'TextBox2
        '
        TextBox2.Location = New System.Drawing.Point(235, 69)
        TextBox2.Name = "TextBox2"
        TextBox2.Size = New System.Drawing.Size(80, 20)
        TextBox2.TabIndex = 444
        TextBox2.Visible = False
        '
        'Button15
        '
        Button15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button15.Location = New System.Drawing.Point(13, 25)
        Button15.Name = "Button15"
        Button15.Size = New System.Drawing.Size(140, 32)
        Button15.TabIndex = 436
        Button15.Text = "Export Excel Competency แนวตั้ง"
        '
        'GroupBox8
        '
        GroupBox8.Controls.Add(CheckBox5)
        GroupBox8.Controls.Add(CheckBox1)
        GroupBox8.Controls.Add(Button20)
        GroupBox8.Location = New System.Drawing.Point(332, 12)
        GroupBox8.Name = "GroupBox8"
        GroupBox8.Size = New System.Drawing.Size(277, 80)
        GroupBox8.TabIndex = 443
        GroupBox8.TabStop = False
        GroupBox8.Text = "Excel "
        '
        'CheckBox5
        '
        CheckBox5.AutoSize = True
        CheckBox5.ForeColor = System.Drawing.Color.Blue
        CheckBox5.Location = New System.Drawing.Point(203, 58)
        CheckBox5.Name = "CheckBox5"
        CheckBox5.Size = New System.Drawing.Size(66, 17)
        CheckBox5.TabIndex = 456
        CheckBox5.Text = "แยกช่อง"
        CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        CheckBox1.AutoSize = True
        CheckBox1.Checked = True
        CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        CheckBox1.Enabled = False
        CheckBox1.Location = New System.Drawing.Point(65, 12)
        CheckBox1.Name = "CheckBox1"
        CheckBox1.Size = New System.Drawing.Size(85, 17)
        CheckBox1.TabIndex = 442
        CheckBox1.Text = "คิดเฉลี่ยทั้งปี"
        CheckBox1.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Button20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button20.Location = New System.Drawing.Point(6, 35)
        Button20.Name = "Button20"
        Button20.Size = New System.Drawing.Size(196, 42)
        Button20.TabIndex = 441
        Button20.Text = "Export Excel สรุปเกรด และคะแนนพนักงาน"
        '
        'Button16
        '
        Button16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button16.Location = New System.Drawing.Point(13, 144)
        Button16.Name = "Button16"
        Button16.Size = New System.Drawing.Size(140, 32)
        Button16.TabIndex = 437
        Button16.Text = "Export Excel KPI แนวตั้ง หลังประเมิน"
        '
        'Button17
        '
        Button17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button17.Location = New System.Drawing.Point(170, 145)
        Button17.Name = "Button17"
        Button17.Size = New System.Drawing.Size(140, 30)
        Button17.TabIndex = 439
        Button17.Text = "Export Excel แผนก"
        Button17.Visible = False
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(180, 22)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(52, 13)
        Label9.TabIndex = 44
        Label9.Text = "ปีประเมิน"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(15, 22)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(71, 13)
        Label7.TabIndex = 42
        Label7.Text = "เดือนประเมิน"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(328, 22)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(70, 13)
        Label8.TabIndex = 43
        Label8.Text = "ครั้งที่ประเมิน"
        '
        'GroupBox7
        '
        GroupBox7.Controls.Add(Button14)
        GroupBox7.Controls.Add(GridEX1)
        GroupBox7.Controls.Add(Button9)
        GroupBox7.Location = New System.Drawing.Point(71, 218)
        GroupBox7.Name = "GroupBox7"
        GroupBox7.Size = New System.Drawing.Size(411, 234)
        GroupBox7.TabIndex = 428
        GroupBox7.TabStop = False
        GroupBox7.Text = "GroupBox7"
        GroupBox7.Visible = False
        '
        'Button14
        '
        Button14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button14.Location = New System.Drawing.Point(378, 5)
        Button14.Name = "Button14"
        Button14.Size = New System.Drawing.Size(33, 27)
        Button14.TabIndex = 51
        Button14.Text = "ปิด"
        '
        'GridEX1
        '
        GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridEX1.Location = New System.Drawing.Point(11, 19)
        GridEX1.Name = "GridEX1"
        GridEX1.RecordNavigator = True
        GridEX1.Size = New System.Drawing.Size(398, 209)
        GridEX1.TabIndex = 1
        '
        'Button9
        '
        Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button9.Location = New System.Drawing.Point(338, 216)
        Button9.Name = "Button9"
        Button9.Size = New System.Drawing.Size(80, 32)
        Button9.TabIndex = 433
        Button9.Text = "ปิด"
        Button9.Visible = False
        '
        'Label2
        '
        Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Label2.Location = New System.Drawing.Point(9, -36)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(440, 24)
        Label2.TabIndex = 428
        Label2.Text = "***รหัสหัวข้อไม่ควรซ้ำ ในกรณีการประเมินปีเดียวกันเดือนเดียวกันครั้งเดียวกันคนเดียวกันแต่มีม" & _
            "ากกว่า 1 หัวข้อประเมิน"
        '
        'Button2
        '
        Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button2.Location = New System.Drawing.Point(-2, 37)
        Button2.Name = "Button2"
        Button2.Size = New System.Drawing.Size(198, 32)
        Button2.TabIndex = 51
        Button2.Text = "ปิด"
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(RadioButton3)
        GroupBox2.Controls.Add(Button5)
        GroupBox2.Controls.Add(Button22)
        GroupBox2.Controls.Add(RadioButton2)
        GroupBox2.Controls.Add(Button4)
        GroupBox2.Controls.Add(TextBox1)
        GroupBox2.Controls.Add(Label3)
        GroupBox2.Controls.Add(MccOrga)
        GroupBox2.Controls.Add(RadioButton1)
        GroupBox2.Controls.Add(Button8)
        GroupBox2.Location = New System.Drawing.Point(5, -2)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(630, 114)
        GroupBox2.TabIndex = 1
        GroupBox2.TabStop = False
        GroupBox2.Text = "แก้ไขรหัสkpi"
        GroupBox2.Visible = False
        '
        'Button5
        '
        Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button5.Location = New System.Drawing.Point(112, 46)
        Button5.Name = "Button5"
        Button5.Size = New System.Drawing.Size(80, 32)
        Button5.TabIndex = 56
        Button5.Text = "Load ข้อมูล"
        '
        'Button4
        '
        Button4.Enabled = False
        Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button4.Location = New System.Drawing.Point(384, 46)
        Button4.Name = "Button4"
        Button4.Size = New System.Drawing.Size(80, 32)
        Button4.TabIndex = 55
        Button4.Text = "OK"
        '
        'TextBox1
        '
        TextBox1.Location = New System.Drawing.Point(280, 54)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New System.Drawing.Size(88, 20)
        TextBox1.TabIndex = 54
        '
        'Label3
        '
        Label3.Location = New System.Drawing.Point(208, 62)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(64, 16)
        Label3.TabIndex = 13
        Label3.Text = "เปลี่ยนเป็น"
        '
        'MccOrga
        '
        MccOrga.BackColor = System.Drawing.Color.White
        MccOrga.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout28.LayoutString = resources.GetString("GridEXLayout28.LayoutString")
        MccOrga.DesignTimeLayout = GridEXLayout28
        MccOrga.DisplayMember = "mev_code"
        MccOrga.ForeColor = System.Drawing.SystemColors.WindowText
        MccOrga.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        MccOrga.Location = New System.Drawing.Point(11, 54)
        MccOrga.Name = "MccOrga"
        MccOrga.Size = New System.Drawing.Size(92, 20)
        MccOrga.TabIndex = 12
        MccOrga.ValueMember = "mev_code"
        '
        'Button8
        '
        Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button8.Location = New System.Drawing.Point(471, 48)
        Button8.Name = "Button8"
        Button8.Size = New System.Drawing.Size(110, 28)
        Button8.TabIndex = 432
        Button8.Text = "KPI Data Attach"
        '
        'Label4
        '
        Label4.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Label4.Location = New System.Drawing.Point(10, 16)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(448, 56)
        Label4.TabIndex = 428
        Label4.Text = "รูปแบบข้อมูลคะแนนเสียสะสม =รหัสพนักงานของผู้ประเมิน,รหัสพนักงานของผู้ถูกประเมิน,รหัสแบบ" & _
            "ฟอร" & ChrW(&H81) & "E,คะแนนเสียสะสม     ตัวอย่าง008213,008775,TSH-02,10"
        '
        'GroupBox4
        '
        GroupBox4.Controls.Add(Label2)
        GroupBox4.Controls.Add(XpGradientPanel1)
        GroupBox4.Location = New System.Drawing.Point(10, 228)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(616, 182)
        GroupBox4.TabIndex = 429
        GroupBox4.TabStop = False
        GroupBox4.Visible = False
        '
        'XpGradientPanel1
        '
        XpGradientPanel1.Controls.Add(GroupBox5)
        XpGradientPanel1.Controls.Add(GroupBox6)
        XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        XpGradientPanel1.EndColor = System.Drawing.Color.LavenderBlush
        XpGradientPanel1.Location = New System.Drawing.Point(3, 16)
        XpGradientPanel1.Name = "XpGradientPanel1"
        XpGradientPanel1.Size = New System.Drawing.Size(610, 163)
        XpGradientPanel1.StartColor = System.Drawing.Color.White
        XpGradientPanel1.TabIndex = 429
        '
        'GroupBox5
        '
        GroupBox5.BackColor = System.Drawing.Color.Pink
        GroupBox5.Controls.Add(XtraProgressBar1)
        GroupBox5.Location = New System.Drawing.Point(13, 24)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New System.Drawing.Size(448, 112)
        GroupBox5.TabIndex = 177
        GroupBox5.TabStop = False
        '
        'XtraProgressBar1
        '
        XtraProgressBar1.Location = New System.Drawing.Point(16, 32)
        XtraProgressBar1.Name = "XtraProgressBar1"
        XtraProgressBar1.Size = New System.Drawing.Size(408, 48)
        XtraProgressBar1.TabIndex = 175
        XtraProgressBar1.Visible = False
        '
        'GroupBox6
        '
        GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        GroupBox6.Location = New System.Drawing.Point(21, 40)
        GroupBox6.Name = "GroupBox6"
        GroupBox6.Size = New System.Drawing.Size(456, 112)
        GroupBox6.TabIndex = 176
        GroupBox6.TabStop = False
        '
        'TextBox8
        '
        TextBox8.Location = New System.Drawing.Point(108, 492)
        TextBox8.Name = "TextBox8"
        TextBox8.Size = New System.Drawing.Size(83, 20)
        TextBox8.TabIndex = 430
        TextBox8.Visible = False
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(1, 497)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(104, 13)
        Label5.TabIndex = 431
        Label5.Text = "เลขหลักรหัสพนักงาน"
        Label5.Visible = False
        '
        'Button10
        '
        Button10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button10.Location = New System.Drawing.Point(28, 46)
        Button10.Name = "Button10"
        Button10.Size = New System.Drawing.Size(196, 32)
        Button10.TabIndex = 430
        Button10.Text = "ส่ง Email แจ้งเตือน"
        '
        'Button11
        '
        Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button11.Location = New System.Drawing.Point(17, 94)
        Button11.Name = "Button11"
        Button11.Size = New System.Drawing.Size(133, 32)
        Button11.TabIndex = 431
        Button11.Text = "กำหนดผู้ดูผลประเมิน"
        Button11.Visible = False
        '
        'Button13
        '
        Button13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button13.Location = New System.Drawing.Point(0, 131)
        Button13.Name = "Button13"
        Button13.Size = New System.Drawing.Size(140, 32)
        Button13.TabIndex = 435
        Button13.Text = "กำหนดผู้ประเมิน1-3"
        Button13.Visible = False
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(347, 32)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(70, 13)
        Label13.TabIndex = 43
        Label13.Text = "ครั้งที่ประเมิน"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(17, 32)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(71, 13)
        Label12.TabIndex = 42
        Label12.Text = "เดือนประเมิน"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(203, 32)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(52, 13)
        Label11.TabIndex = 44
        Label11.Text = "ปีประเมิน"
        '
        'TextBox3
        '
        TextBox3.Location = New System.Drawing.Point(419, 24)
        TextBox3.Name = "TextBox3"
        TextBox3.Size = New System.Drawing.Size(48, 20)
        TextBox3.TabIndex = 53
        TextBox3.Text = "1"
        '
        'MultiColumnCombo2
        '
        MultiColumnCombo2.BackColor = System.Drawing.SystemColors.Window
        MultiColumnCombo2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout29.LayoutString = resources.GetString("GridEXLayout29.LayoutString")
        MultiColumnCombo2.DesignTimeLayout = GridEXLayout29
        MultiColumnCombo2.DisplayMember = "yea_nameT"
        MultiColumnCombo2.ForeColor = System.Drawing.SystemColors.WindowText
        MultiColumnCombo2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        MultiColumnCombo2.Location = New System.Drawing.Point(251, 24)
        MultiColumnCombo2.Name = "MultiColumnCombo2"
        MultiColumnCombo2.Size = New System.Drawing.Size(88, 20)
        MultiColumnCombo2.TabIndex = 425
        MultiColumnCombo2.ValueMember = "yea_id"
        '
        'GroupBox9
        '
        GroupBox9.BackColor = System.Drawing.Color.LightCoral
        GroupBox9.Controls.Add(MultiColumnCombo1)
        GroupBox9.Controls.Add(TextBox5)
        GroupBox9.Controls.Add(Label15)
        GroupBox9.Controls.Add(TextBox4)
        GroupBox9.Controls.Add(Label14)
        GroupBox9.Controls.Add(Label10)
        GroupBox9.Controls.Add(MultiColumnCombo3)
        GroupBox9.Controls.Add(MultiColumnCombo2)
        GroupBox9.Controls.Add(Button23)
        GroupBox9.Controls.Add(TextBox3)
        GroupBox9.Controls.Add(Label11)
        GroupBox9.Controls.Add(Label12)
        GroupBox9.Controls.Add(Label13)
        GroupBox9.Location = New System.Drawing.Point(5, 120)
        GroupBox9.Name = "GroupBox9"
        GroupBox9.Size = New System.Drawing.Size(626, 116)
        GroupBox9.TabIndex = 446
        GroupBox9.TabStop = False
        GroupBox9.Text = "โอนยัง KPI ของผู้ถูกประเมิน ไปให้ผู้ประเมินท่านใหม่"
        GroupBox9.Visible = False
        '
        'MultiColumnCombo1
        '
        MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout30.LayoutString = resources.GetString("GridEXLayout30.LayoutString")
        MultiColumnCombo1.DesignTimeLayout = GridEXLayout30
        MultiColumnCombo1.DisplayMember = "mon_nameT"
        MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        MultiColumnCombo1.Location = New System.Drawing.Point(109, 24)
        MultiColumnCombo1.Name = "MultiColumnCombo1"
        MultiColumnCombo1.Size = New System.Drawing.Size(88, 20)
        MultiColumnCombo1.TabIndex = 433
        MultiColumnCombo1.ValueMember = "mon_id"
        '
        'TextBox5
        '
        TextBox5.Location = New System.Drawing.Point(328, 81)
        TextBox5.Name = "TextBox5"
        TextBox5.Size = New System.Drawing.Size(144, 20)
        TextBox5.TabIndex = 432
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(240, 89)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(98, 13)
        Label15.TabIndex = 431
        Label15.Text = "รหัสผู้ประเมินใหม" & ChrW(&H81) & "E"
        '
        'TextBox4
        '
        TextBox4.Location = New System.Drawing.Point(108, 82)
        TextBox4.Name = "TextBox4"
        TextBox4.Size = New System.Drawing.Size(126, 20)
        TextBox4.TabIndex = 430
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(20, 90)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(85, 13)
        Label14.TabIndex = 429
        Label14.Text = "รหัสผู้ถูกประเมิน"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(10, 64)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(94, 13)
        Label10.TabIndex = 428
        Label10.Text = "แบบฟอร์" & ChrW(&H81) & "มประเมิน"
        '
        'MultiColumnCombo3
        '
        MultiColumnCombo3.BackColor = System.Drawing.SystemColors.Window
        MultiColumnCombo3.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout31.LayoutString = resources.GetString("GridEXLayout31.LayoutString")
        MultiColumnCombo3.DesignTimeLayout = GridEXLayout31
        MultiColumnCombo3.DisplayMember = "set_name"
        MultiColumnCombo3.ForeColor = System.Drawing.SystemColors.WindowText
        MultiColumnCombo3.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        MultiColumnCombo3.Location = New System.Drawing.Point(107, 57)
        MultiColumnCombo3.Name = "MultiColumnCombo3"
        MultiColumnCombo3.Size = New System.Drawing.Size(370, 20)
        MultiColumnCombo3.TabIndex = 427
        MultiColumnCombo3.ValueMember = "set_id"
        '
        'Button23
        '
        Button23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button23.Location = New System.Drawing.Point(521, 19)
        Button23.Name = "Button23"
        Button23.Size = New System.Drawing.Size(80, 32)
        Button23.TabIndex = 50
        Button23.Text = "ตกลง"
        '
        'Button28
        '
        Button28.BackColor = System.Drawing.SystemColors.ActiveCaption
        Button28.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Button28.ImageIndex = 1
        Button28.Location = New System.Drawing.Point(8, 63)
        Button28.Name = "Button28"
        Button28.Size = New System.Drawing.Size(176, 50)
        Button28.TabIndex = 265
        Button28.Text = "แก้ไข , โอนย้าย KPI"
        Button28.UseVisualStyleBackColor = False
        '
        'Button27
        '
        Button27.BackColor = System.Drawing.SystemColors.ActiveCaption
        Button27.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Button27.ImageIndex = 1
        Button27.Location = New System.Drawing.Point(8, 13)
        Button27.Name = "Button27"
        Button27.Size = New System.Drawing.Size(176, 50)
        Button27.TabIndex = 257
        Button27.Text = "Import Excel KPI"
        Button27.UseVisualStyleBackColor = False
        '
        'Button30
        '
        Button30.BackColor = System.Drawing.SystemColors.ActiveCaption
        Button30.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Button30.ImageIndex = 2
        Button30.Location = New System.Drawing.Point(8, 172)
        Button30.Name = "Button30"
        Button30.Size = New System.Drawing.Size(176, 48)
        Button30.TabIndex = 263
        Button30.Text = "Report Evaluation"
        Button30.UseVisualStyleBackColor = False
        '
        'GroupBox10
        '
        GroupBox10.Controls.Add(GroupBox21)
        GroupBox10.Controls.Add(Button49)
        GroupBox10.Controls.Add(Button28)
        GroupBox10.Controls.Add(GroupBox12)
        GroupBox10.Controls.Add(Button27)
        GroupBox10.Controls.Add(Button30)
        GroupBox10.Controls.Add(Button34)
        GroupBox10.Controls.Add(Button35)
        GroupBox10.Controls.Add(Button36)
        GroupBox10.Controls.Add(Button37)
        GroupBox10.Controls.Add(TextBox8)
        GroupBox10.Controls.Add(Label5)
        GroupBox10.Location = New System.Drawing.Point(641, -2)
        GroupBox10.Name = "GroupBox10"
        GroupBox10.Size = New System.Drawing.Size(190, 518)
        GroupBox10.TabIndex = 451
        GroupBox10.TabStop = False
        '
        'Button49
        '
        Button49.BackColor = System.Drawing.SystemColors.ActiveCaption
        Button49.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Button49.ImageIndex = 8
        Button49.Location = New System.Drawing.Point(11, 335)
        Button49.Name = "Button49"
        Button49.Size = New System.Drawing.Size(176, 48)
        Button49.TabIndex = 435
        Button49.Text = "กำหนด Path เอกสาร"
        Button49.UseVisualStyleBackColor = False
        Button49.Visible = False
        '
        'GroupBox12
        '
        GroupBox12.Controls.Add(Button11)
        GroupBox12.Controls.Add(Button13)
        GroupBox12.Controls.Add(Button10)
        GroupBox12.Controls.Add(Label4)
        GroupBox12.Controls.Add(Button2)
        GroupBox12.Location = New System.Drawing.Point(26, 184)
        GroupBox12.Name = "GroupBox12"
        GroupBox12.Size = New System.Drawing.Size(156, 166)
        GroupBox12.TabIndex = 264
        GroupBox12.TabStop = False
        GroupBox12.Text = "ของเก่า"
        GroupBox12.Visible = False
        '
        'Button34
        '
        Button34.BackColor = System.Drawing.SystemColors.ActiveCaption
        Button34.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Button34.ImageIndex = 4
        Button34.Location = New System.Drawing.Point(10, 227)
        Button34.Name = "Button34"
        Button34.Size = New System.Drawing.Size(176, 48)
        Button34.TabIndex = 258
        Button34.Text = "ส่งEmail แจ้งเตือน"
        Button34.UseVisualStyleBackColor = False
        Button34.Visible = False
        '
        'Button35
        '
        Button35.BackColor = System.Drawing.SystemColors.ActiveCaption
        Button35.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Button35.ImageIndex = 0
        Button35.Location = New System.Drawing.Point(6, 450)
        Button35.Name = "Button35"
        Button35.Size = New System.Drawing.Size(176, 48)
        Button35.TabIndex = 262
        Button35.Text = "ออก"
        Button35.UseVisualStyleBackColor = False
        '
        'Button36
        '
        Button36.BackColor = System.Drawing.SystemColors.ActiveCaption
        Button36.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Button36.ImageIndex = 5
        Button36.Location = New System.Drawing.Point(8, 118)
        Button36.Name = "Button36"
        Button36.Size = New System.Drawing.Size(176, 48)
        Button36.TabIndex = 260
        Button36.Text = "Export Excel "
        Button36.UseVisualStyleBackColor = False
        '
        'Button37
        '
        Button37.BackColor = System.Drawing.SystemColors.ActiveCaption
        Button37.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Button37.ImageIndex = 8
        Button37.Location = New System.Drawing.Point(9, 281)
        Button37.Name = "Button37"
        Button37.Size = New System.Drawing.Size(176, 48)
        Button37.TabIndex = 259
        Button37.Text = "กำหนดผู้ดูผลประเมิน(ลำดับขั้น)"
        Button37.UseVisualStyleBackColor = False
        Button37.Visible = False
        '
        'GroupBox11
        '
        GroupBox11.Controls.Add(GroupBox20)
        GroupBox11.Controls.Add(GroupBox3)
        GroupBox11.Location = New System.Drawing.Point(7, 51)
        GroupBox11.Name = "GroupBox11"
        GroupBox11.Size = New System.Drawing.Size(632, 177)
        GroupBox11.TabIndex = 452
        GroupBox11.TabStop = False
        GroupBox11.Text = "Import KPI"
        GroupBox11.Visible = False
        '
        'GroupBox20
        '
        GroupBox20.Controls.Add(Panel1)
        GroupBox20.Location = New System.Drawing.Point(5, 177)
        GroupBox20.Name = "GroupBox20"
        GroupBox20.Size = New System.Drawing.Size(615, 177)
        GroupBox20.TabIndex = 478
        GroupBox20.TabStop = False
        GroupBox20.Text = "Import Financial KPIs 20 filelds"
        GroupBox20.Visible = False
        '
        'Panel1
        '
        Panel1.Controls.Add(Label20)
        Panel1.Controls.Add(Label21)
        Panel1.Controls.Add(Label22)
        Panel1.Controls.Add(TextBox15)
        Panel1.Controls.Add(TextBox16)
        Panel1.Controls.Add(Button51)
        Panel1.Controls.Add(TextBox17)
        Panel1.Controls.Add(Button52)
        Panel1.Controls.Add(CheckBox6)
        Panel1.Controls.Add(AxCrystalReport1)
        Panel1.Controls.Add(Button53)
        Panel1.Controls.Add(Button54)
        Panel1.Controls.Add(Label23)
        Panel1.Location = New System.Drawing.Point(5, 16)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(601, 155)
        Panel1.TabIndex = 49
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(372, 131)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(75, 13)
        Label20.TabIndex = 443
        Label20.Text = "รหัสแบบฟอร์ม"
        Label20.Visible = False
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Location = New System.Drawing.Point(311, 131)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(59, 13)
        Label21.TabIndex = 442
        Label21.Text = "รหัสหัวหน้า"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Location = New System.Drawing.Point(245, 131)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(58, 13)
        Label22.TabIndex = 441
        Label22.Text = "รหัสลูกน้อง"
        '
        'TextBox15
        '
        TextBox15.Location = New System.Drawing.Point(369, 107)
        TextBox15.Name = "TextBox15"
        TextBox15.Size = New System.Drawing.Size(48, 20)
        TextBox15.TabIndex = 440
        TextBox15.Visible = False
        '
        'TextBox16
        '
        TextBox16.Location = New System.Drawing.Point(314, 107)
        TextBox16.Name = "TextBox16"
        TextBox16.Size = New System.Drawing.Size(48, 20)
        TextBox16.TabIndex = 439
        '
        'Button51
        '
        Button51.Location = New System.Drawing.Point(503, 103)
        Button51.Name = "Button51"
        Button51.Size = New System.Drawing.Size(80, 32)
        Button51.TabIndex = 48
        Button51.Text = "ตรวจสอบ Financial KPIs"
        '
        'TextBox17
        '
        TextBox17.Location = New System.Drawing.Point(253, 107)
        TextBox17.Name = "TextBox17"
        TextBox17.Size = New System.Drawing.Size(48, 20)
        TextBox17.TabIndex = 438
        '
        'Button52
        '
        Button52.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button52.Location = New System.Drawing.Point(194, 106)
        Button52.Name = "Button52"
        Button52.Size = New System.Drawing.Size(50, 22)
        Button52.TabIndex = 437
        Button52.Text = "[ลบ]"
        '
        'CheckBox6
        '
        CheckBox6.AutoSize = True
        CheckBox6.Location = New System.Drawing.Point(343, 78)
        CheckBox6.Name = "CheckBox6"
        CheckBox6.Size = New System.Drawing.Size(152, 17)
        CheckBox6.TabIndex = 435
        CheckBox6.Text = "อัพเดตได้กรณีประเมินแล้ว"
        CheckBox6.UseVisualStyleBackColor = True
        '
        'AxCrystalReport1
        '
        AxCrystalReport1.Enabled = True
        AxCrystalReport1.Location = New System.Drawing.Point(218, 39)
        AxCrystalReport1.Name = "AxCrystalReport1"
        AxCrystalReport1.OcxState = CType(resources.GetObject("AxCrystalReport1.OcxState"), System.Windows.Forms.AxHost.State)
        AxCrystalReport1.Size = New System.Drawing.Size(28, 28)
        AxCrystalReport1.TabIndex = 433
        '
        'Button53
        '
        Button53.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button53.Location = New System.Drawing.Point(194, 69)
        Button53.Name = "Button53"
        Button53.Size = New System.Drawing.Size(141, 32)
        Button53.TabIndex = 429
        Button53.Text = "โหลด Excel .XLSX เท่านั้น"
        '
        'Button54
        '
        Button54.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button54.Location = New System.Drawing.Point(515, 69)
        Button54.Name = "Button54"
        Button54.Size = New System.Drawing.Size(80, 32)
        Button54.TabIndex = 50
        Button54.Text = "ตกลง"
        Button54.Visible = False
        '
        'Label23
        '
        Label23.ForeColor = System.Drawing.SystemColors.Desktop
        Label23.Location = New System.Drawing.Point(8, 6)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(590, 72)
        Label23.TabIndex = 427
        Label23.Text = resources.GetString("Label23.Text")
        '
        'GroupBox14
        '
        GroupBox14.Controls.Add(GroupBox17)
        GroupBox14.Controls.Add(Txtno)
        GroupBox14.Controls.Add(Label8)
        GroupBox14.Controls.Add(Label7)
        GroupBox14.Controls.Add(Label9)
        GroupBox14.Controls.Add(ccmMonth)
        GroupBox14.Controls.Add(cmbYear)
        GroupBox14.Location = New System.Drawing.Point(6, -2)
        GroupBox14.Name = "GroupBox14"
        GroupBox14.Size = New System.Drawing.Size(629, 49)
        GroupBox14.TabIndex = 0
        GroupBox14.TabStop = False
        GroupBox14.Visible = False
        '
        'GroupBox17
        '
        GroupBox17.Controls.Add(CheckBox3)
        GroupBox17.Controls.Add(GroupBox18)
        GroupBox17.Controls.Add(Button45)
        GroupBox17.Controls.Add(Button44)
        GroupBox17.Controls.Add(Button43)
        GroupBox17.Controls.Add(Button42)
        GroupBox17.Controls.Add(Button40)
        GroupBox17.Location = New System.Drawing.Point(7, 7)
        GroupBox17.Name = "GroupBox17"
        GroupBox17.Size = New System.Drawing.Size(616, 42)
        GroupBox17.TabIndex = 427
        GroupBox17.TabStop = False
        GroupBox17.Text = "Import พนักงานประเมิน"
        GroupBox17.Visible = False
        '
        'CheckBox3
        '
        CheckBox3.AutoSize = True
        CheckBox3.ForeColor = System.Drawing.Color.Blue
        CheckBox3.Location = New System.Drawing.Point(524, 15)
        CheckBox3.Name = "CheckBox3"
        CheckBox3.Size = New System.Drawing.Size(53, 17)
        CheckBox3.TabIndex = 455
        CheckBox3.Text = "ฟอร์ม"
        CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        GroupBox18.Controls.Add(Button48)
        GroupBox18.Controls.Add(MultiColumnCombo4)
        GroupBox18.Location = New System.Drawing.Point(127, 9)
        GroupBox18.Name = "GroupBox18"
        GroupBox18.Size = New System.Drawing.Size(282, 100)
        GroupBox18.TabIndex = 454
        GroupBox18.TabStop = False
        GroupBox18.Text = "เลือกแบบฟอร์มที่ต้องการSysn แยก"
        GroupBox18.Visible = False
        '
        'Button48
        '
        Button48.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button48.Location = New System.Drawing.Point(204, 9)
        Button48.Name = "Button48"
        Button48.Size = New System.Drawing.Size(75, 21)
        Button48.TabIndex = 480
        Button48.Text = "คำนวนเกรด"
        '
        'MultiColumnCombo4
        '
        MultiColumnCombo4.BackColor = System.Drawing.SystemColors.Window
        MultiColumnCombo4.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout32.LayoutString = resources.GetString("GridEXLayout32.LayoutString")
        MultiColumnCombo4.DesignTimeLayout = GridEXLayout32
        MultiColumnCombo4.DisplayMember = "setncode"
        MultiColumnCombo4.ForeColor = System.Drawing.SystemColors.WindowText
        MultiColumnCombo4.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        MultiColumnCombo4.Location = New System.Drawing.Point(5, 11)
        MultiColumnCombo4.Name = "MultiColumnCombo4"
        MultiColumnCombo4.Size = New System.Drawing.Size(193, 20)
        MultiColumnCombo4.TabIndex = 446
        MultiColumnCombo4.ValueMember = "set_id"
        '
        'Button45
        '
        Button45.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button45.ForeColor = System.Drawing.Color.Blue
        Button45.Location = New System.Drawing.Point(469, 12)
        Button45.Name = "Button45"
        Button45.Size = New System.Drawing.Size(52, 25)
        Button45.TabIndex = 453
        Button45.Text = "Sysn OT"
        '
        'Button44
        '
        Button44.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button44.ForeColor = System.Drawing.Color.Red
        Button44.Location = New System.Drawing.Point(409, 12)
        Button44.Name = "Button44"
        Button44.Size = New System.Drawing.Size(55, 25)
        Button44.TabIndex = 452
        Button44.Text = "Sysn ลา"
        '
        'Button43
        '
        Button43.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button43.Location = New System.Drawing.Point(576, 12)
        Button43.Name = "Button43"
        Button43.Size = New System.Drawing.Size(39, 25)
        Button43.TabIndex = 451
        Button43.Text = "ปิด"
        '
        'Button42
        '
        Button42.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button42.Location = New System.Drawing.Point(129, 12)
        Button42.Name = "Button42"
        Button42.Size = New System.Drawing.Size(278, 25)
        Button42.TabIndex = 450
        Button42.Text = "ImportExcel.XLSXเท่านั้น การกำหนดแบบฟอร์มกับพนักงาน"
        Button42.Visible = False
        '
        'Button40
        '
        Button40.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button40.Location = New System.Drawing.Point(8, 11)
        Button40.Name = "Button40"
        Button40.Size = New System.Drawing.Size(115, 25)
        Button40.TabIndex = 449
        Button40.Text = "ImportExcel.Xlsเท่านั้น"
        '
        'GroupBox15
        '
        GroupBox15.Controls.Add(Button31)
        GroupBox15.Controls.Add(Button32)
        GroupBox15.Controls.Add(GridEX2)
        GroupBox15.Controls.Add(Button33)
        GroupBox15.Location = New System.Drawing.Point(30, 235)
        GroupBox15.Name = "GroupBox15"
        GroupBox15.Size = New System.Drawing.Size(606, 271)
        GroupBox15.TabIndex = 477
        GroupBox15.TabStop = False
        GroupBox15.Text = "GroupBox15"
        GroupBox15.Visible = False
        '
        'Button31
        '
        Button31.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button31.Location = New System.Drawing.Point(744, 9)
        Button31.Name = "Button31"
        Button31.Size = New System.Drawing.Size(39, 17)
        Button31.TabIndex = 442
        Button31.Text = "ปิด"
        '
        'Button32
        '
        Button32.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button32.Location = New System.Drawing.Point(932, 19)
        Button32.Name = "Button32"
        Button32.Size = New System.Drawing.Size(33, 27)
        Button32.TabIndex = 51
        Button32.Text = "ปิด"
        '
        'GridEX2
        '
        GridEX2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridEX2.Location = New System.Drawing.Point(11, 32)
        GridEX2.Name = "GridEX2"
        GridEX2.RecordNavigator = True
        GridEX2.Size = New System.Drawing.Size(581, 228)
        GridEX2.TabIndex = 1
        '
        'Button33
        '
        Button33.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button33.Location = New System.Drawing.Point(338, 216)
        Button33.Name = "Button33"
        Button33.Size = New System.Drawing.Size(80, 32)
        Button33.TabIndex = 433
        Button33.Text = "ปิด"
        Button33.Visible = False
        '
        'GroupBox16
        '
        GroupBox16.Controls.Add(Button41)
        GroupBox16.Controls.Add(Button39)
        GroupBox16.Controls.Add(Label19)
        GroupBox16.Controls.Add(TextBox14)
        GroupBox16.Controls.Add(Button38)
        GroupBox16.Location = New System.Drawing.Point(8, 416)
        GroupBox16.Name = "GroupBox16"
        GroupBox16.Size = New System.Drawing.Size(621, 40)
        GroupBox16.TabIndex = 427
        GroupBox16.TabStop = False
        GroupBox16.Text = "คะแนนเต็ม,คะแนนได้,รหัสพนักงาน"
        GroupBox16.Visible = False
        '
        'Button41
        '
        Button41.BackColor = System.Drawing.Color.DarkRed
        Button41.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button41.ForeColor = System.Drawing.Color.Red
        Button41.Location = New System.Drawing.Point(526, 11)
        Button41.Name = "Button41"
        Button41.Size = New System.Drawing.Size(88, 21)
        Button41.TabIndex = 449
        Button41.Text = "ลบทั้งหมด"
        Button41.UseVisualStyleBackColor = False
        '
        'Button39
        '
        Button39.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button39.Location = New System.Drawing.Point(384, 10)
        Button39.Name = "Button39"
        Button39.Size = New System.Drawing.Size(88, 21)
        Button39.TabIndex = 448
        Button39.Text = "ตรวจสอบ"
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Location = New System.Drawing.Point(217, 16)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(67, 13)
        Label19.TabIndex = 447
        Label19.Text = "รหัสพนักงาน"
        '
        'TextBox14
        '
        TextBox14.Location = New System.Drawing.Point(294, 11)
        TextBox14.Name = "TextBox14"
        TextBox14.Size = New System.Drawing.Size(80, 20)
        TextBox14.TabIndex = 446
        '
        'Button38
        '
        Button38.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button38.Location = New System.Drawing.Point(22, 15)
        Button38.Name = "Button38"
        Button38.Size = New System.Drawing.Size(132, 21)
        Button38.TabIndex = 437
        Button38.Text = "Import TimePoint"
        Button38.Visible = False
        '
        'GroupBox21
        '
        GroupBox21.Controls.Add(CheckBox7)
        GroupBox21.Controls.Add(Button55)
        GroupBox21.Controls.Add(TextBox18)
        GroupBox21.Controls.Add(Label24)
        GroupBox21.Controls.Add(Button18)
        GroupBox21.Location = New System.Drawing.Point(1, 343)
        GroupBox21.Name = "GroupBox21"
        GroupBox21.Size = New System.Drawing.Size(185, 104)
        GroupBox21.TabIndex = 452
        GroupBox21.TabStop = False
        GroupBox21.Text = "Import Time"
        GroupBox21.Visible = False
        '
        'TextBox18
        '
        TextBox18.Location = New System.Drawing.Point(90, 77)
        TextBox18.Name = "TextBox18"
        TextBox18.Size = New System.Drawing.Size(62, 20)
        TextBox18.TabIndex = 432
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Location = New System.Drawing.Point(5, 83)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(85, 13)
        Label24.TabIndex = 431
        Label24.Text = "รหัสผู้ถูกประเมิน"
        '
        'Button55
        '
        Button55.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button55.Location = New System.Drawing.Point(151, 76)
        Button55.Name = "Button55"
        Button55.Size = New System.Drawing.Size(33, 25)
        Button55.TabIndex = 452
        Button55.Text = "ลบ"
        '
        'CheckBox7
        '
        CheckBox7.AutoSize = True
        CheckBox7.ForeColor = System.Drawing.Color.Blue
        CheckBox7.Location = New System.Drawing.Point(90, 53)
        CheckBox7.Name = "CheckBox7"
        CheckBox7.Size = New System.Drawing.Size(72, 17)
        CheckBox7.TabIndex = 456
        CheckBox7.Text = "ลบทั้งหมด"
        CheckBox7.UseVisualStyleBackColor = True
        '
        'frmImportAllowExp0
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightCoral
        Me.ClientSize = New System.Drawing.Size(837, 521)
        Me.Controls.Add(GroupBox15)
        Me.Controls.Add(GroupBox14)
        Me.Controls.Add(GroupBox16)
        Me.Controls.Add(GroupBox13)
        Me.Controls.Add(GroupBox10)
        Me.Controls.Add(GroupBox9)
        Me.Controls.Add(GroupBox7)
        Me.Controls.Add(GroupBox4)
        Me.Controls.Add(GroupBox2)
        Me.Controls.Add(GroupBox11)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportAllowExp0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "นำข้อมูล EVALUATION"
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox13.ResumeLayout(False)
        GroupBox13.PerformLayout()
        GroupBox19.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GroupBox8.ResumeLayout(False)
        GroupBox8.PerformLayout()
        GroupBox7.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        GroupBox4.ResumeLayout(False)
        XpGradientPanel1.ResumeLayout(False)
        GroupBox5.ResumeLayout(False)
        GroupBox9.ResumeLayout(False)
        GroupBox9.PerformLayout()
        GroupBox10.ResumeLayout(False)
        GroupBox10.PerformLayout()
        GroupBox12.ResumeLayout(False)
        GroupBox11.ResumeLayout(False)
        GroupBox20.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox14.ResumeLayout(False)
        GroupBox14.PerformLayout()
        GroupBox17.ResumeLayout(False)
        GroupBox17.PerformLayout()
        GroupBox18.ResumeLayout(False)
        GroupBox15.ResumeLayout(False)
        CType(Me.GridEX2, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox16.ResumeLayout(False)
        GroupBox16.PerformLayout()
        GroupBox21.ResumeLayout(False)
        GroupBox21.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
