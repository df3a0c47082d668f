Partial Class Frm_Pelraren
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.BeforeVocation_LeaveBefore4 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.BeforeVocation_DayTo4 = New System.Windows.Forms.TextBox()
        Me.BeforeVocation_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.LeaveVocation_DayTo4 = New System.Windows.Forms.TextBox()
        Me.LeaveVocation_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LeaveVocation_DayTo3 = New System.Windows.Forms.TextBox()
        Me.LeaveVocation_DayTo2 = New System.Windows.Forms.TextBox()
        Me.LeaveVocation_DayTo1 = New System.Windows.Forms.TextBox()
        Me.LeaveVocation_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.LeaveVocation_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.LeaveVocation_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.BeforeVocation_LeaveBefore3 = New System.Windows.Forms.TextBox()
        Me.BeforeVocation_LeaveBefore2 = New System.Windows.Forms.TextBox()
        Me.BeforeVocation_LeaveBefore1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.BeforeVocation_DayTo3 = New System.Windows.Forms.TextBox()
        Me.BeforeVocation_DayTo2 = New System.Windows.Forms.TextBox()
        Me.BeforeVocation_DayTo1 = New System.Windows.Forms.TextBox()
        Me.BeforeVocation_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.BeforeVocation_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.BeforeVocation_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.LeaveOT_DayTo4 = New System.Windows.Forms.TextBox()
        Me.LeaveOT_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.LeaveOT_DayTo3 = New System.Windows.Forms.TextBox()
        Me.LeaveOT_DayTo2 = New System.Windows.Forms.TextBox()
        Me.LeaveOT_DayTo1 = New System.Windows.Forms.TextBox()
        Me.LeaveOT_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.LeaveOT_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.LeaveOT_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.BeforeNoPay_LeaveBefore4 = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.BeforeNoPay_DayTo4 = New System.Windows.Forms.TextBox()
        Me.BeforeNoPay_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.LeaveNoPay_DayTo4 = New System.Windows.Forms.TextBox()
        Me.LeaveNoPay_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.LeaveNoPay_DayTo3 = New System.Windows.Forms.TextBox()
        Me.LeaveNoPay_DayTo2 = New System.Windows.Forms.TextBox()
        Me.LeaveNoPay_DayTo1 = New System.Windows.Forms.TextBox()
        Me.LeaveNoPay_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.LeaveNoPay_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.LeaveNoPay_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.BeforeNoPay_LeaveBefore3 = New System.Windows.Forms.TextBox()
        Me.BeforeNoPay_LeaveBefore2 = New System.Windows.Forms.TextBox()
        Me.BeforeNoPay_LeaveBefore1 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.BeforeNoPay_DayTo3 = New System.Windows.Forms.TextBox()
        Me.BeforeNoPay_DayTo2 = New System.Windows.Forms.TextBox()
        Me.BeforeNoPay_DayTo1 = New System.Windows.Forms.TextBox()
        Me.BeforeNoPay_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.BeforeNoPay_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.BeforeNoPay_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BeforeMonk_LeaveBefore5 = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.BeforeMonk_DayTo5 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_DayFrom5 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_LeaveBefore4 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.BeforeMonk_DayTo4 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.LeaveMonk_DayTo4 = New System.Windows.Forms.TextBox()
        Me.LeaveMonk_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.LeaveMonk_DayTo3 = New System.Windows.Forms.TextBox()
        Me.LeaveMonk_DayTo2 = New System.Windows.Forms.TextBox()
        Me.LeaveMonk_DayTo1 = New System.Windows.Forms.TextBox()
        Me.LeaveMonk_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.LeaveMonk_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.LeaveMonk_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_LeaveBefore3 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_LeaveBefore2 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_LeaveBefore1 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.BeforeMonk_DayTo3 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_DayTo2 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_DayTo1 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.BeforeMonk_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.LeaveMilitary_DayTo4 = New System.Windows.Forms.TextBox()
        Me.LeaveMilitary_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.LeaveMilitary_DayTo3 = New System.Windows.Forms.TextBox()
        Me.LeaveMilitary_DayTo2 = New System.Windows.Forms.TextBox()
        Me.LeaveMilitary_DayTo1 = New System.Windows.Forms.TextBox()
        Me.LeaveMilitary_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.LeaveMilitary_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.LeaveMilitary_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.LeaveBirth_DayTo4 = New System.Windows.Forms.TextBox()
        Me.LeaveBirth_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.LeaveBirth_DayTo3 = New System.Windows.Forms.TextBox()
        Me.LeaveBirth_DayTo2 = New System.Windows.Forms.TextBox()
        Me.LeaveBirth_DayTo1 = New System.Windows.Forms.TextBox()
        Me.LeaveBirth_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.LeaveBirth_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.LeaveBirth_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.LeaveSick_DayTo4 = New System.Windows.Forms.TextBox()
        Me.LeaveSick_DayFrom4 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.LeaveSick_DayTo3 = New System.Windows.Forms.TextBox()
        Me.LeaveSick_DayTo2 = New System.Windows.Forms.TextBox()
        Me.LeaveSick_DayTo1 = New System.Windows.Forms.TextBox()
        Me.LeaveSick_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.LeaveSick_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.LeaveSick_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LeaveBusiness_DayTo3 = New System.Windows.Forms.TextBox()
        Me.LeaveBusiness_DayTo2 = New System.Windows.Forms.TextBox()
        Me.LeaveBusiness_DayTo1 = New System.Windows.Forms.TextBox()
        Me.LeaveBusiness_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.LeaveBusiness_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.LeaveBusiness_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.BeforeBusiness_LeaveBefore3 = New System.Windows.Forms.TextBox()
        Me.BeforeBusiness_LeaveBefore2 = New System.Windows.Forms.TextBox()
        Me.BeforeBusiness_LeaveBefore1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.BeforeBusiness_DayTo3 = New System.Windows.Forms.TextBox()
        Me.BeforeBusiness_DayTo2 = New System.Windows.Forms.TextBox()
        Me.BeforeBusiness_DayTo1 = New System.Windows.Forms.TextBox()
        Me.BeforeBusiness_DayFrom3 = New System.Windows.Forms.TextBox()
        Me.BeforeBusiness_DayFrom2 = New System.Windows.Forms.TextBox()
        Me.BeforeBusiness_DayFrom1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox7)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox6)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(975, 550)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 5
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_LeaveBefore4)
        Me.GroupBox13.Controls.Add(Me.Label77)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayTo4)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayFrom4)
        Me.GroupBox13.Controls.Add(Me.Label75)
        Me.GroupBox13.Controls.Add(Me.Label76)
        Me.GroupBox13.Controls.Add(Me.LeaveVocation_DayTo4)
        Me.GroupBox13.Controls.Add(Me.LeaveVocation_DayFrom4)
        Me.GroupBox13.Controls.Add(Me.Label14)
        Me.GroupBox13.Controls.Add(Me.Label13)
        Me.GroupBox13.Controls.Add(Me.Label10)
        Me.GroupBox13.Controls.Add(Me.Label9)
        Me.GroupBox13.Controls.Add(Me.Label1)
        Me.GroupBox13.Controls.Add(Me.Label4)
        Me.GroupBox13.Controls.Add(Me.Label5)
        Me.GroupBox13.Controls.Add(Me.Label6)
        Me.GroupBox13.Controls.Add(Me.Label7)
        Me.GroupBox13.Controls.Add(Me.Label8)
        Me.GroupBox13.Controls.Add(Me.LeaveVocation_DayTo3)
        Me.GroupBox13.Controls.Add(Me.LeaveVocation_DayTo2)
        Me.GroupBox13.Controls.Add(Me.LeaveVocation_DayTo1)
        Me.GroupBox13.Controls.Add(Me.LeaveVocation_DayFrom3)
        Me.GroupBox13.Controls.Add(Me.LeaveVocation_DayFrom2)
        Me.GroupBox13.Controls.Add(Me.LeaveVocation_DayFrom1)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_LeaveBefore3)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_LeaveBefore2)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_LeaveBefore1)
        Me.GroupBox13.Controls.Add(Me.Label12)
        Me.GroupBox13.Controls.Add(Me.Label11)
        Me.GroupBox13.Controls.Add(Me.Label3)
        Me.GroupBox13.Controls.Add(Me.Label111)
        Me.GroupBox13.Controls.Add(Me.Label112)
        Me.GroupBox13.Controls.Add(Me.Label113)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayTo3)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayTo2)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayTo1)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayFrom3)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayFrom2)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayFrom1)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(476, 148)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "พักร้อน ประจำปี ประเพณี รวมกัน"
        '
        'BeforeVocation_LeaveBefore4
        '
        Me.BeforeVocation_LeaveBefore4.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_LeaveBefore4.Location = New System.Drawing.Point(126, 123)
        Me.BeforeVocation_LeaveBefore4.Name = "BeforeVocation_LeaveBefore4"
        Me.BeforeVocation_LeaveBefore4.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_LeaveBefore4.TabIndex = 280
        Me.BeforeVocation_LeaveBefore4.Text = "0"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label77.Location = New System.Drawing.Point(46, 123)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(16, 16)
        Me.Label77.TabIndex = 279
        Me.Label77.Text = "="
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BeforeVocation_DayTo4
        '
        Me.BeforeVocation_DayTo4.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayTo4.Location = New System.Drawing.Point(70, 123)
        Me.BeforeVocation_DayTo4.Name = "BeforeVocation_DayTo4"
        Me.BeforeVocation_DayTo4.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_DayTo4.TabIndex = 278
        Me.BeforeVocation_DayTo4.Text = "0"
        '
        'BeforeVocation_DayFrom4
        '
        Me.BeforeVocation_DayFrom4.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayFrom4.Location = New System.Drawing.Point(6, 123)
        Me.BeforeVocation_DayFrom4.Name = "BeforeVocation_DayFrom4"
        Me.BeforeVocation_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.BeforeVocation_DayFrom4.TabIndex = 277
        Me.BeforeVocation_DayFrom4.Text = "0"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(351, 125)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(113, 13)
        Me.Label75.TabIndex = 276
        Me.Label75.Text = "2 >>> 3 >>> 4 >>> HR"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label76.Location = New System.Drawing.Point(269, 123)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(16, 16)
        Me.Label76.TabIndex = 275
        Me.Label76.Text = "="
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveVocation_DayTo4
        '
        Me.LeaveVocation_DayTo4.BackColor = System.Drawing.Color.White
        Me.LeaveVocation_DayTo4.Location = New System.Drawing.Point(293, 123)
        Me.LeaveVocation_DayTo4.Name = "LeaveVocation_DayTo4"
        Me.LeaveVocation_DayTo4.Size = New System.Drawing.Size(40, 20)
        Me.LeaveVocation_DayTo4.TabIndex = 274
        Me.LeaveVocation_DayTo4.Text = "0"
        '
        'LeaveVocation_DayFrom4
        '
        Me.LeaveVocation_DayFrom4.BackColor = System.Drawing.Color.White
        Me.LeaveVocation_DayFrom4.Location = New System.Drawing.Point(229, 123)
        Me.LeaveVocation_DayFrom4.Name = "LeaveVocation_DayFrom4"
        Me.LeaveVocation_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.LeaveVocation_DayFrom4.TabIndex = 273
        Me.LeaveVocation_DayFrom4.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 13)
        Me.Label14.TabIndex = 272
        Me.Label14.Text = "จำนวนวันลาล่วงหน้า"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(226, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 268
        Me.Label13.Text = "ขั้นการอนุมัติ "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(351, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 13)
        Me.Label10.TabIndex = 271
        Me.Label10.Text = "1 >>> 2 >>> 3 >>> HR"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(351, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 270
        Me.Label9.Text = "1 >>> 2 >>> HR"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(351, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "1 >>> HR"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(294, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 268
        Me.Label4.Text = "ถึง"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(226, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 13)
        Me.Label5.TabIndex = 267
        Me.Label5.Text = "จาก"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.Location = New System.Drawing.Point(269, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 266
        Me.Label6.Text = "="
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.Location = New System.Drawing.Point(269, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 265
        Me.Label7.Text = "="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(269, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 16)
        Me.Label8.TabIndex = 264
        Me.Label8.Text = "="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveVocation_DayTo3
        '
        Me.LeaveVocation_DayTo3.BackColor = System.Drawing.Color.White
        Me.LeaveVocation_DayTo3.Location = New System.Drawing.Point(293, 99)
        Me.LeaveVocation_DayTo3.Name = "LeaveVocation_DayTo3"
        Me.LeaveVocation_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.LeaveVocation_DayTo3.TabIndex = 263
        Me.LeaveVocation_DayTo3.Text = "0"
        '
        'LeaveVocation_DayTo2
        '
        Me.LeaveVocation_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveVocation_DayTo2.Location = New System.Drawing.Point(293, 75)
        Me.LeaveVocation_DayTo2.Name = "LeaveVocation_DayTo2"
        Me.LeaveVocation_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.LeaveVocation_DayTo2.TabIndex = 261
        Me.LeaveVocation_DayTo2.Text = "0"
        '
        'LeaveVocation_DayTo1
        '
        Me.LeaveVocation_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveVocation_DayTo1.Location = New System.Drawing.Point(293, 51)
        Me.LeaveVocation_DayTo1.Name = "LeaveVocation_DayTo1"
        Me.LeaveVocation_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.LeaveVocation_DayTo1.TabIndex = 259
        Me.LeaveVocation_DayTo1.Text = "0"
        '
        'LeaveVocation_DayFrom3
        '
        Me.LeaveVocation_DayFrom3.BackColor = System.Drawing.Color.White
        Me.LeaveVocation_DayFrom3.Location = New System.Drawing.Point(229, 99)
        Me.LeaveVocation_DayFrom3.Name = "LeaveVocation_DayFrom3"
        Me.LeaveVocation_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.LeaveVocation_DayFrom3.TabIndex = 262
        Me.LeaveVocation_DayFrom3.Text = "0"
        '
        'LeaveVocation_DayFrom2
        '
        Me.LeaveVocation_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveVocation_DayFrom2.Location = New System.Drawing.Point(229, 75)
        Me.LeaveVocation_DayFrom2.Name = "LeaveVocation_DayFrom2"
        Me.LeaveVocation_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveVocation_DayFrom2.TabIndex = 260
        Me.LeaveVocation_DayFrom2.Text = "0"
        '
        'LeaveVocation_DayFrom1
        '
        Me.LeaveVocation_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveVocation_DayFrom1.Location = New System.Drawing.Point(229, 51)
        Me.LeaveVocation_DayFrom1.Name = "LeaveVocation_DayFrom1"
        Me.LeaveVocation_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveVocation_DayFrom1.TabIndex = 258
        Me.LeaveVocation_DayFrom1.Text = "0"
        '
        'BeforeVocation_LeaveBefore3
        '
        Me.BeforeVocation_LeaveBefore3.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_LeaveBefore3.Location = New System.Drawing.Point(126, 99)
        Me.BeforeVocation_LeaveBefore3.Name = "BeforeVocation_LeaveBefore3"
        Me.BeforeVocation_LeaveBefore3.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_LeaveBefore3.TabIndex = 257
        Me.BeforeVocation_LeaveBefore3.Text = "0"
        '
        'BeforeVocation_LeaveBefore2
        '
        Me.BeforeVocation_LeaveBefore2.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_LeaveBefore2.Location = New System.Drawing.Point(126, 75)
        Me.BeforeVocation_LeaveBefore2.Name = "BeforeVocation_LeaveBefore2"
        Me.BeforeVocation_LeaveBefore2.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_LeaveBefore2.TabIndex = 256
        Me.BeforeVocation_LeaveBefore2.Text = "0"
        '
        'BeforeVocation_LeaveBefore1
        '
        Me.BeforeVocation_LeaveBefore1.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_LeaveBefore1.Location = New System.Drawing.Point(126, 51)
        Me.BeforeVocation_LeaveBefore1.Name = "BeforeVocation_LeaveBefore1"
        Me.BeforeVocation_LeaveBefore1.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_LeaveBefore1.TabIndex = 255
        Me.BeforeVocation_LeaveBefore1.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(123, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 254
        Me.Label12.Text = "ต้องลาล่วงหน้า"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(71, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 13)
        Me.Label11.TabIndex = 253
        Me.Label11.Text = "ถึง"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 159
        Me.Label3.Text = "จาก"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label111.Location = New System.Drawing.Point(46, 99)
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
        Me.Label112.Location = New System.Drawing.Point(46, 75)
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
        Me.Label113.Location = New System.Drawing.Point(46, 51)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(16, 16)
        Me.Label113.TabIndex = 149
        Me.Label113.Text = "="
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BeforeVocation_DayTo3
        '
        Me.BeforeVocation_DayTo3.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayTo3.Location = New System.Drawing.Point(70, 99)
        Me.BeforeVocation_DayTo3.Name = "BeforeVocation_DayTo3"
        Me.BeforeVocation_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_DayTo3.TabIndex = 12
        Me.BeforeVocation_DayTo3.Text = "0"
        '
        'BeforeVocation_DayTo2
        '
        Me.BeforeVocation_DayTo2.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayTo2.Location = New System.Drawing.Point(70, 75)
        Me.BeforeVocation_DayTo2.Name = "BeforeVocation_DayTo2"
        Me.BeforeVocation_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_DayTo2.TabIndex = 9
        Me.BeforeVocation_DayTo2.Text = "0"
        '
        'BeforeVocation_DayTo1
        '
        Me.BeforeVocation_DayTo1.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayTo1.Location = New System.Drawing.Point(70, 51)
        Me.BeforeVocation_DayTo1.Name = "BeforeVocation_DayTo1"
        Me.BeforeVocation_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_DayTo1.TabIndex = 6
        Me.BeforeVocation_DayTo1.Text = "0"
        '
        'BeforeVocation_DayFrom3
        '
        Me.BeforeVocation_DayFrom3.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayFrom3.Location = New System.Drawing.Point(6, 99)
        Me.BeforeVocation_DayFrom3.Name = "BeforeVocation_DayFrom3"
        Me.BeforeVocation_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.BeforeVocation_DayFrom3.TabIndex = 10
        Me.BeforeVocation_DayFrom3.Text = "0"
        '
        'BeforeVocation_DayFrom2
        '
        Me.BeforeVocation_DayFrom2.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayFrom2.Location = New System.Drawing.Point(6, 75)
        Me.BeforeVocation_DayFrom2.Name = "BeforeVocation_DayFrom2"
        Me.BeforeVocation_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.BeforeVocation_DayFrom2.TabIndex = 7
        Me.BeforeVocation_DayFrom2.Text = "0"
        '
        'BeforeVocation_DayFrom1
        '
        Me.BeforeVocation_DayFrom1.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayFrom1.Location = New System.Drawing.Point(6, 51)
        Me.BeforeVocation_DayFrom1.Name = "BeforeVocation_DayFrom1"
        Me.BeforeVocation_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.BeforeVocation_DayFrom1.TabIndex = 4
        Me.BeforeVocation_DayFrom1.Text = "0"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.Label87)
        Me.GroupBox7.Controls.Add(Me.Label107)
        Me.GroupBox7.Controls.Add(Me.LeaveOT_DayTo4)
        Me.GroupBox7.Controls.Add(Me.LeaveOT_DayFrom4)
        Me.GroupBox7.Controls.Add(Me.Label108)
        Me.GroupBox7.Controls.Add(Me.Label109)
        Me.GroupBox7.Controls.Add(Me.Label110)
        Me.GroupBox7.Controls.Add(Me.Label114)
        Me.GroupBox7.Controls.Add(Me.Label115)
        Me.GroupBox7.Controls.Add(Me.Label116)
        Me.GroupBox7.Controls.Add(Me.Label117)
        Me.GroupBox7.Controls.Add(Me.Label118)
        Me.GroupBox7.Controls.Add(Me.Label119)
        Me.GroupBox7.Controls.Add(Me.LeaveOT_DayTo3)
        Me.GroupBox7.Controls.Add(Me.LeaveOT_DayTo2)
        Me.GroupBox7.Controls.Add(Me.LeaveOT_DayTo1)
        Me.GroupBox7.Controls.Add(Me.LeaveOT_DayFrom3)
        Me.GroupBox7.Controls.Add(Me.LeaveOT_DayFrom2)
        Me.GroupBox7.Controls.Add(Me.LeaveOT_DayFrom1)
        Me.GroupBox7.Location = New System.Drawing.Point(246, 342)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(238, 152)
        Me.GroupBox7.TabIndex = 166
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "ลาโอทีสะสม"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Location = New System.Drawing.Point(112, 126)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(113, 13)
        Me.Label87.TabIndex = 275
        Me.Label87.Text = "2 >>> 3 >>> 4 >>> HR"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label107.Location = New System.Drawing.Point(45, 124)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(16, 16)
        Me.Label107.TabIndex = 274
        Me.Label107.Text = "="
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveOT_DayTo4
        '
        Me.LeaveOT_DayTo4.BackColor = System.Drawing.Color.White
        Me.LeaveOT_DayTo4.Location = New System.Drawing.Point(66, 124)
        Me.LeaveOT_DayTo4.Name = "LeaveOT_DayTo4"
        Me.LeaveOT_DayTo4.Size = New System.Drawing.Size(40, 20)
        Me.LeaveOT_DayTo4.TabIndex = 273
        Me.LeaveOT_DayTo4.Text = "0"
        '
        'LeaveOT_DayFrom4
        '
        Me.LeaveOT_DayFrom4.BackColor = System.Drawing.Color.White
        Me.LeaveOT_DayFrom4.Location = New System.Drawing.Point(9, 124)
        Me.LeaveOT_DayFrom4.Name = "LeaveOT_DayFrom4"
        Me.LeaveOT_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.LeaveOT_DayFrom4.TabIndex = 272
        Me.LeaveOT_DayFrom4.Text = "0"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(6, 18)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(70, 13)
        Me.Label108.TabIndex = 268
        Me.Label108.Text = "ขั้นการอนุมัติ "
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Location = New System.Drawing.Point(112, 100)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(113, 13)
        Me.Label109.TabIndex = 271
        Me.Label109.Text = "1 >>> 2 >>> 3 >>> HR"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Location = New System.Drawing.Point(112, 77)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(83, 13)
        Me.Label110.TabIndex = 270
        Me.Label110.Text = "1 >>> 2 >>> HR"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Location = New System.Drawing.Point(112, 53)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(53, 13)
        Me.Label114.TabIndex = 269
        Me.Label114.Text = "1 >>> HR"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Location = New System.Drawing.Point(67, 31)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(19, 13)
        Me.Label115.TabIndex = 268
        Me.Label115.Text = "ถึง"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(6, 31)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(25, 13)
        Me.Label116.TabIndex = 267
        Me.Label116.Text = "จาก"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label117.Location = New System.Drawing.Point(45, 98)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(16, 16)
        Me.Label117.TabIndex = 266
        Me.Label117.Text = "="
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label118.Location = New System.Drawing.Point(45, 74)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(16, 16)
        Me.Label118.TabIndex = 265
        Me.Label118.Text = "="
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label119.Location = New System.Drawing.Point(45, 50)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(16, 16)
        Me.Label119.TabIndex = 264
        Me.Label119.Text = "="
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveOT_DayTo3
        '
        Me.LeaveOT_DayTo3.BackColor = System.Drawing.Color.White
        Me.LeaveOT_DayTo3.Location = New System.Drawing.Point(66, 98)
        Me.LeaveOT_DayTo3.Name = "LeaveOT_DayTo3"
        Me.LeaveOT_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.LeaveOT_DayTo3.TabIndex = 263
        Me.LeaveOT_DayTo3.Text = "0"
        '
        'LeaveOT_DayTo2
        '
        Me.LeaveOT_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveOT_DayTo2.Location = New System.Drawing.Point(66, 74)
        Me.LeaveOT_DayTo2.Name = "LeaveOT_DayTo2"
        Me.LeaveOT_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.LeaveOT_DayTo2.TabIndex = 261
        Me.LeaveOT_DayTo2.Text = "0"
        '
        'LeaveOT_DayTo1
        '
        Me.LeaveOT_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveOT_DayTo1.Location = New System.Drawing.Point(66, 50)
        Me.LeaveOT_DayTo1.Name = "LeaveOT_DayTo1"
        Me.LeaveOT_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.LeaveOT_DayTo1.TabIndex = 259
        Me.LeaveOT_DayTo1.Text = "0"
        '
        'LeaveOT_DayFrom3
        '
        Me.LeaveOT_DayFrom3.BackColor = System.Drawing.Color.White
        Me.LeaveOT_DayFrom3.Location = New System.Drawing.Point(9, 98)
        Me.LeaveOT_DayFrom3.Name = "LeaveOT_DayFrom3"
        Me.LeaveOT_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.LeaveOT_DayFrom3.TabIndex = 262
        Me.LeaveOT_DayFrom3.Text = "0"
        '
        'LeaveOT_DayFrom2
        '
        Me.LeaveOT_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveOT_DayFrom2.Location = New System.Drawing.Point(9, 74)
        Me.LeaveOT_DayFrom2.Name = "LeaveOT_DayFrom2"
        Me.LeaveOT_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveOT_DayFrom2.TabIndex = 260
        Me.LeaveOT_DayFrom2.Text = "0"
        '
        'LeaveOT_DayFrom1
        '
        Me.LeaveOT_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveOT_DayFrom1.Location = New System.Drawing.Point(9, 50)
        Me.LeaveOT_DayFrom1.Name = "LeaveOT_DayFrom1"
        Me.LeaveOT_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveOT_DayFrom1.TabIndex = 258
        Me.LeaveOT_DayFrom1.Text = "0"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_LeaveBefore4)
        Me.GroupBox6.Controls.Add(Me.Label88)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_DayTo4)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_DayFrom4)
        Me.GroupBox6.Controls.Add(Me.Label89)
        Me.GroupBox6.Controls.Add(Me.Label90)
        Me.GroupBox6.Controls.Add(Me.LeaveNoPay_DayTo4)
        Me.GroupBox6.Controls.Add(Me.LeaveNoPay_DayFrom4)
        Me.GroupBox6.Controls.Add(Me.Label91)
        Me.GroupBox6.Controls.Add(Me.Label92)
        Me.GroupBox6.Controls.Add(Me.Label93)
        Me.GroupBox6.Controls.Add(Me.Label94)
        Me.GroupBox6.Controls.Add(Me.Label95)
        Me.GroupBox6.Controls.Add(Me.Label96)
        Me.GroupBox6.Controls.Add(Me.Label97)
        Me.GroupBox6.Controls.Add(Me.Label98)
        Me.GroupBox6.Controls.Add(Me.Label99)
        Me.GroupBox6.Controls.Add(Me.Label100)
        Me.GroupBox6.Controls.Add(Me.LeaveNoPay_DayTo3)
        Me.GroupBox6.Controls.Add(Me.LeaveNoPay_DayTo2)
        Me.GroupBox6.Controls.Add(Me.LeaveNoPay_DayTo1)
        Me.GroupBox6.Controls.Add(Me.LeaveNoPay_DayFrom3)
        Me.GroupBox6.Controls.Add(Me.LeaveNoPay_DayFrom2)
        Me.GroupBox6.Controls.Add(Me.LeaveNoPay_DayFrom1)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_LeaveBefore3)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_LeaveBefore2)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_LeaveBefore1)
        Me.GroupBox6.Controls.Add(Me.Label101)
        Me.GroupBox6.Controls.Add(Me.Label102)
        Me.GroupBox6.Controls.Add(Me.Label103)
        Me.GroupBox6.Controls.Add(Me.Label104)
        Me.GroupBox6.Controls.Add(Me.Label105)
        Me.GroupBox6.Controls.Add(Me.Label106)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_DayTo3)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_DayTo2)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_DayTo1)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_DayFrom3)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_DayFrom2)
        Me.GroupBox6.Controls.Add(Me.BeforeNoPay_DayFrom1)
        Me.GroupBox6.Location = New System.Drawing.Point(490, 342)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(476, 151)
        Me.GroupBox6.TabIndex = 165
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "ลาโดยไม่ได้รับค่าจ้าง"
        '
        'BeforeNoPay_LeaveBefore4
        '
        Me.BeforeNoPay_LeaveBefore4.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_LeaveBefore4.Location = New System.Drawing.Point(126, 123)
        Me.BeforeNoPay_LeaveBefore4.Name = "BeforeNoPay_LeaveBefore4"
        Me.BeforeNoPay_LeaveBefore4.Size = New System.Drawing.Size(40, 20)
        Me.BeforeNoPay_LeaveBefore4.TabIndex = 280
        Me.BeforeNoPay_LeaveBefore4.Text = "0"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label88.Location = New System.Drawing.Point(46, 123)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(16, 16)
        Me.Label88.TabIndex = 279
        Me.Label88.Text = "="
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BeforeNoPay_DayTo4
        '
        Me.BeforeNoPay_DayTo4.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_DayTo4.Location = New System.Drawing.Point(70, 123)
        Me.BeforeNoPay_DayTo4.Name = "BeforeNoPay_DayTo4"
        Me.BeforeNoPay_DayTo4.Size = New System.Drawing.Size(40, 20)
        Me.BeforeNoPay_DayTo4.TabIndex = 278
        Me.BeforeNoPay_DayTo4.Text = "0"
        '
        'BeforeNoPay_DayFrom4
        '
        Me.BeforeNoPay_DayFrom4.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_DayFrom4.Location = New System.Drawing.Point(6, 123)
        Me.BeforeNoPay_DayFrom4.Name = "BeforeNoPay_DayFrom4"
        Me.BeforeNoPay_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.BeforeNoPay_DayFrom4.TabIndex = 277
        Me.BeforeNoPay_DayFrom4.Text = "0"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(351, 125)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(113, 13)
        Me.Label89.TabIndex = 276
        Me.Label89.Text = "2 >>> 3 >>> 4 >>> HR"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label90.Location = New System.Drawing.Point(269, 123)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(16, 16)
        Me.Label90.TabIndex = 275
        Me.Label90.Text = "="
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveNoPay_DayTo4
        '
        Me.LeaveNoPay_DayTo4.BackColor = System.Drawing.Color.White
        Me.LeaveNoPay_DayTo4.Location = New System.Drawing.Point(293, 123)
        Me.LeaveNoPay_DayTo4.Name = "LeaveNoPay_DayTo4"
        Me.LeaveNoPay_DayTo4.Size = New System.Drawing.Size(40, 20)
        Me.LeaveNoPay_DayTo4.TabIndex = 274
        Me.LeaveNoPay_DayTo4.Text = "0"
        '
        'LeaveNoPay_DayFrom4
        '
        Me.LeaveNoPay_DayFrom4.BackColor = System.Drawing.Color.White
        Me.LeaveNoPay_DayFrom4.Location = New System.Drawing.Point(229, 123)
        Me.LeaveNoPay_DayFrom4.Name = "LeaveNoPay_DayFrom4"
        Me.LeaveNoPay_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.LeaveNoPay_DayFrom4.TabIndex = 273
        Me.LeaveNoPay_DayFrom4.Text = "0"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(3, 16)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(102, 13)
        Me.Label91.TabIndex = 272
        Me.Label91.Text = "จำนวนวันลาล่วงหน้า"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(226, 16)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(70, 13)
        Me.Label92.TabIndex = 268
        Me.Label92.Text = "ขั้นการอนุมัติ "
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Location = New System.Drawing.Point(351, 101)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(113, 13)
        Me.Label93.TabIndex = 271
        Me.Label93.Text = "1 >>> 2 >>> 3 >>> HR"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Location = New System.Drawing.Point(351, 78)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(83, 13)
        Me.Label94.TabIndex = 270
        Me.Label94.Text = "1 >>> 2 >>> HR"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Location = New System.Drawing.Point(351, 54)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(53, 13)
        Me.Label95.TabIndex = 269
        Me.Label95.Text = "1 >>> HR"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Location = New System.Drawing.Point(294, 32)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(19, 13)
        Me.Label96.TabIndex = 268
        Me.Label96.Text = "ถึง"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(226, 32)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(25, 13)
        Me.Label97.TabIndex = 267
        Me.Label97.Text = "จาก"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label98.Location = New System.Drawing.Point(269, 99)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(16, 16)
        Me.Label98.TabIndex = 266
        Me.Label98.Text = "="
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label99.Location = New System.Drawing.Point(269, 75)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(16, 16)
        Me.Label99.TabIndex = 265
        Me.Label99.Text = "="
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label100.Location = New System.Drawing.Point(269, 51)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(16, 16)
        Me.Label100.TabIndex = 264
        Me.Label100.Text = "="
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveNoPay_DayTo3
        '
        Me.LeaveNoPay_DayTo3.BackColor = System.Drawing.Color.White
        Me.LeaveNoPay_DayTo3.Location = New System.Drawing.Point(293, 99)
        Me.LeaveNoPay_DayTo3.Name = "LeaveNoPay_DayTo3"
        Me.LeaveNoPay_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.LeaveNoPay_DayTo3.TabIndex = 263
        Me.LeaveNoPay_DayTo3.Text = "0"
        '
        'LeaveNoPay_DayTo2
        '
        Me.LeaveNoPay_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveNoPay_DayTo2.Location = New System.Drawing.Point(293, 75)
        Me.LeaveNoPay_DayTo2.Name = "LeaveNoPay_DayTo2"
        Me.LeaveNoPay_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.LeaveNoPay_DayTo2.TabIndex = 261
        Me.LeaveNoPay_DayTo2.Text = "0"
        '
        'LeaveNoPay_DayTo1
        '
        Me.LeaveNoPay_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveNoPay_DayTo1.Location = New System.Drawing.Point(293, 51)
        Me.LeaveNoPay_DayTo1.Name = "LeaveNoPay_DayTo1"
        Me.LeaveNoPay_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.LeaveNoPay_DayTo1.TabIndex = 259
        Me.LeaveNoPay_DayTo1.Text = "0"
        '
        'LeaveNoPay_DayFrom3
        '
        Me.LeaveNoPay_DayFrom3.BackColor = System.Drawing.Color.White
        Me.LeaveNoPay_DayFrom3.Location = New System.Drawing.Point(229, 99)
        Me.LeaveNoPay_DayFrom3.Name = "LeaveNoPay_DayFrom3"
        Me.LeaveNoPay_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.LeaveNoPay_DayFrom3.TabIndex = 262
        Me.LeaveNoPay_DayFrom3.Text = "0"
        '
        'LeaveNoPay_DayFrom2
        '
        Me.LeaveNoPay_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveNoPay_DayFrom2.Location = New System.Drawing.Point(229, 75)
        Me.LeaveNoPay_DayFrom2.Name = "LeaveNoPay_DayFrom2"
        Me.LeaveNoPay_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveNoPay_DayFrom2.TabIndex = 260
        Me.LeaveNoPay_DayFrom2.Text = "0"
        '
        'LeaveNoPay_DayFrom1
        '
        Me.LeaveNoPay_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveNoPay_DayFrom1.Location = New System.Drawing.Point(229, 51)
        Me.LeaveNoPay_DayFrom1.Name = "LeaveNoPay_DayFrom1"
        Me.LeaveNoPay_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveNoPay_DayFrom1.TabIndex = 258
        Me.LeaveNoPay_DayFrom1.Text = "0"
        '
        'BeforeNoPay_LeaveBefore3
        '
        Me.BeforeNoPay_LeaveBefore3.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_LeaveBefore3.Location = New System.Drawing.Point(126, 99)
        Me.BeforeNoPay_LeaveBefore3.Name = "BeforeNoPay_LeaveBefore3"
        Me.BeforeNoPay_LeaveBefore3.Size = New System.Drawing.Size(40, 20)
        Me.BeforeNoPay_LeaveBefore3.TabIndex = 257
        Me.BeforeNoPay_LeaveBefore3.Text = "0"
        '
        'BeforeNoPay_LeaveBefore2
        '
        Me.BeforeNoPay_LeaveBefore2.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_LeaveBefore2.Location = New System.Drawing.Point(126, 75)
        Me.BeforeNoPay_LeaveBefore2.Name = "BeforeNoPay_LeaveBefore2"
        Me.BeforeNoPay_LeaveBefore2.Size = New System.Drawing.Size(40, 20)
        Me.BeforeNoPay_LeaveBefore2.TabIndex = 256
        Me.BeforeNoPay_LeaveBefore2.Text = "0"
        '
        'BeforeNoPay_LeaveBefore1
        '
        Me.BeforeNoPay_LeaveBefore1.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_LeaveBefore1.Location = New System.Drawing.Point(126, 51)
        Me.BeforeNoPay_LeaveBefore1.Name = "BeforeNoPay_LeaveBefore1"
        Me.BeforeNoPay_LeaveBefore1.Size = New System.Drawing.Size(40, 20)
        Me.BeforeNoPay_LeaveBefore1.TabIndex = 255
        Me.BeforeNoPay_LeaveBefore1.Text = "0"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Location = New System.Drawing.Point(123, 32)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(73, 13)
        Me.Label101.TabIndex = 254
        Me.Label101.Text = "ต้องลาล่วงหน้า"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Location = New System.Drawing.Point(71, 32)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(19, 13)
        Me.Label102.TabIndex = 253
        Me.Label102.Text = "ถึง"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(3, 32)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(25, 13)
        Me.Label103.TabIndex = 159
        Me.Label103.Text = "จาก"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label104.Location = New System.Drawing.Point(46, 99)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(16, 16)
        Me.Label104.TabIndex = 151
        Me.Label104.Text = "="
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label105.Location = New System.Drawing.Point(46, 75)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(16, 16)
        Me.Label105.TabIndex = 150
        Me.Label105.Text = "="
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label106.Location = New System.Drawing.Point(46, 51)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(16, 16)
        Me.Label106.TabIndex = 149
        Me.Label106.Text = "="
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BeforeNoPay_DayTo3
        '
        Me.BeforeNoPay_DayTo3.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_DayTo3.Location = New System.Drawing.Point(70, 99)
        Me.BeforeNoPay_DayTo3.Name = "BeforeNoPay_DayTo3"
        Me.BeforeNoPay_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.BeforeNoPay_DayTo3.TabIndex = 12
        Me.BeforeNoPay_DayTo3.Text = "0"
        '
        'BeforeNoPay_DayTo2
        '
        Me.BeforeNoPay_DayTo2.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_DayTo2.Location = New System.Drawing.Point(70, 75)
        Me.BeforeNoPay_DayTo2.Name = "BeforeNoPay_DayTo2"
        Me.BeforeNoPay_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.BeforeNoPay_DayTo2.TabIndex = 9
        Me.BeforeNoPay_DayTo2.Text = "0"
        '
        'BeforeNoPay_DayTo1
        '
        Me.BeforeNoPay_DayTo1.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_DayTo1.Location = New System.Drawing.Point(70, 51)
        Me.BeforeNoPay_DayTo1.Name = "BeforeNoPay_DayTo1"
        Me.BeforeNoPay_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.BeforeNoPay_DayTo1.TabIndex = 6
        Me.BeforeNoPay_DayTo1.Text = "0"
        '
        'BeforeNoPay_DayFrom3
        '
        Me.BeforeNoPay_DayFrom3.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_DayFrom3.Location = New System.Drawing.Point(6, 99)
        Me.BeforeNoPay_DayFrom3.Name = "BeforeNoPay_DayFrom3"
        Me.BeforeNoPay_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.BeforeNoPay_DayFrom3.TabIndex = 10
        Me.BeforeNoPay_DayFrom3.Text = "0"
        '
        'BeforeNoPay_DayFrom2
        '
        Me.BeforeNoPay_DayFrom2.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_DayFrom2.Location = New System.Drawing.Point(6, 75)
        Me.BeforeNoPay_DayFrom2.Name = "BeforeNoPay_DayFrom2"
        Me.BeforeNoPay_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.BeforeNoPay_DayFrom2.TabIndex = 7
        Me.BeforeNoPay_DayFrom2.Text = "0"
        '
        'BeforeNoPay_DayFrom1
        '
        Me.BeforeNoPay_DayFrom1.BackColor = System.Drawing.Color.White
        Me.BeforeNoPay_DayFrom1.Location = New System.Drawing.Point(6, 51)
        Me.BeforeNoPay_DayFrom1.Name = "BeforeNoPay_DayFrom1"
        Me.BeforeNoPay_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.BeforeNoPay_DayFrom1.TabIndex = 4
        Me.BeforeNoPay_DayFrom1.Text = "0"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_LeaveBefore5)
        Me.GroupBox4.Controls.Add(Me.Label86)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayTo5)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayFrom5)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_LeaveBefore4)
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayTo4)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayFrom4)
        Me.GroupBox4.Controls.Add(Me.Label50)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Controls.Add(Me.LeaveMonk_DayTo4)
        Me.GroupBox4.Controls.Add(Me.LeaveMonk_DayFrom4)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.Label55)
        Me.GroupBox4.Controls.Add(Me.Label56)
        Me.GroupBox4.Controls.Add(Me.Label57)
        Me.GroupBox4.Controls.Add(Me.Label69)
        Me.GroupBox4.Controls.Add(Me.Label70)
        Me.GroupBox4.Controls.Add(Me.Label71)
        Me.GroupBox4.Controls.Add(Me.Label72)
        Me.GroupBox4.Controls.Add(Me.LeaveMonk_DayTo3)
        Me.GroupBox4.Controls.Add(Me.LeaveMonk_DayTo2)
        Me.GroupBox4.Controls.Add(Me.LeaveMonk_DayTo1)
        Me.GroupBox4.Controls.Add(Me.LeaveMonk_DayFrom3)
        Me.GroupBox4.Controls.Add(Me.LeaveMonk_DayFrom2)
        Me.GroupBox4.Controls.Add(Me.LeaveMonk_DayFrom1)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_LeaveBefore3)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_LeaveBefore2)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_LeaveBefore1)
        Me.GroupBox4.Controls.Add(Me.Label73)
        Me.GroupBox4.Controls.Add(Me.Label74)
        Me.GroupBox4.Controls.Add(Me.Label82)
        Me.GroupBox4.Controls.Add(Me.Label83)
        Me.GroupBox4.Controls.Add(Me.Label84)
        Me.GroupBox4.Controls.Add(Me.Label85)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayTo3)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayTo2)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayTo1)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayFrom3)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayFrom2)
        Me.GroupBox4.Controls.Add(Me.BeforeMonk_DayFrom1)
        Me.GroupBox4.Location = New System.Drawing.Point(487, 160)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(476, 176)
        Me.GroupBox4.TabIndex = 164
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ลาอุปสมบท"
        '
        'BeforeMonk_LeaveBefore5
        '
        Me.BeforeMonk_LeaveBefore5.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_LeaveBefore5.Location = New System.Drawing.Point(126, 147)
        Me.BeforeMonk_LeaveBefore5.Name = "BeforeMonk_LeaveBefore5"
        Me.BeforeMonk_LeaveBefore5.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_LeaveBefore5.TabIndex = 284
        Me.BeforeMonk_LeaveBefore5.Text = "0"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label86.Location = New System.Drawing.Point(46, 147)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(16, 16)
        Me.Label86.TabIndex = 283
        Me.Label86.Text = "="
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BeforeMonk_DayTo5
        '
        Me.BeforeMonk_DayTo5.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayTo5.Location = New System.Drawing.Point(70, 147)
        Me.BeforeMonk_DayTo5.Name = "BeforeMonk_DayTo5"
        Me.BeforeMonk_DayTo5.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_DayTo5.TabIndex = 282
        Me.BeforeMonk_DayTo5.Text = "0"
        '
        'BeforeMonk_DayFrom5
        '
        Me.BeforeMonk_DayFrom5.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayFrom5.Location = New System.Drawing.Point(6, 147)
        Me.BeforeMonk_DayFrom5.Name = "BeforeMonk_DayFrom5"
        Me.BeforeMonk_DayFrom5.Size = New System.Drawing.Size(32, 20)
        Me.BeforeMonk_DayFrom5.TabIndex = 281
        Me.BeforeMonk_DayFrom5.Text = "0"
        '
        'BeforeMonk_LeaveBefore4
        '
        Me.BeforeMonk_LeaveBefore4.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_LeaveBefore4.Location = New System.Drawing.Point(126, 123)
        Me.BeforeMonk_LeaveBefore4.Name = "BeforeMonk_LeaveBefore4"
        Me.BeforeMonk_LeaveBefore4.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_LeaveBefore4.TabIndex = 280
        Me.BeforeMonk_LeaveBefore4.Text = "0"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label49.Location = New System.Drawing.Point(46, 123)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(16, 16)
        Me.Label49.TabIndex = 279
        Me.Label49.Text = "="
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BeforeMonk_DayTo4
        '
        Me.BeforeMonk_DayTo4.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayTo4.Location = New System.Drawing.Point(70, 123)
        Me.BeforeMonk_DayTo4.Name = "BeforeMonk_DayTo4"
        Me.BeforeMonk_DayTo4.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_DayTo4.TabIndex = 278
        Me.BeforeMonk_DayTo4.Text = "0"
        '
        'BeforeMonk_DayFrom4
        '
        Me.BeforeMonk_DayFrom4.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayFrom4.Location = New System.Drawing.Point(6, 123)
        Me.BeforeMonk_DayFrom4.Name = "BeforeMonk_DayFrom4"
        Me.BeforeMonk_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.BeforeMonk_DayFrom4.TabIndex = 277
        Me.BeforeMonk_DayFrom4.Text = "0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(351, 125)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(113, 13)
        Me.Label50.TabIndex = 276
        Me.Label50.Text = "2 >>> 3 >>> 4 >>> HR"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label51.Location = New System.Drawing.Point(269, 123)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(16, 16)
        Me.Label51.TabIndex = 275
        Me.Label51.Text = "="
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveMonk_DayTo4
        '
        Me.LeaveMonk_DayTo4.BackColor = System.Drawing.Color.White
        Me.LeaveMonk_DayTo4.Location = New System.Drawing.Point(293, 123)
        Me.LeaveMonk_DayTo4.Name = "LeaveMonk_DayTo4"
        Me.LeaveMonk_DayTo4.Size = New System.Drawing.Size(40, 20)
        Me.LeaveMonk_DayTo4.TabIndex = 274
        Me.LeaveMonk_DayTo4.Text = "0"
        '
        'LeaveMonk_DayFrom4
        '
        Me.LeaveMonk_DayFrom4.BackColor = System.Drawing.Color.White
        Me.LeaveMonk_DayFrom4.Location = New System.Drawing.Point(229, 123)
        Me.LeaveMonk_DayFrom4.Name = "LeaveMonk_DayFrom4"
        Me.LeaveMonk_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMonk_DayFrom4.TabIndex = 273
        Me.LeaveMonk_DayFrom4.Text = "0"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(102, 13)
        Me.Label52.TabIndex = 272
        Me.Label52.Text = "จำนวนวันลาล่วงหน้า"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(226, 16)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(70, 13)
        Me.Label53.TabIndex = 268
        Me.Label53.Text = "ขั้นการอนุมัติ "
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(351, 101)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(113, 13)
        Me.Label54.TabIndex = 271
        Me.Label54.Text = "1 >>> 2 >>> 3 >>> HR"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(351, 78)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(83, 13)
        Me.Label55.TabIndex = 270
        Me.Label55.Text = "1 >>> 2 >>> HR"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(351, 54)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(53, 13)
        Me.Label56.TabIndex = 269
        Me.Label56.Text = "1 >>> HR"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(294, 32)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(19, 13)
        Me.Label57.TabIndex = 268
        Me.Label57.Text = "ถึง"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(226, 32)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(25, 13)
        Me.Label69.TabIndex = 267
        Me.Label69.Text = "จาก"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label70.Location = New System.Drawing.Point(269, 99)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(16, 16)
        Me.Label70.TabIndex = 266
        Me.Label70.Text = "="
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label71.Location = New System.Drawing.Point(269, 75)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(16, 16)
        Me.Label71.TabIndex = 265
        Me.Label71.Text = "="
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label72.Location = New System.Drawing.Point(269, 51)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(16, 16)
        Me.Label72.TabIndex = 264
        Me.Label72.Text = "="
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveMonk_DayTo3
        '
        Me.LeaveMonk_DayTo3.BackColor = System.Drawing.Color.White
        Me.LeaveMonk_DayTo3.Location = New System.Drawing.Point(293, 99)
        Me.LeaveMonk_DayTo3.Name = "LeaveMonk_DayTo3"
        Me.LeaveMonk_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.LeaveMonk_DayTo3.TabIndex = 263
        Me.LeaveMonk_DayTo3.Text = "0"
        '
        'LeaveMonk_DayTo2
        '
        Me.LeaveMonk_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveMonk_DayTo2.Location = New System.Drawing.Point(293, 75)
        Me.LeaveMonk_DayTo2.Name = "LeaveMonk_DayTo2"
        Me.LeaveMonk_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.LeaveMonk_DayTo2.TabIndex = 261
        Me.LeaveMonk_DayTo2.Text = "0"
        '
        'LeaveMonk_DayTo1
        '
        Me.LeaveMonk_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveMonk_DayTo1.Location = New System.Drawing.Point(293, 51)
        Me.LeaveMonk_DayTo1.Name = "LeaveMonk_DayTo1"
        Me.LeaveMonk_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.LeaveMonk_DayTo1.TabIndex = 259
        Me.LeaveMonk_DayTo1.Text = "0"
        '
        'LeaveMonk_DayFrom3
        '
        Me.LeaveMonk_DayFrom3.BackColor = System.Drawing.Color.White
        Me.LeaveMonk_DayFrom3.Location = New System.Drawing.Point(229, 99)
        Me.LeaveMonk_DayFrom3.Name = "LeaveMonk_DayFrom3"
        Me.LeaveMonk_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMonk_DayFrom3.TabIndex = 262
        Me.LeaveMonk_DayFrom3.Text = "0"
        '
        'LeaveMonk_DayFrom2
        '
        Me.LeaveMonk_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveMonk_DayFrom2.Location = New System.Drawing.Point(229, 75)
        Me.LeaveMonk_DayFrom2.Name = "LeaveMonk_DayFrom2"
        Me.LeaveMonk_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMonk_DayFrom2.TabIndex = 260
        Me.LeaveMonk_DayFrom2.Text = "0"
        '
        'LeaveMonk_DayFrom1
        '
        Me.LeaveMonk_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveMonk_DayFrom1.Location = New System.Drawing.Point(229, 51)
        Me.LeaveMonk_DayFrom1.Name = "LeaveMonk_DayFrom1"
        Me.LeaveMonk_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMonk_DayFrom1.TabIndex = 258
        Me.LeaveMonk_DayFrom1.Text = "0"
        '
        'BeforeMonk_LeaveBefore3
        '
        Me.BeforeMonk_LeaveBefore3.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_LeaveBefore3.Location = New System.Drawing.Point(126, 99)
        Me.BeforeMonk_LeaveBefore3.Name = "BeforeMonk_LeaveBefore3"
        Me.BeforeMonk_LeaveBefore3.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_LeaveBefore3.TabIndex = 257
        Me.BeforeMonk_LeaveBefore3.Text = "0"
        '
        'BeforeMonk_LeaveBefore2
        '
        Me.BeforeMonk_LeaveBefore2.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_LeaveBefore2.Location = New System.Drawing.Point(126, 75)
        Me.BeforeMonk_LeaveBefore2.Name = "BeforeMonk_LeaveBefore2"
        Me.BeforeMonk_LeaveBefore2.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_LeaveBefore2.TabIndex = 256
        Me.BeforeMonk_LeaveBefore2.Text = "0"
        '
        'BeforeMonk_LeaveBefore1
        '
        Me.BeforeMonk_LeaveBefore1.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_LeaveBefore1.Location = New System.Drawing.Point(126, 51)
        Me.BeforeMonk_LeaveBefore1.Name = "BeforeMonk_LeaveBefore1"
        Me.BeforeMonk_LeaveBefore1.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_LeaveBefore1.TabIndex = 255
        Me.BeforeMonk_LeaveBefore1.Text = "0"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Location = New System.Drawing.Point(123, 32)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(73, 13)
        Me.Label73.TabIndex = 254
        Me.Label73.Text = "ต้องลาล่วงหน้า"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(71, 32)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(19, 13)
        Me.Label74.TabIndex = 253
        Me.Label74.Text = "ถึง"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(3, 32)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(25, 13)
        Me.Label82.TabIndex = 159
        Me.Label82.Text = "จาก"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label83.Location = New System.Drawing.Point(46, 99)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(16, 16)
        Me.Label83.TabIndex = 151
        Me.Label83.Text = "="
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label84.Location = New System.Drawing.Point(46, 75)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(16, 16)
        Me.Label84.TabIndex = 150
        Me.Label84.Text = "="
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label85.Location = New System.Drawing.Point(46, 51)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(16, 16)
        Me.Label85.TabIndex = 149
        Me.Label85.Text = "="
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BeforeMonk_DayTo3
        '
        Me.BeforeMonk_DayTo3.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayTo3.Location = New System.Drawing.Point(70, 99)
        Me.BeforeMonk_DayTo3.Name = "BeforeMonk_DayTo3"
        Me.BeforeMonk_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_DayTo3.TabIndex = 12
        Me.BeforeMonk_DayTo3.Text = "0"
        '
        'BeforeMonk_DayTo2
        '
        Me.BeforeMonk_DayTo2.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayTo2.Location = New System.Drawing.Point(70, 75)
        Me.BeforeMonk_DayTo2.Name = "BeforeMonk_DayTo2"
        Me.BeforeMonk_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_DayTo2.TabIndex = 9
        Me.BeforeMonk_DayTo2.Text = "0"
        '
        'BeforeMonk_DayTo1
        '
        Me.BeforeMonk_DayTo1.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayTo1.Location = New System.Drawing.Point(70, 51)
        Me.BeforeMonk_DayTo1.Name = "BeforeMonk_DayTo1"
        Me.BeforeMonk_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.BeforeMonk_DayTo1.TabIndex = 6
        Me.BeforeMonk_DayTo1.Text = "0"
        '
        'BeforeMonk_DayFrom3
        '
        Me.BeforeMonk_DayFrom3.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayFrom3.Location = New System.Drawing.Point(6, 99)
        Me.BeforeMonk_DayFrom3.Name = "BeforeMonk_DayFrom3"
        Me.BeforeMonk_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.BeforeMonk_DayFrom3.TabIndex = 10
        Me.BeforeMonk_DayFrom3.Text = "0"
        '
        'BeforeMonk_DayFrom2
        '
        Me.BeforeMonk_DayFrom2.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayFrom2.Location = New System.Drawing.Point(6, 75)
        Me.BeforeMonk_DayFrom2.Name = "BeforeMonk_DayFrom2"
        Me.BeforeMonk_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.BeforeMonk_DayFrom2.TabIndex = 7
        Me.BeforeMonk_DayFrom2.Text = "0"
        '
        'BeforeMonk_DayFrom1
        '
        Me.BeforeMonk_DayFrom1.BackColor = System.Drawing.Color.White
        Me.BeforeMonk_DayFrom1.Location = New System.Drawing.Point(6, 51)
        Me.BeforeMonk_DayFrom1.Name = "BeforeMonk_DayFrom1"
        Me.BeforeMonk_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.BeforeMonk_DayFrom1.TabIndex = 4
        Me.BeforeMonk_DayFrom1.Text = "0"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.Label68)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayTo4)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayFrom4)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.Label62)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayTo3)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayTo2)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayTo1)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayFrom3)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayFrom2)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayFrom1)
        Me.GroupBox5.Location = New System.Drawing.Point(719, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(231, 148)
        Me.GroupBox5.TabIndex = 163
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ลาไปรับราชการทหาร, ลาไปอบรมวิชาทหาร"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Location = New System.Drawing.Point(98, 126)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(113, 13)
        Me.Label58.TabIndex = 275
        Me.Label58.Text = "2 >>> 3 >>> 4 >>> HR"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label68.Location = New System.Drawing.Point(46, 124)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(16, 16)
        Me.Label68.TabIndex = 274
        Me.Label68.Text = "="
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveMilitary_DayTo4
        '
        Me.LeaveMilitary_DayTo4.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayTo4.Location = New System.Drawing.Point(65, 124)
        Me.LeaveMilitary_DayTo4.Name = "LeaveMilitary_DayTo4"
        Me.LeaveMilitary_DayTo4.Size = New System.Drawing.Size(30, 20)
        Me.LeaveMilitary_DayTo4.TabIndex = 273
        Me.LeaveMilitary_DayTo4.Text = "0"
        '
        'LeaveMilitary_DayFrom4
        '
        Me.LeaveMilitary_DayFrom4.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayFrom4.Location = New System.Drawing.Point(11, 124)
        Me.LeaveMilitary_DayFrom4.Name = "LeaveMilitary_DayFrom4"
        Me.LeaveMilitary_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMilitary_DayFrom4.TabIndex = 272
        Me.LeaveMilitary_DayFrom4.Text = "0"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(8, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(70, 13)
        Me.Label59.TabIndex = 268
        Me.Label59.Text = "ขั้นการอนุมัติ "
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(98, 102)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(113, 13)
        Me.Label60.TabIndex = 271
        Me.Label60.Text = "1 >>> 2 >>> 3 >>> HR"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(98, 79)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(83, 13)
        Me.Label61.TabIndex = 270
        Me.Label61.Text = "1 >>> 2 >>> HR"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Location = New System.Drawing.Point(98, 55)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(53, 13)
        Me.Label62.TabIndex = 269
        Me.Label62.Text = "1 >>> HR"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(66, 34)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(19, 13)
        Me.Label63.TabIndex = 268
        Me.Label63.Text = "ถึง"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(8, 34)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(25, 13)
        Me.Label64.TabIndex = 267
        Me.Label64.Text = "จาก"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label65.Location = New System.Drawing.Point(46, 100)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(16, 16)
        Me.Label65.TabIndex = 266
        Me.Label65.Text = "="
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label66.Location = New System.Drawing.Point(46, 76)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(16, 16)
        Me.Label66.TabIndex = 265
        Me.Label66.Text = "="
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label67.Location = New System.Drawing.Point(46, 52)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(16, 16)
        Me.Label67.TabIndex = 264
        Me.Label67.Text = "="
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveMilitary_DayTo3
        '
        Me.LeaveMilitary_DayTo3.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayTo3.Location = New System.Drawing.Point(65, 100)
        Me.LeaveMilitary_DayTo3.Name = "LeaveMilitary_DayTo3"
        Me.LeaveMilitary_DayTo3.Size = New System.Drawing.Size(30, 20)
        Me.LeaveMilitary_DayTo3.TabIndex = 263
        Me.LeaveMilitary_DayTo3.Text = "0"
        '
        'LeaveMilitary_DayTo2
        '
        Me.LeaveMilitary_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayTo2.Location = New System.Drawing.Point(65, 76)
        Me.LeaveMilitary_DayTo2.Name = "LeaveMilitary_DayTo2"
        Me.LeaveMilitary_DayTo2.Size = New System.Drawing.Size(30, 20)
        Me.LeaveMilitary_DayTo2.TabIndex = 261
        Me.LeaveMilitary_DayTo2.Text = "0"
        '
        'LeaveMilitary_DayTo1
        '
        Me.LeaveMilitary_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayTo1.Location = New System.Drawing.Point(65, 52)
        Me.LeaveMilitary_DayTo1.Name = "LeaveMilitary_DayTo1"
        Me.LeaveMilitary_DayTo1.Size = New System.Drawing.Size(30, 20)
        Me.LeaveMilitary_DayTo1.TabIndex = 259
        Me.LeaveMilitary_DayTo1.Text = "0"
        '
        'LeaveMilitary_DayFrom3
        '
        Me.LeaveMilitary_DayFrom3.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayFrom3.Location = New System.Drawing.Point(11, 100)
        Me.LeaveMilitary_DayFrom3.Name = "LeaveMilitary_DayFrom3"
        Me.LeaveMilitary_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMilitary_DayFrom3.TabIndex = 262
        Me.LeaveMilitary_DayFrom3.Text = "0"
        '
        'LeaveMilitary_DayFrom2
        '
        Me.LeaveMilitary_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayFrom2.Location = New System.Drawing.Point(11, 76)
        Me.LeaveMilitary_DayFrom2.Name = "LeaveMilitary_DayFrom2"
        Me.LeaveMilitary_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMilitary_DayFrom2.TabIndex = 260
        Me.LeaveMilitary_DayFrom2.Text = "0"
        '
        'LeaveMilitary_DayFrom1
        '
        Me.LeaveMilitary_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayFrom1.Location = New System.Drawing.Point(11, 52)
        Me.LeaveMilitary_DayFrom1.Name = "LeaveMilitary_DayFrom1"
        Me.LeaveMilitary_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMilitary_DayFrom1.TabIndex = 258
        Me.LeaveMilitary_DayFrom1.Text = "0"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label80)
        Me.GroupBox3.Controls.Add(Me.Label81)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayTo4)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayFrom4)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayTo3)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayTo2)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayTo1)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayFrom3)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayFrom2)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayFrom1)
        Me.GroupBox3.Location = New System.Drawing.Point(490, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(223, 148)
        Me.GroupBox3.TabIndex = 161
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ลาคลอด"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(101, 125)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(113, 13)
        Me.Label80.TabIndex = 275
        Me.Label80.Text = "2 >>> 3 >>> 4 >>> HR"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label81.Location = New System.Drawing.Point(46, 123)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(16, 16)
        Me.Label81.TabIndex = 274
        Me.Label81.Text = "="
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveBirth_DayTo4
        '
        Me.LeaveBirth_DayTo4.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayTo4.Location = New System.Drawing.Point(64, 123)
        Me.LeaveBirth_DayTo4.Name = "LeaveBirth_DayTo4"
        Me.LeaveBirth_DayTo4.Size = New System.Drawing.Size(31, 20)
        Me.LeaveBirth_DayTo4.TabIndex = 273
        Me.LeaveBirth_DayTo4.Text = "0"
        '
        'LeaveBirth_DayFrom4
        '
        Me.LeaveBirth_DayFrom4.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayFrom4.Location = New System.Drawing.Point(11, 123)
        Me.LeaveBirth_DayFrom4.Name = "LeaveBirth_DayFrom4"
        Me.LeaveBirth_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.LeaveBirth_DayFrom4.TabIndex = 272
        Me.LeaveBirth_DayFrom4.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 13)
        Me.Label31.TabIndex = 268
        Me.Label31.Text = "ขั้นการอนุมัติ "
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(101, 101)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(113, 13)
        Me.Label41.TabIndex = 271
        Me.Label41.Text = "1 >>> 2 >>> 3 >>> HR"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(101, 78)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 13)
        Me.Label42.TabIndex = 270
        Me.Label42.Text = "1 >>> 2 >>> HR"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(101, 54)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 13)
        Me.Label43.TabIndex = 269
        Me.Label43.Text = "1 >>> HR"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(65, 32)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(19, 13)
        Me.Label44.TabIndex = 268
        Me.Label44.Text = "ถึง"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(8, 32)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(25, 13)
        Me.Label45.TabIndex = 267
        Me.Label45.Text = "จาก"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label46.Location = New System.Drawing.Point(46, 99)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(16, 16)
        Me.Label46.TabIndex = 266
        Me.Label46.Text = "="
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label47.Location = New System.Drawing.Point(46, 75)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(16, 16)
        Me.Label47.TabIndex = 265
        Me.Label47.Text = "="
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label48.Location = New System.Drawing.Point(46, 51)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(16, 16)
        Me.Label48.TabIndex = 264
        Me.Label48.Text = "="
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveBirth_DayTo3
        '
        Me.LeaveBirth_DayTo3.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayTo3.Location = New System.Drawing.Point(64, 99)
        Me.LeaveBirth_DayTo3.Name = "LeaveBirth_DayTo3"
        Me.LeaveBirth_DayTo3.Size = New System.Drawing.Size(31, 20)
        Me.LeaveBirth_DayTo3.TabIndex = 263
        Me.LeaveBirth_DayTo3.Text = "0"
        '
        'LeaveBirth_DayTo2
        '
        Me.LeaveBirth_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayTo2.Location = New System.Drawing.Point(64, 75)
        Me.LeaveBirth_DayTo2.Name = "LeaveBirth_DayTo2"
        Me.LeaveBirth_DayTo2.Size = New System.Drawing.Size(31, 20)
        Me.LeaveBirth_DayTo2.TabIndex = 261
        Me.LeaveBirth_DayTo2.Text = "0"
        '
        'LeaveBirth_DayTo1
        '
        Me.LeaveBirth_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayTo1.Location = New System.Drawing.Point(64, 51)
        Me.LeaveBirth_DayTo1.Name = "LeaveBirth_DayTo1"
        Me.LeaveBirth_DayTo1.Size = New System.Drawing.Size(31, 20)
        Me.LeaveBirth_DayTo1.TabIndex = 259
        Me.LeaveBirth_DayTo1.Text = "0"
        '
        'LeaveBirth_DayFrom3
        '
        Me.LeaveBirth_DayFrom3.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayFrom3.Location = New System.Drawing.Point(11, 99)
        Me.LeaveBirth_DayFrom3.Name = "LeaveBirth_DayFrom3"
        Me.LeaveBirth_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.LeaveBirth_DayFrom3.TabIndex = 262
        Me.LeaveBirth_DayFrom3.Text = "0"
        '
        'LeaveBirth_DayFrom2
        '
        Me.LeaveBirth_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayFrom2.Location = New System.Drawing.Point(11, 75)
        Me.LeaveBirth_DayFrom2.Name = "LeaveBirth_DayFrom2"
        Me.LeaveBirth_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveBirth_DayFrom2.TabIndex = 260
        Me.LeaveBirth_DayFrom2.Text = "0"
        '
        'LeaveBirth_DayFrom1
        '
        Me.LeaveBirth_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayFrom1.Location = New System.Drawing.Point(11, 51)
        Me.LeaveBirth_DayFrom1.Name = "LeaveBirth_DayFrom1"
        Me.LeaveBirth_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveBirth_DayFrom1.TabIndex = 258
        Me.LeaveBirth_DayFrom1.Text = "0"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label78)
        Me.GroupBox2.Controls.Add(Me.Label79)
        Me.GroupBox2.Controls.Add(Me.LeaveSick_DayTo4)
        Me.GroupBox2.Controls.Add(Me.LeaveSick_DayFrom4)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.LeaveSick_DayTo3)
        Me.GroupBox2.Controls.Add(Me.LeaveSick_DayTo2)
        Me.GroupBox2.Controls.Add(Me.LeaveSick_DayTo1)
        Me.GroupBox2.Controls.Add(Me.LeaveSick_DayFrom3)
        Me.GroupBox2.Controls.Add(Me.LeaveSick_DayFrom2)
        Me.GroupBox2.Controls.Add(Me.LeaveSick_DayFrom1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 340)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 152)
        Me.GroupBox2.TabIndex = 160
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ลาป่วย"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(112, 126)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(113, 13)
        Me.Label78.TabIndex = 275
        Me.Label78.Text = "2 >>> 3 >>> 4 >>> HR"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label79.Location = New System.Drawing.Point(45, 124)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(16, 16)
        Me.Label79.TabIndex = 274
        Me.Label79.Text = "="
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveSick_DayTo4
        '
        Me.LeaveSick_DayTo4.BackColor = System.Drawing.Color.White
        Me.LeaveSick_DayTo4.Location = New System.Drawing.Point(66, 124)
        Me.LeaveSick_DayTo4.Name = "LeaveSick_DayTo4"
        Me.LeaveSick_DayTo4.Size = New System.Drawing.Size(40, 20)
        Me.LeaveSick_DayTo4.TabIndex = 273
        Me.LeaveSick_DayTo4.Text = "0"
        '
        'LeaveSick_DayFrom4
        '
        Me.LeaveSick_DayFrom4.BackColor = System.Drawing.Color.White
        Me.LeaveSick_DayFrom4.Location = New System.Drawing.Point(9, 124)
        Me.LeaveSick_DayFrom4.Name = "LeaveSick_DayFrom4"
        Me.LeaveSick_DayFrom4.Size = New System.Drawing.Size(32, 20)
        Me.LeaveSick_DayFrom4.TabIndex = 272
        Me.LeaveSick_DayFrom4.Text = "0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 18)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(70, 13)
        Me.Label32.TabIndex = 268
        Me.Label32.Text = "ขั้นการอนุมัติ "
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(112, 100)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(113, 13)
        Me.Label33.TabIndex = 271
        Me.Label33.Text = "1 >>> 2 >>> 3 >>> HR"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(112, 77)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(83, 13)
        Me.Label34.TabIndex = 270
        Me.Label34.Text = "1 >>> 2 >>> HR"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(112, 53)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 13)
        Me.Label35.TabIndex = 269
        Me.Label35.Text = "1 >>> HR"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(67, 31)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(19, 13)
        Me.Label36.TabIndex = 268
        Me.Label36.Text = "ถึง"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 31)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(25, 13)
        Me.Label37.TabIndex = 267
        Me.Label37.Text = "จาก"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label38.Location = New System.Drawing.Point(45, 98)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(16, 16)
        Me.Label38.TabIndex = 266
        Me.Label38.Text = "="
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label39.Location = New System.Drawing.Point(45, 74)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(16, 16)
        Me.Label39.TabIndex = 265
        Me.Label39.Text = "="
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label40.Location = New System.Drawing.Point(45, 50)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(16, 16)
        Me.Label40.TabIndex = 264
        Me.Label40.Text = "="
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveSick_DayTo3
        '
        Me.LeaveSick_DayTo3.BackColor = System.Drawing.Color.White
        Me.LeaveSick_DayTo3.Location = New System.Drawing.Point(66, 98)
        Me.LeaveSick_DayTo3.Name = "LeaveSick_DayTo3"
        Me.LeaveSick_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.LeaveSick_DayTo3.TabIndex = 263
        Me.LeaveSick_DayTo3.Text = "0"
        '
        'LeaveSick_DayTo2
        '
        Me.LeaveSick_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveSick_DayTo2.Location = New System.Drawing.Point(66, 74)
        Me.LeaveSick_DayTo2.Name = "LeaveSick_DayTo2"
        Me.LeaveSick_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.LeaveSick_DayTo2.TabIndex = 261
        Me.LeaveSick_DayTo2.Text = "0"
        '
        'LeaveSick_DayTo1
        '
        Me.LeaveSick_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveSick_DayTo1.Location = New System.Drawing.Point(66, 50)
        Me.LeaveSick_DayTo1.Name = "LeaveSick_DayTo1"
        Me.LeaveSick_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.LeaveSick_DayTo1.TabIndex = 259
        Me.LeaveSick_DayTo1.Text = "0"
        '
        'LeaveSick_DayFrom3
        '
        Me.LeaveSick_DayFrom3.BackColor = System.Drawing.Color.White
        Me.LeaveSick_DayFrom3.Location = New System.Drawing.Point(9, 98)
        Me.LeaveSick_DayFrom3.Name = "LeaveSick_DayFrom3"
        Me.LeaveSick_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.LeaveSick_DayFrom3.TabIndex = 262
        Me.LeaveSick_DayFrom3.Text = "0"
        '
        'LeaveSick_DayFrom2
        '
        Me.LeaveSick_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveSick_DayFrom2.Location = New System.Drawing.Point(9, 74)
        Me.LeaveSick_DayFrom2.Name = "LeaveSick_DayFrom2"
        Me.LeaveSick_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveSick_DayFrom2.TabIndex = 260
        Me.LeaveSick_DayFrom2.Text = "0"
        '
        'LeaveSick_DayFrom1
        '
        Me.LeaveSick_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveSick_DayFrom1.Location = New System.Drawing.Point(9, 50)
        Me.LeaveSick_DayFrom1.Name = "LeaveSick_DayFrom1"
        Me.LeaveSick_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveSick_DayFrom1.TabIndex = 258
        Me.LeaveSick_DayFrom1.Text = "0"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.LeaveBusiness_DayTo3)
        Me.GroupBox1.Controls.Add(Me.LeaveBusiness_DayTo2)
        Me.GroupBox1.Controls.Add(Me.LeaveBusiness_DayTo1)
        Me.GroupBox1.Controls.Add(Me.LeaveBusiness_DayFrom3)
        Me.GroupBox1.Controls.Add(Me.LeaveBusiness_DayFrom2)
        Me.GroupBox1.Controls.Add(Me.LeaveBusiness_DayFrom1)
        Me.GroupBox1.Controls.Add(Me.BeforeBusiness_LeaveBefore3)
        Me.GroupBox1.Controls.Add(Me.BeforeBusiness_LeaveBefore2)
        Me.GroupBox1.Controls.Add(Me.BeforeBusiness_LeaveBefore1)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.BeforeBusiness_DayTo3)
        Me.GroupBox1.Controls.Add(Me.BeforeBusiness_DayTo2)
        Me.GroupBox1.Controls.Add(Me.BeforeBusiness_DayTo1)
        Me.GroupBox1.Controls.Add(Me.BeforeBusiness_DayFrom3)
        Me.GroupBox1.Controls.Add(Me.BeforeBusiness_DayFrom2)
        Me.GroupBox1.Controls.Add(Me.BeforeBusiness_DayFrom1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(476, 176)
        Me.GroupBox1.TabIndex = 159
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ลากิจ"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(102, 13)
        Me.Label15.TabIndex = 272
        Me.Label15.Text = "จำนวนวันลาล่วงหน้า"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(226, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 13)
        Me.Label16.TabIndex = 268
        Me.Label16.Text = "ขั้นการอนุมัติ "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(351, 101)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(113, 13)
        Me.Label17.TabIndex = 271
        Me.Label17.Text = "1 >>> 2 >>> 3 >>> HR"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(351, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 13)
        Me.Label18.TabIndex = 270
        Me.Label18.Text = "1 >>> 2 >>> HR"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(351, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 13)
        Me.Label19.TabIndex = 269
        Me.Label19.Text = "1 >>> HR"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(294, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 13)
        Me.Label20.TabIndex = 268
        Me.Label20.Text = "ถึง"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(226, 33)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 13)
        Me.Label21.TabIndex = 267
        Me.Label21.Text = "จาก"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label22.Location = New System.Drawing.Point(269, 99)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 16)
        Me.Label22.TabIndex = 266
        Me.Label22.Text = "="
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label23.Location = New System.Drawing.Point(269, 75)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 16)
        Me.Label23.TabIndex = 265
        Me.Label23.Text = "="
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label24.Location = New System.Drawing.Point(269, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 16)
        Me.Label24.TabIndex = 264
        Me.Label24.Text = "="
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveBusiness_DayTo3
        '
        Me.LeaveBusiness_DayTo3.BackColor = System.Drawing.Color.White
        Me.LeaveBusiness_DayTo3.Location = New System.Drawing.Point(293, 99)
        Me.LeaveBusiness_DayTo3.Name = "LeaveBusiness_DayTo3"
        Me.LeaveBusiness_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.LeaveBusiness_DayTo3.TabIndex = 263
        Me.LeaveBusiness_DayTo3.Text = "0"
        '
        'LeaveBusiness_DayTo2
        '
        Me.LeaveBusiness_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveBusiness_DayTo2.Location = New System.Drawing.Point(293, 75)
        Me.LeaveBusiness_DayTo2.Name = "LeaveBusiness_DayTo2"
        Me.LeaveBusiness_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.LeaveBusiness_DayTo2.TabIndex = 261
        Me.LeaveBusiness_DayTo2.Text = "0"
        '
        'LeaveBusiness_DayTo1
        '
        Me.LeaveBusiness_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveBusiness_DayTo1.Location = New System.Drawing.Point(293, 51)
        Me.LeaveBusiness_DayTo1.Name = "LeaveBusiness_DayTo1"
        Me.LeaveBusiness_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.LeaveBusiness_DayTo1.TabIndex = 259
        Me.LeaveBusiness_DayTo1.Text = "0"
        '
        'LeaveBusiness_DayFrom3
        '
        Me.LeaveBusiness_DayFrom3.BackColor = System.Drawing.Color.White
        Me.LeaveBusiness_DayFrom3.Location = New System.Drawing.Point(229, 99)
        Me.LeaveBusiness_DayFrom3.Name = "LeaveBusiness_DayFrom3"
        Me.LeaveBusiness_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.LeaveBusiness_DayFrom3.TabIndex = 262
        Me.LeaveBusiness_DayFrom3.Text = "0"
        '
        'LeaveBusiness_DayFrom2
        '
        Me.LeaveBusiness_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveBusiness_DayFrom2.Location = New System.Drawing.Point(229, 75)
        Me.LeaveBusiness_DayFrom2.Name = "LeaveBusiness_DayFrom2"
        Me.LeaveBusiness_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveBusiness_DayFrom2.TabIndex = 260
        Me.LeaveBusiness_DayFrom2.Text = "0"
        '
        'LeaveBusiness_DayFrom1
        '
        Me.LeaveBusiness_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveBusiness_DayFrom1.Location = New System.Drawing.Point(229, 51)
        Me.LeaveBusiness_DayFrom1.Name = "LeaveBusiness_DayFrom1"
        Me.LeaveBusiness_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveBusiness_DayFrom1.TabIndex = 258
        Me.LeaveBusiness_DayFrom1.Text = "0"
        '
        'BeforeBusiness_LeaveBefore3
        '
        Me.BeforeBusiness_LeaveBefore3.BackColor = System.Drawing.Color.White
        Me.BeforeBusiness_LeaveBefore3.Location = New System.Drawing.Point(126, 99)
        Me.BeforeBusiness_LeaveBefore3.Name = "BeforeBusiness_LeaveBefore3"
        Me.BeforeBusiness_LeaveBefore3.Size = New System.Drawing.Size(40, 20)
        Me.BeforeBusiness_LeaveBefore3.TabIndex = 257
        Me.BeforeBusiness_LeaveBefore3.Text = "0"
        '
        'BeforeBusiness_LeaveBefore2
        '
        Me.BeforeBusiness_LeaveBefore2.BackColor = System.Drawing.Color.White
        Me.BeforeBusiness_LeaveBefore2.Location = New System.Drawing.Point(126, 75)
        Me.BeforeBusiness_LeaveBefore2.Name = "BeforeBusiness_LeaveBefore2"
        Me.BeforeBusiness_LeaveBefore2.Size = New System.Drawing.Size(40, 20)
        Me.BeforeBusiness_LeaveBefore2.TabIndex = 256
        Me.BeforeBusiness_LeaveBefore2.Text = "0"
        '
        'BeforeBusiness_LeaveBefore1
        '
        Me.BeforeBusiness_LeaveBefore1.BackColor = System.Drawing.Color.White
        Me.BeforeBusiness_LeaveBefore1.Location = New System.Drawing.Point(126, 51)
        Me.BeforeBusiness_LeaveBefore1.Name = "BeforeBusiness_LeaveBefore1"
        Me.BeforeBusiness_LeaveBefore1.Size = New System.Drawing.Size(40, 20)
        Me.BeforeBusiness_LeaveBefore1.TabIndex = 255
        Me.BeforeBusiness_LeaveBefore1.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(123, 33)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 13)
        Me.Label25.TabIndex = 254
        Me.Label25.Text = "ต้องลาล่วงหน้า"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(71, 33)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(19, 13)
        Me.Label26.TabIndex = 253
        Me.Label26.Text = "ถึง"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 33)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(25, 13)
        Me.Label27.TabIndex = 159
        Me.Label27.Text = "จาก"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label28.Location = New System.Drawing.Point(46, 99)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 16)
        Me.Label28.TabIndex = 151
        Me.Label28.Text = "="
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label29.Location = New System.Drawing.Point(46, 75)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 16)
        Me.Label29.TabIndex = 150
        Me.Label29.Text = "="
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label30.Location = New System.Drawing.Point(46, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(16, 16)
        Me.Label30.TabIndex = 149
        Me.Label30.Text = "="
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BeforeBusiness_DayTo3
        '
        Me.BeforeBusiness_DayTo3.BackColor = System.Drawing.Color.White
        Me.BeforeBusiness_DayTo3.Location = New System.Drawing.Point(70, 99)
        Me.BeforeBusiness_DayTo3.Name = "BeforeBusiness_DayTo3"
        Me.BeforeBusiness_DayTo3.Size = New System.Drawing.Size(40, 20)
        Me.BeforeBusiness_DayTo3.TabIndex = 12
        Me.BeforeBusiness_DayTo3.Text = "0"
        '
        'BeforeBusiness_DayTo2
        '
        Me.BeforeBusiness_DayTo2.BackColor = System.Drawing.Color.White
        Me.BeforeBusiness_DayTo2.Location = New System.Drawing.Point(70, 75)
        Me.BeforeBusiness_DayTo2.Name = "BeforeBusiness_DayTo2"
        Me.BeforeBusiness_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.BeforeBusiness_DayTo2.TabIndex = 9
        Me.BeforeBusiness_DayTo2.Text = "0"
        '
        'BeforeBusiness_DayTo1
        '
        Me.BeforeBusiness_DayTo1.BackColor = System.Drawing.Color.White
        Me.BeforeBusiness_DayTo1.Location = New System.Drawing.Point(70, 51)
        Me.BeforeBusiness_DayTo1.Name = "BeforeBusiness_DayTo1"
        Me.BeforeBusiness_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.BeforeBusiness_DayTo1.TabIndex = 6
        Me.BeforeBusiness_DayTo1.Text = "0"
        '
        'BeforeBusiness_DayFrom3
        '
        Me.BeforeBusiness_DayFrom3.BackColor = System.Drawing.Color.White
        Me.BeforeBusiness_DayFrom3.Location = New System.Drawing.Point(6, 99)
        Me.BeforeBusiness_DayFrom3.Name = "BeforeBusiness_DayFrom3"
        Me.BeforeBusiness_DayFrom3.Size = New System.Drawing.Size(32, 20)
        Me.BeforeBusiness_DayFrom3.TabIndex = 10
        Me.BeforeBusiness_DayFrom3.Text = "0"
        '
        'BeforeBusiness_DayFrom2
        '
        Me.BeforeBusiness_DayFrom2.BackColor = System.Drawing.Color.White
        Me.BeforeBusiness_DayFrom2.Location = New System.Drawing.Point(6, 75)
        Me.BeforeBusiness_DayFrom2.Name = "BeforeBusiness_DayFrom2"
        Me.BeforeBusiness_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.BeforeBusiness_DayFrom2.TabIndex = 7
        Me.BeforeBusiness_DayFrom2.Text = "0"
        '
        'BeforeBusiness_DayFrom1
        '
        Me.BeforeBusiness_DayFrom1.BackColor = System.Drawing.Color.White
        Me.BeforeBusiness_DayFrom1.Location = New System.Drawing.Point(6, 51)
        Me.BeforeBusiness_DayFrom1.Name = "BeforeBusiness_DayFrom1"
        Me.BeforeBusiness_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.BeforeBusiness_DayFrom1.TabIndex = 4
        Me.BeforeBusiness_DayFrom1.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 158
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(780, 501)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 40)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "บันทึก"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(875, 501)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 40)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "ออก"
        '
        'Frm_Pelraren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(975, 550)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Frm_Pelraren"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การตั้งค่าการลา"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
