Partial Class FrmCalServiceBrilanix
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCalServiceBrilanix))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar1 = New NETXP.Controls.Bars.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel()
        Me.tlbMenubar = New Tiger.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.gexPerson = New Janus.Windows.GridEX.GridEX()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.XpGradientPanel4 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.TXT3MT = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.MSD = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.MSN = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.MST = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.MFA = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.MCX = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.MCO = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtBisinessB = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TXT10M = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TXT5M = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TXT3ML = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TXT2ML = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TXT2MT = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TXT1ML = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TXT1MT = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TXT6M = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TXT7M = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt9M = New System.Windows.Forms.TextBox()
        Me.TXT8M = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TXT4M = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar()
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait()
        Me.LSD = New System.Windows.Forms.Label()
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.TXTSD = New System.Windows.Forms.TextBox()
        Me.LSN = New System.Windows.Forms.Label()
        Me.txtSN = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtST = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtFA = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtCX = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtCO = New System.Windows.Forms.TextBox()
        Me.txtBisiness = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtSeckNo = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtSeckTel = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtABNoT = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtABT = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtDM = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TXTMachine = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.gex = New Janus.Windows.GridEX.GridEX()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.XpGradientPanel5 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.DSD = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.DSN = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.DST = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.DFA = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.DCX = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.DCO = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.TXT5D = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TXT3DL = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TXT3DT = New System.Windows.Forms.TextBox()
        Me.TXT2DL = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TXT2DT = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TXT1DL = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TXT1DT = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TXT6D = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TXT7D = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TXT9D = New System.Windows.Forms.TextBox()
        Me.TXT8D = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TXT4D = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.mcc_SelectGroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.mccE_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.mccE_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.mccS_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdb_Cm1 = New System.Windows.Forms.RadioButton()
        Me.rdb_IDEmp = New System.Windows.Forms.RadioButton()
        Me.rdb_All = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cmdOldM = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.CmdoldY = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.C1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.XpGradientPanel3.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        Me.xgp1.SuspendLayout()
        CType(Me.gex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.XpGradientPanel5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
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
        Me.StatusBar1.Location = New System.Drawing.Point(0, 488)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1142, 24)
        Me.StatusBar1.TabIndex = 36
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
        Me.tlbMenubar.Size = New System.Drawing.Size(1142, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 37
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
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.TabControl1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1142, 435)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 38
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(264, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(870, 426)
        Me.TabControl1.TabIndex = 23
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.XpGradientPanel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(862, 400)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการประมวลผล"
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.DarkSeaGreen
        Me.XpGradientPanel3.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(862, 400)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 23
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout1
        Me.gexPerson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.Location = New System.Drawing.Point(0, 0)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(862, 400)
        Me.gexPerson.TabIndex = 22
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(504, 400)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "เงือนไขพนักงานประจำ"
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.Controls.Add(Me.TXT3MT)
        Me.XpGradientPanel4.Controls.Add(Me.Label83)
        Me.XpGradientPanel4.Controls.Add(Me.MSD)
        Me.XpGradientPanel4.Controls.Add(Me.Label84)
        Me.XpGradientPanel4.Controls.Add(Me.Label81)
        Me.XpGradientPanel4.Controls.Add(Me.MSN)
        Me.XpGradientPanel4.Controls.Add(Me.Label82)
        Me.XpGradientPanel4.Controls.Add(Me.Label79)
        Me.XpGradientPanel4.Controls.Add(Me.MST)
        Me.XpGradientPanel4.Controls.Add(Me.Label80)
        Me.XpGradientPanel4.Controls.Add(Me.Label77)
        Me.XpGradientPanel4.Controls.Add(Me.MFA)
        Me.XpGradientPanel4.Controls.Add(Me.Label78)
        Me.XpGradientPanel4.Controls.Add(Me.Label75)
        Me.XpGradientPanel4.Controls.Add(Me.MCX)
        Me.XpGradientPanel4.Controls.Add(Me.Label76)
        Me.XpGradientPanel4.Controls.Add(Me.Label39)
        Me.XpGradientPanel4.Controls.Add(Me.MCO)
        Me.XpGradientPanel4.Controls.Add(Me.Label36)
        Me.XpGradientPanel4.Controls.Add(Me.Label29)
        Me.XpGradientPanel4.Controls.Add(Me.Label9)
        Me.XpGradientPanel4.Controls.Add(Me.Label67)
        Me.XpGradientPanel4.Controls.Add(Me.txtBisinessB)
        Me.XpGradientPanel4.Controls.Add(Me.Label64)
        Me.XpGradientPanel4.Controls.Add(Me.Label65)
        Me.XpGradientPanel4.Controls.Add(Me.TXT10M)
        Me.XpGradientPanel4.Controls.Add(Me.Label30)
        Me.XpGradientPanel4.Controls.Add(Me.Label31)
        Me.XpGradientPanel4.Controls.Add(Me.Label28)
        Me.XpGradientPanel4.Controls.Add(Me.TXT5M)
        Me.XpGradientPanel4.Controls.Add(Me.Label27)
        Me.XpGradientPanel4.Controls.Add(Me.TXT3ML)
        Me.XpGradientPanel4.Controls.Add(Me.Label25)
        Me.XpGradientPanel4.Controls.Add(Me.Label26)
        Me.XpGradientPanel4.Controls.Add(Me.TXT2ML)
        Me.XpGradientPanel4.Controls.Add(Me.Label23)
        Me.XpGradientPanel4.Controls.Add(Me.Label24)
        Me.XpGradientPanel4.Controls.Add(Me.TXT2MT)
        Me.XpGradientPanel4.Controls.Add(Me.Label22)
        Me.XpGradientPanel4.Controls.Add(Me.TXT1ML)
        Me.XpGradientPanel4.Controls.Add(Me.Label21)
        Me.XpGradientPanel4.Controls.Add(Me.Label6)
        Me.XpGradientPanel4.Controls.Add(Me.Label20)
        Me.XpGradientPanel4.Controls.Add(Me.TXT1MT)
        Me.XpGradientPanel4.Controls.Add(Me.Label18)
        Me.XpGradientPanel4.Controls.Add(Me.Label19)
        Me.XpGradientPanel4.Controls.Add(Me.TXT6M)
        Me.XpGradientPanel4.Controls.Add(Me.Label16)
        Me.XpGradientPanel4.Controls.Add(Me.Label17)
        Me.XpGradientPanel4.Controls.Add(Me.TXT7M)
        Me.XpGradientPanel4.Controls.Add(Me.Label14)
        Me.XpGradientPanel4.Controls.Add(Me.txt9M)
        Me.XpGradientPanel4.Controls.Add(Me.TXT8M)
        Me.XpGradientPanel4.Controls.Add(Me.Label12)
        Me.XpGradientPanel4.Controls.Add(Me.Label13)
        Me.XpGradientPanel4.Controls.Add(Me.TXT4M)
        Me.XpGradientPanel4.Controls.Add(Me.Label4)
        Me.XpGradientPanel4.Controls.Add(Me.Label5)
        Me.XpGradientPanel4.Controls.Add(Me.Label15)
        Me.XpGradientPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel4.EndColor = System.Drawing.Color.DarkSeaGreen
        Me.XpGradientPanel4.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel4.Name = "XpGradientPanel4"
        Me.XpGradientPanel4.Size = New System.Drawing.Size(504, 400)
        Me.XpGradientPanel4.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel4.TabIndex = 32
        '
        'TXT3MT
        '
        Me.TXT3MT.Location = New System.Drawing.Point(344, 80)
        Me.TXT3MT.Name = "TXT3MT"
        Me.TXT3MT.Size = New System.Drawing.Size(48, 20)
        Me.TXT3MT.TabIndex = 28
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Location = New System.Drawing.Point(448, 368)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(32, 23)
        Me.Label83.TabIndex = 60
        Me.Label83.Text = "บาท"
        '
        'MSD
        '
        Me.MSD.Location = New System.Drawing.Point(392, 368)
        Me.MSD.Name = "MSD"
        Me.MSD.Size = New System.Drawing.Size(48, 20)
        Me.MSD.TabIndex = 59
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Location = New System.Drawing.Point(328, 368)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(64, 16)
        Me.Label84.TabIndex = 58
        Me.Label84.Text = "17. SD"
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Location = New System.Drawing.Point(448, 344)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(32, 23)
        Me.Label81.TabIndex = 57
        Me.Label81.Text = "บาท"
        '
        'MSN
        '
        Me.MSN.Location = New System.Drawing.Point(392, 344)
        Me.MSN.Name = "MSN"
        Me.MSN.Size = New System.Drawing.Size(48, 20)
        Me.MSN.TabIndex = 56
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Location = New System.Drawing.Point(328, 344)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(64, 16)
        Me.Label82.TabIndex = 55
        Me.Label82.Text = "16. SN"
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Location = New System.Drawing.Point(448, 320)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(32, 23)
        Me.Label79.TabIndex = 54
        Me.Label79.Text = "บาท"
        '
        'MST
        '
        Me.MST.Location = New System.Drawing.Point(392, 320)
        Me.MST.Name = "MST"
        Me.MST.Size = New System.Drawing.Size(48, 20)
        Me.MST.TabIndex = 53
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(328, 320)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(64, 16)
        Me.Label80.TabIndex = 52
        Me.Label80.Text = "15. ST"
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Location = New System.Drawing.Point(448, 296)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(32, 23)
        Me.Label77.TabIndex = 51
        Me.Label77.Text = "บาท"
        '
        'MFA
        '
        Me.MFA.Location = New System.Drawing.Point(392, 296)
        Me.MFA.Name = "MFA"
        Me.MFA.Size = New System.Drawing.Size(48, 20)
        Me.MFA.TabIndex = 50
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(328, 296)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(64, 16)
        Me.Label78.TabIndex = 49
        Me.Label78.Text = "14. FG"
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Location = New System.Drawing.Point(448, 272)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(32, 23)
        Me.Label75.TabIndex = 48
        Me.Label75.Text = "บาท"
        '
        'MCX
        '
        Me.MCX.Location = New System.Drawing.Point(392, 272)
        Me.MCX.Name = "MCX"
        Me.MCX.Size = New System.Drawing.Size(48, 20)
        Me.MCX.TabIndex = 47
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Location = New System.Drawing.Point(328, 272)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(64, 16)
        Me.Label76.TabIndex = 46
        Me.Label76.Text = "13. CX"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(448, 248)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 23)
        Me.Label39.TabIndex = 45
        Me.Label39.Text = "บาท"
        '
        'MCO
        '
        Me.MCO.Location = New System.Drawing.Point(392, 248)
        Me.MCO.Name = "MCO"
        Me.MCO.Size = New System.Drawing.Size(48, 20)
        Me.MCO.TabIndex = 44
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(328, 248)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(64, 16)
        Me.Label36.TabIndex = 43
        Me.Label36.Text = "12. CO"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(32, 173)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(344, 19)
        Me.Label29.TabIndex = 34
        Me.Label29.Text = "5.1สายมากกว่า 11-60  นาที   ตัดเพิ่ม นาทีที่สายตามฐานค่าแรง"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(8, 153)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(272, 23)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "5.สายมากกว่า 11-60  นาที  3 ครั้ง ตัดครั้งละ "
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(10, 94)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(382, 32)
        Me.Label67.TabIndex = 42
        Me.Label67.Text = "AB เสาร์ - อาทิตย์ -นักขัตฤกษ์  ตัดเงินครั้งละ   +  ค่าแรง 2  แรง(ไม่โทร)"
        '
        'txtBisinessB
        '
        Me.txtBisinessB.Location = New System.Drawing.Point(232, 352)
        Me.txtBisinessB.Name = "txtBisinessB"
        Me.txtBisinessB.Size = New System.Drawing.Size(48, 20)
        Me.txtBisinessB.TabIndex = 39
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Location = New System.Drawing.Point(288, 352)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(32, 23)
        Me.Label64.TabIndex = 41
        Me.Label64.Text = "บาท"
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(8, 352)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(184, 21)
        Me.Label65.TabIndex = 40
        Me.Label65.Text = "11.ลากิจ ตัดเงินครั้งละ"
        '
        'TXT10M
        '
        Me.TXT10M.Location = New System.Drawing.Point(232, 328)
        Me.TXT10M.Name = "TXT10M"
        Me.TXT10M.Size = New System.Drawing.Size(48, 20)
        Me.TXT10M.TabIndex = 36
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(288, 328)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 23)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "บาท"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(8, 328)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(184, 21)
        Me.Label31.TabIndex = 37
        Me.Label31.Text = "10.ขาดงาน 3 ครั้ง ตัด"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(32, 216)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(216, 24)
        Me.Label28.TabIndex = 35
        Me.Label28.Text = " ตัดเพิ่ม นาทีที่สายตามฐานค่าแรง "
        '
        'TXT5M
        '
        Me.TXT5M.Location = New System.Drawing.Point(288, 152)
        Me.TXT5M.Name = "TXT5M"
        Me.TXT5M.Size = New System.Drawing.Size(48, 20)
        Me.TXT5M.TabIndex = 32
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(344, 152)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(32, 23)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "บาท"
        '
        'TXT3ML
        '
        Me.TXT3ML.Location = New System.Drawing.Point(392, 80)
        Me.TXT3ML.Name = "TXT3ML"
        Me.TXT3ML.Size = New System.Drawing.Size(48, 20)
        Me.TXT3ML.TabIndex = 31
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(440, 80)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 23)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "บาท"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(8, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(344, 32)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "3.AB เสาร์ - อาทิตย์ -นักขัตฤกษ์  ตัดเงินครั้งละ   +  ค่าแรง 1 แรง (โทร)"
        '
        'TXT2ML
        '
        Me.TXT2ML.Location = New System.Drawing.Point(392, 56)
        Me.TXT2ML.Name = "TXT2ML"
        Me.TXT2ML.Size = New System.Drawing.Size(48, 20)
        Me.TXT2ML.TabIndex = 27
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(440, 56)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 23)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "บาท"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(8, 56)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(264, 23)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "2.AB วันธรรมดา ตัดเงินครั้งละ  +  ค่าแรง 1 แรง"
        '
        'TXT2MT
        '
        Me.TXT2MT.Location = New System.Drawing.Point(344, 56)
        Me.TXT2MT.Name = "TXT2MT"
        Me.TXT2MT.Size = New System.Drawing.Size(48, 20)
        Me.TXT2MT.TabIndex = 24
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(392, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 23)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "ไม่โทร"
        '
        'TXT1ML
        '
        Me.TXT1ML.Location = New System.Drawing.Point(392, 32)
        Me.TXT1ML.Name = "TXT1ML"
        Me.TXT1ML.Size = New System.Drawing.Size(48, 20)
        Me.TXT1ML.TabIndex = 22
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(344, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 23)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "โทร"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(440, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 23)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "บาท"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(8, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(184, 23)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "1.Sick มีใบรับรองแพทย์"
        '
        'TXT1MT
        '
        Me.TXT1MT.Location = New System.Drawing.Point(344, 32)
        Me.TXT1MT.Name = "TXT1MT"
        Me.TXT1MT.Size = New System.Drawing.Size(48, 20)
        Me.TXT1MT.TabIndex = 18
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(344, 200)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 23)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "บาท"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(8, 200)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(264, 23)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "6.สายมากกว่า 1 ชั่วโมง แต่ไม่เกิน 2 ชั่วโมง ครั้งละ"
        '
        'TXT6M
        '
        Me.TXT6M.Location = New System.Drawing.Point(288, 200)
        Me.TXT6M.Name = "TXT6M"
        Me.TXT6M.Size = New System.Drawing.Size(48, 20)
        Me.TXT6M.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(288, 248)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 23)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "บาท"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(8, 248)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(224, 23)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "7.สาย 2 ชั่วโมงขึ้นไป ตัดเงิน /ครั้ง +ค่าแรง ครึ่งวัน"
        '
        'TXT7M
        '
        Me.TXT7M.Location = New System.Drawing.Point(232, 248)
        Me.TXT7M.Name = "TXT7M"
        Me.TXT7M.Size = New System.Drawing.Size(48, 20)
        Me.TXT7M.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(288, 280)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 23)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "บาท"
        '
        'txt9M
        '
        Me.txt9M.Location = New System.Drawing.Point(232, 304)
        Me.txt9M.Name = "txt9M"
        Me.txt9M.Size = New System.Drawing.Size(48, 20)
        Me.txt9M.TabIndex = 6
        '
        'TXT8M
        '
        Me.TXT8M.Location = New System.Drawing.Point(232, 280)
        Me.TXT8M.Name = "TXT8M"
        Me.TXT8M.Size = New System.Drawing.Size(48, 20)
        Me.TXT8M.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(288, 304)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 23)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "บาท"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(8, 307)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(184, 16)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "9.เปลี่ยนวันหยุด ตัดเงิน/ครั้ง"
        '
        'TXT4M
        '
        Me.TXT4M.Location = New System.Drawing.Point(288, 128)
        Me.TXT4M.Name = "TXT4M"
        Me.TXT4M.Size = New System.Drawing.Size(48, 20)
        Me.TXT4M.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(8, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(280, 24)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "4.สายน้อยกว่า  1- 10  นาที  3 ครั้ง ตัดเงิน"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(344, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 23)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "บาท"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(8, 284)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(184, 16)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "8.ลืมตอกบัตร หักเงิน/ครั้ง"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(504, 400)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "กำหนดเงิน Service"
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.xgp1)
        Me.XpGradientPanel2.Controls.Add(Me.LSD)
        Me.XpGradientPanel2.Controls.Add(Me.xgp2)
        Me.XpGradientPanel2.Controls.Add(Me.TXTSD)
        Me.XpGradientPanel2.Controls.Add(Me.LSN)
        Me.XpGradientPanel2.Controls.Add(Me.txtSN)
        Me.XpGradientPanel2.Controls.Add(Me.Label74)
        Me.XpGradientPanel2.Controls.Add(Me.txtST)
        Me.XpGradientPanel2.Controls.Add(Me.Label35)
        Me.XpGradientPanel2.Controls.Add(Me.txtFA)
        Me.XpGradientPanel2.Controls.Add(Me.Label34)
        Me.XpGradientPanel2.Controls.Add(Me.txtCX)
        Me.XpGradientPanel2.Controls.Add(Me.Label32)
        Me.XpGradientPanel2.Controls.Add(Me.txtCO)
        Me.XpGradientPanel2.Controls.Add(Me.txtBisiness)
        Me.XpGradientPanel2.Controls.Add(Me.Label66)
        Me.XpGradientPanel2.Controls.Add(Me.Label61)
        Me.XpGradientPanel2.Controls.Add(Me.txtSeckNo)
        Me.XpGradientPanel2.Controls.Add(Me.Label62)
        Me.XpGradientPanel2.Controls.Add(Me.txtSeckTel)
        Me.XpGradientPanel2.Controls.Add(Me.Label63)
        Me.XpGradientPanel2.Controls.Add(Me.Label60)
        Me.XpGradientPanel2.Controls.Add(Me.txtABNoT)
        Me.XpGradientPanel2.Controls.Add(Me.Label59)
        Me.XpGradientPanel2.Controls.Add(Me.txtABT)
        Me.XpGradientPanel2.Controls.Add(Me.Label58)
        Me.XpGradientPanel2.Controls.Add(Me.txtDM)
        Me.XpGradientPanel2.Controls.Add(Me.Label57)
        Me.XpGradientPanel2.Controls.Add(Me.TXTMachine)
        Me.XpGradientPanel2.Controls.Add(Me.Label33)
        Me.XpGradientPanel2.Controls.Add(Me.gex)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.DarkSeaGreen
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(504, 400)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 23
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(39, 130)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 32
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
        'LSD
        '
        Me.LSD.BackColor = System.Drawing.Color.Transparent
        Me.LSD.Location = New System.Drawing.Point(400, 368)
        Me.LSD.Name = "LSD"
        Me.LSD.Size = New System.Drawing.Size(40, 23)
        Me.LSD.TabIndex = 68
        Me.LSD.Text = "SD"
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.EndColor = System.Drawing.Color.Black
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(63, 146)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 33
        Me.xgp2.Visible = False
        '
        'TXTSD
        '
        Me.TXTSD.Location = New System.Drawing.Point(448, 368)
        Me.TXTSD.Name = "TXTSD"
        Me.TXTSD.Size = New System.Drawing.Size(32, 20)
        Me.TXTSD.TabIndex = 67
        '
        'LSN
        '
        Me.LSN.BackColor = System.Drawing.Color.Transparent
        Me.LSN.Location = New System.Drawing.Point(400, 344)
        Me.LSN.Name = "LSN"
        Me.LSN.Size = New System.Drawing.Size(40, 23)
        Me.LSN.TabIndex = 66
        Me.LSN.Text = "SN"
        '
        'txtSN
        '
        Me.txtSN.Location = New System.Drawing.Point(448, 344)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.Size = New System.Drawing.Size(32, 20)
        Me.txtSN.TabIndex = 65
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(400, 320)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(40, 23)
        Me.Label74.TabIndex = 64
        Me.Label74.Text = "ST"
        '
        'txtST
        '
        Me.txtST.Location = New System.Drawing.Point(448, 320)
        Me.txtST.Name = "txtST"
        Me.txtST.Size = New System.Drawing.Size(32, 20)
        Me.txtST.TabIndex = 63
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(312, 368)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(40, 23)
        Me.Label35.TabIndex = 62
        Me.Label35.Text = "FG"
        '
        'txtFA
        '
        Me.txtFA.Location = New System.Drawing.Point(360, 368)
        Me.txtFA.Name = "txtFA"
        Me.txtFA.Size = New System.Drawing.Size(32, 20)
        Me.txtFA.TabIndex = 61
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(312, 344)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(40, 23)
        Me.Label34.TabIndex = 60
        Me.Label34.Text = "CX"
        '
        'txtCX
        '
        Me.txtCX.Location = New System.Drawing.Point(360, 344)
        Me.txtCX.Name = "txtCX"
        Me.txtCX.Size = New System.Drawing.Size(32, 20)
        Me.txtCX.TabIndex = 59
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(312, 320)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 23)
        Me.Label32.TabIndex = 58
        Me.Label32.Text = "CO"
        '
        'txtCO
        '
        Me.txtCO.Location = New System.Drawing.Point(360, 320)
        Me.txtCO.Name = "txtCO"
        Me.txtCO.Size = New System.Drawing.Size(32, 20)
        Me.txtCO.TabIndex = 57
        '
        'txtBisiness
        '
        Me.txtBisiness.Location = New System.Drawing.Point(360, 176)
        Me.txtBisiness.Name = "txtBisiness"
        Me.txtBisiness.Size = New System.Drawing.Size(48, 20)
        Me.txtBisiness.TabIndex = 56
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Location = New System.Drawing.Point(312, 152)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(104, 23)
        Me.Label66.TabIndex = 55
        Me.Label66.Text = " ลากิจ เป็นลาช่องที่"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(312, 128)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(40, 23)
        Me.Label61.TabIndex = 54
        Me.Label61.Text = "No"
        '
        'txtSeckNo
        '
        Me.txtSeckNo.Location = New System.Drawing.Point(360, 128)
        Me.txtSeckNo.Name = "txtSeckNo"
        Me.txtSeckNo.Size = New System.Drawing.Size(48, 20)
        Me.txtSeckNo.TabIndex = 53
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Location = New System.Drawing.Point(312, 104)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(40, 23)
        Me.Label62.TabIndex = 52
        Me.Label62.Text = "Tel"
        '
        'txtSeckTel
        '
        Me.txtSeckTel.Location = New System.Drawing.Point(360, 104)
        Me.txtSeckTel.Name = "txtSeckTel"
        Me.txtSeckTel.Size = New System.Drawing.Size(48, 20)
        Me.txtSeckTel.TabIndex = 50
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(312, 80)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(104, 23)
        Me.Label63.TabIndex = 51
        Me.Label63.Text = "Sick เป็นลาช่องที่"
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(312, 56)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(40, 23)
        Me.Label60.TabIndex = 49
        Me.Label60.Text = "No"
        '
        'txtABNoT
        '
        Me.txtABNoT.Location = New System.Drawing.Point(360, 56)
        Me.txtABNoT.Name = "txtABNoT"
        Me.txtABNoT.Size = New System.Drawing.Size(48, 20)
        Me.txtABNoT.TabIndex = 48
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Location = New System.Drawing.Point(312, 32)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(40, 23)
        Me.Label59.TabIndex = 47
        Me.Label59.Text = "Tel"
        '
        'txtABT
        '
        Me.txtABT.Location = New System.Drawing.Point(360, 32)
        Me.txtABT.Name = "txtABT"
        Me.txtABT.Size = New System.Drawing.Size(48, 20)
        Me.txtABT.TabIndex = 45
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Location = New System.Drawing.Point(312, 8)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(104, 23)
        Me.Label58.TabIndex = 46
        Me.Label58.Text = "ขาดงานเป็นลาช่องที่"
        '
        'txtDM
        '
        Me.txtDM.Location = New System.Drawing.Point(360, 232)
        Me.txtDM.Name = "txtDM"
        Me.txtDM.Size = New System.Drawing.Size(48, 20)
        Me.txtDM.TabIndex = 43
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(320, 208)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(136, 23)
        Me.Label57.TabIndex = 44
        Me.Label57.Text = "ฐานวันทำงาน รายเดือน"
        '
        'TXTMachine
        '
        Me.TXTMachine.Location = New System.Drawing.Point(360, 288)
        Me.TXTMachine.Name = "TXTMachine"
        Me.TXTMachine.Size = New System.Drawing.Size(48, 20)
        Me.TXTMachine.TabIndex = 41
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(320, 264)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(160, 23)
        Me.Label33.TabIndex = 42
        Me.Label33.Text = "ลืมตอกบัตร สถานะ หมายเลขที่"
        '
        'gex
        '
        Me.gex.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gex.BackColor = System.Drawing.Color.Honeydew
        Me.gex.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column0.Image", resources.GetObject("GridEXLayout2.LayoutReferences"))})
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gex.DesignTimeLayout = GridEXLayout2
        Me.gex.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gex.EmptyRows = True
        Me.gex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gex.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gex.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gex.GroupByBoxVisible = False
        Me.gex.Location = New System.Drawing.Point(8, 8)
        Me.gex.Name = "gex"
        Me.gex.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gex.Size = New System.Drawing.Size(296, 384)
        Me.gex.TabIndex = 22
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.XpGradientPanel5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(504, 400)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "เงือนไขพนักงานรายวัน"
        '
        'XpGradientPanel5
        '
        Me.XpGradientPanel5.Controls.Add(Me.Label85)
        Me.XpGradientPanel5.Controls.Add(Me.DSD)
        Me.XpGradientPanel5.Controls.Add(Me.Label86)
        Me.XpGradientPanel5.Controls.Add(Me.Label87)
        Me.XpGradientPanel5.Controls.Add(Me.DSN)
        Me.XpGradientPanel5.Controls.Add(Me.Label88)
        Me.XpGradientPanel5.Controls.Add(Me.Label89)
        Me.XpGradientPanel5.Controls.Add(Me.DST)
        Me.XpGradientPanel5.Controls.Add(Me.Label90)
        Me.XpGradientPanel5.Controls.Add(Me.Label91)
        Me.XpGradientPanel5.Controls.Add(Me.DFA)
        Me.XpGradientPanel5.Controls.Add(Me.Label92)
        Me.XpGradientPanel5.Controls.Add(Me.Label93)
        Me.XpGradientPanel5.Controls.Add(Me.DCX)
        Me.XpGradientPanel5.Controls.Add(Me.Label94)
        Me.XpGradientPanel5.Controls.Add(Me.Label95)
        Me.XpGradientPanel5.Controls.Add(Me.DCO)
        Me.XpGradientPanel5.Controls.Add(Me.Label96)
        Me.XpGradientPanel5.Controls.Add(Me.Label41)
        Me.XpGradientPanel5.Controls.Add(Me.Label45)
        Me.XpGradientPanel5.Controls.Add(Me.Label47)
        Me.XpGradientPanel5.Controls.Add(Me.Label49)
        Me.XpGradientPanel5.Controls.Add(Me.Label52)
        Me.XpGradientPanel5.Controls.Add(Me.Label53)
        Me.XpGradientPanel5.Controls.Add(Me.Label55)
        Me.XpGradientPanel5.Controls.Add(Me.Label56)
        Me.XpGradientPanel5.Controls.Add(Me.Label72)
        Me.XpGradientPanel5.Controls.Add(Me.Label73)
        Me.XpGradientPanel5.Controls.Add(Me.TXT5D)
        Me.XpGradientPanel5.Controls.Add(Me.Label37)
        Me.XpGradientPanel5.Controls.Add(Me.TXT3DL)
        Me.XpGradientPanel5.Controls.Add(Me.Label38)
        Me.XpGradientPanel5.Controls.Add(Me.TXT3DT)
        Me.XpGradientPanel5.Controls.Add(Me.TXT2DL)
        Me.XpGradientPanel5.Controls.Add(Me.Label40)
        Me.XpGradientPanel5.Controls.Add(Me.TXT2DT)
        Me.XpGradientPanel5.Controls.Add(Me.Label42)
        Me.XpGradientPanel5.Controls.Add(Me.TXT1DL)
        Me.XpGradientPanel5.Controls.Add(Me.Label43)
        Me.XpGradientPanel5.Controls.Add(Me.Label44)
        Me.XpGradientPanel5.Controls.Add(Me.TXT1DT)
        Me.XpGradientPanel5.Controls.Add(Me.Label46)
        Me.XpGradientPanel5.Controls.Add(Me.TXT6D)
        Me.XpGradientPanel5.Controls.Add(Me.Label48)
        Me.XpGradientPanel5.Controls.Add(Me.TXT7D)
        Me.XpGradientPanel5.Controls.Add(Me.Label50)
        Me.XpGradientPanel5.Controls.Add(Me.TXT9D)
        Me.XpGradientPanel5.Controls.Add(Me.TXT8D)
        Me.XpGradientPanel5.Controls.Add(Me.Label51)
        Me.XpGradientPanel5.Controls.Add(Me.TXT4D)
        Me.XpGradientPanel5.Controls.Add(Me.Label54)
        Me.XpGradientPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel5.EndColor = System.Drawing.Color.Thistle
        Me.XpGradientPanel5.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel5.Name = "XpGradientPanel5"
        Me.XpGradientPanel5.Size = New System.Drawing.Size(504, 400)
        Me.XpGradientPanel5.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel5.TabIndex = 33
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Location = New System.Drawing.Point(456, 360)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(32, 23)
        Me.Label85.TabIndex = 78
        Me.Label85.Text = "บาท"
        '
        'DSD
        '
        Me.DSD.Location = New System.Drawing.Point(400, 360)
        Me.DSD.Name = "DSD"
        Me.DSD.Size = New System.Drawing.Size(48, 20)
        Me.DSD.TabIndex = 77
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Location = New System.Drawing.Point(336, 360)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(64, 16)
        Me.Label86.TabIndex = 76
        Me.Label86.Text = "17. SD"
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Location = New System.Drawing.Point(456, 336)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(32, 23)
        Me.Label87.TabIndex = 75
        Me.Label87.Text = "บาท"
        '
        'DSN
        '
        Me.DSN.Location = New System.Drawing.Point(400, 336)
        Me.DSN.Name = "DSN"
        Me.DSN.Size = New System.Drawing.Size(48, 20)
        Me.DSN.TabIndex = 74
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Location = New System.Drawing.Point(336, 336)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(64, 16)
        Me.Label88.TabIndex = 73
        Me.Label88.Text = "16. SN"
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Location = New System.Drawing.Point(456, 312)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(32, 23)
        Me.Label89.TabIndex = 72
        Me.Label89.Text = "บาท"
        '
        'DST
        '
        Me.DST.Location = New System.Drawing.Point(400, 312)
        Me.DST.Name = "DST"
        Me.DST.Size = New System.Drawing.Size(48, 20)
        Me.DST.TabIndex = 71
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Location = New System.Drawing.Point(336, 312)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(64, 16)
        Me.Label90.TabIndex = 70
        Me.Label90.Text = "15. ST"
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Location = New System.Drawing.Point(456, 288)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(32, 23)
        Me.Label91.TabIndex = 69
        Me.Label91.Text = "บาท"
        '
        'DFA
        '
        Me.DFA.Location = New System.Drawing.Point(400, 288)
        Me.DFA.Name = "DFA"
        Me.DFA.Size = New System.Drawing.Size(48, 20)
        Me.DFA.TabIndex = 68
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Location = New System.Drawing.Point(336, 288)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(64, 16)
        Me.Label92.TabIndex = 67
        Me.Label92.Text = "14. FG"
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Location = New System.Drawing.Point(456, 264)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(32, 23)
        Me.Label93.TabIndex = 66
        Me.Label93.Text = "บาท"
        '
        'DCX
        '
        Me.DCX.Location = New System.Drawing.Point(400, 264)
        Me.DCX.Name = "DCX"
        Me.DCX.Size = New System.Drawing.Size(48, 20)
        Me.DCX.TabIndex = 65
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Location = New System.Drawing.Point(336, 264)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(64, 16)
        Me.Label94.TabIndex = 64
        Me.Label94.Text = "13. CX"
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Location = New System.Drawing.Point(456, 240)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(32, 23)
        Me.Label95.TabIndex = 63
        Me.Label95.Text = "บาท"
        '
        'DCO
        '
        Me.DCO.Location = New System.Drawing.Point(400, 240)
        Me.DCO.Name = "DCO"
        Me.DCO.Size = New System.Drawing.Size(48, 20)
        Me.DCO.TabIndex = 62
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Location = New System.Drawing.Point(336, 240)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(64, 16)
        Me.Label96.TabIndex = 61
        Me.Label96.Text = "12. CO"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(40, 176)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(352, 19)
        Me.Label41.TabIndex = 52
        Me.Label41.Text = "5.1สายมากกว่า 11-60  นาที  "
        Me.Label41.Visible = False
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(16, 80)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(328, 32)
        Me.Label45.TabIndex = 51
        Me.Label45.Text = "3.AB เสาร์ - อาทิตย์ -นักขัตฤกษ์  ตัดเงินครั้งละ  "
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(16, 56)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(264, 23)
        Me.Label47.TabIndex = 50
        Me.Label47.Text = "2.AB วันธรรมดา ตัดเงินครั้งละ  "
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(16, 32)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(184, 23)
        Me.Label49.TabIndex = 49
        Me.Label49.Text = "1.Sick มีใบรับรองแพทย์"
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(16, 200)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(264, 23)
        Me.Label52.TabIndex = 48
        Me.Label52.Text = "6.สายมากกว่า 1 ชั่วโมง แต่ไม่เกิน 2 ชั่วโมง ครั้งละ"
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(16, 248)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(160, 23)
        Me.Label53.TabIndex = 47
        Me.Label53.Text = "7.สาย 2 ชั่วโมงขึ้นไป ตัดเงิน /ครั้ง  "
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(16, 304)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(168, 16)
        Me.Label55.TabIndex = 45
        Me.Label55.Text = "9.เปลี่ยนวันหยุด ตัดเงิน/ครั้ง"
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(16, 128)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(240, 24)
        Me.Label56.TabIndex = 43
        Me.Label56.Text = "4.สายน้อยกว่า  1- 10  นาที  3 ครั้ง ตัดเงิน"
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Location = New System.Drawing.Point(16, 272)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(168, 16)
        Me.Label72.TabIndex = 46
        Me.Label72.Text = "8.ลืมตอกบัตร หักเงิน/ครั้ง"
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Location = New System.Drawing.Point(16, 152)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(272, 23)
        Me.Label73.TabIndex = 44
        Me.Label73.Text = "5.สายมากกว่า 11-60  นาที 3 ครั้งตัดครั้งละ"
        '
        'TXT5D
        '
        Me.TXT5D.Location = New System.Drawing.Point(288, 152)
        Me.TXT5D.Name = "TXT5D"
        Me.TXT5D.Size = New System.Drawing.Size(48, 20)
        Me.TXT5D.TabIndex = 32
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(344, 152)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(32, 23)
        Me.Label37.TabIndex = 33
        Me.Label37.Text = "บาท"
        '
        'TXT3DL
        '
        Me.TXT3DL.Location = New System.Drawing.Point(400, 80)
        Me.TXT3DL.Name = "TXT3DL"
        Me.TXT3DL.Size = New System.Drawing.Size(48, 20)
        Me.TXT3DL.TabIndex = 31
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(448, 80)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 23)
        Me.Label38.TabIndex = 30
        Me.Label38.Text = "บาท"
        '
        'TXT3DT
        '
        Me.TXT3DT.Location = New System.Drawing.Point(352, 80)
        Me.TXT3DT.Name = "TXT3DT"
        Me.TXT3DT.Size = New System.Drawing.Size(48, 20)
        Me.TXT3DT.TabIndex = 28
        '
        'TXT2DL
        '
        Me.TXT2DL.Location = New System.Drawing.Point(400, 56)
        Me.TXT2DL.Name = "TXT2DL"
        Me.TXT2DL.Size = New System.Drawing.Size(48, 20)
        Me.TXT2DL.TabIndex = 27
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(448, 56)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(32, 23)
        Me.Label40.TabIndex = 26
        Me.Label40.Text = "บาท"
        '
        'TXT2DT
        '
        Me.TXT2DT.Location = New System.Drawing.Point(352, 56)
        Me.TXT2DT.Name = "TXT2DT"
        Me.TXT2DT.Size = New System.Drawing.Size(48, 20)
        Me.TXT2DT.TabIndex = 24
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(400, 8)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(40, 23)
        Me.Label42.TabIndex = 23
        Me.Label42.Text = "ไม่โทร"
        '
        'TXT1DL
        '
        Me.TXT1DL.Location = New System.Drawing.Point(400, 32)
        Me.TXT1DL.Name = "TXT1DL"
        Me.TXT1DL.Size = New System.Drawing.Size(48, 20)
        Me.TXT1DL.TabIndex = 22
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(352, 8)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(32, 23)
        Me.Label43.TabIndex = 21
        Me.Label43.Text = "โทร"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(448, 32)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(32, 23)
        Me.Label44.TabIndex = 20
        Me.Label44.Text = "บาท"
        '
        'TXT1DT
        '
        Me.TXT1DT.Location = New System.Drawing.Point(352, 32)
        Me.TXT1DT.Name = "TXT1DT"
        Me.TXT1DT.Size = New System.Drawing.Size(48, 20)
        Me.TXT1DT.TabIndex = 18
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(344, 200)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 23)
        Me.Label46.TabIndex = 17
        Me.Label46.Text = "บาท"
        '
        'TXT6D
        '
        Me.TXT6D.Location = New System.Drawing.Point(288, 200)
        Me.TXT6D.Name = "TXT6D"
        Me.TXT6D.Size = New System.Drawing.Size(48, 20)
        Me.TXT6D.TabIndex = 15
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(248, 248)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(32, 23)
        Me.Label48.TabIndex = 14
        Me.Label48.Text = "บาท"
        '
        'TXT7D
        '
        Me.TXT7D.Location = New System.Drawing.Point(192, 248)
        Me.TXT7D.Name = "TXT7D"
        Me.TXT7D.Size = New System.Drawing.Size(48, 20)
        Me.TXT7D.TabIndex = 12
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(248, 272)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(32, 23)
        Me.Label50.TabIndex = 11
        Me.Label50.Text = "บาท"
        '
        'TXT9D
        '
        Me.TXT9D.Location = New System.Drawing.Point(192, 296)
        Me.TXT9D.Name = "TXT9D"
        Me.TXT9D.Size = New System.Drawing.Size(48, 20)
        Me.TXT9D.TabIndex = 6
        '
        'TXT8D
        '
        Me.TXT8D.Location = New System.Drawing.Point(192, 272)
        Me.TXT8D.Name = "TXT8D"
        Me.TXT8D.Size = New System.Drawing.Size(48, 20)
        Me.TXT8D.TabIndex = 9
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(248, 296)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 23)
        Me.Label51.TabIndex = 8
        Me.Label51.Text = "บาท"
        '
        'TXT4D
        '
        Me.TXT4D.Location = New System.Drawing.Point(288, 128)
        Me.TXT4D.Name = "TXT4D"
        Me.TXT4D.Size = New System.Drawing.Size(48, 20)
        Me.TXT4D.TabIndex = 0
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(344, 128)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 23)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "บาท"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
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
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(256, 168)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ขอบเขต"
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout3
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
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
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout4
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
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
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout5
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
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
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout6
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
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
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout7
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 38)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(80, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ถึง"
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.Location = New System.Drawing.Point(16, 88)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(88, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.Location = New System.Drawing.Point(16, 39)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(104, 16)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.Checked = True
        Me.rdb_All.Location = New System.Drawing.Point(16, 16)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(104, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.TabStop = True
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "เลือกข้อมูล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Label71)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.cmdOldM)
        Me.GroupBox1.Controls.Add(Me.CmdoldY)
        Me.GroupBox1.Controls.Add(Me.Label68)
        Me.GroupBox1.Controls.Add(Me.Label69)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.C2)
        Me.GroupBox1.Controls.Add(Me.C1)
        Me.GroupBox1.Controls.Add(Me.mccMonth)
        Me.GroupBox1.Controls.Add(Me.ccmYear)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 179)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(257, 248)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(88, 199)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(65, 40)
        Me.Button6.TabIndex = 65
        Me.Button6.Text = "โอนเข้ารายการหัก"
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(168, 104)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(72, 40)
        Me.Button5.TabIndex = 64
        Me.Button5.Text = "พิมพ์"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(160, 200)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 40)
        Me.Button4.TabIndex = 63
        Me.Button4.Text = "บันทึกการแก้ไข"
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(159, 24)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(80, 16)
        Me.Label71.TabIndex = 62
        Me.Label71.Text = "งวดปัจจุบัน"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(39, 24)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(80, 16)
        Me.Label70.TabIndex = 61
        Me.Label70.Text = "งวดก่อนหน้า"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOldM
        '
        Me.cmdOldM.BackColor = System.Drawing.SystemColors.Window
        Me.cmdOldM.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.cmdOldM.DesignTimeLayout = GridEXLayout8
        Me.cmdOldM.DisplayMember = "M_Name"
        Me.cmdOldM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdOldM.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.cmdOldM.Location = New System.Drawing.Point(39, 74)
        Me.cmdOldM.Name = "cmdOldM"
        Me.cmdOldM.Size = New System.Drawing.Size(88, 20)
        Me.cmdOldM.TabIndex = 58
        Me.cmdOldM.ValueMember = "ID"
        '
        'CmdoldY
        '
        Me.CmdoldY.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CmdoldY.CustomFormat = "yyyy"
        Me.CmdoldY.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        '
        '
        Me.CmdoldY.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CmdoldY.DropDownCalendar.Name = ""
        Me.CmdoldY.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CmdoldY.DropDownCalendar.TabIndex = 0
        Me.CmdoldY.Location = New System.Drawing.Point(39, 50)
        Me.CmdoldY.Name = "CmdoldY"
        Me.CmdoldY.ShowDropDown = False
        Me.CmdoldY.ShowUpDown = True
        Me.CmdoldY.Size = New System.Drawing.Size(88, 20)
        Me.CmdoldY.TabIndex = 57
        Me.CmdoldY.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(7, 74)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(40, 16)
        Me.Label68.TabIndex = 60
        Me.Label68.Text = "เดือน"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(9, 50)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(24, 16)
        Me.Label69.TabIndex = 59
        Me.Label69.Text = "ปี"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(7, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "ถึง"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "วันเริ่ม"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C2
        '
        Me.C2.BindableValue = New Date(2006, 3, 20, 0, 0, 0, 0)
        '
        '
        '
        Me.C2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.C2.DropDownCalendar.Name = ""
        Me.C2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.C2.DropDownCalendar.TabIndex = 0
        Me.C2.Location = New System.Drawing.Point(47, 125)
        Me.C2.Name = "C2"
        Me.C2.Size = New System.Drawing.Size(112, 20)
        Me.C2.TabIndex = 50
        Me.C2.Value = New Date(2006, 3, 20, 0, 0, 0, 0)
        '
        'C1
        '
        Me.C1.BindableValue = New Date(2006, 3, 20, 0, 0, 0, 0)
        '
        '
        '
        Me.C1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.C1.DropDownCalendar.Name = ""
        Me.C1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.C1.DropDownCalendar.TabIndex = 0
        Me.C1.Location = New System.Drawing.Point(47, 101)
        Me.C1.Name = "C1"
        Me.C1.Size = New System.Drawing.Size(112, 20)
        Me.C1.TabIndex = 49
        Me.C1.Value = New Date(2006, 3, 20, 0, 0, 0, 0)
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout9
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccMonth.Location = New System.Drawing.Point(159, 72)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(88, 20)
        Me.mccMonth.TabIndex = 39
        Me.mccMonth.ValueMember = "ID"
        '
        'ccmYear
        '
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        '
        '
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.Location = New System.Drawing.Point(159, 48)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(88, 20)
        Me.ccmYear.TabIndex = 38
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(128, 152)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 40)
        Me.Button2.TabIndex = 45
        Me.Button2.Text = "กำหนดค่า Service"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(15, 151)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 40)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "ประมวลผล Service"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(128, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "เดือน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(129, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "ปี"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(15, 199)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(65, 40)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "โอนเข้ารายการได้"
        '
        'FrmCalServiceBrilanix
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1142, 512)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.Controls.Add(Me.StatusBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmCalServiceBrilanix"
        Me.Text = "FrmCalServiceBrilanix"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.XpGradientPanel3.ResumeLayout(False)
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel4.ResumeLayout(False)
        Me.XpGradientPanel4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.XpGradientPanel2.PerformLayout()
        Me.xgp1.ResumeLayout(False)
        CType(Me.gex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.XpGradientPanel5.ResumeLayout(False)
        Me.XpGradientPanel5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
