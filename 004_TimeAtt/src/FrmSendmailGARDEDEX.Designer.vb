Partial Class FrmSendmailGARDEDEX
    Friend WithEvents BSave As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.RadioButton
    Friend WithEvents T2 As System.Windows.Forms.RadioButton
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lstAttachments As System.Windows.Forms.ListBox
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Dim ckcomboEmp As Boolean

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout25 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout37 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout38 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout39 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout36 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout40 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout41 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout42 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout43 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout44 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout45 As Janus.Windows.GridEX.GridEXLayout
        GridEXLayout25 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout37 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout38 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout39 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout40 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout36 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout41 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout42 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout43 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout44 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout45 = New Janus.Windows.GridEX.GridEXLayout
        Me.odlgAttachment = New System.Windows.Forms.OpenFileDialog
        Me.erpEmailAddresses = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button6 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.MultiColumnCombo3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label16 = New System.Windows.Forms.Label
        Me.cry1 = New AxCrystal.AxCrystalReport
        Me.Label3 = New System.Windows.Forms.Label
        Me.MultiColumnCombo2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label15 = New System.Windows.Forms.Label
        Me.MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button11 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.ccmMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.cmbYear = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Txtno = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GridEX4 = New Janus.Windows.GridEX.GridEX
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.T2 = New System.Windows.Forms.RadioButton
        Me.T1 = New System.Windows.Forms.RadioButton
        Me.BSave = New System.Windows.Forms.Button
        Me.numPort = New System.Windows.Forms.NumericUpDown
        Me.chkSSL = New System.Windows.Forms.CheckBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtHost = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.txtBody = New System.Windows.Forms.TextBox
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.cboPriority = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.lstAttachments = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.mcc_SelectGroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.rdb_Cm1 = New System.Windows.Forms.RadioButton
        Me.rdb_IDEmp = New System.Windows.Forms.RadioButton
        Me.rdb_All = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.erpEmailAddresses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.xgp1.SuspendLayout()
        CType(Me.GridEX4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'erpEmailAddresses
        '
        Me.erpEmailAddresses.ContainerControl = Me
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(379, 430)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 40)
        Me.Button1.TabIndex = 440
        Me.Button1.Text = "ส่ง E-Mail"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button6)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox2)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox4)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox5)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.GridEX4)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.T2)
        Me.XpGradientPanel1.Controls.Add(Me.T1)
        Me.XpGradientPanel1.Controls.Add(Me.BSave)
        Me.XpGradientPanel1.Controls.Add(Me.numPort)
        Me.XpGradientPanel1.Controls.Add(Me.chkSSL)
        Me.XpGradientPanel1.Controls.Add(Me.txtPassword)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Label9)
        Me.XpGradientPanel1.Controls.Add(Me.txtUsername)
        Me.XpGradientPanel1.Controls.Add(Me.txtHost)
        Me.XpGradientPanel1.Controls.Add(Me.Label10)
        Me.XpGradientPanel1.Controls.Add(Me.Label11)
        Me.XpGradientPanel1.Controls.Add(Me.Label12)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Label8)
        Me.XpGradientPanel1.Controls.Add(Me.Label7)
        Me.XpGradientPanel1.Controls.Add(Me.Label6)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.txtBody)
        Me.XpGradientPanel1.Controls.Add(Me.txtSubject)
        Me.XpGradientPanel1.Controls.Add(Me.cboPriority)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.btnBrowse)
        Me.XpGradientPanel1.Controls.Add(Me.txtFrom)
        Me.XpGradientPanel1.Controls.Add(Me.lstAttachments)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(792, 611)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 443
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(689, 565)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(64, 40)
        Me.Button6.TabIndex = 482
        Me.Button6.Text = "บันทึกเมล HR"
        Me.Button6.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(645, 531)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(135, 20)
        Me.TextBox2.TabIndex = 481
        Me.TextBox2.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(722, 66)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox4.TabIndex = 435
        Me.CheckBox4.Text = "MGR of MGR"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(728, 43)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(57, 17)
        Me.CheckBox5.TabIndex = 436
        Me.CheckBox5.Text = "ลำดับ3"
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.TextBox1)
        Me.GroupBox5.Controls.Add(Me.MultiColumnCombo3)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.cry1)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.MultiColumnCombo2)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.MultiColumnCombo1)
        Me.GroupBox5.Controls.Add(Me.Button11)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 479)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(631, 132)
        Me.GroupBox5.TabIndex = 474
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "รายงานสรุปการประเมิน"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(6, 101)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(85, 13)
        Me.Label17.TabIndex = 436
        Me.Label17.Text = "รหัสผู้ถูกประเมิน"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(99, 97)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(135, 20)
        Me.TextBox1.TabIndex = 435
        '
        'MultiColumnCombo3
        '
        Me.MultiColumnCombo3.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo3.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.MultiColumnCombo3.DesignTimeLayout = GridEXLayout25
        Me.MultiColumnCombo3.DisplayMember = "Cmb2NameT"
        Me.MultiColumnCombo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo3.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.MultiColumnCombo3.Location = New System.Drawing.Point(98, 72)
        Me.MultiColumnCombo3.Name = "MultiColumnCombo3"
        Me.MultiColumnCombo3.Size = New System.Drawing.Size(136, 20)
        Me.MultiColumnCombo3.TabIndex = 434
        Me.MultiColumnCombo3.ValueMember = "Cmb2ID"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(5, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 13)
        Me.Label16.TabIndex = 433
        Me.Label16.Text = "แผนกผู้ถูกประเมิน"
        '
        'cry1
        '
        Me.cry1.Enabled = True
        Me.cry1.Location = New System.Drawing.Point(301, 31)
        Me.cry1.Name = "cry1"
        Me.cry1.Size = New System.Drawing.Size(28, 28)
        Me.cry1.TabIndex = 422
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "ถึง"
        '
        'MultiColumnCombo2
        '
        Me.MultiColumnCombo2.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.MultiColumnCombo2.DesignTimeLayout = GridEXLayout37
        Me.MultiColumnCombo2.DisplayMember = "Mev_code"
        Me.MultiColumnCombo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.MultiColumnCombo2.Location = New System.Drawing.Point(98, 48)
        Me.MultiColumnCombo2.Name = "MultiColumnCombo2"
        Me.MultiColumnCombo2.Size = New System.Drawing.Size(284, 20)
        Me.MultiColumnCombo2.TabIndex = 64
        Me.MultiColumnCombo2.ValueMember = "mev_code"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 13)
        Me.Label15.TabIndex = 63
        Me.Label15.Text = "รหัสการประเมิน"
        '
        'MultiColumnCombo1
        '
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.MultiColumnCombo1.DesignTimeLayout = GridEXLayout38
        Me.MultiColumnCombo1.DisplayMember = "Mev_code"
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(98, 26)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(284, 20)
        Me.MultiColumnCombo1.TabIndex = 62
        Me.MultiColumnCombo1.ValueMember = "mev_code"
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button11.Location = New System.Drawing.Point(409, 94)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(216, 32)
        Me.Button11.TabIndex = 61
        Me.Button11.Text = "Print Report"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.CheckBox3)
        Me.GroupBox3.Controls.Add(Me.CheckBox2)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.ccmMonth)
        Me.GroupBox3.Controls.Add(Me.cmbYear)
        Me.GroupBox3.Controls.Add(Me.Txtno)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(782, 37)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "กรุณาเลือก"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(546, 16)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(141, 17)
        Me.CheckBox3.TabIndex = 434
        Me.CheckBox3.Text = "MGR และ MGR of MGR"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(451, 16)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox2.TabIndex = 433
        Me.CheckBox2.Text = "ประเมินตัวเอง"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(713, 9)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(62, 25)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "ตกลง"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ccmMonth
        '
        Me.ccmMonth.BackColor = System.Drawing.SystemColors.Window
        Me.ccmMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.ccmMonth.DesignTimeLayout = GridEXLayout39
        Me.ccmMonth.DisplayMember = "mon_nameT"
        Me.ccmMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ccmMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.ccmMonth.Location = New System.Drawing.Point(81, 9)
        Me.ccmMonth.Name = "ccmMonth"
        Me.ccmMonth.Size = New System.Drawing.Size(88, 20)
        Me.ccmMonth.TabIndex = 432
        Me.ccmMonth.ValueMember = "mon_id"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.SystemColors.Window
        Me.cmbYear.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.cmbYear.DesignTimeLayout = GridEXLayout40
        Me.cmbYear.DisplayMember = "yea_nameT"
        Me.cmbYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbYear.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.cmbYear.Location = New System.Drawing.Point(225, 9)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(88, 20)
        Me.cmbYear.TabIndex = 431
        Me.cmbYear.ValueMember = "yea_id"
        '
        'Txtno
        '
        Me.Txtno.Location = New System.Drawing.Point(393, 9)
        Me.Txtno.Name = "Txtno"
        Me.Txtno.Size = New System.Drawing.Size(48, 20)
        Me.Txtno.TabIndex = 430
        Me.Txtno.Text = "1"
        Me.Txtno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(177, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 429
        Me.Label4.Text = "ปีประเมิน"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 427
        Me.Label13.Text = "เดือนประเมิน"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(321, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 13)
        Me.Label14.TabIndex = 428
        Me.Label14.Text = "ครั้งที่ประเมิน"
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(84, 180)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 451
        Me.xgp1.Visible = False
        '
        'XtraProgressBar1
        '
        Me.XtraProgressBar1.BackColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.XtraProgressBar1.BarColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BarColor2 = System.Drawing.Color.HotPink
        Me.XtraProgressBar1.Location = New System.Drawing.Point(19, 38)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(336, 32)
        Me.XtraProgressBar1.TabIndex = 0
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.EndColor = System.Drawing.Color.LightPink
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(108, 196)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.White
        Me.xgp2.TabIndex = 452
        Me.xgp2.Visible = False
        '
        'GridEX4
        '
        Me.GridEX4.AlternatingColors = True
        Me.GridEX4.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GridEX4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridEX4.ContextMenuStrip = Me.ContextMenuStrip1
        Me.GridEX4.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridEX4.DesignTimeLayout = GridEXLayout36
        Me.GridEX4.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX4.EmptyRows = True
        Me.GridEX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX4.GroupByBoxVisible = False
        Me.GridEX4.Location = New System.Drawing.Point(8, 66)
        Me.GridEX4.Name = "GridEX4"
        Me.GridEX4.RecordNavigator = True
        Me.GridEX4.Size = New System.Drawing.Size(651, 207)
        Me.GridEX4.TabIndex = 472
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(142, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem1.Text = "เลือกทั้งหมด"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem2.Text = "ไม่เลือกทั้งหมด"
        '
        'T2
        '
        Me.T2.BackColor = System.Drawing.Color.Transparent
        Me.T2.Location = New System.Drawing.Point(451, 404)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(96, 20)
        Me.T2.TabIndex = 471
        Me.T2.Text = "Eng"
        Me.T2.UseVisualStyleBackColor = False
        Me.T2.Visible = False
        '
        'T1
        '
        Me.T1.BackColor = System.Drawing.Color.Transparent
        Me.T1.Checked = True
        Me.T1.Location = New System.Drawing.Point(379, 404)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(102, 20)
        Me.T1.TabIndex = 470
        Me.T1.TabStop = True
        Me.T1.Text = "Thai"
        Me.T1.UseVisualStyleBackColor = False
        Me.T1.Visible = False
        '
        'BSave
        '
        Me.BSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BSave.Location = New System.Drawing.Point(844, 288)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(64, 24)
        Me.BSave.TabIndex = 469
        Me.BSave.Text = "Save"
        '
        'numPort
        '
        Me.numPort.Location = New System.Drawing.Point(896, 288)
        Me.numPort.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numPort.Name = "numPort"
        Me.numPort.Size = New System.Drawing.Size(48, 20)
        Me.numPort.TabIndex = 468
        Me.numPort.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'chkSSL
        '
        Me.chkSSL.BackColor = System.Drawing.Color.Transparent
        Me.chkSSL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkSSL.Location = New System.Drawing.Point(896, 240)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(104, 24)
        Me.chkSSL.TabIndex = 467
        Me.chkSSL.Text = "SSL"
        Me.chkSSL.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.CausesValidation = False
        Me.txtPassword.Location = New System.Drawing.Point(890, 216)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(128, 20)
        Me.txtPassword.TabIndex = 464
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.CausesValidation = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(816, 240)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 23)
        Me.Label2.TabIndex = 465
        Me.Label2.Text = "SSL"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.CausesValidation = False
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(816, 216)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 23)
        Me.Label9.TabIndex = 463
        Me.Label9.Text = "Password"
        '
        'txtUsername
        '
        Me.txtUsername.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsername.Location = New System.Drawing.Point(890, 192)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(128, 20)
        Me.txtUsername.TabIndex = 462
        Me.txtUsername.Text = "sender@mail.example"
        '
        'txtHost
        '
        Me.txtHost.BackColor = System.Drawing.SystemColors.Window
        Me.txtHost.Location = New System.Drawing.Point(890, 168)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(128, 20)
        Me.txtHost.TabIndex = 460
        Me.txtHost.Text = "smtp.gmail.com"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.CausesValidation = False
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(816, 264)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(272, 23)
        Me.Label10.TabIndex = 466
        Me.Label10.Text = "Port 25 smtp.gmail.com use port 465"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.CausesValidation = False
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(816, 192)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 23)
        Me.Label11.TabIndex = 461
        Me.Label11.Text = "Login"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.CausesValidation = False
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(816, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 23)
        Me.Label12.TabIndex = 459
        Me.Label12.Text = "Host"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(521, 431)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 40)
        Me.Button4.TabIndex = 458
        Me.Button4.Text = ">>"
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(427, 282)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 32)
        Me.Button3.TabIndex = 457
        Me.Button3.Text = "กำหนด Email"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(451, 430)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 40)
        Me.Button2.TabIndex = 456
        Me.Button2.Text = "ออก"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(11, 347)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 455
        Me.Label8.Text = "ข้อความ :"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(11, 323)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 454
        Me.Label7.Text = "หัวเรื่อง :"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(11, 298)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 453
        Me.Label6.Text = "E-Mail ผู้ส่ง :"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.ccb2)
        Me.GroupBox2.Controls.Add(Me.ccb1)
        Me.GroupBox2.Location = New System.Drawing.Point(416, 78)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(128, 111)
        Me.GroupBox2.TabIndex = 441
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกช่วงวันที่"
        Me.GroupBox2.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 19)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(114, 31)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "ส่งวันทำงาน"
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(8, 80)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(112, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Location = New System.Drawing.Point(8, 56)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(112, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'txtBody
        '
        Me.txtBody.BackColor = System.Drawing.SystemColors.Window
        Me.txtBody.CausesValidation = False
        Me.txtBody.Location = New System.Drawing.Point(83, 347)
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody.Size = New System.Drawing.Size(464, 53)
        Me.txtBody.TabIndex = 32
        '
        'txtSubject
        '
        Me.txtSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubject.CausesValidation = False
        Me.txtSubject.Location = New System.Drawing.Point(83, 323)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(296, 20)
        Me.txtSubject.TabIndex = 30
        '
        'cboPriority
        '
        Me.cboPriority.CausesValidation = False
        Me.cboPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriority.ItemHeight = 13
        Me.cboPriority.Location = New System.Drawing.Point(475, 323)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.Size = New System.Drawing.Size(64, 21)
        Me.cboPriority.TabIndex = 20
        Me.cboPriority.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(403, 323)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "&Priority:"
        Me.Label1.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.CausesValidation = False
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnBrowse.Location = New System.Drawing.Point(8, 431)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(72, 24)
        Me.btnBrowse.TabIndex = 18
        Me.btnBrowse.Text = "   Br&owse..."
        Me.btnBrowse.Visible = False
        '
        'txtFrom
        '
        Me.txtFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom.Location = New System.Drawing.Point(83, 298)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(296, 20)
        Me.txtFrom.TabIndex = 22
        '
        'lstAttachments
        '
        Me.lstAttachments.CausesValidation = False
        Me.lstAttachments.Location = New System.Drawing.Point(83, 430)
        Me.lstAttachments.Name = "lstAttachments"
        Me.lstAttachments.Size = New System.Drawing.Size(288, 43)
        Me.lstAttachments.TabIndex = 34
        Me.lstAttachments.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.mcc_SelectGroup)
        Me.GroupBox1.Controls.Add(Me.mccE_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccE_Emp)
        Me.GroupBox1.Controls.Add(Me.mccS_Emp)
        Me.GroupBox1.Controls.Add(Me.rdb_Cm1)
        Me.GroupBox1.Controls.Add(Me.rdb_IDEmp)
        Me.GroupBox1.Controls.Add(Me.rdb_All)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 132)
        Me.GroupBox1.TabIndex = 442
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ขอบเขต"
        Me.GroupBox1.Visible = False
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout41
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(104, 74)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout42
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccE_Cm1.Location = New System.Drawing.Point(256, 102)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.ValueMember = "ID"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout43
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccS_Cm1.Location = New System.Drawing.Point(104, 102)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.ValueMember = "ID"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout44
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccE_Emp.Location = New System.Drawing.Point(256, 46)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout45
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 45)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.Location = New System.Drawing.Point(8, 77)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(96, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.Location = New System.Drawing.Point(8, 46)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(112, 16)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.Location = New System.Drawing.Point(8, 16)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(112, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "เลือกข้อมูล"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmSendmailGARDEDEX
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 611)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmSendmailGARDEDEX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การส่ง E-Mail  แจ้งเตือนผู้ประเมิน"
        CType(Me.erpEmailAddresses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.xgp1.ResumeLayout(False)
        CType(Me.GridEX4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

        AddHandler Me.Button1.Click, AddressOf Me.Button1_Click
        AddHandler Me.Button2.Click, AddressOf Me.Button2_Click
        AddHandler Me.BSave.Click, AddressOf Me.BSave_Click
        AddHandler Me.btnBrowse.Click, AddressOf Me.btnBrowse_Click
        AddHandler Me.mccE_Emp.Click, AddressOf Me.mccE_Emp_Click
        AddHandler Me.mccS_Emp.Click, AddressOf Me.mccS_Emp_Click
        AddHandler Me.mcc_SelectGroup.CloseUp, AddressOf Me.mcc_SelectGroup_CloseUp
        AddHandler Me.txtFrom.Validating, AddressOf Me.emailAddresses_Validating
        AddHandler Me.txtFrom.Validated, AddressOf Me.emailAddresses_Validated
    End Sub

End Class
