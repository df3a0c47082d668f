<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportAllowExpBELLAVIK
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
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MccOrga As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim cls_time_evaluation_month_cycle_TBL_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportAllowExpBELLAVIK))
        Dim cls_time_evaluation_cycle_year_TBLLayout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ccmMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.cmbYear = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Txtno = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.MccOrga = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button50 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Thistle
        Me.GroupBox1.Controls.Add(Me.ccmMonth)
        Me.GroupBox1.Controls.Add(Me.cmbYear)
        Me.GroupBox1.Controls.Add(Me.Txtno)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 168)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ccmMonth
        '
        Me.ccmMonth.BackColor = System.Drawing.SystemColors.Window
        Me.ccmMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        cls_time_evaluation_month_cycle_TBL_Layout_0.LayoutString = resources.GetString("GridEXLayout10.LayoutString")
        Me.ccmMonth.DesignTimeLayout = cls_time_evaluation_month_cycle_TBL_Layout_0
        Me.ccmMonth.DisplayMember = "mon_nameT"
        Me.ccmMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ccmMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.ccmMonth.Location = New System.Drawing.Point(88, 24)
        Me.ccmMonth.Name = "ccmMonth"
        Me.ccmMonth.Size = New System.Drawing.Size(88, 20)
        Me.ccmMonth.TabIndex = 426
        Me.ccmMonth.ValueMember = "mon_id"
        '
        'cmbYear
        '
        Me.cmbYear.BackColor = System.Drawing.SystemColors.Window
        Me.cmbYear.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        cls_time_evaluation_cycle_year_TBLLayout_0.LayoutString = resources.GetString("GridEXLayout11.LayoutString")
        Me.cmbYear.DesignTimeLayout = cls_time_evaluation_cycle_year_TBLLayout_0
        Me.cmbYear.DisplayMember = "yea_nameT"
        Me.cmbYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbYear.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.cmbYear.Location = New System.Drawing.Point(232, 24)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(88, 20)
        Me.cmbYear.TabIndex = 425
        Me.cmbYear.ValueMember = "yea_id"
        '
        'Txtno
        '
        Me.Txtno.Location = New System.Drawing.Point(400, 24)
        Me.Txtno.Name = "Txtno"
        Me.Txtno.Size = New System.Drawing.Size(48, 20)
        Me.Txtno.TabIndex = 53
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox3.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(464, 106)
        Me.GroupBox3.TabIndex = 49
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ส่วน CG & She สัดส่วนในแบบฟอร์มมีความสัมพันธ์คือ เท่ากับคะแนนเต็มใน CG & She"
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(215, 69)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(141, 32)
        Me.Button6.TabIndex = 429
        Me.Button6.Text = "โหลด Excel .Xls เท่านั้น"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(377, 69)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 32)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "ตกลง"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(448, 72)
        Me.Label1.TabIndex = 427
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(184, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "ปีประเมิน"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "เดือนประเมิน"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(328, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "ครั้งที่ประเมิน"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GridEX1)
        Me.GroupBox7.Location = New System.Drawing.Point(71, 163)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(417, 262)
        Me.GroupBox7.TabIndex = 428
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        Me.GroupBox7.Visible = False
        '
        'GridEX1
        '
        Me.GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.Location = New System.Drawing.Point(11, 19)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(404, 237)
        Me.GridEX1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(9, -36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(440, 24)
        Me.Label2.TabIndex = 428
        Me.Label2.Text = "***รหัสหัวข้อไม่ควรซ้ำ ในกรณีการประเมินปีเดียวกันเดือนเดียวกันครั้งเดียวกันคนเดียวก" & _
            "ันแต่มีมากกว่า 1 หัวข้อประเมิน"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(27, 163)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 32)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "Button3"
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(296, 563)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 32)
        Me.Button2.TabIndex = 51
        Me.Button2.Text = "ปิด"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.MccOrga)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 194)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(480, 80)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "แก้ไขรหัสkpi"
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(112, 24)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 32)
        Me.Button5.TabIndex = 56
        Me.Button5.Text = "Load ข้อมูล"
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(384, 24)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 32)
        Me.Button4.TabIndex = 55
        Me.Button4.Text = "OK"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(280, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(88, 20)
        Me.TextBox1.TabIndex = 54
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(208, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "เปลี่ยนเป็น"
        '
        'MccOrga
        '
        Me.MccOrga.BackColor = System.Drawing.Color.White
        Me.MccOrga.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout12.LayoutString")
        Me.MccOrga.DesignTimeLayout = GridEXLayout1
        Me.MccOrga.DisplayMember = "mev_code"
        Me.MccOrga.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MccOrga.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.MccOrga.Location = New System.Drawing.Point(11, 32)
        Me.MccOrga.Name = "MccOrga"
        Me.MccOrga.Size = New System.Drawing.Size(92, 20)
        Me.MccOrga.TabIndex = 12
        Me.MccOrga.ValueMember = "mev_code"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label4.Location = New System.Drawing.Point(16, 323)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(448, 56)
        Me.Label4.TabIndex = 428
        Me.Label4.Text = "รูปแบบข้อมูลคะแนนเสียสะสม =รหัสพนักงานขอ" & _
            "งผู้ประเมิน,รหัสพนักงานของผู้ถูกประเมิน,รหัสแบบฟอร์ม,คะแนนเสียสะสม     ตัวอย่าง0082" & _
            "13,008775,TSH-02,10"
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(149, 563)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(134, 32)
        Me.Button7.TabIndex = 429
        Me.Button7.Text = "Export Excel"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.XpGradientPanel1)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 194)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(476, 182)
        Me.GroupBox4.TabIndex = 429
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox6)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LavenderBlush
        Me.XpGradientPanel1.Location = New System.Drawing.Point(3, 16)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(470, 163)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 429
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Pink
        Me.GroupBox5.Controls.Add(Me.XtraProgressBar1)
        Me.GroupBox5.Location = New System.Drawing.Point(13, 24)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(448, 112)
        Me.GroupBox5.TabIndex = 177
        Me.GroupBox5.TabStop = False
        '
        'XtraProgressBar1
        '
        Me.XtraProgressBar1.Location = New System.Drawing.Point(16, 32)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(408, 48)
        Me.XtraProgressBar1.TabIndex = 175
        Me.XtraProgressBar1.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox6.Location = New System.Drawing.Point(21, 40)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(456, 112)
        Me.GroupBox6.TabIndex = 176
        Me.GroupBox6.TabStop = False
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(390, 168)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(83, 20)
        Me.TextBox8.TabIndex = 430
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(283, 173)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 431
        Me.Label5.Text = "เลขหลักรหัสพนักงาน"
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(342, 393)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(110, 32)
        Me.Button8.TabIndex = 432
        Me.Button8.Text = "KPI Data Attach"
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(351, 403)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 32)
        Me.Button9.TabIndex = 433
        Me.Button9.Text = "ปิด"
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button10.Location = New System.Drawing.Point(266, 601)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(110, 32)
        Me.Button10.TabIndex = 430
        Me.Button10.Text = "ส่ง Email แจ้งเตือน"
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button11.Location = New System.Drawing.Point(133, 176)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(111, 32)
        Me.Button11.TabIndex = 431
        Me.Button11.Text = "กำหนดผู้ดูผลประเมิน"
        Me.Button11.Visible = False
        '
        'Button12
        '
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button12.Location = New System.Drawing.Point(23, 563)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(110, 32)
        Me.Button12.TabIndex = 434
        Me.Button12.Text = "Report Evaluation"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.PaleVioletRed
        Me.GroupBox8.Controls.Add(Me.Button14)
        Me.GroupBox8.Controls.Add(Me.Button13)
        Me.GroupBox8.Controls.Add(Me.Label6)
        Me.GroupBox8.Location = New System.Drawing.Point(7, 355)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(476, 153)
        Me.GroupBox8.TabIndex = 435
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "ส่วนCFT"
        '
        'Button14
        '
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button14.Location = New System.Drawing.Point(107, 113)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(141, 32)
        Me.Button14.TabIndex = 430
        Me.Button14.Text = "โหลด Excel .Xls เท่านั้น"
        '
        'Button13
        '
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button13.Location = New System.Drawing.Point(263, 114)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(80, 32)
        Me.Button13.TabIndex = 429
        Me.Button13.Text = "ตกลง"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(14, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(317, 116)
        Me.Label6.TabIndex = 428
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Button15
        '
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button15.Location = New System.Drawing.Point(23, 521)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(349, 36)
        Me.Button15.TabIndex = 436
        Me.Button15.Text = "ตั้งค่าโควต้า เกรด และระบุรายละเอียดในรายงาน"
        '
        'Button16
        '
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button16.Location = New System.Drawing.Point(392, 525)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(80, 32)
        Me.Button16.TabIndex = 431
        Me.Button16.Text = "insert ฝ่าย"
        '
        'Button17
        '
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button17.Location = New System.Drawing.Point(393, 563)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(80, 32)
        Me.Button17.TabIndex = 437
        Me.Button17.Text = "update ฝ่าย"
        '
        'Button50
        '
        Me.Button50.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button50.Location = New System.Drawing.Point(23, 601)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(232, 32)
        Me.Button50.TabIndex = 458
        Me.Button50.Text = "Export Excel CP Time Eva"
        '
        'frmImportAllowExpBELLAVIK
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(493, 638)
        Me.Controls.Add(Me.Button50)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button12)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportAllowExpBELLAVIK"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "นำข้อมูล "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
