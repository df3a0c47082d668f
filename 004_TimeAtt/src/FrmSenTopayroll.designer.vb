Partial Class FrmSenTopayroll
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSenTopayroll))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.mccE_Cm5 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Cm4 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Cm3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Cm2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckTypeClr = New System.Windows.Forms.RadioButton
        Me.ckTypeAdd = New System.Windows.Forms.RadioButton
        Me.gexDec = New Janus.Windows.GridEX.GridEX
        Me.btnexit = New System.Windows.Forms.Button
        Me.gexIncom = New Janus.Windows.GridEX.GridEX
        Me.Label6 = New System.Windows.Forms.Label
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label7 = New System.Windows.Forms.Label
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.ccmPeriod = New System.Windows.Forms.ComboBox
        Me.ccmYear1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.mccMonth1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccmPeriod1 = New System.Windows.Forms.ComboBox
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gexDec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexIncom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.gexDec)
        Me.XpGradientPanel1.Controls.Add(Me.btnexit)
        Me.XpGradientPanel1.Controls.Add(Me.gexIncom)
        Me.XpGradientPanel1.Controls.Add(Me.Label6)
        Me.XpGradientPanel1.Controls.Add(Me.ccmYear)
        Me.XpGradientPanel1.Controls.Add(Me.Label7)
        Me.XpGradientPanel1.Controls.Add(Me.mccMonth)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.ccmPeriod)
        Me.XpGradientPanel1.Controls.Add(Me.ccmYear1)
        Me.XpGradientPanel1.Controls.Add(Me.mccMonth1)
        Me.XpGradientPanel1.Controls.Add(Me.ccmPeriod1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(513, 454)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.mccE_Cm5)
        Me.GroupBox2.Controls.Add(Me.mccE_Cm4)
        Me.GroupBox2.Controls.Add(Me.mccE_Cm3)
        Me.GroupBox2.Controls.Add(Me.mccE_Cm2)
        Me.GroupBox2.Controls.Add(Me.mccE_Cm1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(56, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(375, 302)
        Me.GroupBox2.TabIndex = 333
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกช่องการการได้"
        Me.GroupBox2.Visible = False
        '
        'mccE_Cm5
        '
        Me.mccE_Cm5.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm5.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccE_Cm5.DesignTimeLayout = GridEXLayout1
        Me.mccE_Cm5.DisplayMember = "InComeNameT"
        Me.mccE_Cm5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm5.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccE_Cm5.Location = New System.Drawing.Point(147, 134)
        Me.mccE_Cm5.Name = "mccE_Cm5"
        Me.mccE_Cm5.Size = New System.Drawing.Size(213, 20)
        Me.mccE_Cm5.TabIndex = 339
        Me.mccE_Cm5.ValueMember = "IncomeAuto"
        '
        'mccE_Cm4
        '
        Me.mccE_Cm4.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm4.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mccE_Cm4.DesignTimeLayout = GridEXLayout2
        Me.mccE_Cm4.DisplayMember = "InComeNameT"
        Me.mccE_Cm4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm4.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccE_Cm4.Location = New System.Drawing.Point(147, 104)
        Me.mccE_Cm4.Name = "mccE_Cm4"
        Me.mccE_Cm4.Size = New System.Drawing.Size(213, 20)
        Me.mccE_Cm4.TabIndex = 338
        Me.mccE_Cm4.ValueMember = "IncomeAuto"
        '
        'mccE_Cm3
        '
        Me.mccE_Cm3.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm3.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mccE_Cm3.DesignTimeLayout = GridEXLayout3
        Me.mccE_Cm3.DisplayMember = "InComeNameT"
        Me.mccE_Cm3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm3.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccE_Cm3.Location = New System.Drawing.Point(147, 75)
        Me.mccE_Cm3.Name = "mccE_Cm3"
        Me.mccE_Cm3.Size = New System.Drawing.Size(213, 20)
        Me.mccE_Cm3.TabIndex = 337
        Me.mccE_Cm3.ValueMember = "IncomeAuto"
        '
        'mccE_Cm2
        '
        Me.mccE_Cm2.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.mccE_Cm2.DesignTimeLayout = GridEXLayout4
        Me.mccE_Cm2.DisplayMember = "InComeNameT"
        Me.mccE_Cm2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccE_Cm2.Location = New System.Drawing.Point(147, 46)
        Me.mccE_Cm2.Name = "mccE_Cm2"
        Me.mccE_Cm2.Size = New System.Drawing.Size(213, 20)
        Me.mccE_Cm2.TabIndex = 336
        Me.mccE_Cm2.ValueMember = "IncomeAuto"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout5
        Me.mccE_Cm1.DisplayMember = "InComeNameT"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccE_Cm1.Location = New System.Drawing.Point(147, 19)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(213, 20)
        Me.mccE_Cm1.TabIndex = 335
        Me.mccE_Cm1.ValueMember = "IncomeAuto"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(43, 141)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 334
        Me.Label10.Text = "เงินโอที "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(43, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 333
        Me.Label9.Text = "เงินโอที "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(43, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 332
        Me.Label8.Text = "เงินโอที "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(43, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 331
        Me.Label5.Text = "เงินโอที "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(43, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 330
        Me.Label4.Text = "เงินโอที "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(5, 416)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(173, 32)
        Me.Button2.TabIndex = 332
        Me.Button2.Text = "ตั้งค่าตัวเลือกรายได้/รายหัก"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(300, 414)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 32)
        Me.Button1.TabIndex = 331
        Me.Button1.Text = "โอนข้อมูล"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(176, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 330
        Me.Label3.Text = "โอนเงินไปที่งวด"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(56, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 329
        Me.Label1.Text = "เงินที่ต้องการโอน"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ckTypeClr)
        Me.GroupBox1.Controls.Add(Me.ckTypeAdd)
        Me.GroupBox1.Location = New System.Drawing.Point(286, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(215, 72)
        Me.GroupBox1.TabIndex = 328
        Me.GroupBox1.TabStop = False
        '
        'ckTypeClr
        '
        Me.ckTypeClr.AutoSize = True
        Me.ckTypeClr.Checked = True
        Me.ckTypeClr.Location = New System.Drawing.Point(4, 48)
        Me.ckTypeClr.Name = "ckTypeClr"
        Me.ckTypeClr.Size = New System.Drawing.Size(83, 17)
        Me.ckTypeClr.TabIndex = 1
        Me.ckTypeClr.TabStop = True
        Me.ckTypeClr.Text = "ทับข้อมูลเดิม"
        '
        'ckTypeAdd
        '
        Me.ckTypeAdd.AutoSize = True
        Me.ckTypeAdd.Location = New System.Drawing.Point(4, 24)
        Me.ckTypeAdd.Name = "ckTypeAdd"
        Me.ckTypeAdd.Size = New System.Drawing.Size(109, 17)
        Me.ckTypeAdd.TabIndex = 0
        Me.ckTypeAdd.Text = "บวกเพิ่มข้อมูลเดิม"
        '
        'gexDec
        '
        Me.gexDec.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexDec.BackColor = System.Drawing.Color.Honeydew
        Me.gexDec.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        Me.gexDec.ColumnAutoResize = True
        Me.gexDec.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.XP
        Me.gexDec.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexDec.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexDec.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexDec.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexDec.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.gexDec.DesignTimeLayout = GridEXLayout6
        Me.gexDec.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexDec.EmptyRows = True
        Me.gexDec.FlatBorderColor = System.Drawing.Color.Empty
        Me.gexDec.FlatBorderInHeaders = False
        Me.gexDec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexDec.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexDec.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexDec.GroupByBoxVisible = False
        Me.gexDec.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexDec.HasEditorsControlStyle = True
        Me.gexDec.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.gexDec.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexDec.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexDec.Location = New System.Drawing.Point(260, 112)
        Me.gexDec.Name = "gexDec"
        Me.gexDec.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexDec.SelectedFormatStyle.Blend = 0!
        Me.gexDec.Size = New System.Drawing.Size(245, 296)
        Me.gexDec.TabIndex = 327
        Me.gexDec.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'btnexit
        '
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnexit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnexit.Location = New System.Drawing.Point(409, 414)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(96, 32)
        Me.btnexit.TabIndex = 326
        Me.btnexit.Text = "ปิด"
        '
        'gexIncom
        '
        Me.gexIncom.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexIncom.BackColor = System.Drawing.Color.Honeydew
        Me.gexIncom.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        Me.gexIncom.ColumnAutoResize = True
        Me.gexIncom.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.XP
        Me.gexIncom.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexIncom.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexIncom.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexIncom.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexIncom.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.gexIncom.DesignTimeLayout = GridEXLayout7
        Me.gexIncom.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexIncom.EmptyRows = True
        Me.gexIncom.FlatBorderColor = System.Drawing.Color.Empty
        Me.gexIncom.FlatBorderInHeaders = False
        Me.gexIncom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexIncom.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexIncom.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexIncom.GroupByBoxVisible = False
        Me.gexIncom.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexIncom.HasEditorsControlStyle = True
        Me.gexIncom.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.gexIncom.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexIncom.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexIncom.Location = New System.Drawing.Point(7, 112)
        Me.gexIncom.Name = "gexIncom"
        Me.gexIncom.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexIncom.SelectedFormatStyle.Blend = 0!
        Me.gexIncom.Size = New System.Drawing.Size(245, 296)
        Me.gexIncom.TabIndex = 324
        Me.gexIncom.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(9, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "ปี"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccmYear
        '
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'ccmYear.DropDownCalendar
        '
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.Enabled = False
        Me.ccmYear.Location = New System.Drawing.Point(56, 32)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(104, 20)
        Me.ccmYear.TabIndex = 1
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(9, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "เดือน"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout8
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.Enabled = False
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccMonth.Location = New System.Drawing.Point(56, 56)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(104, 20)
        Me.mccMonth.TabIndex = 2
        Me.mccMonth.ValueMember = "ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(9, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "งวด"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccmPeriod
        '
        Me.ccmPeriod.Enabled = False
        Me.ccmPeriod.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ccmPeriod.Location = New System.Drawing.Point(56, 79)
        Me.ccmPeriod.Name = "ccmPeriod"
        Me.ccmPeriod.Size = New System.Drawing.Size(104, 21)
        Me.ccmPeriod.TabIndex = 37
        '
        'ccmYear1
        '
        Me.ccmYear1.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear1.CustomFormat = "yyyy"
        Me.ccmYear1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'ccmYear1.DropDownCalendar
        '
        Me.ccmYear1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear1.DropDownCalendar.Name = ""
        Me.ccmYear1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear1.DropDownCalendar.TabIndex = 0
        Me.ccmYear1.Location = New System.Drawing.Point(176, 32)
        Me.ccmYear1.Name = "ccmYear1"
        Me.ccmYear1.ShowDropDown = False
        Me.ccmYear1.ShowUpDown = True
        Me.ccmYear1.Size = New System.Drawing.Size(104, 20)
        Me.ccmYear1.TabIndex = 38
        Me.ccmYear1.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'mccMonth1
        '
        Me.mccMonth1.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.mccMonth1.DesignTimeLayout = GridEXLayout9
        Me.mccMonth1.DisplayMember = "M_Name"
        Me.mccMonth1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccMonth1.Location = New System.Drawing.Point(176, 56)
        Me.mccMonth1.Name = "mccMonth1"
        Me.mccMonth1.Size = New System.Drawing.Size(104, 20)
        Me.mccMonth1.TabIndex = 39
        Me.mccMonth1.ValueMember = "ID"
        '
        'ccmPeriod1
        '
        Me.ccmPeriod1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ccmPeriod1.Location = New System.Drawing.Point(176, 79)
        Me.ccmPeriod1.Name = "ccmPeriod1"
        Me.ccmPeriod1.Size = New System.Drawing.Size(104, 21)
        Me.ccmPeriod1.TabIndex = 43
        '
        'FrmSenTopayroll
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(513, 454)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmSenTopayroll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "โอนข้อมูลส่งระบบเงินเดือน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gexDec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexIncom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
