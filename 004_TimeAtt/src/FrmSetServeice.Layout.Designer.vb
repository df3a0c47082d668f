<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetServeice
    Inherits System.Windows.Forms.Form
    Friend WithEvents Abs1 As System.Windows.Forms.TextBox
    Friend WithEvents Abs10 As System.Windows.Forms.TextBox
    Friend WithEvents Abs11 As System.Windows.Forms.TextBox
    Friend WithEvents Abs12 As System.Windows.Forms.TextBox
    Friend WithEvents Abs13 As System.Windows.Forms.TextBox
    Friend WithEvents Abs14 As System.Windows.Forms.TextBox
    Friend WithEvents Abs15 As System.Windows.Forms.TextBox
    Friend WithEvents Abs2 As System.Windows.Forms.TextBox
    Friend WithEvents Abs3 As System.Windows.Forms.TextBox
    Friend WithEvents Abs4 As System.Windows.Forms.TextBox
    Friend WithEvents Abs5 As System.Windows.Forms.TextBox
    Friend WithEvents Abs6 As System.Windows.Forms.TextBox
    Friend WithEvents Abs7 As System.Windows.Forms.TextBox
    Friend WithEvents Abs8 As System.Windows.Forms.TextBox
    Friend WithEvents Abs9 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Fix_Day As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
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
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents b1 As System.Windows.Forms.TextBox
    Friend WithEvents b2 As System.Windows.Forms.TextBox
    Friend WithEvents btt3 As System.Windows.Forms.Button
    Friend WithEvents btt4 As System.Windows.Forms.Button
    Friend WithEvents ckAbsLeaveLORBETORSalary As System.Windows.Forms.CheckBox
    Friend WithEvents ckBeforceover As System.Windows.Forms.CheckBox
    Friend WithEvents ckBeforceover1 As System.Windows.Forms.TextBox
    Friend WithEvents ckLate As System.Windows.Forms.CheckBox
    Friend WithEvents ckabs1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckinout1 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout10 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout11 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout12 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout13 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout14 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout15 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout2 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout3 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout4 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout5 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout6 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout7 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout8 As System.Windows.Forms.TextBox
    Friend WithEvents ckinout9 As System.Windows.Forms.TextBox
    Friend WithEvents cklateover As System.Windows.Forms.CheckBox
    Friend WithEvents cklateover1 As System.Windows.Forms.TextBox
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents r1 As System.Windows.Forms.RadioButton
    Friend WithEvents r2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetServeice))
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout10 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout11 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout12 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout13 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout14 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.mcc_SelectGroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.rdb_Cm1 = New System.Windows.Forms.RadioButton
        Me.rdb_IDEmp = New System.Windows.Forms.RadioButton
        Me.rdb_All = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.btt4 = New System.Windows.Forms.Button
        Me.btt3 = New System.Windows.Forms.Button
        Me.btt2 = New System.Windows.Forms.Button
        Me.btt1 = New System.Windows.Forms.Button
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button4 = New System.Windows.Forms.Button
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ckProrate = New System.Windows.Forms.CheckBox
        Me.ckBeforce = New System.Windows.Forms.CheckBox
        Me.ckLate = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.ckLeave = New System.Windows.Forms.CheckBox
        Me.ckAbs = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.ckinout1 = New System.Windows.Forms.TextBox
        Me.ckinout2 = New System.Windows.Forms.TextBox
        Me.ckinout3 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ckinout4 = New System.Windows.Forms.TextBox
        Me.ckinout5 = New System.Windows.Forms.TextBox
        Me.ckinout6 = New System.Windows.Forms.TextBox
        Me.ckinout7 = New System.Windows.Forms.TextBox
        Me.ckinout8 = New System.Windows.Forms.TextBox
        Me.ckinout9 = New System.Windows.Forms.TextBox
        Me.ckinout10 = New System.Windows.Forms.TextBox
        Me.ckinout11 = New System.Windows.Forms.TextBox
        Me.ckinout12 = New System.Windows.Forms.TextBox
        Me.ckinout13 = New System.Windows.Forms.TextBox
        Me.ckinout14 = New System.Windows.Forms.TextBox
        Me.ckinout15 = New System.Windows.Forms.TextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Abs1 = New System.Windows.Forms.TextBox
        Me.Abs2 = New System.Windows.Forms.TextBox
        Me.Abs3 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Abs4 = New System.Windows.Forms.TextBox
        Me.Abs5 = New System.Windows.Forms.TextBox
        Me.Abs6 = New System.Windows.Forms.TextBox
        Me.Abs7 = New System.Windows.Forms.TextBox
        Me.Abs8 = New System.Windows.Forms.TextBox
        Me.Abs9 = New System.Windows.Forms.TextBox
        Me.Abs10 = New System.Windows.Forms.TextBox
        Me.Abs11 = New System.Windows.Forms.TextBox
        Me.Abs12 = New System.Windows.Forms.TextBox
        Me.Abs13 = New System.Windows.Forms.TextBox
        Me.Abs14 = New System.Windows.Forms.TextBox
        Me.Abs15 = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cklateover = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CKAGV = New System.Windows.Forms.CheckBox
        Me.ckBeforceover1 = New System.Windows.Forms.TextBox
        Me.ckBeforceover = New System.Windows.Forms.CheckBox
        Me.cklateover1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.b1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.b2 = New System.Windows.Forms.TextBox
        Me.b4 = New System.Windows.Forms.TextBox
        Me.b12 = New System.Windows.Forms.TextBox
        Me.b11 = New System.Windows.Forms.TextBox
        Me.b7 = New System.Windows.Forms.TextBox
        Me.b9 = New System.Windows.Forms.TextBox
        Me.b10 = New System.Windows.Forms.TextBox
        Me.b8 = New System.Windows.Forms.TextBox
        Me.b13 = New System.Windows.Forms.TextBox
        Me.b6 = New System.Windows.Forms.TextBox
        Me.b3 = New System.Windows.Forms.TextBox
        Me.b5 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Fix_Day = New System.Windows.Forms.TextBox
        Me.r2 = New System.Windows.Forms.RadioButton
        Me.r1 = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.ckabs1 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.ckAbsLeaveLORBETORSalary = New System.Windows.Forms.CheckBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.Checkbox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Late1s = New System.Windows.Forms.TextBox
        Me.Late1E = New System.Windows.Forms.TextBox
        Me.Late1D = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Late2s = New System.Windows.Forms.TextBox
        Me.Late2E = New System.Windows.Forms.TextBox
        Me.Late2D = New System.Windows.Forms.TextBox
        Me.Late3s = New System.Windows.Forms.TextBox
        Me.Late3E = New System.Windows.Forms.TextBox
        Me.Late3D = New System.Windows.Forms.TextBox
        Me.Late4s = New System.Windows.Forms.TextBox
        Me.Late4E = New System.Windows.Forms.TextBox
        Me.Late4D = New System.Windows.Forms.TextBox
        Me.Late5s = New System.Windows.Forms.TextBox
        Me.Late5E = New System.Windows.Forms.TextBox
        Me.Late5D = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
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
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 118)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ขอบเขต"
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout8
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(113, 53)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout9
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Cm1.Location = New System.Drawing.Point(265, 79)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.ValueMember = "ID"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout10.LayoutString = resources.GetString("GridEXLayout10.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout10
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Cm1.Location = New System.Drawing.Point(113, 79)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.ValueMember = "ID"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout11.LayoutString = resources.GetString("GridEXLayout11.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout11
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Emp.Location = New System.Drawing.Point(265, 31)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout12.LayoutString = resources.GetString("GridEXLayout12.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout12
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Emp.Location = New System.Drawing.Point(113, 30)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.AutoSize = True
        Me.rdb_Cm1.Location = New System.Drawing.Point(10, 58)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(94, 17)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.AutoSize = True
        Me.rdb_IDEmp.Location = New System.Drawing.Point(10, 35)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(85, 17)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.AutoSize = True
        Me.rdb_All.Location = New System.Drawing.Point(10, 14)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(58, 17)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "เลือกข้อมูล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btt4
        '
        Me.btt4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btt4.Location = New System.Drawing.Point(263, 313)
        Me.btt4.Name = "btt4"
        Me.btt4.Size = New System.Drawing.Size(48, 32)
        Me.btt4.TabIndex = 27
        Me.btt4.Text = "<<"
        '
        'btt3
        '
        Me.btt3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btt3.Location = New System.Drawing.Point(263, 273)
        Me.btt3.Name = "btt3"
        Me.btt3.Size = New System.Drawing.Size(48, 32)
        Me.btt3.TabIndex = 26
        Me.btt3.Text = "<"
        '
        'btt2
        '
        Me.btt2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btt2.Location = New System.Drawing.Point(263, 217)
        Me.btt2.Name = "btt2"
        Me.btt2.Size = New System.Drawing.Size(48, 32)
        Me.btt2.TabIndex = 25
        Me.btt2.Text = ">>"
        '
        'btt1
        '
        Me.btt1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btt1.Location = New System.Drawing.Point(263, 177)
        Me.btt1.Name = "btt1"
        Me.btt1.Size = New System.Drawing.Size(48, 32)
        Me.btt1.TabIndex = 24
        Me.btt1.Text = ">"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.TabControl1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(907, 608)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 28
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(907, 608)
        Me.TabControl1.TabIndex = 30
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gexPerson)
        Me.TabPage1.Controls.Add(Me.GridEX1)
        Me.TabPage1.Controls.Add(Me.XpGradientPanel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(899, 555)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "กำหนดพนักงาน"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.ColumnAutoResize = True
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout13.LayoutString = resources.GetString("GridEXLayout13.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout13
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.Location = New System.Drawing.Point(6, 130)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(254, 419)
        Me.gexPerson.TabIndex = 29
        '
        'GridEX1
        '
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout14.LayoutString = resources.GetString("GridEXLayout14.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout14
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GridEX1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX1.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(320, 130)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.Size = New System.Drawing.Size(455, 419)
        Me.GridEX1.TabIndex = 21
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.Button4)
        Me.XpGradientPanel3.Controls.Add(Me.TextBox22)
        Me.XpGradientPanel3.Controls.Add(Me.Label11)
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel3.Controls.Add(Me.btt4)
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel3.Controls.Add(Me.btt3)
        Me.XpGradientPanel3.Controls.Add(Me.btt1)
        Me.XpGradientPanel3.Controls.Add(Me.btt2)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel3.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(893, 549)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 138
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(297, 146)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(18, 22)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "!"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(263, 147)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(32, 20)
        Me.TextBox22.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(263, 127)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 15)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "ตั้งเงิน"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ckProrate)
        Me.GroupBox2.Controls.Add(Me.ckBeforce)
        Me.GroupBox2.Controls.Add(Me.ckLate)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.ckLeave)
        Me.GroupBox2.Controls.Add(Me.ckAbs)
        Me.GroupBox2.Location = New System.Drawing.Point(425, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(347, 119)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        '
        'ckProrate
        '
        Me.ckProrate.AutoSize = True
        Me.ckProrate.BackColor = System.Drawing.Color.Transparent
        Me.ckProrate.Location = New System.Drawing.Point(8, 61)
        Me.ckProrate.Name = "ckProrate"
        Me.ckProrate.Size = New System.Drawing.Size(139, 17)
        Me.ckProrate.TabIndex = 26
        Me.ckProrate.Text = "คิดตามฐานวันทำงานจริง"
        Me.ckProrate.UseVisualStyleBackColor = False
        '
        'ckBeforce
        '
        Me.ckBeforce.BackColor = System.Drawing.Color.Transparent
        Me.ckBeforce.Location = New System.Drawing.Point(109, 31)
        Me.ckBeforce.Name = "ckBeforce"
        Me.ckBeforce.Size = New System.Drawing.Size(82, 32)
        Me.ckBeforce.TabIndex = 25
        Me.ckBeforce.Text = "หักออกก่อน"
        Me.ckBeforce.UseVisualStyleBackColor = False
        '
        'ckLate
        '
        Me.ckLate.BackColor = System.Drawing.Color.Transparent
        Me.ckLate.Location = New System.Drawing.Point(109, 8)
        Me.ckLate.Name = "ckLate"
        Me.ckLate.Size = New System.Drawing.Size(82, 32)
        Me.ckLate.TabIndex = 24
        Me.ckLate.Text = "หักสาย"
        Me.ckLate.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(187, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 32)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "บันทึก"
        '
        'ckLeave
        '
        Me.ckLeave.BackColor = System.Drawing.Color.Transparent
        Me.ckLeave.Location = New System.Drawing.Point(8, 32)
        Me.ckLeave.Name = "ckLeave"
        Me.ckLeave.Size = New System.Drawing.Size(152, 32)
        Me.ckLeave.TabIndex = 23
        Me.ckLeave.Text = "หักลาหักเงิน"
        Me.ckLeave.UseVisualStyleBackColor = False
        '
        'ckAbs
        '
        Me.ckAbs.BackColor = System.Drawing.Color.Transparent
        Me.ckAbs.Location = New System.Drawing.Point(8, 8)
        Me.ckAbs.Name = "ckAbs"
        Me.ckAbs.Size = New System.Drawing.Size(152, 32)
        Me.ckAbs.TabIndex = 22
        Me.ckAbs.Text = "หักขาดงาน"
        Me.ckAbs.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(899, 582)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "กำหนดเงือนไข"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(893, 576)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 138
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.GroupBox9)
        Me.GroupBox5.Controls.Add(Me.GroupBox8)
        Me.GroupBox5.Controls.Add(Me.Button5)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.GroupBox4)
        Me.GroupBox5.Controls.Add(Me.GroupBox3)
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(893, 576)
        Me.GroupBox5.TabIndex = 42
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "เงื่อนไข"
        Me.GroupBox5.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Controls.Add(Me.Label19)
        Me.GroupBox9.Controls.Add(Me.ckinout1)
        Me.GroupBox9.Controls.Add(Me.ckinout2)
        Me.GroupBox9.Controls.Add(Me.ckinout3)
        Me.GroupBox9.Controls.Add(Me.Label20)
        Me.GroupBox9.Controls.Add(Me.ckinout4)
        Me.GroupBox9.Controls.Add(Me.ckinout5)
        Me.GroupBox9.Controls.Add(Me.ckinout6)
        Me.GroupBox9.Controls.Add(Me.ckinout7)
        Me.GroupBox9.Controls.Add(Me.ckinout8)
        Me.GroupBox9.Controls.Add(Me.ckinout9)
        Me.GroupBox9.Controls.Add(Me.ckinout10)
        Me.GroupBox9.Controls.Add(Me.ckinout11)
        Me.GroupBox9.Controls.Add(Me.ckinout12)
        Me.GroupBox9.Controls.Add(Me.ckinout13)
        Me.GroupBox9.Controls.Add(Me.ckinout14)
        Me.GroupBox9.Controls.Add(Me.ckinout15)
        Me.GroupBox9.Location = New System.Drawing.Point(341, 272)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(175, 158)
        Me.GroupBox9.TabIndex = 150
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ลืมบันทึกเวลาเข้า - ออก"
        Me.GroupBox9.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(64, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(19, 13)
        Me.Label18.TabIndex = 145
        Me.Label18.Text = "ถึง"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 13)
        Me.Label19.TabIndex = 144
        Me.Label19.Text = "วัน"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckinout1
        '
        Me.ckinout1.Location = New System.Drawing.Point(10, 30)
        Me.ckinout1.Name = "ckinout1"
        Me.ckinout1.Size = New System.Drawing.Size(48, 20)
        Me.ckinout1.TabIndex = 82
        '
        'ckinout2
        '
        Me.ckinout2.Location = New System.Drawing.Point(64, 30)
        Me.ckinout2.Name = "ckinout2"
        Me.ckinout2.Size = New System.Drawing.Size(48, 20)
        Me.ckinout2.TabIndex = 84
        '
        'ckinout3
        '
        Me.ckinout3.Location = New System.Drawing.Point(118, 30)
        Me.ckinout3.Name = "ckinout3"
        Me.ckinout3.Size = New System.Drawing.Size(48, 20)
        Me.ckinout3.TabIndex = 85
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(116, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 86
        Me.Label20.Text = "% หัก"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckinout4
        '
        Me.ckinout4.Location = New System.Drawing.Point(10, 54)
        Me.ckinout4.Name = "ckinout4"
        Me.ckinout4.Size = New System.Drawing.Size(48, 20)
        Me.ckinout4.TabIndex = 87
        '
        'ckinout5
        '
        Me.ckinout5.Location = New System.Drawing.Point(64, 54)
        Me.ckinout5.Name = "ckinout5"
        Me.ckinout5.Size = New System.Drawing.Size(48, 20)
        Me.ckinout5.TabIndex = 88
        '
        'ckinout6
        '
        Me.ckinout6.Location = New System.Drawing.Point(118, 54)
        Me.ckinout6.Name = "ckinout6"
        Me.ckinout6.Size = New System.Drawing.Size(48, 20)
        Me.ckinout6.TabIndex = 89
        '
        'ckinout7
        '
        Me.ckinout7.Location = New System.Drawing.Point(10, 79)
        Me.ckinout7.Name = "ckinout7"
        Me.ckinout7.Size = New System.Drawing.Size(48, 20)
        Me.ckinout7.TabIndex = 90
        '
        'ckinout8
        '
        Me.ckinout8.Location = New System.Drawing.Point(64, 79)
        Me.ckinout8.Name = "ckinout8"
        Me.ckinout8.Size = New System.Drawing.Size(48, 20)
        Me.ckinout8.TabIndex = 91
        '
        'ckinout9
        '
        Me.ckinout9.Location = New System.Drawing.Point(118, 79)
        Me.ckinout9.Name = "ckinout9"
        Me.ckinout9.Size = New System.Drawing.Size(48, 20)
        Me.ckinout9.TabIndex = 92
        '
        'ckinout10
        '
        Me.ckinout10.Location = New System.Drawing.Point(10, 105)
        Me.ckinout10.Name = "ckinout10"
        Me.ckinout10.Size = New System.Drawing.Size(48, 20)
        Me.ckinout10.TabIndex = 93
        '
        'ckinout11
        '
        Me.ckinout11.Location = New System.Drawing.Point(64, 105)
        Me.ckinout11.Name = "ckinout11"
        Me.ckinout11.Size = New System.Drawing.Size(48, 20)
        Me.ckinout11.TabIndex = 94
        '
        'ckinout12
        '
        Me.ckinout12.Location = New System.Drawing.Point(118, 105)
        Me.ckinout12.Name = "ckinout12"
        Me.ckinout12.Size = New System.Drawing.Size(48, 20)
        Me.ckinout12.TabIndex = 95
        '
        'ckinout13
        '
        Me.ckinout13.Location = New System.Drawing.Point(10, 131)
        Me.ckinout13.Name = "ckinout13"
        Me.ckinout13.Size = New System.Drawing.Size(48, 20)
        Me.ckinout13.TabIndex = 96
        '
        'ckinout14
        '
        Me.ckinout14.Location = New System.Drawing.Point(64, 131)
        Me.ckinout14.Name = "ckinout14"
        Me.ckinout14.Size = New System.Drawing.Size(48, 20)
        Me.ckinout14.TabIndex = 97
        '
        'ckinout15
        '
        Me.ckinout15.Location = New System.Drawing.Point(118, 131)
        Me.ckinout15.Name = "ckinout15"
        Me.ckinout15.Size = New System.Drawing.Size(48, 20)
        Me.ckinout15.TabIndex = 98
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.Abs1)
        Me.GroupBox8.Controls.Add(Me.Abs2)
        Me.GroupBox8.Controls.Add(Me.Abs3)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.Abs4)
        Me.GroupBox8.Controls.Add(Me.Abs5)
        Me.GroupBox8.Controls.Add(Me.Abs6)
        Me.GroupBox8.Controls.Add(Me.Abs7)
        Me.GroupBox8.Controls.Add(Me.Abs8)
        Me.GroupBox8.Controls.Add(Me.Abs9)
        Me.GroupBox8.Controls.Add(Me.Abs10)
        Me.GroupBox8.Controls.Add(Me.Abs11)
        Me.GroupBox8.Controls.Add(Me.Abs12)
        Me.GroupBox8.Controls.Add(Me.Abs13)
        Me.GroupBox8.Controls.Add(Me.Abs14)
        Me.GroupBox8.Controls.Add(Me.Abs15)
        Me.GroupBox8.Location = New System.Drawing.Point(536, 13)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(191, 158)
        Me.GroupBox8.TabIndex = 149
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "ขาดงาน"
        Me.GroupBox8.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(64, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 145
        Me.Label15.Text = "ถึง"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 13)
        Me.Label16.TabIndex = 144
        Me.Label16.Text = "วัน"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Abs1
        '
        Me.Abs1.Location = New System.Drawing.Point(10, 30)
        Me.Abs1.Name = "Abs1"
        Me.Abs1.Size = New System.Drawing.Size(48, 20)
        Me.Abs1.TabIndex = 82
        '
        'Abs2
        '
        Me.Abs2.Location = New System.Drawing.Point(64, 30)
        Me.Abs2.Name = "Abs2"
        Me.Abs2.Size = New System.Drawing.Size(48, 20)
        Me.Abs2.TabIndex = 84
        '
        'Abs3
        '
        Me.Abs3.Location = New System.Drawing.Point(118, 30)
        Me.Abs3.Name = "Abs3"
        Me.Abs3.Size = New System.Drawing.Size(48, 20)
        Me.Abs3.TabIndex = 85
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(121, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 13)
        Me.Label17.TabIndex = 86
        Me.Label17.Text = "% หัก"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Abs4
        '
        Me.Abs4.Location = New System.Drawing.Point(10, 54)
        Me.Abs4.Name = "Abs4"
        Me.Abs4.Size = New System.Drawing.Size(48, 20)
        Me.Abs4.TabIndex = 87
        '
        'Abs5
        '
        Me.Abs5.Location = New System.Drawing.Point(64, 54)
        Me.Abs5.Name = "Abs5"
        Me.Abs5.Size = New System.Drawing.Size(48, 20)
        Me.Abs5.TabIndex = 88
        '
        'Abs6
        '
        Me.Abs6.Location = New System.Drawing.Point(118, 54)
        Me.Abs6.Name = "Abs6"
        Me.Abs6.Size = New System.Drawing.Size(48, 20)
        Me.Abs6.TabIndex = 89
        '
        'Abs7
        '
        Me.Abs7.Location = New System.Drawing.Point(10, 79)
        Me.Abs7.Name = "Abs7"
        Me.Abs7.Size = New System.Drawing.Size(48, 20)
        Me.Abs7.TabIndex = 90
        '
        'Abs8
        '
        Me.Abs8.Location = New System.Drawing.Point(64, 79)
        Me.Abs8.Name = "Abs8"
        Me.Abs8.Size = New System.Drawing.Size(48, 20)
        Me.Abs8.TabIndex = 91
        '
        'Abs9
        '
        Me.Abs9.Location = New System.Drawing.Point(118, 79)
        Me.Abs9.Name = "Abs9"
        Me.Abs9.Size = New System.Drawing.Size(48, 20)
        Me.Abs9.TabIndex = 92
        '
        'Abs10
        '
        Me.Abs10.Location = New System.Drawing.Point(10, 105)
        Me.Abs10.Name = "Abs10"
        Me.Abs10.Size = New System.Drawing.Size(48, 20)
        Me.Abs10.TabIndex = 93
        '
        'Abs11
        '
        Me.Abs11.Location = New System.Drawing.Point(64, 105)
        Me.Abs11.Name = "Abs11"
        Me.Abs11.Size = New System.Drawing.Size(48, 20)
        Me.Abs11.TabIndex = 94
        '
        'Abs12
        '
        Me.Abs12.Location = New System.Drawing.Point(118, 105)
        Me.Abs12.Name = "Abs12"
        Me.Abs12.Size = New System.Drawing.Size(48, 20)
        Me.Abs12.TabIndex = 95
        '
        'Abs13
        '
        Me.Abs13.Location = New System.Drawing.Point(10, 131)
        Me.Abs13.Name = "Abs13"
        Me.Abs13.Size = New System.Drawing.Size(48, 20)
        Me.Abs13.TabIndex = 96
        '
        'Abs14
        '
        Me.Abs14.Location = New System.Drawing.Point(64, 131)
        Me.Abs14.Name = "Abs14"
        Me.Abs14.Size = New System.Drawing.Size(48, 20)
        Me.Abs14.TabIndex = 97
        '
        'Abs15
        '
        Me.Abs15.Location = New System.Drawing.Point(118, 131)
        Me.Abs15.Name = "Abs15"
        Me.Abs15.Size = New System.Drawing.Size(48, 20)
        Me.Abs15.TabIndex = 98
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(420, 528)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(73, 32)
        Me.Button5.TabIndex = 148
        Me.Button5.Text = "ออก"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.cklateover)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.CKAGV)
        Me.GroupBox7.Controls.Add(Me.ckBeforceover1)
        Me.GroupBox7.Controls.Add(Me.ckBeforceover)
        Me.GroupBox7.Controls.Add(Me.cklateover1)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Location = New System.Drawing.Point(341, 174)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(527, 92)
        Me.GroupBox7.TabIndex = 147
        Me.GroupBox7.TabStop = False
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(337, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(184, 34)
        Me.Label22.TabIndex = 455
        Me.Label22.Text = "(กรณีลดหย่อน จำนวนที่จะไม่คิด)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cklateover
        '
        Me.cklateover.AutoSize = True
        Me.cklateover.Location = New System.Drawing.Point(9, 12)
        Me.cklateover.Name = "cklateover"
        Me.cklateover.Size = New System.Drawing.Size(150, 17)
        Me.cklateover.TabIndex = 141
        Me.cklateover.Text = "สายเกิน หักตามฐานค่าแรง"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(303, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 146
        Me.Label10.Text = "นาที"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CKAGV
        '
        Me.CKAGV.AutoSize = True
        Me.CKAGV.Location = New System.Drawing.Point(9, 59)
        Me.CKAGV.Name = "CKAGV"
        Me.CKAGV.Size = New System.Drawing.Size(190, 17)
        Me.CKAGV.TabIndex = 121
        Me.CKAGV.Text = "เฉลี่ยเงินที่หักให้คนอื่น ที่ไม่โดนหัก"
        '
        'ckBeforceover1
        '
        Me.ckBeforceover1.Location = New System.Drawing.Point(262, 36)
        Me.ckBeforceover1.Name = "ckBeforceover1"
        Me.ckBeforceover1.Size = New System.Drawing.Size(35, 20)
        Me.ckBeforceover1.TabIndex = 145
        '
        'ckBeforceover
        '
        Me.ckBeforceover.AutoSize = True
        Me.ckBeforceover.Location = New System.Drawing.Point(9, 37)
        Me.ckBeforceover.Name = "ckBeforceover"
        Me.ckBeforceover.Size = New System.Drawing.Size(172, 17)
        Me.ckBeforceover.TabIndex = 144
        Me.ckBeforceover.Text = "ออกก่อนเกิน หักตามฐานค่าแรง"
        '
        'cklateover1
        '
        Me.cklateover1.Location = New System.Drawing.Point(262, 12)
        Me.cklateover1.Name = "cklateover1"
        Me.cklateover1.Size = New System.Drawing.Size(35, 20)
        Me.cklateover1.TabIndex = 142
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(303, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 143
        Me.Label9.Text = "นาที"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.TextBox23)
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Controls.Add(Me.b1)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.b2)
        Me.GroupBox6.Controls.Add(Me.b4)
        Me.GroupBox6.Controls.Add(Me.b12)
        Me.GroupBox6.Controls.Add(Me.b11)
        Me.GroupBox6.Controls.Add(Me.b7)
        Me.GroupBox6.Controls.Add(Me.b9)
        Me.GroupBox6.Controls.Add(Me.b10)
        Me.GroupBox6.Controls.Add(Me.b8)
        Me.GroupBox6.Controls.Add(Me.b13)
        Me.GroupBox6.Controls.Add(Me.b6)
        Me.GroupBox6.Controls.Add(Me.b3)
        Me.GroupBox6.Controls.Add(Me.b5)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 395)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(329, 165)
        Me.GroupBox6.TabIndex = 139
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "ใบเตือน"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(162, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(142, 13)
        Me.Label21.TabIndex = 454
        Me.Label21.Text = "หมายเลขใบเตือน ที่หัก 100%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Visible = False
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(165, 76)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(141, 20)
        Me.TextBox23.TabIndex = 453
        Me.TextBox23.Visible = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(129, 35)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 20)
        Me.Button3.TabIndex = 452
        Me.Button3.Text = "..."
        '
        'b1
        '
        Me.b1.Location = New System.Drawing.Point(6, 35)
        Me.b1.Name = "b1"
        Me.b1.Size = New System.Drawing.Size(117, 20)
        Me.b1.TabIndex = 136
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 13)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "หมายเลขใบเตือน (ใส่เลขแล้ว, กรณีมีหลายเลข)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'b2
        '
        Me.b2.Location = New System.Drawing.Point(6, 75)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(35, 20)
        Me.b2.TabIndex = 128
        '
        'b4
        '
        Me.b4.Location = New System.Drawing.Point(86, 75)
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(37, 20)
        Me.b4.TabIndex = 123
        '
        'b12
        '
        Me.b12.Location = New System.Drawing.Point(47, 140)
        Me.b12.Name = "b12"
        Me.b12.Size = New System.Drawing.Size(33, 20)
        Me.b12.TabIndex = 135
        '
        'b11
        '
        Me.b11.Location = New System.Drawing.Point(6, 140)
        Me.b11.Name = "b11"
        Me.b11.Size = New System.Drawing.Size(35, 20)
        Me.b11.TabIndex = 134
        '
        'b7
        '
        Me.b7.Location = New System.Drawing.Point(86, 96)
        Me.b7.Name = "b7"
        Me.b7.Size = New System.Drawing.Size(37, 20)
        Me.b7.TabIndex = 125
        '
        'b9
        '
        Me.b9.Location = New System.Drawing.Point(47, 118)
        Me.b9.Name = "b9"
        Me.b9.Size = New System.Drawing.Size(33, 20)
        Me.b9.TabIndex = 133
        '
        'b10
        '
        Me.b10.Location = New System.Drawing.Point(86, 118)
        Me.b10.Name = "b10"
        Me.b10.Size = New System.Drawing.Size(37, 20)
        Me.b10.TabIndex = 126
        '
        'b8
        '
        Me.b8.Location = New System.Drawing.Point(6, 118)
        Me.b8.Name = "b8"
        Me.b8.Size = New System.Drawing.Size(35, 20)
        Me.b8.TabIndex = 132
        '
        'b13
        '
        Me.b13.Location = New System.Drawing.Point(86, 140)
        Me.b13.Name = "b13"
        Me.b13.Size = New System.Drawing.Size(37, 20)
        Me.b13.TabIndex = 127
        '
        'b6
        '
        Me.b6.Location = New System.Drawing.Point(47, 96)
        Me.b6.Name = "b6"
        Me.b6.Size = New System.Drawing.Size(33, 20)
        Me.b6.TabIndex = 131
        '
        'b3
        '
        Me.b3.Location = New System.Drawing.Point(47, 75)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(33, 20)
        Me.b3.TabIndex = 129
        '
        'b5
        '
        Me.b5.Location = New System.Drawing.Point(6, 96)
        Me.b5.Name = "b5"
        Me.b5.Size = New System.Drawing.Size(35, 20)
        Me.b5.TabIndex = 130
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(48, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 13)
        Me.Label8.TabIndex = 139
        Me.Label8.Text = "ถึง"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 138
        Me.Label6.Text = "ครั้ง"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(92, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 124
        Me.Label7.Text = "% หัก"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Fix_Day)
        Me.GroupBox4.Controls.Add(Me.r2)
        Me.GroupBox4.Controls.Add(Me.r1)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.ckabs1)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.TextBox11)
        Me.GroupBox4.Controls.Add(Me.ckAbsLeaveLORBETORSalary)
        Me.GroupBox4.Controls.Add(Me.TextBox1)
        Me.GroupBox4.Controls.Add(Me.TextBox12)
        Me.GroupBox4.Controls.Add(Me.TextBox2)
        Me.GroupBox4.Controls.Add(Me.TextBox13)
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Controls.Add(Me.TextBox14)
        Me.GroupBox4.Controls.Add(Me.TextBox4)
        Me.GroupBox4.Controls.Add(Me.TextBox15)
        Me.GroupBox4.Controls.Add(Me.TextBox5)
        Me.GroupBox4.Controls.Add(Me.TextBox16)
        Me.GroupBox4.Controls.Add(Me.TextBox6)
        Me.GroupBox4.Controls.Add(Me.TextBox17)
        Me.GroupBox4.Controls.Add(Me.TextBox7)
        Me.GroupBox4.Controls.Add(Me.TextBox18)
        Me.GroupBox4.Controls.Add(Me.TextBox8)
        Me.GroupBox4.Controls.Add(Me.TextBox19)
        Me.GroupBox4.Controls.Add(Me.TextBox9)
        Me.GroupBox4.Controls.Add(Me.TextBox20)
        Me.GroupBox4.Controls.Add(Me.TextBox10)
        Me.GroupBox4.Controls.Add(Me.CheckBox1)
        Me.GroupBox4.Controls.Add(Me.CheckBox2)
        Me.GroupBox4.Controls.Add(Me.CheckBox4)
        Me.GroupBox4.Controls.Add(Me.CheckBox3)
        Me.GroupBox4.Controls.Add(Me.CheckBox5)
        Me.GroupBox4.Controls.Add(Me.CheckBox10)
        Me.GroupBox4.Controls.Add(Me.CheckBox6)
        Me.GroupBox4.Controls.Add(Me.CheckBox7)
        Me.GroupBox4.Controls.Add(Me.CheckBox8)
        Me.GroupBox4.Controls.Add(Me.Checkbox9)
        Me.GroupBox4.Controls.Add(Me.CheckBox12)
        Me.GroupBox4.Controls.Add(Me.CheckBox14)
        Me.GroupBox4.Controls.Add(Me.CheckBox17)
        Me.GroupBox4.Controls.Add(Me.CheckBox16)
        Me.GroupBox4.Controls.Add(Me.CheckBox15)
        Me.GroupBox4.Controls.Add(Me.CheckBox13)
        Me.GroupBox4.Controls.Add(Me.CheckBox11)
        Me.GroupBox4.Controls.Add(Me.CheckBox20)
        Me.GroupBox4.Controls.Add(Me.CheckBox18)
        Me.GroupBox4.Controls.Add(Me.CheckBox19)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(329, 376)
        Me.GroupBox4.TabIndex = 138
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "การลาที่ไม่ได้ค่า Service"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(239, 353)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 13)
        Me.Label23.TabIndex = 456
        Me.Label23.Text = "(Fix ฐาน วัน)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fix_Day
        '
        Me.Fix_Day.Location = New System.Drawing.Point(196, 348)
        Me.Fix_Day.Name = "Fix_Day"
        Me.Fix_Day.Size = New System.Drawing.Size(30, 20)
        Me.Fix_Day.TabIndex = 153
        '
        'r2
        '
        Me.r2.AutoSize = True
        Me.r2.ForeColor = System.Drawing.Color.Red
        Me.r2.Location = New System.Drawing.Point(46, 351)
        Me.r2.Name = "r2"
        Me.r2.Size = New System.Drawing.Size(133, 17)
        Me.r2.TabIndex = 152
        Me.r2.TabStop = True
        Me.r2.Text = "service / รอบวันทำงาน"
        Me.r2.UseVisualStyleBackColor = True
        Me.r2.Visible = False
        '
        'r1
        '
        Me.r1.AutoSize = True
        Me.r1.ForeColor = System.Drawing.Color.Red
        Me.r1.Location = New System.Drawing.Point(46, 333)
        Me.r1.Name = "r1"
        Me.r1.Size = New System.Drawing.Size(75, 17)
        Me.r1.TabIndex = 151
        Me.r1.TabStop = True
        Me.r1.Text = "ฐานค่าแรง"
        Me.r1.UseVisualStyleBackColor = True
        Me.r1.Visible = False
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(2, 286)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(324, 29)
        Me.Label14.TabIndex = 149
        Me.Label14.Text = "กรณีไม่ได้เลือก ขาดงานลา จะไม่ได้รับเงินค่า service (ถ้ามีขาดงานลา)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckabs1
        '
        Me.ckabs1.Location = New System.Drawing.Point(21, 17)
        Me.ckabs1.Name = "ckabs1"
        Me.ckabs1.Size = New System.Drawing.Size(99, 20)
        Me.ckabs1.TabIndex = 141
        Me.ckabs1.Text = "ขาดงาน"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(280, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 18)
        Me.Label5.TabIndex = 120
        Me.Label5.Text = "วัน"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(126, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 16)
        Me.Label4.TabIndex = 119
        Me.Label4.Text = "วัน"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(283, 259)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(30, 20)
        Me.TextBox11.TabIndex = 118
        '
        'ckAbsLeaveLORBETORSalary
        '
        Me.ckAbsLeaveLORBETORSalary.AutoSize = True
        Me.ckAbsLeaveLORBETORSalary.ForeColor = System.Drawing.Color.Red
        Me.ckAbsLeaveLORBETORSalary.Location = New System.Drawing.Point(21, 318)
        Me.ckAbsLeaveLORBETORSalary.Name = "ckAbsLeaveLORBETORSalary"
        Me.ckAbsLeaveLORBETORSalary.Size = New System.Drawing.Size(177, 17)
        Me.ckAbsLeaveLORBETORSalary.TabIndex = 140
        Me.ckAbsLeaveLORBETORSalary.Text = "ขาดงานลา หักเงินตามฐานค่าแรง"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(129, 37)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(30, 20)
        Me.TextBox1.TabIndex = 99
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(283, 233)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(30, 20)
        Me.TextBox12.TabIndex = 117
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(129, 58)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(30, 20)
        Me.TextBox2.TabIndex = 100
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(283, 210)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(30, 20)
        Me.TextBox13.TabIndex = 116
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(129, 82)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(30, 20)
        Me.TextBox3.TabIndex = 101
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(283, 182)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(30, 20)
        Me.TextBox14.TabIndex = 115
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(129, 106)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(30, 20)
        Me.TextBox4.TabIndex = 102
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(283, 156)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(30, 20)
        Me.TextBox15.TabIndex = 114
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(129, 130)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(30, 20)
        Me.TextBox5.TabIndex = 103
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(283, 130)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(30, 20)
        Me.TextBox16.TabIndex = 113
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(129, 156)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(30, 20)
        Me.TextBox6.TabIndex = 104
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(283, 106)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(30, 20)
        Me.TextBox17.TabIndex = 112
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(129, 182)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(30, 20)
        Me.TextBox7.TabIndex = 105
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(283, 82)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(30, 20)
        Me.TextBox18.TabIndex = 111
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(129, 210)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(30, 20)
        Me.TextBox8.TabIndex = 106
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(283, 58)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(30, 20)
        Me.TextBox19.TabIndex = 110
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(129, 233)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(30, 20)
        Me.TextBox9.TabIndex = 107
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(283, 37)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(30, 20)
        Me.TextBox20.TabIndex = 109
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(129, 259)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(30, 20)
        Me.TextBox10.TabIndex = 108
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(21, 37)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox1.TabIndex = 80
        Me.CheckBox1.Text = "CheckBox1"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(21, 60)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox2.TabIndex = 40
        Me.CheckBox2.Text = "CheckBox2"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(21, 108)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox4.TabIndex = 43
        Me.CheckBox4.Text = "CheckBox4"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(21, 84)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox3.TabIndex = 44
        Me.CheckBox3.Text = "CheckBox3"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(21, 132)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox5.TabIndex = 48
        Me.CheckBox5.Text = "CheckBox5"
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(21, 262)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox10.TabIndex = 61
        Me.CheckBox10.Text = "CheckBox10"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(21, 156)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox6.TabIndex = 47
        Me.CheckBox6.Text = "CheckBox6"
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(21, 183)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox7.TabIndex = 51
        Me.CheckBox7.Text = "CheckBox7"
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(21, 210)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox8.TabIndex = 39
        Me.CheckBox8.Text = "CheckBox8"
        '
        'Checkbox9
        '
        Me.Checkbox9.Location = New System.Drawing.Point(21, 236)
        Me.Checkbox9.Name = "Checkbox9"
        Me.Checkbox9.Size = New System.Drawing.Size(128, 20)
        Me.Checkbox9.TabIndex = 62
        Me.Checkbox9.Text = "CheckBox9"
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(165, 60)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox12.TabIndex = 57
        Me.CheckBox12.Text = "CheckBox12"
        '
        'CheckBox14
        '
        Me.CheckBox14.Location = New System.Drawing.Point(165, 111)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox14.TabIndex = 53
        Me.CheckBox14.Text = "CheckBox14"
        '
        'CheckBox17
        '
        Me.CheckBox17.Location = New System.Drawing.Point(165, 185)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox17.TabIndex = 75
        Me.CheckBox17.Text = "CheckBox17"
        '
        'CheckBox16
        '
        Me.CheckBox16.Location = New System.Drawing.Point(165, 159)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox16.TabIndex = 76
        Me.CheckBox16.Text = "CheckBox16"
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(165, 136)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox15.TabIndex = 79
        Me.CheckBox15.Text = "CheckBox15"
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(165, 87)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox13.TabIndex = 54
        Me.CheckBox13.Text = "CheckBox13"
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(165, 37)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox11.TabIndex = 58
        Me.CheckBox11.Text = "CheckBox11"
        '
        'CheckBox20
        '
        Me.CheckBox20.Location = New System.Drawing.Point(165, 263)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox20.TabIndex = 68
        Me.CheckBox20.Text = "CheckBox20"
        '
        'CheckBox18
        '
        Me.CheckBox18.Location = New System.Drawing.Point(165, 211)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox18.TabIndex = 72
        Me.CheckBox18.Text = "CheckBox18"
        '
        'CheckBox19
        '
        Me.CheckBox19.Location = New System.Drawing.Point(165, 237)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(128, 20)
        Me.CheckBox19.TabIndex = 71
        Me.CheckBox19.Text = "CheckBox19"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Late1s)
        Me.GroupBox3.Controls.Add(Me.Late1E)
        Me.GroupBox3.Controls.Add(Me.Late1D)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Late2s)
        Me.GroupBox3.Controls.Add(Me.Late2E)
        Me.GroupBox3.Controls.Add(Me.Late2D)
        Me.GroupBox3.Controls.Add(Me.Late3s)
        Me.GroupBox3.Controls.Add(Me.Late3E)
        Me.GroupBox3.Controls.Add(Me.Late3D)
        Me.GroupBox3.Controls.Add(Me.Late4s)
        Me.GroupBox3.Controls.Add(Me.Late4E)
        Me.GroupBox3.Controls.Add(Me.Late4D)
        Me.GroupBox3.Controls.Add(Me.Late5s)
        Me.GroupBox3.Controls.Add(Me.Late5E)
        Me.GroupBox3.Controls.Add(Me.Late5D)
        Me.GroupBox3.Location = New System.Drawing.Point(341, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(188, 158)
        Me.GroupBox3.TabIndex = 137
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "สาย"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(64, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 145
        Me.Label13.Text = "นาที"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 144
        Me.Label12.Text = "นาที"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Late1s
        '
        Me.Late1s.Location = New System.Drawing.Point(10, 30)
        Me.Late1s.Name = "Late1s"
        Me.Late1s.Size = New System.Drawing.Size(48, 20)
        Me.Late1s.TabIndex = 82
        '
        'Late1E
        '
        Me.Late1E.Location = New System.Drawing.Point(64, 30)
        Me.Late1E.Name = "Late1E"
        Me.Late1E.Size = New System.Drawing.Size(48, 20)
        Me.Late1E.TabIndex = 84
        '
        'Late1D
        '
        Me.Late1D.Location = New System.Drawing.Point(118, 30)
        Me.Late1D.Name = "Late1D"
        Me.Late1D.Size = New System.Drawing.Size(48, 20)
        Me.Late1D.TabIndex = 85
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(121, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "% หัก"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Late2s
        '
        Me.Late2s.Location = New System.Drawing.Point(10, 53)
        Me.Late2s.Name = "Late2s"
        Me.Late2s.Size = New System.Drawing.Size(48, 20)
        Me.Late2s.TabIndex = 87
        '
        'Late2E
        '
        Me.Late2E.Location = New System.Drawing.Point(64, 53)
        Me.Late2E.Name = "Late2E"
        Me.Late2E.Size = New System.Drawing.Size(48, 20)
        Me.Late2E.TabIndex = 88
        '
        'Late2D
        '
        Me.Late2D.Location = New System.Drawing.Point(118, 53)
        Me.Late2D.Name = "Late2D"
        Me.Late2D.Size = New System.Drawing.Size(48, 20)
        Me.Late2D.TabIndex = 89
        '
        'Late3s
        '
        Me.Late3s.Location = New System.Drawing.Point(10, 79)
        Me.Late3s.Name = "Late3s"
        Me.Late3s.Size = New System.Drawing.Size(48, 20)
        Me.Late3s.TabIndex = 90
        '
        'Late3E
        '
        Me.Late3E.Location = New System.Drawing.Point(64, 79)
        Me.Late3E.Name = "Late3E"
        Me.Late3E.Size = New System.Drawing.Size(48, 20)
        Me.Late3E.TabIndex = 91
        '
        'Late3D
        '
        Me.Late3D.Location = New System.Drawing.Point(118, 79)
        Me.Late3D.Name = "Late3D"
        Me.Late3D.Size = New System.Drawing.Size(48, 20)
        Me.Late3D.TabIndex = 92
        '
        'Late4s
        '
        Me.Late4s.Location = New System.Drawing.Point(10, 105)
        Me.Late4s.Name = "Late4s"
        Me.Late4s.Size = New System.Drawing.Size(48, 20)
        Me.Late4s.TabIndex = 93
        '
        'Late4E
        '
        Me.Late4E.Location = New System.Drawing.Point(64, 105)
        Me.Late4E.Name = "Late4E"
        Me.Late4E.Size = New System.Drawing.Size(48, 20)
        Me.Late4E.TabIndex = 94
        '
        'Late4D
        '
        Me.Late4D.Location = New System.Drawing.Point(118, 105)
        Me.Late4D.Name = "Late4D"
        Me.Late4D.Size = New System.Drawing.Size(48, 20)
        Me.Late4D.TabIndex = 95
        '
        'Late5s
        '
        Me.Late5s.Location = New System.Drawing.Point(10, 131)
        Me.Late5s.Name = "Late5s"
        Me.Late5s.Size = New System.Drawing.Size(48, 20)
        Me.Late5s.TabIndex = 96
        '
        'Late5E
        '
        Me.Late5E.Location = New System.Drawing.Point(64, 131)
        Me.Late5E.Name = "Late5E"
        Me.Late5E.Size = New System.Drawing.Size(48, 20)
        Me.Late5E.TabIndex = 97
        '
        'Late5D
        '
        Me.Late5D.Location = New System.Drawing.Point(118, 131)
        Me.Late5D.Name = "Late5D"
        Me.Late5D.Size = New System.Drawing.Size(48, 20)
        Me.Late5D.TabIndex = 98
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(341, 528)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(73, 32)
        Me.Button2.TabIndex = 81
        Me.Button2.Text = "บันทึก"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(86, 150)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(37, 20)
        Me.TextBox21.TabIndex = 127
        '
        'FrmSetServeice
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(907, 608)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "FrmSetServeice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าการจ่ายค่า Service"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel3.ResumeLayout(False)
        Me.XpGradientPanel3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
