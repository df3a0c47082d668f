Partial Class frmShiftSummer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShiftSummer))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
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
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.MccCkSum = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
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
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.mmcSelec = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.T11_13 = New System.Windows.Forms.TextBox
        Me.T11_12 = New System.Windows.Forms.TextBox
        Me.T11_11 = New System.Windows.Forms.TextBox
        Me.T11_10 = New System.Windows.Forms.TextBox
        Me.T11_9 = New System.Windows.Forms.TextBox
        Me.T11_8 = New System.Windows.Forms.TextBox
        Me.T11_7 = New System.Windows.Forms.TextBox
        Me.T11_6 = New System.Windows.Forms.TextBox
        Me.T11_5 = New System.Windows.Forms.TextBox
        Me.T11_4 = New System.Windows.Forms.TextBox
        Me.T11_3 = New System.Windows.Forms.TextBox
        Me.T11_2 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.T11_1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT11_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT11_D1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.T12_13 = New System.Windows.Forms.TextBox
        Me.T12_12 = New System.Windows.Forms.TextBox
        Me.T12_11 = New System.Windows.Forms.TextBox
        Me.T12_10 = New System.Windows.Forms.TextBox
        Me.T12_9 = New System.Windows.Forms.TextBox
        Me.T12_8 = New System.Windows.Forms.TextBox
        Me.T12_7 = New System.Windows.Forms.TextBox
        Me.T12_6 = New System.Windows.Forms.TextBox
        Me.T12_5 = New System.Windows.Forms.TextBox
        Me.T12_4 = New System.Windows.Forms.TextBox
        Me.T12_3 = New System.Windows.Forms.TextBox
        Me.T12_2 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.T12_1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT12_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT12_D1 = New System.Windows.Forms.TextBox
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.tlbMenubar.Size = New System.Drawing.Size(784, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 40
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
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 576)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(784, 24)
        Me.StatusBar1.TabIndex = 41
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
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.mmcSelec)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(784, 523)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 42
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(448, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(328, 40)
        Me.Label2.TabIndex = 440
        Me.Label2.Text = "สิทธิ์พักร้อน ตามระดับ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox13
        '
        Me.GroupBox13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.Label11)
        Me.GroupBox13.Controls.Add(Me.Label12)
        Me.GroupBox13.Controls.Add(Me.T12_13)
        Me.GroupBox13.Controls.Add(Me.T12_12)
        Me.GroupBox13.Controls.Add(Me.T12_11)
        Me.GroupBox13.Controls.Add(Me.T12_10)
        Me.GroupBox13.Controls.Add(Me.T12_9)
        Me.GroupBox13.Controls.Add(Me.T12_8)
        Me.GroupBox13.Controls.Add(Me.T12_7)
        Me.GroupBox13.Controls.Add(Me.T12_6)
        Me.GroupBox13.Controls.Add(Me.T12_5)
        Me.GroupBox13.Controls.Add(Me.T12_4)
        Me.GroupBox13.Controls.Add(Me.T12_3)
        Me.GroupBox13.Controls.Add(Me.T12_2)
        Me.GroupBox13.Controls.Add(Me.Label13)
        Me.GroupBox13.Controls.Add(Me.T12_1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT12_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT12_D1)
        Me.GroupBox13.Controls.Add(Me.Label8)
        Me.GroupBox13.Controls.Add(Me.Label9)
        Me.GroupBox13.Controls.Add(Me.T11_13)
        Me.GroupBox13.Controls.Add(Me.T11_12)
        Me.GroupBox13.Controls.Add(Me.T11_11)
        Me.GroupBox13.Controls.Add(Me.T11_10)
        Me.GroupBox13.Controls.Add(Me.T11_9)
        Me.GroupBox13.Controls.Add(Me.T11_8)
        Me.GroupBox13.Controls.Add(Me.T11_7)
        Me.GroupBox13.Controls.Add(Me.T11_6)
        Me.GroupBox13.Controls.Add(Me.T11_5)
        Me.GroupBox13.Controls.Add(Me.T11_4)
        Me.GroupBox13.Controls.Add(Me.T11_3)
        Me.GroupBox13.Controls.Add(Me.T11_2)
        Me.GroupBox13.Controls.Add(Me.Label10)
        Me.GroupBox13.Controls.Add(Me.T11_1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT11_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT11_D1)
        Me.GroupBox13.Controls.Add(Me.Label64)
        Me.GroupBox13.Controls.Add(Me.Label65)
        Me.GroupBox13.Controls.Add(Me.txN10)
        Me.GroupBox13.Controls.Add(Me.Txt_1012)
        Me.GroupBox13.Controls.Add(Me.Txt_1011)
        Me.GroupBox13.Controls.Add(Me.Txt_1010)
        Me.GroupBox13.Controls.Add(Me.Txt_109)
        Me.GroupBox13.Controls.Add(Me.Txt_108)
        Me.GroupBox13.Controls.Add(Me.Txt_107)
        Me.GroupBox13.Controls.Add(Me.Txt_106)
        Me.GroupBox13.Controls.Add(Me.Txt_105)
        Me.GroupBox13.Controls.Add(Me.Txt_104)
        Me.GroupBox13.Controls.Add(Me.Txt_103)
        Me.GroupBox13.Controls.Add(Me.Txt_102)
        Me.GroupBox13.Controls.Add(Me.Label66)
        Me.GroupBox13.Controls.Add(Me.Txt_101)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT10_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT10_D1)
        Me.GroupBox13.Controls.Add(Me.Label59)
        Me.GroupBox13.Controls.Add(Me.mccMonth)
        Me.GroupBox13.Controls.Add(Me.Label3)
        Me.GroupBox13.Controls.Add(Me.MccCkSum)
        Me.GroupBox13.Controls.Add(Me.Label31)
        Me.GroupBox13.Controls.Add(Me.Label32)
        Me.GroupBox13.Controls.Add(Me.Label33)
        Me.GroupBox13.Controls.Add(Me.Label34)
        Me.GroupBox13.Controls.Add(Me.Label35)
        Me.GroupBox13.Controls.Add(Me.Label36)
        Me.GroupBox13.Controls.Add(Me.Label37)
        Me.GroupBox13.Controls.Add(Me.Label38)
        Me.GroupBox13.Controls.Add(Me.Label39)
        Me.GroupBox13.Controls.Add(Me.RadioButton2)
        Me.GroupBox13.Controls.Add(Me.RDStart)
        Me.GroupBox13.Controls.Add(Me.Label30)
        Me.GroupBox13.Controls.Add(Me.Label21)
        Me.GroupBox13.Controls.Add(Me.Label22)
        Me.GroupBox13.Controls.Add(Me.Label23)
        Me.GroupBox13.Controls.Add(Me.Label24)
        Me.GroupBox13.Controls.Add(Me.Label25)
        Me.GroupBox13.Controls.Add(Me.Label26)
        Me.GroupBox13.Controls.Add(Me.Label27)
        Me.GroupBox13.Controls.Add(Me.Label28)
        Me.GroupBox13.Controls.Add(Me.Label29)
        Me.GroupBox13.Controls.Add(Me.Label20)
        Me.GroupBox13.Controls.Add(Me.txN9)
        Me.GroupBox13.Controls.Add(Me.txN8)
        Me.GroupBox13.Controls.Add(Me.txN7)
        Me.GroupBox13.Controls.Add(Me.txN6)
        Me.GroupBox13.Controls.Add(Me.txN5)
        Me.GroupBox13.Controls.Add(Me.txN4)
        Me.GroupBox13.Controls.Add(Me.txN3)
        Me.GroupBox13.Controls.Add(Me.txN2)
        Me.GroupBox13.Controls.Add(Me.txN1)
        Me.GroupBox13.Controls.Add(Me.M12)
        Me.GroupBox13.Controls.Add(Me.Txt_912)
        Me.GroupBox13.Controls.Add(Me.Txt_812)
        Me.GroupBox13.Controls.Add(Me.Txt_712)
        Me.GroupBox13.Controls.Add(Me.Txt_612)
        Me.GroupBox13.Controls.Add(Me.Txt_512)
        Me.GroupBox13.Controls.Add(Me.Txt_412)
        Me.GroupBox13.Controls.Add(Me.Txt_312)
        Me.GroupBox13.Controls.Add(Me.Txt_212)
        Me.GroupBox13.Controls.Add(Me.Txt_112)
        Me.GroupBox13.Controls.Add(Me.M11)
        Me.GroupBox13.Controls.Add(Me.Txt_911)
        Me.GroupBox13.Controls.Add(Me.Txt_811)
        Me.GroupBox13.Controls.Add(Me.Txt_711)
        Me.GroupBox13.Controls.Add(Me.Txt_611)
        Me.GroupBox13.Controls.Add(Me.Txt_511)
        Me.GroupBox13.Controls.Add(Me.Txt_411)
        Me.GroupBox13.Controls.Add(Me.Txt_311)
        Me.GroupBox13.Controls.Add(Me.Txt_211)
        Me.GroupBox13.Controls.Add(Me.Txt_111)
        Me.GroupBox13.Controls.Add(Me.M10)
        Me.GroupBox13.Controls.Add(Me.Txt_910)
        Me.GroupBox13.Controls.Add(Me.Txt_810)
        Me.GroupBox13.Controls.Add(Me.Txt_710)
        Me.GroupBox13.Controls.Add(Me.Txt_610)
        Me.GroupBox13.Controls.Add(Me.Txt_510)
        Me.GroupBox13.Controls.Add(Me.Txt_410)
        Me.GroupBox13.Controls.Add(Me.Txt_310)
        Me.GroupBox13.Controls.Add(Me.Txt_210)
        Me.GroupBox13.Controls.Add(Me.Txt_110)
        Me.GroupBox13.Controls.Add(Me.M9)
        Me.GroupBox13.Controls.Add(Me.Txt_99)
        Me.GroupBox13.Controls.Add(Me.Txt_89)
        Me.GroupBox13.Controls.Add(Me.Txt_79)
        Me.GroupBox13.Controls.Add(Me.Txt_69)
        Me.GroupBox13.Controls.Add(Me.Txt_59)
        Me.GroupBox13.Controls.Add(Me.Txt_49)
        Me.GroupBox13.Controls.Add(Me.Txt_39)
        Me.GroupBox13.Controls.Add(Me.Txt_29)
        Me.GroupBox13.Controls.Add(Me.Txt_19)
        Me.GroupBox13.Controls.Add(Me.M8)
        Me.GroupBox13.Controls.Add(Me.Txt_98)
        Me.GroupBox13.Controls.Add(Me.Txt_88)
        Me.GroupBox13.Controls.Add(Me.Txt_78)
        Me.GroupBox13.Controls.Add(Me.Txt_68)
        Me.GroupBox13.Controls.Add(Me.Txt_58)
        Me.GroupBox13.Controls.Add(Me.Txt_48)
        Me.GroupBox13.Controls.Add(Me.Txt_38)
        Me.GroupBox13.Controls.Add(Me.Txt_28)
        Me.GroupBox13.Controls.Add(Me.Txt_18)
        Me.GroupBox13.Controls.Add(Me.M7)
        Me.GroupBox13.Controls.Add(Me.Txt_97)
        Me.GroupBox13.Controls.Add(Me.Txt_87)
        Me.GroupBox13.Controls.Add(Me.Txt_77)
        Me.GroupBox13.Controls.Add(Me.Txt_67)
        Me.GroupBox13.Controls.Add(Me.Txt_57)
        Me.GroupBox13.Controls.Add(Me.Txt_47)
        Me.GroupBox13.Controls.Add(Me.Txt_37)
        Me.GroupBox13.Controls.Add(Me.Txt_27)
        Me.GroupBox13.Controls.Add(Me.Txt_17)
        Me.GroupBox13.Controls.Add(Me.M6)
        Me.GroupBox13.Controls.Add(Me.Txt_96)
        Me.GroupBox13.Controls.Add(Me.Txt_86)
        Me.GroupBox13.Controls.Add(Me.Txt_76)
        Me.GroupBox13.Controls.Add(Me.Txt_66)
        Me.GroupBox13.Controls.Add(Me.Txt_56)
        Me.GroupBox13.Controls.Add(Me.Txt_46)
        Me.GroupBox13.Controls.Add(Me.Txt_36)
        Me.GroupBox13.Controls.Add(Me.Txt_26)
        Me.GroupBox13.Controls.Add(Me.Txt_16)
        Me.GroupBox13.Controls.Add(Me.M5)
        Me.GroupBox13.Controls.Add(Me.Txt_95)
        Me.GroupBox13.Controls.Add(Me.Txt_85)
        Me.GroupBox13.Controls.Add(Me.Txt_75)
        Me.GroupBox13.Controls.Add(Me.Txt_65)
        Me.GroupBox13.Controls.Add(Me.Txt_55)
        Me.GroupBox13.Controls.Add(Me.Txt_45)
        Me.GroupBox13.Controls.Add(Me.Txt_35)
        Me.GroupBox13.Controls.Add(Me.Txt_25)
        Me.GroupBox13.Controls.Add(Me.Txt_15)
        Me.GroupBox13.Controls.Add(Me.M4)
        Me.GroupBox13.Controls.Add(Me.Txt_94)
        Me.GroupBox13.Controls.Add(Me.Txt_84)
        Me.GroupBox13.Controls.Add(Me.Txt_74)
        Me.GroupBox13.Controls.Add(Me.Txt_64)
        Me.GroupBox13.Controls.Add(Me.Txt_54)
        Me.GroupBox13.Controls.Add(Me.Txt_44)
        Me.GroupBox13.Controls.Add(Me.Txt_34)
        Me.GroupBox13.Controls.Add(Me.Txt_24)
        Me.GroupBox13.Controls.Add(Me.Txt_14)
        Me.GroupBox13.Controls.Add(Me.M3)
        Me.GroupBox13.Controls.Add(Me.Txt_93)
        Me.GroupBox13.Controls.Add(Me.Txt_83)
        Me.GroupBox13.Controls.Add(Me.Txt_73)
        Me.GroupBox13.Controls.Add(Me.Txt_63)
        Me.GroupBox13.Controls.Add(Me.Txt_53)
        Me.GroupBox13.Controls.Add(Me.Txt_43)
        Me.GroupBox13.Controls.Add(Me.Txt_33)
        Me.GroupBox13.Controls.Add(Me.Txt_23)
        Me.GroupBox13.Controls.Add(Me.Txt_13)
        Me.GroupBox13.Controls.Add(Me.M2)
        Me.GroupBox13.Controls.Add(Me.Txt_92)
        Me.GroupBox13.Controls.Add(Me.Txt_82)
        Me.GroupBox13.Controls.Add(Me.Txt_72)
        Me.GroupBox13.Controls.Add(Me.Txt_62)
        Me.GroupBox13.Controls.Add(Me.Txt_52)
        Me.GroupBox13.Controls.Add(Me.Txt_42)
        Me.GroupBox13.Controls.Add(Me.Txt_32)
        Me.GroupBox13.Controls.Add(Me.Txt_22)
        Me.GroupBox13.Controls.Add(Me.Txt_12)
        Me.GroupBox13.Controls.Add(Me.M1)
        Me.GroupBox13.Controls.Add(Me.Label7)
        Me.GroupBox13.Controls.Add(Me.Label6)
        Me.GroupBox13.Controls.Add(Me.Label5)
        Me.GroupBox13.Controls.Add(Me.Label4)
        Me.GroupBox13.Controls.Add(Me.Txt_91)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT9_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT9_D1)
        Me.GroupBox13.Controls.Add(Me.Label106)
        Me.GroupBox13.Controls.Add(Me.Label107)
        Me.GroupBox13.Controls.Add(Me.Label108)
        Me.GroupBox13.Controls.Add(Me.Label109)
        Me.GroupBox13.Controls.Add(Me.Label110)
        Me.GroupBox13.Controls.Add(Me.Label111)
        Me.GroupBox13.Controls.Add(Me.Label112)
        Me.GroupBox13.Controls.Add(Me.Label113)
        Me.GroupBox13.Controls.Add(Me.Txt_81)
        Me.GroupBox13.Controls.Add(Me.Txt_71)
        Me.GroupBox13.Controls.Add(Me.Txt_61)
        Me.GroupBox13.Controls.Add(Me.Txt_51)
        Me.GroupBox13.Controls.Add(Me.Txt_41)
        Me.GroupBox13.Controls.Add(Me.Txt_31)
        Me.GroupBox13.Controls.Add(Me.Txt_21)
        Me.GroupBox13.Controls.Add(Me.Txt_11)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT8_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT7_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT6_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT5_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT8_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT7_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT6_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT5_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D1)
        Me.GroupBox13.Location = New System.Drawing.Point(193, 51)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(584, 469)
        Me.GroupBox13.TabIndex = 438
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "สิทธิ์การโอนพักผ่อน"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label64.Location = New System.Drawing.Point(48, 314)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(16, 16)
        Me.Label64.TabIndex = 361
        Me.Label64.Text = "<"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label65.Location = New System.Drawing.Point(523, 314)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(16, 16)
        Me.Label65.TabIndex = 360
        Me.Label65.Text = "="
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txN10
        '
        Me.txN10.BackColor = System.Drawing.Color.White
        Me.txN10.Location = New System.Drawing.Point(542, 314)
        Me.txN10.Name = "txN10"
        Me.txN10.Size = New System.Drawing.Size(26, 20)
        Me.txN10.TabIndex = 359
        Me.txN10.Text = "0"
        '
        'Txt_1012
        '
        Me.Txt_1012.BackColor = System.Drawing.Color.White
        Me.Txt_1012.Location = New System.Drawing.Point(495, 314)
        Me.Txt_1012.Name = "Txt_1012"
        Me.Txt_1012.Size = New System.Drawing.Size(24, 20)
        Me.Txt_1012.TabIndex = 358
        Me.Txt_1012.Text = "0"
        '
        'Txt_1011
        '
        Me.Txt_1011.BackColor = System.Drawing.Color.White
        Me.Txt_1011.Location = New System.Drawing.Point(463, 314)
        Me.Txt_1011.Name = "Txt_1011"
        Me.Txt_1011.Size = New System.Drawing.Size(24, 20)
        Me.Txt_1011.TabIndex = 357
        Me.Txt_1011.Text = "0"
        '
        'Txt_1010
        '
        Me.Txt_1010.BackColor = System.Drawing.Color.White
        Me.Txt_1010.Location = New System.Drawing.Point(431, 314)
        Me.Txt_1010.Name = "Txt_1010"
        Me.Txt_1010.Size = New System.Drawing.Size(24, 20)
        Me.Txt_1010.TabIndex = 356
        Me.Txt_1010.Text = "0"
        '
        'Txt_109
        '
        Me.Txt_109.BackColor = System.Drawing.Color.White
        Me.Txt_109.Location = New System.Drawing.Point(399, 314)
        Me.Txt_109.Name = "Txt_109"
        Me.Txt_109.Size = New System.Drawing.Size(24, 20)
        Me.Txt_109.TabIndex = 355
        Me.Txt_109.Text = "0"
        '
        'Txt_108
        '
        Me.Txt_108.BackColor = System.Drawing.Color.White
        Me.Txt_108.Location = New System.Drawing.Point(367, 314)
        Me.Txt_108.Name = "Txt_108"
        Me.Txt_108.Size = New System.Drawing.Size(24, 20)
        Me.Txt_108.TabIndex = 354
        Me.Txt_108.Text = "0"
        '
        'Txt_107
        '
        Me.Txt_107.BackColor = System.Drawing.Color.White
        Me.Txt_107.Location = New System.Drawing.Point(335, 314)
        Me.Txt_107.Name = "Txt_107"
        Me.Txt_107.Size = New System.Drawing.Size(24, 20)
        Me.Txt_107.TabIndex = 353
        Me.Txt_107.Text = "0"
        '
        'Txt_106
        '
        Me.Txt_106.BackColor = System.Drawing.Color.White
        Me.Txt_106.Location = New System.Drawing.Point(303, 314)
        Me.Txt_106.Name = "Txt_106"
        Me.Txt_106.Size = New System.Drawing.Size(24, 20)
        Me.Txt_106.TabIndex = 352
        Me.Txt_106.Text = "0"
        '
        'Txt_105
        '
        Me.Txt_105.BackColor = System.Drawing.Color.White
        Me.Txt_105.Location = New System.Drawing.Point(271, 314)
        Me.Txt_105.Name = "Txt_105"
        Me.Txt_105.Size = New System.Drawing.Size(24, 20)
        Me.Txt_105.TabIndex = 351
        Me.Txt_105.Text = "0"
        '
        'Txt_104
        '
        Me.Txt_104.BackColor = System.Drawing.Color.White
        Me.Txt_104.Location = New System.Drawing.Point(239, 314)
        Me.Txt_104.Name = "Txt_104"
        Me.Txt_104.Size = New System.Drawing.Size(24, 20)
        Me.Txt_104.TabIndex = 350
        Me.Txt_104.Text = "0"
        '
        'Txt_103
        '
        Me.Txt_103.BackColor = System.Drawing.Color.White
        Me.Txt_103.Location = New System.Drawing.Point(207, 314)
        Me.Txt_103.Name = "Txt_103"
        Me.Txt_103.Size = New System.Drawing.Size(24, 20)
        Me.Txt_103.TabIndex = 349
        Me.Txt_103.Text = "0"
        '
        'Txt_102
        '
        Me.Txt_102.BackColor = System.Drawing.Color.White
        Me.Txt_102.Location = New System.Drawing.Point(175, 314)
        Me.Txt_102.Name = "Txt_102"
        Me.Txt_102.Size = New System.Drawing.Size(24, 20)
        Me.Txt_102.TabIndex = 348
        Me.Txt_102.Text = "0"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label66.Location = New System.Drawing.Point(110, 314)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(16, 16)
        Me.Label66.TabIndex = 347
        Me.Label66.Text = "="
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt_101
        '
        Me.Txt_101.BackColor = System.Drawing.Color.White
        Me.Txt_101.Location = New System.Drawing.Point(143, 314)
        Me.Txt_101.Name = "Txt_101"
        Me.Txt_101.Size = New System.Drawing.Size(24, 20)
        Me.Txt_101.TabIndex = 346
        Me.Txt_101.Text = "0"
        '
        'txt_CutOT10_D2
        '
        Me.txt_CutOT10_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_D2.Location = New System.Drawing.Point(71, 314)
        Me.txt_CutOT10_D2.Name = "txt_CutOT10_D2"
        Me.txt_CutOT10_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT10_D2.TabIndex = 345
        Me.txt_CutOT10_D2.Text = "0"
        '
        'txt_CutOT10_D1
        '
        Me.txt_CutOT10_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT10_D1.Location = New System.Drawing.Point(15, 314)
        Me.txt_CutOT10_D1.Name = "txt_CutOT10_D1"
        Me.txt_CutOT10_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT10_D1.TabIndex = 344
        Me.txt_CutOT10_D1.Text = "0"
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(168, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(104, 16)
        Me.Label59.TabIndex = 327
        Me.Label59.Text = "รอบตัดพักร้อน"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout1
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccMonth.Location = New System.Drawing.Point(280, 16)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(112, 20)
        Me.mccMonth.TabIndex = 326
        Me.mccMonth.ValueMember = "ID"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 399)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 16)
        Me.Label3.TabIndex = 307
        Me.Label3.Text = "สิทธิ์พักร้อนเพิ่มพิเศษ"
        '
        'MccCkSum
        '
        Me.MccCkSum.BackColor = System.Drawing.SystemColors.Window
        Me.MccCkSum.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.MccCkSum.DesignTimeLayout = GridEXLayout2
        Me.MccCkSum.DisplayMember = "P_Name"
        Me.MccCkSum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MccCkSum.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.MccCkSum.Location = New System.Drawing.Point(143, 399)
        Me.MccCkSum.Name = "MccCkSum"
        Me.MccCkSum.Size = New System.Drawing.Size(136, 20)
        Me.MccCkSum.TabIndex = 306
        Me.MccCkSum.ValueMember = "ID"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label31.Location = New System.Drawing.Point(47, 288)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 16)
        Me.Label31.TabIndex = 305
        Me.Label31.Text = "<"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label32.Location = New System.Drawing.Point(47, 264)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(16, 16)
        Me.Label32.TabIndex = 304
        Me.Label32.Text = "<"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label33.Location = New System.Drawing.Point(47, 240)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 16)
        Me.Label33.TabIndex = 303
        Me.Label33.Text = "<"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label34.Location = New System.Drawing.Point(47, 216)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(16, 16)
        Me.Label34.TabIndex = 302
        Me.Label34.Text = "<"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label35.Location = New System.Drawing.Point(47, 192)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 16)
        Me.Label35.TabIndex = 301
        Me.Label35.Text = "<"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label36.Location = New System.Drawing.Point(47, 168)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(16, 16)
        Me.Label36.TabIndex = 300
        Me.Label36.Text = "<"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label37.Location = New System.Drawing.Point(47, 144)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(16, 16)
        Me.Label37.TabIndex = 299
        Me.Label37.Text = "<"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label38.Location = New System.Drawing.Point(47, 120)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(16, 16)
        Me.Label38.TabIndex = 298
        Me.Label38.Text = "<"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label39.Location = New System.Drawing.Point(47, 96)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(16, 16)
        Me.Label39.TabIndex = 297
        Me.Label39.Text = "<"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(15, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(153, 24)
        Me.RadioButton2.TabIndex = 296
        Me.RadioButton2.Text = "วันครบทดลองงาน"
        '
        'RDStart
        '
        Me.RDStart.Checked = True
        Me.RDStart.Location = New System.Drawing.Point(15, 16)
        Me.RDStart.Name = "RDStart"
        Me.RDStart.Size = New System.Drawing.Size(153, 24)
        Me.RDStart.TabIndex = 295
        Me.RDStart.TabStop = True
        Me.RDStart.Text = "วันเริ่มงาน"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label30.Location = New System.Drawing.Point(143, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(368, 20)
        Me.Label30.TabIndex = 294
        Me.Label30.Text = "สิทธิ์ใหม่ที่จะได้"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label21.Location = New System.Drawing.Point(519, 288)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 16)
        Me.Label21.TabIndex = 293
        Me.Label21.Text = "="
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label22.Location = New System.Drawing.Point(519, 264)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 16)
        Me.Label22.TabIndex = 292
        Me.Label22.Text = "="
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label23.Location = New System.Drawing.Point(519, 240)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 16)
        Me.Label23.TabIndex = 291
        Me.Label23.Text = "="
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label24.Location = New System.Drawing.Point(519, 216)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 16)
        Me.Label24.TabIndex = 290
        Me.Label24.Text = "="
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label25.Location = New System.Drawing.Point(519, 192)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 16)
        Me.Label25.TabIndex = 289
        Me.Label25.Text = "="
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label26.Location = New System.Drawing.Point(519, 168)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(16, 16)
        Me.Label26.TabIndex = 288
        Me.Label26.Text = "="
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label27.Location = New System.Drawing.Point(519, 144)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 16)
        Me.Label27.TabIndex = 287
        Me.Label27.Text = "="
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label28.Location = New System.Drawing.Point(519, 120)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 16)
        Me.Label28.TabIndex = 286
        Me.Label28.Text = "="
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label29.Location = New System.Drawing.Point(519, 96)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 16)
        Me.Label29.TabIndex = 285
        Me.Label29.Text = "="
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(528, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 72)
        Me.Label20.TabIndex = 284
        Me.Label20.Text = "สิทธิ์เก่าสะสมได้ไม่เกิน"
        '
        'txN9
        '
        Me.txN9.BackColor = System.Drawing.Color.White
        Me.txN9.Location = New System.Drawing.Point(543, 288)
        Me.txN9.Name = "txN9"
        Me.txN9.Size = New System.Drawing.Size(25, 20)
        Me.txN9.TabIndex = 283
        Me.txN9.Text = "0"
        '
        'txN8
        '
        Me.txN8.BackColor = System.Drawing.Color.White
        Me.txN8.Location = New System.Drawing.Point(543, 264)
        Me.txN8.Name = "txN8"
        Me.txN8.Size = New System.Drawing.Size(25, 20)
        Me.txN8.TabIndex = 282
        Me.txN8.Text = "0"
        '
        'txN7
        '
        Me.txN7.BackColor = System.Drawing.Color.White
        Me.txN7.Location = New System.Drawing.Point(543, 240)
        Me.txN7.Name = "txN7"
        Me.txN7.Size = New System.Drawing.Size(25, 20)
        Me.txN7.TabIndex = 281
        Me.txN7.Text = "0"
        '
        'txN6
        '
        Me.txN6.BackColor = System.Drawing.Color.White
        Me.txN6.Location = New System.Drawing.Point(543, 216)
        Me.txN6.Name = "txN6"
        Me.txN6.Size = New System.Drawing.Size(25, 20)
        Me.txN6.TabIndex = 280
        Me.txN6.Text = "0"
        '
        'txN5
        '
        Me.txN5.BackColor = System.Drawing.Color.White
        Me.txN5.Location = New System.Drawing.Point(543, 192)
        Me.txN5.Name = "txN5"
        Me.txN5.Size = New System.Drawing.Size(25, 20)
        Me.txN5.TabIndex = 279
        Me.txN5.Text = "0"
        '
        'txN4
        '
        Me.txN4.BackColor = System.Drawing.Color.White
        Me.txN4.Location = New System.Drawing.Point(543, 168)
        Me.txN4.Name = "txN4"
        Me.txN4.Size = New System.Drawing.Size(25, 20)
        Me.txN4.TabIndex = 278
        Me.txN4.Text = "0"
        '
        'txN3
        '
        Me.txN3.BackColor = System.Drawing.Color.White
        Me.txN3.Location = New System.Drawing.Point(543, 144)
        Me.txN3.Name = "txN3"
        Me.txN3.Size = New System.Drawing.Size(25, 20)
        Me.txN3.TabIndex = 277
        Me.txN3.Text = "0"
        '
        'txN2
        '
        Me.txN2.BackColor = System.Drawing.Color.White
        Me.txN2.Location = New System.Drawing.Point(543, 120)
        Me.txN2.Name = "txN2"
        Me.txN2.Size = New System.Drawing.Size(25, 20)
        Me.txN2.TabIndex = 276
        Me.txN2.Text = "0"
        '
        'txN1
        '
        Me.txN1.BackColor = System.Drawing.Color.White
        Me.txN1.Location = New System.Drawing.Point(543, 96)
        Me.txN1.Name = "txN1"
        Me.txN1.Size = New System.Drawing.Size(25, 20)
        Me.txN1.TabIndex = 275
        Me.txN1.Text = "0"
        '
        'M12
        '
        Me.M12.Location = New System.Drawing.Point(495, 72)
        Me.M12.Name = "M12"
        Me.M12.Size = New System.Drawing.Size(33, 20)
        Me.M12.TabIndex = 274
        Me.M12.Text = "12."
        '
        'Txt_912
        '
        Me.Txt_912.BackColor = System.Drawing.Color.White
        Me.Txt_912.Location = New System.Drawing.Point(495, 288)
        Me.Txt_912.Name = "Txt_912"
        Me.Txt_912.Size = New System.Drawing.Size(24, 20)
        Me.Txt_912.TabIndex = 273
        Me.Txt_912.Text = "0"
        '
        'Txt_812
        '
        Me.Txt_812.BackColor = System.Drawing.Color.White
        Me.Txt_812.Location = New System.Drawing.Point(495, 264)
        Me.Txt_812.Name = "Txt_812"
        Me.Txt_812.Size = New System.Drawing.Size(24, 20)
        Me.Txt_812.TabIndex = 272
        Me.Txt_812.Text = "0"
        '
        'Txt_712
        '
        Me.Txt_712.BackColor = System.Drawing.Color.White
        Me.Txt_712.Location = New System.Drawing.Point(495, 240)
        Me.Txt_712.Name = "Txt_712"
        Me.Txt_712.Size = New System.Drawing.Size(24, 20)
        Me.Txt_712.TabIndex = 271
        Me.Txt_712.Text = "0"
        '
        'Txt_612
        '
        Me.Txt_612.BackColor = System.Drawing.Color.White
        Me.Txt_612.Location = New System.Drawing.Point(495, 216)
        Me.Txt_612.Name = "Txt_612"
        Me.Txt_612.Size = New System.Drawing.Size(24, 20)
        Me.Txt_612.TabIndex = 270
        Me.Txt_612.Text = "0"
        '
        'Txt_512
        '
        Me.Txt_512.BackColor = System.Drawing.Color.White
        Me.Txt_512.Location = New System.Drawing.Point(495, 192)
        Me.Txt_512.Name = "Txt_512"
        Me.Txt_512.Size = New System.Drawing.Size(24, 20)
        Me.Txt_512.TabIndex = 269
        Me.Txt_512.Text = "0"
        '
        'Txt_412
        '
        Me.Txt_412.BackColor = System.Drawing.Color.White
        Me.Txt_412.Location = New System.Drawing.Point(495, 168)
        Me.Txt_412.Name = "Txt_412"
        Me.Txt_412.Size = New System.Drawing.Size(24, 20)
        Me.Txt_412.TabIndex = 268
        Me.Txt_412.Text = "0"
        '
        'Txt_312
        '
        Me.Txt_312.BackColor = System.Drawing.Color.White
        Me.Txt_312.Location = New System.Drawing.Point(495, 144)
        Me.Txt_312.Name = "Txt_312"
        Me.Txt_312.Size = New System.Drawing.Size(24, 20)
        Me.Txt_312.TabIndex = 267
        Me.Txt_312.Text = "0"
        '
        'Txt_212
        '
        Me.Txt_212.BackColor = System.Drawing.Color.White
        Me.Txt_212.Location = New System.Drawing.Point(495, 120)
        Me.Txt_212.Name = "Txt_212"
        Me.Txt_212.Size = New System.Drawing.Size(24, 20)
        Me.Txt_212.TabIndex = 266
        Me.Txt_212.Text = "0"
        '
        'Txt_112
        '
        Me.Txt_112.BackColor = System.Drawing.Color.White
        Me.Txt_112.Location = New System.Drawing.Point(495, 96)
        Me.Txt_112.Name = "Txt_112"
        Me.Txt_112.Size = New System.Drawing.Size(24, 20)
        Me.Txt_112.TabIndex = 265
        Me.Txt_112.Text = "0"
        '
        'M11
        '
        Me.M11.Location = New System.Drawing.Point(463, 72)
        Me.M11.Name = "M11"
        Me.M11.Size = New System.Drawing.Size(33, 20)
        Me.M11.TabIndex = 264
        Me.M11.Text = "11."
        '
        'Txt_911
        '
        Me.Txt_911.BackColor = System.Drawing.Color.White
        Me.Txt_911.Location = New System.Drawing.Point(463, 288)
        Me.Txt_911.Name = "Txt_911"
        Me.Txt_911.Size = New System.Drawing.Size(24, 20)
        Me.Txt_911.TabIndex = 263
        Me.Txt_911.Text = "0"
        '
        'Txt_811
        '
        Me.Txt_811.BackColor = System.Drawing.Color.White
        Me.Txt_811.Location = New System.Drawing.Point(463, 264)
        Me.Txt_811.Name = "Txt_811"
        Me.Txt_811.Size = New System.Drawing.Size(24, 20)
        Me.Txt_811.TabIndex = 262
        Me.Txt_811.Text = "0"
        '
        'Txt_711
        '
        Me.Txt_711.BackColor = System.Drawing.Color.White
        Me.Txt_711.Location = New System.Drawing.Point(463, 240)
        Me.Txt_711.Name = "Txt_711"
        Me.Txt_711.Size = New System.Drawing.Size(24, 20)
        Me.Txt_711.TabIndex = 261
        Me.Txt_711.Text = "0"
        '
        'Txt_611
        '
        Me.Txt_611.BackColor = System.Drawing.Color.White
        Me.Txt_611.Location = New System.Drawing.Point(463, 216)
        Me.Txt_611.Name = "Txt_611"
        Me.Txt_611.Size = New System.Drawing.Size(24, 20)
        Me.Txt_611.TabIndex = 260
        Me.Txt_611.Text = "0"
        '
        'Txt_511
        '
        Me.Txt_511.BackColor = System.Drawing.Color.White
        Me.Txt_511.Location = New System.Drawing.Point(463, 192)
        Me.Txt_511.Name = "Txt_511"
        Me.Txt_511.Size = New System.Drawing.Size(24, 20)
        Me.Txt_511.TabIndex = 259
        Me.Txt_511.Text = "0"
        '
        'Txt_411
        '
        Me.Txt_411.BackColor = System.Drawing.Color.White
        Me.Txt_411.Location = New System.Drawing.Point(463, 168)
        Me.Txt_411.Name = "Txt_411"
        Me.Txt_411.Size = New System.Drawing.Size(24, 20)
        Me.Txt_411.TabIndex = 258
        Me.Txt_411.Text = "0"
        '
        'Txt_311
        '
        Me.Txt_311.BackColor = System.Drawing.Color.White
        Me.Txt_311.Location = New System.Drawing.Point(463, 144)
        Me.Txt_311.Name = "Txt_311"
        Me.Txt_311.Size = New System.Drawing.Size(24, 20)
        Me.Txt_311.TabIndex = 257
        Me.Txt_311.Text = "0"
        '
        'Txt_211
        '
        Me.Txt_211.BackColor = System.Drawing.Color.White
        Me.Txt_211.Location = New System.Drawing.Point(463, 120)
        Me.Txt_211.Name = "Txt_211"
        Me.Txt_211.Size = New System.Drawing.Size(24, 20)
        Me.Txt_211.TabIndex = 256
        Me.Txt_211.Text = "0"
        '
        'Txt_111
        '
        Me.Txt_111.BackColor = System.Drawing.Color.White
        Me.Txt_111.Location = New System.Drawing.Point(463, 96)
        Me.Txt_111.Name = "Txt_111"
        Me.Txt_111.Size = New System.Drawing.Size(24, 20)
        Me.Txt_111.TabIndex = 255
        Me.Txt_111.Text = "0"
        '
        'M10
        '
        Me.M10.Location = New System.Drawing.Point(431, 72)
        Me.M10.Name = "M10"
        Me.M10.Size = New System.Drawing.Size(33, 20)
        Me.M10.TabIndex = 254
        Me.M10.Text = "10."
        '
        'Txt_910
        '
        Me.Txt_910.BackColor = System.Drawing.Color.White
        Me.Txt_910.Location = New System.Drawing.Point(431, 288)
        Me.Txt_910.Name = "Txt_910"
        Me.Txt_910.Size = New System.Drawing.Size(24, 20)
        Me.Txt_910.TabIndex = 253
        Me.Txt_910.Text = "0"
        '
        'Txt_810
        '
        Me.Txt_810.BackColor = System.Drawing.Color.White
        Me.Txt_810.Location = New System.Drawing.Point(431, 264)
        Me.Txt_810.Name = "Txt_810"
        Me.Txt_810.Size = New System.Drawing.Size(24, 20)
        Me.Txt_810.TabIndex = 252
        Me.Txt_810.Text = "0"
        '
        'Txt_710
        '
        Me.Txt_710.BackColor = System.Drawing.Color.White
        Me.Txt_710.Location = New System.Drawing.Point(431, 240)
        Me.Txt_710.Name = "Txt_710"
        Me.Txt_710.Size = New System.Drawing.Size(24, 20)
        Me.Txt_710.TabIndex = 251
        Me.Txt_710.Text = "0"
        '
        'Txt_610
        '
        Me.Txt_610.BackColor = System.Drawing.Color.White
        Me.Txt_610.Location = New System.Drawing.Point(431, 216)
        Me.Txt_610.Name = "Txt_610"
        Me.Txt_610.Size = New System.Drawing.Size(24, 20)
        Me.Txt_610.TabIndex = 250
        Me.Txt_610.Text = "0"
        '
        'Txt_510
        '
        Me.Txt_510.BackColor = System.Drawing.Color.White
        Me.Txt_510.Location = New System.Drawing.Point(431, 192)
        Me.Txt_510.Name = "Txt_510"
        Me.Txt_510.Size = New System.Drawing.Size(24, 20)
        Me.Txt_510.TabIndex = 249
        Me.Txt_510.Text = "0"
        '
        'Txt_410
        '
        Me.Txt_410.BackColor = System.Drawing.Color.White
        Me.Txt_410.Location = New System.Drawing.Point(431, 168)
        Me.Txt_410.Name = "Txt_410"
        Me.Txt_410.Size = New System.Drawing.Size(24, 20)
        Me.Txt_410.TabIndex = 248
        Me.Txt_410.Text = "0"
        '
        'Txt_310
        '
        Me.Txt_310.BackColor = System.Drawing.Color.White
        Me.Txt_310.Location = New System.Drawing.Point(431, 144)
        Me.Txt_310.Name = "Txt_310"
        Me.Txt_310.Size = New System.Drawing.Size(24, 20)
        Me.Txt_310.TabIndex = 247
        Me.Txt_310.Text = "0"
        '
        'Txt_210
        '
        Me.Txt_210.BackColor = System.Drawing.Color.White
        Me.Txt_210.Location = New System.Drawing.Point(431, 120)
        Me.Txt_210.Name = "Txt_210"
        Me.Txt_210.Size = New System.Drawing.Size(24, 20)
        Me.Txt_210.TabIndex = 246
        Me.Txt_210.Text = "0"
        '
        'Txt_110
        '
        Me.Txt_110.BackColor = System.Drawing.Color.White
        Me.Txt_110.Location = New System.Drawing.Point(431, 96)
        Me.Txt_110.Name = "Txt_110"
        Me.Txt_110.Size = New System.Drawing.Size(24, 20)
        Me.Txt_110.TabIndex = 245
        Me.Txt_110.Text = "0"
        '
        'M9
        '
        Me.M9.Location = New System.Drawing.Point(399, 72)
        Me.M9.Name = "M9"
        Me.M9.Size = New System.Drawing.Size(33, 20)
        Me.M9.TabIndex = 244
        Me.M9.Text = "9."
        '
        'Txt_99
        '
        Me.Txt_99.BackColor = System.Drawing.Color.White
        Me.Txt_99.Location = New System.Drawing.Point(399, 288)
        Me.Txt_99.Name = "Txt_99"
        Me.Txt_99.Size = New System.Drawing.Size(24, 20)
        Me.Txt_99.TabIndex = 243
        Me.Txt_99.Text = "0"
        '
        'Txt_89
        '
        Me.Txt_89.BackColor = System.Drawing.Color.White
        Me.Txt_89.Location = New System.Drawing.Point(399, 264)
        Me.Txt_89.Name = "Txt_89"
        Me.Txt_89.Size = New System.Drawing.Size(24, 20)
        Me.Txt_89.TabIndex = 242
        Me.Txt_89.Text = "0"
        '
        'Txt_79
        '
        Me.Txt_79.BackColor = System.Drawing.Color.White
        Me.Txt_79.Location = New System.Drawing.Point(399, 240)
        Me.Txt_79.Name = "Txt_79"
        Me.Txt_79.Size = New System.Drawing.Size(24, 20)
        Me.Txt_79.TabIndex = 241
        Me.Txt_79.Text = "0"
        '
        'Txt_69
        '
        Me.Txt_69.BackColor = System.Drawing.Color.White
        Me.Txt_69.Location = New System.Drawing.Point(399, 216)
        Me.Txt_69.Name = "Txt_69"
        Me.Txt_69.Size = New System.Drawing.Size(24, 20)
        Me.Txt_69.TabIndex = 240
        Me.Txt_69.Text = "0"
        '
        'Txt_59
        '
        Me.Txt_59.BackColor = System.Drawing.Color.White
        Me.Txt_59.Location = New System.Drawing.Point(399, 192)
        Me.Txt_59.Name = "Txt_59"
        Me.Txt_59.Size = New System.Drawing.Size(24, 20)
        Me.Txt_59.TabIndex = 239
        Me.Txt_59.Text = "0"
        '
        'Txt_49
        '
        Me.Txt_49.BackColor = System.Drawing.Color.White
        Me.Txt_49.Location = New System.Drawing.Point(399, 168)
        Me.Txt_49.Name = "Txt_49"
        Me.Txt_49.Size = New System.Drawing.Size(24, 20)
        Me.Txt_49.TabIndex = 238
        Me.Txt_49.Text = "0"
        '
        'Txt_39
        '
        Me.Txt_39.BackColor = System.Drawing.Color.White
        Me.Txt_39.Location = New System.Drawing.Point(399, 144)
        Me.Txt_39.Name = "Txt_39"
        Me.Txt_39.Size = New System.Drawing.Size(24, 20)
        Me.Txt_39.TabIndex = 237
        Me.Txt_39.Text = "0"
        '
        'Txt_29
        '
        Me.Txt_29.BackColor = System.Drawing.Color.White
        Me.Txt_29.Location = New System.Drawing.Point(399, 120)
        Me.Txt_29.Name = "Txt_29"
        Me.Txt_29.Size = New System.Drawing.Size(24, 20)
        Me.Txt_29.TabIndex = 236
        Me.Txt_29.Text = "0"
        '
        'Txt_19
        '
        Me.Txt_19.BackColor = System.Drawing.Color.White
        Me.Txt_19.Location = New System.Drawing.Point(399, 96)
        Me.Txt_19.Name = "Txt_19"
        Me.Txt_19.Size = New System.Drawing.Size(24, 20)
        Me.Txt_19.TabIndex = 235
        Me.Txt_19.Text = "0"
        '
        'M8
        '
        Me.M8.Location = New System.Drawing.Point(367, 72)
        Me.M8.Name = "M8"
        Me.M8.Size = New System.Drawing.Size(33, 20)
        Me.M8.TabIndex = 234
        Me.M8.Text = "8."
        '
        'Txt_98
        '
        Me.Txt_98.BackColor = System.Drawing.Color.White
        Me.Txt_98.Location = New System.Drawing.Point(367, 288)
        Me.Txt_98.Name = "Txt_98"
        Me.Txt_98.Size = New System.Drawing.Size(24, 20)
        Me.Txt_98.TabIndex = 233
        Me.Txt_98.Text = "0"
        '
        'Txt_88
        '
        Me.Txt_88.BackColor = System.Drawing.Color.White
        Me.Txt_88.Location = New System.Drawing.Point(367, 264)
        Me.Txt_88.Name = "Txt_88"
        Me.Txt_88.Size = New System.Drawing.Size(24, 20)
        Me.Txt_88.TabIndex = 232
        Me.Txt_88.Text = "0"
        '
        'Txt_78
        '
        Me.Txt_78.BackColor = System.Drawing.Color.White
        Me.Txt_78.Location = New System.Drawing.Point(367, 240)
        Me.Txt_78.Name = "Txt_78"
        Me.Txt_78.Size = New System.Drawing.Size(24, 20)
        Me.Txt_78.TabIndex = 231
        Me.Txt_78.Text = "0"
        '
        'Txt_68
        '
        Me.Txt_68.BackColor = System.Drawing.Color.White
        Me.Txt_68.Location = New System.Drawing.Point(367, 216)
        Me.Txt_68.Name = "Txt_68"
        Me.Txt_68.Size = New System.Drawing.Size(24, 20)
        Me.Txt_68.TabIndex = 230
        Me.Txt_68.Text = "0"
        '
        'Txt_58
        '
        Me.Txt_58.BackColor = System.Drawing.Color.White
        Me.Txt_58.Location = New System.Drawing.Point(367, 192)
        Me.Txt_58.Name = "Txt_58"
        Me.Txt_58.Size = New System.Drawing.Size(24, 20)
        Me.Txt_58.TabIndex = 229
        Me.Txt_58.Text = "0"
        '
        'Txt_48
        '
        Me.Txt_48.BackColor = System.Drawing.Color.White
        Me.Txt_48.Location = New System.Drawing.Point(367, 168)
        Me.Txt_48.Name = "Txt_48"
        Me.Txt_48.Size = New System.Drawing.Size(24, 20)
        Me.Txt_48.TabIndex = 228
        Me.Txt_48.Text = "0"
        '
        'Txt_38
        '
        Me.Txt_38.BackColor = System.Drawing.Color.White
        Me.Txt_38.Location = New System.Drawing.Point(367, 144)
        Me.Txt_38.Name = "Txt_38"
        Me.Txt_38.Size = New System.Drawing.Size(24, 20)
        Me.Txt_38.TabIndex = 227
        Me.Txt_38.Text = "0"
        '
        'Txt_28
        '
        Me.Txt_28.BackColor = System.Drawing.Color.White
        Me.Txt_28.Location = New System.Drawing.Point(367, 120)
        Me.Txt_28.Name = "Txt_28"
        Me.Txt_28.Size = New System.Drawing.Size(24, 20)
        Me.Txt_28.TabIndex = 226
        Me.Txt_28.Text = "0"
        '
        'Txt_18
        '
        Me.Txt_18.BackColor = System.Drawing.Color.White
        Me.Txt_18.Location = New System.Drawing.Point(367, 96)
        Me.Txt_18.Name = "Txt_18"
        Me.Txt_18.Size = New System.Drawing.Size(24, 20)
        Me.Txt_18.TabIndex = 225
        Me.Txt_18.Text = "0"
        '
        'M7
        '
        Me.M7.Location = New System.Drawing.Point(335, 72)
        Me.M7.Name = "M7"
        Me.M7.Size = New System.Drawing.Size(33, 20)
        Me.M7.TabIndex = 224
        Me.M7.Text = "7."
        '
        'Txt_97
        '
        Me.Txt_97.BackColor = System.Drawing.Color.White
        Me.Txt_97.Location = New System.Drawing.Point(335, 288)
        Me.Txt_97.Name = "Txt_97"
        Me.Txt_97.Size = New System.Drawing.Size(24, 20)
        Me.Txt_97.TabIndex = 223
        Me.Txt_97.Text = "0"
        '
        'Txt_87
        '
        Me.Txt_87.BackColor = System.Drawing.Color.White
        Me.Txt_87.Location = New System.Drawing.Point(335, 264)
        Me.Txt_87.Name = "Txt_87"
        Me.Txt_87.Size = New System.Drawing.Size(24, 20)
        Me.Txt_87.TabIndex = 222
        Me.Txt_87.Text = "0"
        '
        'Txt_77
        '
        Me.Txt_77.BackColor = System.Drawing.Color.White
        Me.Txt_77.Location = New System.Drawing.Point(335, 240)
        Me.Txt_77.Name = "Txt_77"
        Me.Txt_77.Size = New System.Drawing.Size(24, 20)
        Me.Txt_77.TabIndex = 221
        Me.Txt_77.Text = "0"
        '
        'Txt_67
        '
        Me.Txt_67.BackColor = System.Drawing.Color.White
        Me.Txt_67.Location = New System.Drawing.Point(335, 216)
        Me.Txt_67.Name = "Txt_67"
        Me.Txt_67.Size = New System.Drawing.Size(24, 20)
        Me.Txt_67.TabIndex = 220
        Me.Txt_67.Text = "0"
        '
        'Txt_57
        '
        Me.Txt_57.BackColor = System.Drawing.Color.White
        Me.Txt_57.Location = New System.Drawing.Point(335, 192)
        Me.Txt_57.Name = "Txt_57"
        Me.Txt_57.Size = New System.Drawing.Size(24, 20)
        Me.Txt_57.TabIndex = 219
        Me.Txt_57.Text = "0"
        '
        'Txt_47
        '
        Me.Txt_47.BackColor = System.Drawing.Color.White
        Me.Txt_47.Location = New System.Drawing.Point(335, 168)
        Me.Txt_47.Name = "Txt_47"
        Me.Txt_47.Size = New System.Drawing.Size(24, 20)
        Me.Txt_47.TabIndex = 218
        Me.Txt_47.Text = "0"
        '
        'Txt_37
        '
        Me.Txt_37.BackColor = System.Drawing.Color.White
        Me.Txt_37.Location = New System.Drawing.Point(335, 144)
        Me.Txt_37.Name = "Txt_37"
        Me.Txt_37.Size = New System.Drawing.Size(24, 20)
        Me.Txt_37.TabIndex = 217
        Me.Txt_37.Text = "0"
        '
        'Txt_27
        '
        Me.Txt_27.BackColor = System.Drawing.Color.White
        Me.Txt_27.Location = New System.Drawing.Point(335, 120)
        Me.Txt_27.Name = "Txt_27"
        Me.Txt_27.Size = New System.Drawing.Size(24, 20)
        Me.Txt_27.TabIndex = 216
        Me.Txt_27.Text = "0"
        '
        'Txt_17
        '
        Me.Txt_17.BackColor = System.Drawing.Color.White
        Me.Txt_17.Location = New System.Drawing.Point(335, 96)
        Me.Txt_17.Name = "Txt_17"
        Me.Txt_17.Size = New System.Drawing.Size(24, 20)
        Me.Txt_17.TabIndex = 215
        Me.Txt_17.Text = "0"
        '
        'M6
        '
        Me.M6.Location = New System.Drawing.Point(303, 72)
        Me.M6.Name = "M6"
        Me.M6.Size = New System.Drawing.Size(33, 20)
        Me.M6.TabIndex = 214
        Me.M6.Text = "6."
        '
        'Txt_96
        '
        Me.Txt_96.BackColor = System.Drawing.Color.White
        Me.Txt_96.Location = New System.Drawing.Point(303, 288)
        Me.Txt_96.Name = "Txt_96"
        Me.Txt_96.Size = New System.Drawing.Size(24, 20)
        Me.Txt_96.TabIndex = 213
        Me.Txt_96.Text = "0"
        '
        'Txt_86
        '
        Me.Txt_86.BackColor = System.Drawing.Color.White
        Me.Txt_86.Location = New System.Drawing.Point(303, 264)
        Me.Txt_86.Name = "Txt_86"
        Me.Txt_86.Size = New System.Drawing.Size(24, 20)
        Me.Txt_86.TabIndex = 212
        Me.Txt_86.Text = "0"
        '
        'Txt_76
        '
        Me.Txt_76.BackColor = System.Drawing.Color.White
        Me.Txt_76.Location = New System.Drawing.Point(303, 240)
        Me.Txt_76.Name = "Txt_76"
        Me.Txt_76.Size = New System.Drawing.Size(24, 20)
        Me.Txt_76.TabIndex = 211
        Me.Txt_76.Text = "0"
        '
        'Txt_66
        '
        Me.Txt_66.BackColor = System.Drawing.Color.White
        Me.Txt_66.Location = New System.Drawing.Point(303, 216)
        Me.Txt_66.Name = "Txt_66"
        Me.Txt_66.Size = New System.Drawing.Size(24, 20)
        Me.Txt_66.TabIndex = 210
        Me.Txt_66.Text = "0"
        '
        'Txt_56
        '
        Me.Txt_56.BackColor = System.Drawing.Color.White
        Me.Txt_56.Location = New System.Drawing.Point(303, 192)
        Me.Txt_56.Name = "Txt_56"
        Me.Txt_56.Size = New System.Drawing.Size(24, 20)
        Me.Txt_56.TabIndex = 209
        Me.Txt_56.Text = "0"
        '
        'Txt_46
        '
        Me.Txt_46.BackColor = System.Drawing.Color.White
        Me.Txt_46.Location = New System.Drawing.Point(303, 168)
        Me.Txt_46.Name = "Txt_46"
        Me.Txt_46.Size = New System.Drawing.Size(24, 20)
        Me.Txt_46.TabIndex = 208
        Me.Txt_46.Text = "0"
        '
        'Txt_36
        '
        Me.Txt_36.BackColor = System.Drawing.Color.White
        Me.Txt_36.Location = New System.Drawing.Point(303, 144)
        Me.Txt_36.Name = "Txt_36"
        Me.Txt_36.Size = New System.Drawing.Size(24, 20)
        Me.Txt_36.TabIndex = 207
        Me.Txt_36.Text = "0"
        '
        'Txt_26
        '
        Me.Txt_26.BackColor = System.Drawing.Color.White
        Me.Txt_26.Location = New System.Drawing.Point(303, 120)
        Me.Txt_26.Name = "Txt_26"
        Me.Txt_26.Size = New System.Drawing.Size(24, 20)
        Me.Txt_26.TabIndex = 206
        Me.Txt_26.Text = "0"
        '
        'Txt_16
        '
        Me.Txt_16.BackColor = System.Drawing.Color.White
        Me.Txt_16.Location = New System.Drawing.Point(303, 96)
        Me.Txt_16.Name = "Txt_16"
        Me.Txt_16.Size = New System.Drawing.Size(24, 20)
        Me.Txt_16.TabIndex = 205
        Me.Txt_16.Text = "0"
        '
        'M5
        '
        Me.M5.Location = New System.Drawing.Point(271, 72)
        Me.M5.Name = "M5"
        Me.M5.Size = New System.Drawing.Size(33, 20)
        Me.M5.TabIndex = 204
        Me.M5.Text = "5."
        '
        'Txt_95
        '
        Me.Txt_95.BackColor = System.Drawing.Color.White
        Me.Txt_95.Location = New System.Drawing.Point(271, 288)
        Me.Txt_95.Name = "Txt_95"
        Me.Txt_95.Size = New System.Drawing.Size(24, 20)
        Me.Txt_95.TabIndex = 203
        Me.Txt_95.Text = "0"
        '
        'Txt_85
        '
        Me.Txt_85.BackColor = System.Drawing.Color.White
        Me.Txt_85.Location = New System.Drawing.Point(271, 264)
        Me.Txt_85.Name = "Txt_85"
        Me.Txt_85.Size = New System.Drawing.Size(24, 20)
        Me.Txt_85.TabIndex = 202
        Me.Txt_85.Text = "0"
        '
        'Txt_75
        '
        Me.Txt_75.BackColor = System.Drawing.Color.White
        Me.Txt_75.Location = New System.Drawing.Point(271, 240)
        Me.Txt_75.Name = "Txt_75"
        Me.Txt_75.Size = New System.Drawing.Size(24, 20)
        Me.Txt_75.TabIndex = 201
        Me.Txt_75.Text = "0"
        '
        'Txt_65
        '
        Me.Txt_65.BackColor = System.Drawing.Color.White
        Me.Txt_65.Location = New System.Drawing.Point(271, 216)
        Me.Txt_65.Name = "Txt_65"
        Me.Txt_65.Size = New System.Drawing.Size(24, 20)
        Me.Txt_65.TabIndex = 200
        Me.Txt_65.Text = "0"
        '
        'Txt_55
        '
        Me.Txt_55.BackColor = System.Drawing.Color.White
        Me.Txt_55.Location = New System.Drawing.Point(271, 192)
        Me.Txt_55.Name = "Txt_55"
        Me.Txt_55.Size = New System.Drawing.Size(24, 20)
        Me.Txt_55.TabIndex = 199
        Me.Txt_55.Text = "0"
        '
        'Txt_45
        '
        Me.Txt_45.BackColor = System.Drawing.Color.White
        Me.Txt_45.Location = New System.Drawing.Point(271, 168)
        Me.Txt_45.Name = "Txt_45"
        Me.Txt_45.Size = New System.Drawing.Size(24, 20)
        Me.Txt_45.TabIndex = 198
        Me.Txt_45.Text = "0"
        '
        'Txt_35
        '
        Me.Txt_35.BackColor = System.Drawing.Color.White
        Me.Txt_35.Location = New System.Drawing.Point(271, 144)
        Me.Txt_35.Name = "Txt_35"
        Me.Txt_35.Size = New System.Drawing.Size(24, 20)
        Me.Txt_35.TabIndex = 197
        Me.Txt_35.Text = "0"
        '
        'Txt_25
        '
        Me.Txt_25.BackColor = System.Drawing.Color.White
        Me.Txt_25.Location = New System.Drawing.Point(271, 120)
        Me.Txt_25.Name = "Txt_25"
        Me.Txt_25.Size = New System.Drawing.Size(24, 20)
        Me.Txt_25.TabIndex = 196
        Me.Txt_25.Text = "0"
        '
        'Txt_15
        '
        Me.Txt_15.BackColor = System.Drawing.Color.White
        Me.Txt_15.Location = New System.Drawing.Point(271, 96)
        Me.Txt_15.Name = "Txt_15"
        Me.Txt_15.Size = New System.Drawing.Size(24, 20)
        Me.Txt_15.TabIndex = 195
        Me.Txt_15.Text = "0"
        '
        'M4
        '
        Me.M4.Location = New System.Drawing.Point(239, 72)
        Me.M4.Name = "M4"
        Me.M4.Size = New System.Drawing.Size(33, 20)
        Me.M4.TabIndex = 194
        Me.M4.Text = "4."
        '
        'Txt_94
        '
        Me.Txt_94.BackColor = System.Drawing.Color.White
        Me.Txt_94.Location = New System.Drawing.Point(239, 288)
        Me.Txt_94.Name = "Txt_94"
        Me.Txt_94.Size = New System.Drawing.Size(24, 20)
        Me.Txt_94.TabIndex = 193
        Me.Txt_94.Text = "0"
        '
        'Txt_84
        '
        Me.Txt_84.BackColor = System.Drawing.Color.White
        Me.Txt_84.Location = New System.Drawing.Point(239, 264)
        Me.Txt_84.Name = "Txt_84"
        Me.Txt_84.Size = New System.Drawing.Size(24, 20)
        Me.Txt_84.TabIndex = 192
        Me.Txt_84.Text = "0"
        '
        'Txt_74
        '
        Me.Txt_74.BackColor = System.Drawing.Color.White
        Me.Txt_74.Location = New System.Drawing.Point(239, 240)
        Me.Txt_74.Name = "Txt_74"
        Me.Txt_74.Size = New System.Drawing.Size(24, 20)
        Me.Txt_74.TabIndex = 191
        Me.Txt_74.Text = "0"
        '
        'Txt_64
        '
        Me.Txt_64.BackColor = System.Drawing.Color.White
        Me.Txt_64.Location = New System.Drawing.Point(239, 216)
        Me.Txt_64.Name = "Txt_64"
        Me.Txt_64.Size = New System.Drawing.Size(24, 20)
        Me.Txt_64.TabIndex = 190
        Me.Txt_64.Text = "0"
        '
        'Txt_54
        '
        Me.Txt_54.BackColor = System.Drawing.Color.White
        Me.Txt_54.Location = New System.Drawing.Point(239, 192)
        Me.Txt_54.Name = "Txt_54"
        Me.Txt_54.Size = New System.Drawing.Size(24, 20)
        Me.Txt_54.TabIndex = 189
        Me.Txt_54.Text = "0"
        '
        'Txt_44
        '
        Me.Txt_44.BackColor = System.Drawing.Color.White
        Me.Txt_44.Location = New System.Drawing.Point(239, 168)
        Me.Txt_44.Name = "Txt_44"
        Me.Txt_44.Size = New System.Drawing.Size(24, 20)
        Me.Txt_44.TabIndex = 188
        Me.Txt_44.Text = "0"
        '
        'Txt_34
        '
        Me.Txt_34.BackColor = System.Drawing.Color.White
        Me.Txt_34.Location = New System.Drawing.Point(239, 144)
        Me.Txt_34.Name = "Txt_34"
        Me.Txt_34.Size = New System.Drawing.Size(24, 20)
        Me.Txt_34.TabIndex = 187
        Me.Txt_34.Text = "0"
        '
        'Txt_24
        '
        Me.Txt_24.BackColor = System.Drawing.Color.White
        Me.Txt_24.Location = New System.Drawing.Point(239, 120)
        Me.Txt_24.Name = "Txt_24"
        Me.Txt_24.Size = New System.Drawing.Size(24, 20)
        Me.Txt_24.TabIndex = 186
        Me.Txt_24.Text = "0"
        '
        'Txt_14
        '
        Me.Txt_14.BackColor = System.Drawing.Color.White
        Me.Txt_14.Location = New System.Drawing.Point(239, 96)
        Me.Txt_14.Name = "Txt_14"
        Me.Txt_14.Size = New System.Drawing.Size(24, 20)
        Me.Txt_14.TabIndex = 185
        Me.Txt_14.Text = "0"
        '
        'M3
        '
        Me.M3.Location = New System.Drawing.Point(207, 72)
        Me.M3.Name = "M3"
        Me.M3.Size = New System.Drawing.Size(33, 20)
        Me.M3.TabIndex = 184
        Me.M3.Text = "3."
        '
        'Txt_93
        '
        Me.Txt_93.BackColor = System.Drawing.Color.White
        Me.Txt_93.Location = New System.Drawing.Point(207, 288)
        Me.Txt_93.Name = "Txt_93"
        Me.Txt_93.Size = New System.Drawing.Size(24, 20)
        Me.Txt_93.TabIndex = 183
        Me.Txt_93.Text = "0"
        '
        'Txt_83
        '
        Me.Txt_83.BackColor = System.Drawing.Color.White
        Me.Txt_83.Location = New System.Drawing.Point(207, 264)
        Me.Txt_83.Name = "Txt_83"
        Me.Txt_83.Size = New System.Drawing.Size(24, 20)
        Me.Txt_83.TabIndex = 182
        Me.Txt_83.Text = "0"
        '
        'Txt_73
        '
        Me.Txt_73.BackColor = System.Drawing.Color.White
        Me.Txt_73.Location = New System.Drawing.Point(207, 240)
        Me.Txt_73.Name = "Txt_73"
        Me.Txt_73.Size = New System.Drawing.Size(24, 20)
        Me.Txt_73.TabIndex = 181
        Me.Txt_73.Text = "0"
        '
        'Txt_63
        '
        Me.Txt_63.BackColor = System.Drawing.Color.White
        Me.Txt_63.Location = New System.Drawing.Point(207, 216)
        Me.Txt_63.Name = "Txt_63"
        Me.Txt_63.Size = New System.Drawing.Size(24, 20)
        Me.Txt_63.TabIndex = 180
        Me.Txt_63.Text = "0"
        '
        'Txt_53
        '
        Me.Txt_53.BackColor = System.Drawing.Color.White
        Me.Txt_53.Location = New System.Drawing.Point(207, 192)
        Me.Txt_53.Name = "Txt_53"
        Me.Txt_53.Size = New System.Drawing.Size(24, 20)
        Me.Txt_53.TabIndex = 179
        Me.Txt_53.Text = "0"
        '
        'Txt_43
        '
        Me.Txt_43.BackColor = System.Drawing.Color.White
        Me.Txt_43.Location = New System.Drawing.Point(207, 168)
        Me.Txt_43.Name = "Txt_43"
        Me.Txt_43.Size = New System.Drawing.Size(24, 20)
        Me.Txt_43.TabIndex = 178
        Me.Txt_43.Text = "0"
        '
        'Txt_33
        '
        Me.Txt_33.BackColor = System.Drawing.Color.White
        Me.Txt_33.Location = New System.Drawing.Point(207, 144)
        Me.Txt_33.Name = "Txt_33"
        Me.Txt_33.Size = New System.Drawing.Size(24, 20)
        Me.Txt_33.TabIndex = 177
        Me.Txt_33.Text = "0"
        '
        'Txt_23
        '
        Me.Txt_23.BackColor = System.Drawing.Color.White
        Me.Txt_23.Location = New System.Drawing.Point(207, 120)
        Me.Txt_23.Name = "Txt_23"
        Me.Txt_23.Size = New System.Drawing.Size(24, 20)
        Me.Txt_23.TabIndex = 176
        Me.Txt_23.Text = "0"
        '
        'Txt_13
        '
        Me.Txt_13.BackColor = System.Drawing.Color.White
        Me.Txt_13.Location = New System.Drawing.Point(207, 96)
        Me.Txt_13.Name = "Txt_13"
        Me.Txt_13.Size = New System.Drawing.Size(24, 20)
        Me.Txt_13.TabIndex = 175
        Me.Txt_13.Text = "0"
        '
        'M2
        '
        Me.M2.Location = New System.Drawing.Point(175, 72)
        Me.M2.Name = "M2"
        Me.M2.Size = New System.Drawing.Size(33, 20)
        Me.M2.TabIndex = 174
        Me.M2.Text = "2."
        '
        'Txt_92
        '
        Me.Txt_92.BackColor = System.Drawing.Color.White
        Me.Txt_92.Location = New System.Drawing.Point(175, 288)
        Me.Txt_92.Name = "Txt_92"
        Me.Txt_92.Size = New System.Drawing.Size(24, 20)
        Me.Txt_92.TabIndex = 173
        Me.Txt_92.Text = "0"
        '
        'Txt_82
        '
        Me.Txt_82.BackColor = System.Drawing.Color.White
        Me.Txt_82.Location = New System.Drawing.Point(175, 264)
        Me.Txt_82.Name = "Txt_82"
        Me.Txt_82.Size = New System.Drawing.Size(24, 20)
        Me.Txt_82.TabIndex = 172
        Me.Txt_82.Text = "0"
        '
        'Txt_72
        '
        Me.Txt_72.BackColor = System.Drawing.Color.White
        Me.Txt_72.Location = New System.Drawing.Point(175, 240)
        Me.Txt_72.Name = "Txt_72"
        Me.Txt_72.Size = New System.Drawing.Size(24, 20)
        Me.Txt_72.TabIndex = 171
        Me.Txt_72.Text = "0"
        '
        'Txt_62
        '
        Me.Txt_62.BackColor = System.Drawing.Color.White
        Me.Txt_62.Location = New System.Drawing.Point(175, 216)
        Me.Txt_62.Name = "Txt_62"
        Me.Txt_62.Size = New System.Drawing.Size(24, 20)
        Me.Txt_62.TabIndex = 170
        Me.Txt_62.Text = "0"
        '
        'Txt_52
        '
        Me.Txt_52.BackColor = System.Drawing.Color.White
        Me.Txt_52.Location = New System.Drawing.Point(175, 192)
        Me.Txt_52.Name = "Txt_52"
        Me.Txt_52.Size = New System.Drawing.Size(24, 20)
        Me.Txt_52.TabIndex = 169
        Me.Txt_52.Text = "0"
        '
        'Txt_42
        '
        Me.Txt_42.BackColor = System.Drawing.Color.White
        Me.Txt_42.Location = New System.Drawing.Point(175, 168)
        Me.Txt_42.Name = "Txt_42"
        Me.Txt_42.Size = New System.Drawing.Size(24, 20)
        Me.Txt_42.TabIndex = 168
        Me.Txt_42.Text = "0"
        '
        'Txt_32
        '
        Me.Txt_32.BackColor = System.Drawing.Color.White
        Me.Txt_32.Location = New System.Drawing.Point(175, 144)
        Me.Txt_32.Name = "Txt_32"
        Me.Txt_32.Size = New System.Drawing.Size(24, 20)
        Me.Txt_32.TabIndex = 167
        Me.Txt_32.Text = "0"
        '
        'Txt_22
        '
        Me.Txt_22.BackColor = System.Drawing.Color.White
        Me.Txt_22.Location = New System.Drawing.Point(175, 120)
        Me.Txt_22.Name = "Txt_22"
        Me.Txt_22.Size = New System.Drawing.Size(24, 20)
        Me.Txt_22.TabIndex = 166
        Me.Txt_22.Text = "0"
        '
        'Txt_12
        '
        Me.Txt_12.BackColor = System.Drawing.Color.White
        Me.Txt_12.Location = New System.Drawing.Point(175, 96)
        Me.Txt_12.Name = "Txt_12"
        Me.Txt_12.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12.TabIndex = 165
        Me.Txt_12.Text = "0"
        '
        'M1
        '
        Me.M1.Location = New System.Drawing.Point(143, 72)
        Me.M1.Name = "M1"
        Me.M1.Size = New System.Drawing.Size(33, 20)
        Me.M1.TabIndex = 164
        Me.M1.Text = "1."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(103, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 24)
        Me.Label7.TabIndex = 163
        Me.Label7.Text = "เดือน"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(72, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 162
        Me.Label6.Text = "ถึง"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 32)
        Me.Label5.TabIndex = 161
        Me.Label5.Text = "อายุครบ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(111, 288)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 160
        Me.Label4.Text = "="
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt_91
        '
        Me.Txt_91.BackColor = System.Drawing.Color.White
        Me.Txt_91.Location = New System.Drawing.Point(143, 288)
        Me.Txt_91.Name = "Txt_91"
        Me.Txt_91.Size = New System.Drawing.Size(24, 20)
        Me.Txt_91.TabIndex = 159
        Me.Txt_91.Text = "0"
        '
        'txt_CutOT9_D2
        '
        Me.txt_CutOT9_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_D2.Location = New System.Drawing.Point(71, 288)
        Me.txt_CutOT9_D2.Name = "txt_CutOT9_D2"
        Me.txt_CutOT9_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT9_D2.TabIndex = 158
        Me.txt_CutOT9_D2.Text = "0"
        '
        'txt_CutOT9_D1
        '
        Me.txt_CutOT9_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_D1.Location = New System.Drawing.Point(15, 288)
        Me.txt_CutOT9_D1.Name = "txt_CutOT9_D1"
        Me.txt_CutOT9_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT9_D1.TabIndex = 157
        Me.txt_CutOT9_D1.Text = "0"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label106.Location = New System.Drawing.Point(111, 264)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(16, 16)
        Me.Label106.TabIndex = 156
        Me.Label106.Text = "="
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label107.Location = New System.Drawing.Point(111, 240)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(16, 16)
        Me.Label107.TabIndex = 155
        Me.Label107.Text = "="
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label108.Location = New System.Drawing.Point(111, 216)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(16, 16)
        Me.Label108.TabIndex = 154
        Me.Label108.Text = "="
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label109.Location = New System.Drawing.Point(111, 192)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(16, 16)
        Me.Label109.TabIndex = 153
        Me.Label109.Text = "="
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label110.Location = New System.Drawing.Point(111, 168)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(16, 16)
        Me.Label110.TabIndex = 152
        Me.Label110.Text = "="
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label111.Location = New System.Drawing.Point(111, 144)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(16, 16)
        Me.Label111.TabIndex = 151
        Me.Label111.Text = "="
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label112.Location = New System.Drawing.Point(111, 120)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(16, 16)
        Me.Label112.TabIndex = 150
        Me.Label112.Text = "="
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label113.Location = New System.Drawing.Point(111, 96)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(16, 16)
        Me.Label113.TabIndex = 149
        Me.Label113.Text = "="
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt_81
        '
        Me.Txt_81.BackColor = System.Drawing.Color.White
        Me.Txt_81.Location = New System.Drawing.Point(143, 264)
        Me.Txt_81.Name = "Txt_81"
        Me.Txt_81.Size = New System.Drawing.Size(24, 20)
        Me.Txt_81.TabIndex = 27
        Me.Txt_81.Text = "0"
        '
        'Txt_71
        '
        Me.Txt_71.BackColor = System.Drawing.Color.White
        Me.Txt_71.Location = New System.Drawing.Point(143, 240)
        Me.Txt_71.Name = "Txt_71"
        Me.Txt_71.Size = New System.Drawing.Size(24, 20)
        Me.Txt_71.TabIndex = 24
        Me.Txt_71.Text = "0"
        '
        'Txt_61
        '
        Me.Txt_61.BackColor = System.Drawing.Color.White
        Me.Txt_61.Location = New System.Drawing.Point(143, 216)
        Me.Txt_61.Name = "Txt_61"
        Me.Txt_61.Size = New System.Drawing.Size(24, 20)
        Me.Txt_61.TabIndex = 21
        Me.Txt_61.Text = "0"
        '
        'Txt_51
        '
        Me.Txt_51.BackColor = System.Drawing.Color.White
        Me.Txt_51.Location = New System.Drawing.Point(143, 192)
        Me.Txt_51.Name = "Txt_51"
        Me.Txt_51.Size = New System.Drawing.Size(24, 20)
        Me.Txt_51.TabIndex = 18
        Me.Txt_51.Text = "0"
        '
        'Txt_41
        '
        Me.Txt_41.BackColor = System.Drawing.Color.White
        Me.Txt_41.Location = New System.Drawing.Point(143, 168)
        Me.Txt_41.Name = "Txt_41"
        Me.Txt_41.Size = New System.Drawing.Size(24, 20)
        Me.Txt_41.TabIndex = 15
        Me.Txt_41.Text = "0"
        '
        'Txt_31
        '
        Me.Txt_31.BackColor = System.Drawing.Color.White
        Me.Txt_31.Location = New System.Drawing.Point(143, 144)
        Me.Txt_31.Name = "Txt_31"
        Me.Txt_31.Size = New System.Drawing.Size(24, 20)
        Me.Txt_31.TabIndex = 12
        Me.Txt_31.Text = "0"
        '
        'Txt_21
        '
        Me.Txt_21.BackColor = System.Drawing.Color.White
        Me.Txt_21.Location = New System.Drawing.Point(143, 120)
        Me.Txt_21.Name = "Txt_21"
        Me.Txt_21.Size = New System.Drawing.Size(24, 20)
        Me.Txt_21.TabIndex = 9
        Me.Txt_21.Text = "0"
        '
        'Txt_11
        '
        Me.Txt_11.BackColor = System.Drawing.Color.White
        Me.Txt_11.Location = New System.Drawing.Point(143, 96)
        Me.Txt_11.Name = "Txt_11"
        Me.Txt_11.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11.TabIndex = 6
        Me.Txt_11.Text = "0"
        '
        'txt_CutOT8_D2
        '
        Me.txt_CutOT8_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D2.Location = New System.Drawing.Point(71, 264)
        Me.txt_CutOT8_D2.Name = "txt_CutOT8_D2"
        Me.txt_CutOT8_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT8_D2.TabIndex = 26
        Me.txt_CutOT8_D2.Text = "0"
        '
        'txt_CutOT7_D2
        '
        Me.txt_CutOT7_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D2.Location = New System.Drawing.Point(71, 240)
        Me.txt_CutOT7_D2.Name = "txt_CutOT7_D2"
        Me.txt_CutOT7_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT7_D2.TabIndex = 23
        Me.txt_CutOT7_D2.Text = "0"
        '
        'txt_CutOT6_D2
        '
        Me.txt_CutOT6_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D2.Location = New System.Drawing.Point(71, 216)
        Me.txt_CutOT6_D2.Name = "txt_CutOT6_D2"
        Me.txt_CutOT6_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT6_D2.TabIndex = 20
        Me.txt_CutOT6_D2.Text = "0"
        '
        'txt_CutOT5_D2
        '
        Me.txt_CutOT5_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D2.Location = New System.Drawing.Point(71, 192)
        Me.txt_CutOT5_D2.Name = "txt_CutOT5_D2"
        Me.txt_CutOT5_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT5_D2.TabIndex = 17
        Me.txt_CutOT5_D2.Text = "0"
        '
        'txt_CutOT4_D2
        '
        Me.txt_CutOT4_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D2.Location = New System.Drawing.Point(71, 168)
        Me.txt_CutOT4_D2.Name = "txt_CutOT4_D2"
        Me.txt_CutOT4_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT4_D2.TabIndex = 14
        Me.txt_CutOT4_D2.Text = "0"
        '
        'txt_CutOT3_D2
        '
        Me.txt_CutOT3_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D2.Location = New System.Drawing.Point(71, 144)
        Me.txt_CutOT3_D2.Name = "txt_CutOT3_D2"
        Me.txt_CutOT3_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT3_D2.TabIndex = 11
        Me.txt_CutOT3_D2.Text = "0"
        '
        'txt_CutOT2_D2
        '
        Me.txt_CutOT2_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D2.Location = New System.Drawing.Point(71, 120)
        Me.txt_CutOT2_D2.Name = "txt_CutOT2_D2"
        Me.txt_CutOT2_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT2_D2.TabIndex = 8
        Me.txt_CutOT2_D2.Text = "0"
        '
        'txt_CutOT1_D2
        '
        Me.txt_CutOT1_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D2.Location = New System.Drawing.Point(71, 96)
        Me.txt_CutOT1_D2.Name = "txt_CutOT1_D2"
        Me.txt_CutOT1_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT1_D2.TabIndex = 5
        Me.txt_CutOT1_D2.Text = "0"
        '
        'txt_CutOT8_D1
        '
        Me.txt_CutOT8_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D1.Location = New System.Drawing.Point(15, 264)
        Me.txt_CutOT8_D1.Name = "txt_CutOT8_D1"
        Me.txt_CutOT8_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT8_D1.TabIndex = 25
        Me.txt_CutOT8_D1.Text = "0"
        '
        'txt_CutOT7_D1
        '
        Me.txt_CutOT7_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D1.Location = New System.Drawing.Point(15, 240)
        Me.txt_CutOT7_D1.Name = "txt_CutOT7_D1"
        Me.txt_CutOT7_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT7_D1.TabIndex = 22
        Me.txt_CutOT7_D1.Text = "0"
        '
        'txt_CutOT6_D1
        '
        Me.txt_CutOT6_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D1.Location = New System.Drawing.Point(15, 216)
        Me.txt_CutOT6_D1.Name = "txt_CutOT6_D1"
        Me.txt_CutOT6_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT6_D1.TabIndex = 19
        Me.txt_CutOT6_D1.Text = "0"
        '
        'txt_CutOT5_D1
        '
        Me.txt_CutOT5_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D1.Location = New System.Drawing.Point(15, 192)
        Me.txt_CutOT5_D1.Name = "txt_CutOT5_D1"
        Me.txt_CutOT5_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT5_D1.TabIndex = 16
        Me.txt_CutOT5_D1.Text = "0"
        '
        'txt_CutOT4_D1
        '
        Me.txt_CutOT4_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D1.Location = New System.Drawing.Point(15, 168)
        Me.txt_CutOT4_D1.Name = "txt_CutOT4_D1"
        Me.txt_CutOT4_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT4_D1.TabIndex = 13
        Me.txt_CutOT4_D1.Text = "0"
        '
        'txt_CutOT3_D1
        '
        Me.txt_CutOT3_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D1.Location = New System.Drawing.Point(15, 144)
        Me.txt_CutOT3_D1.Name = "txt_CutOT3_D1"
        Me.txt_CutOT3_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT3_D1.TabIndex = 10
        Me.txt_CutOT3_D1.Text = "0"
        '
        'txt_CutOT2_D1
        '
        Me.txt_CutOT2_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D1.Location = New System.Drawing.Point(15, 120)
        Me.txt_CutOT2_D1.Name = "txt_CutOT2_D1"
        Me.txt_CutOT2_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT2_D1.TabIndex = 7
        Me.txt_CutOT2_D1.Text = "0"
        '
        'txt_CutOT1_D1
        '
        Me.txt_CutOT1_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D1.Location = New System.Drawing.Point(15, 96)
        Me.txt_CutOT1_D1.Name = "txt_CutOT1_D1"
        Me.txt_CutOT1_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT1_D1.TabIndex = 4
        Me.txt_CutOT1_D1.Text = "0"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(320, 10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 40)
        Me.Button2.TabIndex = 437
        Me.Button2.Text = "ยกเลิกการตั้งค่า"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(192, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 40)
        Me.Button1.TabIndex = 436
        Me.Button1.Text = "แสดงข้อมูล"
        '
        'mmcSelec
        '
        Me.mmcSelec.BackColor = System.Drawing.SystemColors.Window
        Me.mmcSelec.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mmcSelec.DesignTimeLayout = GridEXLayout3
        Me.mmcSelec.DisplayMember = "P_Name"
        Me.mmcSelec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mmcSelec.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mmcSelec.Location = New System.Drawing.Point(8, 27)
        Me.mmcSelec.Name = "mmcSelec"
        Me.mmcSelec.Size = New System.Drawing.Size(176, 20)
        Me.mmcSelec.TabIndex = 435
        Me.mmcSelec.ValueMember = "ID"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "กลุ่มข้อมูล"
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.ColumnAutoResize = True
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout4
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.Location = New System.Drawing.Point(8, 53)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(176, 457)
        Me.gexPerson.TabIndex = 23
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
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(48, 340)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 16)
        Me.Label8.TabIndex = 379
        Me.Label8.Text = "<"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label9.Location = New System.Drawing.Point(523, 340)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 16)
        Me.Label9.TabIndex = 378
        Me.Label9.Text = "="
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'T11_13
        '
        Me.T11_13.BackColor = System.Drawing.Color.White
        Me.T11_13.Location = New System.Drawing.Point(542, 340)
        Me.T11_13.Name = "T11_13"
        Me.T11_13.Size = New System.Drawing.Size(26, 20)
        Me.T11_13.TabIndex = 377
        Me.T11_13.Text = "0"
        '
        'T11_12
        '
        Me.T11_12.BackColor = System.Drawing.Color.White
        Me.T11_12.Location = New System.Drawing.Point(495, 340)
        Me.T11_12.Name = "T11_12"
        Me.T11_12.Size = New System.Drawing.Size(24, 20)
        Me.T11_12.TabIndex = 376
        Me.T11_12.Text = "0"
        '
        'T11_11
        '
        Me.T11_11.BackColor = System.Drawing.Color.White
        Me.T11_11.Location = New System.Drawing.Point(463, 340)
        Me.T11_11.Name = "T11_11"
        Me.T11_11.Size = New System.Drawing.Size(24, 20)
        Me.T11_11.TabIndex = 375
        Me.T11_11.Text = "0"
        '
        'T11_10
        '
        Me.T11_10.BackColor = System.Drawing.Color.White
        Me.T11_10.Location = New System.Drawing.Point(431, 340)
        Me.T11_10.Name = "T11_10"
        Me.T11_10.Size = New System.Drawing.Size(24, 20)
        Me.T11_10.TabIndex = 374
        Me.T11_10.Text = "0"
        '
        'T11_9
        '
        Me.T11_9.BackColor = System.Drawing.Color.White
        Me.T11_9.Location = New System.Drawing.Point(399, 340)
        Me.T11_9.Name = "T11_9"
        Me.T11_9.Size = New System.Drawing.Size(24, 20)
        Me.T11_9.TabIndex = 373
        Me.T11_9.Text = "0"
        '
        'T11_8
        '
        Me.T11_8.BackColor = System.Drawing.Color.White
        Me.T11_8.Location = New System.Drawing.Point(367, 340)
        Me.T11_8.Name = "T11_8"
        Me.T11_8.Size = New System.Drawing.Size(24, 20)
        Me.T11_8.TabIndex = 372
        Me.T11_8.Text = "0"
        '
        'T11_7
        '
        Me.T11_7.BackColor = System.Drawing.Color.White
        Me.T11_7.Location = New System.Drawing.Point(335, 340)
        Me.T11_7.Name = "T11_7"
        Me.T11_7.Size = New System.Drawing.Size(24, 20)
        Me.T11_7.TabIndex = 371
        Me.T11_7.Text = "0"
        '
        'T11_6
        '
        Me.T11_6.BackColor = System.Drawing.Color.White
        Me.T11_6.Location = New System.Drawing.Point(303, 340)
        Me.T11_6.Name = "T11_6"
        Me.T11_6.Size = New System.Drawing.Size(24, 20)
        Me.T11_6.TabIndex = 370
        Me.T11_6.Text = "0"
        '
        'T11_5
        '
        Me.T11_5.BackColor = System.Drawing.Color.White
        Me.T11_5.Location = New System.Drawing.Point(271, 340)
        Me.T11_5.Name = "T11_5"
        Me.T11_5.Size = New System.Drawing.Size(24, 20)
        Me.T11_5.TabIndex = 369
        Me.T11_5.Text = "0"
        '
        'T11_4
        '
        Me.T11_4.BackColor = System.Drawing.Color.White
        Me.T11_4.Location = New System.Drawing.Point(239, 340)
        Me.T11_4.Name = "T11_4"
        Me.T11_4.Size = New System.Drawing.Size(24, 20)
        Me.T11_4.TabIndex = 368
        Me.T11_4.Text = "0"
        '
        'T11_3
        '
        Me.T11_3.BackColor = System.Drawing.Color.White
        Me.T11_3.Location = New System.Drawing.Point(207, 340)
        Me.T11_3.Name = "T11_3"
        Me.T11_3.Size = New System.Drawing.Size(24, 20)
        Me.T11_3.TabIndex = 367
        Me.T11_3.Text = "0"
        '
        'T11_2
        '
        Me.T11_2.BackColor = System.Drawing.Color.White
        Me.T11_2.Location = New System.Drawing.Point(175, 340)
        Me.T11_2.Name = "T11_2"
        Me.T11_2.Size = New System.Drawing.Size(24, 20)
        Me.T11_2.TabIndex = 366
        Me.T11_2.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label10.Location = New System.Drawing.Point(110, 340)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 16)
        Me.Label10.TabIndex = 365
        Me.Label10.Text = "="
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'T11_1
        '
        Me.T11_1.BackColor = System.Drawing.Color.White
        Me.T11_1.Location = New System.Drawing.Point(143, 340)
        Me.T11_1.Name = "T11_1"
        Me.T11_1.Size = New System.Drawing.Size(24, 20)
        Me.T11_1.TabIndex = 364
        Me.T11_1.Text = "0"
        '
        'txt_CutOT11_D2
        '
        Me.txt_CutOT11_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_D2.Location = New System.Drawing.Point(71, 340)
        Me.txt_CutOT11_D2.Name = "txt_CutOT11_D2"
        Me.txt_CutOT11_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT11_D2.TabIndex = 363
        Me.txt_CutOT11_D2.Text = "0"
        '
        'txt_CutOT11_D1
        '
        Me.txt_CutOT11_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT11_D1.Location = New System.Drawing.Point(15, 340)
        Me.txt_CutOT11_D1.Name = "txt_CutOT11_D1"
        Me.txt_CutOT11_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT11_D1.TabIndex = 362
        Me.txt_CutOT11_D1.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label11.Location = New System.Drawing.Point(48, 366)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 16)
        Me.Label11.TabIndex = 397
        Me.Label11.Text = "<"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label12.Location = New System.Drawing.Point(523, 366)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 16)
        Me.Label12.TabIndex = 396
        Me.Label12.Text = "="
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'T12_13
        '
        Me.T12_13.BackColor = System.Drawing.Color.White
        Me.T12_13.Location = New System.Drawing.Point(542, 366)
        Me.T12_13.Name = "T12_13"
        Me.T12_13.Size = New System.Drawing.Size(26, 20)
        Me.T12_13.TabIndex = 395
        Me.T12_13.Text = "0"
        '
        'T12_12
        '
        Me.T12_12.BackColor = System.Drawing.Color.White
        Me.T12_12.Location = New System.Drawing.Point(495, 366)
        Me.T12_12.Name = "T12_12"
        Me.T12_12.Size = New System.Drawing.Size(24, 20)
        Me.T12_12.TabIndex = 394
        Me.T12_12.Text = "0"
        '
        'T12_11
        '
        Me.T12_11.BackColor = System.Drawing.Color.White
        Me.T12_11.Location = New System.Drawing.Point(463, 366)
        Me.T12_11.Name = "T12_11"
        Me.T12_11.Size = New System.Drawing.Size(24, 20)
        Me.T12_11.TabIndex = 393
        Me.T12_11.Text = "0"
        '
        'T12_10
        '
        Me.T12_10.BackColor = System.Drawing.Color.White
        Me.T12_10.Location = New System.Drawing.Point(431, 366)
        Me.T12_10.Name = "T12_10"
        Me.T12_10.Size = New System.Drawing.Size(24, 20)
        Me.T12_10.TabIndex = 392
        Me.T12_10.Text = "0"
        '
        'T12_9
        '
        Me.T12_9.BackColor = System.Drawing.Color.White
        Me.T12_9.Location = New System.Drawing.Point(399, 366)
        Me.T12_9.Name = "T12_9"
        Me.T12_9.Size = New System.Drawing.Size(24, 20)
        Me.T12_9.TabIndex = 391
        Me.T12_9.Text = "0"
        '
        'T12_8
        '
        Me.T12_8.BackColor = System.Drawing.Color.White
        Me.T12_8.Location = New System.Drawing.Point(367, 366)
        Me.T12_8.Name = "T12_8"
        Me.T12_8.Size = New System.Drawing.Size(24, 20)
        Me.T12_8.TabIndex = 390
        Me.T12_8.Text = "0"
        '
        'T12_7
        '
        Me.T12_7.BackColor = System.Drawing.Color.White
        Me.T12_7.Location = New System.Drawing.Point(335, 366)
        Me.T12_7.Name = "T12_7"
        Me.T12_7.Size = New System.Drawing.Size(24, 20)
        Me.T12_7.TabIndex = 389
        Me.T12_7.Text = "0"
        '
        'T12_6
        '
        Me.T12_6.BackColor = System.Drawing.Color.White
        Me.T12_6.Location = New System.Drawing.Point(303, 366)
        Me.T12_6.Name = "T12_6"
        Me.T12_6.Size = New System.Drawing.Size(24, 20)
        Me.T12_6.TabIndex = 388
        Me.T12_6.Text = "0"
        '
        'T12_5
        '
        Me.T12_5.BackColor = System.Drawing.Color.White
        Me.T12_5.Location = New System.Drawing.Point(271, 366)
        Me.T12_5.Name = "T12_5"
        Me.T12_5.Size = New System.Drawing.Size(24, 20)
        Me.T12_5.TabIndex = 387
        Me.T12_5.Text = "0"
        '
        'T12_4
        '
        Me.T12_4.BackColor = System.Drawing.Color.White
        Me.T12_4.Location = New System.Drawing.Point(239, 366)
        Me.T12_4.Name = "T12_4"
        Me.T12_4.Size = New System.Drawing.Size(24, 20)
        Me.T12_4.TabIndex = 386
        Me.T12_4.Text = "0"
        '
        'T12_3
        '
        Me.T12_3.BackColor = System.Drawing.Color.White
        Me.T12_3.Location = New System.Drawing.Point(207, 366)
        Me.T12_3.Name = "T12_3"
        Me.T12_3.Size = New System.Drawing.Size(24, 20)
        Me.T12_3.TabIndex = 385
        Me.T12_3.Text = "0"
        '
        'T12_2
        '
        Me.T12_2.BackColor = System.Drawing.Color.White
        Me.T12_2.Location = New System.Drawing.Point(175, 366)
        Me.T12_2.Name = "T12_2"
        Me.T12_2.Size = New System.Drawing.Size(24, 20)
        Me.T12_2.TabIndex = 384
        Me.T12_2.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label13.Location = New System.Drawing.Point(110, 366)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 16)
        Me.Label13.TabIndex = 383
        Me.Label13.Text = "="
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'T12_1
        '
        Me.T12_1.BackColor = System.Drawing.Color.White
        Me.T12_1.Location = New System.Drawing.Point(143, 366)
        Me.T12_1.Name = "T12_1"
        Me.T12_1.Size = New System.Drawing.Size(24, 20)
        Me.T12_1.TabIndex = 382
        Me.T12_1.Text = "0"
        '
        'txt_CutOT12_D2
        '
        Me.txt_CutOT12_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_D2.Location = New System.Drawing.Point(71, 366)
        Me.txt_CutOT12_D2.Name = "txt_CutOT12_D2"
        Me.txt_CutOT12_D2.Size = New System.Drawing.Size(26, 20)
        Me.txt_CutOT12_D2.TabIndex = 381
        Me.txt_CutOT12_D2.Text = "0"
        '
        'txt_CutOT12_D1
        '
        Me.txt_CutOT12_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT12_D1.Location = New System.Drawing.Point(15, 366)
        Me.txt_CutOT12_D1.Name = "txt_CutOT12_D1"
        Me.txt_CutOT12_D1.Size = New System.Drawing.Size(24, 20)
        Me.txt_CutOT12_D1.TabIndex = 380
        Me.txt_CutOT12_D1.Text = "0"
        '
        'frmShiftSummer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 600)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmShiftSummer"
        Me.Text = "frmShiftClass"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
