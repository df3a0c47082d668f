Partial Class FrmReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridEXLayout34 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReport))
        Dim GridEXLayout24 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout35 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout40 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout41 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout42 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout36 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout37 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout38 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout23 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout39 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout43 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout44 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout45 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout46 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout47 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout48 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Mcctype1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ckPdpa = New System.Windows.Forms.CheckBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblNum = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.CO3 = New System.Windows.Forms.CheckBox()
        Me.CO2 = New System.Windows.Forms.CheckBox()
        Me.CO1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.LL4 = New System.Windows.Forms.Label()
        Me.LL7 = New System.Windows.Forms.Label()
        Me.LL2 = New System.Windows.Forms.Label()
        Me.LL6 = New System.Windows.Forms.Label()
        Me.LL3 = New System.Windows.Forms.Label()
        Me.LL1 = New System.Windows.Forms.Label()
        Me.LL5 = New System.Windows.Forms.Label()
        Me.CKH7 = New System.Windows.Forms.CheckBox()
        Me.CKH6 = New System.Windows.Forms.CheckBox()
        Me.CKH5 = New System.Windows.Forms.CheckBox()
        Me.CKH4 = New System.Windows.Forms.CheckBox()
        Me.CKH3 = New System.Windows.Forms.CheckBox()
        Me.CKH2 = New System.Windows.Forms.CheckBox()
        Me.CKH1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.RL4 = New System.Windows.Forms.RadioButton()
        Me.RL1 = New System.Windows.Forms.RadioButton()
        Me.RL3 = New System.Windows.Forms.RadioButton()
        Me.RL2 = New System.Windows.Forms.RadioButton()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.MccShift = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.CalendarCombo4 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.st4 = New System.Windows.Forms.RadioButton()
        Me.st3 = New System.Windows.Forms.RadioButton()
        Me.St2 = New System.Windows.Forms.RadioButton()
        Me.st1 = New System.Windows.Forms.RadioButton()
        Me.CmJobOT = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Z4 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Z3 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Z2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Z1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.CalendarCombo1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.CalendarCombo2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.bbM = New System.Windows.Forms.Button()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.txtckOTALL = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ccbYear = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.ckL3 = New System.Windows.Forms.CheckBox()
        Me.ckL2 = New System.Windows.Forms.CheckBox()
        Me.ckL1 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtCh = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.MccMonthI1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ccI1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cbI1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TimeOut1 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.TimeOut2 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.mcc_StatusInout = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ckotNor = New System.Windows.Forms.CheckBox()
        Me.ckShowOT = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.mccS_Nmemo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.mmcSelec = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.gexEmptype = New Janus.Windows.GridEX.GridEX()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.gexTableL = New Janus.Windows.GridEX.GridEX()
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.ckEmp = New System.Windows.Forms.CheckBox()
        Me.mccDiligent = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BttMemo = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTimeBreak = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTH = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTDay = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ccbSelect = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cry1 = New AxCrystal.AxCrystalReport()
        Me.gexLoanDetail = New Janus.Windows.GridEX.GridEX()
        Me.txtReportName = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.rdoTorE = New System.Windows.Forms.RadioButton()
        Me.cknewp3 = New System.Windows.Forms.CheckBox()
        Me.cknewp2 = New System.Windows.Forms.CheckBox()
        Me.cknewp1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.mccMonth1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ccmYear1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ccmPeriod1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ccmPeriod = New System.Windows.Forms.ComboBox()
        Me.ck_Detail = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.mcc_Shifttemplate = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.mcc_GroupReport = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.S1 = New System.Windows.Forms.RadioButton()
        Me.S3 = New System.Windows.Forms.RadioButton()
        Me.S2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.ckM = New System.Windows.Forms.CheckBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.skiCmjob2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.skiCmjob1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait()
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar()
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.gexEmptype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexTableL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexLoanDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Mcctype1)
        Me.XpGradientPanel1.Controls.Add(Me.ckPdpa)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox26)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox25)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox24)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox23)
        Me.XpGradientPanel1.Controls.Add(Me.Button9)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox7)
        Me.XpGradientPanel1.Controls.Add(Me.Button8)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox21)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox20)
        Me.XpGradientPanel1.Controls.Add(Me.CmJobOT)
        Me.XpGradientPanel1.Controls.Add(Me.Button7)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox11)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox19)
        Me.XpGradientPanel1.Controls.Add(Me.Label21)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox14)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox7)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox8)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox6)
        Me.XpGradientPanel1.Controls.Add(Me.bbM)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox18)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox6)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox17)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox16)
        Me.XpGradientPanel1.Controls.Add(Me.Button5)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox15)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.txtCh)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox12)
        Me.XpGradientPanel1.Controls.Add(Me.ckotNor)
        Me.XpGradientPanel1.Controls.Add(Me.ckShowOT)
        Me.XpGradientPanel1.Controls.Add(Me.Label18)
        Me.XpGradientPanel1.Controls.Add(Me.mccS_Nmemo)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox10)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox8)
        Me.XpGradientPanel1.Controls.Add(Me.Label14)
        Me.XpGradientPanel1.Controls.Add(Me.mmcSelec)
        Me.XpGradientPanel1.Controls.Add(Me.gexEmptype)
        Me.XpGradientPanel1.Controls.Add(Me.gexTableL)
        Me.XpGradientPanel1.Controls.Add(Me.ckEmp)
        Me.XpGradientPanel1.Controls.Add(Me.mccDiligent)
        Me.XpGradientPanel1.Controls.Add(Me.Label12)
        Me.XpGradientPanel1.Controls.Add(Me.BttMemo)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.ccbSelect)
        Me.XpGradientPanel1.Controls.Add(Me.cry1)
        Me.XpGradientPanel1.Controls.Add(Me.gexLoanDetail)
        Me.XpGradientPanel1.Controls.Add(Me.txtReportName)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Controls.Add(Me.cknewp3)
        Me.XpGradientPanel1.Controls.Add(Me.cknewp2)
        Me.XpGradientPanel1.Controls.Add(Me.cknewp1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel1.Controls.Add(Me.ck_Detail)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox9)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox11)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox5)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox10)
        Me.XpGradientPanel1.Controls.Add(Me.ckM)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox22)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(731, 650)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'Mcctype1
        '
        Me.Mcctype1.BackColor = System.Drawing.SystemColors.Window
        Me.Mcctype1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout34.LayoutString = resources.GetString("GridEXLayout34.LayoutString")
        Me.Mcctype1.DesignTimeLayout = GridEXLayout34
        Me.Mcctype1.DisplayMember = "Name_"
        Me.Mcctype1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Mcctype1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.Mcctype1.Location = New System.Drawing.Point(576, 614)
        Me.Mcctype1.Name = "Mcctype1"
        Me.Mcctype1.Size = New System.Drawing.Size(143, 20)
        Me.Mcctype1.TabIndex = 8
        Me.Mcctype1.ValueMember = "TAM_GroupSick1ID"
        '
        'ckPdpa
        '
        Me.ckPdpa.AutoSize = True
        Me.ckPdpa.BackColor = System.Drawing.Color.Transparent
        Me.ckPdpa.Checked = True
        Me.ckPdpa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPdpa.ForeColor = System.Drawing.Color.Red
        Me.ckPdpa.Location = New System.Drawing.Point(560, 592)
        Me.ckPdpa.Name = "ckPdpa"
        Me.ckPdpa.Size = New System.Drawing.Size(157, 17)
        Me.ckPdpa.TabIndex = 478
        Me.ckPdpa.Text = "ไม่แสดงชื่อพนักงาน (PDPA)"
        Me.ckPdpa.UseVisualStyleBackColor = False
        Me.ckPdpa.Visible = False
        '
        'GroupBox26
        '
        Me.GroupBox26.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox26.Controls.Add(Me.Label26)
        Me.GroupBox26.Controls.Add(Me.lblNum)
        Me.GroupBox26.Controls.Add(Me.Button11)
        Me.GroupBox26.Controls.Add(Me.Button10)
        Me.GroupBox26.Location = New System.Drawing.Point(48, 615)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(305, 44)
        Me.GroupBox26.TabIndex = 477
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "เงื่อนไขWorkplaze"
        Me.GroupBox26.Visible = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(4, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 16)
        Me.Label26.TabIndex = 477
        Me.Label26.Text = "ครั้งที่"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNum
        '
        Me.lblNum.Enabled = False
        Me.lblNum.Location = New System.Drawing.Point(47, 16)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(40, 20)
        Me.lblNum.TabIndex = 476
        '
        'Button11
        '
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button11.Location = New System.Drawing.Point(221, 13)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(56, 24)
        Me.Button11.TabIndex = 475
        Me.Button11.Text = "ลบเอกสาร"
        Me.Button11.Visible = False
        '
        'Button10
        '
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button10.Location = New System.Drawing.Point(112, 13)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(96, 24)
        Me.Button10.TabIndex = 474
        Me.Button10.Text = "ส่งเอกสาร"
        '
        'GroupBox25
        '
        Me.GroupBox25.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox25.Controls.Add(Me.CO3)
        Me.GroupBox25.Controls.Add(Me.CO2)
        Me.GroupBox25.Controls.Add(Me.CO1)
        Me.GroupBox25.Location = New System.Drawing.Point(376, 556)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(144, 82)
        Me.GroupBox25.TabIndex = 476
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "ประเภทโอที"
        Me.GroupBox25.Visible = False
        '
        'CO3
        '
        Me.CO3.AutoSize = True
        Me.CO3.Checked = True
        Me.CO3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CO3.Location = New System.Drawing.Point(8, 58)
        Me.CO3.Name = "CO3"
        Me.CO3.Size = New System.Drawing.Size(98, 17)
        Me.CO3.TabIndex = 2
        Me.CO3.Text = "โอทีหลังเลิกงาน"
        '
        'CO2
        '
        Me.CO2.AutoSize = True
        Me.CO2.Checked = True
        Me.CO2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CO2.Location = New System.Drawing.Point(8, 36)
        Me.CO2.Name = "CO2"
        Me.CO2.Size = New System.Drawing.Size(83, 17)
        Me.CO2.TabIndex = 1
        Me.CO2.Text = "โอทีพักเที่ยง"
        '
        'CO1
        '
        Me.CO1.AutoSize = True
        Me.CO1.Checked = True
        Me.CO1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CO1.Location = New System.Drawing.Point(8, 16)
        Me.CO1.Name = "CO1"
        Me.CO1.Size = New System.Drawing.Size(101, 17)
        Me.CO1.TabIndex = 0
        Me.CO1.Text = "โอทีก่อนเริ่มงาน"
        '
        'GroupBox24
        '
        Me.GroupBox24.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox24.Controls.Add(Me.LL4)
        Me.GroupBox24.Controls.Add(Me.LL7)
        Me.GroupBox24.Controls.Add(Me.LL2)
        Me.GroupBox24.Controls.Add(Me.LL6)
        Me.GroupBox24.Controls.Add(Me.LL3)
        Me.GroupBox24.Controls.Add(Me.LL1)
        Me.GroupBox24.Controls.Add(Me.LL5)
        Me.GroupBox24.Controls.Add(Me.CKH7)
        Me.GroupBox24.Controls.Add(Me.CKH6)
        Me.GroupBox24.Controls.Add(Me.CKH5)
        Me.GroupBox24.Controls.Add(Me.CKH4)
        Me.GroupBox24.Controls.Add(Me.CKH3)
        Me.GroupBox24.Controls.Add(Me.CKH2)
        Me.GroupBox24.Controls.Add(Me.CKH1)
        Me.GroupBox24.Location = New System.Drawing.Point(850, 131)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(288, 50)
        Me.GroupBox24.TabIndex = 475
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "แสดง"
        Me.GroupBox24.Visible = False
        '
        'LL4
        '
        Me.LL4.AutoSize = True
        Me.LL4.Location = New System.Drawing.Point(136, 11)
        Me.LL4.Name = "LL4"
        Me.LL4.Size = New System.Drawing.Size(21, 13)
        Me.LL4.TabIndex = 3
        Me.LL4.Tag = "พุธ"
        Me.LL4.Text = "พุธ"
        Me.LL4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LL7
        '
        Me.LL7.AutoSize = True
        Me.LL7.Location = New System.Drawing.Point(252, 11)
        Me.LL7.Name = "LL7"
        Me.LL7.Size = New System.Drawing.Size(29, 13)
        Me.LL7.TabIndex = 6
        Me.LL7.Tag = "เสาร์"
        Me.LL7.Text = "เสาร์"
        Me.LL7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LL2
        '
        Me.LL2.AutoSize = True
        Me.LL2.Location = New System.Drawing.Point(55, 11)
        Me.LL2.Name = "LL2"
        Me.LL2.Size = New System.Drawing.Size(34, 13)
        Me.LL2.TabIndex = 1
        Me.LL2.Tag = "จันทร์"
        Me.LL2.Text = "จันทร์"
        Me.LL2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LL6
        '
        Me.LL6.AutoSize = True
        Me.LL6.Location = New System.Drawing.Point(215, 11)
        Me.LL6.Name = "LL6"
        Me.LL6.Size = New System.Drawing.Size(28, 13)
        Me.LL6.TabIndex = 5
        Me.LL6.Tag = "ศุกร์"
        Me.LL6.Text = "ศุกร์"
        Me.LL6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LL3
        '
        Me.LL3.AutoSize = True
        Me.LL3.Location = New System.Drawing.Point(95, 11)
        Me.LL3.Name = "LL3"
        Me.LL3.Size = New System.Drawing.Size(36, 13)
        Me.LL3.TabIndex = 2
        Me.LL3.Tag = "อังคาร"
        Me.LL3.Text = "อังคาร"
        Me.LL3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LL1
        '
        Me.LL1.AutoSize = True
        Me.LL1.Location = New System.Drawing.Point(11, 11)
        Me.LL1.Name = "LL1"
        Me.LL1.Size = New System.Drawing.Size(39, 13)
        Me.LL1.TabIndex = 7
        Me.LL1.Tag = "อาทิตย์"
        Me.LL1.Text = "อาทิตย์"
        Me.LL1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LL5
        '
        Me.LL5.AutoSize = True
        Me.LL5.Location = New System.Drawing.Point(166, 11)
        Me.LL5.Name = "LL5"
        Me.LL5.Size = New System.Drawing.Size(49, 13)
        Me.LL5.TabIndex = 4
        Me.LL5.Tag = "พฤหัสบดี"
        Me.LL5.Text = "พฤหัสบดี"
        Me.LL5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CKH7
        '
        Me.CKH7.Checked = True
        Me.CKH7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKH7.Location = New System.Drawing.Point(245, 24)
        Me.CKH7.Name = "CKH7"
        Me.CKH7.Size = New System.Drawing.Size(20, 24)
        Me.CKH7.TabIndex = 21
        '
        'CKH6
        '
        Me.CKH6.Checked = True
        Me.CKH6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKH6.Location = New System.Drawing.Point(205, 24)
        Me.CKH6.Name = "CKH6"
        Me.CKH6.Size = New System.Drawing.Size(32, 24)
        Me.CKH6.TabIndex = 20
        '
        'CKH5
        '
        Me.CKH5.Checked = True
        Me.CKH5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKH5.Location = New System.Drawing.Point(166, 24)
        Me.CKH5.Name = "CKH5"
        Me.CKH5.Size = New System.Drawing.Size(32, 24)
        Me.CKH5.TabIndex = 19
        '
        'CKH4
        '
        Me.CKH4.Checked = True
        Me.CKH4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKH4.Location = New System.Drawing.Point(128, 24)
        Me.CKH4.Name = "CKH4"
        Me.CKH4.Size = New System.Drawing.Size(32, 24)
        Me.CKH4.TabIndex = 18
        '
        'CKH3
        '
        Me.CKH3.Checked = True
        Me.CKH3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKH3.Location = New System.Drawing.Point(90, 24)
        Me.CKH3.Name = "CKH3"
        Me.CKH3.Size = New System.Drawing.Size(32, 24)
        Me.CKH3.TabIndex = 17
        '
        'CKH2
        '
        Me.CKH2.Checked = True
        Me.CKH2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKH2.Location = New System.Drawing.Point(52, 24)
        Me.CKH2.Name = "CKH2"
        Me.CKH2.Size = New System.Drawing.Size(32, 24)
        Me.CKH2.TabIndex = 16
        '
        'CKH1
        '
        Me.CKH1.Checked = True
        Me.CKH1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKH1.Location = New System.Drawing.Point(16, 24)
        Me.CKH1.Name = "CKH1"
        Me.CKH1.Size = New System.Drawing.Size(32, 24)
        Me.CKH1.TabIndex = 15
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox23.Controls.Add(Me.RL4)
        Me.GroupBox23.Controls.Add(Me.RL1)
        Me.GroupBox23.Controls.Add(Me.RL3)
        Me.GroupBox23.Controls.Add(Me.RL2)
        Me.GroupBox23.Location = New System.Drawing.Point(731, 320)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(79, 76)
        Me.GroupBox23.TabIndex = 474
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Visible = False
        '
        'RL4
        '
        Me.RL4.Location = New System.Drawing.Point(6, 56)
        Me.RL4.Name = "RL4"
        Me.RL4.Size = New System.Drawing.Size(101, 15)
        Me.RL4.TabIndex = 3
        Me.RL4.Text = "ครึ่งวันหลัง"
        '
        'RL1
        '
        Me.RL1.Location = New System.Drawing.Point(6, 8)
        Me.RL1.Name = "RL1"
        Me.RL1.Size = New System.Drawing.Size(101, 16)
        Me.RL1.TabIndex = 0
        Me.RL1.Text = "เต็มวัน"
        '
        'RL3
        '
        Me.RL3.Location = New System.Drawing.Point(6, 38)
        Me.RL3.Name = "RL3"
        Me.RL3.Size = New System.Drawing.Size(101, 18)
        Me.RL3.TabIndex = 2
        Me.RL3.Text = "ครึ่งแรก"
        '
        'RL2
        '
        Me.RL2.Location = New System.Drawing.Point(6, 18)
        Me.RL2.Name = "RL2"
        Me.RL2.Size = New System.Drawing.Size(101, 25)
        Me.RL2.TabIndex = 1
        Me.RL2.Text = "ช่วงเวลา"
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(616, 367)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(96, 24)
        Me.Button9.TabIndex = 473
        Me.Button9.Text = "ตั้งค่ารายงาน"
        Me.Button9.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.MccShift)
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.TextBox3)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 328)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(304, 40)
        Me.GroupBox7.TabIndex = 430
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Visible = False
        '
        'MccShift
        '
        Me.MccShift.BackColor = System.Drawing.SystemColors.Window
        Me.MccShift.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout24.LayoutString = resources.GetString("GridEXLayout24.LayoutString")
        Me.MccShift.DesignTimeLayout = GridEXLayout24
        Me.MccShift.DisplayMember = "Shift_Code"
        Me.MccShift.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MccShift.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.MccShift.Location = New System.Drawing.Point(88, 14)
        Me.MccShift.Name = "MccShift"
        Me.MccShift.Size = New System.Drawing.Size(64, 20)
        Me.MccShift.TabIndex = 428
        Me.MccShift.ValueMember = "P_ID"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(12, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 429
        Me.Label13.Text = "กะงาน"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(160, 14)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(136, 20)
        Me.TextBox3.TabIndex = 430
        Me.ToolTip1.SetToolTip(Me.TextBox3, "ใส่กะงาน ตัวอย่าง   '01','15','02'")
        Me.TextBox3.Visible = False
        '
        'Button8
        '
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(616, 471)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(71, 24)
        Me.Button8.TabIndex = 471
        Me.Button8.Text = "ตั้งค่ารายงาน"
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox21.Controls.Add(Me.CalendarCombo4)
        Me.GroupBox21.Location = New System.Drawing.Point(209, 421)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(159, 42)
        Me.GroupBox21.TabIndex = 469
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "เลือกวันที่ส่งคืน"
        Me.GroupBox21.Visible = False
        '
        'CalendarCombo4
        '
        Me.CalendarCombo4.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.CalendarCombo4.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo4.DropDownCalendar.Name = ""
        Me.CalendarCombo4.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo4.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo4.Location = New System.Drawing.Point(16, 16)
        Me.CalendarCombo4.Name = "CalendarCombo4"
        Me.CalendarCombo4.Size = New System.Drawing.Size(128, 20)
        Me.CalendarCombo4.TabIndex = 0
        Me.CalendarCombo4.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox20.Controls.Add(Me.st4)
        Me.GroupBox20.Controls.Add(Me.st3)
        Me.GroupBox20.Controls.Add(Me.St2)
        Me.GroupBox20.Controls.Add(Me.st1)
        Me.GroupBox20.Location = New System.Drawing.Point(3, 509)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(233, 31)
        Me.GroupBox20.TabIndex = 468
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "การคิดเงินสำหรับรายเดือน"
        Me.GroupBox20.Visible = False
        '
        'st4
        '
        Me.st4.Location = New System.Drawing.Point(232, 9)
        Me.st4.Name = "st4"
        Me.st4.Size = New System.Drawing.Size(87, 18)
        Me.st4.TabIndex = 6
        Me.st4.Visible = False
        '
        'st3
        '
        Me.st3.Location = New System.Drawing.Point(144, 11)
        Me.st3.Name = "st3"
        Me.st3.Size = New System.Drawing.Size(87, 18)
        Me.st3.TabIndex = 5
        Me.st3.Text = "ครึ่งเดือน"
        '
        'St2
        '
        Me.St2.Checked = True
        Me.St2.Location = New System.Drawing.Point(75, 11)
        Me.St2.Name = "St2"
        Me.St2.Size = New System.Drawing.Size(63, 18)
        Me.St2.TabIndex = 4
        Me.St2.TabStop = True
        Me.St2.Text = "เดือน"
        '
        'st1
        '
        Me.st1.Location = New System.Drawing.Point(6, 11)
        Me.st1.Name = "st1"
        Me.st1.Size = New System.Drawing.Size(63, 18)
        Me.st1.TabIndex = 3
        Me.st1.Text = "ต่อวัน"
        '
        'CmJobOT
        '
        Me.CmJobOT.BackColor = System.Drawing.SystemColors.Window
        Me.CmJobOT.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout35.LayoutString = resources.GetString("GridEXLayout35.LayoutString")
        Me.CmJobOT.DesignTimeLayout = GridEXLayout35
        Me.CmJobOT.DisplayMember = "Job_Name"
        Me.CmJobOT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmJobOT.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.CmJobOT.Location = New System.Drawing.Point(438, 395)
        Me.CmJobOT.Name = "CmJobOT"
        Me.CmJobOT.Size = New System.Drawing.Size(218, 20)
        Me.CmJobOT.TabIndex = 467
        Me.CmJobOT.ValueMember = "ID_JobOT"
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(616, 447)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(96, 24)
        Me.Button7.TabIndex = 466
        Me.Button7.Text = "ตั้งค่ารายงาน"
        '
        'CheckBox11
        '
        Me.CheckBox11.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox11.Location = New System.Drawing.Point(344, 539)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(152, 24)
        Me.CheckBox11.TabIndex = 465
        Me.CheckBox11.Text = "แสดงพนักงานทั้งหมด"
        Me.CheckBox11.UseVisualStyleBackColor = False
        Me.CheckBox11.Visible = False
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox19.Controls.Add(Me.Label25)
        Me.GroupBox19.Controls.Add(Me.Z4)
        Me.GroupBox19.Controls.Add(Me.Label24)
        Me.GroupBox19.Controls.Add(Me.Z3)
        Me.GroupBox19.Controls.Add(Me.Label23)
        Me.GroupBox19.Controls.Add(Me.Z2)
        Me.GroupBox19.Controls.Add(Me.Label22)
        Me.GroupBox19.Controls.Add(Me.Z1)
        Me.GroupBox19.Location = New System.Drawing.Point(43, 328)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(221, 108)
        Me.GroupBox19.TabIndex = 464
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Visible = False
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(9, 87)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 16)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "วันที่"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Z4
        '
        Me.Z4.Location = New System.Drawing.Point(86, 83)
        Me.Z4.Name = "Z4"
        Me.Z4.Size = New System.Drawing.Size(119, 20)
        Me.Z4.TabIndex = 46
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(9, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 16)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "ตรวจสอบโดย"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Z3
        '
        Me.Z3.Location = New System.Drawing.Point(86, 60)
        Me.Z3.Name = "Z3"
        Me.Z3.Size = New System.Drawing.Size(119, 20)
        Me.Z3.TabIndex = 44
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(9, 40)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 16)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "วันที่"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Z2
        '
        Me.Z2.Location = New System.Drawing.Point(86, 36)
        Me.Z2.Name = "Z2"
        Me.Z2.Size = New System.Drawing.Size(119, 20)
        Me.Z2.TabIndex = 42
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(9, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(72, 16)
        Me.Label22.TabIndex = 41
        Me.Label22.Text = "บันทึกโดย"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Z1
        '
        Me.Z1.Location = New System.Drawing.Point(86, 13)
        Me.Z1.Name = "Z1"
        Me.Z1.Size = New System.Drawing.Size(119, 20)
        Me.Z1.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(7, 515)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(97, 13)
        Me.Label21.TabIndex = 462
        Me.Label21.Text = "เลือกประเภทการลา"
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox14.Controls.Add(Me.CalendarCombo1)
        Me.GroupBox14.Controls.Add(Me.CalendarCombo2)
        Me.GroupBox14.Location = New System.Drawing.Point(421, 472)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(304, 48)
        Me.GroupBox14.TabIndex = 452
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "เลือกวันที่เริ่มยอดสะสม"
        Me.GroupBox14.Visible = False
        '
        'CalendarCombo1
        '
        Me.CalendarCombo1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.CalendarCombo1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo1.DropDownCalendar.Name = ""
        Me.CalendarCombo1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo1.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo1.Location = New System.Drawing.Point(159, 16)
        Me.CalendarCombo1.Name = "CalendarCombo1"
        Me.CalendarCombo1.Size = New System.Drawing.Size(128, 20)
        Me.CalendarCombo1.TabIndex = 1
        Me.CalendarCombo1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.CalendarCombo1.Visible = False
        '
        'CalendarCombo2
        '
        Me.CalendarCombo2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.CalendarCombo2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo2.DropDownCalendar.Name = ""
        Me.CalendarCombo2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo2.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo2.Location = New System.Drawing.Point(16, 16)
        Me.CalendarCombo2.Name = "CalendarCombo2"
        Me.CalendarCombo2.Size = New System.Drawing.Size(128, 20)
        Me.CalendarCombo2.TabIndex = 0
        Me.CalendarCombo2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'CheckBox7
        '
        Me.CheckBox7.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Location = New System.Drawing.Point(80, 566)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(61, 15)
        Me.CheckBox7.TabIndex = 1
        Me.CheckBox7.Text = "หลัง"
        Me.CheckBox7.UseVisualStyleBackColor = False
        '
        'CheckBox8
        '
        Me.CheckBox8.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Location = New System.Drawing.Point(8, 566)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(64, 15)
        Me.CheckBox8.TabIndex = 0
        Me.CheckBox8.Text = "ก่อน"
        Me.CheckBox8.UseVisualStyleBackColor = False
        '
        'CheckBox6
        '
        Me.CheckBox6.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox6.Location = New System.Drawing.Point(560, 320)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(152, 24)
        Me.CheckBox6.TabIndex = 461
        Me.CheckBox6.Text = "ขึ้นหน้าใหม่รหัสพนักงาน"
        Me.CheckBox6.UseVisualStyleBackColor = False
        Me.CheckBox6.Visible = False
        '
        'bbM
        '
        Me.bbM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bbM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bbM.Location = New System.Drawing.Point(616, 424)
        Me.bbM.Name = "bbM"
        Me.bbM.Size = New System.Drawing.Size(96, 24)
        Me.bbM.TabIndex = 460
        Me.bbM.Text = "ตั้งค่ารายงาน"
        Me.bbM.Visible = False
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox18.Controls.Add(Me.txtckOTALL)
        Me.GroupBox18.Location = New System.Drawing.Point(456, 231)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(88, 40)
        Me.GroupBox18.TabIndex = 459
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
        Me.GroupBox6.Controls.Add(Me.CheckBox2)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.ccbYear)
        Me.GroupBox6.Location = New System.Drawing.Point(328, 480)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(304, 40)
        Me.GroupBox6.TabIndex = 37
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
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(128, 16)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(136, 16)
        Me.CheckBox2.TabIndex = 33
        Me.CheckBox2.Text = "แสดงแบบฐานวันทำงาน"
        Me.CheckBox2.Visible = False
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
        Me.ccbYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Yearly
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
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox17.Controls.Add(Me.CheckBox3)
        Me.GroupBox17.Controls.Add(Me.CheckBox4)
        Me.GroupBox17.Location = New System.Drawing.Point(176, 256)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(144, 40)
        Me.GroupBox17.TabIndex = 457
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "ประเภทการคิดเงิน"
        Me.GroupBox17.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Location = New System.Drawing.Point(80, 16)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(54, 24)
        Me.CheckBox3.TabIndex = 1
        Me.CheckBox3.Text = "หักเงิน"
        '
        'CheckBox4
        '
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(8, 16)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(64, 24)
        Me.CheckBox4.TabIndex = 0
        Me.CheckBox4.Text = "ไม่หักเงิน"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(152, 168)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(72, 40)
        Me.CheckBox1.TabIndex = 456
        Me.CheckBox1.Text = "พิเศษ"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox16.Controls.Add(Me.MultiColumnCombo1)
        Me.GroupBox16.Controls.Add(Me.RadioButton6)
        Me.GroupBox16.Controls.Add(Me.RadioButton5)
        Me.GroupBox16.Location = New System.Drawing.Point(264, 232)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(280, 43)
        Me.GroupBox16.TabIndex = 455
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "เลือกรูปแบบรายงาน"
        Me.GroupBox16.Visible = False
        '
        'MultiColumnCombo1
        '
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout40.LayoutString = resources.GetString("GridEXLayout40.LayoutString")
        Me.MultiColumnCombo1.DesignTimeLayout = GridEXLayout40
        Me.MultiColumnCombo1.DisplayMember = "M_Name"
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(192, 16)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(80, 20)
        Me.MultiColumnCombo1.TabIndex = 5
        Me.MultiColumnCombo1.ValueMember = "ID"
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(105, 16)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(88, 17)
        Me.RadioButton6.TabIndex = 4
        Me.RadioButton6.Text = "แสดงเฉพาะ"
        '
        'RadioButton5
        '
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(16, 16)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(96, 17)
        Me.RadioButton5.TabIndex = 3
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "แสดงสะสม"
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(616, 392)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 24)
        Me.Button5.TabIndex = 454
        Me.Button5.Text = "ตั้งค่ารายงาน"
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox15.Controls.Add(Me.CheckBox9)
        Me.GroupBox15.Controls.Add(Me.ckL3)
        Me.GroupBox15.Controls.Add(Me.ckL2)
        Me.GroupBox15.Controls.Add(Me.ckL1)
        Me.GroupBox15.Location = New System.Drawing.Point(528, 504)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(184, 40)
        Me.GroupBox15.TabIndex = 453
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "สถานะใบลา"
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
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(131, 174)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 40)
        Me.Button4.TabIndex = 451
        Me.Button4.Text = "คำนวนผลวินัย"
        Me.Button4.Visible = False
        '
        'txtCh
        '
        Me.txtCh.Location = New System.Drawing.Point(504, 552)
        Me.txtCh.Name = "txtCh"
        Me.txtCh.Size = New System.Drawing.Size(208, 20)
        Me.txtCh.TabIndex = 448
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.MccMonthI1)
        Me.GroupBox13.Controls.Add(Me.ccI1)
        Me.GroupBox13.Controls.Add(Me.cbI1)
        Me.GroupBox13.Location = New System.Drawing.Point(344, 342)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(261, 48)
        Me.GroupBox13.TabIndex = 447
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "เลือกโอทีตกเบิก"
        Me.GroupBox13.Visible = False
        '
        'MccMonthI1
        '
        Me.MccMonthI1.BackColor = System.Drawing.SystemColors.Window
        Me.MccMonthI1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout41.LayoutString = resources.GetString("GridEXLayout41.LayoutString")
        Me.MccMonthI1.DesignTimeLayout = GridEXLayout41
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
        Me.ccI1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Yearly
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
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.TimeOut1)
        Me.GroupBox12.Controls.Add(Me.TimeOut2)
        Me.GroupBox12.Controls.Add(Me.Label19)
        Me.GroupBox12.Controls.Add(Me.mcc_StatusInout)
        Me.GroupBox12.Location = New System.Drawing.Point(336, 233)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(208, 45)
        Me.GroupBox12.TabIndex = 446
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Visible = False
        '
        'TimeOut1
        '
        Me.TimeOut1.Location = New System.Drawing.Point(88, 14)
        Me.TimeOut1.Mask = "##:##"
        Me.TimeOut1.Name = "TimeOut1"
        Me.TimeOut1.Size = New System.Drawing.Size(40, 20)
        Me.TimeOut1.TabIndex = 447
        Me.TimeOut1.Text = "  :  "
        Me.TimeOut1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimeOut2
        '
        Me.TimeOut2.Location = New System.Drawing.Point(136, 14)
        Me.TimeOut2.Mask = "##:##"
        Me.TimeOut2.Name = "TimeOut2"
        Me.TimeOut2.Size = New System.Drawing.Size(40, 20)
        Me.TimeOut2.TabIndex = 448
        Me.TimeOut2.Text = "  :  "
        Me.TimeOut2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(8, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 20)
        Me.Label19.TabIndex = 449
        Me.Label19.Text = "สถานะ"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mcc_StatusInout
        '
        Me.mcc_StatusInout.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_StatusInout.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout42.LayoutString = resources.GetString("GridEXLayout42.LayoutString")
        Me.mcc_StatusInout.DesignTimeLayout = GridEXLayout42
        Me.mcc_StatusInout.DisplayMember = "DetailT"
        Me.mcc_StatusInout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_StatusInout.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_StatusInout.Location = New System.Drawing.Point(64, 16)
        Me.mcc_StatusInout.Name = "mcc_StatusInout"
        Me.mcc_StatusInout.Size = New System.Drawing.Size(128, 20)
        Me.mcc_StatusInout.TabIndex = 448
        Me.mcc_StatusInout.ValueMember = "ID_SInout"
        '
        'ckotNor
        '
        Me.ckotNor.BackColor = System.Drawing.Color.Transparent
        Me.ckotNor.Location = New System.Drawing.Point(445, 240)
        Me.ckotNor.Name = "ckotNor"
        Me.ckotNor.Size = New System.Drawing.Size(107, 32)
        Me.ckotNor.TabIndex = 445
        Me.ckotNor.Text = "แสดงที่ไม่ทำโอที"
        Me.ckotNor.UseVisualStyleBackColor = False
        Me.ckotNor.Visible = False
        '
        'ckShowOT
        '
        Me.ckShowOT.BackColor = System.Drawing.Color.Transparent
        Me.ckShowOT.Location = New System.Drawing.Point(336, 240)
        Me.ckShowOT.Name = "ckShowOT"
        Me.ckShowOT.Size = New System.Drawing.Size(88, 32)
        Me.ckShowOT.TabIndex = 443
        Me.ckShowOT.Text = "แสดงเฉพาะที่มีโอที"
        Me.ckShowOT.UseVisualStyleBackColor = False
        Me.ckShowOT.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(328, 248)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 13)
        Me.Label18.TabIndex = 442
        Me.Label18.Text = "หัวข้อ"
        Me.Label18.Visible = False
        '
        'mccS_Nmemo
        '
        Me.mccS_Nmemo.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Nmemo.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout36.LayoutString = resources.GetString("GridEXLayout36.LayoutString")
        Me.mccS_Nmemo.DesignTimeLayout = GridEXLayout36
        Me.mccS_Nmemo.DisplayMember = "NameMemo"
        Me.mccS_Nmemo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Nmemo.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccS_Nmemo.Location = New System.Drawing.Point(376, 248)
        Me.mccS_Nmemo.Name = "mccS_Nmemo"
        Me.mccS_Nmemo.Size = New System.Drawing.Size(160, 20)
        Me.mccS_Nmemo.TabIndex = 441
        Me.mccS_Nmemo.ValueMember = "SaveMemoID"
        Me.mccS_Nmemo.Visible = False
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.Label17)
        Me.GroupBox10.Controls.Add(Me.TextBox2)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 240)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(136, 40)
        Me.GroupBox10.TabIndex = 440
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "ขาดงานมากกว่า"
        Me.GroupBox10.Visible = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(96, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 16)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "วัน"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(64, 15)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(32, 20)
        Me.TextBox2.TabIndex = 0
        Me.TextBox2.Text = "3"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.TextBox1)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Location = New System.Drawing.Point(152, 569)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(208, 40)
        Me.GroupBox8.TabIndex = 437
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "เลือก"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(152, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 16)
        Me.Label16.TabIndex = 439
        Me.Label16.Text = "นาที"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(104, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 20)
        Me.TextBox1.TabIndex = 436
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(11, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 16)
        Me.Label15.TabIndex = 438
        Me.Label15.Text = "สาย>="
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(416, 352)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 435
        Me.Label14.Text = "เลือกรายการ"
        '
        'mmcSelec
        '
        Me.mmcSelec.BackColor = System.Drawing.SystemColors.Window
        Me.mmcSelec.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout37.LayoutString = resources.GetString("GridEXLayout37.LayoutString")
        Me.mmcSelec.DesignTimeLayout = GridEXLayout37
        Me.mmcSelec.DisplayMember = "P_Name"
        Me.mmcSelec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mmcSelec.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mmcSelec.Location = New System.Drawing.Point(488, 352)
        Me.mmcSelec.Name = "mmcSelec"
        Me.mmcSelec.Size = New System.Drawing.Size(208, 20)
        Me.mmcSelec.TabIndex = 434
        Me.mmcSelec.ValueMember = "P_Value"
        '
        'gexEmptype
        '
        Me.gexEmptype.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexEmptype.BorderStyle = Janus.Windows.GridEX.BorderStyle.Sunken
        Me.gexEmptype.ColumnAutoResize = True
        Me.gexEmptype.ContextMenu = Me.ContextMenu1
        Me.gexEmptype.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gexEmptype.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexEmptype.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexEmptype.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexEmptype.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexEmptype.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout38.LayoutString = resources.GetString("GridEXLayout38.LayoutString")
        Me.gexEmptype.DesignTimeLayout = GridEXLayout38
        Me.gexEmptype.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexEmptype.EmptyRows = True
        Me.gexEmptype.FlatBorderColor = System.Drawing.Color.Aqua
        Me.gexEmptype.FlatBorderInHeaders = False
        Me.gexEmptype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexEmptype.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexEmptype.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gexEmptype.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexEmptype.GroupByBoxVisible = False
        Me.gexEmptype.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexEmptype.HasEditorsControlStyle = True
        Me.gexEmptype.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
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
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem7, Me.MenuItem5, Me.MenuItem2, Me.MenuItem3, Me.MenuItem9, Me.MenuItem8})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ลบเงือนไขบรรทัดที่เลือก"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "ลบเงื่อนไข(ทั้งหมด)"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "เก็บรูปแบบเงื่อนไข"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        Me.MenuItem3.Text = "ลบรูปแบบเงือนไขที่ตั้งค่าไว้"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 5
        Me.MenuItem9.Text = "-"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 6
        Me.MenuItem8.Text = "เก็บรูปแบบเงื่อนไข (บันทึกไฟล์ที่กำหนด) "
        '
        'gexTableL
        '
        Me.gexTableL.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexTableL.BorderStyle = Janus.Windows.GridEX.BorderStyle.Sunken
        Me.gexTableL.ColumnAutoResize = True
        Me.gexTableL.ContextMenu = Me.ContextMenu2
        Me.gexTableL.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gexTableL.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexTableL.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexTableL.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexTableL.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexTableL.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout23.LayoutString = resources.GetString("GridEXLayout23.LayoutString")
        Me.gexTableL.DesignTimeLayout = GridEXLayout23
        Me.gexTableL.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTableL.EmptyRows = True
        Me.gexTableL.FlatBorderColor = System.Drawing.Color.Aqua
        Me.gexTableL.FlatBorderInHeaders = False
        Me.gexTableL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTableL.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTableL.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gexTableL.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTableL.GroupByBoxVisible = False
        Me.gexTableL.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexTableL.HasEditorsControlStyle = True
        Me.gexTableL.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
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
        Me.ckEmp.Location = New System.Drawing.Point(176, 281)
        Me.ckEmp.Name = "ckEmp"
        Me.ckEmp.Size = New System.Drawing.Size(140, 17)
        Me.ckEmp.TabIndex = 431
        Me.ckEmp.Text = "ขึ้นหน้าใหม่รหัสพนักงาน"
        Me.ckEmp.UseVisualStyleBackColor = False
        '
        'mccDiligent
        '
        Me.mccDiligent.BackColor = System.Drawing.SystemColors.Window
        Me.mccDiligent.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.mccDiligent.DesignTimeLayout = GridEXLayout9
        Me.mccDiligent.DisplayMember = "P_Name"
        Me.mccDiligent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccDiligent.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccDiligent.Location = New System.Drawing.Point(328, 520)
        Me.mccDiligent.Name = "mccDiligent"
        Me.mccDiligent.Size = New System.Drawing.Size(208, 20)
        Me.mccDiligent.TabIndex = 427
        Me.mccDiligent.ValueMember = "ID"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(232, 552)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 13)
        Me.Label12.TabIndex = 426
        Me.Label12.Text = "เลือกข้อมูลเบี้ยขยัน"
        '
        'BttMemo
        '
        Me.BttMemo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BttMemo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BttMemo.Location = New System.Drawing.Point(384, 552)
        Me.BttMemo.Name = "BttMemo"
        Me.BttMemo.Size = New System.Drawing.Size(104, 24)
        Me.BttMemo.TabIndex = 424
        Me.BttMemo.Text = "หมายเหตุ"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtTimeBreak)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtTH)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtTDay)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 520)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 40)
        Me.GroupBox1.TabIndex = 423
        Me.GroupBox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(264, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "นาที"
        '
        'txtTimeBreak
        '
        Me.txtTimeBreak.Location = New System.Drawing.Point(232, 14)
        Me.txtTimeBreak.Name = "txtTimeBreak"
        Me.txtTimeBreak.Size = New System.Drawing.Size(24, 20)
        Me.txtTimeBreak.TabIndex = 5
        Me.txtTimeBreak.Text = "60"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(195, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "พัก"
        '
        'txtTH
        '
        Me.txtTH.Location = New System.Drawing.Point(160, 14)
        Me.txtTH.Name = "txtTH"
        Me.txtTH.Size = New System.Drawing.Size(32, 20)
        Me.txtTH.TabIndex = 3
        Me.txtTH.Text = "8"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(104, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "ชม.ทำงาน"
        '
        'txtTDay
        '
        Me.txtTDay.Location = New System.Drawing.Point(64, 13)
        Me.txtTDay.Name = "txtTDay"
        Me.txtTDay.Size = New System.Drawing.Size(32, 20)
        Me.txtTDay.TabIndex = 1
        Me.txtTDay.Text = "26"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "วันทำงาน"
        '
        'ccbSelect
        '
        Me.ccbSelect.BindableValue = New Date(2005, 2, 14, 0, 0, 0, 0)
        Me.ccbSelect.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbSelect.DropDownCalendar.Name = ""
        Me.ccbSelect.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbSelect.DropDownCalendar.TabIndex = 0
        Me.ccbSelect.Location = New System.Drawing.Point(400, 376)
        Me.ccbSelect.Name = "ccbSelect"
        Me.ccbSelect.Size = New System.Drawing.Size(136, 20)
        Me.ccbSelect.TabIndex = 422
        Me.ccbSelect.Value = New Date(2005, 2, 14, 0, 0, 0, 0)
        '
        'cry1
        '
        Me.cry1.Enabled = True
        Me.cry1.Location = New System.Drawing.Point(208, 232)
        Me.cry1.Name = "cry1"
        Me.cry1.OcxState = CType(resources.GetObject("cry1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.cry1.Size = New System.Drawing.Size(28, 28)
        Me.cry1.TabIndex = 421
        '
        'gexLoanDetail
        '
        Me.gexLoanDetail.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexLoanDetail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexLoanDetail.BorderStyle = Janus.Windows.GridEX.BorderStyle.Sunken
        Me.gexLoanDetail.ColumnAutoResize = True
        Me.gexLoanDetail.ContextMenu = Me.ContextMenu1
        Me.gexLoanDetail.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gexLoanDetail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexLoanDetail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexLoanDetail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexLoanDetail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexLoanDetail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout39.LayoutString = resources.GetString("GridEXLayout39.LayoutString")
        Me.gexLoanDetail.DesignTimeLayout = GridEXLayout39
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
        'txtReportName
        '
        Me.txtReportName.Location = New System.Drawing.Point(8, 376)
        Me.txtReportName.Name = "txtReportName"
        Me.txtReportName.Size = New System.Drawing.Size(320, 20)
        Me.txtReportName.TabIndex = 36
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
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.mccMonth1)
        Me.GroupBox4.Controls.Add(Me.ccmYear1)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.ccmPeriod1)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.mccMonth)
        Me.GroupBox4.Controls.Add(Me.ccmYear)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.ccmPeriod)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 408)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(304, 104)
        Me.GroupBox4.TabIndex = 31
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "เลือกเดือน / ปี"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(104, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "เดือน"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(32, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "ปี"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'mccMonth1
        '
        Me.mccMonth1.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout43.LayoutString = resources.GetString("GridEXLayout43.LayoutString")
        Me.mccMonth1.DesignTimeLayout = GridEXLayout43
        Me.mccMonth1.DisplayMember = "M_Name"
        Me.mccMonth1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccMonth1.Location = New System.Drawing.Point(104, 76)
        Me.mccMonth1.Name = "mccMonth1"
        Me.mccMonth1.Size = New System.Drawing.Size(112, 20)
        Me.mccMonth1.TabIndex = 39
        Me.mccMonth1.ValueMember = "ID"
        Me.mccMonth1.Visible = False
        '
        'ccmYear1
        '
        Me.ccmYear1.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear1.CustomFormat = "yyyy"
        Me.ccmYear1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Yearly
        Me.ccmYear1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear1.DropDownCalendar.Name = ""
        Me.ccmYear1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear1.DropDownCalendar.TabIndex = 0
        Me.ccmYear1.Location = New System.Drawing.Point(32, 76)
        Me.ccmYear1.Name = "ccmYear1"
        Me.ccmYear1.ShowDropDown = False
        Me.ccmYear1.ShowUpDown = True
        Me.ccmYear1.Size = New System.Drawing.Size(64, 20)
        Me.ccmYear1.TabIndex = 38
        Me.ccmYear1.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear1.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(216, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "งวด"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Visible = False
        '
        'ccmPeriod1
        '
        Me.ccmPeriod1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ccmPeriod1.Location = New System.Drawing.Point(224, 76)
        Me.ccmPeriod1.Name = "ccmPeriod1"
        Me.ccmPeriod1.Size = New System.Drawing.Size(72, 21)
        Me.ccmPeriod1.TabIndex = 43
        Me.ccmPeriod1.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(104, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "เดือน"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(32, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "ปี"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout44.LayoutString = resources.GetString("GridEXLayout44.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout44
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccMonth.Location = New System.Drawing.Point(104, 36)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(112, 20)
        Me.mccMonth.TabIndex = 2
        Me.mccMonth.ValueMember = "ID"
        '
        'ccmYear
        '
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Yearly
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.Location = New System.Drawing.Point(32, 35)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(64, 20)
        Me.ccmYear.TabIndex = 1
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(217, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "งวด"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'ccmPeriod
        '
        Me.ccmPeriod.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ccmPeriod.Location = New System.Drawing.Point(221, 36)
        Me.ccmPeriod.Name = "ccmPeriod"
        Me.ccmPeriod.Size = New System.Drawing.Size(72, 21)
        Me.ccmPeriod.TabIndex = 37
        Me.ccmPeriod.Visible = False
        '
        'ck_Detail
        '
        Me.ck_Detail.AutoSize = True
        Me.ck_Detail.BackColor = System.Drawing.Color.Transparent
        Me.ck_Detail.Checked = True
        Me.ck_Detail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ck_Detail.Location = New System.Drawing.Point(176, 302)
        Me.ck_Detail.Name = "ck_Detail"
        Me.ck_Detail.Size = New System.Drawing.Size(106, 17)
        Me.ck_Detail.TabIndex = 30
        Me.ck_Detail.Text = "แสดงรายละเอียด"
        Me.ck_Detail.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Controls.Add(Me.ccb2)
        Me.GroupBox2.Controls.Add(Me.ccb1)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.mcc_Shifttemplate)
        Me.GroupBox2.Location = New System.Drawing.Point(328, 408)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 61)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกช่วงวันที่"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(16, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(98, 13)
        Me.Label20.TabIndex = 461
        Me.Label20.Text = "เลือกแม่แบบกะงาน"
        Me.Label20.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(160, 8)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(128, 24)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "วันบันทึก"
        Me.RadioButton4.Visible = False
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(160, 32)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(128, 20)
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
        Me.ccb1.Location = New System.Drawing.Point(16, 32)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(128, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'RadioButton3
        '
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(16, 8)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(136, 24)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "วันเริ่มที่ลา"
        Me.RadioButton3.Visible = False
        '
        'mcc_Shifttemplate
        '
        Me.mcc_Shifttemplate.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Shifttemplate.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout45.LayoutString = resources.GetString("GridEXLayout45.LayoutString")
        Me.mcc_Shifttemplate.DesignTimeLayout = GridEXLayout45
        Me.mcc_Shifttemplate.DisplayMember = "Shifttemplate_Name"
        Me.mcc_Shifttemplate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Shifttemplate.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_Shifttemplate.Location = New System.Drawing.Point(160, 37)
        Me.mcc_Shifttemplate.Name = "mcc_Shifttemplate"
        Me.mcc_Shifttemplate.Size = New System.Drawing.Size(128, 20)
        Me.mcc_Shifttemplate.TabIndex = 460
        Me.mcc_Shifttemplate.TabStop = False
        Me.mcc_Shifttemplate.ValueMember = "ID_Shifttemplate"
        Me.mcc_Shifttemplate.Visible = False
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
        GridEXLayout46.LayoutString = resources.GetString("GridEXLayout46.LayoutString")
        Me.mcc_GroupReport.DesignTimeLayout = GridEXLayout46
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
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.S1)
        Me.GroupBox11.Controls.Add(Me.S3)
        Me.GroupBox11.Controls.Add(Me.S2)
        Me.GroupBox11.Controls.Add(Me.RadioButton1)
        Me.GroupBox11.Location = New System.Drawing.Point(336, 168)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(208, 96)
        Me.GroupBox11.TabIndex = 444
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Visible = False
        '
        'S1
        '
        Me.S1.Checked = True
        Me.S1.Location = New System.Drawing.Point(24, 8)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(176, 16)
        Me.S1.TabIndex = 0
        Me.S1.TabStop = True
        Me.S1.Text = "ตารางเวร ไม่เกิน 10 กะ"
        '
        'S3
        '
        Me.S3.Location = New System.Drawing.Point(24, 48)
        Me.S3.Name = "S3"
        Me.S3.Size = New System.Drawing.Size(176, 17)
        Me.S3.TabIndex = 2
        Me.S3.Text = "ใบสรุป"
        '
        'S2
        '
        Me.S2.Location = New System.Drawing.Point(24, 19)
        Me.S2.Name = "S2"
        Me.S2.Size = New System.Drawing.Size(184, 31)
        Me.S2.TabIndex = 1
        Me.S2.Text = "ตารางเวร เกิน 10  กะ"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(24, 62)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(192, 38)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ตารางเวร ไม่เกิน 10 กะ แสดงเวลากะงาน"
        '
        'CheckBox5
        '
        Me.CheckBox5.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Location = New System.Drawing.Point(144, 230)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(240, 32)
        Me.CheckBox5.TabIndex = 458
        Me.CheckBox5.Text = "คนที่มารูดบัตร"
        Me.CheckBox5.UseVisualStyleBackColor = False
        Me.CheckBox5.Visible = False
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
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox22.Controls.Add(Me.skiCmjob2)
        Me.GroupBox22.Controls.Add(Me.skiCmjob1)
        Me.GroupBox22.Location = New System.Drawing.Point(8, 401)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(312, 47)
        Me.GroupBox22.TabIndex = 472
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "ช่วงรหัสงาน"
        Me.GroupBox22.Visible = False
        '
        'skiCmjob2
        '
        Me.skiCmjob2.BackColor = System.Drawing.SystemColors.Window
        Me.skiCmjob2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout47.LayoutString = resources.GetString("GridEXLayout47.LayoutString")
        Me.skiCmjob2.DesignTimeLayout = GridEXLayout47
        Me.skiCmjob2.DisplayMember = "BrachCode"
        Me.skiCmjob2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.skiCmjob2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.skiCmjob2.Location = New System.Drawing.Point(158, 14)
        Me.skiCmjob2.Name = "skiCmjob2"
        Me.skiCmjob2.Size = New System.Drawing.Size(145, 20)
        Me.skiCmjob2.TabIndex = 436
        Me.skiCmjob2.ValueMember = "P_ID"
        '
        'skiCmjob1
        '
        Me.skiCmjob1.BackColor = System.Drawing.SystemColors.Window
        Me.skiCmjob1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout48.LayoutString = resources.GetString("GridEXLayout48.LayoutString")
        Me.skiCmjob1.DesignTimeLayout = GridEXLayout48
        Me.skiCmjob1.DisplayMember = "BrachCode"
        Me.skiCmjob1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.skiCmjob1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.skiCmjob1.Location = New System.Drawing.Point(11, 14)
        Me.skiCmjob1.Name = "skiCmjob1"
        Me.skiCmjob1.Size = New System.Drawing.Size(145, 20)
        Me.skiCmjob1.TabIndex = 435
        Me.skiCmjob1.ValueMember = "P_ID"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 10
        Me.ToolTip1.ReshowDelay = 10
        Me.ToolTip1.ShowAlways = True
        '
        'ProgressBar_Wait1
        '
        Me.ProgressBar_Wait1.Location = New System.Drawing.Point(8, 23)
        Me.ProgressBar_Wait1.Name = "ProgressBar_Wait1"
        Me.ProgressBar_Wait1.Size = New System.Drawing.Size(352, 64)
        Me.ProgressBar_Wait1.TabIndex = 1
        Me.ProgressBar_Wait1.Text = "ProgressBar_Wait1"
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
        'FrmReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(731, 650)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดเงือนไขรายงาน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.gexEmptype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexTableL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexLoanDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
