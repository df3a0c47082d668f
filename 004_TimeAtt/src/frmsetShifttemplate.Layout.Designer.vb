Partial Class frmsetShifttemplate
Inherits System.Windows.Forms.Form

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.   
  'Do not modify it using the code editor.

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim GridEXLayout13 As Janus.Windows.GridEX.GridEXLayout
    Dim GridEXLayout14 As Janus.Windows.GridEX.GridEXLayout
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsetShifttemplate))
    GridEXLayout14 = New Janus.Windows.GridEX.GridEXLayout
    GridEXLayout13 = New Janus.Windows.GridEX.GridEXLayout
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
    Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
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
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.Button5 = New System.Windows.Forms.Button
    Me.Button1 = New System.Windows.Forms.Button
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.Button14 = New System.Windows.Forms.Button
    Me.Button13 = New System.Windows.Forms.Button
    Me.Button11 = New System.Windows.Forms.Button
    Me.Button10 = New System.Windows.Forms.Button
    Me.Button9 = New System.Windows.Forms.Button
    Me.Button8 = New System.Windows.Forms.Button
    Me.Button7 = New System.Windows.Forms.Button
    Me.Button6 = New System.Windows.Forms.Button
    Me.Button4 = New System.Windows.Forms.Button
    Me.Button3 = New System.Windows.Forms.Button
    Me.Button2 = New System.Windows.Forms.Button
    Me.Button12 = New System.Windows.Forms.Button
    Me.mccYear = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.gb37 = New System.Windows.Forms.GroupBox
    Me.ckH37 = New System.Windows.Forms.CheckBox
    Me.tx37 = New System.Windows.Forms.TextBox
    Me.txtDS37 = New System.Windows.Forms.TextBox
    Me.txtDB37 = New System.Windows.Forms.TextBox
    Me.gb36 = New System.Windows.Forms.GroupBox
    Me.ckH36 = New System.Windows.Forms.CheckBox
    Me.tx36 = New System.Windows.Forms.TextBox
    Me.txtDS36 = New System.Windows.Forms.TextBox
    Me.txtDB36 = New System.Windows.Forms.TextBox
    Me.gb34 = New System.Windows.Forms.GroupBox
    Me.ckH34 = New System.Windows.Forms.CheckBox
    Me.tx34 = New System.Windows.Forms.TextBox
    Me.txtDS34 = New System.Windows.Forms.TextBox
    Me.txtDB34 = New System.Windows.Forms.TextBox
    Me.gb33 = New System.Windows.Forms.GroupBox
    Me.ckH33 = New System.Windows.Forms.CheckBox
    Me.tx33 = New System.Windows.Forms.TextBox
    Me.txtDS33 = New System.Windows.Forms.TextBox
    Me.txtDB33 = New System.Windows.Forms.TextBox
    Me.gb32 = New System.Windows.Forms.GroupBox
    Me.ckH32 = New System.Windows.Forms.CheckBox
    Me.tx32 = New System.Windows.Forms.TextBox
    Me.txtDS32 = New System.Windows.Forms.TextBox
    Me.txtDB32 = New System.Windows.Forms.TextBox
    Me.gb31 = New System.Windows.Forms.GroupBox
    Me.ckH31 = New System.Windows.Forms.CheckBox
    Me.tx31 = New System.Windows.Forms.TextBox
    Me.txtDS31 = New System.Windows.Forms.TextBox
    Me.txtDB31 = New System.Windows.Forms.TextBox
    Me.gb30 = New System.Windows.Forms.GroupBox
    Me.ckH30 = New System.Windows.Forms.CheckBox
    Me.tx30 = New System.Windows.Forms.TextBox
    Me.txtDS30 = New System.Windows.Forms.TextBox
    Me.txtDB30 = New System.Windows.Forms.TextBox
    Me.gb29 = New System.Windows.Forms.GroupBox
    Me.ckH29 = New System.Windows.Forms.CheckBox
    Me.tx29 = New System.Windows.Forms.TextBox
    Me.txtDS29 = New System.Windows.Forms.TextBox
    Me.txtDB29 = New System.Windows.Forms.TextBox
    Me.gb35 = New System.Windows.Forms.GroupBox
    Me.ckH35 = New System.Windows.Forms.CheckBox
    Me.tx35 = New System.Windows.Forms.TextBox
    Me.txtDS35 = New System.Windows.Forms.TextBox
    Me.txtDB35 = New System.Windows.Forms.TextBox
    Me.gb27 = New System.Windows.Forms.GroupBox
    Me.ckH27 = New System.Windows.Forms.CheckBox
    Me.tx27 = New System.Windows.Forms.TextBox
    Me.txtDS27 = New System.Windows.Forms.TextBox
    Me.txtDB27 = New System.Windows.Forms.TextBox
    Me.gb26 = New System.Windows.Forms.GroupBox
    Me.ckH26 = New System.Windows.Forms.CheckBox
    Me.tx26 = New System.Windows.Forms.TextBox
    Me.txtDS26 = New System.Windows.Forms.TextBox
    Me.txtDB26 = New System.Windows.Forms.TextBox
    Me.gb25 = New System.Windows.Forms.GroupBox
    Me.ckH25 = New System.Windows.Forms.CheckBox
    Me.tx25 = New System.Windows.Forms.TextBox
    Me.txtDS25 = New System.Windows.Forms.TextBox
    Me.txtDB25 = New System.Windows.Forms.TextBox
    Me.gb24 = New System.Windows.Forms.GroupBox
    Me.ckH24 = New System.Windows.Forms.CheckBox
    Me.tx24 = New System.Windows.Forms.TextBox
    Me.txtDS24 = New System.Windows.Forms.TextBox
    Me.txtDB24 = New System.Windows.Forms.TextBox
    Me.gb23 = New System.Windows.Forms.GroupBox
    Me.ckH23 = New System.Windows.Forms.CheckBox
    Me.tx23 = New System.Windows.Forms.TextBox
    Me.txtDS23 = New System.Windows.Forms.TextBox
    Me.txtDB23 = New System.Windows.Forms.TextBox
    Me.gb22 = New System.Windows.Forms.GroupBox
    Me.ckH22 = New System.Windows.Forms.CheckBox
    Me.tx22 = New System.Windows.Forms.TextBox
    Me.txtDS22 = New System.Windows.Forms.TextBox
    Me.txtDB22 = New System.Windows.Forms.TextBox
    Me.gb28 = New System.Windows.Forms.GroupBox
    Me.ckH28 = New System.Windows.Forms.CheckBox
    Me.tx28 = New System.Windows.Forms.TextBox
    Me.txtDS28 = New System.Windows.Forms.TextBox
    Me.txtDB28 = New System.Windows.Forms.TextBox
    Me.gb20 = New System.Windows.Forms.GroupBox
    Me.ckH20 = New System.Windows.Forms.CheckBox
    Me.tx20 = New System.Windows.Forms.TextBox
    Me.txtDS20 = New System.Windows.Forms.TextBox
    Me.txtDB20 = New System.Windows.Forms.TextBox
    Me.gb19 = New System.Windows.Forms.GroupBox
    Me.ckH19 = New System.Windows.Forms.CheckBox
    Me.tx19 = New System.Windows.Forms.TextBox
    Me.txtDS19 = New System.Windows.Forms.TextBox
    Me.txtDB19 = New System.Windows.Forms.TextBox
    Me.gb18 = New System.Windows.Forms.GroupBox
    Me.ckH18 = New System.Windows.Forms.CheckBox
    Me.tx18 = New System.Windows.Forms.TextBox
    Me.txtDS18 = New System.Windows.Forms.TextBox
    Me.txtDB18 = New System.Windows.Forms.TextBox
    Me.gb17 = New System.Windows.Forms.GroupBox
    Me.ckH17 = New System.Windows.Forms.CheckBox
    Me.tx17 = New System.Windows.Forms.TextBox
    Me.txtDS17 = New System.Windows.Forms.TextBox
    Me.txtDB17 = New System.Windows.Forms.TextBox
    Me.gb16 = New System.Windows.Forms.GroupBox
    Me.ckH16 = New System.Windows.Forms.CheckBox
    Me.tx16 = New System.Windows.Forms.TextBox
    Me.txtDS16 = New System.Windows.Forms.TextBox
    Me.txtDB16 = New System.Windows.Forms.TextBox
    Me.gb15 = New System.Windows.Forms.GroupBox
    Me.ckH15 = New System.Windows.Forms.CheckBox
    Me.tx15 = New System.Windows.Forms.TextBox
    Me.txtDS15 = New System.Windows.Forms.TextBox
    Me.txtDB15 = New System.Windows.Forms.TextBox
    Me.gb21 = New System.Windows.Forms.GroupBox
    Me.ckH21 = New System.Windows.Forms.CheckBox
    Me.tx21 = New System.Windows.Forms.TextBox
    Me.txtDS21 = New System.Windows.Forms.TextBox
    Me.txtDB21 = New System.Windows.Forms.TextBox
    Me.gb13 = New System.Windows.Forms.GroupBox
    Me.ckH13 = New System.Windows.Forms.CheckBox
    Me.tx13 = New System.Windows.Forms.TextBox
    Me.txtDS13 = New System.Windows.Forms.TextBox
    Me.txtDB13 = New System.Windows.Forms.TextBox
    Me.gb12 = New System.Windows.Forms.GroupBox
    Me.ckH12 = New System.Windows.Forms.CheckBox
    Me.tx12 = New System.Windows.Forms.TextBox
    Me.txtDS12 = New System.Windows.Forms.TextBox
    Me.txtDB12 = New System.Windows.Forms.TextBox
    Me.gb11 = New System.Windows.Forms.GroupBox
    Me.ckH11 = New System.Windows.Forms.CheckBox
    Me.tx11 = New System.Windows.Forms.TextBox
    Me.txtDS11 = New System.Windows.Forms.TextBox
    Me.txtDB11 = New System.Windows.Forms.TextBox
    Me.gb10 = New System.Windows.Forms.GroupBox
    Me.ckH10 = New System.Windows.Forms.CheckBox
    Me.tx10 = New System.Windows.Forms.TextBox
    Me.txtDS10 = New System.Windows.Forms.TextBox
    Me.txtDB10 = New System.Windows.Forms.TextBox
    Me.gb9 = New System.Windows.Forms.GroupBox
    Me.ckH9 = New System.Windows.Forms.CheckBox
    Me.tx9 = New System.Windows.Forms.TextBox
    Me.txtDS9 = New System.Windows.Forms.TextBox
    Me.txtDB9 = New System.Windows.Forms.TextBox
    Me.gb8 = New System.Windows.Forms.GroupBox
    Me.ckH8 = New System.Windows.Forms.CheckBox
    Me.tx8 = New System.Windows.Forms.TextBox
    Me.txtDS8 = New System.Windows.Forms.TextBox
    Me.txtDB8 = New System.Windows.Forms.TextBox
    Me.gb14 = New System.Windows.Forms.GroupBox
    Me.ckH14 = New System.Windows.Forms.CheckBox
    Me.tx14 = New System.Windows.Forms.TextBox
    Me.txtDS14 = New System.Windows.Forms.TextBox
    Me.txtDB14 = New System.Windows.Forms.TextBox
    Me.gb6 = New System.Windows.Forms.GroupBox
    Me.ckH6 = New System.Windows.Forms.CheckBox
    Me.tx6 = New System.Windows.Forms.TextBox
    Me.txtDS6 = New System.Windows.Forms.TextBox
    Me.txtDB6 = New System.Windows.Forms.TextBox
    Me.gb5 = New System.Windows.Forms.GroupBox
    Me.ckH5 = New System.Windows.Forms.CheckBox
    Me.tx5 = New System.Windows.Forms.TextBox
    Me.txtDS5 = New System.Windows.Forms.TextBox
    Me.txtDB5 = New System.Windows.Forms.TextBox
    Me.gb4 = New System.Windows.Forms.GroupBox
    Me.ckH4 = New System.Windows.Forms.CheckBox
    Me.tx4 = New System.Windows.Forms.TextBox
    Me.txtDS4 = New System.Windows.Forms.TextBox
    Me.txtDB4 = New System.Windows.Forms.TextBox
    Me.gb3 = New System.Windows.Forms.GroupBox
    Me.ckH3 = New System.Windows.Forms.CheckBox
    Me.tx3 = New System.Windows.Forms.TextBox
    Me.txtDS3 = New System.Windows.Forms.TextBox
    Me.txtDB3 = New System.Windows.Forms.TextBox
    Me.gb2 = New System.Windows.Forms.GroupBox
    Me.ckH2 = New System.Windows.Forms.CheckBox
    Me.tx2 = New System.Windows.Forms.TextBox
    Me.txtDS2 = New System.Windows.Forms.TextBox
    Me.txtDB2 = New System.Windows.Forms.TextBox
    Me.gb1 = New System.Windows.Forms.GroupBox
    Me.ckH1 = New System.Windows.Forms.CheckBox
    Me.tx1 = New System.Windows.Forms.TextBox
    Me.txtDS1 = New System.Windows.Forms.TextBox
    Me.txtDB1 = New System.Windows.Forms.TextBox
    Me.gb7 = New System.Windows.Forms.GroupBox
    Me.ckH7 = New System.Windows.Forms.CheckBox
    Me.tx7 = New System.Windows.Forms.TextBox
    Me.txtDS7 = New System.Windows.Forms.TextBox
    Me.txtDB7 = New System.Windows.Forms.TextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label12 = New System.Windows.Forms.Label
    Me.Label13 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.mcc_Shifttemplate = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Me.Button15 = New System.Windows.Forms.Button
    Me.CM2 = New System.Windows.Forms.ContextMenu
    CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.XpGradientPanel1.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.gb37.SuspendLayout()
    Me.gb36.SuspendLayout()
    Me.gb34.SuspendLayout()
    Me.gb33.SuspendLayout()
    Me.gb32.SuspendLayout()
    Me.gb31.SuspendLayout()
    Me.gb30.SuspendLayout()
    Me.gb29.SuspendLayout()
    Me.gb35.SuspendLayout()
    Me.gb27.SuspendLayout()
    Me.gb26.SuspendLayout()
    Me.gb25.SuspendLayout()
    Me.gb24.SuspendLayout()
    Me.gb23.SuspendLayout()
    Me.gb22.SuspendLayout()
    Me.gb28.SuspendLayout()
    Me.gb20.SuspendLayout()
    Me.gb19.SuspendLayout()
    Me.gb18.SuspendLayout()
    Me.gb17.SuspendLayout()
    Me.gb16.SuspendLayout()
    Me.gb15.SuspendLayout()
    Me.gb21.SuspendLayout()
    Me.gb13.SuspendLayout()
    Me.gb12.SuspendLayout()
    Me.gb11.SuspendLayout()
    Me.gb10.SuspendLayout()
    Me.gb9.SuspendLayout()
    Me.gb8.SuspendLayout()
    Me.gb14.SuspendLayout()
    Me.gb6.SuspendLayout()
    Me.gb5.SuspendLayout()
    Me.gb4.SuspendLayout()
    Me.gb3.SuspendLayout()
    Me.gb2.SuspendLayout()
    Me.gb1.SuspendLayout()
    Me.gb7.SuspendLayout()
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
    Me.ImageList2.Images.SetKeyName(1, "")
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
    Me.tlbMenubar.Size = New System.Drawing.Size(1120, 53)
    Me.tlbMenubar.StartColor = System.Drawing.Color.White
    Me.tlbMenubar.TabIndex = 8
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
    Me.StatusBar1.Location = New System.Drawing.Point(0, 596)
    Me.StatusBar1.Name = "StatusBar1"
    Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
    Me.StatusBar1.ShowPanels = True
    Me.StatusBar1.Size = New System.Drawing.Size(1120, 24)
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
    Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
    Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
    Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
    Me.XpGradientPanel1.Name = "XpGradientPanel1"
    Me.XpGradientPanel1.Size = New System.Drawing.Size(1120, 543)
    Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
    Me.XpGradientPanel1.TabIndex = 33
    '
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.Button5)
    Me.GroupBox1.Controls.Add(Me.Button1)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.mcc_Shifttemplate)
    Me.GroupBox1.Controls.Add(Me.Button15)
    Me.GroupBox1.Controls.Add(Me.GroupBox2)
    Me.GroupBox1.Controls.Add(Me.GroupBox3)
    Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(1120, 543)
    Me.GroupBox1.TabIndex = 7
    Me.GroupBox1.TabStop = False
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.SeaShell
    Me.Label2.Location = New System.Drawing.Point(331, 13)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(423, 19)
    Me.Label2.TabIndex = 331
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Button5
    '
    Me.Button5.BackColor = System.Drawing.Color.LightSteelBlue
    Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Button5.Location = New System.Drawing.Point(296, 12)
    Me.Button5.Name = "Button5"
    Me.Button5.Size = New System.Drawing.Size(24, 21)
    Me.Button5.TabIndex = 238
    Me.Button5.Text = "..."
    Me.Button5.UseVisualStyleBackColor = False
    '
    'Button1
    '
    Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button1.Location = New System.Drawing.Point(881, 10)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(80, 32)
    Me.Button1.TabIndex = 205
    Me.Button1.Text = "ตัวช่วยตั้งกะ"
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.Button14)
    Me.GroupBox3.Controls.Add(Me.Button13)
    Me.GroupBox3.Controls.Add(Me.Button11)
    Me.GroupBox3.Controls.Add(Me.Button10)
    Me.GroupBox3.Controls.Add(Me.Button9)
    Me.GroupBox3.Controls.Add(Me.Button8)
    Me.GroupBox3.Controls.Add(Me.Button7)
    Me.GroupBox3.Controls.Add(Me.Button6)
    Me.GroupBox3.Controls.Add(Me.Button4)
    Me.GroupBox3.Controls.Add(Me.Button3)
    Me.GroupBox3.Controls.Add(Me.Button2)
    Me.GroupBox3.Controls.Add(Me.Button12)
    Me.GroupBox3.Controls.Add(Me.mccYear)
    Me.GroupBox3.Location = New System.Drawing.Point(801, 40)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(160, 368)
    Me.GroupBox3.TabIndex = 204
    Me.GroupBox3.TabStop = False
    '
    'Button14
    '
    Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button14.Location = New System.Drawing.Point(24, 309)
    Me.Button14.Name = "Button14"
    Me.Button14.Size = New System.Drawing.Size(104, 24)
    Me.Button14.TabIndex = 352
    Me.Button14.Text = "ธันวาคม"
    '
    'Button13
    '
    Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button13.Location = New System.Drawing.Point(24, 285)
    Me.Button13.Name = "Button13"
    Me.Button13.Size = New System.Drawing.Size(104, 24)
    Me.Button13.TabIndex = 351
    Me.Button13.Text = "พฤศจิกายน"
    '
    'Button11
    '
    Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button11.Location = New System.Drawing.Point(24, 237)
    Me.Button11.Name = "Button11"
    Me.Button11.Size = New System.Drawing.Size(104, 24)
    Me.Button11.TabIndex = 349
    Me.Button11.Text = "กันยายน"
    '
    'Button10
    '
    Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button10.Location = New System.Drawing.Point(24, 213)
    Me.Button10.Name = "Button10"
    Me.Button10.Size = New System.Drawing.Size(104, 24)
    Me.Button10.TabIndex = 348
    Me.Button10.Text = "สิงหาคม"
    '
    'Button9
    '
    Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button9.Location = New System.Drawing.Point(24, 189)
    Me.Button9.Name = "Button9"
    Me.Button9.Size = New System.Drawing.Size(104, 24)
    Me.Button9.TabIndex = 347
    Me.Button9.Text = "กรกฏาคม"
    '
    'Button8
    '
    Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button8.Location = New System.Drawing.Point(24, 165)
    Me.Button8.Name = "Button8"
    Me.Button8.Size = New System.Drawing.Size(104, 24)
    Me.Button8.TabIndex = 346
    Me.Button8.Text = "มิถุนายน"
    '
    'Button7
    '
    Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button7.Location = New System.Drawing.Point(24, 141)
    Me.Button7.Name = "Button7"
    Me.Button7.Size = New System.Drawing.Size(104, 24)
    Me.Button7.TabIndex = 345
    Me.Button7.Text = "พฤษภาคม"
    '
    'Button6
    '
    Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button6.Location = New System.Drawing.Point(24, 117)
    Me.Button6.Name = "Button6"
    Me.Button6.Size = New System.Drawing.Size(104, 24)
    Me.Button6.TabIndex = 344
    Me.Button6.Text = "เมษายน"
    '
    'Button4
    '
    Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button4.Location = New System.Drawing.Point(24, 93)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(104, 24)
    Me.Button4.TabIndex = 343
    Me.Button4.Text = "มีนาคม"
    '
    'Button3
    '
    Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button3.Location = New System.Drawing.Point(24, 72)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(104, 21)
    Me.Button3.TabIndex = 342
    Me.Button3.Text = "กุมภาพันธ์"
    '
    'Button2
    '
    Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button2.Location = New System.Drawing.Point(24, 48)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(104, 24)
    Me.Button2.TabIndex = 341
    Me.Button2.Text = "มกราคม"
    '
    'Button12
    '
    Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button12.Location = New System.Drawing.Point(24, 261)
    Me.Button12.Name = "Button12"
    Me.Button12.Size = New System.Drawing.Size(104, 24)
    Me.Button12.TabIndex = 350
    Me.Button12.Text = "ตุลาคม"
    '
    'mccYear
    '
    Me.mccYear.BackColor = System.Drawing.SystemColors.Window
    Me.mccYear.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
    GridEXLayout14.LayoutString = resources.GetString("GridEXLayout14.LayoutString")
    Me.mccYear.DesignTimeLayout = GridEXLayout14
    Me.mccYear.DisplayMember = "P_Name"
    Me.mccYear.ForeColor = System.Drawing.SystemColors.WindowText
    Me.mccYear.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
    Me.mccYear.Location = New System.Drawing.Point(24, 24)
    Me.mccYear.Name = "mccYear"
    Me.mccYear.Size = New System.Drawing.Size(104, 20)
    Me.mccYear.TabIndex = 291
    Me.mccYear.ValueMember = "ID"
    '
    'GroupBox2
    '
    Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                      Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.GroupBox2.Controls.Add(Me.Label6)
    Me.GroupBox2.Controls.Add(Me.Label4)
    Me.GroupBox2.Controls.Add(Me.Label12)
    Me.GroupBox2.Controls.Add(Me.Label13)
    Me.GroupBox2.Controls.Add(Me.Label7)
    Me.GroupBox2.Controls.Add(Me.Label5)
    Me.GroupBox2.Controls.Add(Me.Label3)
    Me.GroupBox2.Controls.Add(Me.gb6)
    Me.GroupBox2.Controls.Add(Me.gb5)
    Me.GroupBox2.Controls.Add(Me.gb4)
    Me.GroupBox2.Controls.Add(Me.gb3)
    Me.GroupBox2.Controls.Add(Me.gb2)
    Me.GroupBox2.Controls.Add(Me.gb1)
    Me.GroupBox2.Controls.Add(Me.gb7)
    Me.GroupBox2.Controls.Add(Me.gb13)
    Me.GroupBox2.Controls.Add(Me.gb12)
    Me.GroupBox2.Controls.Add(Me.gb11)
    Me.GroupBox2.Controls.Add(Me.gb10)
    Me.GroupBox2.Controls.Add(Me.gb9)
    Me.GroupBox2.Controls.Add(Me.gb8)
    Me.GroupBox2.Controls.Add(Me.gb14)
    Me.GroupBox2.Controls.Add(Me.gb20)
    Me.GroupBox2.Controls.Add(Me.gb19)
    Me.GroupBox2.Controls.Add(Me.gb18)
    Me.GroupBox2.Controls.Add(Me.gb17)
    Me.GroupBox2.Controls.Add(Me.gb16)
    Me.GroupBox2.Controls.Add(Me.gb15)
    Me.GroupBox2.Controls.Add(Me.gb21)
    Me.GroupBox2.Controls.Add(Me.gb27)
    Me.GroupBox2.Controls.Add(Me.gb26)
    Me.GroupBox2.Controls.Add(Me.gb25)
    Me.GroupBox2.Controls.Add(Me.gb24)
    Me.GroupBox2.Controls.Add(Me.gb23)
    Me.GroupBox2.Controls.Add(Me.gb22)
    Me.GroupBox2.Controls.Add(Me.gb28)
    Me.GroupBox2.Controls.Add(Me.gb34)
    Me.GroupBox2.Controls.Add(Me.gb33)
    Me.GroupBox2.Controls.Add(Me.gb32)
    Me.GroupBox2.Controls.Add(Me.gb31)
    Me.GroupBox2.Controls.Add(Me.gb30)
    Me.GroupBox2.Controls.Add(Me.gb29)
    Me.GroupBox2.Controls.Add(Me.gb35)
    Me.GroupBox2.Controls.Add(Me.gb37)
    Me.GroupBox2.Controls.Add(Me.gb36)
    Me.GroupBox2.Location = New System.Drawing.Point(24, 40)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(771, 500)
    Me.GroupBox2.TabIndex = 203
    Me.GroupBox2.TabStop = False
    '
    'gb37
    '
    Me.gb37.BackColor = System.Drawing.Color.Transparent
    Me.gb37.Controls.Add(Me.ckH37)
    Me.gb37.Controls.Add(Me.tx37)
    Me.gb37.Controls.Add(Me.txtDS37)
    Me.gb37.Controls.Add(Me.txtDB37)
    Me.gb37.Location = New System.Drawing.Point(111, 419)
    Me.gb37.Name = "gb37"
    Me.gb37.Size = New System.Drawing.Size(100, 83)
    Me.gb37.TabIndex = 37
    Me.gb37.TabStop = False
    '
    'ckH37
    '
    Me.ckH37.Location = New System.Drawing.Point(83, 63)
    Me.ckH37.Name = "ckH37"
    Me.ckH37.Size = New System.Drawing.Size(16, 16)
    Me.ckH37.TabIndex = 231
    Me.ckH37.TabStop = False
    '
    'tx37
    '
    Me.tx37.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx37.Location = New System.Drawing.Point(3, 12)
    Me.tx37.Name = "tx37"
    Me.tx37.Size = New System.Drawing.Size(77, 20)
    Me.tx37.TabIndex = 230
    Me.tx37.TabStop = False
    Me.tx37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS37
    '
    Me.txtDS37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS37.Location = New System.Drawing.Point(3, 35)
    Me.txtDS37.Name = "txtDS37"
    Me.txtDS37.Size = New System.Drawing.Size(77, 20)
    Me.txtDS37.TabIndex = 227
    Me.txtDS37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB37
    '
    Me.txtDB37.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB37.Location = New System.Drawing.Point(3, 57)
    Me.txtDB37.Name = "txtDB37"
    Me.txtDB37.Size = New System.Drawing.Size(77, 20)
    Me.txtDB37.TabIndex = 229
    Me.txtDB37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb36
    '
    Me.gb36.BackColor = System.Drawing.Color.MistyRose
    Me.gb36.Controls.Add(Me.ckH36)
    Me.gb36.Controls.Add(Me.tx36)
    Me.gb36.Controls.Add(Me.txtDS36)
    Me.gb36.Controls.Add(Me.txtDB36)
    Me.gb36.Location = New System.Drawing.Point(8, 419)
    Me.gb36.Name = "gb36"
    Me.gb36.Size = New System.Drawing.Size(100, 83)
    Me.gb36.TabIndex = 36
    Me.gb36.TabStop = False
    '
    'ckH36
    '
    Me.ckH36.Location = New System.Drawing.Point(82, 63)
    Me.ckH36.Name = "ckH36"
    Me.ckH36.Size = New System.Drawing.Size(16, 16)
    Me.ckH36.TabIndex = 231
    Me.ckH36.TabStop = False
    '
    'tx36
    '
    Me.tx36.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx36.Location = New System.Drawing.Point(3, 12)
    Me.tx36.Name = "tx36"
    Me.tx36.Size = New System.Drawing.Size(77, 20)
    Me.tx36.TabIndex = 230
    Me.tx36.TabStop = False
    Me.tx36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS36
    '
    Me.txtDS36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS36.Location = New System.Drawing.Point(3, 35)
    Me.txtDS36.Name = "txtDS36"
    Me.txtDS36.Size = New System.Drawing.Size(77, 20)
    Me.txtDS36.TabIndex = 227
    Me.txtDS36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB36
    '
    Me.txtDB36.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB36.Location = New System.Drawing.Point(3, 57)
    Me.txtDB36.Name = "txtDB36"
    Me.txtDB36.Size = New System.Drawing.Size(77, 20)
    Me.txtDB36.TabIndex = 229
    Me.txtDB36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb34
    '
    Me.gb34.BackColor = System.Drawing.Color.Transparent
    Me.gb34.Controls.Add(Me.ckH34)
    Me.gb34.Controls.Add(Me.tx34)
    Me.gb34.Controls.Add(Me.txtDS34)
    Me.gb34.Controls.Add(Me.txtDB34)
    Me.gb34.Location = New System.Drawing.Point(526, 340)
    Me.gb34.Name = "gb34"
    Me.gb34.Size = New System.Drawing.Size(100, 83)
    Me.gb34.TabIndex = 34
    Me.gb34.TabStop = False
    '
    'ckH34
    '
    Me.ckH34.Location = New System.Drawing.Point(82, 64)
    Me.ckH34.Name = "ckH34"
    Me.ckH34.Size = New System.Drawing.Size(16, 16)
    Me.ckH34.TabIndex = 231
    Me.ckH34.TabStop = False
    '
    'tx34
    '
    Me.tx34.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx34.Location = New System.Drawing.Point(3, 12)
    Me.tx34.Name = "tx34"
    Me.tx34.Size = New System.Drawing.Size(77, 20)
    Me.tx34.TabIndex = 230
    Me.tx34.TabStop = False
    Me.tx34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS34
    '
    Me.txtDS34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS34.Location = New System.Drawing.Point(3, 35)
    Me.txtDS34.Name = "txtDS34"
    Me.txtDS34.Size = New System.Drawing.Size(77, 20)
    Me.txtDS34.TabIndex = 227
    Me.txtDS34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB34
    '
    Me.txtDB34.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB34.Location = New System.Drawing.Point(3, 58)
    Me.txtDB34.Name = "txtDB34"
    Me.txtDB34.Size = New System.Drawing.Size(77, 20)
    Me.txtDB34.TabIndex = 229
    Me.txtDB34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb33
    '
    Me.gb33.BackColor = System.Drawing.Color.Transparent
    Me.gb33.Controls.Add(Me.ckH33)
    Me.gb33.Controls.Add(Me.tx33)
    Me.gb33.Controls.Add(Me.txtDS33)
    Me.gb33.Controls.Add(Me.txtDB33)
    Me.gb33.Location = New System.Drawing.Point(422, 340)
    Me.gb33.Name = "gb33"
    Me.gb33.Size = New System.Drawing.Size(100, 83)
    Me.gb33.TabIndex = 33
    Me.gb33.TabStop = False
    '
    'ckH33
    '
    Me.ckH33.Location = New System.Drawing.Point(82, 64)
    Me.ckH33.Name = "ckH33"
    Me.ckH33.Size = New System.Drawing.Size(16, 16)
    Me.ckH33.TabIndex = 231
    Me.ckH33.TabStop = False
    '
    'tx33
    '
    Me.tx33.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx33.Location = New System.Drawing.Point(3, 12)
    Me.tx33.Name = "tx33"
    Me.tx33.Size = New System.Drawing.Size(77, 20)
    Me.tx33.TabIndex = 230
    Me.tx33.TabStop = False
    Me.tx33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS33
    '
    Me.txtDS33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS33.Location = New System.Drawing.Point(3, 35)
    Me.txtDS33.Name = "txtDS33"
    Me.txtDS33.Size = New System.Drawing.Size(77, 20)
    Me.txtDS33.TabIndex = 227
    Me.txtDS33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB33
    '
    Me.txtDB33.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB33.Location = New System.Drawing.Point(3, 58)
    Me.txtDB33.Name = "txtDB33"
    Me.txtDB33.Size = New System.Drawing.Size(77, 20)
    Me.txtDB33.TabIndex = 229
    Me.txtDB33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb32
    '
    Me.gb32.BackColor = System.Drawing.Color.Transparent
    Me.gb32.Controls.Add(Me.ckH32)
    Me.gb32.Controls.Add(Me.tx32)
    Me.gb32.Controls.Add(Me.txtDS32)
    Me.gb32.Controls.Add(Me.txtDB32)
    Me.gb32.Location = New System.Drawing.Point(318, 340)
    Me.gb32.Name = "gb32"
    Me.gb32.Size = New System.Drawing.Size(100, 83)
    Me.gb32.TabIndex = 32
    Me.gb32.TabStop = False
    '
    'ckH32
    '
    Me.ckH32.Location = New System.Drawing.Point(82, 64)
    Me.ckH32.Name = "ckH32"
    Me.ckH32.Size = New System.Drawing.Size(16, 16)
    Me.ckH32.TabIndex = 231
    Me.ckH32.TabStop = False
    '
    'tx32
    '
    Me.tx32.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx32.Location = New System.Drawing.Point(3, 12)
    Me.tx32.Name = "tx32"
    Me.tx32.Size = New System.Drawing.Size(77, 20)
    Me.tx32.TabIndex = 230
    Me.tx32.TabStop = False
    Me.tx32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS32
    '
    Me.txtDS32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS32.Location = New System.Drawing.Point(3, 35)
    Me.txtDS32.Name = "txtDS32"
    Me.txtDS32.Size = New System.Drawing.Size(77, 20)
    Me.txtDS32.TabIndex = 227
    Me.txtDS32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB32
    '
    Me.txtDB32.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB32.Location = New System.Drawing.Point(3, 58)
    Me.txtDB32.Name = "txtDB32"
    Me.txtDB32.Size = New System.Drawing.Size(77, 20)
    Me.txtDB32.TabIndex = 229
    Me.txtDB32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb31
    '
    Me.gb31.BackColor = System.Drawing.Color.Transparent
    Me.gb31.Controls.Add(Me.ckH31)
    Me.gb31.Controls.Add(Me.tx31)
    Me.gb31.Controls.Add(Me.txtDS31)
    Me.gb31.Controls.Add(Me.txtDB31)
    Me.gb31.Location = New System.Drawing.Point(214, 340)
    Me.gb31.Name = "gb31"
    Me.gb31.Size = New System.Drawing.Size(100, 83)
    Me.gb31.TabIndex = 31
    Me.gb31.TabStop = False
    '
    'ckH31
    '
    Me.ckH31.Location = New System.Drawing.Point(83, 64)
    Me.ckH31.Name = "ckH31"
    Me.ckH31.Size = New System.Drawing.Size(16, 16)
    Me.ckH31.TabIndex = 231
    Me.ckH31.TabStop = False
    '
    'tx31
    '
    Me.tx31.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx31.Location = New System.Drawing.Point(3, 12)
    Me.tx31.Name = "tx31"
    Me.tx31.Size = New System.Drawing.Size(77, 20)
    Me.tx31.TabIndex = 230
    Me.tx31.TabStop = False
    Me.tx31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS31
    '
    Me.txtDS31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS31.Location = New System.Drawing.Point(3, 35)
    Me.txtDS31.Name = "txtDS31"
    Me.txtDS31.Size = New System.Drawing.Size(77, 20)
    Me.txtDS31.TabIndex = 227
    Me.txtDS31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB31
    '
    Me.txtDB31.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB31.Location = New System.Drawing.Point(3, 58)
    Me.txtDB31.Name = "txtDB31"
    Me.txtDB31.Size = New System.Drawing.Size(77, 20)
    Me.txtDB31.TabIndex = 229
    Me.txtDB31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb30
    '
    Me.gb30.BackColor = System.Drawing.Color.Transparent
    Me.gb30.Controls.Add(Me.ckH30)
    Me.gb30.Controls.Add(Me.tx30)
    Me.gb30.Controls.Add(Me.txtDS30)
    Me.gb30.Controls.Add(Me.txtDB30)
    Me.gb30.Location = New System.Drawing.Point(111, 340)
    Me.gb30.Name = "gb30"
    Me.gb30.Size = New System.Drawing.Size(100, 83)
    Me.gb30.TabIndex = 30
    Me.gb30.TabStop = False
    '
    'ckH30
    '
    Me.ckH30.Location = New System.Drawing.Point(83, 64)
    Me.ckH30.Name = "ckH30"
    Me.ckH30.Size = New System.Drawing.Size(16, 16)
    Me.ckH30.TabIndex = 231
    Me.ckH30.TabStop = False
    '
    'tx30
    '
    Me.tx30.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx30.Location = New System.Drawing.Point(3, 12)
    Me.tx30.Name = "tx30"
    Me.tx30.Size = New System.Drawing.Size(77, 20)
    Me.tx30.TabIndex = 230
    Me.tx30.TabStop = False
    Me.tx30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS30
    '
    Me.txtDS30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS30.Location = New System.Drawing.Point(3, 35)
    Me.txtDS30.Name = "txtDS30"
    Me.txtDS30.Size = New System.Drawing.Size(77, 20)
    Me.txtDS30.TabIndex = 227
    Me.txtDS30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB30
    '
    Me.txtDB30.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB30.Location = New System.Drawing.Point(3, 58)
    Me.txtDB30.Name = "txtDB30"
    Me.txtDB30.Size = New System.Drawing.Size(77, 20)
    Me.txtDB30.TabIndex = 229
    Me.txtDB30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb29
    '
    Me.gb29.BackColor = System.Drawing.Color.MistyRose
    Me.gb29.Controls.Add(Me.ckH29)
    Me.gb29.Controls.Add(Me.tx29)
    Me.gb29.Controls.Add(Me.txtDS29)
    Me.gb29.Controls.Add(Me.txtDB29)
    Me.gb29.Location = New System.Drawing.Point(8, 340)
    Me.gb29.Name = "gb29"
    Me.gb29.Size = New System.Drawing.Size(100, 83)
    Me.gb29.TabIndex = 29
    Me.gb29.TabStop = False
    '
    'ckH29
    '
    Me.ckH29.Location = New System.Drawing.Point(82, 64)
    Me.ckH29.Name = "ckH29"
    Me.ckH29.Size = New System.Drawing.Size(16, 16)
    Me.ckH29.TabIndex = 231
    Me.ckH29.TabStop = False
    '
    'tx29
    '
    Me.tx29.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx29.Location = New System.Drawing.Point(3, 12)
    Me.tx29.Name = "tx29"
    Me.tx29.Size = New System.Drawing.Size(77, 20)
    Me.tx29.TabIndex = 230
    Me.tx29.TabStop = False
    Me.tx29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS29
    '
    Me.txtDS29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS29.Location = New System.Drawing.Point(3, 35)
    Me.txtDS29.Name = "txtDS29"
    Me.txtDS29.Size = New System.Drawing.Size(77, 20)
    Me.txtDS29.TabIndex = 227
    Me.txtDS29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB29
    '
    Me.txtDB29.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB29.Location = New System.Drawing.Point(3, 58)
    Me.txtDB29.Name = "txtDB29"
    Me.txtDB29.Size = New System.Drawing.Size(77, 20)
    Me.txtDB29.TabIndex = 229
    Me.txtDB29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb35
    '
    Me.gb35.BackColor = System.Drawing.Color.Transparent
    Me.gb35.Controls.Add(Me.ckH35)
    Me.gb35.Controls.Add(Me.tx35)
    Me.gb35.Controls.Add(Me.txtDS35)
    Me.gb35.Controls.Add(Me.txtDB35)
    Me.gb35.Location = New System.Drawing.Point(630, 340)
    Me.gb35.Name = "gb35"
    Me.gb35.Size = New System.Drawing.Size(100, 83)
    Me.gb35.TabIndex = 35
    Me.gb35.TabStop = False
    '
    'ckH35
    '
    Me.ckH35.Location = New System.Drawing.Point(82, 64)
    Me.ckH35.Name = "ckH35"
    Me.ckH35.Size = New System.Drawing.Size(16, 16)
    Me.ckH35.TabIndex = 231
    Me.ckH35.TabStop = False
    '
    'tx35
    '
    Me.tx35.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx35.Location = New System.Drawing.Point(3, 12)
    Me.tx35.Name = "tx35"
    Me.tx35.Size = New System.Drawing.Size(77, 20)
    Me.tx35.TabIndex = 230
    Me.tx35.TabStop = False
    Me.tx35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS35
    '
    Me.txtDS35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS35.Location = New System.Drawing.Point(3, 35)
    Me.txtDS35.Name = "txtDS35"
    Me.txtDS35.Size = New System.Drawing.Size(77, 20)
    Me.txtDS35.TabIndex = 227
    Me.txtDS35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB35
    '
    Me.txtDB35.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB35.Location = New System.Drawing.Point(3, 58)
    Me.txtDB35.Name = "txtDB35"
    Me.txtDB35.Size = New System.Drawing.Size(77, 20)
    Me.txtDB35.TabIndex = 229
    Me.txtDB35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb27
    '
    Me.gb27.BackColor = System.Drawing.Color.Transparent
    Me.gb27.Controls.Add(Me.ckH27)
    Me.gb27.Controls.Add(Me.tx27)
    Me.gb27.Controls.Add(Me.txtDS27)
    Me.gb27.Controls.Add(Me.txtDB27)
    Me.gb27.Location = New System.Drawing.Point(526, 260)
    Me.gb27.Name = "gb27"
    Me.gb27.Size = New System.Drawing.Size(100, 83)
    Me.gb27.TabIndex = 27
    Me.gb27.TabStop = False
    '
    'ckH27
    '
    Me.ckH27.Location = New System.Drawing.Point(82, 63)
    Me.ckH27.Name = "ckH27"
    Me.ckH27.Size = New System.Drawing.Size(16, 16)
    Me.ckH27.TabIndex = 231
    Me.ckH27.TabStop = False
    '
    'tx27
    '
    Me.tx27.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx27.Location = New System.Drawing.Point(3, 12)
    Me.tx27.Name = "tx27"
    Me.tx27.Size = New System.Drawing.Size(77, 20)
    Me.tx27.TabIndex = 230
    Me.tx27.TabStop = False
    Me.tx27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS27
    '
    Me.txtDS27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS27.Location = New System.Drawing.Point(3, 35)
    Me.txtDS27.Name = "txtDS27"
    Me.txtDS27.Size = New System.Drawing.Size(77, 20)
    Me.txtDS27.TabIndex = 227
    Me.txtDS27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB27
    '
    Me.txtDB27.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB27.Location = New System.Drawing.Point(3, 57)
    Me.txtDB27.Name = "txtDB27"
    Me.txtDB27.Size = New System.Drawing.Size(77, 20)
    Me.txtDB27.TabIndex = 229
    Me.txtDB27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb26
    '
    Me.gb26.BackColor = System.Drawing.Color.Transparent
    Me.gb26.Controls.Add(Me.ckH26)
    Me.gb26.Controls.Add(Me.tx26)
    Me.gb26.Controls.Add(Me.txtDS26)
    Me.gb26.Controls.Add(Me.txtDB26)
    Me.gb26.Location = New System.Drawing.Point(422, 260)
    Me.gb26.Name = "gb26"
    Me.gb26.Size = New System.Drawing.Size(100, 83)
    Me.gb26.TabIndex = 26
    Me.gb26.TabStop = False
    '
    'ckH26
    '
    Me.ckH26.Location = New System.Drawing.Point(82, 63)
    Me.ckH26.Name = "ckH26"
    Me.ckH26.Size = New System.Drawing.Size(16, 16)
    Me.ckH26.TabIndex = 231
    Me.ckH26.TabStop = False
    '
    'tx26
    '
    Me.tx26.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx26.Location = New System.Drawing.Point(3, 12)
    Me.tx26.Name = "tx26"
    Me.tx26.Size = New System.Drawing.Size(77, 20)
    Me.tx26.TabIndex = 230
    Me.tx26.TabStop = False
    Me.tx26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS26
    '
    Me.txtDS26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS26.Location = New System.Drawing.Point(3, 35)
    Me.txtDS26.Name = "txtDS26"
    Me.txtDS26.Size = New System.Drawing.Size(77, 20)
    Me.txtDS26.TabIndex = 227
    Me.txtDS26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB26
    '
    Me.txtDB26.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB26.Location = New System.Drawing.Point(3, 57)
    Me.txtDB26.Name = "txtDB26"
    Me.txtDB26.Size = New System.Drawing.Size(77, 20)
    Me.txtDB26.TabIndex = 229
    Me.txtDB26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb25
    '
    Me.gb25.BackColor = System.Drawing.Color.Transparent
    Me.gb25.Controls.Add(Me.ckH25)
    Me.gb25.Controls.Add(Me.tx25)
    Me.gb25.Controls.Add(Me.txtDS25)
    Me.gb25.Controls.Add(Me.txtDB25)
    Me.gb25.Location = New System.Drawing.Point(318, 260)
    Me.gb25.Name = "gb25"
    Me.gb25.Size = New System.Drawing.Size(100, 83)
    Me.gb25.TabIndex = 25
    Me.gb25.TabStop = False
    '
    'ckH25
    '
    Me.ckH25.Location = New System.Drawing.Point(82, 63)
    Me.ckH25.Name = "ckH25"
    Me.ckH25.Size = New System.Drawing.Size(16, 16)
    Me.ckH25.TabIndex = 231
    Me.ckH25.TabStop = False
    '
    'tx25
    '
    Me.tx25.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx25.Location = New System.Drawing.Point(3, 12)
    Me.tx25.Name = "tx25"
    Me.tx25.Size = New System.Drawing.Size(77, 20)
    Me.tx25.TabIndex = 230
    Me.tx25.TabStop = False
    Me.tx25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS25
    '
    Me.txtDS25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS25.Location = New System.Drawing.Point(3, 35)
    Me.txtDS25.Name = "txtDS25"
    Me.txtDS25.Size = New System.Drawing.Size(77, 20)
    Me.txtDS25.TabIndex = 227
    Me.txtDS25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB25
    '
    Me.txtDB25.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB25.Location = New System.Drawing.Point(3, 57)
    Me.txtDB25.Name = "txtDB25"
    Me.txtDB25.Size = New System.Drawing.Size(77, 20)
    Me.txtDB25.TabIndex = 229
    Me.txtDB25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb24
    '
    Me.gb24.BackColor = System.Drawing.Color.Transparent
    Me.gb24.Controls.Add(Me.ckH24)
    Me.gb24.Controls.Add(Me.tx24)
    Me.gb24.Controls.Add(Me.txtDS24)
    Me.gb24.Controls.Add(Me.txtDB24)
    Me.gb24.Location = New System.Drawing.Point(214, 260)
    Me.gb24.Name = "gb24"
    Me.gb24.Size = New System.Drawing.Size(100, 83)
    Me.gb24.TabIndex = 24
    Me.gb24.TabStop = False
    '
    'ckH24
    '
    Me.ckH24.Location = New System.Drawing.Point(83, 63)
    Me.ckH24.Name = "ckH24"
    Me.ckH24.Size = New System.Drawing.Size(16, 16)
    Me.ckH24.TabIndex = 231
    Me.ckH24.TabStop = False
    '
    'tx24
    '
    Me.tx24.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx24.Location = New System.Drawing.Point(3, 12)
    Me.tx24.Name = "tx24"
    Me.tx24.Size = New System.Drawing.Size(77, 20)
    Me.tx24.TabIndex = 230
    Me.tx24.TabStop = False
    Me.tx24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS24
    '
    Me.txtDS24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS24.Location = New System.Drawing.Point(3, 35)
    Me.txtDS24.Name = "txtDS24"
    Me.txtDS24.Size = New System.Drawing.Size(77, 20)
    Me.txtDS24.TabIndex = 227
    Me.txtDS24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB24
    '
    Me.txtDB24.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB24.Location = New System.Drawing.Point(3, 57)
    Me.txtDB24.Name = "txtDB24"
    Me.txtDB24.Size = New System.Drawing.Size(77, 20)
    Me.txtDB24.TabIndex = 229
    Me.txtDB24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb23
    '
    Me.gb23.BackColor = System.Drawing.Color.Transparent
    Me.gb23.Controls.Add(Me.ckH23)
    Me.gb23.Controls.Add(Me.tx23)
    Me.gb23.Controls.Add(Me.txtDS23)
    Me.gb23.Controls.Add(Me.txtDB23)
    Me.gb23.Location = New System.Drawing.Point(111, 260)
    Me.gb23.Name = "gb23"
    Me.gb23.Size = New System.Drawing.Size(100, 83)
    Me.gb23.TabIndex = 23
    Me.gb23.TabStop = False
    '
    'ckH23
    '
    Me.ckH23.Location = New System.Drawing.Point(83, 63)
    Me.ckH23.Name = "ckH23"
    Me.ckH23.Size = New System.Drawing.Size(16, 16)
    Me.ckH23.TabIndex = 231
    Me.ckH23.TabStop = False
    '
    'tx23
    '
    Me.tx23.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx23.Location = New System.Drawing.Point(3, 12)
    Me.tx23.Name = "tx23"
    Me.tx23.Size = New System.Drawing.Size(77, 20)
    Me.tx23.TabIndex = 230
    Me.tx23.TabStop = False
    Me.tx23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS23
    '
    Me.txtDS23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS23.Location = New System.Drawing.Point(3, 35)
    Me.txtDS23.Name = "txtDS23"
    Me.txtDS23.Size = New System.Drawing.Size(77, 20)
    Me.txtDS23.TabIndex = 227
    Me.txtDS23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB23
    '
    Me.txtDB23.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB23.Location = New System.Drawing.Point(3, 57)
    Me.txtDB23.Name = "txtDB23"
    Me.txtDB23.Size = New System.Drawing.Size(77, 20)
    Me.txtDB23.TabIndex = 229
    Me.txtDB23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb22
    '
    Me.gb22.BackColor = System.Drawing.Color.MistyRose
    Me.gb22.Controls.Add(Me.ckH22)
    Me.gb22.Controls.Add(Me.tx22)
    Me.gb22.Controls.Add(Me.txtDS22)
    Me.gb22.Controls.Add(Me.txtDB22)
    Me.gb22.Location = New System.Drawing.Point(8, 260)
    Me.gb22.Name = "gb22"
    Me.gb22.Size = New System.Drawing.Size(100, 83)
    Me.gb22.TabIndex = 22
    Me.gb22.TabStop = False
    '
    'ckH22
    '
    Me.ckH22.Location = New System.Drawing.Point(82, 63)
    Me.ckH22.Name = "ckH22"
    Me.ckH22.Size = New System.Drawing.Size(16, 16)
    Me.ckH22.TabIndex = 231
    Me.ckH22.TabStop = False
    '
    'tx22
    '
    Me.tx22.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx22.Location = New System.Drawing.Point(3, 12)
    Me.tx22.Name = "tx22"
    Me.tx22.Size = New System.Drawing.Size(77, 20)
    Me.tx22.TabIndex = 230
    Me.tx22.TabStop = False
    Me.tx22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS22
    '
    Me.txtDS22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS22.Location = New System.Drawing.Point(3, 35)
    Me.txtDS22.Name = "txtDS22"
    Me.txtDS22.Size = New System.Drawing.Size(77, 20)
    Me.txtDS22.TabIndex = 227
    Me.txtDS22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB22
    '
    Me.txtDB22.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB22.Location = New System.Drawing.Point(3, 57)
    Me.txtDB22.Name = "txtDB22"
    Me.txtDB22.Size = New System.Drawing.Size(77, 20)
    Me.txtDB22.TabIndex = 229
    Me.txtDB22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb28
    '
    Me.gb28.BackColor = System.Drawing.Color.Transparent
    Me.gb28.Controls.Add(Me.ckH28)
    Me.gb28.Controls.Add(Me.tx28)
    Me.gb28.Controls.Add(Me.txtDS28)
    Me.gb28.Controls.Add(Me.txtDB28)
    Me.gb28.Location = New System.Drawing.Point(630, 260)
    Me.gb28.Name = "gb28"
    Me.gb28.Size = New System.Drawing.Size(100, 83)
    Me.gb28.TabIndex = 28
    Me.gb28.TabStop = False
    '
    'ckH28
    '
    Me.ckH28.Location = New System.Drawing.Point(82, 63)
    Me.ckH28.Name = "ckH28"
    Me.ckH28.Size = New System.Drawing.Size(16, 16)
    Me.ckH28.TabIndex = 231
    Me.ckH28.TabStop = False
    '
    'tx28
    '
    Me.tx28.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx28.Location = New System.Drawing.Point(3, 12)
    Me.tx28.Name = "tx28"
    Me.tx28.Size = New System.Drawing.Size(77, 20)
    Me.tx28.TabIndex = 230
    Me.tx28.TabStop = False
    Me.tx28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS28
    '
    Me.txtDS28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS28.Location = New System.Drawing.Point(3, 35)
    Me.txtDS28.Name = "txtDS28"
    Me.txtDS28.Size = New System.Drawing.Size(77, 20)
    Me.txtDS28.TabIndex = 227
    Me.txtDS28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB28
    '
    Me.txtDB28.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB28.Location = New System.Drawing.Point(3, 57)
    Me.txtDB28.Name = "txtDB28"
    Me.txtDB28.Size = New System.Drawing.Size(77, 20)
    Me.txtDB28.TabIndex = 229
    Me.txtDB28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb20
    '
    Me.gb20.BackColor = System.Drawing.Color.Transparent
    Me.gb20.Controls.Add(Me.ckH20)
    Me.gb20.Controls.Add(Me.tx20)
    Me.gb20.Controls.Add(Me.txtDS20)
    Me.gb20.Controls.Add(Me.txtDB20)
    Me.gb20.Location = New System.Drawing.Point(526, 180)
    Me.gb20.Name = "gb20"
    Me.gb20.Size = New System.Drawing.Size(100, 83)
    Me.gb20.TabIndex = 20
    Me.gb20.TabStop = False
    '
    'ckH20
    '
    Me.ckH20.Location = New System.Drawing.Point(82, 64)
    Me.ckH20.Name = "ckH20"
    Me.ckH20.Size = New System.Drawing.Size(16, 16)
    Me.ckH20.TabIndex = 231
    Me.ckH20.TabStop = False
    '
    'tx20
    '
    Me.tx20.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx20.Location = New System.Drawing.Point(3, 12)
    Me.tx20.Name = "tx20"
    Me.tx20.Size = New System.Drawing.Size(77, 20)
    Me.tx20.TabIndex = 230
    Me.tx20.TabStop = False
    Me.tx20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS20
    '
    Me.txtDS20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS20.Location = New System.Drawing.Point(3, 35)
    Me.txtDS20.Name = "txtDS20"
    Me.txtDS20.Size = New System.Drawing.Size(77, 20)
    Me.txtDS20.TabIndex = 227
    Me.txtDS20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB20
    '
    Me.txtDB20.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB20.Location = New System.Drawing.Point(3, 58)
    Me.txtDB20.Name = "txtDB20"
    Me.txtDB20.Size = New System.Drawing.Size(77, 20)
    Me.txtDB20.TabIndex = 229
    Me.txtDB20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb19
    '
    Me.gb19.BackColor = System.Drawing.Color.Transparent
    Me.gb19.Controls.Add(Me.ckH19)
    Me.gb19.Controls.Add(Me.tx19)
    Me.gb19.Controls.Add(Me.txtDS19)
    Me.gb19.Controls.Add(Me.txtDB19)
    Me.gb19.Location = New System.Drawing.Point(422, 180)
    Me.gb19.Name = "gb19"
    Me.gb19.Size = New System.Drawing.Size(100, 83)
    Me.gb19.TabIndex = 19
    Me.gb19.TabStop = False
    '
    'ckH19
    '
    Me.ckH19.Location = New System.Drawing.Point(82, 64)
    Me.ckH19.Name = "ckH19"
    Me.ckH19.Size = New System.Drawing.Size(16, 16)
    Me.ckH19.TabIndex = 231
    Me.ckH19.TabStop = False
    '
    'tx19
    '
    Me.tx19.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx19.Location = New System.Drawing.Point(3, 12)
    Me.tx19.Name = "tx19"
    Me.tx19.Size = New System.Drawing.Size(77, 20)
    Me.tx19.TabIndex = 230
    Me.tx19.TabStop = False
    Me.tx19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS19
    '
    Me.txtDS19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS19.Location = New System.Drawing.Point(3, 35)
    Me.txtDS19.Name = "txtDS19"
    Me.txtDS19.Size = New System.Drawing.Size(77, 20)
    Me.txtDS19.TabIndex = 227
    Me.txtDS19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB19
    '
    Me.txtDB19.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB19.Location = New System.Drawing.Point(3, 58)
    Me.txtDB19.Name = "txtDB19"
    Me.txtDB19.Size = New System.Drawing.Size(77, 20)
    Me.txtDB19.TabIndex = 229
    Me.txtDB19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb18
    '
    Me.gb18.BackColor = System.Drawing.Color.Transparent
    Me.gb18.Controls.Add(Me.ckH18)
    Me.gb18.Controls.Add(Me.tx18)
    Me.gb18.Controls.Add(Me.txtDS18)
    Me.gb18.Controls.Add(Me.txtDB18)
    Me.gb18.Location = New System.Drawing.Point(318, 180)
    Me.gb18.Name = "gb18"
    Me.gb18.Size = New System.Drawing.Size(100, 83)
    Me.gb18.TabIndex = 18
    Me.gb18.TabStop = False
    '
    'ckH18
    '
    Me.ckH18.Location = New System.Drawing.Point(82, 64)
    Me.ckH18.Name = "ckH18"
    Me.ckH18.Size = New System.Drawing.Size(16, 16)
    Me.ckH18.TabIndex = 231
    Me.ckH18.TabStop = False
    '
    'tx18
    '
    Me.tx18.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx18.Location = New System.Drawing.Point(3, 12)
    Me.tx18.Name = "tx18"
    Me.tx18.Size = New System.Drawing.Size(77, 20)
    Me.tx18.TabIndex = 230
    Me.tx18.TabStop = False
    Me.tx18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS18
    '
    Me.txtDS18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS18.Location = New System.Drawing.Point(3, 35)
    Me.txtDS18.Name = "txtDS18"
    Me.txtDS18.Size = New System.Drawing.Size(77, 20)
    Me.txtDS18.TabIndex = 227
    Me.txtDS18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB18
    '
    Me.txtDB18.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB18.Location = New System.Drawing.Point(3, 58)
    Me.txtDB18.Name = "txtDB18"
    Me.txtDB18.Size = New System.Drawing.Size(77, 20)
    Me.txtDB18.TabIndex = 229
    Me.txtDB18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb17
    '
    Me.gb17.BackColor = System.Drawing.Color.Transparent
    Me.gb17.Controls.Add(Me.ckH17)
    Me.gb17.Controls.Add(Me.tx17)
    Me.gb17.Controls.Add(Me.txtDS17)
    Me.gb17.Controls.Add(Me.txtDB17)
    Me.gb17.Location = New System.Drawing.Point(214, 180)
    Me.gb17.Name = "gb17"
    Me.gb17.Size = New System.Drawing.Size(100, 83)
    Me.gb17.TabIndex = 17
    Me.gb17.TabStop = False
    '
    'ckH17
    '
    Me.ckH17.Location = New System.Drawing.Point(83, 64)
    Me.ckH17.Name = "ckH17"
    Me.ckH17.Size = New System.Drawing.Size(16, 16)
    Me.ckH17.TabIndex = 231
    Me.ckH17.TabStop = False
    '
    'tx17
    '
    Me.tx17.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx17.Location = New System.Drawing.Point(3, 12)
    Me.tx17.Name = "tx17"
    Me.tx17.Size = New System.Drawing.Size(77, 20)
    Me.tx17.TabIndex = 230
    Me.tx17.TabStop = False
    Me.tx17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS17
    '
    Me.txtDS17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS17.Location = New System.Drawing.Point(3, 35)
    Me.txtDS17.Name = "txtDS17"
    Me.txtDS17.Size = New System.Drawing.Size(77, 20)
    Me.txtDS17.TabIndex = 227
    Me.txtDS17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB17
    '
    Me.txtDB17.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB17.Location = New System.Drawing.Point(3, 58)
    Me.txtDB17.Name = "txtDB17"
    Me.txtDB17.Size = New System.Drawing.Size(77, 20)
    Me.txtDB17.TabIndex = 229
    Me.txtDB17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb16
    '
    Me.gb16.BackColor = System.Drawing.Color.Transparent
    Me.gb16.Controls.Add(Me.ckH16)
    Me.gb16.Controls.Add(Me.tx16)
    Me.gb16.Controls.Add(Me.txtDS16)
    Me.gb16.Controls.Add(Me.txtDB16)
    Me.gb16.Location = New System.Drawing.Point(111, 180)
    Me.gb16.Name = "gb16"
    Me.gb16.Size = New System.Drawing.Size(100, 83)
    Me.gb16.TabIndex = 16
    Me.gb16.TabStop = False
    '
    'ckH16
    '
    Me.ckH16.Location = New System.Drawing.Point(83, 64)
    Me.ckH16.Name = "ckH16"
    Me.ckH16.Size = New System.Drawing.Size(16, 16)
    Me.ckH16.TabIndex = 231
    Me.ckH16.TabStop = False
    '
    'tx16
    '
    Me.tx16.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx16.Location = New System.Drawing.Point(3, 12)
    Me.tx16.Name = "tx16"
    Me.tx16.Size = New System.Drawing.Size(77, 20)
    Me.tx16.TabIndex = 230
    Me.tx16.TabStop = False
    Me.tx16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS16
    '
    Me.txtDS16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS16.Location = New System.Drawing.Point(3, 35)
    Me.txtDS16.Name = "txtDS16"
    Me.txtDS16.Size = New System.Drawing.Size(77, 20)
    Me.txtDS16.TabIndex = 227
    Me.txtDS16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB16
    '
    Me.txtDB16.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB16.Location = New System.Drawing.Point(3, 58)
    Me.txtDB16.Name = "txtDB16"
    Me.txtDB16.Size = New System.Drawing.Size(77, 20)
    Me.txtDB16.TabIndex = 229
    Me.txtDB16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb15
    '
    Me.gb15.BackColor = System.Drawing.Color.MistyRose
    Me.gb15.Controls.Add(Me.ckH15)
    Me.gb15.Controls.Add(Me.tx15)
    Me.gb15.Controls.Add(Me.txtDS15)
    Me.gb15.Controls.Add(Me.txtDB15)
    Me.gb15.Location = New System.Drawing.Point(8, 180)
    Me.gb15.Name = "gb15"
    Me.gb15.Size = New System.Drawing.Size(100, 83)
    Me.gb15.TabIndex = 15
    Me.gb15.TabStop = False
    '
    'ckH15
    '
    Me.ckH15.Location = New System.Drawing.Point(82, 64)
    Me.ckH15.Name = "ckH15"
    Me.ckH15.Size = New System.Drawing.Size(16, 16)
    Me.ckH15.TabIndex = 231
    Me.ckH15.TabStop = False
    '
    'tx15
    '
    Me.tx15.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx15.Location = New System.Drawing.Point(3, 12)
    Me.tx15.Name = "tx15"
    Me.tx15.Size = New System.Drawing.Size(77, 20)
    Me.tx15.TabIndex = 230
    Me.tx15.TabStop = False
    Me.tx15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS15
    '
    Me.txtDS15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS15.Location = New System.Drawing.Point(3, 35)
    Me.txtDS15.Name = "txtDS15"
    Me.txtDS15.Size = New System.Drawing.Size(77, 20)
    Me.txtDS15.TabIndex = 227
    Me.txtDS15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB15
    '
    Me.txtDB15.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB15.Location = New System.Drawing.Point(3, 58)
    Me.txtDB15.Name = "txtDB15"
    Me.txtDB15.Size = New System.Drawing.Size(77, 20)
    Me.txtDB15.TabIndex = 229
    Me.txtDB15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb21
    '
    Me.gb21.BackColor = System.Drawing.Color.Transparent
    Me.gb21.Controls.Add(Me.ckH21)
    Me.gb21.Controls.Add(Me.tx21)
    Me.gb21.Controls.Add(Me.txtDS21)
    Me.gb21.Controls.Add(Me.txtDB21)
    Me.gb21.Location = New System.Drawing.Point(630, 180)
    Me.gb21.Name = "gb21"
    Me.gb21.Size = New System.Drawing.Size(100, 83)
    Me.gb21.TabIndex = 21
    Me.gb21.TabStop = False
    '
    'ckH21
    '
    Me.ckH21.Location = New System.Drawing.Point(82, 64)
    Me.ckH21.Name = "ckH21"
    Me.ckH21.Size = New System.Drawing.Size(16, 16)
    Me.ckH21.TabIndex = 231
    Me.ckH21.TabStop = False
    '
    'tx21
    '
    Me.tx21.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx21.Location = New System.Drawing.Point(3, 12)
    Me.tx21.Name = "tx21"
    Me.tx21.Size = New System.Drawing.Size(77, 20)
    Me.tx21.TabIndex = 230
    Me.tx21.TabStop = False
    Me.tx21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS21
    '
    Me.txtDS21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS21.Location = New System.Drawing.Point(3, 35)
    Me.txtDS21.Name = "txtDS21"
    Me.txtDS21.Size = New System.Drawing.Size(77, 20)
    Me.txtDS21.TabIndex = 227
    Me.txtDS21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB21
    '
    Me.txtDB21.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB21.Location = New System.Drawing.Point(3, 58)
    Me.txtDB21.Name = "txtDB21"
    Me.txtDB21.Size = New System.Drawing.Size(77, 20)
    Me.txtDB21.TabIndex = 229
    Me.txtDB21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb13
    '
    Me.gb13.BackColor = System.Drawing.Color.Transparent
    Me.gb13.Controls.Add(Me.ckH13)
    Me.gb13.Controls.Add(Me.tx13)
    Me.gb13.Controls.Add(Me.txtDS13)
    Me.gb13.Controls.Add(Me.txtDB13)
    Me.gb13.Location = New System.Drawing.Point(526, 101)
    Me.gb13.Name = "gb13"
    Me.gb13.Size = New System.Drawing.Size(100, 83)
    Me.gb13.TabIndex = 13
    Me.gb13.TabStop = False
    '
    'ckH13
    '
    Me.ckH13.Location = New System.Drawing.Point(82, 63)
    Me.ckH13.Name = "ckH13"
    Me.ckH13.Size = New System.Drawing.Size(16, 16)
    Me.ckH13.TabIndex = 231
    Me.ckH13.TabStop = False
    '
    'tx13
    '
    Me.tx13.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx13.Location = New System.Drawing.Point(3, 12)
    Me.tx13.Name = "tx13"
    Me.tx13.Size = New System.Drawing.Size(77, 20)
    Me.tx13.TabIndex = 230
    Me.tx13.TabStop = False
    Me.tx13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS13
    '
    Me.txtDS13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS13.Location = New System.Drawing.Point(3, 35)
    Me.txtDS13.Name = "txtDS13"
    Me.txtDS13.Size = New System.Drawing.Size(77, 20)
    Me.txtDS13.TabIndex = 227
    Me.txtDS13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB13
    '
    Me.txtDB13.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB13.Location = New System.Drawing.Point(3, 57)
    Me.txtDB13.Name = "txtDB13"
    Me.txtDB13.Size = New System.Drawing.Size(77, 20)
    Me.txtDB13.TabIndex = 229
    Me.txtDB13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb12
    '
    Me.gb12.BackColor = System.Drawing.Color.Transparent
    Me.gb12.Controls.Add(Me.ckH12)
    Me.gb12.Controls.Add(Me.tx12)
    Me.gb12.Controls.Add(Me.txtDS12)
    Me.gb12.Controls.Add(Me.txtDB12)
    Me.gb12.Location = New System.Drawing.Point(422, 101)
    Me.gb12.Name = "gb12"
    Me.gb12.Size = New System.Drawing.Size(100, 83)
    Me.gb12.TabIndex = 12
    Me.gb12.TabStop = False
    '
    'ckH12
    '
    Me.ckH12.Location = New System.Drawing.Point(82, 63)
    Me.ckH12.Name = "ckH12"
    Me.ckH12.Size = New System.Drawing.Size(16, 16)
    Me.ckH12.TabIndex = 231
    Me.ckH12.TabStop = False
    '
    'tx12
    '
    Me.tx12.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx12.Location = New System.Drawing.Point(3, 12)
    Me.tx12.Name = "tx12"
    Me.tx12.Size = New System.Drawing.Size(77, 20)
    Me.tx12.TabIndex = 230
    Me.tx12.TabStop = False
    Me.tx12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS12
    '
    Me.txtDS12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS12.Location = New System.Drawing.Point(3, 35)
    Me.txtDS12.Name = "txtDS12"
    Me.txtDS12.Size = New System.Drawing.Size(77, 20)
    Me.txtDS12.TabIndex = 227
    Me.txtDS12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB12
    '
    Me.txtDB12.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB12.Location = New System.Drawing.Point(3, 57)
    Me.txtDB12.Name = "txtDB12"
    Me.txtDB12.Size = New System.Drawing.Size(77, 20)
    Me.txtDB12.TabIndex = 229
    Me.txtDB12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb11
    '
    Me.gb11.BackColor = System.Drawing.Color.Transparent
    Me.gb11.Controls.Add(Me.ckH11)
    Me.gb11.Controls.Add(Me.tx11)
    Me.gb11.Controls.Add(Me.txtDS11)
    Me.gb11.Controls.Add(Me.txtDB11)
    Me.gb11.Location = New System.Drawing.Point(318, 101)
    Me.gb11.Name = "gb11"
    Me.gb11.Size = New System.Drawing.Size(100, 83)
    Me.gb11.TabIndex = 11
    Me.gb11.TabStop = False
    '
    'ckH11
    '
    Me.ckH11.Location = New System.Drawing.Point(82, 63)
    Me.ckH11.Name = "ckH11"
    Me.ckH11.Size = New System.Drawing.Size(16, 16)
    Me.ckH11.TabIndex = 231
    Me.ckH11.TabStop = False
    '
    'tx11
    '
    Me.tx11.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx11.Location = New System.Drawing.Point(3, 12)
    Me.tx11.Name = "tx11"
    Me.tx11.Size = New System.Drawing.Size(77, 20)
    Me.tx11.TabIndex = 230
    Me.tx11.TabStop = False
    Me.tx11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS11
    '
    Me.txtDS11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS11.Location = New System.Drawing.Point(3, 35)
    Me.txtDS11.Name = "txtDS11"
    Me.txtDS11.Size = New System.Drawing.Size(77, 20)
    Me.txtDS11.TabIndex = 227
    Me.txtDS11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB11
    '
    Me.txtDB11.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB11.Location = New System.Drawing.Point(3, 57)
    Me.txtDB11.Name = "txtDB11"
    Me.txtDB11.Size = New System.Drawing.Size(77, 20)
    Me.txtDB11.TabIndex = 229
    Me.txtDB11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb10
    '
    Me.gb10.BackColor = System.Drawing.Color.Transparent
    Me.gb10.Controls.Add(Me.ckH10)
    Me.gb10.Controls.Add(Me.tx10)
    Me.gb10.Controls.Add(Me.txtDS10)
    Me.gb10.Controls.Add(Me.txtDB10)
    Me.gb10.Location = New System.Drawing.Point(214, 101)
    Me.gb10.Name = "gb10"
    Me.gb10.Size = New System.Drawing.Size(100, 83)
    Me.gb10.TabIndex = 10
    Me.gb10.TabStop = False
    '
    'ckH10
    '
    Me.ckH10.Location = New System.Drawing.Point(83, 63)
    Me.ckH10.Name = "ckH10"
    Me.ckH10.Size = New System.Drawing.Size(16, 16)
    Me.ckH10.TabIndex = 231
    Me.ckH10.TabStop = False
    '
    'tx10
    '
    Me.tx10.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx10.Location = New System.Drawing.Point(3, 12)
    Me.tx10.Name = "tx10"
    Me.tx10.Size = New System.Drawing.Size(77, 20)
    Me.tx10.TabIndex = 230
    Me.tx10.TabStop = False
    Me.tx10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS10
    '
    Me.txtDS10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS10.Location = New System.Drawing.Point(3, 35)
    Me.txtDS10.Name = "txtDS10"
    Me.txtDS10.Size = New System.Drawing.Size(77, 20)
    Me.txtDS10.TabIndex = 227
    Me.txtDS10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB10
    '
    Me.txtDB10.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB10.Location = New System.Drawing.Point(3, 57)
    Me.txtDB10.Name = "txtDB10"
    Me.txtDB10.Size = New System.Drawing.Size(77, 20)
    Me.txtDB10.TabIndex = 229
    Me.txtDB10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb9
    '
    Me.gb9.BackColor = System.Drawing.Color.Transparent
    Me.gb9.Controls.Add(Me.ckH9)
    Me.gb9.Controls.Add(Me.tx9)
    Me.gb9.Controls.Add(Me.txtDS9)
    Me.gb9.Controls.Add(Me.txtDB9)
    Me.gb9.Location = New System.Drawing.Point(111, 101)
    Me.gb9.Name = "gb9"
    Me.gb9.Size = New System.Drawing.Size(100, 83)
    Me.gb9.TabIndex = 9
    Me.gb9.TabStop = False
    '
    'ckH9
    '
    Me.ckH9.Location = New System.Drawing.Point(83, 63)
    Me.ckH9.Name = "ckH9"
    Me.ckH9.Size = New System.Drawing.Size(16, 16)
    Me.ckH9.TabIndex = 231
    Me.ckH9.TabStop = False
    '
    'tx9
    '
    Me.tx9.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx9.Location = New System.Drawing.Point(3, 12)
    Me.tx9.Name = "tx9"
    Me.tx9.Size = New System.Drawing.Size(77, 20)
    Me.tx9.TabIndex = 230
    Me.tx9.TabStop = False
    Me.tx9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS9
    '
    Me.txtDS9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS9.Location = New System.Drawing.Point(3, 35)
    Me.txtDS9.Name = "txtDS9"
    Me.txtDS9.Size = New System.Drawing.Size(77, 20)
    Me.txtDS9.TabIndex = 227
    Me.txtDS9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB9
    '
    Me.txtDB9.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB9.Location = New System.Drawing.Point(3, 57)
    Me.txtDB9.Name = "txtDB9"
    Me.txtDB9.Size = New System.Drawing.Size(77, 20)
    Me.txtDB9.TabIndex = 229
    Me.txtDB9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb8
    '
    Me.gb8.BackColor = System.Drawing.Color.MistyRose
    Me.gb8.Controls.Add(Me.ckH8)
    Me.gb8.Controls.Add(Me.tx8)
    Me.gb8.Controls.Add(Me.txtDS8)
    Me.gb8.Controls.Add(Me.txtDB8)
    Me.gb8.Location = New System.Drawing.Point(8, 101)
    Me.gb8.Name = "gb8"
    Me.gb8.Size = New System.Drawing.Size(100, 83)
    Me.gb8.TabIndex = 8
    Me.gb8.TabStop = False
    '
    'ckH8
    '
    Me.ckH8.Location = New System.Drawing.Point(82, 63)
    Me.ckH8.Name = "ckH8"
    Me.ckH8.Size = New System.Drawing.Size(16, 16)
    Me.ckH8.TabIndex = 231
    Me.ckH8.TabStop = False
    '
    'tx8
    '
    Me.tx8.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx8.Location = New System.Drawing.Point(3, 12)
    Me.tx8.Name = "tx8"
    Me.tx8.Size = New System.Drawing.Size(77, 20)
    Me.tx8.TabIndex = 230
    Me.tx8.TabStop = False
    Me.tx8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS8
    '
    Me.txtDS8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS8.Location = New System.Drawing.Point(3, 35)
    Me.txtDS8.Name = "txtDS8"
    Me.txtDS8.Size = New System.Drawing.Size(77, 20)
    Me.txtDS8.TabIndex = 227
    Me.txtDS8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB8
    '
    Me.txtDB8.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB8.Location = New System.Drawing.Point(3, 57)
    Me.txtDB8.Name = "txtDB8"
    Me.txtDB8.Size = New System.Drawing.Size(77, 20)
    Me.txtDB8.TabIndex = 229
    Me.txtDB8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb14
    '
    Me.gb14.BackColor = System.Drawing.Color.Transparent
    Me.gb14.Controls.Add(Me.ckH14)
    Me.gb14.Controls.Add(Me.tx14)
    Me.gb14.Controls.Add(Me.txtDS14)
    Me.gb14.Controls.Add(Me.txtDB14)
    Me.gb14.Location = New System.Drawing.Point(630, 101)
    Me.gb14.Name = "gb14"
    Me.gb14.Size = New System.Drawing.Size(100, 83)
    Me.gb14.TabIndex = 14
    Me.gb14.TabStop = False
    '
    'ckH14
    '
    Me.ckH14.Location = New System.Drawing.Point(82, 63)
    Me.ckH14.Name = "ckH14"
    Me.ckH14.Size = New System.Drawing.Size(16, 16)
    Me.ckH14.TabIndex = 231
    Me.ckH14.TabStop = False
    '
    'tx14
    '
    Me.tx14.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx14.Location = New System.Drawing.Point(3, 12)
    Me.tx14.Name = "tx14"
    Me.tx14.Size = New System.Drawing.Size(77, 20)
    Me.tx14.TabIndex = 230
    Me.tx14.TabStop = False
    Me.tx14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS14
    '
    Me.txtDS14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS14.Location = New System.Drawing.Point(3, 35)
    Me.txtDS14.Name = "txtDS14"
    Me.txtDS14.Size = New System.Drawing.Size(77, 20)
    Me.txtDS14.TabIndex = 227
    Me.txtDS14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB14
    '
    Me.txtDB14.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB14.Location = New System.Drawing.Point(3, 57)
    Me.txtDB14.Name = "txtDB14"
    Me.txtDB14.Size = New System.Drawing.Size(77, 20)
    Me.txtDB14.TabIndex = 229
    Me.txtDB14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb6
    '
    Me.gb6.BackColor = System.Drawing.Color.Transparent
    Me.gb6.Controls.Add(Me.ckH6)
    Me.gb6.Controls.Add(Me.tx6)
    Me.gb6.Controls.Add(Me.txtDS6)
    Me.gb6.Controls.Add(Me.txtDB6)
    Me.gb6.Location = New System.Drawing.Point(526, 22)
    Me.gb6.Name = "gb6"
    Me.gb6.Size = New System.Drawing.Size(100, 83)
    Me.gb6.TabIndex = 6
    Me.gb6.TabStop = False
    '
    'ckH6
    '
    Me.ckH6.Location = New System.Drawing.Point(82, 63)
    Me.ckH6.Name = "ckH6"
    Me.ckH6.Size = New System.Drawing.Size(16, 16)
    Me.ckH6.TabIndex = 231
    Me.ckH6.TabStop = False
    '
    'tx6
    '
    Me.tx6.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx6.Location = New System.Drawing.Point(3, 12)
    Me.tx6.Name = "tx6"
    Me.tx6.Size = New System.Drawing.Size(77, 20)
    Me.tx6.TabIndex = 230
    Me.tx6.TabStop = False
    Me.tx6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS6
    '
    Me.txtDS6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS6.Location = New System.Drawing.Point(3, 35)
    Me.txtDS6.Name = "txtDS6"
    Me.txtDS6.Size = New System.Drawing.Size(77, 20)
    Me.txtDS6.TabIndex = 227
    Me.txtDS6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB6
    '
    Me.txtDB6.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB6.Location = New System.Drawing.Point(3, 57)
    Me.txtDB6.Name = "txtDB6"
    Me.txtDB6.Size = New System.Drawing.Size(77, 20)
    Me.txtDB6.TabIndex = 229
    Me.txtDB6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb5
    '
    Me.gb5.BackColor = System.Drawing.Color.Transparent
    Me.gb5.Controls.Add(Me.ckH5)
    Me.gb5.Controls.Add(Me.tx5)
    Me.gb5.Controls.Add(Me.txtDS5)
    Me.gb5.Controls.Add(Me.txtDB5)
    Me.gb5.Location = New System.Drawing.Point(422, 22)
    Me.gb5.Name = "gb5"
    Me.gb5.Size = New System.Drawing.Size(100, 83)
    Me.gb5.TabIndex = 5
    Me.gb5.TabStop = False
    '
    'ckH5
    '
    Me.ckH5.Location = New System.Drawing.Point(82, 63)
    Me.ckH5.Name = "ckH5"
    Me.ckH5.Size = New System.Drawing.Size(16, 16)
    Me.ckH5.TabIndex = 231
    Me.ckH5.TabStop = False
    '
    'tx5
    '
    Me.tx5.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx5.Location = New System.Drawing.Point(3, 12)
    Me.tx5.Name = "tx5"
    Me.tx5.Size = New System.Drawing.Size(77, 20)
    Me.tx5.TabIndex = 230
    Me.tx5.TabStop = False
    Me.tx5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS5
    '
    Me.txtDS5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS5.Location = New System.Drawing.Point(3, 35)
    Me.txtDS5.Name = "txtDS5"
    Me.txtDS5.Size = New System.Drawing.Size(77, 20)
    Me.txtDS5.TabIndex = 227
    Me.txtDS5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB5
    '
    Me.txtDB5.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB5.Location = New System.Drawing.Point(3, 57)
    Me.txtDB5.Name = "txtDB5"
    Me.txtDB5.Size = New System.Drawing.Size(77, 20)
    Me.txtDB5.TabIndex = 229
    Me.txtDB5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb4
    '
    Me.gb4.BackColor = System.Drawing.Color.Transparent
    Me.gb4.Controls.Add(Me.ckH4)
    Me.gb4.Controls.Add(Me.tx4)
    Me.gb4.Controls.Add(Me.txtDS4)
    Me.gb4.Controls.Add(Me.txtDB4)
    Me.gb4.Location = New System.Drawing.Point(318, 22)
    Me.gb4.Name = "gb4"
    Me.gb4.Size = New System.Drawing.Size(100, 83)
    Me.gb4.TabIndex = 4
    Me.gb4.TabStop = False
    '
    'ckH4
    '
    Me.ckH4.Location = New System.Drawing.Point(82, 63)
    Me.ckH4.Name = "ckH4"
    Me.ckH4.Size = New System.Drawing.Size(16, 16)
    Me.ckH4.TabIndex = 231
    Me.ckH4.TabStop = False
    '
    'tx4
    '
    Me.tx4.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx4.Location = New System.Drawing.Point(3, 12)
    Me.tx4.Name = "tx4"
    Me.tx4.Size = New System.Drawing.Size(77, 20)
    Me.tx4.TabIndex = 230
    Me.tx4.TabStop = False
    Me.tx4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS4
    '
    Me.txtDS4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS4.Location = New System.Drawing.Point(3, 35)
    Me.txtDS4.Name = "txtDS4"
    Me.txtDS4.Size = New System.Drawing.Size(77, 20)
    Me.txtDS4.TabIndex = 227
    Me.txtDS4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB4
    '
    Me.txtDB4.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB4.Location = New System.Drawing.Point(3, 57)
    Me.txtDB4.Name = "txtDB4"
    Me.txtDB4.Size = New System.Drawing.Size(77, 20)
    Me.txtDB4.TabIndex = 229
    Me.txtDB4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb3
    '
    Me.gb3.BackColor = System.Drawing.Color.Transparent
    Me.gb3.Controls.Add(Me.ckH3)
    Me.gb3.Controls.Add(Me.tx3)
    Me.gb3.Controls.Add(Me.txtDS3)
    Me.gb3.Controls.Add(Me.txtDB3)
    Me.gb3.Location = New System.Drawing.Point(214, 22)
    Me.gb3.Name = "gb3"
    Me.gb3.Size = New System.Drawing.Size(100, 83)
    Me.gb3.TabIndex = 3
    Me.gb3.TabStop = False
    '
    'ckH3
    '
    Me.ckH3.Location = New System.Drawing.Point(83, 63)
    Me.ckH3.Name = "ckH3"
    Me.ckH3.Size = New System.Drawing.Size(16, 16)
    Me.ckH3.TabIndex = 231
    Me.ckH3.TabStop = False
    '
    'tx3
    '
    Me.tx3.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx3.Location = New System.Drawing.Point(3, 12)
    Me.tx3.Name = "tx3"
    Me.tx3.Size = New System.Drawing.Size(77, 20)
    Me.tx3.TabIndex = 230
    Me.tx3.TabStop = False
    Me.tx3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS3
    '
    Me.txtDS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS3.Location = New System.Drawing.Point(3, 35)
    Me.txtDS3.Name = "txtDS3"
    Me.txtDS3.Size = New System.Drawing.Size(77, 20)
    Me.txtDS3.TabIndex = 227
    Me.txtDS3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB3
    '
    Me.txtDB3.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB3.Location = New System.Drawing.Point(3, 57)
    Me.txtDB3.Name = "txtDB3"
    Me.txtDB3.Size = New System.Drawing.Size(77, 20)
    Me.txtDB3.TabIndex = 229
    Me.txtDB3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb2
    '
    Me.gb2.BackColor = System.Drawing.Color.Transparent
    Me.gb2.Controls.Add(Me.ckH2)
    Me.gb2.Controls.Add(Me.tx2)
    Me.gb2.Controls.Add(Me.txtDS2)
    Me.gb2.Controls.Add(Me.txtDB2)
    Me.gb2.Location = New System.Drawing.Point(111, 22)
    Me.gb2.Name = "gb2"
    Me.gb2.Size = New System.Drawing.Size(100, 83)
    Me.gb2.TabIndex = 2
    Me.gb2.TabStop = False
    '
    'ckH2
    '
    Me.ckH2.Location = New System.Drawing.Point(83, 63)
    Me.ckH2.Name = "ckH2"
    Me.ckH2.Size = New System.Drawing.Size(16, 16)
    Me.ckH2.TabIndex = 231
    Me.ckH2.TabStop = False
    '
    'tx2
    '
    Me.tx2.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx2.Location = New System.Drawing.Point(3, 12)
    Me.tx2.Name = "tx2"
    Me.tx2.Size = New System.Drawing.Size(77, 20)
    Me.tx2.TabIndex = 230
    Me.tx2.TabStop = False
    Me.tx2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS2
    '
    Me.txtDS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS2.Location = New System.Drawing.Point(3, 35)
    Me.txtDS2.Name = "txtDS2"
    Me.txtDS2.Size = New System.Drawing.Size(77, 20)
    Me.txtDS2.TabIndex = 227
    Me.txtDS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB2
    '
    Me.txtDB2.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB2.Location = New System.Drawing.Point(3, 57)
    Me.txtDB2.Name = "txtDB2"
    Me.txtDB2.Size = New System.Drawing.Size(77, 20)
    Me.txtDB2.TabIndex = 229
    Me.txtDB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb1
    '
    Me.gb1.BackColor = System.Drawing.Color.MistyRose
    Me.gb1.Controls.Add(Me.ckH1)
    Me.gb1.Controls.Add(Me.tx1)
    Me.gb1.Controls.Add(Me.txtDS1)
    Me.gb1.Controls.Add(Me.txtDB1)
    Me.gb1.Location = New System.Drawing.Point(8, 22)
    Me.gb1.Name = "gb1"
    Me.gb1.Size = New System.Drawing.Size(100, 83)
    Me.gb1.TabIndex = 1
    Me.gb1.TabStop = False
    '
    'ckH1
    '
    Me.ckH1.Location = New System.Drawing.Point(82, 63)
    Me.ckH1.Name = "ckH1"
    Me.ckH1.Size = New System.Drawing.Size(16, 16)
    Me.ckH1.TabIndex = 231
    Me.ckH1.TabStop = False
    '
    'tx1
    '
    Me.tx1.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx1.Location = New System.Drawing.Point(3, 12)
    Me.tx1.Name = "tx1"
    Me.tx1.Size = New System.Drawing.Size(77, 20)
    Me.tx1.TabIndex = 230
    Me.tx1.TabStop = False
    Me.tx1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS1
    '
    Me.txtDS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS1.Location = New System.Drawing.Point(3, 35)
    Me.txtDS1.Name = "txtDS1"
    Me.txtDS1.Size = New System.Drawing.Size(77, 20)
    Me.txtDS1.TabIndex = 227
    Me.txtDS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB1
    '
    Me.txtDB1.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB1.Location = New System.Drawing.Point(3, 57)
    Me.txtDB1.Name = "txtDB1"
    Me.txtDB1.Size = New System.Drawing.Size(77, 20)
    Me.txtDB1.TabIndex = 229
    Me.txtDB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'gb7
    '
    Me.gb7.BackColor = System.Drawing.Color.Transparent
    Me.gb7.Controls.Add(Me.ckH7)
    Me.gb7.Controls.Add(Me.tx7)
    Me.gb7.Controls.Add(Me.txtDS7)
    Me.gb7.Controls.Add(Me.txtDB7)
    Me.gb7.Location = New System.Drawing.Point(630, 22)
    Me.gb7.Name = "gb7"
    Me.gb7.Size = New System.Drawing.Size(100, 83)
    Me.gb7.TabIndex = 7
    Me.gb7.TabStop = False
    '
    'ckH7
    '
    Me.ckH7.Location = New System.Drawing.Point(82, 63)
    Me.ckH7.Name = "ckH7"
    Me.ckH7.Size = New System.Drawing.Size(16, 16)
    Me.ckH7.TabIndex = 231
    Me.ckH7.TabStop = False
    '
    'tx7
    '
    Me.tx7.BackColor = System.Drawing.Color.LightSteelBlue
    Me.tx7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.tx7.Location = New System.Drawing.Point(3, 12)
    Me.tx7.Name = "tx7"
    Me.tx7.Size = New System.Drawing.Size(77, 20)
    Me.tx7.TabIndex = 230
    Me.tx7.TabStop = False
    Me.tx7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDS7
    '
    Me.txtDS7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDS7.Location = New System.Drawing.Point(3, 35)
    Me.txtDS7.Name = "txtDS7"
    Me.txtDS7.Size = New System.Drawing.Size(77, 20)
    Me.txtDS7.TabIndex = 227
    Me.txtDS7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDB7
    '
    Me.txtDB7.BackColor = System.Drawing.Color.PapayaWhip
    Me.txtDB7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
    Me.txtDB7.Location = New System.Drawing.Point(3, 57)
    Me.txtDB7.Name = "txtDB7"
    Me.txtDB7.Size = New System.Drawing.Size(77, 20)
    Me.txtDB7.TabIndex = 229
    Me.txtDB7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label6
    '
    Me.Label6.Location = New System.Drawing.Point(318, 8)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(100, 16)
    Me.Label6.TabIndex = 290
    Me.Label6.Text = "พุธ"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(8, 8)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(100, 16)
    Me.Label4.TabIndex = 287
    Me.Label4.Text = "อาทิตย์"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label12
    '
    Me.Label12.Location = New System.Drawing.Point(526, 8)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(100, 16)
    Me.Label12.TabIndex = 292
    Me.Label12.Text = "ศุกร์"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label13
    '
    Me.Label13.Location = New System.Drawing.Point(422, 8)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(100, 16)
    Me.Label13.TabIndex = 291
    Me.Label13.Text = "พฤหัสบดี"
    Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label7
    '
    Me.Label7.Location = New System.Drawing.Point(630, 8)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(100, 16)
    Me.Label7.TabIndex = 293
    Me.Label7.Text = "เสาร์"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(214, 8)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(100, 16)
    Me.Label5.TabIndex = 289
    Me.Label5.Text = "อังคาร"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(111, 8)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(100, 16)
    Me.Label3.TabIndex = 288
    Me.Label3.Text = "จันทร์"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(16, 16)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(44, 13)
    Me.Label1.TabIndex = 26
    Me.Label1.Text = "แม่แบบ"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'mcc_Shifttemplate
    '
    Me.mcc_Shifttemplate.BackColor = System.Drawing.SystemColors.Window
    Me.mcc_Shifttemplate.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
    GridEXLayout13.LayoutString = resources.GetString("GridEXLayout13.LayoutString")
    Me.mcc_Shifttemplate.DesignTimeLayout = GridEXLayout13
    Me.mcc_Shifttemplate.DisplayMember = "Shifttemplate_Name"
    Me.mcc_Shifttemplate.ForeColor = System.Drawing.SystemColors.WindowText
    Me.mcc_Shifttemplate.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
    Me.mcc_Shifttemplate.Location = New System.Drawing.Point(64, 12)
    Me.mcc_Shifttemplate.Name = "mcc_Shifttemplate"
    Me.mcc_Shifttemplate.Size = New System.Drawing.Size(224, 20)
    Me.mcc_Shifttemplate.TabIndex = 25
    Me.mcc_Shifttemplate.ValueMember = "ID_Shifttemplate"
    '
    'Button15
    '
    Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Button15.Location = New System.Drawing.Point(801, 10)
    Me.Button15.Name = "Button15"
    Me.Button15.Size = New System.Drawing.Size(72, 32)
    Me.Button15.TabIndex = 353
    Me.Button15.Text = "เลือกกะงาน"
    '
    'frmsetShifttemplate
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.BackColor = System.Drawing.Color.LightSteelBlue
    Me.ClientSize = New System.Drawing.Size(1120, 620)
    Me.Controls.Add(Me.XpGradientPanel1)
    Me.Controls.Add(Me.StatusBar1)
    Me.Controls.Add(Me.tlbMenubar)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.KeyPreview = True
    Me.Name = "frmsetShifttemplate"
    CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.XpGradientPanel1.ResumeLayout(False)
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    Me.gb37.ResumeLayout(False)
    Me.gb37.PerformLayout()
    Me.gb36.ResumeLayout(False)
    Me.gb36.PerformLayout()
    Me.gb34.ResumeLayout(False)
    Me.gb34.PerformLayout()
    Me.gb33.ResumeLayout(False)
    Me.gb33.PerformLayout()
    Me.gb32.ResumeLayout(False)
    Me.gb32.PerformLayout()
    Me.gb31.ResumeLayout(False)
    Me.gb31.PerformLayout()
    Me.gb30.ResumeLayout(False)
    Me.gb30.PerformLayout()
    Me.gb29.ResumeLayout(False)
    Me.gb29.PerformLayout()
    Me.gb35.ResumeLayout(False)
    Me.gb35.PerformLayout()
    Me.gb27.ResumeLayout(False)
    Me.gb27.PerformLayout()
    Me.gb26.ResumeLayout(False)
    Me.gb26.PerformLayout()
    Me.gb25.ResumeLayout(False)
    Me.gb25.PerformLayout()
    Me.gb24.ResumeLayout(False)
    Me.gb24.PerformLayout()
    Me.gb23.ResumeLayout(False)
    Me.gb23.PerformLayout()
    Me.gb22.ResumeLayout(False)
    Me.gb22.PerformLayout()
    Me.gb28.ResumeLayout(False)
    Me.gb28.PerformLayout()
    Me.gb20.ResumeLayout(False)
    Me.gb20.PerformLayout()
    Me.gb19.ResumeLayout(False)
    Me.gb19.PerformLayout()
    Me.gb18.ResumeLayout(False)
    Me.gb18.PerformLayout()
    Me.gb17.ResumeLayout(False)
    Me.gb17.PerformLayout()
    Me.gb16.ResumeLayout(False)
    Me.gb16.PerformLayout()
    Me.gb15.ResumeLayout(False)
    Me.gb15.PerformLayout()
    Me.gb21.ResumeLayout(False)
    Me.gb21.PerformLayout()
    Me.gb13.ResumeLayout(False)
    Me.gb13.PerformLayout()
    Me.gb12.ResumeLayout(False)
    Me.gb12.PerformLayout()
    Me.gb11.ResumeLayout(False)
    Me.gb11.PerformLayout()
    Me.gb10.ResumeLayout(False)
    Me.gb10.PerformLayout()
    Me.gb9.ResumeLayout(False)
    Me.gb9.PerformLayout()
    Me.gb8.ResumeLayout(False)
    Me.gb8.PerformLayout()
    Me.gb14.ResumeLayout(False)
    Me.gb14.PerformLayout()
    Me.gb6.ResumeLayout(False)
    Me.gb6.PerformLayout()
    Me.gb5.ResumeLayout(False)
    Me.gb5.PerformLayout()
    Me.gb4.ResumeLayout(False)
    Me.gb4.PerformLayout()
    Me.gb3.ResumeLayout(False)
    Me.gb3.PerformLayout()
    Me.gb2.ResumeLayout(False)
    Me.gb2.PerformLayout()
    Me.gb1.ResumeLayout(False)
    Me.gb1.PerformLayout()
    Me.gb7.ResumeLayout(False)
    Me.gb7.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
