Partial Class frmDiliGro
    Inherits System.Windows.Forms.Form

    'หมายเหตุ: โพรซีเยอร์ต่อไปนี้จำเป็นต้องใช้โดย Windows Form Designer
    'สามารถแก้ไขโดยใช้ Windows Form Designer ได้ 
    'ห้ามแก้ไขในส่วนนี้โดยใช้ตัวแก้ไขซอร์สโค้ด (Code Editor)
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDiliGro))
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccmPeriod = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label12 = New System.Windows.Forms.Label
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel4 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label23 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.LD4 = New System.Windows.Forms.TextBox
        Me.LD3 = New System.Windows.Forms.TextBox
        Me.LD2 = New System.Windows.Forms.TextBox
        Me.LD1 = New System.Windows.Forms.TextBox
        Me.LS24 = New System.Windows.Forms.TextBox
        Me.LS23 = New System.Windows.Forms.TextBox
        Me.LS22 = New System.Windows.Forms.TextBox
        Me.LS21 = New System.Windows.Forms.TextBox
        Me.LS14 = New System.Windows.Forms.TextBox
        Me.LS13 = New System.Windows.Forms.TextBox
        Me.LS12 = New System.Windows.Forms.TextBox
        Me.LS11 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.TNOI_1 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TNOI_5 = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TNOI_4 = New System.Windows.Forms.TextBox
        Me.TNOI_3 = New System.Windows.Forms.TextBox
        Me.TNOI_2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_D1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.LD0 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.Checkbox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.Label25 = New System.Windows.Forms.Label
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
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
        Me.tlbMenubar.Size = New System.Drawing.Size(784, 55)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 19
        Me.tlbMenubar.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Tag = "1"
        Me.ToolBarButton1.Text = " เพิ่ม"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Tag = "2"
        Me.ToolBarButton2.Text = "แก้ไข"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Tag = "3"
        Me.ToolBarButton3.Text = "   ลบ"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.Tag = "4"
        Me.ToolBarButton4.Text = "บันทึก"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.Tag = "5"
        Me.ToolBarButton5.Text = "ยกเลิก"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 5
        Me.ToolBarButton6.Tag = "6"
        Me.ToolBarButton6.Text = "  แรก"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 6
        Me.ToolBarButton7.Tag = "7"
        Me.ToolBarButton7.Text = "  ก่อน"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 7
        Me.ToolBarButton8.Tag = "8"
        Me.ToolBarButton8.Text = " ต่อไป"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 8
        Me.ToolBarButton9.Tag = "9"
        Me.ToolBarButton9.Text = "สุดท้าย"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 9
        Me.ToolBarButton10.Tag = "10"
        Me.ToolBarButton10.Text = " ค้นหา"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Tag = "11"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Tag = "12"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.ImageIndex = 12
        Me.ToolBarButton13.Tag = "13"
        Me.ToolBarButton13.Text = "   ออก"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(25, 25)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 488)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(784, 24)
        Me.StatusBar1.TabIndex = 33
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel1.Width = 150
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel4.Width = 30
        '
        'StatusBarPanel5
        '
        Me.StatusBarPanel5.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel5.Width = 50
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel3.Width = 300
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 433)
        Me.Panel1.TabIndex = 34
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 433)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.XpGradientPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 407)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "การคำนวนเงิน"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(776, 407)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(304, 112)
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
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.EndColor = System.Drawing.Color.LightPink
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(328, 136)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.White
        Me.xgp2.TabIndex = 33
        Me.xgp2.Visible = False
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
        Me.GroupBox3.Size = New System.Drawing.Size(264, 168)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ขอบเขต"
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_SelectGroup.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""P_Name""><Dat" & _
            "aMember>P_Name</DataMember><Key>P_Name</Key><Position>0</Position><Width>150</W" & _
            "idth></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage />" & _
            "<AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBo" & _
            "xVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><Displ" & _
            "ayMember>P_Name</DisplayMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(104, 88)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.Value = ""
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Cm1.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""ID""><DataMem" & _
            "ber>ID</DataMember><Key>ID</Key><Position>0</Position><Visible>False</Visible><" & _
            "/Column0><Column1 ID=""cmCode""><DataMember>cmCode</DataMember><Key>cmCode</Key>" & _
            "<Position>1</Position><Width>80</Width></Column1><Column2 ID=""cmName""><DataMem" & _
            "ber>cmName</DataMember><Key>cmName</Key><Position>2</Position><Width>150</Width>" & _
            "</Column2><Column3 ID=""CmCode_Name""><DataMember>CmCode_Name</DataMember><Key>C" & _
            "mCode_Name</Key><Position>3</Position><Visible>False</Visible></Column3></Column" & _
            "s><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</Allow" & _
            "Edit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByB" & _
            "oxVisible><HideSelection>Highlight</HideSelection><DisplayMember>CmCode_Name</Di" & _
            "splayMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.mccE_Cm1.Location = New System.Drawing.Point(104, 136)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.Value = ""
        Me.mccE_Cm1.ValueMember = "ID"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Cm1.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""ID""><DataMem" & _
            "ber>ID</DataMember><Key>ID</Key><Position>0</Position><Visible>False</Visible><" & _
            "/Column0><Column1 ID=""cmCode""><DataMember>cmCode</DataMember><Key>cmCode</Key>" & _
            "<Position>1</Position><Width>80</Width></Column1><Column2 ID=""cmName""><DataMem" & _
            "ber>cmName</DataMember><Key>cmName</Key><Position>2</Position><Width>150</Width>" & _
            "</Column2><Column3 ID=""CmCode_Name""><DataMember>CmCode_Name</DataMember><Key>C" & _
            "mCode_Name</Key><Position>3</Position><Visible>False</Visible></Column3></Column" & _
            "s><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</Allow" & _
            "Edit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByB" & _
            "oxVisible><HideSelection>Highlight</HideSelection><DisplayMember>CmCode_Name</Di" & _
            "splayMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.mccS_Cm1.Location = New System.Drawing.Point(104, 112)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.Value = ""
        Me.mccS_Cm1.ValueMember = "ID"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Emp.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""PersonID""><D" & _
            "ataMember>PersonID</DataMember><Key>PersonID</Key><Position>0</Position><Visible" & _
            ">False</Visible></Column0><Column1 ID=""PersonCode""><Caption>รหัส</Caption><Dat" & _
            "aMember>PersonCode</DataMember><Key>PersonCode</Key><Position>1</Position><Width" & _
            ">120</Width></Column1></Columns><GroupCondition ID="""" /></RootTable><WatermarkIm" & _
            "age /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><Gro" & _
            "upByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><" & _
            "DisplayMember>PersonCode</DisplayMember><ValueMember>PersonID</ValueMember></Dro" & _
            "pDownLayout>"
        Me.mccE_Emp.Location = New System.Drawing.Point(104, 64)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.Value = ""
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Emp.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""PersonID""><D" & _
            "ataMember>PersonID</DataMember><Key>PersonID</Key><Position>0</Position><Visible" & _
            ">False</Visible></Column0><Column1 ID=""PersonCode""><Caption>รหัส</Caption><Dat" & _
            "aMember>PersonCode</DataMember><Key>PersonCode</Key><Position>1</Position><Width" & _
            ">120</Width></Column1></Columns><GroupCondition ID="""" /></RootTable><WatermarkIm" & _
            "age /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><Gro" & _
            "upByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><" & _
            "DisplayMember>PersonCode</DisplayMember><ValueMember>PersonID</ValueMember></Dro" & _
            "pDownLayout>"
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 38)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.Value = ""
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(80, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(80, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 20)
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
        Me.rdb_All.Location = New System.Drawing.Point(16, 16)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(104, 20)
        Me.rdb_All.TabIndex = 8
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
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.mccMonth)
        Me.GroupBox1.Controls.Add(Me.ccmYear)
        Me.GroupBox1.Controls.Add(Me.ccmPeriod)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.ccb1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.ccb2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 224)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(208, 176)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(48, 40)
        Me.Button8.TabIndex = 63
        Me.Button8.Text = "วิชาชีพ"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(160, 176)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(40, 40)
        Me.Button7.TabIndex = 62
        Me.Button7.Text = "ค่ากะดึก"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(112, 176)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(40, 40)
        Me.Button6.TabIndex = 61
        Me.Button6.Text = "ค่าเดินทาง"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(56, 176)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(48, 40)
        Me.Button5.TabIndex = 60
        Me.Button5.Text = "ค่าอาหารเหมา"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 152)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(248, 24)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "โอนเข้ารายการได้  (ส่งเงินเดือน)"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(12, 28)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 20)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "ปัจจุบัน"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(8, 104)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 40)
        Me.Button2.TabIndex = 54
        Me.Button2.Text = "กำหนดเงินเบี้ยขยัน"
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccMonth.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""M_Name""><Capt" & _
            "ion>เดือน</Caption><DataMember>M_Name</DataMember><Key>M_Name</Key><Position>0<" & _
            "/Position></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImag" & _
            "e /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><Group" & _
            "ByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><D" & _
            "isplayMember>M_Name</DisplayMember><ValueMember>ID</ValueMember></DropDownLayout" & _
            ">"
        Me.mccMonth.Location = New System.Drawing.Point(123, 28)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(72, 20)
        Me.mccMonth.TabIndex = 49
        Me.mccMonth.Value = ""
        Me.mccMonth.ValueMember = "ID"
        '
        'ccmYear
        '
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.DropDownCalendar.Text = "Calendar"
        Me.ccmYear.Location = New System.Drawing.Point(56, 28)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(64, 20)
        Me.ccmYear.TabIndex = 48
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'ccmPeriod
        '
        Me.ccmPeriod.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ccmPeriod.Location = New System.Drawing.Point(200, 28)
        Me.ccmPeriod.Name = "ccmPeriod"
        Me.ccmPeriod.Size = New System.Drawing.Size(48, 21)
        Me.ccmPeriod.TabIndex = 53
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(120, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "เดือน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(56, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "ปี"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(200, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "งวด"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 24)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "เลือกวันที่คำนวนเงินเบี้ยขยัน"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(168, 104)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 40)
        Me.Button4.TabIndex = 46
        Me.Button4.Text = "บันทึกการแก้ไขข้อมูล"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(88, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 40)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "ประมวลผลเงินเบี้ยขยัน"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(8, 176)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(40, 40)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "เบี้ยขยัน"
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.DropDownCalendar.Text = "Calendar"
        Me.ccb1.Location = New System.Drawing.Point(120, 55)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(128, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(80, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 20)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "ถึง"
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.DropDownCalendar.Text = "Calendar"
        Me.ccb2.Location = New System.Drawing.Point(120, 79)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(128, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.gexPerson.LayoutData = "<GridEXLayoutData><RootTable><AllowEdit>True</AllowEdit><Columns Collection=""true"">" & _
            "<Column0 ID=""PersonID""><Caption>รหัส</Caption><DataMember>PersonID</DataMember>" & _
            "<EditType>NoEdit</EditType><Key>PersonID</Key><Position>0</Position><Visible>Fal" & _
            "se</Visible></Column0><Column1 ID=""PersonCode""><Caption>รหัส</Caption><DataMemb" & _
            "er>PersonCode</DataMember><EditType>NoEdit</EditType><Key>PersonCode</Key><Posit" & _
            "ion>1</Position><Width>88</Width></Column1><Column2 ID=""NName""><Caption>ชื่อ -" & _
            " สกุล</Caption><DataMember>NName</DataMember><EditType>NoEdit</EditType><Key>NNam" & _
            "e</Key><Position>2</Position><Width>137</Width></Column2><Column3 ID=""ID_diligen" & _
            "t""><Caption>รหัสเบี้ยขยัน</Caption><DataMember>ID_diligent</DataMember><EditType" & _
            ">NoEdit</EditType><Key>ID_diligent</Key><Position>3</Position><Visible>False</Vi" & _
            "sible><Width>76</Width><DropDownIndex>0</DropDownIndex></Column3><Column4 ID=""B_" & _
            "Diligent""><Caption>เงินเบี้ยขยัน</Caption><DataMember>B_Diligent</DataMember><Ke" & _
            "y>B_Diligent</Key><Position>4</Position><Width>85</Width></Column4><Column5 ID=""" & _
            "ElnoZo_Sp1""><Caption>ค่าอาหารเหมา</Caption><DataMember>ElnoZo_Sp1</DataMembe" & _
            "r><Key>ElnoZo_Sp1</Key><Position>5</Position><Width>54</Width></Column5><Column" & _
            "6 ID=""ElnoZo_Sp2""><Caption>ค่าเดินทางเหมา</Caption><DataMember>ElnoZo_Sp2</D" & _
            "ataMember><Key>ElnoZo_Sp2</Key><Position>6</Position><Width>74</Width></Column6" & _
            "><Column7 ID=""ElnoZo_Sp3""><Caption>ค่ากะดึก</Caption><DataMember>ElnoZo_Sp3<" & _
            "/DataMember><Key>ElnoZo_Sp3</Key><Position>7</Position><Width>51</Width></Colu" & _
            "mn7><Column8 ID=""ElnoZo_Sp4""><Caption>ค่าวิชาชีพ</Caption><DataMember>ElnoZo" & _
            "_Sp4</DataMember><Key>ElnoZo_Sp4</Key><Position>8</Position><Width>55</Width><" & _
            "/Column8><Column9 ID=""SP_Brilanix""><Caption>เงินเพิ่มพิเศษ</Caption><DataMember>SP_F" & _
            "uji</DataMember><Key>SP_Brilanix</Key><Position>9</Position><Visible>False</Visible>" & _
            "<Width>65</Width></Column9><Column10 ID=""B_Level""><Caption>ลืมรูดบัตร</Caption><" & _
            "DataMember>B_Level</DataMember><Key>B_Level</Key><Position>10</Position><Visible" & _
            ">False</Visible><Width>51</Width></Column10><Column11 ID=""Note1""><Caption>หมาย" & _
            "เหตุ</Caption><DataMember>Note1</DataMember><EditType>NoEdit</EditType><Key>Note" & _
            "1</Key><Position>11</Position><Visible>False</Visible><Width>124</Width></Column" & _
            "11><Column12 ID=""ck""><DataMember>ck</DataMember><Key>ck</Key><Position>12</Posi" & _
            "tion><Visible>False</Visible></Column12><Column13 ID=""PersonID""><DataMember>Per" & _
            "sonID</DataMember><Key>PersonID</Key><Position>13</Position><Visible>False</Visi" & _
            "ble></Column13><Column14 ID=""ID_DiligentCal""><DataMember>ID_DiligentCal</DataMe" & _
            "mber><Key>ID_DiligentCal</Key><Position>14</Position><Visible>False</Visible></C" & _
            "olumn14><Column15 ID=""Column1""><Caption>วันเริ่มงาน</Caption><DataMember>StartD" & _
            "ate</DataMember><FormatString>dd/MMM/yy</FormatString><Key>Column1</Key><Positio" & _
            "n>15</Position><Visible>False</Visible></Column15><Column16 ID=""Column2""><Capti" & _
            "on>วันครบทดลองงาน</Caption><DataMember>PassDate</DataMember><FormatString>dd/MMM/" & _
            "yy</FormatString><Key>Column2</Key><Position>16</Position><Visible>False</Visibl" & _
            "e></Column16></Columns><GroupCondition ID="""" /></RootTable><DropDowns Collectio" & _
            "n=""true""><DropDown0><RootTable><Columns Collection=""true""><Column0 ID=""Column1" & _
            """><Caption>เบี้ยขยัน</Caption><DataMember>diligent_Name</DataMember><Key>Column" & _
            "1</Key><Position>0</Position></Column0></Columns><GroupCondition ID="""" /></RootT" & _
            "able><WatermarkImage /><Font>Microsoft Sans Serif, 8.25pt</Font><ControlStyle />" & _
            "<AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBo" & _
            "xVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><Key>D" & _
            "ropDown1</Key><DisplayMember>Diligent_Name</DisplayMember><ValueMember>ID_Diligen" & _
            "t</ValueMember></DropDown0></DropDowns></GridEXLayoutData>"
        Me.gexPerson.Location = New System.Drawing.Point(278, 13)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(488, 388)
        Me.gexPerson.TabIndex = 34
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 407)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "การตั้งค่า"
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel4.Controls.Add(Me.Label23)
        Me.XpGradientPanel4.Controls.Add(Me.TextBox3)
        Me.XpGradientPanel4.Controls.Add(Me.Label24)
        Me.XpGradientPanel4.Controls.Add(Me.Label15)
        Me.XpGradientPanel4.Controls.Add(Me.TextBox2)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel4.Controls.Add(Me.Label13)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel4.Controls.Add(Me.Label25)
        Me.XpGradientPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel4.EndColor = System.Drawing.Color.DarkSeaGreen
        Me.XpGradientPanel4.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel4.Name = "XpGradientPanel4"
        Me.XpGradientPanel4.Size = New System.Drawing.Size(776, 407)
        Me.XpGradientPanel4.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel4.TabIndex = 33
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label23.Location = New System.Drawing.Point(736, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(25, 17)
        Me.Label23.TabIndex = 168
        Me.Label23.Text = "บาท"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Location = New System.Drawing.Point(688, 64)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(32, 20)
        Me.TextBox3.TabIndex = 167
        Me.TextBox3.Text = "60"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label24.Location = New System.Drawing.Point(560, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(119, 17)
        Me.Label24.TabIndex = 166
        Me.Label24.Text = "หักค่ากะดึกที่ไม่ได้วันละ"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(560, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(177, 16)
        Me.Label15.TabIndex = 162
        Me.Label15.Text = "กะงานที่เป็นกะดึก ใช้คำนวนหาค่าวิชาชีพ"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Location = New System.Drawing.Point(560, 36)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(208, 20)
        Me.TextBox2.TabIndex = 161
        Me.TextBox2.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label110)
        Me.GroupBox2.Controls.Add(Me.Label111)
        Me.GroupBox2.Controls.Add(Me.Label112)
        Me.GroupBox2.Controls.Add(Me.Label113)
        Me.GroupBox2.Controls.Add(Me.LD4)
        Me.GroupBox2.Controls.Add(Me.LD3)
        Me.GroupBox2.Controls.Add(Me.LD2)
        Me.GroupBox2.Controls.Add(Me.LD1)
        Me.GroupBox2.Controls.Add(Me.LS24)
        Me.GroupBox2.Controls.Add(Me.LS23)
        Me.GroupBox2.Controls.Add(Me.LS22)
        Me.GroupBox2.Controls.Add(Me.LS21)
        Me.GroupBox2.Controls.Add(Me.LS14)
        Me.GroupBox2.Controls.Add(Me.LS13)
        Me.GroupBox2.Controls.Add(Me.LS12)
        Me.GroupBox2.Controls.Add(Me.LS11)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Location = New System.Drawing.Point(320, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 168)
        Me.GroupBox2.TabIndex = 160
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ข้อที่ 2 และ 3"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(160, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 16)
        Me.Label18.TabIndex = 159
        Me.Label18.Text = "บาท"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(88, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 16)
        Me.Label19.TabIndex = 158
        Me.Label19.Text = "ถึง"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(32, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(28, 16)
        Me.Label20.TabIndex = 157
        Me.Label20.Text = "ตั้งแต่"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label110.Location = New System.Drawing.Point(136, 136)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(13, 18)
        Me.Label110.TabIndex = 152
        Me.Label110.Text = "="
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label111.Location = New System.Drawing.Point(136, 112)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(13, 18)
        Me.Label111.TabIndex = 151
        Me.Label111.Text = "="
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label112.Location = New System.Drawing.Point(136, 88)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(13, 18)
        Me.Label112.TabIndex = 150
        Me.Label112.Text = "="
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label113.Location = New System.Drawing.Point(136, 64)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(13, 18)
        Me.Label113.TabIndex = 149
        Me.Label113.Text = "="
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LD4
        '
        Me.LD4.BackColor = System.Drawing.Color.White
        Me.LD4.Location = New System.Drawing.Point(160, 136)
        Me.LD4.Name = "LD4"
        Me.LD4.Size = New System.Drawing.Size(40, 20)
        Me.LD4.TabIndex = 15
        Me.LD4.Text = "0"
        '
        'LD3
        '
        Me.LD3.BackColor = System.Drawing.Color.White
        Me.LD3.Location = New System.Drawing.Point(160, 112)
        Me.LD3.Name = "LD3"
        Me.LD3.Size = New System.Drawing.Size(40, 20)
        Me.LD3.TabIndex = 12
        Me.LD3.Text = "0"
        '
        'LD2
        '
        Me.LD2.BackColor = System.Drawing.Color.White
        Me.LD2.Location = New System.Drawing.Point(160, 88)
        Me.LD2.Name = "LD2"
        Me.LD2.Size = New System.Drawing.Size(40, 20)
        Me.LD2.TabIndex = 9
        Me.LD2.Text = "0"
        '
        'LD1
        '
        Me.LD1.BackColor = System.Drawing.Color.White
        Me.LD1.Location = New System.Drawing.Point(160, 64)
        Me.LD1.Name = "LD1"
        Me.LD1.Size = New System.Drawing.Size(40, 20)
        Me.LD1.TabIndex = 6
        Me.LD1.Text = "0"
        '
        'LS24
        '
        Me.LS24.BackColor = System.Drawing.Color.White
        Me.LS24.Location = New System.Drawing.Point(88, 136)
        Me.LS24.Name = "LS24"
        Me.LS24.Size = New System.Drawing.Size(40, 20)
        Me.LS24.TabIndex = 14
        Me.LS24.Text = "0"
        '
        'LS23
        '
        Me.LS23.BackColor = System.Drawing.Color.White
        Me.LS23.Location = New System.Drawing.Point(88, 112)
        Me.LS23.Name = "LS23"
        Me.LS23.Size = New System.Drawing.Size(40, 20)
        Me.LS23.TabIndex = 11
        Me.LS23.Text = "0"
        '
        'LS22
        '
        Me.LS22.BackColor = System.Drawing.Color.White
        Me.LS22.Location = New System.Drawing.Point(88, 88)
        Me.LS22.Name = "LS22"
        Me.LS22.Size = New System.Drawing.Size(40, 20)
        Me.LS22.TabIndex = 8
        Me.LS22.Text = "0"
        '
        'LS21
        '
        Me.LS21.BackColor = System.Drawing.Color.White
        Me.LS21.Location = New System.Drawing.Point(88, 64)
        Me.LS21.Name = "LS21"
        Me.LS21.Size = New System.Drawing.Size(40, 20)
        Me.LS21.TabIndex = 5
        Me.LS21.Text = "0"
        '
        'LS14
        '
        Me.LS14.BackColor = System.Drawing.Color.White
        Me.LS14.Location = New System.Drawing.Point(32, 136)
        Me.LS14.Name = "LS14"
        Me.LS14.Size = New System.Drawing.Size(40, 20)
        Me.LS14.TabIndex = 13
        Me.LS14.Text = "0"
        '
        'LS13
        '
        Me.LS13.BackColor = System.Drawing.Color.White
        Me.LS13.Location = New System.Drawing.Point(32, 112)
        Me.LS13.Name = "LS13"
        Me.LS13.Size = New System.Drawing.Size(40, 20)
        Me.LS13.TabIndex = 10
        Me.LS13.Text = "0"
        '
        'LS12
        '
        Me.LS12.BackColor = System.Drawing.Color.White
        Me.LS12.Location = New System.Drawing.Point(32, 88)
        Me.LS12.Name = "LS12"
        Me.LS12.Size = New System.Drawing.Size(40, 20)
        Me.LS12.TabIndex = 7
        Me.LS12.Text = "0"
        '
        'LS11
        '
        Me.LS11.BackColor = System.Drawing.Color.White
        Me.LS11.Location = New System.Drawing.Point(32, 64)
        Me.LS11.Name = "LS11"
        Me.LS11.Size = New System.Drawing.Size(40, 20)
        Me.LS11.TabIndex = 4
        Me.LS11.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label21.Location = New System.Drawing.Point(32, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 17)
        Me.Label21.TabIndex = 158
        Me.Label21.Text = "หัก สาย +ออกก่อน"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label13.Location = New System.Drawing.Point(320, 376)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(332, 17)
        Me.Label13.TabIndex = 159
        Me.Label13.Text = "*** กรณี ที่หักเบี้ยขยัน เกิน  ต่อเดือน หมดไปแล้วไม่สามารถหักได้อีก"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.TNOI_1)
        Me.GroupBox13.Controls.Add(Me.TextBox4)
        Me.GroupBox13.Controls.Add(Me.TNOI_5)
        Me.GroupBox13.Controls.Add(Me.TextBox12)
        Me.GroupBox13.Controls.Add(Me.Label7)
        Me.GroupBox13.Controls.Add(Me.Label8)
        Me.GroupBox13.Controls.Add(Me.TNOI_4)
        Me.GroupBox13.Controls.Add(Me.TNOI_3)
        Me.GroupBox13.Controls.Add(Me.TNOI_2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D1)
        Me.GroupBox13.Controls.Add(Me.Label9)
        Me.GroupBox13.Location = New System.Drawing.Point(320, 176)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(232, 192)
        Me.GroupBox13.TabIndex = 44
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "ข้อ 4."
        '
        'TNOI_1
        '
        Me.TNOI_1.BackColor = System.Drawing.Color.White
        Me.TNOI_1.Location = New System.Drawing.Point(88, 64)
        Me.TNOI_1.Name = "TNOI_1"
        Me.TNOI_1.Size = New System.Drawing.Size(40, 20)
        Me.TNOI_1.TabIndex = 162
        Me.TNOI_1.Text = "0"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox4.Location = New System.Drawing.Point(32, 64)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(40, 20)
        Me.TextBox4.TabIndex = 161
        Me.TextBox4.Text = "1"
        '
        'TNOI_5
        '
        Me.TNOI_5.BackColor = System.Drawing.Color.White
        Me.TNOI_5.Location = New System.Drawing.Point(88, 160)
        Me.TNOI_5.Name = "TNOI_5"
        Me.TNOI_5.Size = New System.Drawing.Size(40, 20)
        Me.TNOI_5.TabIndex = 160
        Me.TNOI_5.Text = "0"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox12.Location = New System.Drawing.Point(32, 160)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(40, 20)
        Me.TextBox12.TabIndex = 159
        Me.TextBox12.Text = "5"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(88, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 16)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "บาท"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(32, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 16)
        Me.Label8.TabIndex = 157
        Me.Label8.Text = "ครั้งที่"
        '
        'TNOI_4
        '
        Me.TNOI_4.BackColor = System.Drawing.Color.White
        Me.TNOI_4.Location = New System.Drawing.Point(88, 136)
        Me.TNOI_4.Name = "TNOI_4"
        Me.TNOI_4.Size = New System.Drawing.Size(40, 20)
        Me.TNOI_4.TabIndex = 11
        Me.TNOI_4.Text = "0"
        '
        'TNOI_3
        '
        Me.TNOI_3.BackColor = System.Drawing.Color.White
        Me.TNOI_3.Location = New System.Drawing.Point(88, 112)
        Me.TNOI_3.Name = "TNOI_3"
        Me.TNOI_3.Size = New System.Drawing.Size(40, 20)
        Me.TNOI_3.TabIndex = 8
        Me.TNOI_3.Text = "0"
        '
        'TNOI_2
        '
        Me.TNOI_2.BackColor = System.Drawing.Color.White
        Me.TNOI_2.Location = New System.Drawing.Point(88, 88)
        Me.TNOI_2.Name = "TNOI_2"
        Me.TNOI_2.Size = New System.Drawing.Size(40, 20)
        Me.TNOI_2.TabIndex = 5
        Me.TNOI_2.Text = "0"
        '
        'txt_CutOT3_D1
        '
        Me.txt_CutOT3_D1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CutOT3_D1.Location = New System.Drawing.Point(32, 136)
        Me.txt_CutOT3_D1.Name = "txt_CutOT3_D1"
        Me.txt_CutOT3_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_D1.TabIndex = 10
        Me.txt_CutOT3_D1.Text = "4"
        '
        'txt_CutOT2_D1
        '
        Me.txt_CutOT2_D1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CutOT2_D1.Location = New System.Drawing.Point(32, 112)
        Me.txt_CutOT2_D1.Name = "txt_CutOT2_D1"
        Me.txt_CutOT2_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_D1.TabIndex = 7
        Me.txt_CutOT2_D1.Text = "3"
        '
        'txt_CutOT1_D1
        '
        Me.txt_CutOT1_D1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CutOT1_D1.Location = New System.Drawing.Point(32, 88)
        Me.txt_CutOT1_D1.Name = "txt_CutOT1_D1"
        Me.txt_CutOT1_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_D1.TabIndex = 4
        Me.txt_CutOT1_D1.Text = "2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label9.Location = New System.Drawing.Point(32, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(146, 17)
        Me.Label9.TabIndex = 158
        Me.Label9.Text = "ไม่ได้รูดบัตรเข้า-ออก  หักเงิน"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.TextBox1)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.LD0)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.CheckBox21)
        Me.GroupBox5.Controls.Add(Me.CheckBox15)
        Me.GroupBox5.Controls.Add(Me.CheckBox16)
        Me.GroupBox5.Controls.Add(Me.CheckBox17)
        Me.GroupBox5.Controls.Add(Me.CheckBox18)
        Me.GroupBox5.Controls.Add(Me.CheckBox19)
        Me.GroupBox5.Controls.Add(Me.CheckBox20)
        Me.GroupBox5.Controls.Add(Me.Checkbox9)
        Me.GroupBox5.Controls.Add(Me.CheckBox10)
        Me.GroupBox5.Controls.Add(Me.CheckBox11)
        Me.GroupBox5.Controls.Add(Me.CheckBox12)
        Me.GroupBox5.Controls.Add(Me.CheckBox13)
        Me.GroupBox5.Controls.Add(Me.CheckBox14)
        Me.GroupBox5.Controls.Add(Me.CheckBox7)
        Me.GroupBox5.Controls.Add(Me.CheckBox5)
        Me.GroupBox5.Controls.Add(Me.CheckBox6)
        Me.GroupBox5.Controls.Add(Me.CheckBox3)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.Controls.Add(Me.CheckBox2)
        Me.GroupBox5.Controls.Add(Me.CheckBox1)
        Me.GroupBox5.Controls.Add(Me.CheckBox8)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 384)
        Me.GroupBox5.TabIndex = 43
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ข้อที่ 1 เงื่อนไขการลา"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.Location = New System.Drawing.Point(200, 336)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 17)
        Me.Label6.TabIndex = 167
        Me.Label6.Text = "นาที"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(160, 336)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(32, 20)
        Me.TextBox1.TabIndex = 166
        Me.TextBox1.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label17.Location = New System.Drawing.Point(168, 360)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 17)
        Me.Label17.TabIndex = 165
        Me.Label17.Text = "บาท"
        '
        'LD0
        '
        Me.LD0.BackColor = System.Drawing.Color.White
        Me.LD0.Location = New System.Drawing.Point(128, 360)
        Me.LD0.Name = "LD0"
        Me.LD0.Size = New System.Drawing.Size(32, 20)
        Me.LD0.TabIndex = 164
        Me.LD0.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 360)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 17)
        Me.Label16.TabIndex = 163
        Me.Label16.Text = "หักเบี้ยขยันครั้งละ"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 336)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(146, 17)
        Me.Label14.TabIndex = 160
        Me.Label14.Text = "ลาทุกกรณี และขาดงาน ตั้งแต่"
        '
        'CheckBox21
        '
        Me.CheckBox21.Location = New System.Drawing.Point(152, 232)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox21.TabIndex = 80
        Me.CheckBox21.Text = "CheckBox21"
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(152, 80)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox15.TabIndex = 79
        Me.CheckBox15.Text = "CheckBox15"
        '
        'CheckBox16
        '
        Me.CheckBox16.Location = New System.Drawing.Point(152, 56)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox16.TabIndex = 76
        Me.CheckBox16.Text = "CheckBox16"
        '
        'CheckBox17
        '
        Me.CheckBox17.Location = New System.Drawing.Point(152, 32)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox17.TabIndex = 75
        Me.CheckBox17.Text = "CheckBox17"
        '
        'CheckBox18
        '
        Me.CheckBox18.Location = New System.Drawing.Point(152, 8)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox18.TabIndex = 72
        Me.CheckBox18.Text = "CheckBox18"
        '
        'CheckBox19
        '
        Me.CheckBox19.Location = New System.Drawing.Point(152, 280)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox19.TabIndex = 71
        Me.CheckBox19.Text = "CheckBox19"
        '
        'CheckBox20
        '
        Me.CheckBox20.Location = New System.Drawing.Point(152, 256)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox20.TabIndex = 68
        Me.CheckBox20.Text = "CheckBox20"
        '
        'Checkbox9
        '
        Me.Checkbox9.Location = New System.Drawing.Point(16, 200)
        Me.Checkbox9.Name = "Checkbox9"
        Me.Checkbox9.Size = New System.Drawing.Size(128, 32)
        Me.Checkbox9.TabIndex = 62
        Me.Checkbox9.Text = "CheckBox9"
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(152, 200)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox10.TabIndex = 61
        Me.CheckBox10.Text = "CheckBox10"
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(152, 176)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox11.TabIndex = 58
        Me.CheckBox11.Text = "CheckBox11"
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(152, 152)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox12.TabIndex = 57
        Me.CheckBox12.Text = "CheckBox12"
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(152, 128)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox13.TabIndex = 54
        Me.CheckBox13.Text = "CheckBox13"
        '
        'CheckBox14
        '
        Me.CheckBox14.Location = New System.Drawing.Point(152, 104)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox14.TabIndex = 53
        Me.CheckBox14.Text = "CheckBox14"
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(16, 152)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox7.TabIndex = 51
        Me.CheckBox7.Text = "CheckBox7"
        '
        'CheckBox5
        '
        Me.CheckBox5.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox5.Location = New System.Drawing.Point(16, 104)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox5.TabIndex = 48
        Me.CheckBox5.Text = "CheckBox5"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(16, 128)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox6.TabIndex = 47
        Me.CheckBox6.Text = "CheckBox6"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(16, 56)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox3.TabIndex = 44
        Me.CheckBox3.Text = "CheckBox3"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(16, 80)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox4.TabIndex = 43
        Me.CheckBox4.Text = "CheckBox4"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(16, 32)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox2.TabIndex = 40
        Me.CheckBox2.Text = "CheckBox2"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(16, 8)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox1.TabIndex = 39
        Me.CheckBox1.Text = "CheckBox1"
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(16, 176)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(128, 32)
        Me.CheckBox8.TabIndex = 65
        Me.CheckBox8.Text = "CheckBox8"
        '
        'img
        '
        Me.img.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.img.ImageSize = New System.Drawing.Size(16, 16)
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(18, 18)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImgView
        '
        Me.ImgView.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImgView.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgView.ImageStream = CType(resources.GetObject("ImgView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgView.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(568, 88)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(200, 48)
        Me.Label25.TabIndex = 169
        Me.Label25.Text = "*กรณีที่พนักงานเข้าออกระหว่างงวดให้คิดจากกะดึก*จำนวนเงิน"
        '
        'frmDiliGro
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDiliGro"
        Me.Text = "frmDiligent"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
