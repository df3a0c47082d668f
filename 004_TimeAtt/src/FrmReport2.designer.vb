Imports AxCrystal
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReport2
    Inherits System.Windows.Forms.Form
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MccCar As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents MccMonthI1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents To1 As System.Windows.Forms.TextBox
    Friend WithEvents To2 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents cbI1 As System.Windows.Forms.ComboBox
    Friend WithEvents ccI1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccbYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ckEmp As System.Windows.Forms.CheckBox
    Friend WithEvents ckL1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckL2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckL3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckM As System.Windows.Forms.CheckBox
    Friend WithEvents ckShowOT As System.Windows.Forms.CheckBox
    Friend WithEvents ck_Detail As System.Windows.Forms.CheckBox
    Friend WithEvents cknewp1 As System.Windows.Forms.CheckBox
    Friend WithEvents cknewp2 As System.Windows.Forms.CheckBox
    Friend WithEvents cknewp3 As System.Windows.Forms.CheckBox
    Friend WithEvents components As System.ComponentModel.Container
    Friend WithEvents gexEmptype As Janus.Windows.GridEX.GridEX
    Friend WithEvents gexLoanDetail As Janus.Windows.GridEX.GridEX
    Friend WithEvents gexTableL As Janus.Windows.GridEX.GridEX
    Friend WithEvents mccDayorNight As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_GroupReport As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents rdoTorE As System.Windows.Forms.RadioButton
    Friend WithEvents txtReportName As System.Windows.Forms.TextBox
    Friend WithEvents txtckOTALL As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReport2))
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout3 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout4 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout5 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout6 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout7 = New Janus.Windows.GridEX.GridEXLayout()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MccCar = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mccDayorNight = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ckShowOT = New System.Windows.Forms.CheckBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.txtckOTALL = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ccbYear = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.txtReportName = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.MccMonthI1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ccI1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cbI1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.ckL3 = New System.Windows.Forms.CheckBox()
        Me.ckL2 = New System.Windows.Forms.CheckBox()
        Me.ckL1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.To2 = New System.Windows.Forms.TextBox()
        Me.To1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar()
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait()
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.gexEmptype = New Janus.Windows.GridEX.GridEX()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.gexTableL = New Janus.Windows.GridEX.GridEX()
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.ckEmp = New System.Windows.Forms.CheckBox()
        Me.cry1 = New AxCrystal.AxCrystalReport()
        Me.gexLoanDetail = New Janus.Windows.GridEX.GridEX()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.rdoTorE = New System.Windows.Forms.RadioButton()
        Me.cknewp3 = New System.Windows.Forms.CheckBox()
        Me.cknewp2 = New System.Windows.Forms.CheckBox()
        Me.cknewp1 = New System.Windows.Forms.CheckBox()
        Me.ck_Detail = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.mcc_GroupReport = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.ckM = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.xgp1.SuspendLayout()
        CType(Me.gexEmptype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexTableL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexLoanDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label4)
        Me.XpGradientPanel1.Controls.Add(Me.MccCar)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.mccDayorNight)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.ckShowOT)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox18)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox6)
        Me.XpGradientPanel1.Controls.Add(Me.txtReportName)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox15)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.gexEmptype)
        Me.XpGradientPanel1.Controls.Add(Me.gexTableL)
        Me.XpGradientPanel1.Controls.Add(Me.ckEmp)
        Me.XpGradientPanel1.Controls.Add(Me.cry1)
        Me.XpGradientPanel1.Controls.Add(Me.gexLoanDetail)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Controls.Add(Me.cknewp3)
        Me.XpGradientPanel1.Controls.Add(Me.cknewp2)
        Me.XpGradientPanel1.Controls.Add(Me.cknewp1)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox9)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox10)
        Me.XpGradientPanel1.Controls.Add(Me.ckM)
        Me.XpGradientPanel1.Controls.Add(Me.ck_Detail)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(722, 580)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(626, 558)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 484
        Me.Label4.Text = "กะงาน"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Visible = False
        '
        'MccCar
        '
        Me.MccCar.BackColor = System.Drawing.SystemColors.Window
        Me.MccCar.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.MccCar.DesignTimeLayout = GridEXLayout1
        Me.MccCar.DisplayMember = "distance"
        Me.MccCar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MccCar.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.MccCar.Location = New System.Drawing.Point(197, 548)
        Me.MccCar.Name = "MccCar"
        Me.MccCar.Size = New System.Drawing.Size(178, 20)
        Me.MccCar.TabIndex = 483
        Me.MccCar.ValueMember = "BusID"
        Me.MccCar.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(669, 564)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 482
        Me.Label3.Text = "กะงาน"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mccDayorNight
        '
        Me.mccDayorNight.BackColor = System.Drawing.SystemColors.Window
        Me.mccDayorNight.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mccDayorNight.DesignTimeLayout = GridEXLayout2
        Me.mccDayorNight.DisplayMember = "P_Name"
        Me.mccDayorNight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccDayorNight.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccDayorNight.Location = New System.Drawing.Point(600, 522)
        Me.mccDayorNight.Name = "mccDayorNight"
        Me.mccDayorNight.Size = New System.Drawing.Size(78, 20)
        Me.mccDayorNight.TabIndex = 481
        Me.mccDayorNight.ValueMember = "ID"
        Me.mccDayorNight.Visible = False
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(518, 437)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 39)
        Me.Button4.TabIndex = 480
        Me.Button4.Text = "ตั้งค่าสาย"
        Me.Button4.Visible = False
        '
        'ckShowOT
        '
        Me.ckShowOT.BackColor = System.Drawing.Color.Transparent
        Me.ckShowOT.Location = New System.Drawing.Point(337, 242)
        Me.ckShowOT.Name = "ckShowOT"
        Me.ckShowOT.Size = New System.Drawing.Size(93, 32)
        Me.ckShowOT.TabIndex = 479
        Me.ckShowOT.Text = "แสดงเฉพาะที่มีโอที"
        Me.ckShowOT.UseVisualStyleBackColor = False
        Me.ckShowOT.Visible = False
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox18.Controls.Add(Me.txtckOTALL)
        Me.GroupBox18.Location = New System.Drawing.Point(440, 236)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(88, 40)
        Me.GroupBox18.TabIndex = 478
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "กำหนดโอที >="
        Me.GroupBox18.Visible = False
        '
        'txtckOTALL
        '
        Me.txtckOTALL.Location = New System.Drawing.Point(32, 16)
        Me.txtckOTALL.Name = "txtckOTALL"
        Me.txtckOTALL.Size = New System.Drawing.Size(32, 20)
        Me.txtckOTALL.TabIndex = 0
        Me.txtckOTALL.Text = "0"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Button6)
        Me.GroupBox6.Controls.Add(Me.CheckBox3)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.ccbYear)
        Me.GroupBox6.Location = New System.Drawing.Point(318, 383)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(304, 40)
        Me.GroupBox6.TabIndex = 477
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "เลือกปี"
        '
        'Button6
        '
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(272, 14)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(24, 20)
        Me.Button6.TabIndex = 34
        Me.Button6.Text = "..."
        Me.Button6.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(128, 16)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(136, 16)
        Me.CheckBox3.TabIndex = 33
        Me.CheckBox3.Text = "แสดงแบบฐานวันทำงาน"
        Me.CheckBox3.Visible = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "ปี"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccbYear
        '
        Me.ccbYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccbYear.CustomFormat = "yyyy"
        Me.ccbYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'ccbYear.DropDownCalendar
        '
        Me.ccbYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbYear.DropDownCalendar.Name = ""
        Me.ccbYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbYear.DropDownCalendar.TabIndex = 0
        Me.ccbYear.Location = New System.Drawing.Point(40, 15)
        Me.ccbYear.Name = "ccbYear"
        Me.ccbYear.ShowDropDown = False
        Me.ccbYear.ShowUpDown = True
        Me.ccbYear.Size = New System.Drawing.Size(72, 20)
        Me.ccbYear.TabIndex = 31
        Me.ccbYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'txtReportName
        '
        Me.txtReportName.Location = New System.Drawing.Point(318, 357)
        Me.txtReportName.Name = "txtReportName"
        Me.txtReportName.Size = New System.Drawing.Size(320, 20)
        Me.txtReportName.TabIndex = 476
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.MccMonthI1)
        Me.GroupBox13.Controls.Add(Me.ccI1)
        Me.GroupBox13.Controls.Add(Me.cbI1)
        Me.GroupBox13.Location = New System.Drawing.Point(283, 172)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(261, 48)
        Me.GroupBox13.TabIndex = 475
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "เลือกโอทีตกเบิก"
        Me.GroupBox13.Visible = False
        '
        'MccMonthI1
        '
        Me.MccMonthI1.BackColor = System.Drawing.SystemColors.Window
        Me.MccMonthI1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.MccMonthI1.DesignTimeLayout = GridEXLayout3
        Me.MccMonthI1.DisplayMember = "M_Name"
        Me.MccMonthI1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MccMonthI1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.MccMonthI1.Location = New System.Drawing.Point(71, 19)
        Me.MccMonthI1.Name = "MccMonthI1"
        Me.MccMonthI1.Size = New System.Drawing.Size(80, 20)
        Me.MccMonthI1.TabIndex = 39
        Me.MccMonthI1.ValueMember = "ID"
        '
        'ccI1
        '
        Me.ccI1.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccI1.CustomFormat = "yyyy"
        Me.ccI1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'ccI1.DropDownCalendar
        '
        Me.ccI1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccI1.DropDownCalendar.Name = ""
        Me.ccI1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccI1.DropDownCalendar.TabIndex = 0
        Me.ccI1.Location = New System.Drawing.Point(7, 19)
        Me.ccI1.Name = "ccI1"
        Me.ccI1.ShowDropDown = False
        Me.ccI1.ShowUpDown = True
        Me.ccI1.Size = New System.Drawing.Size(64, 20)
        Me.ccI1.TabIndex = 38
        Me.ccI1.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'cbI1
        '
        Me.cbI1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cbI1.Location = New System.Drawing.Point(153, 19)
        Me.cbI1.Name = "cbI1"
        Me.cbI1.Size = New System.Drawing.Size(55, 21)
        Me.cbI1.TabIndex = 43
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox15.Controls.Add(Me.CheckBox9)
        Me.GroupBox15.Controls.Add(Me.ckL3)
        Me.GroupBox15.Controls.Add(Me.ckL2)
        Me.GroupBox15.Controls.Add(Me.ckL1)
        Me.GroupBox15.Location = New System.Drawing.Point(397, 492)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(184, 40)
        Me.GroupBox15.TabIndex = 474
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "สถานะการลงเวลา"
        Me.GroupBox15.Visible = False
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(135, 16)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(62, 24)
        Me.CheckBox9.TabIndex = 3
        Me.CheckBox9.Text = "ถูกลบ"
        '
        'ckL3
        '
        Me.ckL3.Location = New System.Drawing.Point(96, 16)
        Me.ckL3.Name = "ckL3"
        Me.ckL3.Size = New System.Drawing.Size(32, 24)
        Me.ckL3.TabIndex = 2
        Me.ckL3.Text = "P"
        '
        'ckL2
        '
        Me.ckL2.Location = New System.Drawing.Point(56, 16)
        Me.ckL2.Name = "ckL2"
        Me.ckL2.Size = New System.Drawing.Size(48, 24)
        Me.ckL2.TabIndex = 1
        Me.ckL2.Text = "N"
        '
        'ckL1
        '
        Me.ckL1.Checked = True
        Me.ckL1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckL1.Location = New System.Drawing.Point(16, 16)
        Me.ckL1.Name = "ckL1"
        Me.ckL1.Size = New System.Drawing.Size(34, 24)
        Me.ckL1.TabIndex = 0
        Me.ckL1.Text = "A"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Controls.Add(Me.TextBox2)
        Me.GroupBox4.Controls.Add(Me.TextBox1)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 492)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(375, 50)
        Me.GroupBox4.TabIndex = 473
        Me.GroupBox4.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(249, 16)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(120, 20)
        Me.TextBox3.TabIndex = 2
        Me.TextBox3.Text = "Year 2007 / 2550"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(128, 16)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120, 20)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = "Year 2006 / 2549"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(120, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "Last Year 2005 / 2548"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.To2)
        Me.GroupBox1.Controls.Add(Me.To1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 412)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 47)
        Me.GroupBox1.TabIndex = 472
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "เลือกช่วงโอที / วัน"
        Me.GroupBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(237, 22)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "วันหยุด"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(176, 22)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "วันปกติ"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(135, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 19)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ชั่วโมง"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ถึง"
        '
        'To2
        '
        Me.To2.Location = New System.Drawing.Point(85, 19)
        Me.To2.Name = "To2"
        Me.To2.Size = New System.Drawing.Size(44, 20)
        Me.To2.TabIndex = 1
        Me.To2.Text = "24"
        '
        'To1
        '
        Me.To1.Location = New System.Drawing.Point(14, 19)
        Me.To1.Name = "To1"
        Me.To1.Size = New System.Drawing.Size(40, 20)
        Me.To1.TabIndex = 0
        Me.To1.Text = "0"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ccb2)
        Me.GroupBox2.Controls.Add(Me.ccb1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 357)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 49)
        Me.GroupBox2.TabIndex = 471
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกช่วงวันที่"
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb2.DropDownCalendar
        '
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(160, 19)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(128, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb1.DropDownCalendar
        '
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Location = New System.Drawing.Point(24, 19)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(128, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(73, 20)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 449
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
        Me.xgp2.Location = New System.Drawing.Point(97, 36)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 450
        Me.xgp2.Visible = False
        '
        'gexEmptype
        '
        Me.gexEmptype.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexEmptype.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.gexEmptype.ColumnAutoResize = True
        Me.gexEmptype.ContextMenu = Me.ContextMenu1
        Me.gexEmptype.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gexEmptype.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexEmptype.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexEmptype.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexEmptype.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexEmptype.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.gexEmptype.DesignTimeLayout = GridEXLayout4
        Me.gexEmptype.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexEmptype.EmptyRows = True
        Me.gexEmptype.FlatBorderColor = System.Drawing.Color.Aqua
        Me.gexEmptype.FlatBorderInHeaders = False
        Me.gexEmptype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexEmptype.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexEmptype.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gexEmptype.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dot
        Me.gexEmptype.GroupByBoxVisible = False
        Me.gexEmptype.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexEmptype.HasEditorsControlStyle = True
        Me.gexEmptype.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Regular
        Me.gexEmptype.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexEmptype.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexEmptype.Location = New System.Drawing.Point(424, 8)
        Me.gexEmptype.Name = "gexEmptype"
        Me.gexEmptype.RowFormatStyle.BackColor = System.Drawing.Color.Azure
        Me.gexEmptype.RowFormatStyle.Blend = 0.7!
        Me.gexEmptype.RowWithErrorsFormatStyle.ForeColor = System.Drawing.Color.Azure
        Me.gexEmptype.SelectedFormatStyle.Blend = 0.0!
        Me.gexEmptype.Size = New System.Drawing.Size(120, 112)
        Me.gexEmptype.TabIndex = 433
        Me.gexEmptype.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ลบเงือนไขบรรทัดที่เลือก"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "เก็บรูปแบบเงื่อนไข"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "ลบรูปแบบเงือนไขที่ตั้งค่าไว้"
        '
        'gexTableL
        '
        Me.gexTableL.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexTableL.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.gexTableL.ColumnAutoResize = True
        Me.gexTableL.ContextMenu = Me.ContextMenu2
        Me.gexTableL.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gexTableL.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexTableL.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexTableL.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexTableL.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexTableL.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.gexTableL.DesignTimeLayout = GridEXLayout5
        Me.gexTableL.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTableL.EmptyRows = True
        Me.gexTableL.FlatBorderColor = System.Drawing.Color.Aqua
        Me.gexTableL.FlatBorderInHeaders = False
        Me.gexTableL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTableL.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTableL.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gexTableL.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dot
        Me.gexTableL.GroupByBoxVisible = False
        Me.gexTableL.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexTableL.HasEditorsControlStyle = True
        Me.gexTableL.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Regular
        Me.gexTableL.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexTableL.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexTableL.Location = New System.Drawing.Point(557, 8)
        Me.gexTableL.Name = "gexTableL"
        Me.gexTableL.RowFormatStyle.BackColor = System.Drawing.Color.Azure
        Me.gexTableL.RowFormatStyle.Blend = 0.7!
        Me.gexTableL.RowWithErrorsFormatStyle.ForeColor = System.Drawing.Color.Azure
        Me.gexTableL.SelectedFormatStyle.Blend = 0.0!
        Me.gexTableL.Size = New System.Drawing.Size(168, 312)
        Me.gexTableL.TabIndex = 432
        Me.gexTableL.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem4})
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 0
        Me.MenuItem6.Text = "เลือกทั้งหมด"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "ยกเลิกทั้งหมด"
        '
        'ckEmp
        '
        Me.ckEmp.AutoSize = True
        Me.ckEmp.BackColor = System.Drawing.Color.Transparent
        Me.ckEmp.Location = New System.Drawing.Point(176, 282)
        Me.ckEmp.Name = "ckEmp"
        Me.ckEmp.Size = New System.Drawing.Size(140, 17)
        Me.ckEmp.TabIndex = 431
        Me.ckEmp.Text = "ขึ้นหน้าใหม่รหัสพนักงาน"
        Me.ckEmp.UseVisualStyleBackColor = False
        '
        'cry1
        '
        Me.cry1.Enabled = True
        Me.cry1.Location = New System.Drawing.Point(145, 236)
        Me.cry1.Name = "cry1"
        Me.cry1.OcxState = CType(resources.GetObject("cry1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.cry1.Size = New System.Drawing.Size(28, 28)
        Me.cry1.TabIndex = 421
        '
        'gexLoanDetail
        '
        Me.gexLoanDetail.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gexLoanDetail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexLoanDetail.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.gexLoanDetail.ColumnAutoResize = True
        Me.gexLoanDetail.ContextMenu = Me.ContextMenu1
        Me.gexLoanDetail.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gexLoanDetail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexLoanDetail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexLoanDetail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexLoanDetail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexLoanDetail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.gexLoanDetail.DesignTimeLayout = GridEXLayout6
        Me.gexLoanDetail.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexLoanDetail.EmptyRows = True
        Me.gexLoanDetail.FlatBorderColor = System.Drawing.Color.Aqua
        Me.gexLoanDetail.FlatBorderInHeaders = False
        Me.gexLoanDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexLoanDetail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexLoanDetail.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gexLoanDetail.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dot
        Me.gexLoanDetail.GroupByBoxVisible = False
        Me.gexLoanDetail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexLoanDetail.HasEditorsControlStyle = True
        Me.gexLoanDetail.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Regular
        Me.gexLoanDetail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexLoanDetail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexLoanDetail.Location = New System.Drawing.Point(8, 8)
        Me.gexLoanDetail.Name = "gexLoanDetail"
        Me.gexLoanDetail.RowFormatStyle.BackColor = System.Drawing.Color.Azure
        Me.gexLoanDetail.RowFormatStyle.Blend = 0.7!
        Me.gexLoanDetail.RowWithErrorsFormatStyle.ForeColor = System.Drawing.Color.Azure
        Me.gexLoanDetail.SelectedFormatStyle.Blend = 0.0!
        Me.gexLoanDetail.Size = New System.Drawing.Size(416, 112)
        Me.gexLoanDetail.TabIndex = 420
        Me.gexLoanDetail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.RadioButton2)
        Me.GroupBox5.Controls.Add(Me.rdoTorE)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 282)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(152, 40)
        Me.GroupBox5.TabIndex = 35
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "รายงานภาษา"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(80, 16)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(72, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "อังกฤษ"
        '
        'rdoTorE
        '
        Me.rdoTorE.Checked = True
        Me.rdoTorE.Location = New System.Drawing.Point(8, 16)
        Me.rdoTorE.Name = "rdoTorE"
        Me.rdoTorE.Size = New System.Drawing.Size(72, 16)
        Me.rdoTorE.TabIndex = 0
        Me.rdoTorE.TabStop = True
        Me.rdoTorE.Text = "ไทย"
        '
        'cknewp3
        '
        Me.cknewp3.BackColor = System.Drawing.Color.Transparent
        Me.cknewp3.Location = New System.Drawing.Point(8, 219)
        Me.cknewp3.Name = "cknewp3"
        Me.cknewp3.Size = New System.Drawing.Size(120, 24)
        Me.cknewp3.TabIndex = 34
        Me.cknewp3.Text = "ขึ้นหน้าใหม่ กลุ่ม 3"
        Me.cknewp3.UseVisualStyleBackColor = False
        '
        'cknewp2
        '
        Me.cknewp2.BackColor = System.Drawing.Color.Transparent
        Me.cknewp2.Location = New System.Drawing.Point(8, 194)
        Me.cknewp2.Name = "cknewp2"
        Me.cknewp2.Size = New System.Drawing.Size(120, 24)
        Me.cknewp2.TabIndex = 33
        Me.cknewp2.Text = "ขึ้นหน้าใหม่ กลุ่ม 2"
        Me.cknewp2.UseVisualStyleBackColor = False
        '
        'cknewp1
        '
        Me.cknewp1.BackColor = System.Drawing.Color.Transparent
        Me.cknewp1.Location = New System.Drawing.Point(8, 168)
        Me.cknewp1.Name = "cknewp1"
        Me.cknewp1.Size = New System.Drawing.Size(120, 29)
        Me.cknewp1.TabIndex = 32
        Me.cknewp1.Text = "ขึ้นหน้าใหม่ กลุ่ม 1"
        Me.cknewp1.UseVisualStyleBackColor = False
        '
        'ck_Detail
        '
        Me.ck_Detail.AutoSize = True
        Me.ck_Detail.BackColor = System.Drawing.Color.Transparent
        Me.ck_Detail.Checked = True
        Me.ck_Detail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ck_Detail.Location = New System.Drawing.Point(176, 306)
        Me.ck_Detail.Name = "ck_Detail"
        Me.ck_Detail.Size = New System.Drawing.Size(106, 17)
        Me.ck_Detail.TabIndex = 30
        Me.ck_Detail.Text = "แสดงรายละเอียด"
        Me.ck_Detail.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(336, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "ภาพก่อนพิมพ์"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(440, 280)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 40)
        Me.Button2.TabIndex = 27
        Me.Button2.Text = "ออก"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.mcc_GroupReport)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Location = New System.Drawing.Point(168, 120)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(376, 46)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "การจัดกลุ่มข้อมูล"
        '
        'mcc_GroupReport
        '
        Me.mcc_GroupReport.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_GroupReport.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.mcc_GroupReport.DesignTimeLayout = GridEXLayout7
        Me.mcc_GroupReport.DisplayMember = "P_Name"
        Me.mcc_GroupReport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_GroupReport.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_GroupReport.Location = New System.Drawing.Point(8, 16)
        Me.mcc_GroupReport.Name = "mcc_GroupReport"
        Me.mcc_GroupReport.Size = New System.Drawing.Size(328, 20)
        Me.mcc_GroupReport.TabIndex = 28
        Me.mcc_GroupReport.ValueMember = "ID_GroupReport"
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(340, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 20)
        Me.Button3.TabIndex = 27
        Me.Button3.Text = "..."
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.ComboBox1)
        Me.GroupBox9.Location = New System.Drawing.Point(448, 656)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(208, 40)
        Me.GroupBox9.TabIndex = 439
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ชนิดการลา"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(14, 13)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(184, 21)
        Me.ComboBox1.TabIndex = 438
        '
        'CheckBox10
        '
        Me.CheckBox10.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox10.Location = New System.Drawing.Point(9, 121)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(191, 29)
        Me.CheckBox10.TabIndex = 463
        Me.CheckBox10.Text = "แสดงพนักงานที่ลาออกไปแล้ว"
        Me.CheckBox10.UseVisualStyleBackColor = False
        '
        'ckM
        '
        Me.ckM.BackColor = System.Drawing.Color.Transparent
        Me.ckM.Location = New System.Drawing.Point(8, 138)
        Me.ckM.Name = "ckM"
        Me.ckM.Size = New System.Drawing.Size(120, 43)
        Me.ckM.TabIndex = 470
        Me.ckM.Text = "แสดงเงิน"
        Me.ckM.UseVisualStyleBackColor = False
        Me.ckM.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 10
        Me.ToolTip1.ReshowDelay = 10
        Me.ToolTip1.ShowAlways = True
        '
        'FrmReport2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(722, 580)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmReport2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดเงือนไขรายงาน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        CType(Me.gexEmptype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexTableL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexLoanDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
