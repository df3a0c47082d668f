Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSummer))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.CCmMonth = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.ccb_S2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccb_S1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button5 = New System.Windows.Forms.Button
        Me.ccMStop = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label40 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button8 = New System.Windows.Forms.Button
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
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.txN12 = New System.Windows.Forms.TextBox
        Me.Txt_12_12 = New System.Windows.Forms.TextBox
        Me.Txt_12_11 = New System.Windows.Forms.TextBox
        Me.Txt_12_10 = New System.Windows.Forms.TextBox
        Me.Txt_12_9 = New System.Windows.Forms.TextBox
        Me.Txt_12_8 = New System.Windows.Forms.TextBox
        Me.Txt_12_7 = New System.Windows.Forms.TextBox
        Me.Txt_12_6 = New System.Windows.Forms.TextBox
        Me.Txt_12_5 = New System.Windows.Forms.TextBox
        Me.Txt_12_4 = New System.Windows.Forms.TextBox
        Me.Txt_12_3 = New System.Windows.Forms.TextBox
        Me.Txt_12_2 = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Txt_12_1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT12_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT12_D1 = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.txN11 = New System.Windows.Forms.TextBox
        Me.Txt_11_12 = New System.Windows.Forms.TextBox
        Me.Txt_11_11 = New System.Windows.Forms.TextBox
        Me.Txt_11_10 = New System.Windows.Forms.TextBox
        Me.Txt_11_9 = New System.Windows.Forms.TextBox
        Me.Txt_11_8 = New System.Windows.Forms.TextBox
        Me.Txt_11_7 = New System.Windows.Forms.TextBox
        Me.Txt_11_6 = New System.Windows.Forms.TextBox
        Me.Txt_11_5 = New System.Windows.Forms.TextBox
        Me.Txt_11_4 = New System.Windows.Forms.TextBox
        Me.Txt_11_3 = New System.Windows.Forms.TextBox
        Me.Txt_11_2 = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Txt_11_1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT11_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT11_D1 = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.txN10 = New System.Windows.Forms.TextBox
        Me.Txt_1012 = New System.Windows.Forms.TextBox
        Me.Txt_1011 = New System.Windows.Forms.TextBox
        Me.Txt_1010 = New System.Windows.Forms.TextBox
        Me.Txt_109 = New System.Windows.Forms.TextBox
        Me.Txt_108 = New System.Windows.Forms.TextBox
        Me.Txt_107 = New System.Windows.Forms.TextBox
        Me.Txt_106 = New System.Windows.Forms.TextBox
        Me.Txt_105 = New System.Windows.Forms.TextBox
        Me.Txt_104 = New System.Windows.Forms.TextBox
        Me.Txt_103 = New System.Windows.Forms.TextBox
        Me.Txt_102 = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Txt_101 = New System.Windows.Forms.TextBox
        Me.txt_CutOT10_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT10_D1 = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RDStart = New System.Windows.Forms.RadioButton
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txN9 = New System.Windows.Forms.TextBox
        Me.txN8 = New System.Windows.Forms.TextBox
        Me.txN7 = New System.Windows.Forms.TextBox
        Me.txN6 = New System.Windows.Forms.TextBox
        Me.txN5 = New System.Windows.Forms.TextBox
        Me.txN4 = New System.Windows.Forms.TextBox
        Me.txN3 = New System.Windows.Forms.TextBox
        Me.txN2 = New System.Windows.Forms.TextBox
        Me.txN1 = New System.Windows.Forms.TextBox
        Me.M12 = New System.Windows.Forms.Label
        Me.Txt_912 = New System.Windows.Forms.TextBox
        Me.Txt_812 = New System.Windows.Forms.TextBox
        Me.Txt_712 = New System.Windows.Forms.TextBox
        Me.Txt_612 = New System.Windows.Forms.TextBox
        Me.Txt_512 = New System.Windows.Forms.TextBox
        Me.Txt_412 = New System.Windows.Forms.TextBox
        Me.Txt_312 = New System.Windows.Forms.TextBox
        Me.Txt_212 = New System.Windows.Forms.TextBox
        Me.Txt_112 = New System.Windows.Forms.TextBox
        Me.M11 = New System.Windows.Forms.Label
        Me.Txt_911 = New System.Windows.Forms.TextBox
        Me.Txt_811 = New System.Windows.Forms.TextBox
        Me.Txt_711 = New System.Windows.Forms.TextBox
        Me.Txt_611 = New System.Windows.Forms.TextBox
        Me.Txt_511 = New System.Windows.Forms.TextBox
        Me.Txt_411 = New System.Windows.Forms.TextBox
        Me.Txt_311 = New System.Windows.Forms.TextBox
        Me.Txt_211 = New System.Windows.Forms.TextBox
        Me.Txt_111 = New System.Windows.Forms.TextBox
        Me.M10 = New System.Windows.Forms.Label
        Me.Txt_910 = New System.Windows.Forms.TextBox
        Me.Txt_810 = New System.Windows.Forms.TextBox
        Me.Txt_710 = New System.Windows.Forms.TextBox
        Me.Txt_610 = New System.Windows.Forms.TextBox
        Me.Txt_510 = New System.Windows.Forms.TextBox
        Me.Txt_410 = New System.Windows.Forms.TextBox
        Me.Txt_310 = New System.Windows.Forms.TextBox
        Me.Txt_210 = New System.Windows.Forms.TextBox
        Me.Txt_110 = New System.Windows.Forms.TextBox
        Me.M9 = New System.Windows.Forms.Label
        Me.Txt_99 = New System.Windows.Forms.TextBox
        Me.Txt_89 = New System.Windows.Forms.TextBox
        Me.Txt_79 = New System.Windows.Forms.TextBox
        Me.Txt_69 = New System.Windows.Forms.TextBox
        Me.Txt_59 = New System.Windows.Forms.TextBox
        Me.Txt_49 = New System.Windows.Forms.TextBox
        Me.Txt_39 = New System.Windows.Forms.TextBox
        Me.Txt_29 = New System.Windows.Forms.TextBox
        Me.Txt_19 = New System.Windows.Forms.TextBox
        Me.M8 = New System.Windows.Forms.Label
        Me.Txt_98 = New System.Windows.Forms.TextBox
        Me.Txt_88 = New System.Windows.Forms.TextBox
        Me.Txt_78 = New System.Windows.Forms.TextBox
        Me.Txt_68 = New System.Windows.Forms.TextBox
        Me.Txt_58 = New System.Windows.Forms.TextBox
        Me.Txt_48 = New System.Windows.Forms.TextBox
        Me.Txt_38 = New System.Windows.Forms.TextBox
        Me.Txt_28 = New System.Windows.Forms.TextBox
        Me.Txt_18 = New System.Windows.Forms.TextBox
        Me.M7 = New System.Windows.Forms.Label
        Me.Txt_97 = New System.Windows.Forms.TextBox
        Me.Txt_87 = New System.Windows.Forms.TextBox
        Me.Txt_77 = New System.Windows.Forms.TextBox
        Me.Txt_67 = New System.Windows.Forms.TextBox
        Me.Txt_57 = New System.Windows.Forms.TextBox
        Me.Txt_47 = New System.Windows.Forms.TextBox
        Me.Txt_37 = New System.Windows.Forms.TextBox
        Me.Txt_27 = New System.Windows.Forms.TextBox
        Me.Txt_17 = New System.Windows.Forms.TextBox
        Me.M6 = New System.Windows.Forms.Label
        Me.Txt_96 = New System.Windows.Forms.TextBox
        Me.Txt_86 = New System.Windows.Forms.TextBox
        Me.Txt_76 = New System.Windows.Forms.TextBox
        Me.Txt_66 = New System.Windows.Forms.TextBox
        Me.Txt_56 = New System.Windows.Forms.TextBox
        Me.Txt_46 = New System.Windows.Forms.TextBox
        Me.Txt_36 = New System.Windows.Forms.TextBox
        Me.Txt_26 = New System.Windows.Forms.TextBox
        Me.Txt_16 = New System.Windows.Forms.TextBox
        Me.M5 = New System.Windows.Forms.Label
        Me.Txt_95 = New System.Windows.Forms.TextBox
        Me.Txt_85 = New System.Windows.Forms.TextBox
        Me.Txt_75 = New System.Windows.Forms.TextBox
        Me.Txt_65 = New System.Windows.Forms.TextBox
        Me.Txt_55 = New System.Windows.Forms.TextBox
        Me.Txt_45 = New System.Windows.Forms.TextBox
        Me.Txt_35 = New System.Windows.Forms.TextBox
        Me.Txt_25 = New System.Windows.Forms.TextBox
        Me.Txt_15 = New System.Windows.Forms.TextBox
        Me.M4 = New System.Windows.Forms.Label
        Me.Txt_94 = New System.Windows.Forms.TextBox
        Me.Txt_84 = New System.Windows.Forms.TextBox
        Me.Txt_74 = New System.Windows.Forms.TextBox
        Me.Txt_64 = New System.Windows.Forms.TextBox
        Me.Txt_54 = New System.Windows.Forms.TextBox
        Me.Txt_44 = New System.Windows.Forms.TextBox
        Me.Txt_34 = New System.Windows.Forms.TextBox
        Me.Txt_24 = New System.Windows.Forms.TextBox
        Me.Txt_14 = New System.Windows.Forms.TextBox
        Me.M3 = New System.Windows.Forms.Label
        Me.Txt_93 = New System.Windows.Forms.TextBox
        Me.Txt_83 = New System.Windows.Forms.TextBox
        Me.Txt_73 = New System.Windows.Forms.TextBox
        Me.Txt_63 = New System.Windows.Forms.TextBox
        Me.Txt_53 = New System.Windows.Forms.TextBox
        Me.Txt_43 = New System.Windows.Forms.TextBox
        Me.Txt_33 = New System.Windows.Forms.TextBox
        Me.Txt_23 = New System.Windows.Forms.TextBox
        Me.Txt_13 = New System.Windows.Forms.TextBox
        Me.M2 = New System.Windows.Forms.Label
        Me.Txt_92 = New System.Windows.Forms.TextBox
        Me.Txt_82 = New System.Windows.Forms.TextBox
        Me.Txt_72 = New System.Windows.Forms.TextBox
        Me.Txt_62 = New System.Windows.Forms.TextBox
        Me.Txt_52 = New System.Windows.Forms.TextBox
        Me.Txt_42 = New System.Windows.Forms.TextBox
        Me.Txt_32 = New System.Windows.Forms.TextBox
        Me.Txt_22 = New System.Windows.Forms.TextBox
        Me.Txt_12 = New System.Windows.Forms.TextBox
        Me.M1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Txt_91 = New System.Windows.Forms.TextBox
        Me.txt_CutOT9_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT9_D1 = New System.Windows.Forms.TextBox
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.Txt_81 = New System.Windows.Forms.TextBox
        Me.Txt_71 = New System.Windows.Forms.TextBox
        Me.Txt_61 = New System.Windows.Forms.TextBox
        Me.Txt_51 = New System.Windows.Forms.TextBox
        Me.Txt_41 = New System.Windows.Forms.TextBox
        Me.Txt_31 = New System.Windows.Forms.TextBox
        Me.Txt_21 = New System.Windows.Forms.TextBox
        Me.Txt_11 = New System.Windows.Forms.TextBox
        Me.txt_CutOT8_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT7_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT6_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT5_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT4_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT8_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT7_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT6_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT5_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT4_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_D1 = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel4 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.Beltalio_3 = New System.Windows.Forms.TextBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Beltalio_2 = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Beltalio_1 = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_MFood = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_MD = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_DFood = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.tlbMenubar = New Tiger.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar1 = New NETXP.Controls.Bars.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.XpGradientPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.xgp1.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel3.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.XpGradientPanel4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Panel1)
        Me.XpGradientPanel1.Controls.Add(Me.tlbMenubar)
        Me.XpGradientPanel1.Controls.Add(Me.StatusBar1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(784, 512)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 435)
        Me.Panel1.TabIndex = 36
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 435)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 409)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "โอนสิทธิ์พักผ่อน"
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel2.Controls.Add(Me.Button5)
        Me.XpGradientPanel2.Controls.Add(Me.ccMStop)
        Me.XpGradientPanel2.Controls.Add(Me.TextBox2)
        Me.XpGradientPanel2.Controls.Add(Me.Label61)
        Me.XpGradientPanel2.Controls.Add(Me.Button4)
        Me.XpGradientPanel2.Controls.Add(Me.Label60)
        Me.XpGradientPanel2.Controls.Add(Me.Label19)
        Me.XpGradientPanel2.Controls.Add(Me.Button3)
        Me.XpGradientPanel2.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel2.Controls.Add(Me.Label8)
        Me.XpGradientPanel2.Controls.Add(Me.Button2)
        Me.XpGradientPanel2.Controls.Add(Me.xgp1)
        Me.XpGradientPanel2.Controls.Add(Me.xgp2)
        Me.XpGradientPanel2.Controls.Add(Me.Label40)
        Me.XpGradientPanel2.Controls.Add(Me.Button1)
        Me.XpGradientPanel2.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(776, 409)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ccmYear)
        Me.GroupBox4.Controls.Add(Me.CCmMonth)
        Me.GroupBox4.Location = New System.Drawing.Point(418, 69)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(254, 45)
        Me.GroupBox4.TabIndex = 51
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "เดือนที่จะคำนวนพักร้อน"
        Me.GroupBox4.Visible = False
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
        Me.ccmYear.Location = New System.Drawing.Point(88, 15)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(80, 20)
        Me.ccmYear.TabIndex = 4
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'CCmMonth
        '
        Me.CCmMonth.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CCmMonth.CustomFormat = "MMM"
        Me.CCmMonth.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'CCmMonth.DropDownCalendar
        '
        Me.CCmMonth.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CCmMonth.DropDownCalendar.Name = ""
        Me.CCmMonth.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CCmMonth.DropDownCalendar.TabIndex = 0
        Me.CCmMonth.Location = New System.Drawing.Point(168, 15)
        Me.CCmMonth.Name = "CCmMonth"
        Me.CCmMonth.ShowDropDown = False
        Me.CCmMonth.ShowUpDown = True
        Me.CCmMonth.Size = New System.Drawing.Size(80, 20)
        Me.CCmMonth.TabIndex = 5
        Me.CCmMonth.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.ccb_S2)
        Me.GroupBox2.Controls.Add(Me.ccb_S1)
        Me.GroupBox2.Location = New System.Drawing.Point(358, 174)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(256, 190)
        Me.GroupBox2.TabIndex = 50
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เงื่อนไขการประมวลผล"
        Me.GroupBox2.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(15, 116)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox4.TabIndex = 43
        Me.CheckBox4.Text = "พนักงานครบ 1 ปี"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(137, 141)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(112, 40)
        Me.Button6.TabIndex = 42
        Me.Button6.Text = "โอนสิทธิ์พักร้อน"
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(15, 141)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(112, 40)
        Me.Button7.TabIndex = 41
        Me.Button7.Text = "คำนวน"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(15, 91)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(167, 17)
        Me.CheckBox3.TabIndex = 5
        Me.CheckBox3.Text = "พนักงานปรับระดับ ระหว่างงวด"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(15, 68)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox2.TabIndex = 4
        Me.CheckBox2.Text = "พนักงานลาออก"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(15, 45)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "ครบทดลองงาน"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ccb_S2
        '
        Me.ccb_S2.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'ccb_S2.DropDownCalendar
        '
        Me.ccb_S2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_S2.DropDownCalendar.Name = ""
        Me.ccb_S2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_S2.DropDownCalendar.TabIndex = 0
        Me.ccb_S2.Location = New System.Drawing.Point(137, 19)
        Me.ccb_S2.Name = "ccb_S2"
        Me.ccb_S2.Size = New System.Drawing.Size(113, 20)
        Me.ccb_S2.TabIndex = 2
        Me.ccb_S2.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'ccb_S1
        '
        Me.ccb_S1.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'ccb_S1.DropDownCalendar
        '
        Me.ccb_S1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_S1.DropDownCalendar.Name = ""
        Me.ccb_S1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_S1.DropDownCalendar.TabIndex = 0
        Me.ccb_S1.Location = New System.Drawing.Point(15, 19)
        Me.ccb_S1.Name = "ccb_S1"
        Me.ccb_S1.Size = New System.Drawing.Size(116, 20)
        Me.ccb_S1.TabIndex = 1
        Me.ccb_S1.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(145, 380)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(112, 40)
        Me.Button5.TabIndex = 49
        Me.Button5.Text = "บันทึกการแก้ไขวันคืนพักร้อน"
        Me.Button5.Visible = False
        '
        'ccMStop
        '
        Me.ccMStop.BindableValue = New Date(2005, 6, 29, 0, 0, 0, 0)
        Me.ccMStop.CustomFormat = "yyyy"
        Me.ccMStop.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'ccMStop.DropDownCalendar
        '
        Me.ccMStop.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccMStop.DropDownCalendar.Name = ""
        Me.ccMStop.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccMStop.DropDownCalendar.TabIndex = 0
        Me.ccMStop.Location = New System.Drawing.Point(144, 175)
        Me.ccMStop.Name = "ccMStop"
        Me.ccMStop.Size = New System.Drawing.Size(112, 20)
        Me.ccMStop.TabIndex = 24
        Me.ccMStop.Value = New Date(2005, 6, 29, 0, 0, 0, 0)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(191, 198)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(65, 20)
        Me.TextBox2.TabIndex = 48
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(6, 198)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(179, 24)
        Me.Label61.TabIndex = 47
        Me.Label61.Text = "ปีลาสะสม(สำหรับลูกค้าที่ใช้กลางปี)"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(16, 267)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 40)
        Me.Button4.TabIndex = 46
        Me.Button4.Text = "โอนเฉพาะสิทธิ์ใหม่ไปเป็นของปีเก่า"
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.ForeColor = System.Drawing.Color.Red
        Me.Label60.Location = New System.Drawing.Point(13, 310)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(256, 41)
        Me.Label60.TabIndex = 45
        Me.Label60.Text = "การโอนสิทธิ์พักร้อน ให้ทำหลังจากตรวจสอบความถูกต้องแล้ว โอนได้ครั้งเดียว แต่การประมวลผลจะประมวณกี่รอบก็ได้  เ" & _
            "มื่อถูกแล้วค่อยโอน"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(13, 377)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(248, 37)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "พักร้อน คนที่เริ่มงาน 2 ธค จะไม่ได้ สิทธิ์ พักร้อนจนกว่าจะ ครบ 6 เดือน"
        Me.Label19.Visible = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(151, 267)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(103, 40)
        Me.Button3.TabIndex = 43
        Me.Button3.Text = "โอนเข้ารายการได้  (ส่งเงินเดือน)"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(149, 354)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 42
        Me.TextBox1.Text = "4"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(13, 351)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 32)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "จำนวนวันบังคับการใช้ลาพักร้อน"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(151, 222)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 40)
        Me.Button2.TabIndex = 40
        Me.Button2.Text = "โอนสิทธิ์พักร้อน"
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(320, 96)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 38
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
        Me.xgp2.Location = New System.Drawing.Point(344, 120)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(373, 117)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 39
        Me.xgp2.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(3, 177)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(138, 13)
        Me.Label40.TabIndex = 25
        Me.Label40.Text = "เลือกปีพักร้อน(เลือกวันที่ตัด)"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(16, 222)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 40)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "คำนวน"
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.ContextMenu = Me.ContextMenu2
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout1
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexPerson.Location = New System.Drawing.Point(280, 8)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(488, 394)
        Me.gexPerson.TabIndex = 22
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem25})
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 0
        Me.MenuItem25.Text = "ส่งออก Excel"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.mcc_SelectGroup)
        Me.GroupBox3.Controls.Add(Me.mccE_Cm1)
        Me.GroupBox3.Controls.Add(Me.mccS_Cm1)
        Me.GroupBox3.Controls.Add(Me.mccE_Emp)
        Me.GroupBox3.Controls.Add(Me.mccS_Emp)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.rdb_Cm1)
        Me.GroupBox3.Controls.Add(Me.rdb_IDEmp)
        Me.GroupBox3.Controls.Add(Me.rdb_All)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(256, 168)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ขอบเขต"
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(104, 10)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(144, 22)
        Me.Button8.TabIndex = 43
        Me.Button8.Text = "Export Excel"
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout2
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(104, 88)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout3
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Cm1.Location = New System.Drawing.Point(104, 136)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.ValueMember = "ID"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout4
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Cm1.Location = New System.Drawing.Point(104, 112)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.ValueMember = "ID"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout5
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Emp.Location = New System.Drawing.Point(104, 64)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout6
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 38)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(48, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(48, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ถึง"
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.Location = New System.Drawing.Point(8, 88)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(120, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.Location = New System.Drawing.Point(8, 39)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(136, 16)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.Location = New System.Drawing.Point(8, 16)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(136, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "เลือกข้อมูล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 407)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ตั้งค่า ลาพักผ่อนประจำปี"
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LightSkyBlue
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

#End Region

End Class
