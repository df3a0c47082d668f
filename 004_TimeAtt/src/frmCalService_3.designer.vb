<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalService_3
    Inherits System.Windows.Forms.Form

    'หมายเหตุ: ตัดขั้นตอนต่อไปนี้ออก จะต้องใช้เพื่อ Windows Form Designer
    'สามารถดัดแปลงได้โดยใช้ Windows Form Designer  
    'อย่าดัดแปลงโดยใช้ตัวแก้ไขโค้ด
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalService_3))
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout3 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout4 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout5 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout6 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout7 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout8 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout9 = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button3 = New System.Windows.Forms.Button
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.BtnShow = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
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
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.grd_Detail = New Janus.Windows.GridEX.GridEX
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.T1 = New System.Windows.Forms.ToolStripMenuItem
        Me.T2 = New System.Windows.Forms.ToolStripMenuItem
        Me.T3 = New System.Windows.Forms.ToolStripMenuItem
        Me.T4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.grdEmp = New Janus.Windows.GridEX.GridEX
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.grdBranch = New Janus.Windows.GridEX.GridEX
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.XpGradientPanel1.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.grdEmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        'XpGradientPanel1
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.mccMonth)
        Me.XpGradientPanel1.Controls.Add(Me.ccmYear)
        Me.XpGradientPanel1.Controls.Add(Me.Label10)
        Me.XpGradientPanel1.Controls.Add(Me.Label11)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.BtnShow)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.TabControl1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1214, 478)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        'Button3
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(989, 10)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(109, 47)
        Me.Button3.TabIndex = 63
        Me.Button3.Text = "ส่งเข้ารายการได้ (เฉพาะบริษัท Login)"
        'mccMonth
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout1
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccMonth.Location = New System.Drawing.Point(540, 38)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(144, 20)
        Me.mccMonth.TabIndex = 60
        Me.mccMonth.ValueMember = "ID"
        'ccmYear
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.Location = New System.Drawing.Point(540, 12)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(64, 20)
        Me.ccmYear.TabIndex = 59
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        'Label10
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(460, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "เดือน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label11
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(463, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 61
        Me.Label11.Text = "ปี"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Button4
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(892, 11)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(91, 47)
        Me.Button4.TabIndex = 57
        Me.Button4.Text = "ยอดขาย"
        'Button2
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(795, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 47)
        Me.Button2.TabIndex = 56
        Me.Button2.Text = "ข้อมูลสาขา"
        'xgp1
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(310, 235)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(372, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 54
        Me.xgp1.Visible = False
        'XtraProgressBar1
        Me.XtraProgressBar1.BackColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.XtraProgressBar1.BarColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BarColor2 = System.Drawing.Color.HotPink
        Me.XtraProgressBar1.Location = New System.Drawing.Point(16, 40)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(336, 32)
        Me.XtraProgressBar1.TabIndex = 0
        'ProgressBar_Wait1
        Me.ProgressBar_Wait1.Location = New System.Drawing.Point(8, 23)
        Me.ProgressBar_Wait1.Name = "ProgressBar_Wait1"
        Me.ProgressBar_Wait1.Size = New System.Drawing.Size(352, 64)
        Me.ProgressBar_Wait1.TabIndex = 1
        Me.ProgressBar_Wait1.Text = "ProgressBar_Wait1"
        'xgp2
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.EndColor = System.Drawing.Color.Black
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(334, 259)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(372, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 55
        Me.xgp2.Visible = False
        'BtnShow
        Me.BtnShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnShow.Location = New System.Drawing.Point(690, 11)
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.Size = New System.Drawing.Size(98, 47)
        Me.BtnShow.TabIndex = 30
        Me.BtnShow.Text = "ประมวลผล"
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.txtEmp)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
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
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 133)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ขอบเขต รวมทุกบริษัท"
        'CheckBox2
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Location = New System.Drawing.Point(280, 13)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox2.TabIndex = 52
        Me.CheckBox2.Text = "รายเดือน"
        Me.CheckBox2.UseVisualStyleBackColor = False
        'txtEmp
        Me.txtEmp.Location = New System.Drawing.Point(104, 59)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.Size = New System.Drawing.Size(320, 20)
        Me.txtEmp.TabIndex = 423
        'CheckBox1
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(155, 13)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(88, 16)
        Me.CheckBox1.TabIndex = 51
        Me.CheckBox1.Text = "รายวัน"
        Me.CheckBox1.UseVisualStyleBackColor = False
        'mcc_SelectGroup
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout2
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(104, 82)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.ValueMember = "ID"
        'mccE_Cm1
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout3
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccE_Cm1.Location = New System.Drawing.Point(280, 105)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.ValueMember = "cmCode"
        'mccS_Cm1
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout4
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccS_Cm1.Location = New System.Drawing.Point(104, 105)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.ValueMember = "cmCode"
        'mccE_Emp
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout5
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccE_Emp.Location = New System.Drawing.Point(280, 36)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.ValueMember = "PersonID"
        'mccS_Emp
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout6
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 35)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        'Label3
        Me.Label3.Location = New System.Drawing.Point(256, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        'Label2
        Me.Label2.Location = New System.Drawing.Point(256, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ถึง"
        'rdb_Cm1
        Me.rdb_Cm1.Location = New System.Drawing.Point(5, 85)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(128, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        'rdb_IDEmp
        Me.rdb_IDEmp.Location = New System.Drawing.Point(5, 39)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(144, 16)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        'rdb_All
        Me.rdb_All.Checked = True
        Me.rdb_All.Location = New System.Drawing.Point(5, 16)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(144, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.TabStop = True
        Me.rdb_All.Text = "ทั้งหมด"
        'Label1
        Me.Label1.Location = New System.Drawing.Point(21, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "เลือกข้อมูล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label5
        Me.Label5.Location = New System.Drawing.Point(21, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 424
        Me.Label5.Text = "Ex: 1234,456...."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Button1
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(1103, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 48)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "ปิด"
        'TabControl1
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(16, 143)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1188, 330)
        Me.TabControl1.TabIndex = 58
        'TabPage1
        Me.TabPage1.Controls.Add(Me.grd_Detail)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1180, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "พนักงานที่ได้รับค่า service"
        Me.TabPage1.UseVisualStyleBackColor = True
        'grd_Detail
        Me.grd_Detail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grd_Detail.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.BorderStyle = Janus.Windows.GridEX.BorderStyle.Rigid5
        Me.grd_Detail.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grd_Detail.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.FilledSheet
        Me.grd_Detail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grd_Detail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grd_Detail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grd_Detail.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.grd_Detail.DesignTimeLayout = GridEXLayout7
        Me.grd_Detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Detail.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.grd_Detail.EmptyRows = True
        Me.grd_Detail.FlatBorderColor = System.Drawing.Color.Empty
        Me.grd_Detail.FlatBorderInHeaders = False
        Me.grd_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grd_Detail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grd_Detail.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.grd_Detail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grd_Detail.GroupTotals = Janus.Windows.GridEX.GroupTotals.Always
        Me.grd_Detail.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.grd_Detail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grd_Detail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.Location = New System.Drawing.Point(3, 3)
        Me.grd_Detail.Name = "grd_Detail"
        Me.grd_Detail.RecordNavigator = True
        Me.grd_Detail.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.SelectedFormatStyle.Blend = 0.0!
        Me.grd_Detail.Size = New System.Drawing.Size(1174, 298)
        Me.grd_Detail.TabIndex = 51
        Me.grd_Detail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        'ContextMenuStrip1
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.T1, Me.T2, Me.T3, Me.T4})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(201, 92)
        'T1
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(200, 22)
        Me.T1.Text = "เก็บรูปแบบหน้าจอการทำงาน"
        'T2
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(200, 22)
        Me.T2.Text = "ลบรูปแบบหน้าจอการทำงาน"
        'T3
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(200, 22)
        Me.T3.Text = "ตั้งค่าหน้าจอ"
        'T4
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(200, 22)
        Me.T4.Text = "Export Excel"
        'TabPage3
        Me.TabPage3.Controls.Add(Me.grdEmp)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1180, 304)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "สรุปเงินของพนักงาน"
        Me.TabPage3.UseVisualStyleBackColor = True
        'grdEmp
        Me.grdEmp.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grdEmp.BackColor = System.Drawing.Color.Honeydew
        Me.grdEmp.BorderStyle = Janus.Windows.GridEX.BorderStyle.Rigid5
        Me.grdEmp.ContextMenuStrip = Me.ContextMenuStrip2
        Me.grdEmp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.FilledSheet
        Me.grdEmp.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grdEmp.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grdEmp.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grdEmp.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grdEmp.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.grdEmp.DesignTimeLayout = GridEXLayout8
        Me.grdEmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEmp.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.grdEmp.EmptyRows = True
        Me.grdEmp.FlatBorderColor = System.Drawing.Color.Empty
        Me.grdEmp.FlatBorderInHeaders = False
        Me.grdEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdEmp.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grdEmp.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.grdEmp.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grdEmp.GroupTotals = Janus.Windows.GridEX.GroupTotals.Always
        Me.grdEmp.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.grdEmp.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grdEmp.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdEmp.Location = New System.Drawing.Point(3, 3)
        Me.grdEmp.Name = "grdEmp"
        Me.grdEmp.RecordNavigator = True
        Me.grdEmp.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.grdEmp.SelectedFormatStyle.Blend = 0.0!
        Me.grdEmp.Size = New System.Drawing.Size(1174, 298)
        Me.grdEmp.TabIndex = 52
        Me.grdEmp.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        'ContextMenuStrip2
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(201, 92)
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem1.Text = "เก็บรูปแบบหน้าจอการทำงาน"
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem2.Text = "ลบรูปแบบหน้าจอการทำงาน"
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem3.Text = "ตั้งค่าหน้าจอ"
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem4.Text = "Export Excel"
        'TabPage2
        Me.TabPage2.Controls.Add(Me.grdBranch)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1180, 304)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Service แยกตามกลุ่ม"
        Me.TabPage2.UseVisualStyleBackColor = True
        'grdBranch
        Me.grdBranch.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grdBranch.BackColor = System.Drawing.Color.Honeydew
        Me.grdBranch.BorderStyle = Janus.Windows.GridEX.BorderStyle.Rigid5
        Me.grdBranch.ContextMenuStrip = Me.ContextMenuStrip3
        Me.grdBranch.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.FilledSheet
        Me.grdBranch.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grdBranch.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grdBranch.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grdBranch.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grdBranch.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.grdBranch.DesignTimeLayout = GridEXLayout9
        Me.grdBranch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdBranch.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.grdBranch.EmptyRows = True
        Me.grdBranch.FlatBorderColor = System.Drawing.Color.Empty
        Me.grdBranch.FlatBorderInHeaders = False
        Me.grdBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdBranch.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grdBranch.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.grdBranch.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grdBranch.GroupTotals = Janus.Windows.GridEX.GroupTotals.Always
        Me.grdBranch.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.grdBranch.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grdBranch.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdBranch.Location = New System.Drawing.Point(3, 3)
        Me.grdBranch.Name = "grdBranch"
        Me.grdBranch.RecordNavigator = True
        Me.grdBranch.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.grdBranch.SelectedFormatStyle.Blend = 0.0!
        Me.grdBranch.Size = New System.Drawing.Size(1174, 298)
        Me.grdBranch.TabIndex = 52
        Me.grdBranch.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        'ContextMenuStrip3
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(139, 26)
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(138, 22)
        Me.ToolStripMenuItem8.Text = "Export Excel"
        'frmCalService_3
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1214, 478)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCalService_3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ExportExcel_เบี้ยขยัน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.grdEmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.grdBranch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents components As System.ComponentModel.Container

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents T1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents T2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents T3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents T4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
End Class
