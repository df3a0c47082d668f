Partial Class frmConfigShift
    Inherits System.Windows.Forms.Form

	Friend WithEvents msk_Time2E As Janus.Windows.GridEX.EditControls.MaskEdit
	Friend WithEvents msk_Time2S As Janus.Windows.GridEX.EditControls.MaskEdit
	Friend WithEvents msk_Time1E As Janus.Windows.GridEX.EditControls.MaskEdit
	Friend WithEvents msk_Time1S As Janus.Windows.GridEX.EditControls.MaskEdit
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents Label33 As System.Windows.Forms.Label
	Friend WithEvents Label34 As System.Windows.Forms.Label
	Friend WithEvents Label35 As System.Windows.Forms.Label
	Friend WithEvents Label36 As System.Windows.Forms.Label
	Friend WithEvents Label37 As System.Windows.Forms.Label
	Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
	Friend WithEvents txtM_HD8 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_HD7 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_HD6 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_HD5 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_HD4 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_HD3 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_HD2 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_HD1 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_H8 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_H7 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_H6 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_H5 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_H4 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_H3 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_H2 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_H1 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_D8 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_D7 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_D6 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_D5 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_D4 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_D3 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_D2 As System.Windows.Forms.TextBox
	Friend WithEvents txtM_D1 As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
	Friend WithEvents txtD_HD8 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_HD7 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_HD6 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_HD5 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_HD4 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_HD3 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_HD2 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_HD1 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_H8 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_H7 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_H6 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_H5 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_H4 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_H3 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_H2 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_H1 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_D8 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_D7 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_D6 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_D5 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_D4 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_D3 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_D2 As System.Windows.Forms.TextBox
	Friend WithEvents txtD_D1 As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
	Friend WithEvents txtM_FoodHD As System.Windows.Forms.TextBox
	Friend WithEvents txtM_ShiftHD As System.Windows.Forms.TextBox
	Friend WithEvents txtM_FoodH As System.Windows.Forms.TextBox
	Friend WithEvents txtM_ShiftH As System.Windows.Forms.TextBox
	Friend WithEvents txtM_FoodD As System.Windows.Forms.TextBox
	Friend WithEvents txtM_ShiftD As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
	Friend WithEvents txtD_FoodHD As System.Windows.Forms.TextBox
	Friend WithEvents txtD_ShiftHD As System.Windows.Forms.TextBox
	Friend WithEvents txtD_FoodH As System.Windows.Forms.TextBox
	Friend WithEvents txtD_ShiftH As System.Windows.Forms.TextBox
	Friend WithEvents txtD_FoodD As System.Windows.Forms.TextBox
	Friend WithEvents txtD_ShiftD As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
	Friend WithEvents txtM_OverFoodHD As System.Windows.Forms.TextBox
	Friend WithEvents txtM_OverShiftHD As System.Windows.Forms.TextBox
	Friend WithEvents txtM_OverFoodH As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Creates every control, sets up the toolbar, the outer panel and the two groups the other
    ''' parts leave out (GroupBox33 and GroupBox34), then runs the remaining designer parts in order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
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
        Me.gexShift = New Janus.Windows.GridEX.GridEX
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.txtShiftM = New System.Windows.Forms.TextBox
        Me.txtFoodM = New System.Windows.Forms.TextBox
        Me.ckbLate_N = New System.Windows.Forms.CheckBox
        Me.ckbBeforce_N = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtShiftD = New System.Windows.Forms.TextBox
        Me.txtFoodD = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ckbBeforceOT = New System.Windows.Forms.CheckBox
        Me.ckbLateOT = New System.Windows.Forms.CheckBox
        Me.txt_Shift_Name = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdb_1 = New System.Windows.Forms.RadioButton
        Me.txt_Shift_Code = New System.Windows.Forms.TextBox
        Me.rdb_2 = New System.Windows.Forms.RadioButton
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.txt_TimeOverOT = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.txt_Timespecial = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.msk_Time8E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time8S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time7E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time7S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time6E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time6S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time5E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time5S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time4E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time4S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time3E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time3S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtM_OverShiftH = New System.Windows.Forms.TextBox
        Me.txtM_OverFoodD = New System.Windows.Forms.TextBox
        Me.txtM_OverShiftD = New System.Windows.Forms.TextBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.txtD_OverFoodHD = New System.Windows.Forms.TextBox
        Me.txtD_OverShiftHD = New System.Windows.Forms.TextBox
        Me.txtD_OverFoodH = New System.Windows.Forms.TextBox
        Me.txtD_OverShiftH = New System.Windows.Forms.TextBox
        Me.txtD_OverFoodD = New System.Windows.Forms.TextBox
        Me.txtD_OverShiftD = New System.Windows.Forms.TextBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.txtM_SpecialHD = New System.Windows.Forms.TextBox
        Me.txtM_SpecialH = New System.Windows.Forms.TextBox
        Me.txtM_SpecialD = New System.Windows.Forms.TextBox
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.txtD_SpecialHD = New System.Windows.Forms.TextBox
        Me.txtD_SpecialH = New System.Windows.Forms.TextBox
        Me.txtD_SpecialD = New System.Windows.Forms.TextBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.msk_TimeOut = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Total_Break = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_TimebreakE = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_TimebreakS = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Sine_Late = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_TimeIn = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_SinceIn = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label28 = New System.Windows.Forms.Label
        Me.txt_Time_to_Shift = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.ckb_LateTimeBreak = New System.Windows.Forms.CheckBox
        Me.ckb_BeforeTimeBreak = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.gbCHR = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.mskTime_countHour = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mskTotalTimeF = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mskTimeF = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.mskTimeFin = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label14 = New System.Windows.Forms.Label
        Me.ckbTimeFIN = New System.Windows.Forms.CheckBox
        Me.CM2 = New System.Windows.Forms.ContextMenu
        Me.txt_OT2 = New System.Windows.Forms.TextBox
        Me.txt_OT1 = New System.Windows.Forms.TextBox
        Me.txt_OT4 = New System.Windows.Forms.TextBox
        Me.txt_OT3 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtMAB = New System.Windows.Forms.TextBox
        Me.txtMAB1 = New System.Windows.Forms.TextBox
        Me.TXTMAB2 = New System.Windows.Forms.TextBox
        Me.ckbA = New System.Windows.Forms.CheckBox
        Me.ckbB = New System.Windows.Forms.CheckBox
        Me.ckPayholidayShift_Food = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.prirovexM38 = New System.Windows.Forms.TextBox
        Me.prirovexM37 = New System.Windows.Forms.TextBox
        Me.prirovexM36 = New System.Windows.Forms.TextBox
        Me.prirovexM35 = New System.Windows.Forms.TextBox
        Me.prirovexM34 = New System.Windows.Forms.TextBox
        Me.prirovexM33 = New System.Windows.Forms.TextBox
        Me.prirovexM32 = New System.Windows.Forms.TextBox
        Me.prirovexM31 = New System.Windows.Forms.TextBox
        Me.prirovexM28 = New System.Windows.Forms.TextBox
        Me.prirovexM27 = New System.Windows.Forms.TextBox
        Me.prirovexM26 = New System.Windows.Forms.TextBox
        Me.prirovexM25 = New System.Windows.Forms.TextBox
        Me.prirovexM24 = New System.Windows.Forms.TextBox
        Me.prirovexM23 = New System.Windows.Forms.TextBox
        Me.prirovexM22 = New System.Windows.Forms.TextBox
        Me.prirovexM21 = New System.Windows.Forms.TextBox
        Me.prirovexM18 = New System.Windows.Forms.TextBox
        Me.prirovexM17 = New System.Windows.Forms.TextBox
        Me.prirovexM16 = New System.Windows.Forms.TextBox
        Me.prirovexM15 = New System.Windows.Forms.TextBox
        Me.prirovexM14 = New System.Windows.Forms.TextBox
        Me.prirovexM13 = New System.Windows.Forms.TextBox
        Me.prirovexM12 = New System.Windows.Forms.TextBox
        Me.prirovexM11 = New System.Windows.Forms.TextBox
        Me.prirovexD38 = New System.Windows.Forms.TextBox
        Me.prirovexD37 = New System.Windows.Forms.TextBox
        Me.prirovexD36 = New System.Windows.Forms.TextBox
        Me.prirovexD35 = New System.Windows.Forms.TextBox
        Me.prirovexD34 = New System.Windows.Forms.TextBox
        Me.prirovexD33 = New System.Windows.Forms.TextBox
        Me.prirovexD32 = New System.Windows.Forms.TextBox
        Me.prirovexD31 = New System.Windows.Forms.TextBox
        Me.prirovexD28 = New System.Windows.Forms.TextBox
        Me.prirovexD27 = New System.Windows.Forms.TextBox
        Me.prirovexD26 = New System.Windows.Forms.TextBox
        Me.prirovexD25 = New System.Windows.Forms.TextBox
        Me.prirovexD24 = New System.Windows.Forms.TextBox
        Me.prirovexD23 = New System.Windows.Forms.TextBox
        Me.prirovexD22 = New System.Windows.Forms.TextBox
        Me.prirovexD21 = New System.Windows.Forms.TextBox
        Me.prirovexD18 = New System.Windows.Forms.TextBox
        Me.prirovexD17 = New System.Windows.Forms.TextBox
        Me.prirovexD16 = New System.Windows.Forms.TextBox
        Me.prirovexD15 = New System.Windows.Forms.TextBox
        Me.prirovexD14 = New System.Windows.Forms.TextBox
        Me.prirovexD13 = New System.Windows.Forms.TextBox
        Me.prirovexD12 = New System.Windows.Forms.TextBox
        Me.prirovexD11 = New System.Windows.Forms.TextBox
        Me.bttPRIROVEX = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Msk_totalTime = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label22 = New System.Windows.Forms.Label
        Me.ckCalOTAutoShift = New System.Windows.Forms.CheckBox
        Me.txtCkMoveLate = New System.Windows.Forms.TextBox
        Me.txtckMoveBeforce = New System.Windows.Forms.TextBox
        Me.ckShiftFood_Leave = New System.Windows.Forms.CheckBox
        Me.ckHreal = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.ckbTimeFOut = New System.Windows.Forms.CheckBox
        Me.ToolBarButton14 = New System.Windows.Forms.ToolBarButton
        Me.s3 = New System.Windows.Forms.TextBox
        Me.s2 = New System.Windows.Forms.TextBox
        Me.s1 = New System.Windows.Forms.TextBox
        Me.s6 = New System.Windows.Forms.TextBox
        Me.s5 = New System.Windows.Forms.TextBox
        Me.s4 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.SH_2 = New System.Windows.Forms.TextBox
        Me.SH_1 = New System.Windows.Forms.TextBox
        Me.txtCkMoveLate2 = New System.Windows.Forms.TextBox
        Me.txtckMoveBeforce2 = New System.Windows.Forms.TextBox
        Me.CK_LimilOTLow = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TShiftRam = New System.Windows.Forms.TextBox
        Me.Tram = New System.Windows.Forms.Label
        Me.CountShift = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.LateCutShift = New System.Windows.Forms.TextBox
        Me.CanNotRequestOT = New System.Windows.Forms.CheckBox
        Me.cksplitShift = New System.Windows.Forms.CheckBox
        Me.ckShiftkiTo = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.LamtanOT5 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.LamtanOT4 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.LamtanOT2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.LamtanOT1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.LamtanOT6 = New System.Windows.Forms.TextBox
        Me.LamtanOT3 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.LamtanOT8 = New System.Windows.Forms.TextBox
        Me.LamtanOT7 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.FoodMMthD = New System.Windows.Forms.TextBox
        Me.FoodMMthM = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.LateDelinewBD2 = New System.Windows.Forms.TextBox
        Me.LateDelinewBD1 = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.LateDelinew2 = New System.Windows.Forms.TextBox
        Me.LateDelinew1 = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.LateDelinew3 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Compart6 = New System.Windows.Forms.TextBox
        Me.Compart4 = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Compart5 = New System.Windows.Forms.TextBox
        Me.Compart3 = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Compart1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label65 = New System.Windows.Forms.Label
        Me.Compart2 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.StartBreak = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label67 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.CKnotPayOT = New System.Windows.Forms.CheckBox
        Me.CkLateOT = New System.Windows.Forms.CheckBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.BreakOT = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.mccDayorNight = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.ME2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.ME1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label71 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.ark11 = New System.Windows.Forms.TextBox
        Me.ark10 = New System.Windows.Forms.TextBox
        Me.ark6 = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.ark3 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label72 = New System.Windows.Forms.Label
        Me.ark1 = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.ark2 = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.CK_ViCountShift = New System.Windows.Forms.CheckBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.ark5 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.ark4 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.ark14 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label82 = New System.Windows.Forms.Label
        Me.ark13 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.ark12 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label83 = New System.Windows.Forms.Label
        Me.ark16 = New System.Windows.Forms.TextBox
        Me.ark15 = New System.Windows.Forms.TextBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.ark9 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label76 = New System.Windows.Forms.Label
        Me.ark8 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.ark7 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label74 = New System.Windows.Forms.Label
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.CK_LimilOTLowB = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.ckCalOTAutoShiftB = New System.Windows.Forms.CheckBox
        Me.ckCalOTAutoShiftA = New System.Windows.Forms.CheckBox
        Me.CK_LimilOTLowA = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.LimitOTB = New System.Windows.Forms.TextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.LimitOTA = New System.Windows.Forms.TextBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.TFN4 = New System.Windows.Forms.TextBox
        Me.TSN3 = New System.Windows.Forms.TextBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.TFN2 = New System.Windows.Forms.TextBox
        Me.TSN1 = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.TSN6 = New System.Windows.Forms.TextBox
        Me.TSN4 = New System.Windows.Forms.TextBox
        Me.TSN2 = New System.Windows.Forms.TextBox
        Me.TFN6 = New System.Windows.Forms.TextBox
        Me.TSN5 = New System.Windows.Forms.TextBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.TFN5 = New System.Windows.Forms.TextBox
        Me.TFN3 = New System.Windows.Forms.TextBox
        Me.TFN1 = New System.Windows.Forms.TextBox
        Me.TFN8 = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.TFN7 = New System.Windows.Forms.TextBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.TFN10 = New System.Windows.Forms.TextBox
        Me.TFN9 = New System.Windows.Forms.TextBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.txtPrineno = New System.Windows.Forms.TextBox
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.Bcar2 = New System.Windows.Forms.TextBox
        Me.Label101 = New System.Windows.Forms.Label
        Me.Bcar1 = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Auto_2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Auto_1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.Mcar6 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Mcar5 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label110 = New System.Windows.Forms.Label
        Me.Mcar4 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Mcar3 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label114 = New System.Windows.Forms.Label
        Me.Mcar2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Mcar1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label115 = New System.Windows.Forms.Label
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.TxtS12 = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.TxtS11 = New System.Windows.Forms.TextBox
        Me.Label109 = New System.Windows.Forms.Label
        Me.TxtS23 = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.TxtS22 = New System.Windows.Forms.TextBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.TxtS21 = New System.Windows.Forms.TextBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.TxtS13 = New System.Windows.Forms.TextBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.TxtSF4 = New System.Windows.Forms.TextBox
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.TxtSF3 = New System.Windows.Forms.TextBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.TxtSF1 = New System.Windows.Forms.TextBox
        Me.TxtSF2 = New System.Windows.Forms.TextBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.txtV2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtV1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.txtV4 = New System.Windows.Forms.TextBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.txtV3 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.msk_Time2E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time2S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time1E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.msk_Time1S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.txtM_HD8 = New System.Windows.Forms.TextBox
        Me.txtM_HD7 = New System.Windows.Forms.TextBox
        Me.txtM_HD6 = New System.Windows.Forms.TextBox
        Me.txtM_HD5 = New System.Windows.Forms.TextBox
        Me.txtM_HD4 = New System.Windows.Forms.TextBox
        Me.txtM_HD3 = New System.Windows.Forms.TextBox
        Me.txtM_HD2 = New System.Windows.Forms.TextBox
        Me.txtM_HD1 = New System.Windows.Forms.TextBox
        Me.txtM_H8 = New System.Windows.Forms.TextBox
        Me.txtM_H7 = New System.Windows.Forms.TextBox
        Me.txtM_H6 = New System.Windows.Forms.TextBox
        Me.txtM_H5 = New System.Windows.Forms.TextBox
        Me.txtM_H4 = New System.Windows.Forms.TextBox
        Me.txtM_H3 = New System.Windows.Forms.TextBox
        Me.txtM_H2 = New System.Windows.Forms.TextBox
        Me.txtM_H1 = New System.Windows.Forms.TextBox
        Me.txtM_D8 = New System.Windows.Forms.TextBox
        Me.txtM_D7 = New System.Windows.Forms.TextBox
        Me.txtM_D6 = New System.Windows.Forms.TextBox
        Me.txtM_D5 = New System.Windows.Forms.TextBox
        Me.txtM_D4 = New System.Windows.Forms.TextBox
        Me.txtM_D3 = New System.Windows.Forms.TextBox
        Me.txtM_D2 = New System.Windows.Forms.TextBox
        Me.txtM_D1 = New System.Windows.Forms.TextBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.txtD_HD8 = New System.Windows.Forms.TextBox
        Me.txtD_HD7 = New System.Windows.Forms.TextBox
        Me.txtD_HD6 = New System.Windows.Forms.TextBox
        Me.txtD_HD5 = New System.Windows.Forms.TextBox
        Me.txtD_HD4 = New System.Windows.Forms.TextBox
        Me.txtD_HD3 = New System.Windows.Forms.TextBox
        Me.txtD_HD2 = New System.Windows.Forms.TextBox
        Me.txtD_HD1 = New System.Windows.Forms.TextBox
        Me.txtD_H8 = New System.Windows.Forms.TextBox
        Me.txtD_H7 = New System.Windows.Forms.TextBox
        Me.txtD_H6 = New System.Windows.Forms.TextBox
        Me.txtD_H5 = New System.Windows.Forms.TextBox
        Me.txtD_H4 = New System.Windows.Forms.TextBox
        Me.txtD_H3 = New System.Windows.Forms.TextBox
        Me.txtD_H2 = New System.Windows.Forms.TextBox
        Me.txtD_H1 = New System.Windows.Forms.TextBox
        Me.txtD_D8 = New System.Windows.Forms.TextBox
        Me.txtD_D7 = New System.Windows.Forms.TextBox
        Me.txtD_D6 = New System.Windows.Forms.TextBox
        Me.txtD_D5 = New System.Windows.Forms.TextBox
        Me.txtD_D4 = New System.Windows.Forms.TextBox
        Me.txtD_D3 = New System.Windows.Forms.TextBox
        Me.txtD_D2 = New System.Windows.Forms.TextBox
        Me.txtD_D1 = New System.Windows.Forms.TextBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.txtM_FoodHD = New System.Windows.Forms.TextBox
        Me.txtM_ShiftHD = New System.Windows.Forms.TextBox
        Me.txtM_FoodH = New System.Windows.Forms.TextBox
        Me.txtM_ShiftH = New System.Windows.Forms.TextBox
        Me.txtM_FoodD = New System.Windows.Forms.TextBox
        Me.txtM_ShiftD = New System.Windows.Forms.TextBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.txtD_FoodHD = New System.Windows.Forms.TextBox
        Me.txtD_ShiftHD = New System.Windows.Forms.TextBox
        Me.txtD_FoodH = New System.Windows.Forms.TextBox
        Me.txtD_ShiftH = New System.Windows.Forms.TextBox
        Me.txtD_FoodD = New System.Windows.Forms.TextBox
        Me.txtD_ShiftD = New System.Windows.Forms.TextBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.txtM_OverFoodHD = New System.Windows.Forms.TextBox
        Me.txtM_OverShiftHD = New System.Windows.Forms.TextBox
        Me.txtM_OverFoodH = New System.Windows.Forms.TextBox
        Me.txtFurukawa = New System.Windows.Forms.TextBox
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.gbCHR.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        CType(Me.gexShift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgView.TransparentColor = System.Drawing.Color.Transparent
        '
        'tlbMenubar
        '
        Me.tlbMenubar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13, Me.ToolBarButton14})
        Me.tlbMenubar.ButtonSize = New System.Drawing.Size(36, 49)
        Me.tlbMenubar.DisFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tlbMenubar.DisFontColor = System.Drawing.Color.Red
        Me.tlbMenubar.DropDownArrows = True
        Me.tlbMenubar.EndColor = System.Drawing.Color.LightSkyBlue
        Me.tlbMenubar.FontColor = System.Drawing.Color.Black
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
        Me.tlbMenubar.Size = New System.Drawing.Size(1220, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 0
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
        Me.ToolBarButton12.Text = "กลางวัน/กลางคืน"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.ImageIndex = 12
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Tag = "13"
        Me.ToolBarButton13.Text = "   ออก"
        '
        'ToolBarButton14
        '
        Me.ToolBarButton14.Name = "ToolBarButton14"
        Me.ToolBarButton14.Tag = "14"
        Me.ToolBarButton14.Text = "ค่าเวร"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox11)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox32)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox35)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox7)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox10)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox8)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox9)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox19)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox28)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox29)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox31)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox33)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox34)
        Me.XpGradientPanel1.Controls.Add(Me.CK_ViCountShift)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.AutoScroll = True
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(986, 647)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox33
        '
        Me.GroupBox33.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox33.Controls.Add(Me.Label115)
        Me.GroupBox33.Controls.Add(Me.Mcar1)
        Me.GroupBox33.Controls.Add(Me.Mcar2)
        Me.GroupBox33.Controls.Add(Me.Label114)
        Me.GroupBox33.Controls.Add(Me.Mcar3)
        Me.GroupBox33.Controls.Add(Me.Mcar4)
        Me.GroupBox33.Controls.Add(Me.Label110)
        Me.GroupBox33.Controls.Add(Me.Mcar5)
        Me.GroupBox33.Controls.Add(Me.Mcar6)
        Me.GroupBox33.Enabled = False
        Me.GroupBox33.Location = New System.Drawing.Point(533, 545)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(259, 100)
        Me.GroupBox33.TabIndex = 288
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "ค่ารถ"
        Me.GroupBox33.Visible = False
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Location = New System.Drawing.Point(16, 49)
        Me.Label114.Name = "Label114"
        Me.Label114.TabIndex = 210
        Me.Label114.Text = "2."
        '
        'Mcar3
        '
        Me.Mcar3.BackColor = System.Drawing.Color.White
        Me.Mcar3.Location = New System.Drawing.Point(102, 48)
        Me.Mcar3.Mask = "##:##"
        Me.Mcar3.Name = "Mcar3"
        Me.Mcar3.Size = New System.Drawing.Size(51, 20)
        Me.Mcar3.TabIndex = 211
        Me.Mcar3.Text = "  :  "
        Me.Mcar3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Mcar4
        '
        Me.Mcar4.BackColor = System.Drawing.Color.White
        Me.Mcar4.Location = New System.Drawing.Point(158, 48)
        Me.Mcar4.Mask = "##:##"
        Me.Mcar4.Name = "Mcar4"
        Me.Mcar4.Size = New System.Drawing.Size(51, 20)
        Me.Mcar4.TabIndex = 212
        Me.Mcar4.Text = "  :  "
        Me.Mcar4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Location = New System.Drawing.Point(16, 73)
        Me.Label110.Name = "Label110"
        Me.Label110.TabIndex = 213
        Me.Label110.Text = "3."
        '
        'Mcar5
        '
        Me.Mcar5.BackColor = System.Drawing.Color.White
        Me.Mcar5.Location = New System.Drawing.Point(102, 72)
        Me.Mcar5.Mask = "##:##"
        Me.Mcar5.Name = "Mcar5"
        Me.Mcar5.Size = New System.Drawing.Size(51, 20)
        Me.Mcar5.TabIndex = 214
        Me.Mcar5.Text = "  :  "
        Me.Mcar5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Mcar6
        '
        Me.Mcar6.BackColor = System.Drawing.Color.White
        Me.Mcar6.Location = New System.Drawing.Point(158, 72)
        Me.Mcar6.Mask = "##:##"
        Me.Mcar6.Name = "Mcar6"
        Me.Mcar6.Size = New System.Drawing.Size(51, 20)
        Me.Mcar6.TabIndex = 215
        Me.Mcar6.Text = "  :  "
        Me.Mcar6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox34
        '
        Me.GroupBox34.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox34.Controls.Add(Me.Label113)
        Me.GroupBox34.Controls.Add(Me.Label119)
        Me.GroupBox34.Controls.Add(Me.TxtS11)
        Me.GroupBox34.Controls.Add(Me.Label117)
        Me.GroupBox34.Controls.Add(Me.TxtS12)
        Me.GroupBox34.Controls.Add(Me.Label107)
        Me.GroupBox34.Controls.Add(Me.TxtS13)
        Me.GroupBox34.Controls.Add(Me.Label118)
        Me.GroupBox34.Controls.Add(Me.Label111)
        Me.GroupBox34.Controls.Add(Me.TxtS21)
        Me.GroupBox34.Controls.Add(Me.Label116)
        Me.GroupBox34.Controls.Add(Me.TxtS22)
        Me.GroupBox34.Controls.Add(Me.Label109)
        Me.GroupBox34.Controls.Add(Me.TxtS23)
        Me.GroupBox34.Controls.Add(Me.Label124)
        Me.GroupBox34.Controls.Add(Me.Label123)
        Me.GroupBox34.Controls.Add(Me.TxtSF1)
        Me.GroupBox34.Controls.Add(Me.Label120)
        Me.GroupBox34.Controls.Add(Me.TxtSF2)
        Me.GroupBox34.Controls.Add(Me.Label127)
        Me.GroupBox34.Controls.Add(Me.TxtSF3)
        Me.GroupBox34.Controls.Add(Me.Label125)
        Me.GroupBox34.Controls.Add(Me.TxtSF4)
        Me.GroupBox34.Controls.Add(Me.Label121)
        Me.GroupBox34.Controls.Add(Me.Label122)
        Me.GroupBox34.Controls.Add(Me.Label126)
        Me.GroupBox34.Enabled = False
        Me.GroupBox34.Location = New System.Drawing.Point(533, 545)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(420, 100)
        Me.GroupBox34.TabIndex = 289
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = ""
        Me.GroupBox34.Visible = False
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Location = New System.Drawing.Point(8, 25)
        Me.Label113.Name = "Label113"
        Me.Label113.TabIndex = 220
        Me.Label113.Text = "1."
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Location = New System.Drawing.Point(36, 25)
        Me.Label119.Name = "Label119"
        Me.Label119.TabIndex = 221
        Me.Label119.Text = "1"
        '
        'TxtS11
        '
        Me.TxtS11.BackColor = System.Drawing.Color.White
        Me.TxtS11.Location = New System.Drawing.Point(54, 22)
        Me.TxtS11.Name = "TxtS11"
        Me.TxtS11.Size = New System.Drawing.Size(40, 20)
        Me.TxtS11.TabIndex = 222
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Location = New System.Drawing.Point(130, 25)
        Me.Label117.Name = "Label117"
        Me.Label117.TabIndex = 223
        Me.Label117.Text = "2"
        '
        'TxtS12
        '
        Me.TxtS12.BackColor = System.Drawing.Color.White
        Me.TxtS12.Location = New System.Drawing.Point(148, 22)
        Me.TxtS12.Name = "TxtS12"
        Me.TxtS12.Size = New System.Drawing.Size(40, 20)
        Me.TxtS12.TabIndex = 224
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Location = New System.Drawing.Point(224, 25)
        Me.Label107.Name = "Label107"
        Me.Label107.TabIndex = 225
        Me.Label107.Text = "3"
        '
        'TxtS13
        '
        Me.TxtS13.BackColor = System.Drawing.Color.White
        Me.TxtS13.Location = New System.Drawing.Point(242, 22)
        Me.TxtS13.Name = "TxtS13"
        Me.TxtS13.Size = New System.Drawing.Size(40, 20)
        Me.TxtS13.TabIndex = 226
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Location = New System.Drawing.Point(8, 49)
        Me.Label118.Name = "Label118"
        Me.Label118.TabIndex = 227
        Me.Label118.Text = "2."
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Location = New System.Drawing.Point(36, 49)
        Me.Label111.Name = "Label111"
        Me.Label111.TabIndex = 228
        Me.Label111.Text = "1"
        '
        'TxtS21
        '
        Me.TxtS21.BackColor = System.Drawing.Color.White
        Me.TxtS21.Location = New System.Drawing.Point(54, 46)
        Me.TxtS21.Name = "TxtS21"
        Me.TxtS21.Size = New System.Drawing.Size(40, 20)
        Me.TxtS21.TabIndex = 229
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.Location = New System.Drawing.Point(130, 49)
        Me.Label116.Name = "Label116"
        Me.Label116.TabIndex = 230
        Me.Label116.Text = "2"
        '
        'TxtS22
        '
        Me.TxtS22.BackColor = System.Drawing.Color.White
        Me.TxtS22.Location = New System.Drawing.Point(148, 46)
        Me.TxtS22.Name = "TxtS22"
        Me.TxtS22.Size = New System.Drawing.Size(40, 20)
        Me.TxtS22.TabIndex = 231
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Location = New System.Drawing.Point(224, 49)
        Me.Label109.Name = "Label109"
        Me.Label109.TabIndex = 232
        Me.Label109.Text = "3"
        '
        'TxtS23
        '
        Me.TxtS23.BackColor = System.Drawing.Color.White
        Me.TxtS23.Location = New System.Drawing.Point(242, 46)
        Me.TxtS23.Name = "TxtS23"
        Me.TxtS23.Size = New System.Drawing.Size(40, 20)
        Me.TxtS23.TabIndex = 233
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Location = New System.Drawing.Point(8, 73)
        Me.Label124.Name = "Label124"
        Me.Label124.TabIndex = 234
        Me.Label124.Text = "3."
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Location = New System.Drawing.Point(36, 73)
        Me.Label123.Name = "Label123"
        Me.Label123.TabIndex = 235
        Me.Label123.Text = "1"
        '
        'TxtSF1
        '
        Me.TxtSF1.BackColor = System.Drawing.Color.White
        Me.TxtSF1.Location = New System.Drawing.Point(54, 70)
        Me.TxtSF1.Name = "TxtSF1"
        Me.TxtSF1.Size = New System.Drawing.Size(40, 20)
        Me.TxtSF1.TabIndex = 236
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Location = New System.Drawing.Point(130, 73)
        Me.Label120.Name = "Label120"
        Me.Label120.TabIndex = 237
        Me.Label120.Text = "2"
        '
        'TxtSF2
        '
        Me.TxtSF2.BackColor = System.Drawing.Color.White
        Me.TxtSF2.Location = New System.Drawing.Point(148, 70)
        Me.TxtSF2.Name = "TxtSF2"
        Me.TxtSF2.Size = New System.Drawing.Size(40, 20)
        Me.TxtSF2.TabIndex = 238
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Location = New System.Drawing.Point(224, 73)
        Me.Label127.Name = "Label127"
        Me.Label127.TabIndex = 239
        Me.Label127.Text = "3"
        '
        'TxtSF3
        '
        Me.TxtSF3.BackColor = System.Drawing.Color.White
        Me.TxtSF3.Location = New System.Drawing.Point(242, 70)
        Me.TxtSF3.Name = "TxtSF3"
        Me.TxtSF3.Size = New System.Drawing.Size(40, 20)
        Me.TxtSF3.TabIndex = 240
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Location = New System.Drawing.Point(318, 73)
        Me.Label125.Name = "Label125"
        Me.Label125.TabIndex = 241
        Me.Label125.Text = "4"
        '
        'TxtSF4
        '
        Me.TxtSF4.BackColor = System.Drawing.Color.White
        Me.TxtSF4.Location = New System.Drawing.Point(336, 70)
        Me.TxtSF4.Name = "TxtSF4"
        Me.TxtSF4.Size = New System.Drawing.Size(40, 20)
        Me.TxtSF4.TabIndex = 242
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Location = New System.Drawing.Point(0, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.TabIndex = 243
        Me.Label121.Text = ""
        Me.Label121.Visible = False
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Location = New System.Drawing.Point(0, 0)
        Me.Label122.Name = "Label122"
        Me.Label122.TabIndex = 244
        Me.Label122.Text = ""
        Me.Label122.Visible = False
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Location = New System.Drawing.Point(0, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.TabIndex = 245
        Me.Label126.Text = ""
        Me.Label126.Visible = False
        '
        'txtFurukawa
        '
        Me.GroupBox2.Controls.Add(Me.txtFurukawa)
        Me.txtFurukawa.BackColor = System.Drawing.Color.White
        Me.txtFurukawa.Location = New System.Drawing.Point(410, 400)
        Me.txtFurukawa.Name = "txtFurukawa"
        Me.txtFurukawa.Size = New System.Drawing.Size(32, 20)
        Me.txtFurukawa.TabIndex = 274
        Me.txtFurukawa.Visible = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

    Friend WithEvents txtFurukawa As System.Windows.Forms.TextBox

End Class
