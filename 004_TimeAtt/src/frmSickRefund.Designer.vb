Partial Public Class frmSickRefund
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSickRefund))
        Dim GridEXLayout93 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout94 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout91 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout95 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout96 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout97 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout98 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout99 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout92 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.CCMN2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.CCMN1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.CCMN3 = New System.Windows.Forms.ComboBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.CCMo2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.CCMo1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.CCMo3 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label12 = New System.Windows.Forms.Label
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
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
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccmPeriod = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtDateRefund = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtDateRefundYear = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.CmmRefynY = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.CmmRefynM2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label26 = New System.Windows.Forms.Label
        Me.CmmRefynM1 = New Janus.Windows.CalendarCombo.CalendarCombo
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.xgp1.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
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
        Me.tlbMenubar.Size = New System.Drawing.Size(1276, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 19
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
        Me.StatusBar1.Location = New System.Drawing.Point(0, 623)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1276, 24)
        Me.StatusBar1.TabIndex = 33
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1276, 570)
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
        Me.TabControl1.Size = New System.Drawing.Size(1276, 570)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.XpGradientPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1268, 544)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "สวัสดิการเงินจูงใจไม่ลาป่วย (ประจำเดือน)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.XpGradientPanel2)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1268, 544)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.CCMN2)
        Me.GroupBox2.Controls.Add(Me.CCMN1)
        Me.GroupBox2.Controls.Add(Me.CCMN3)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.CCMo2)
        Me.GroupBox2.Controls.Add(Me.CCMo1)
        Me.GroupBox2.Controls.Add(Me.CCMo3)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ccb2)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.ccb1)
        Me.GroupBox2.Location = New System.Drawing.Point(242, 89)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(358, 230)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 24)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "งวดปัจจุบัน"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(1, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 24)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "งวดก่อน"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CCMN2
        '
        Me.CCMN2.BackColor = System.Drawing.SystemColors.Window
        Me.CCMN2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout93.LayoutString = resources.GetString("GridEXLayout93.LayoutString")
        Me.CCMN2.DesignTimeLayout = GridEXLayout93
        Me.CCMN2.DisplayMember = "M_Name"
        Me.CCMN2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CCMN2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.CCMN2.Location = New System.Drawing.Point(173, 73)
        Me.CCMN2.Name = "CCMN2"
        Me.CCMN2.Size = New System.Drawing.Size(88, 20)
        Me.CCMN2.TabIndex = 56
        Me.CCMN2.ValueMember = "ID"
        '
        'CCMN1
        '
        Me.CCMN1.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CCMN1.CustomFormat = "yyyy"
        Me.CCMN1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'CCMN1.DropDownCalendar
        '
        Me.CCMN1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CCMN1.DropDownCalendar.Name = ""
        Me.CCMN1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CCMN1.DropDownCalendar.TabIndex = 0
        Me.CCMN1.Location = New System.Drawing.Point(101, 73)
        Me.CCMN1.Name = "CCMN1"
        Me.CCMN1.ShowDropDown = False
        Me.CCMN1.ShowUpDown = True
        Me.CCMN1.Size = New System.Drawing.Size(64, 20)
        Me.CCMN1.TabIndex = 55
        Me.CCMN1.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'CCMN3
        '
        Me.CCMN3.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.CCMN3.Location = New System.Drawing.Point(269, 73)
        Me.CCMN3.Name = "CCMN3"
        Me.CCMN3.Size = New System.Drawing.Size(56, 21)
        Me.CCMN3.TabIndex = 60
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(338, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(19, 23)
        Me.Button5.TabIndex = 54
        Me.Button5.Text = "X"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'CCMo2
        '
        Me.CCMo2.BackColor = System.Drawing.SystemColors.Window
        Me.CCMo2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout94.LayoutString = resources.GetString("GridEXLayout94.LayoutString")
        Me.CCMo2.DesignTimeLayout = GridEXLayout94
        Me.CCMo2.DisplayMember = "M_Name"
        Me.CCMo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CCMo2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.CCMo2.Location = New System.Drawing.Point(173, 39)
        Me.CCMo2.Name = "CCMo2"
        Me.CCMo2.Size = New System.Drawing.Size(88, 20)
        Me.CCMo2.TabIndex = 49
        Me.CCMo2.ValueMember = "ID"
        '
        'CCMo1
        '
        Me.CCMo1.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CCMo1.CustomFormat = "yyyy"
        Me.CCMo1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'CCMo1.DropDownCalendar
        '
        Me.CCMo1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CCMo1.DropDownCalendar.Name = ""
        Me.CCMo1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CCMo1.DropDownCalendar.TabIndex = 0
        Me.CCMo1.Location = New System.Drawing.Point(101, 39)
        Me.CCMo1.Name = "CCMo1"
        Me.CCMo1.ShowDropDown = False
        Me.CCMo1.ShowUpDown = True
        Me.CCMo1.Size = New System.Drawing.Size(64, 20)
        Me.CCMo1.TabIndex = 48
        Me.CCMo1.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'CCMo3
        '
        Me.CCMo3.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.CCMo3.Location = New System.Drawing.Point(269, 39)
        Me.CCMo3.Name = "CCMo3"
        Me.CCMo3.Size = New System.Drawing.Size(56, 21)
        Me.CCMo3.TabIndex = 53
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(173, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "เดือน"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(109, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "ปี"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(277, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "งวด"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(181, 167)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(144, 52)
        Me.Button7.TabIndex = 44
        Me.Button7.Text = "ประมวล"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(85, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 24)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "เลือกวันที่จาก"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb2.DropDownCalendar
        '
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(181, 136)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(144, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(145, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 20)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "ถึง"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb1.DropDownCalendar
        '
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Location = New System.Drawing.Point(181, 112)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(144, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.Black
        Me.XpGradientPanel2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XpGradientPanel2.Location = New System.Drawing.Point(304, 108)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(322, 229)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.Black
        Me.XpGradientPanel2.TabIndex = 36
        Me.XpGradientPanel2.Visible = False
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(613, 112)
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
        Me.xgp2.EndColor = System.Drawing.Color.Black
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(637, 136)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 33
        Me.xgp2.Visible = False
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        GridEXLayout91.LayoutString = resources.GetString("GridEXLayout91.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout91
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexPerson.Location = New System.Drawing.Point(278, 7)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(982, 529)
        Me.gexPerson.TabIndex = 34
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
        GridEXLayout95.LayoutString = resources.GetString("GridEXLayout95.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout95
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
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
        GridEXLayout96.LayoutString = resources.GetString("GridEXLayout96.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout96
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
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
        GridEXLayout97.LayoutString = resources.GetString("GridEXLayout97.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout97
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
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
        GridEXLayout98.LayoutString = resources.GetString("GridEXLayout98.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout98
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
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
        GridEXLayout99.LayoutString = resources.GetString("GridEXLayout99.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout99
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 38)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(73, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(76, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 20)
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
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.mccMonth)
        Me.GroupBox1.Controls.Add(Me.ccmYear)
        Me.GroupBox1.Controls.Add(Me.ccmPeriod)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 359)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(24, 111)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(104, 42)
        Me.Button6.TabIndex = 142
        Me.Button6.Text = "Excel"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(24, 316)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 37)
        Me.Button2.TabIndex = 56
        Me.Button2.Text = "Import"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout92.LayoutString = resources.GetString("GridEXLayout92.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout92
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccMonth.Location = New System.Drawing.Point(96, 32)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(88, 20)
        Me.mccMonth.TabIndex = 49
        Me.mccMonth.ValueMember = "ID"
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
        Me.ccmYear.Location = New System.Drawing.Point(24, 32)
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
        Me.ccmPeriod.Location = New System.Drawing.Point(192, 32)
        Me.ccmPeriod.Name = "ccmPeriod"
        Me.ccmPeriod.Size = New System.Drawing.Size(56, 21)
        Me.ccmPeriod.TabIndex = 53
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(96, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "เดือน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(32, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "ปี"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(200, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "งวด"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(24, 67)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 37)
        Me.Button4.TabIndex = 46
        Me.Button4.Text = "กำหนดพนักงาน"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(144, 67)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 37)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "ประมวลผล"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(144, 111)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 42)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "โอนเข้ารายการได้  (ส่งเงินเดือน)"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1268, 544)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "เงื่อนไข"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.txtDateRefundYear)
        Me.XpGradientPanel3.Controls.Add(Me.Label18)
        Me.XpGradientPanel3.Controls.Add(Me.Label19)
        Me.XpGradientPanel3.Controls.Add(Me.Label17)
        Me.XpGradientPanel3.Controls.Add(Me.Label14)
        Me.XpGradientPanel3.Controls.Add(Me.txtDateRefund)
        Me.XpGradientPanel3.Controls.Add(Me.Label13)
        Me.XpGradientPanel3.Controls.Add(Me.Label9)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel3.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(1262, 538)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 101)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(252, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "การจ่ายเงินคืน จะจ่าย 50 % ของ วันลาที่ได้รับ / เดือน"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(322, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "พนักงานเข้างานไม่เต็มเดือน ไม่ได้รับค่าเงินสวัสดิการจูงใจไม่ลาป่วย"
        '
        'txtDateRefund
        '
        Me.txtDateRefund.Enabled = False
        Me.txtDateRefund.Location = New System.Drawing.Point(144, 20)
        Me.txtDateRefund.Name = "txtDateRefund"
        Me.txtDateRefund.Size = New System.Drawing.Size(42, 20)
        Me.txtDateRefund.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(202, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "วัน"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "วันลาเงินคืน /เดือน"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ตรวจสอบข้อมูล"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "กำหนดวันที่ตรวจสอบ"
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
        'txtDateRefundYear
        '
        Me.txtDateRefundYear.Enabled = False
        Me.txtDateRefundYear.Location = New System.Drawing.Point(144, 46)
        Me.txtDateRefundYear.Name = "txtDateRefundYear"
        Me.txtDateRefundYear.Size = New System.Drawing.Size(42, 20)
        Me.txtDateRefundYear.TabIndex = 28
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(202, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "วัน"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(25, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 13)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "วันลาเงินคืน /ปี"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.CmmRefynY)
        Me.GroupBox4.Controls.Add(Me.Button8)
        Me.GroupBox4.Controls.Add(Me.Button9)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.CmmRefynM2)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.CmmRefynM1)
        Me.GroupBox4.Location = New System.Drawing.Point(455, 157)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(358, 230)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(65, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 24)
        Me.Label20.TabIndex = 62
        Me.Label20.Text = "ปี"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmmRefynY
        '
        Me.CmmRefynY.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CmmRefynY.CustomFormat = "yyyy"
        Me.CmmRefynY.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'CmmRefynY.DropDownCalendar
        '
        Me.CmmRefynY.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CmmRefynY.DropDownCalendar.Name = ""
        Me.CmmRefynY.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CmmRefynY.DropDownCalendar.TabIndex = 0
        Me.CmmRefynY.Location = New System.Drawing.Point(161, 44)
        Me.CmmRefynY.Name = "CmmRefynY"
        Me.CmmRefynY.ShowDropDown = False
        Me.CmmRefynY.ShowUpDown = True
        Me.CmmRefynY.Size = New System.Drawing.Size(64, 20)
        Me.CmmRefynY.TabIndex = 55
        Me.CmmRefynY.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(338, 7)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(19, 23)
        Me.Button8.TabIndex = 54
        Me.Button8.Text = "X"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(161, 135)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(144, 52)
        Me.Button9.TabIndex = 44
        Me.Button9.Text = "ประมวล"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(66, 69)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 24)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "เลือกวันที่จาก"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmmRefynM2
        '
        Me.CmmRefynM2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'CmmRefynM2.DropDownCalendar
        '
        Me.CmmRefynM2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CmmRefynM2.DropDownCalendar.Name = ""
        Me.CmmRefynM2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CmmRefynM2.DropDownCalendar.TabIndex = 0
        Me.CmmRefynM2.Location = New System.Drawing.Point(162, 94)
        Me.CmmRefynM2.Name = "CmmRefynM2"
        Me.CmmRefynM2.Size = New System.Drawing.Size(144, 20)
        Me.CmmRefynM2.TabIndex = 1
        Me.CmmRefynM2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(126, 95)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 20)
        Me.Label26.TabIndex = 39
        Me.Label26.Text = "ถึง"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmmRefynM1
        '
        Me.CmmRefynM1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'CmmRefynM1.DropDownCalendar
        '
        Me.CmmRefynM1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CmmRefynM1.DropDownCalendar.Name = ""
        Me.CmmRefynM1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CmmRefynM1.DropDownCalendar.TabIndex = 0
        Me.CmmRefynM1.Location = New System.Drawing.Point(162, 70)
        Me.CmmRefynM1.Name = "CmmRefynM1"
        Me.CmmRefynM1.Size = New System.Drawing.Size(144, 20)
        Me.CmmRefynM1.TabIndex = 0
        Me.CmmRefynM1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'frmSickRefund
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1276, 647)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSickRefund"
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
        Me.GroupBox2.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel3.ResumeLayout(False)
        Me.XpGradientPanel3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
