Partial Public Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigCutTime))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel4 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button3 = New System.Windows.Forms.Button
        Me.HCKLate = New System.Windows.Forms.CheckBox
        Me.Label215 = New System.Windows.Forms.Label
        Me.Dec_Late = New System.Windows.Forms.TextBox
        Me.Label214 = New System.Windows.Forms.Label
        Me.ck_SumBreakLate = New System.Windows.Forms.CheckBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.ck_Late_All_Beforce = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txt_OverLateTimeM = New System.Windows.Forms.TextBox
        Me.ckb_ck_CUTLate = New System.Windows.Forms.CheckBox
        Me.txt_OverLateTime = New System.Windows.Forms.TextBox
        Me.ckb_ckOverLateTime = New System.Windows.Forms.CheckBox
        Me.ckb_ck_NoCountLate = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.rdb_ckLate_To_Abs2 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_Late_absHour = New System.Windows.Forms.TextBox
        Me.rdb_ckLate_To_Abs = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ckb_ckFirstLate = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtCountLate8_P3 = New System.Windows.Forms.TextBox
        Me.txtCountLate7_P3 = New System.Windows.Forms.TextBox
        Me.txtCountLate6_P3 = New System.Windows.Forms.TextBox
        Me.txtCountLate5_P3 = New System.Windows.Forms.TextBox
        Me.txtCountLate4_P3 = New System.Windows.Forms.TextBox
        Me.txtCountLate3_P3 = New System.Windows.Forms.TextBox
        Me.txtCountLate2_P3 = New System.Windows.Forms.TextBox
        Me.txtCountLate1_P3 = New System.Windows.Forms.TextBox
        Me.txtCountLate8_P2 = New System.Windows.Forms.TextBox
        Me.txtCountLate7_P2 = New System.Windows.Forms.TextBox
        Me.txtCountLate6_P2 = New System.Windows.Forms.TextBox
        Me.txtCountLate5_P2 = New System.Windows.Forms.TextBox
        Me.txtCountLate4_P2 = New System.Windows.Forms.TextBox
        Me.txtCountLate3_P2 = New System.Windows.Forms.TextBox
        Me.txtCountLate2_P2 = New System.Windows.Forms.TextBox
        Me.txtCountLate1_P2 = New System.Windows.Forms.TextBox
        Me.txtCountLate8_P1 = New System.Windows.Forms.TextBox
        Me.txtCountLate7_P1 = New System.Windows.Forms.TextBox
        Me.txtCountLate6_P1 = New System.Windows.Forms.TextBox
        Me.txtCountLate5_P1 = New System.Windows.Forms.TextBox
        Me.txtCountLate4_P1 = New System.Windows.Forms.TextBox
        Me.txtCountLate3_P1 = New System.Windows.Forms.TextBox
        Me.txtCountLate2_P1 = New System.Windows.Forms.TextBox
        Me.txtCountLate1_P1 = New System.Windows.Forms.TextBox
        Me.rdbLate_TimeorMoney2 = New System.Windows.Forms.RadioButton
        Me.rdbLate_TimeorMoney = New System.Windows.Forms.RadioButton
        Me.ckbCountLateP = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtCutLate8_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate7_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate6_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate5_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate4_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate3_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate2_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate1_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate8_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate7_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate6_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate5_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate4_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate3_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate2_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate1_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate8_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate7_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate6_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate5_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate4_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate3_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate2_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate1_P1 = New System.Windows.Forms.TextBox
        Me.rdb_ck_CutLateP2 = New System.Windows.Forms.RadioButton
        Me.rdb_ck_CutLateP = New System.Windows.Forms.RadioButton
        Me.ck_LateToPayroll = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCutLate8_D3 = New System.Windows.Forms.TextBox
        Me.txtCutLate7_D3 = New System.Windows.Forms.TextBox
        Me.txtCutLate6_D3 = New System.Windows.Forms.TextBox
        Me.txtCutLate5_D3 = New System.Windows.Forms.TextBox
        Me.txtCutLate4_D3 = New System.Windows.Forms.TextBox
        Me.txtCutLate3_D3 = New System.Windows.Forms.TextBox
        Me.txtCutLate2_D3 = New System.Windows.Forms.TextBox
        Me.txtCutLate1_D3 = New System.Windows.Forms.TextBox
        Me.rdb_ck_CutLateD2 = New System.Windows.Forms.RadioButton
        Me.rdb_ck_CutLateD = New System.Windows.Forms.RadioButton
        Me.txtCutLate8_D2 = New System.Windows.Forms.TextBox
        Me.txtCutLate7_D2 = New System.Windows.Forms.TextBox
        Me.txtCutLate6_D2 = New System.Windows.Forms.TextBox
        Me.txtCutLate5_D2 = New System.Windows.Forms.TextBox
        Me.txtCutLate4_D2 = New System.Windows.Forms.TextBox
        Me.txtCutLate3_D2 = New System.Windows.Forms.TextBox
        Me.txtCutLate2_D2 = New System.Windows.Forms.TextBox
        Me.txtCutLate1_D2 = New System.Windows.Forms.TextBox
        Me.txtCutLate8_D1 = New System.Windows.Forms.TextBox
        Me.txtCutLate7_D1 = New System.Windows.Forms.TextBox
        Me.txtCutLate6_D1 = New System.Windows.Forms.TextBox
        Me.txtCutLate5_D1 = New System.Windows.Forms.TextBox
        Me.txtCutLate4_D1 = New System.Windows.Forms.TextBox
        Me.txtCutLate3_D1 = New System.Windows.Forms.TextBox
        Me.txtCutLate2_D1 = New System.Windows.Forms.TextBox
        Me.txtCutLate1_D1 = New System.Windows.Forms.TextBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label140 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.Label145 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.txtCut2Late8_P3 = New System.Windows.Forms.TextBox
        Me.txtCut2Late7_P3 = New System.Windows.Forms.TextBox
        Me.txtCut2Late6_P3 = New System.Windows.Forms.TextBox
        Me.txtCut2Late5_P3 = New System.Windows.Forms.TextBox
        Me.txtCut2Late4_P3 = New System.Windows.Forms.TextBox
        Me.txtCut2Late3_P3 = New System.Windows.Forms.TextBox
        Me.txtCut2Late2_P3 = New System.Windows.Forms.TextBox
        Me.txtCut2Late1_P3 = New System.Windows.Forms.TextBox
        Me.txtCut2Late8_P2 = New System.Windows.Forms.TextBox
        Me.txtCut2Late7_P2 = New System.Windows.Forms.TextBox
        Me.txtCut2Late6_P2 = New System.Windows.Forms.TextBox
        Me.txtCut2Late5_P2 = New System.Windows.Forms.TextBox
        Me.txtCut2Late4_P2 = New System.Windows.Forms.TextBox
        Me.txtCut2Late3_P2 = New System.Windows.Forms.TextBox
        Me.txtCut2Late2_P2 = New System.Windows.Forms.TextBox
        Me.txtCut2Late1_P2 = New System.Windows.Forms.TextBox
        Me.txtCut2Late8_P1 = New System.Windows.Forms.TextBox
        Me.txtCut2Late7_P1 = New System.Windows.Forms.TextBox
        Me.txtCut2Late6_P1 = New System.Windows.Forms.TextBox
        Me.txtCut2Late5_P1 = New System.Windows.Forms.TextBox
        Me.txtCut2Late4_P1 = New System.Windows.Forms.TextBox
        Me.txtCut2Late3_P1 = New System.Windows.Forms.TextBox
        Me.txtCut2Late2_P1 = New System.Windows.Forms.TextBox
        Me.txtCut2Late1_P1 = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button4 = New System.Windows.Forms.Button
        Me.HCKElary = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.txt_Countbeforce8_P3 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce7_P3 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce6_P3 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce5_P3 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce4_P3 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce3_P3 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce2_P3 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce1_P3 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce8_P2 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce7_P2 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce6_P2 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce5_P2 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce4_P2 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce3_P2 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce2_P2 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce1_P2 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce8_P1 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce7_P1 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce6_P1 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce5_P1 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce4_P1 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce3_P1 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce2_P1 = New System.Windows.Forms.TextBox
        Me.txt_Countbeforce1_P1 = New System.Windows.Forms.TextBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.rdb_Ckbforce_TimeorMoney = New System.Windows.Forms.RadioButton
        Me.ckb_ckCountBeforceP = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.ckb_CK_CUTBeforce = New System.Windows.Forms.CheckBox
        Me.ckb_NoCountBeforce = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtOverBeforceTime = New System.Windows.Forms.TextBox
        Me.ckbOverBeforce = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rdb_CkBeforce_To_Abs = New System.Windows.Forms.RadioButton
        Me.rdb_CkBeforce_To_Abs2 = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_Beforce_AbsHour = New System.Windows.Forms.TextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.txt_CutBeforce8_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce7_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce6_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce5_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce4_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce3_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce2_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce1_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce8_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce7_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce6_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce5_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce4_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce3_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce2_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce1_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce8_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce7_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce6_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce5_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce4_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce3_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce2_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutBeforce1_P1 = New System.Windows.Forms.TextBox
        Me.rdbCk_CutBeforceP2 = New System.Windows.Forms.RadioButton
        Me.rdbCk_CutBeforceP = New System.Windows.Forms.RadioButton
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.txt_Cut_Beforce8_D3 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce7_D3 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce6_D3 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce5_D3 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce4_D3 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce3_D3 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce2_D3 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce1_D3 = New System.Windows.Forms.TextBox
        Me.rdb_ck_CutbeforceD2 = New System.Windows.Forms.RadioButton
        Me.rdb_ck_CutbeforceD = New System.Windows.Forms.RadioButton
        Me.txt_Cut_Beforce8_D2 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce7_D2 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce6_D2 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce5_D2 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce4_D2 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce3_D2 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce2_D2 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce1_D2 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce8_D1 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce7_D1 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce6_D1 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce5_D1 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce4_D1 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce3_D1 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce2_D1 = New System.Windows.Forms.TextBox
        Me.txt_Cut_Beforce1_D1 = New System.Windows.Forms.TextBox
        Me.ck_BeforceToPayroll = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button2 = New System.Windows.Forms.Button
        Me.ck_notCalOTH_HD = New System.Windows.Forms.CheckBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.txt_CutOT12_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT12_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT12_P1 = New System.Windows.Forms.TextBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.txt_CutOT11_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT11_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT11_P1 = New System.Windows.Forms.TextBox
        Me.Label122 = New System.Windows.Forms.Label
        Me.txt_CutOT10_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT10_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT10_P1 = New System.Windows.Forms.TextBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.txt_CutOT9_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT9_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT9_P1 = New System.Windows.Forms.TextBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.rdb_Ck_CutAllTimeOTP2 = New System.Windows.Forms.RadioButton
        Me.rdb_Ck_CutAllTimeOTP = New System.Windows.Forms.RadioButton
        Me.txt_CutOT8_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT7_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT6_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT5_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT4_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_P3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT8_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT7_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT6_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT5_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT4_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_P2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT8_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT7_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT6_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT5_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT4_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_P1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_P1 = New System.Windows.Forms.TextBox
        Me.ck_ProcessOTAll = New System.Windows.Forms.CheckBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.txtOTOver = New System.Windows.Forms.TextBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.CKNoCut_HD = New System.Windows.Forms.CheckBox
        Me.CKNoCut_N = New System.Windows.Forms.CheckBox
        Me.CKNoCut_H = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label119 = New System.Windows.Forms.Label
        Me.txt_CutOT12_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT12_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT12_D1 = New System.Windows.Forms.TextBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.txt_CutOT11_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT11_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT11_D1 = New System.Windows.Forms.TextBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.txt_CutOT10_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT10_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT10_D1 = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.txt_CutOT9_D3 = New System.Windows.Forms.TextBox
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
        Me.ckb_ck_CutOT = New System.Windows.Forms.CheckBox
        Me.rdb_Ck_CutAllTimeOT2 = New System.Windows.Forms.RadioButton
        Me.rdb_Ck_CutAllTimeOT = New System.Windows.Forms.RadioButton
        Me.txt_CutOT8_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT7_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT6_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT5_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT4_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_D3 = New System.Windows.Forms.TextBox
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
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label148 = New System.Windows.Forms.Label
        Me.txt_2CutOT12_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT12_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT12_D1 = New System.Windows.Forms.TextBox
        Me.Label149 = New System.Windows.Forms.Label
        Me.txt_2CutOT11_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT11_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT11_D1 = New System.Windows.Forms.TextBox
        Me.Label150 = New System.Windows.Forms.Label
        Me.txt_2CutOT10_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT10_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT10_D1 = New System.Windows.Forms.TextBox
        Me.Label151 = New System.Windows.Forms.Label
        Me.txt_2CutOT9_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT9_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT9_D1 = New System.Windows.Forms.TextBox
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label153 = New System.Windows.Forms.Label
        Me.Label154 = New System.Windows.Forms.Label
        Me.Label155 = New System.Windows.Forms.Label
        Me.Label156 = New System.Windows.Forms.Label
        Me.Label157 = New System.Windows.Forms.Label
        Me.Label158 = New System.Windows.Forms.Label
        Me.Label159 = New System.Windows.Forms.Label
        Me.txt_2CutOT8_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT7_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT6_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT5_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT4_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT3_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT2_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT1_D3 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT8_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT7_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT6_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT5_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT4_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT3_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT2_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT1_D2 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT8_D1 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT7_D1 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT6_D1 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT5_D1 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT4_D1 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT3_D1 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT2_D1 = New System.Windows.Forms.TextBox
        Me.txt_2CutOT1_D1 = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel5 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label201 = New System.Windows.Forms.Label
        Me.Label200 = New System.Windows.Forms.Label
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.Label195 = New System.Windows.Forms.Label
        Me.Label196 = New System.Windows.Forms.Label
        Me.Label197 = New System.Windows.Forms.Label
        Me.Label198 = New System.Windows.Forms.Label
        Me.Label199 = New System.Windows.Forms.Label
        Me.DCB45 = New System.Windows.Forms.TextBox
        Me.DCB44 = New System.Windows.Forms.TextBox
        Me.DCB43 = New System.Windows.Forms.TextBox
        Me.DCB42 = New System.Windows.Forms.TextBox
        Me.DCB41 = New System.Windows.Forms.TextBox
        Me.DCE45 = New System.Windows.Forms.TextBox
        Me.DCE44 = New System.Windows.Forms.TextBox
        Me.DCE43 = New System.Windows.Forms.TextBox
        Me.DCE42 = New System.Windows.Forms.TextBox
        Me.DCE41 = New System.Windows.Forms.TextBox
        Me.DCT45 = New System.Windows.Forms.TextBox
        Me.DCT44 = New System.Windows.Forms.TextBox
        Me.DCT43 = New System.Windows.Forms.TextBox
        Me.DCT42 = New System.Windows.Forms.TextBox
        Me.DCT41 = New System.Windows.Forms.TextBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Label190 = New System.Windows.Forms.Label
        Me.Label191 = New System.Windows.Forms.Label
        Me.Label192 = New System.Windows.Forms.Label
        Me.Label193 = New System.Windows.Forms.Label
        Me.Label194 = New System.Windows.Forms.Label
        Me.DCB35 = New System.Windows.Forms.TextBox
        Me.DCB34 = New System.Windows.Forms.TextBox
        Me.DCB33 = New System.Windows.Forms.TextBox
        Me.DCB32 = New System.Windows.Forms.TextBox
        Me.DCB31 = New System.Windows.Forms.TextBox
        Me.DCE35 = New System.Windows.Forms.TextBox
        Me.DCE34 = New System.Windows.Forms.TextBox
        Me.DCE33 = New System.Windows.Forms.TextBox
        Me.DCE32 = New System.Windows.Forms.TextBox
        Me.DCE31 = New System.Windows.Forms.TextBox
        Me.DCT35 = New System.Windows.Forms.TextBox
        Me.DCT34 = New System.Windows.Forms.TextBox
        Me.DCT33 = New System.Windows.Forms.TextBox
        Me.DCT32 = New System.Windows.Forms.TextBox
        Me.DCT31 = New System.Windows.Forms.TextBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label185 = New System.Windows.Forms.Label
        Me.Label186 = New System.Windows.Forms.Label
        Me.Label187 = New System.Windows.Forms.Label
        Me.Label188 = New System.Windows.Forms.Label
        Me.Label189 = New System.Windows.Forms.Label
        Me.DCB25 = New System.Windows.Forms.TextBox
        Me.DCB24 = New System.Windows.Forms.TextBox
        Me.DCB23 = New System.Windows.Forms.TextBox
        Me.DCB22 = New System.Windows.Forms.TextBox
        Me.DCB21 = New System.Windows.Forms.TextBox
        Me.DCE25 = New System.Windows.Forms.TextBox
        Me.DCE24 = New System.Windows.Forms.TextBox
        Me.DCE23 = New System.Windows.Forms.TextBox
        Me.DCE22 = New System.Windows.Forms.TextBox
        Me.DCE21 = New System.Windows.Forms.TextBox
        Me.DCT25 = New System.Windows.Forms.TextBox
        Me.DCT24 = New System.Windows.Forms.TextBox
        Me.DCT23 = New System.Windows.Forms.TextBox
        Me.DCT22 = New System.Windows.Forms.TextBox
        Me.DCT21 = New System.Windows.Forms.TextBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.Label180 = New System.Windows.Forms.Label
        Me.Label181 = New System.Windows.Forms.Label
        Me.Label182 = New System.Windows.Forms.Label
        Me.Label183 = New System.Windows.Forms.Label
        Me.Label184 = New System.Windows.Forms.Label
        Me.DCB15 = New System.Windows.Forms.TextBox
        Me.DCB14 = New System.Windows.Forms.TextBox
        Me.DCB13 = New System.Windows.Forms.TextBox
        Me.DCB12 = New System.Windows.Forms.TextBox
        Me.DCB11 = New System.Windows.Forms.TextBox
        Me.DCE15 = New System.Windows.Forms.TextBox
        Me.DCE14 = New System.Windows.Forms.TextBox
        Me.DCE13 = New System.Windows.Forms.TextBox
        Me.DCE12 = New System.Windows.Forms.TextBox
        Me.DCE11 = New System.Windows.Forms.TextBox
        Me.DCT15 = New System.Windows.Forms.TextBox
        Me.DCT14 = New System.Windows.Forms.TextBox
        Me.DCT13 = New System.Windows.Forms.TextBox
        Me.DCT12 = New System.Windows.Forms.TextBox
        Me.DCT11 = New System.Windows.Forms.TextBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Label170 = New System.Windows.Forms.Label
        Me.Label176 = New System.Windows.Forms.Label
        Me.Label177 = New System.Windows.Forms.Label
        Me.Label178 = New System.Windows.Forms.Label
        Me.Label179 = New System.Windows.Forms.Label
        Me.CTB45 = New System.Windows.Forms.TextBox
        Me.CTB44 = New System.Windows.Forms.TextBox
        Me.CTB43 = New System.Windows.Forms.TextBox
        Me.CTB42 = New System.Windows.Forms.TextBox
        Me.CTB41 = New System.Windows.Forms.TextBox
        Me.CTE45 = New System.Windows.Forms.TextBox
        Me.CTE44 = New System.Windows.Forms.TextBox
        Me.CTE43 = New System.Windows.Forms.TextBox
        Me.CTE42 = New System.Windows.Forms.TextBox
        Me.CTE41 = New System.Windows.Forms.TextBox
        Me.CTS45 = New System.Windows.Forms.TextBox
        Me.CTS44 = New System.Windows.Forms.TextBox
        Me.CTS43 = New System.Windows.Forms.TextBox
        Me.CTS42 = New System.Windows.Forms.TextBox
        Me.CTS41 = New System.Windows.Forms.TextBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Label165 = New System.Windows.Forms.Label
        Me.Label166 = New System.Windows.Forms.Label
        Me.Label167 = New System.Windows.Forms.Label
        Me.Label168 = New System.Windows.Forms.Label
        Me.Label169 = New System.Windows.Forms.Label
        Me.CTB35 = New System.Windows.Forms.TextBox
        Me.CTB34 = New System.Windows.Forms.TextBox
        Me.CTB33 = New System.Windows.Forms.TextBox
        Me.CTB32 = New System.Windows.Forms.TextBox
        Me.CTB31 = New System.Windows.Forms.TextBox
        Me.CTE35 = New System.Windows.Forms.TextBox
        Me.CTE34 = New System.Windows.Forms.TextBox
        Me.CTE33 = New System.Windows.Forms.TextBox
        Me.CTE32 = New System.Windows.Forms.TextBox
        Me.CTE31 = New System.Windows.Forms.TextBox
        Me.CTS35 = New System.Windows.Forms.TextBox
        Me.CTS34 = New System.Windows.Forms.TextBox
        Me.CTS33 = New System.Windows.Forms.TextBox
        Me.CTS32 = New System.Windows.Forms.TextBox
        Me.CTS31 = New System.Windows.Forms.TextBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label160 = New System.Windows.Forms.Label
        Me.Label161 = New System.Windows.Forms.Label
        Me.Label162 = New System.Windows.Forms.Label
        Me.Label163 = New System.Windows.Forms.Label
        Me.Label164 = New System.Windows.Forms.Label
        Me.CTB25 = New System.Windows.Forms.TextBox
        Me.CTB24 = New System.Windows.Forms.TextBox
        Me.CTB23 = New System.Windows.Forms.TextBox
        Me.CTB22 = New System.Windows.Forms.TextBox
        Me.CTB21 = New System.Windows.Forms.TextBox
        Me.CTE25 = New System.Windows.Forms.TextBox
        Me.CTE24 = New System.Windows.Forms.TextBox
        Me.CTE23 = New System.Windows.Forms.TextBox
        Me.CTE22 = New System.Windows.Forms.TextBox
        Me.CTE21 = New System.Windows.Forms.TextBox
        Me.CTS25 = New System.Windows.Forms.TextBox
        Me.CTS24 = New System.Windows.Forms.TextBox
        Me.CTS23 = New System.Windows.Forms.TextBox
        Me.CTS22 = New System.Windows.Forms.TextBox
        Me.CTS21 = New System.Windows.Forms.TextBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label171 = New System.Windows.Forms.Label
        Me.Label172 = New System.Windows.Forms.Label
        Me.Label173 = New System.Windows.Forms.Label
        Me.Label174 = New System.Windows.Forms.Label
        Me.Label175 = New System.Windows.Forms.Label
        Me.CTB15 = New System.Windows.Forms.TextBox
        Me.CTB14 = New System.Windows.Forms.TextBox
        Me.CTB13 = New System.Windows.Forms.TextBox
        Me.CTB12 = New System.Windows.Forms.TextBox
        Me.CTB11 = New System.Windows.Forms.TextBox
        Me.CTE15 = New System.Windows.Forms.TextBox
        Me.CTE14 = New System.Windows.Forms.TextBox
        Me.CTE13 = New System.Windows.Forms.TextBox
        Me.CTE12 = New System.Windows.Forms.TextBox
        Me.CTE11 = New System.Windows.Forms.TextBox
        Me.CTS15 = New System.Windows.Forms.TextBox
        Me.CTS14 = New System.Windows.Forms.TextBox
        Me.CTS13 = New System.Windows.Forms.TextBox
        Me.CTS12 = New System.Windows.Forms.TextBox
        Me.CTS11 = New System.Windows.Forms.TextBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel6 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.Label202 = New System.Windows.Forms.Label
        Me.TxtCUTOTB12_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB12_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB12_1 = New System.Windows.Forms.TextBox
        Me.Label203 = New System.Windows.Forms.Label
        Me.TxtCUTOTB11_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB11_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB11_1 = New System.Windows.Forms.TextBox
        Me.Label204 = New System.Windows.Forms.Label
        Me.TxtCUTOTB10_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB10_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB10_1 = New System.Windows.Forms.TextBox
        Me.Label205 = New System.Windows.Forms.Label
        Me.TxtCUTOTB9_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB9_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB9_1 = New System.Windows.Forms.TextBox
        Me.Label206 = New System.Windows.Forms.Label
        Me.Label207 = New System.Windows.Forms.Label
        Me.Label208 = New System.Windows.Forms.Label
        Me.Label209 = New System.Windows.Forms.Label
        Me.Label210 = New System.Windows.Forms.Label
        Me.Label211 = New System.Windows.Forms.Label
        Me.Label212 = New System.Windows.Forms.Label
        Me.Label213 = New System.Windows.Forms.Label
        Me.TxtCUTOTB8_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB7_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB6_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB5_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB4_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB3_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB2_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB1_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB8_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB7_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB6_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB5_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB4_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB3_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB2_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB1_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB8_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB7_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB6_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB5_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB4_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB3_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB2_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTB1_1 = New System.Windows.Forms.TextBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Label216 = New System.Windows.Forms.Label
        Me.TxtCUTOTA12_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA12_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA12_1 = New System.Windows.Forms.TextBox
        Me.Label217 = New System.Windows.Forms.Label
        Me.TxtCUTOTA11_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA11_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA11_1 = New System.Windows.Forms.TextBox
        Me.Label218 = New System.Windows.Forms.Label
        Me.TxtCUTOTA10_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA10_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA10_1 = New System.Windows.Forms.TextBox
        Me.Label219 = New System.Windows.Forms.Label
        Me.TxtCUTOTA9_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA9_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA9_1 = New System.Windows.Forms.TextBox
        Me.Label220 = New System.Windows.Forms.Label
        Me.Label221 = New System.Windows.Forms.Label
        Me.Label222 = New System.Windows.Forms.Label
        Me.Label223 = New System.Windows.Forms.Label
        Me.Label224 = New System.Windows.Forms.Label
        Me.Label225 = New System.Windows.Forms.Label
        Me.Label226 = New System.Windows.Forms.Label
        Me.Label227 = New System.Windows.Forms.Label
        Me.TxtCUTOTA8_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA7_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA6_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA5_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA4_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA3_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA2_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA1_3 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA8_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA7_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA6_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA5_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA4_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA3_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA2_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA1_2 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA8_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA7_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA6_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA5_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA4_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA3_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA2_1 = New System.Windows.Forms.TextBox
        Me.TxtCUTOTA1_1 = New System.Windows.Forms.TextBox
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
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.StatusBar1 = New NETXP.Controls.Bars.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.XpGradientPanel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.XpGradientPanel3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel5.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.XpGradientPanel6.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'OpenFileDialog1
        '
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
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "")
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(72, 40)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(32, 20)
        Me.TextBox2.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 16)
        Me.Label3.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(112, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 9
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(152, 44)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(56, 16)
        Me.CheckBox4.TabIndex = 8
        Me.CheckBox4.Text = "นับสาย"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(112, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 7
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(72, 17)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(32, 20)
        Me.TextBox1.TabIndex = 6
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(8, 21)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(56, 16)
        Me.CheckBox3.TabIndex = 5
        Me.CheckBox3.Text = "สายเกิน"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(152, 24)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "เริ่มนับสายที่นาทีแรกเข้างาน"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(8, 40)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(152, 24)
        Me.CheckBox2.TabIndex = 4
        Me.CheckBox2.Text = "ปัดเฉพาะเศษที่เกิน ชม."
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage4.Location = New System.Drawing.Point(4, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(648, 379)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "ปัดสาย"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(880, 459)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage1.Controls.Add(Me.XpGradientPanel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(872, 433)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ปัดสาย"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.Controls.Add(Me.Button3)
        Me.XpGradientPanel4.Controls.Add(Me.HCKLate)
        Me.XpGradientPanel4.Controls.Add(Me.Label215)
        Me.XpGradientPanel4.Controls.Add(Me.Dec_Late)
        Me.XpGradientPanel4.Controls.Add(Me.Label214)
        Me.XpGradientPanel4.Controls.Add(Me.ck_SumBreakLate)
        Me.XpGradientPanel4.Controls.Add(Me.RadioButton2)
        Me.XpGradientPanel4.Controls.Add(Me.RadioButton1)
        Me.XpGradientPanel4.Controls.Add(Me.ck_Late_All_Beforce)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel4.Controls.Add(Me.ck_LateToPayroll)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox14)
        Me.XpGradientPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
    End Sub

#End Region

End Class
