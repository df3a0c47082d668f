Partial Class frmLeaveForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ButtonBarGroup1 As Janus.Windows.ButtonBar.ButtonBarGroup
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout2, GridEXLayout3, GridEXLayout4, GridEXLayout5, GridEXLayout6, GridEXLayout7, GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLeaveForm))
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout3 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout4 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout5 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout6 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout7 = New Janus.Windows.GridEX.GridEXLayout()
        GridEXLayout8 = New Janus.Windows.GridEX.GridEXLayout()
        ButtonBarGroup1 = New Janus.Windows.ButtonBar.ButtonBarGroup()
        Me.ButtonBarContainerControl1 = New Janus.Windows.ButtonBar.ButtonBarContainerControl()
        Me.gexTree = New Janus.Windows.GridEX.GridEX()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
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
        Me.StatusBar1 = New NETXP.Controls.Bars.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ckType2 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ckType1 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Mcctype1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Mcctype2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ckDoc_Sick = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.doc_sick_filename = New System.Windows.Forms.TextBox()
        Me.T8 = New System.Windows.Forms.Label()
        Me.L8 = New System.Windows.Forms.Label()
        Me.T7 = New System.Windows.Forms.Label()
        Me.L7 = New System.Windows.Forms.Label()
        Me.T6 = New System.Windows.Forms.Label()
        Me.L6 = New System.Windows.Forms.Label()
        Me.T5 = New System.Windows.Forms.Label()
        Me.L5 = New System.Windows.Forms.Label()
        Me.T4 = New System.Windows.Forms.Label()
        Me.L4 = New System.Windows.Forms.Label()
        Me.T3 = New System.Windows.Forms.Label()
        Me.L3 = New System.Windows.Forms.Label()
        Me.T2 = New System.Windows.Forms.Label()
        Me.L2 = New System.Windows.Forms.Label()
        Me.T1 = New System.Windows.Forms.Label()
        Me.gexLeaveForm = New Janus.Windows.GridEX.GridEX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.mccTp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.lblName = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Lbl_LeaveConfig = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLeaveMemo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ccbDate_Save = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.mcc_Type_Leave = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.mcc_PersonID = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Document_No = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.ck_Leaveregulations = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CkShiftOrder2 = New System.Windows.Forms.RadioButton()
        Me.CkShiftOrder1 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.mccType_Leave = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.txt_leave_TimeTotal = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.txt_leave_TimeE = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.txt_leave_TimeS = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.txt_Leave_DateTotal = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ccbLeave_DateE = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ccbLeave_DateS = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.rdoType_Money = New System.Windows.Forms.RadioButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ckShow = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.L1 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ButtonBar1 = New Janus.Windows.ButtonBar.ButtonBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonBarContainerControl1.SuspendLayout()
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.gexLeaveForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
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
        Me.ButtonBarContainerControl1.Size = New System.Drawing.Size(180, 409)
        Me.ButtonBarContainerControl1.TabIndex = 3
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
        Me.gexTree.GridLines = Janus.Windows.GridEX.GridLines.None
        Me.gexTree.GroupByBoxVisible = False
        Me.gexTree.GroupMode = Janus.Windows.GridEX.GroupMode.Expanded
        Me.gexTree.GroupRowFormatStyle.BackColor = System.Drawing.Color.LightBlue
        Me.gexTree.Location = New System.Drawing.Point(9, 71)
        Me.gexTree.Name = "gexTree"
        Me.gexTree.RecordNavigator = True
        Me.gexTree.RecordNavigatorText = " | "
        Me.gexTree.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.RowFormatStyle.BackColorGradient = System.Drawing.Color.White
        Me.gexTree.Size = New System.Drawing.Size(162, 305)
        Me.gexTree.TabIndex = 3
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11})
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
        'MenuItem9
        '
        Me.MenuItem9.Index = 8
        Me.MenuItem9.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 9
        Me.MenuItem10.Text = "การ์ด"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 10
        Me.MenuItem11.Text = "ตาราง"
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
        Me.tlbMenubar.Size = New System.Drawing.Size(1300, 53)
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
        Me.ToolBarButton11.Enabled = False
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Tag = "11"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Enabled = False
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
        Me.StatusBar1.Location = New System.Drawing.Point(0, 488)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1300, 24)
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
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.XpGradientPanel1.Controls.Add(Me.Panel1)
        Me.XpGradientPanel1.Controls.Add(Me.Splitter1)
        Me.XpGradientPanel1.Controls.Add(Me.ButtonBar1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1300, 435)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 33
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.ckDoc_Sick)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.doc_sick_filename)
        Me.Panel1.Controls.Add(Me.T8)
        Me.Panel1.Controls.Add(Me.L8)
        Me.Panel1.Controls.Add(Me.T7)
        Me.Panel1.Controls.Add(Me.L7)
        Me.Panel1.Controls.Add(Me.T6)
        Me.Panel1.Controls.Add(Me.L6)
        Me.Panel1.Controls.Add(Me.T5)
        Me.Panel1.Controls.Add(Me.L5)
        Me.Panel1.Controls.Add(Me.T4)
        Me.Panel1.Controls.Add(Me.L4)
        Me.Panel1.Controls.Add(Me.T3)
        Me.Panel1.Controls.Add(Me.L3)
        Me.Panel1.Controls.Add(Me.T2)
        Me.Panel1.Controls.Add(Me.L2)
        Me.Panel1.Controls.Add(Me.T1)
        Me.Panel1.Controls.Add(Me.gexLeaveForm)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.ckShow)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.L1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(192, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1108, 435)
        Me.Panel1.TabIndex = 22
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ckType2)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.ckType1)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Mcctype1)
        Me.GroupBox5.Controls.Add(Me.Mcctype2)
        Me.GroupBox5.Enabled = False
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(699, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(410, 84)
        Me.GroupBox5.TabIndex = 384
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "สาเหตุการลาป่วย"
        Me.GroupBox5.Visible = False
        '
        'ckType2
        '
        Me.ckType2.AutoSize = True
        Me.ckType2.Location = New System.Drawing.Point(279, 41)
        Me.ckType2.Name = "ckType2"
        Me.ckType2.Size = New System.Drawing.Size(130, 17)
        Me.ckType2.TabIndex = 370
        Me.ckType2.Text = "เจ็บป่วยจากการทำงาน"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 13)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "ประเภท"
        '
        'ckType1
        '
        Me.ckType1.AutoSize = True
        Me.ckType1.Location = New System.Drawing.Point(279, 16)
        Me.ckType1.Name = "ckType1"
        Me.ckType1.Size = New System.Drawing.Size(130, 17)
        Me.ckType1.TabIndex = 369
        Me.ckType1.Text = "สัมผัสกับผู้ป่วยโดยตรง"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(25, 13)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "โรค"
        '
        'Mcctype1
        '
        Me.Mcctype1.BackColor = System.Drawing.SystemColors.Window
        Me.Mcctype1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.Mcctype1.DesignTimeLayout = GridEXLayout2
        Me.Mcctype1.DisplayMember = "Name_"
        Me.Mcctype1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Mcctype1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.Mcctype1.Location = New System.Drawing.Point(69, 16)
        Me.Mcctype1.Name = "Mcctype1"
        Me.Mcctype1.Size = New System.Drawing.Size(205, 20)
        Me.Mcctype1.TabIndex = 8
        Me.Mcctype1.ValueMember = "TAM_GroupSick1ID"
        '
        'Mcctype2
        '
        Me.Mcctype2.BackColor = System.Drawing.SystemColors.Window
        Me.Mcctype2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.Mcctype2.DesignTimeLayout = GridEXLayout3
        Me.Mcctype2.DisplayMember = "Name_"
        Me.Mcctype2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Mcctype2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.Mcctype2.Location = New System.Drawing.Point(69, 39)
        Me.Mcctype2.Name = "Mcctype2"
        Me.Mcctype2.Size = New System.Drawing.Size(205, 20)
        Me.Mcctype2.TabIndex = 10
        Me.Mcctype2.ValueMember = "TAM_GroupSick2ID"
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.Enabled = False
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(437, 159)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(19, 20)
        Me.Button5.TabIndex = 383
        Me.Button5.Text = "-"
        Me.Button5.Visible = False
        '
        'ckDoc_Sick
        '
        Me.ckDoc_Sick.AutoSize = True
        Me.ckDoc_Sick.Enabled = False
        Me.ckDoc_Sick.Location = New System.Drawing.Point(7, 163)
        Me.ckDoc_Sick.Name = "ckDoc_Sick"
        Me.ckDoc_Sick.Size = New System.Drawing.Size(99, 17)
        Me.ckDoc_Sick.TabIndex = 363
        Me.ckDoc_Sick.Text = "ใบรับรองแพทย์"
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Enabled = False
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(418, 159)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(19, 20)
        Me.Button4.TabIndex = 382
        Me.Button4.Text = "+"
        Me.Button4.Visible = False
        '
        'doc_sick_filename
        '
        Me.doc_sick_filename.Enabled = False
        Me.doc_sick_filename.Location = New System.Drawing.Point(119, 159)
        Me.doc_sick_filename.Name = "doc_sick_filename"
        Me.doc_sick_filename.Size = New System.Drawing.Size(297, 20)
        Me.doc_sick_filename.TabIndex = 381
        '
        'T8
        '
        Me.T8.AutoSize = True
        Me.T8.Location = New System.Drawing.Point(599, 231)
        Me.T8.Name = "T8"
        Me.T8.Size = New System.Drawing.Size(46, 13)
        Me.T8.TabIndex = 380
        Me.T8.Text = "เริ่มงาน:"
        Me.T8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L8
        '
        Me.L8.AutoSize = True
        Me.L8.Location = New System.Drawing.Point(685, 231)
        Me.L8.Name = "L8"
        Me.L8.Size = New System.Drawing.Size(94, 13)
        Me.L8.TabIndex = 379
        Me.L8.Text = "fffffffffffffffffffffffffffff"
        '
        'T7
        '
        Me.T7.AutoSize = True
        Me.T7.Location = New System.Drawing.Point(599, 212)
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(46, 13)
        Me.T7.TabIndex = 378
        Me.T7.Text = "เริ่มงาน:"
        Me.T7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L7
        '
        Me.L7.AutoSize = True
        Me.L7.Location = New System.Drawing.Point(685, 212)
        Me.L7.Name = "L7"
        Me.L7.Size = New System.Drawing.Size(94, 13)
        Me.L7.TabIndex = 377
        Me.L7.Text = "fffffffffffffffffffffffffffff"
        '
        'T6
        '
        Me.T6.AutoSize = True
        Me.T6.Location = New System.Drawing.Point(599, 192)
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(46, 13)
        Me.T6.TabIndex = 376
        Me.T6.Text = "เริ่มงาน:"
        Me.T6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L6
        '
        Me.L6.AutoSize = True
        Me.L6.Location = New System.Drawing.Point(685, 192)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(94, 13)
        Me.L6.TabIndex = 375
        Me.L6.Text = "fffffffffffffffffffffffffffff"
        '
        'T5
        '
        Me.T5.AutoSize = True
        Me.T5.Location = New System.Drawing.Point(599, 172)
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(46, 13)
        Me.T5.TabIndex = 374
        Me.T5.Text = "เริ่มงาน:"
        Me.T5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L5
        '
        Me.L5.AutoSize = True
        Me.L5.Location = New System.Drawing.Point(685, 172)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(94, 13)
        Me.L5.TabIndex = 373
        Me.L5.Text = "fffffffffffffffffffffffffffff"
        '
        'T4
        '
        Me.T4.AutoSize = True
        Me.T4.Location = New System.Drawing.Point(599, 152)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(46, 13)
        Me.T4.TabIndex = 372
        Me.T4.Text = "เริ่มงาน:"
        Me.T4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(685, 152)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(94, 13)
        Me.L4.TabIndex = 371
        Me.L4.Text = "fffffffffffffffffffffffffffff"
        '
        'T3
        '
        Me.T3.AutoSize = True
        Me.T3.Location = New System.Drawing.Point(599, 133)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(46, 13)
        Me.T3.TabIndex = 370
        Me.T3.Text = "เริ่มงาน:"
        Me.T3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Location = New System.Drawing.Point(685, 133)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(94, 13)
        Me.L3.TabIndex = 369
        Me.L3.Text = "fffffffffffffffffffffffffffff"
        '
        'T2
        '
        Me.T2.AutoSize = True
        Me.T2.Location = New System.Drawing.Point(599, 115)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(46, 13)
        Me.T2.TabIndex = 368
        Me.T2.Text = "เริ่มงาน:"
        Me.T2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(685, 115)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(94, 13)
        Me.L2.TabIndex = 367
        Me.L2.Text = "fffffffffffffffffffffffffffff"
        '
        'T1
        '
        Me.T1.AutoSize = True
        Me.T1.Location = New System.Drawing.Point(599, 94)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(46, 13)
        Me.T1.TabIndex = 366
        Me.T1.Text = "เริ่มงาน:"
        Me.T1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gexLeaveForm
        '
        Me.gexLeaveForm.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexLeaveForm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexLeaveForm.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.gexLeaveForm.DesignTimeLayout = GridEXLayout4
        Me.gexLeaveForm.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexLeaveForm.EmptyRows = True
        Me.gexLeaveForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexLeaveForm.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexLeaveForm.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexLeaveForm.GroupByBoxVisible = False
        Me.gexLeaveForm.Location = New System.Drawing.Point(4, 262)
        Me.gexLeaveForm.Name = "gexLeaveForm"
        Me.gexLeaveForm.RecordNavigator = True
        Me.gexLeaveForm.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexLeaveForm.RowFormatStyle.Blend = 0.7!
        Me.gexLeaveForm.Size = New System.Drawing.Size(1100, 168)
        Me.gexLeaveForm.TabIndex = 16
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.mccTp)
        Me.GroupBox1.Controls.Add(Me.lblName)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txtLeaveMemo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ccbDate_Save)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.mcc_Type_Leave)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.mcc_PersonID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_Document_No)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.ck_Leaveregulations)
        Me.GroupBox1.Location = New System.Drawing.Point(2, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(587, 159)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(459, 137)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 13)
        Me.Label23.TabIndex = 367
        Me.Label23.Text = "เริ่มงาน:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(459, 118)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 366
        Me.Label22.Text = "เริ่มงาน:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(459, 101)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 13)
        Me.Label21.TabIndex = 365
        Me.Label21.Text = "เริ่มงาน:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(419, 134)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 20)
        Me.Button2.TabIndex = 364
        Me.Button2.Text = "*_*"
        '
        'mccTp
        '
        Me.mccTp.BackColor = System.Drawing.Color.SeaShell
        Me.mccTp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.mccTp.DesignTimeLayout = GridEXLayout5
        Me.mccTp.DisplayMember = "P_Name"
        Me.mccTp.Enabled = False
        Me.mccTp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccTp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccTp.Location = New System.Drawing.Point(460, 7)
        Me.mccTp.Name = "mccTp"
        Me.mccTp.Size = New System.Drawing.Size(121, 20)
        Me.mccTp.TabIndex = 298
        Me.mccTp.ValueMember = "P_Type"
        Me.mccTp.Visible = False
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Location = New System.Drawing.Point(264, 10)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(320, 20)
        Me.lblName.TabIndex = 14
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Lbl_LeaveConfig)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(264, 29)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 67)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "สรุปการลา"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(154, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 30)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "ลาหักเงิน"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(256, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 23)
        Me.Label20.TabIndex = 14
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(272, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 30)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "คงเหลือ"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_LeaveConfig
        '
        Me.Lbl_LeaveConfig.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.Lbl_LeaveConfig.Location = New System.Drawing.Point(2, 39)
        Me.Lbl_LeaveConfig.Name = "Lbl_LeaveConfig"
        Me.Lbl_LeaveConfig.Size = New System.Drawing.Size(88, 23)
        Me.Lbl_LeaveConfig.TabIndex = 12
        Me.Lbl_LeaveConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(-2, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 30)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "สิทธิการลาที่ลาได้"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.Label14.Location = New System.Drawing.Point(202, 39)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 23)
        Me.Label14.TabIndex = 10
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(210, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 30)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "รวม"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label11.Location = New System.Drawing.Point(146, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 23)
        Me.Label11.TabIndex = 8
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label12.Location = New System.Drawing.Point(88, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 23)
        Me.Label12.TabIndex = 6
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(88, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 30)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "ลาไม่หักเงิน"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLeaveMemo
        '
        Me.txtLeaveMemo.Location = New System.Drawing.Point(118, 98)
        Me.txtLeaveMemo.Multiline = True
        Me.txtLeaveMemo.Name = "txtLeaveMemo"
        Me.txtLeaveMemo.Size = New System.Drawing.Size(297, 56)
        Me.txtLeaveMemo.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(2, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "เหตุผลในการลา"
        '
        'ccbDate_Save
        '
        Me.ccbDate_Save.BindableValue = New Date(2004, 4, 6, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbDate_Save.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDate_Save.DropDownCalendar.Name = ""
        Me.ccbDate_Save.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDate_Save.DropDownCalendar.TabIndex = 0
        Me.ccbDate_Save.Location = New System.Drawing.Point(118, 75)
        Me.ccbDate_Save.Name = "ccbDate_Save"
        Me.ccbDate_Save.Size = New System.Drawing.Size(138, 20)
        Me.ccbDate_Save.TabIndex = 9
        Me.ccbDate_Save.Value = New Date(2004, 4, 6, 0, 0, 0, 0)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 33)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "วันที่บันทึกการลา"
        '
        'mcc_Type_Leave
        '
        Me.mcc_Type_Leave.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Type_Leave.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.mcc_Type_Leave.DesignTimeLayout = GridEXLayout6
        Me.mcc_Type_Leave.DisplayMember = "Leave_NameT"
        Me.mcc_Type_Leave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Type_Leave.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_Type_Leave.Location = New System.Drawing.Point(118, 53)
        Me.mcc_Type_Leave.Name = "mcc_Type_Leave"
        Me.mcc_Type_Leave.Size = New System.Drawing.Size(138, 20)
        Me.mcc_Type_Leave.TabIndex = 7
        Me.mcc_Type_Leave.ValueMember = "ID_Leave"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "ความประสงค์ขอลา"
        '
        'mcc_PersonID
        '
        Me.mcc_PersonID.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_PersonID.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.mcc_PersonID.DesignTimeLayout = GridEXLayout7
        Me.mcc_PersonID.DisplayMember = "PersonCode"
        Me.mcc_PersonID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_PersonID.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_PersonID.Location = New System.Drawing.Point(118, 10)
        Me.mcc_PersonID.Name = "mcc_PersonID"
        Me.mcc_PersonID.Size = New System.Drawing.Size(138, 20)
        Me.mcc_PersonID.TabIndex = 4
        Me.mcc_PersonID.ValueMember = "PersonID"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(2, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "รหัสพนักงาน"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "เลขที่เอกสาร"
        '
        'txt_Document_No
        '
        Me.txt_Document_No.Location = New System.Drawing.Point(118, 31)
        Me.txt_Document_No.Name = "txt_Document_No"
        Me.txt_Document_No.Size = New System.Drawing.Size(138, 20)
        Me.txt_Document_No.TabIndex = 0
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(419, 99)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 34)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 362
        Me.PictureBox3.TabStop = False
        '
        'ck_Leaveregulations
        '
        Me.ck_Leaveregulations.AutoSize = True
        Me.ck_Leaveregulations.Location = New System.Drawing.Point(6, 122)
        Me.ck_Leaveregulations.Name = "ck_Leaveregulations"
        Me.ck_Leaveregulations.Size = New System.Drawing.Size(88, 17)
        Me.ck_Leaveregulations.TabIndex = 368
        Me.ck_Leaveregulations.Text = "ลาผิดระเบียบ"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.CkShiftOrder2)
        Me.GroupBox3.Controls.Add(Me.CkShiftOrder1)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.mccType_Leave)
        Me.GroupBox3.Controls.Add(Me.txt_leave_TimeTotal)
        Me.GroupBox3.Controls.Add(Me.txt_leave_TimeE)
        Me.GroupBox3.Controls.Add(Me.txt_leave_TimeS)
        Me.GroupBox3.Controls.Add(Me.txt_Leave_DateTotal)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.ccbLeave_DateE)
        Me.GroupBox3.Controls.Add(Me.ccbLeave_DateS)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 178)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(453, 79)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(288, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 20)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "++"
        '
        'CkShiftOrder2
        '
        Me.CkShiftOrder2.Location = New System.Drawing.Point(11, 55)
        Me.CkShiftOrder2.Name = "CkShiftOrder2"
        Me.CkShiftOrder2.Size = New System.Drawing.Size(60, 20)
        Me.CkShiftOrder2.TabIndex = 31
        Me.CkShiftOrder2.Text = "เวร 2"
        '
        'CkShiftOrder1
        '
        Me.CkShiftOrder1.Checked = True
        Me.CkShiftOrder1.Location = New System.Drawing.Point(11, 33)
        Me.CkShiftOrder1.Name = "CkShiftOrder1"
        Me.CkShiftOrder1.Size = New System.Drawing.Size(60, 20)
        Me.CkShiftOrder1.TabIndex = 30
        Me.CkShiftOrder1.TabStop = True
        Me.CkShiftOrder1.Text = "เวร 1"
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(261, 11)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 20)
        Me.Button3.TabIndex = 29
        Me.Button3.Text = "!!!"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(80, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 16)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "วันที่"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "ชนิดการลา"
        '
        'mccType_Leave
        '
        Me.mccType_Leave.BackColor = System.Drawing.SystemColors.Window
        Me.mccType_Leave.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.mccType_Leave.DesignTimeLayout = GridEXLayout8
        Me.mccType_Leave.DisplayMember = "P_Name"
        Me.mccType_Leave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccType_Leave.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccType_Leave.Location = New System.Drawing.Point(118, 11)
        Me.mccType_Leave.Name = "mccType_Leave"
        Me.mccType_Leave.Size = New System.Drawing.Size(138, 20)
        Me.mccType_Leave.TabIndex = 23
        Me.mccType_Leave.ValueMember = "ID"
        '
        'txt_leave_TimeTotal
        '
        Me.txt_leave_TimeTotal.Location = New System.Drawing.Point(370, 54)
        Me.txt_leave_TimeTotal.Mask = "##:##"
        Me.txt_leave_TimeTotal.Name = "txt_leave_TimeTotal"
        Me.txt_leave_TimeTotal.Size = New System.Drawing.Size(40, 20)
        Me.txt_leave_TimeTotal.TabIndex = 22
        Me.txt_leave_TimeTotal.Text = "  :  "
        Me.txt_leave_TimeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_leave_TimeE
        '
        Me.txt_leave_TimeE.Location = New System.Drawing.Point(370, 32)
        Me.txt_leave_TimeE.Mask = "##:##"
        Me.txt_leave_TimeE.Name = "txt_leave_TimeE"
        Me.txt_leave_TimeE.Size = New System.Drawing.Size(40, 20)
        Me.txt_leave_TimeE.TabIndex = 20
        Me.txt_leave_TimeE.Text = "  :  "
        Me.txt_leave_TimeE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_leave_TimeS
        '
        Me.txt_leave_TimeS.Location = New System.Drawing.Point(328, 32)
        Me.txt_leave_TimeS.Mask = "##:##"
        Me.txt_leave_TimeS.Name = "txt_leave_TimeS"
        Me.txt_leave_TimeS.Size = New System.Drawing.Size(40, 20)
        Me.txt_leave_TimeS.TabIndex = 19
        Me.txt_leave_TimeS.Text = "  :  "
        Me.txt_leave_TimeS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Leave_DateTotal
        '
        Me.txt_Leave_DateTotal.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.txt_Leave_DateTotal.Location = New System.Drawing.Point(328, 54)
        Me.txt_Leave_DateTotal.Name = "txt_Leave_DateTotal"
        Me.txt_Leave_DateTotal.Size = New System.Drawing.Size(40, 20)
        Me.txt_Leave_DateTotal.TabIndex = 17
        Me.txt_Leave_DateTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(416, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "วัน"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(84, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 20)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "ถึง"
        '
        'ccbLeave_DateE
        '
        Me.ccbLeave_DateE.BindableValue = New Date(2004, 4, 6, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbLeave_DateE.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbLeave_DateE.DropDownCalendar.Name = ""
        Me.ccbLeave_DateE.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbLeave_DateE.DropDownCalendar.TabIndex = 0
        Me.ccbLeave_DateE.Location = New System.Drawing.Point(118, 54)
        Me.ccbLeave_DateE.Name = "ccbLeave_DateE"
        Me.ccbLeave_DateE.Size = New System.Drawing.Size(138, 20)
        Me.ccbLeave_DateE.TabIndex = 11
        Me.ccbLeave_DateE.Value = New Date(2004, 4, 6, 0, 0, 0, 0)
        '
        'ccbLeave_DateS
        '
        Me.ccbLeave_DateS.BindableValue = New Date(2004, 4, 6, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbLeave_DateS.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbLeave_DateS.DropDownCalendar.Name = ""
        Me.ccbLeave_DateS.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbLeave_DateS.DropDownCalendar.TabIndex = 0
        Me.ccbLeave_DateS.Location = New System.Drawing.Point(118, 32)
        Me.ccbLeave_DateS.Name = "ccbLeave_DateS"
        Me.ccbLeave_DateS.Size = New System.Drawing.Size(138, 20)
        Me.ccbLeave_DateS.TabIndex = 10
        Me.ccbLeave_DateS.Value = New Date(2004, 4, 6, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(264, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "เริ่มเวลา"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(261, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "รวมจำนวน"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton4)
        Me.GroupBox4.Controls.Add(Me.rdoType_Money)
        Me.GroupBox4.Location = New System.Drawing.Point(460, 153)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(128, 58)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(5, 35)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Text = "ลาหักเงิน"
        '
        'rdoType_Money
        '
        Me.rdoType_Money.AutoSize = True
        Me.rdoType_Money.Checked = True
        Me.rdoType_Money.Location = New System.Drawing.Point(5, 8)
        Me.rdoType_Money.Name = "rdoType_Money"
        Me.rdoType_Money.Size = New System.Drawing.Size(81, 17)
        Me.rdoType_Money.TabIndex = 0
        Me.rdoType_Money.TabStop = True
        Me.rdoType_Money.Text = "ลาไม่หักเงิน"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(463, 234)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(137, 20)
        Me.CheckBox1.TabIndex = 22
        Me.CheckBox1.Text = "แสดงใบลาทุกสถานะ"
        '
        'ckShow
        '
        Me.ckShow.Checked = True
        Me.ckShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckShow.Location = New System.Drawing.Point(463, 212)
        Me.ckShow.Name = "ckShow"
        Me.ckShow.Size = New System.Drawing.Size(137, 23)
        Me.ckShow.TabIndex = 21
        Me.ckShow.Text = "ไม่แสดงลาที่ลบแล้ว"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(601, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(92, 90)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 271
        Me.PictureBox1.TabStop = False
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(685, 94)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(94, 13)
        Me.L1.TabIndex = 283
        Me.L1.Text = "fffffffffffffffffffffffffffff"
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Azure
        Me.Splitter1.Location = New System.Drawing.Point(184, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 435)
        Me.Splitter1.TabIndex = 21
        Me.Splitter1.TabStop = False
        '
        'ButtonBar1
        '
        Me.ButtonBar1.Controls.Add(Me.ButtonBarContainerControl1)
        Me.ButtonBar1.Dock = System.Windows.Forms.DockStyle.Left
        ButtonBarGroup1.Container = True
        ButtonBarGroup1.ContainerControl = Me.ButtonBarContainerControl1
        ButtonBarGroup1.Key = "Group1"
        ButtonBarGroup1.Text = "ประวัติพนักงาน"
        Me.ButtonBar1.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {ButtonBarGroup1})
        Me.ButtonBar1.Location = New System.Drawing.Point(0, 0)
        Me.ButtonBar1.Name = "ButtonBar1"
        Me.ButtonBar1.Size = New System.Drawing.Size(184, 435)
        Me.ButtonBar1.TabIndex = 20
        Me.ButtonBar1.Text = "ButtonBar1"
        '
        'frmLeaveForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1300, 512)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLeaveForm"
        Me.Text = "frmLeaveForm"
        Me.ButtonBarContainerControl1.ResumeLayout(False)
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.gexLeaveForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonBar1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
