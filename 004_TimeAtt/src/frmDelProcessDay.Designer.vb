Partial Class frmDelProcessDay
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ccb_S1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb_S2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents gexLoanDetail As Janus.Windows.GridEX.GridEX
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDelProcessDay))
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout10 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout11 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout12 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.mcc_SelectGroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.rdb_Cm1 = New System.Windows.Forms.RadioButton
        Me.rdb_IDEmp = New System.Windows.Forms.RadioButton
        Me.rdb_All = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.gexLoanDetail = New Janus.Windows.GridEX.GridEX
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ccb_S2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccb_S1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button2 = New System.Windows.Forms.Button
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1.SuspendLayout()
        CType(Me.gexLoanDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtEmp)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.mcc_SelectGroup)
        Me.GroupBox1.Controls.Add(Me.mccE_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccE_Emp)
        Me.GroupBox1.Controls.Add(Me.mccS_Emp)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.rdb_Cm1)
        Me.GroupBox1.Controls.Add(Me.rdb_IDEmp)
        Me.GroupBox1.Controls.Add(Me.rdb_All)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.gexLoanDetail)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 265)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ขอบเขต"
        '
        'txtEmp
        '
        Me.txtEmp.Location = New System.Drawing.Point(104, 59)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.Size = New System.Drawing.Size(320, 20)
        Me.txtEmp.TabIndex = 423
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(6, 128)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(314, 20)
        Me.RadioButton1.TabIndex = 422
        Me.RadioButton1.Text = "เลือกหลายเงือนไข"
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout7
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(104, 82)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout8
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccE_Cm1.Location = New System.Drawing.Point(280, 105)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.ValueMember = "cmCode"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout9
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccS_Cm1.Location = New System.Drawing.Point(104, 105)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.ValueMember = "cmCode"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout10.LayoutString = resources.GetString("GridEXLayout10.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout10
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccE_Emp.Location = New System.Drawing.Point(280, 36)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout11.LayoutString = resources.GetString("GridEXLayout11.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout11
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 35)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(256, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(256, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ถึง"
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.Location = New System.Drawing.Point(5, 85)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(128, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.Location = New System.Drawing.Point(5, 39)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(144, 16)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.Checked = True
        Me.rdb_All.Location = New System.Drawing.Point(5, 16)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(144, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.TabStop = True
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(21, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "เลือกข้อมูล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gexLoanDetail
        '
        Me.gexLoanDetail.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gexLoanDetail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexLoanDetail.BorderStyle = Janus.Windows.GridEX.BorderStyle.NoBorder
        Me.gexLoanDetail.ColumnAutoResize = True
        Me.gexLoanDetail.ControlStyle.ButtonAppearance = CType(2, Janus.Windows.GridEX.ButtonAppearance)
        Me.gexLoanDetail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexLoanDetail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexLoanDetail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexLoanDetail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexLoanDetail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout12.LayoutString = resources.GetString("GridEXLayout12.LayoutString")
        Me.gexLoanDetail.DesignTimeLayout = GridEXLayout12
        Me.gexLoanDetail.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexLoanDetail.EmptyRows = True
        Me.gexLoanDetail.FlatBorderColor = System.Drawing.Color.Aqua
        Me.gexLoanDetail.FlatBorderInHeaders = False
        Me.gexLoanDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexLoanDetail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexLoanDetail.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gexLoanDetail.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexLoanDetail.GroupByBoxVisible = False
        Me.gexLoanDetail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexLoanDetail.HasEditorsControlStyle = True
        Me.gexLoanDetail.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.gexLoanDetail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexLoanDetail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexLoanDetail.Location = New System.Drawing.Point(5, 154)
        Me.gexLoanDetail.Name = "gexLoanDetail"
        Me.gexLoanDetail.RowFormatStyle.BackColor = System.Drawing.Color.Azure
        Me.gexLoanDetail.RowFormatStyle.Blend = 0.7!
        Me.gexLoanDetail.RowWithErrorsFormatStyle.ForeColor = System.Drawing.Color.Azure
        Me.gexLoanDetail.SelectedFormatStyle.Blend = 0
        Me.gexLoanDetail.Size = New System.Drawing.Size(429, 105)
        Me.gexLoanDetail.TabIndex = 421
        Me.gexLoanDetail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(21, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 424
        Me.Label5.Text = "Ex: 1234,456...."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(224, 335)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 40)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "ประมวลผล"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ccb_S2)
        Me.GroupBox2.Controls.Add(Me.ccb_S1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 279)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(440, 48)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกวันที่ลบข้อมูลประมวลผล"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(248, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 20)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "ถึง"
        '
        'ccb_S2
        '
        Me.ccb_S2.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb_S2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_S2.DropDownCalendar.Name = ""
        Me.ccb_S2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_S2.DropDownCalendar.TabIndex = 0
        Me.ccb_S2.Location = New System.Drawing.Point(280, 17)
        Me.ccb_S2.Name = "ccb_S2"
        Me.ccb_S2.Size = New System.Drawing.Size(136, 20)
        Me.ccb_S2.TabIndex = 1
        Me.ccb_S2.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'ccb_S1
        '
        Me.ccb_S1.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb_S1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_S1.DropDownCalendar.Name = ""
        Me.ccb_S1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_S1.DropDownCalendar.TabIndex = 0
        Me.ccb_S1.Location = New System.Drawing.Point(104, 17)
        Me.ccb_S1.Name = "ccb_S1"
        Me.ccb_S1.Size = New System.Drawing.Size(136, 20)
        Me.ccb_S1.TabIndex = 0
        Me.ccb_S1.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(336, 335)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 40)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "ออก"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.LemonChiffon
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox2)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightYellow
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(458, 390)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 26
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Location = New System.Drawing.Point(96, 343)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox2.TabIndex = 33
        Me.CheckBox2.Text = "รายเดือน"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(8, 343)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = "รายวัน"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(39, 45)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 28
        Me.xgp1.Visible = False
        '
        'XtraProgressBar1
        '
        Me.XtraProgressBar1.BackColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.XtraProgressBar1.BarColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BarColor2 = System.Drawing.Color.HotPink
        Me.XtraProgressBar1.Location = New System.Drawing.Point(16, 40)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(336, 32)
        Me.XtraProgressBar1.TabIndex = 0
        '
        'ProgressBar_Wait1
        '
        Me.ProgressBar_Wait1.Location = New System.Drawing.Point(8, 23)
        Me.ProgressBar_Wait1.Name = "ProgressBar_Wait1"
        Me.ProgressBar_Wait1.Size = New System.Drawing.Size(352, 64)
        Me.ProgressBar_Wait1.TabIndex = 1
        Me.ProgressBar_Wait1.Text = "ProgressBar_Wait1"
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.EndColor = System.Drawing.Color.Black
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(63, 64)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 29
        Me.xgp2.Visible = False
        '
        'frmDelProcessDay
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(458, 390)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmDelProcessDay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ลบข้อมูลการประมวลผลวันทำงาน"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gexLoanDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.xgp1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
