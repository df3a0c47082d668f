Partial Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTmpEmp))
        Me.ButtonBarContainerControl1 = New Janus.Windows.ButtonBar.ButtonBarContainerControl
        Me.gexTree = New Janus.Windows.GridEX.GridEX
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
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
        Me.StatusBar1 = New NETXP.Controls.Bars.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Lbl_Leave153 = New System.Windows.Forms.Label
        Me.Lbl_Leave152 = New System.Windows.Forms.Label
        Me.Lbl_Leave151 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.P_Signature = New System.Windows.Forms.PictureBox
        Me.Pidelete = New System.Windows.Forms.PictureBox
        Me.Piselect = New System.Windows.Forms.PictureBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.New_Annal_AVG = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.txt_OTSum_Year = New System.Windows.Forms.TextBox
        Me.Year_Leave4 = New System.Windows.Forms.TextBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label116 = New System.Windows.Forms.Label
        Me.ckShift_Melrorel_Order = New System.Windows.Forms.TextBox
        Me.ckShift_Melrorel_Active = New System.Windows.Forms.CheckBox
        Me.ckShift_Melrorel = New System.Windows.Forms.CheckBox
        Me.txt_DecLateB = New System.Windows.Forms.TextBox
        Me.ck3G2S = New System.Windows.Forms.CheckBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.CkNoProcessDayToPayroll = New System.Windows.Forms.CheckBox
        Me.ck_SummerAuto = New System.Windows.Forms.CheckBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txt_DecBeforceB = New System.Windows.Forms.TextBox
        Me.ckb_CkPayLate = New System.Windows.Forms.CheckBox
        Me.ckb_CkPayBeforce = New System.Windows.Forms.CheckBox
        Me.ckb_CkPayShift = New System.Windows.Forms.CheckBox
        Me.ckb_CkPayFood = New System.Windows.Forms.CheckBox
        Me.ckb_CkBeforce = New System.Windows.Forms.CheckBox
        Me.ckb_CkLate = New System.Windows.Forms.CheckBox
        Me.ckb_CkTimeOut = New System.Windows.Forms.CheckBox
        Me.ckb_CkTimeIn = New System.Windows.Forms.CheckBox
        Me.mcc_Holiday = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mcc_Shifttemplate = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtPWork = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txt_numProof = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.ccm_PassDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label10 = New System.Windows.Forms.Label
        Me.ccm_StartDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.mccTp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ck_NocutLateTime = New System.Windows.Forms.CheckBox
        Me.ck_NocutEarlyTime = New System.Windows.Forms.CheckBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel5 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label77 = New System.Windows.Forms.Label
        Me.Money_Food6NotINout = New System.Windows.Forms.TextBox
        Me.Money_Food5NotINout = New System.Windows.Forms.TextBox
        Me.Money_Food4NotINout = New System.Windows.Forms.TextBox
        Me.Money_Food3NotINout = New System.Windows.Forms.TextBox
        Me.Money_Food2NotINout = New System.Windows.Forms.TextBox
        Me.Money_Food1NotINout = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.CkNoMoney_Food = New System.Windows.Forms.CheckBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtMoney_Food6 = New System.Windows.Forms.TextBox
        Me.L6 = New System.Windows.Forms.Label
        Me.txtMoney_Food5 = New System.Windows.Forms.TextBox
        Me.L5 = New System.Windows.Forms.Label
        Me.txtMoney_Food4 = New System.Windows.Forms.TextBox
        Me.L4 = New System.Windows.Forms.Label
        Me.txtMoney_Food3 = New System.Windows.Forms.TextBox
        Me.L3 = New System.Windows.Forms.Label
        Me.txtMoney_Food2 = New System.Windows.Forms.TextBox
        Me.L2 = New System.Windows.Forms.Label
        Me.txtMoney_Food1 = New System.Windows.Forms.TextBox
        Me.L1 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel4 = New mdobler.XPCommonControls.XPGradientPanel
        Me.txtShift_SP3 = New System.Windows.Forms.TextBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.txtShift_SP2 = New System.Windows.Forms.TextBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.txtShift_SP1 = New System.Windows.Forms.TextBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.VelnoRio_Food = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Txt_Special3 = New System.Windows.Forms.TextBox
        Me.lblSP_3 = New System.Windows.Forms.Label
        Me.Txt_Special2 = New System.Windows.Forms.TextBox
        Me.lblSP_2 = New System.Windows.Forms.Label
        Me.Txt_Special1 = New System.Windows.Forms.TextBox
        Me.lblSP_1 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txt_S_Money = New System.Windows.Forms.TextBox
        Me.txt_S_Shift2 = New System.Windows.Forms.TextBox
        Me.txt_S_Shift1 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel6 = New mdobler.XPCommonControls.XPGradientPanel
        Me.txt_Shift_B9 = New System.Windows.Forms.TextBox
        Me.txt_Shift_Code9 = New System.Windows.Forms.TextBox
        Me.CM2 = New System.Windows.Forms.ContextMenu
        Me.txt_Shift_B8 = New System.Windows.Forms.TextBox
        Me.txt_Shift_Code8 = New System.Windows.Forms.TextBox
        Me.txt_Shift_B7 = New System.Windows.Forms.TextBox
        Me.txt_Shift_Code7 = New System.Windows.Forms.TextBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.ckNoShift_B = New System.Windows.Forms.CheckBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txt_Shift_B6 = New System.Windows.Forms.TextBox
        Me.txt_Shift_Code6 = New System.Windows.Forms.TextBox
        Me.txt_Shift_B5 = New System.Windows.Forms.TextBox
        Me.txt_Shift_Code5 = New System.Windows.Forms.TextBox
        Me.txt_Shift_B4 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txt_Shift_Code4 = New System.Windows.Forms.TextBox
        Me.txt_Shift_B3 = New System.Windows.Forms.TextBox
        Me.txt_Shift_Code3 = New System.Windows.Forms.TextBox
        Me.txt_Shift_B2 = New System.Windows.Forms.TextBox
        Me.txt_Shift_Code2 = New System.Windows.Forms.TextBox
        Me.txt_Shift_B1 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txt_Shift_Code1 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Ck_CutOTAgility = New System.Windows.Forms.CheckBox
        Me.ck_CutBahtOTPerShift = New System.Windows.Forms.CheckBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.ShiftS_OTB2 = New System.Windows.Forms.TextBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.S_OTB2 = New System.Windows.Forms.TextBox
        Me.CK_TotalOT6ALL = New System.Windows.Forms.CheckBox
        Me.ck_Type_OpenOTNextDayonWeekHoliday = New System.Windows.Forms.CheckBox
        Me.ckb_CK_CUTOT = New System.Windows.Forms.CheckBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txt_OT6perHD = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txt_OT_Break = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.ckb_OTPayB = New System.Windows.Forms.CheckBox
        Me.txt_OT_PayBH = New System.Windows.Forms.TextBox
        Me.ckb_CkPayOT = New System.Windows.Forms.CheckBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txt_SotB = New System.Windows.Forms.TextBox
        Me.ckB_Sot = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdOT2 = New System.Windows.Forms.RadioButton
        Me.rdOT1 = New System.Windows.Forms.RadioButton
        Me.ckNOSOTpShift = New System.Windows.Forms.CheckBox
        Me.ck_OTAutoHDbyEmp = New System.Windows.Forms.CheckBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel8 = New mdobler.XPCommonControls.XPGradientPanel
        Me.grd_Detail = New Janus.Windows.GridEX.GridEX
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel7 = New mdobler.XPCommonControls.XPGradientPanel
        Me.txt_ShiftperDayRalmerex3 = New System.Windows.Forms.TextBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.txt_B_MoneyShiftFix3 = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.Ckpay_HireShift = New System.Windows.Forms.CheckBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.txt_ShiftperDayRalmerex2 = New System.Windows.Forms.TextBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.txt_B_MoneyShiftFix2 = New System.Windows.Forms.TextBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.txt_ShiftperDayRalmerex = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.txt_B_OTPerHourCompare = New System.Windows.Forms.TextBox
        Me.ckb_Ck_OTPerHourCompare = New System.Windows.Forms.CheckBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.txt_B_PerHourNormal = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.txt_B_PerHourSpecial = New System.Windows.Forms.TextBox
        Me.txt_Shift_PerHourSpecial = New System.Windows.Forms.TextBox
        Me.ckb_ck_PerHour = New System.Windows.Forms.CheckBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.txt_B_MoneyShiftpersent = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.txt_B_MoneyShiftFix = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel9 = New mdobler.XPCommonControls.XPGradientPanel
        Me.CKDeliNewHD = New System.Windows.Forms.CheckBox
        Me.CKDeliNewH = New System.Windows.Forms.CheckBox
        Me.txt_CK_RAM_Saturday_HperMonth = New System.Windows.Forms.TextBox
        Me.ck_CK_RAM_Saturday = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Ck123_ShiftAut1 = New System.Windows.Forms.RadioButton
        Me.Ck123_ShiftAuto = New System.Windows.Forms.RadioButton
        Me.txt_Week4 = New System.Windows.Forms.TextBox
        Me.txt_Week2 = New System.Windows.Forms.TextBox
        Me.txt_Week1 = New System.Windows.Forms.TextBox
        Me.LL4 = New System.Windows.Forms.Label
        Me.LL7 = New System.Windows.Forms.Label
        Me.LL2 = New System.Windows.Forms.Label
        Me.LL6 = New System.Windows.Forms.Label
        Me.LL3 = New System.Windows.Forms.Label
        Me.LL1 = New System.Windows.Forms.Label
        Me.LL5 = New System.Windows.Forms.Label
        Me.txt_Week3 = New System.Windows.Forms.TextBox
        Me.txt_Week5 = New System.Windows.Forms.TextBox
        Me.txt_Week6 = New System.Windows.Forms.TextBox
        Me.txt_Week7 = New System.Windows.Forms.TextBox
        Me.CKH7 = New System.Windows.Forms.CheckBox
        Me.CKH6 = New System.Windows.Forms.CheckBox
        Me.CKH5 = New System.Windows.Forms.CheckBox
        Me.CKH4 = New System.Windows.Forms.CheckBox
        Me.CKH3 = New System.Windows.Forms.CheckBox
        Me.CKH2 = New System.Windows.Forms.CheckBox
        Me.CKH1 = New System.Windows.Forms.CheckBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel10 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label101 = New System.Windows.Forms.Label
        Me.HperUser = New System.Windows.Forms.TextBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.HourOT_PerMonth = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.OT_per_Month = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel11 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label85 = New System.Windows.Forms.Label
        Me.Day_OT_VelnoRio = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Night_OT_VelnoRio = New System.Windows.Forms.TextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel12 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label106 = New System.Windows.Forms.Label
        Me.Shift_OTBPlus = New System.Windows.Forms.TextBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.S_OTBPlus = New System.Windows.Forms.TextBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.ShiftRatOT6_SP3 = New System.Windows.Forms.TextBox
        Me.RatOT6_SP3 = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.ShiftRatOT6_SP2 = New System.Windows.Forms.TextBox
        Me.RatOT6_SP2 = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.ShiftRatOT6_SP1 = New System.Windows.Forms.TextBox
        Me.RatOT6_SP1 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.cmbLevel = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.txt_User_Annal_M = New System.Windows.Forms.TextBox
        Me.txt_User_Annal_H = New System.Windows.Forms.TextBox
        Me.txt_User_Annal_D = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_New_Annal_M = New System.Windows.Forms.TextBox
        Me.txt_New_Annal_H = New System.Windows.Forms.TextBox
        Me.txt_New_Annal_D = New System.Windows.Forms.TextBox
        Me.txt_Move_Annal_M = New System.Windows.Forms.TextBox
        Me.txt_Old_Annal_M = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_Move_Annal_H = New System.Windows.Forms.TextBox
        Me.txt_Old_Annal_H = New System.Windows.Forms.TextBox
        Me.txt_Move_Annal_D = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_Old_Annal_D = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.mccS_Position = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label70 = New System.Windows.Forms.Label
        Me.CCE = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccB = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.TXT_nnNameE = New System.Windows.Forms.TextBox
        Me.mccS_Cm6 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm5 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm4 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TXT_nnName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_PersonCode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txt_PersonCardID = New System.Windows.Forms.TextBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.ButtonBar1 = New Janus.Windows.ButtonBar.ButtonBar
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SP3_DateStart = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ButtonBarContainerControl1.SuspendLayout()
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.P_Signature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pidelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piselect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.XpGradientPanel5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.XpGradientPanel4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.XpGradientPanel6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.XpGradientPanel8.SuspendLayout()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.XpGradientPanel7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.XpGradientPanel9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.XpGradientPanel10.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.XpGradientPanel11.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.XpGradientPanel12.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonBar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonBarContainerControl1
        '
        Me.ButtonBarContainerControl1.Controls.Add(Me.gexTree)
        Me.ButtonBarContainerControl1.Location = New System.Drawing.Point(2, 24)
        Me.ButtonBarContainerControl1.Name = "ButtonBarContainerControl1"
        Me.ButtonBarContainerControl1.Size = New System.Drawing.Size(188, 597)
        Me.ButtonBarContainerControl1.TabIndex = 2
        '
        'gexTree
        '
        Me.gexTree.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexTree.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Ivory
        Me.gexTree.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.ContextMenu = Me.ContextMenu1
        Me.gexTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexTree.DataMember = "PNT_Person"
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexTree.DesignTimeLayout = GridEXLayout1
        Me.gexTree.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTree.ExternalImageList = Me.img
        Me.gexTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.gexTree.GridLines = Janus.Windows.GridEX.GridLines.Vertical
        Me.gexTree.GroupByBoxVisible = False
        Me.gexTree.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gexTree.GroupRowFormatStyle.BackColor = System.Drawing.Color.LightBlue
        Me.gexTree.Location = New System.Drawing.Point(40, 80)
        Me.gexTree.Name = "gexTree"
        Me.gexTree.RecordNavigator = True
        Me.gexTree.RecordNavigatorText = " | "
        Me.gexTree.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.RowFormatStyle.BackColorGradient = System.Drawing.Color.White
        Me.gexTree.Size = New System.Drawing.Size(128, 264)
        Me.gexTree.TabIndex = 2
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ยกเลิก"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "ตำแหน่ง"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "By CMB1"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "By CMB2"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "By CMB3"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "By CMB4"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "By CMB5"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 7
        Me.MenuItem8.Text = "By CMB6"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 8
        Me.MenuItem11.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 9
        Me.MenuItem12.Text = "การ์ด"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 10
        Me.MenuItem13.Text = "ตาราง"
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "")
        Me.img.Images.SetKeyName(1, "")
        Me.img.Images.SetKeyName(2, "")
        Me.img.Images.SetKeyName(3, "")
        Me.img.Images.SetKeyName(4, "")
        Me.img.Images.SetKeyName(5, "")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        '
        'ImgView
        '
        Me.ImgView.ImageStream = CType(resources.GetObject("ImgView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgView.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgView.Images.SetKeyName(0, "")
        Me.ImgView.Images.SetKeyName(1, "")
        Me.ImgView.Images.SetKeyName(2, "")
        Me.ImgView.Images.SetKeyName(3, "")
        Me.ImgView.Images.SetKeyName(4, "")
        Me.ImgView.Images.SetKeyName(5, "")
        '
        'TreeView1
        '
        Me.TreeView1.LineColor = System.Drawing.Color.Empty
        Me.TreeView1.Location = New System.Drawing.Point(16, 40)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(144, 168)
        Me.TreeView1.TabIndex = 0
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem9, Me.MenuItem10})
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 0
        Me.MenuItem9.Text = "เลือกรูป"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "ลบรูป"
        '
        'tlbMenubar
        '
        Me.tlbMenubar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13})
        Me.tlbMenubar.ButtonSize = New System.Drawing.Size(36, 49)
        Me.tlbMenubar.DisFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tlbMenubar.DisFontColor = System.Drawing.Color.Red
        Me.tlbMenubar.DropDownArrows = True
        Me.tlbMenubar.EndColor = System.Drawing.Color.LightSkyBlue
        Me.tlbMenubar.FontColor = System.Drawing.Color.Black
        Me.tlbMenubar.Form = Nothing
        Me.tlbMenubar.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.tlbMenubar.ImageList = Me.ImageList1
        Me.tlbMenubar.Location = New System.Drawing.Point(0, 0)
        Me.tlbMenubar.Name = "tlbMenubar"
        Me.tlbMenubar.OverBorderColor = System.Drawing.Color.RosyBrown
        Me.tlbMenubar.OverBorderCurve = CType(15, Byte)
        Me.tlbMenubar.OverBorderSize = CType(1, Byte)
        Me.tlbMenubar.OverEndColor = System.Drawing.Color.DarkGreen
        Me.tlbMenubar.OverFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tlbMenubar.OverFontColor = System.Drawing.Color.Red
        Me.tlbMenubar.OverGradient = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.tlbMenubar.OverStartColor = System.Drawing.Color.White
        Me.tlbMenubar.SepEndColor = System.Drawing.Color.DarkBlue
        Me.tlbMenubar.SepSize = CType(3, Byte)
        Me.tlbMenubar.SepStartColor = System.Drawing.Color.White
        Me.tlbMenubar.ShowToolTips = True
        Me.tlbMenubar.Size = New System.Drawing.Size(1028, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 18
        Me.tlbMenubar.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "1"
        Me.ToolBarButton1.Text = " เพิ่ม"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "2"
        Me.ToolBarButton2.Text = "แก้ไข"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Tag = "3"
        Me.ToolBarButton3.Text = "   ลบ"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Tag = "4"
        Me.ToolBarButton4.Text = "บันทึก"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Tag = "5"
        Me.ToolBarButton5.Text = "ยกเลิก"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 5
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Tag = "6"
        Me.ToolBarButton6.Text = "  แรก"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 6
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Tag = "7"
        Me.ToolBarButton7.Text = "  ก่อน"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 7
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Tag = "8"
        Me.ToolBarButton8.Text = " ต่อไป"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 8
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Tag = "9"
        Me.ToolBarButton9.Text = "สุดท้าย"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 9
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Tag = "10"
        Me.ToolBarButton10.Text = " ค้นหา"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Tag = "11"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Tag = "12"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.ImageIndex = 12
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Tag = "13"
        Me.ToolBarButton13.Text = "   ออก"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 676)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1028, 24)
        Me.StatusBar1.TabIndex = 32
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel1.Width = 150
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Icon = CType(resources.GetObject("StatusBarPanel4.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel4.Width = 30
        '
        'StatusBarPanel5
        '
        Me.StatusBarPanel5.Name = "StatusBarPanel5"
        Me.StatusBarPanel5.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel5.Width = 50
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel3.Width = 300
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Panel1)
        Me.XpGradientPanel1.Controls.Add(Me.Splitter1)
        Me.XpGradientPanel1.Controls.Add(Me.ButtonBar1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1028, 623)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 33
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.GroupBox9)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(200, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(828, 623)
        Me.Panel1.TabIndex = 20
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Lbl_Leave153)
        Me.GroupBox9.Controls.Add(Me.Lbl_Leave152)
        Me.GroupBox9.Controls.Add(Me.Lbl_Leave151)
        Me.GroupBox9.Controls.Add(Me.Label120)
        Me.GroupBox9.Controls.Add(Me.Label122)
        Me.GroupBox9.Controls.Add(Me.Label123)
        Me.GroupBox9.Location = New System.Drawing.Point(260, 531)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(568, 50)
        Me.GroupBox9.TabIndex = 365
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Visible = False
        '
        'Lbl_Leave153
        '
        Me.Lbl_Leave153.BackColor = System.Drawing.Color.White
        Me.Lbl_Leave153.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Lbl_Leave153.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Leave153.Location = New System.Drawing.Point(467, 16)
        Me.Lbl_Leave153.Name = "Lbl_Leave153"
        Me.Lbl_Leave153.Size = New System.Drawing.Size(88, 23)
        Me.Lbl_Leave153.TabIndex = 17
        Me.Lbl_Leave153.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Leave152
        '
        Me.Lbl_Leave152.BackColor = System.Drawing.Color.White
        Me.Lbl_Leave152.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Lbl_Leave152.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Leave152.Location = New System.Drawing.Point(321, 16)
        Me.Lbl_Leave152.Name = "Lbl_Leave152"
        Me.Lbl_Leave152.Size = New System.Drawing.Size(88, 23)
        Me.Lbl_Leave152.TabIndex = 16
        Me.Lbl_Leave152.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Leave151
        '
        Me.Lbl_Leave151.BackColor = System.Drawing.Color.White
        Me.Lbl_Leave151.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Lbl_Leave151.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Leave151.Location = New System.Drawing.Point(186, 16)
        Me.Lbl_Leave151.Name = "Lbl_Leave151"
        Me.Lbl_Leave151.Size = New System.Drawing.Size(88, 23)
        Me.Lbl_Leave151.TabIndex = 15
        Me.Lbl_Leave151.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Blue
        Me.Label120.Location = New System.Drawing.Point(275, 20)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(32, 16)
        Me.Label120.TabIndex = 14
        Me.Label120.Text = "ใช้ไป"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.Blue
        Me.Label122.Location = New System.Drawing.Point(416, 20)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(44, 16)
        Me.Label122.TabIndex = 13
        Me.Label122.Text = "คงเหลือ"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.Blue
        Me.Label123.Location = New System.Drawing.Point(3, 20)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(133, 16)
        Me.Label123.TabIndex = 11
        Me.Label123.Text = "ลาพิเศษ (ปีใหม่+สงกรานต์)"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(438, 431)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 30)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "ประวัติการลางาน"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.P_Signature)
        Me.GroupBox8.Controls.Add(Me.Pidelete)
        Me.GroupBox8.Controls.Add(Me.Piselect)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 527)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(241, 54)
        Me.GroupBox8.TabIndex = 364
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "ลายเซ็นพนักงาน"
        Me.GroupBox8.Visible = False
        '
        'P_Signature
        '
        Me.P_Signature.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.P_Signature.Location = New System.Drawing.Point(11, 19)
        Me.P_Signature.Name = "P_Signature"
        Me.P_Signature.Size = New System.Drawing.Size(159, 22)
        Me.P_Signature.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Signature.TabIndex = 361
        Me.P_Signature.TabStop = False
        '
        'Pidelete
        '
        Me.Pidelete.Image = CType(resources.GetObject("Pidelete.Image"), System.Drawing.Image)
        Me.Pidelete.Location = New System.Drawing.Point(210, 19)
        Me.Pidelete.Name = "Pidelete"
        Me.Pidelete.Size = New System.Drawing.Size(26, 22)
        Me.Pidelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pidelete.TabIndex = 363
        Me.Pidelete.TabStop = False
        '
        'Piselect
        '
        Me.Piselect.Image = CType(resources.GetObject("Piselect.Image"), System.Drawing.Image)
        Me.Piselect.Location = New System.Drawing.Point(176, 19)
        Me.Piselect.Name = "Piselect"
        Me.Piselect.Size = New System.Drawing.Size(26, 22)
        Me.Piselect.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Piselect.TabIndex = 362
        Me.Piselect.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.New_Annal_AVG)
        Me.GroupBox7.Controls.Add(Me.Label93)
        Me.GroupBox7.Controls.Add(Me.txt_OTSum_Year)
        Me.GroupBox7.Controls.Add(Me.Year_Leave4)
        Me.GroupBox7.Controls.Add(Me.Label108)
        Me.GroupBox7.Controls.Add(Me.Label112)
        Me.GroupBox7.Controls.Add(Me.Label109)
        Me.GroupBox7.Enabled = False
        Me.GroupBox7.Location = New System.Drawing.Point(4, 472)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(573, 50)
        Me.GroupBox7.TabIndex = 334
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "สิทธิ์การลาสะสม"
        '
        'New_Annal_AVG
        '
        Me.New_Annal_AVG.BackColor = System.Drawing.Color.White
        Me.New_Annal_AVG.Location = New System.Drawing.Point(119, 23)
        Me.New_Annal_AVG.Name = "New_Annal_AVG"
        Me.New_Annal_AVG.Size = New System.Drawing.Size(28, 20)
        Me.New_Annal_AVG.TabIndex = 366
        Me.New_Annal_AVG.Visible = False
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(9, 27)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(49, 13)
        Me.Label93.TabIndex = 363
        Me.Label93.Text = "OT สะสม"
        '
        'txt_OTSum_Year
        '
        Me.txt_OTSum_Year.Location = New System.Drawing.Point(150, 23)
        Me.txt_OTSum_Year.Name = "txt_OTSum_Year"
        Me.txt_OTSum_Year.Size = New System.Drawing.Size(43, 20)
        Me.txt_OTSum_Year.TabIndex = 362
        Me.ToolTip1.SetToolTip(Me.txt_OTSum_Year, "HH:MM (00:00) กรณี เป็นจำนวนวันให้แปลงเป็น ชม")
        '
        'Year_Leave4
        '
        Me.Year_Leave4.BackColor = System.Drawing.Color.White
        Me.Year_Leave4.Location = New System.Drawing.Point(319, 23)
        Me.Year_Leave4.Name = "Year_Leave4"
        Me.Year_Leave4.Size = New System.Drawing.Size(63, 20)
        Me.Year_Leave4.TabIndex = 355
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(214, 27)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(79, 13)
        Me.Label108.TabIndex = 354
        Me.Label108.Text = "สิทธิ์การพักร้อน"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label112.Location = New System.Drawing.Point(153, 10)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(34, 12)
        Me.Label112.TabIndex = 365
        Me.Label112.Text = "hh:mm"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label109.Location = New System.Drawing.Point(327, 11)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(47, 12)
        Me.Label109.TabIndex = 364
        Me.Label109.Text = "dd-hh:mm"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Location = New System.Drawing.Point(3, 230)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(813, 169)
        Me.TabControl1.TabIndex = 333
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 40)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(805, 125)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลพื้นฐาน"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.AutoSize = True
        Me.XpGradientPanel2.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel2.Controls.Add(Me.Label116)
        Me.XpGradientPanel2.Controls.Add(Me.ckShift_Melrorel_Order)
        Me.XpGradientPanel2.Controls.Add(Me.ckShift_Melrorel_Active)
        Me.XpGradientPanel2.Controls.Add(Me.ckShift_Melrorel)
        Me.XpGradientPanel2.Controls.Add(Me.txt_DecLateB)
        Me.XpGradientPanel2.Controls.Add(Me.ck3G2S)
        Me.XpGradientPanel2.Controls.Add(Me.Button5)
        Me.XpGradientPanel2.Controls.Add(Me.CkNoProcessDayToPayroll)
        Me.XpGradientPanel2.Controls.Add(Me.ck_SummerAuto)
        Me.XpGradientPanel2.Controls.Add(Me.Label35)
        Me.XpGradientPanel2.Controls.Add(Me.txt_DecBeforceB)
        Me.XpGradientPanel2.Controls.Add(Me.ckb_CkPayLate)
        Me.XpGradientPanel2.Controls.Add(Me.ckb_CkPayBeforce)
        Me.XpGradientPanel2.Controls.Add(Me.ckb_CkPayShift)
        Me.XpGradientPanel2.Controls.Add(Me.ckb_CkPayFood)
        Me.XpGradientPanel2.Controls.Add(Me.ckb_CkBeforce)
        Me.XpGradientPanel2.Controls.Add(Me.ckb_CkLate)
        Me.XpGradientPanel2.Controls.Add(Me.ckb_CkTimeOut)
        Me.XpGradientPanel2.Controls.Add(Me.ckb_CkTimeIn)
        Me.XpGradientPanel2.Controls.Add(Me.mcc_Holiday)
        Me.XpGradientPanel2.Controls.Add(Me.mcc_Shifttemplate)
        Me.XpGradientPanel2.Controls.Add(Me.Label27)
        Me.XpGradientPanel2.Controls.Add(Me.Label9)
        Me.XpGradientPanel2.Controls.Add(Me.txtPWork)
        Me.XpGradientPanel2.Controls.Add(Me.Label21)
        Me.XpGradientPanel2.Controls.Add(Me.Label19)
        Me.XpGradientPanel2.Controls.Add(Me.txt_numProof)
        Me.XpGradientPanel2.Controls.Add(Me.Label18)
        Me.XpGradientPanel2.Controls.Add(Me.ccm_PassDate)
        Me.XpGradientPanel2.Controls.Add(Me.Label10)
        Me.XpGradientPanel2.Controls.Add(Me.ccm_StartDate)
        Me.XpGradientPanel2.Controls.Add(Me.Label17)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
