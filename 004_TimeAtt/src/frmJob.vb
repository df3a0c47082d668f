Partial Public Class frmJob
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ButtonBarGroup1 As Janus.Windows.ButtonBar.ButtonBarGroup
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJob))
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout3 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout4 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout5 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout7 = New Janus.Windows.GridEX.GridEXLayout
        ButtonBarGroup1 = New Janus.Windows.ButtonBar.ButtonBarGroup
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.ButtonBarContainerControl1 = New Janus.Windows.ButtonBar.ButtonBarContainerControl
        Me.gexTree = New Janus.Windows.GridEX.GridEX
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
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
        Me.Sta_showcode = New System.Windows.Forms.StatusBarPanel
        Me.sta_status = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.Sta_showrecord = New System.Windows.Forms.StatusBarPanel
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Panel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtMachine = New System.Windows.Forms.TextBox
        Me.txt_RateMoney_bydepPer12 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_SocialRateMoney_bydep = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Ck_status = New System.Windows.Forms.ComboBox
        Me.Email = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.C3 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.JobCost_6 = New System.Windows.Forms.TextBox
        Me.JobCostName_6 = New System.Windows.Forms.ComboBox
        Me.JobCost_5 = New System.Windows.Forms.TextBox
        Me.JobCostName_5 = New System.Windows.Forms.ComboBox
        Me.JobCost_4 = New System.Windows.Forms.TextBox
        Me.JobCostName_4 = New System.Windows.Forms.ComboBox
        Me.JobCost_3 = New System.Windows.Forms.TextBox
        Me.JobCostName_3 = New System.Windows.Forms.ComboBox
        Me.JobCost_2 = New System.Windows.Forms.TextBox
        Me.JobCostName_2 = New System.Windows.Forms.ComboBox
        Me.JobCost_1 = New System.Windows.Forms.TextBox
        Me.JobCostName_1 = New System.Windows.Forms.ComboBox
        Me.C2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.C1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.grdPerson = New Janus.Windows.GridEX.GridEX
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.gexLeaveForm = New Janus.Windows.GridEX.GridEX
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel4 = New mdobler.XPCommonControls.XPGradientPanel
        Me.gexIncom = New Janus.Windows.GridEX.GridEX
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel5 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label8 = New System.Windows.Forms.Label
        Me.gexPoint = New Janus.Windows.GridEX.GridEX
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtJobName = New System.Windows.Forms.TextBox
        Me.lbl_remark = New System.Windows.Forms.Label
        Me.txtJobCode = New System.Windows.Forms.TextBox
        Me.txt_remark = New System.Windows.Forms.TextBox
        Me.lbl_groupcode = New System.Windows.Forms.Label
        Me.lbl_personid1 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.gex = New Janus.Windows.GridEX.GridEX
        Me.ImDoc = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.ButtonBar1 = New Janus.Windows.ButtonBar.ButtonBar
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.gex_ShiftHcount = New Janus.Windows.GridEX.GridEX
        Me.ButtonBarContainerControl1.SuspendLayout()
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sta_showcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sta_status, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sta_showrecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel3.SuspendLayout()
        CType(Me.grdPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        CType(Me.gexLeaveForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.XpGradientPanel4.SuspendLayout()
        CType(Me.gexIncom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.XpGradientPanel5.SuspendLayout()
        CType(Me.gexPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.gex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonBar1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.gex_ShiftHcount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonBarContainerControl1
        '
        Me.ButtonBarContainerControl1.Controls.Add(Me.gexTree)
        Me.ButtonBarContainerControl1.Location = New System.Drawing.Point(2, 24)
        Me.ButtonBarContainerControl1.Name = "ButtonBarContainerControl1"
        Me.ButtonBarContainerControl1.Size = New System.Drawing.Size(180, 421)
        Me.ButtonBarContainerControl1.TabIndex = 3
        '
        'gexTree
        '
        Me.gexTree.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.gexTree.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Ivory
        Me.gexTree.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.ColumnAutoResize = True
        Me.gexTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexTree.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTree.ExternalImageList = Me.img
        Me.gexTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.gexTree.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gexTree.GroupByBoxVisible = False
        Me.gexTree.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gexTree.GroupRowFormatStyle.BackColor = System.Drawing.Color.LightBlue
        GridEXLayout1.IsCurrentLayout = True
        GridEXLayout1.Key = "test"
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexTree.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEXLayout1})
        Me.gexTree.Location = New System.Drawing.Point(14, 33)
        Me.gexTree.Name = "gexTree"
        Me.gexTree.NewRowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.RecordNavigator = True
        Me.gexTree.RecordNavigatorText = " | "
        Me.gexTree.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.RowFormatStyle.BackColorGradient = System.Drawing.Color.White
        Me.gexTree.Size = New System.Drawing.Size(152, 298)
        Me.gexTree.TabIndex = 3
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
        Me.ImageList2.Images.SetKeyName(1, "")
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
        Me.tlbMenubar.EndColor = System.Drawing.Color.LightSeaGreen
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
        Me.tlbMenubar.Size = New System.Drawing.Size(951, 53)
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
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.ImageIndex = 12
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Tag = "13"
        Me.ToolBarButton13.Text = "   ออก"
        '
        'Sta_showcode
        '
        Me.Sta_showcode.Name = "Sta_showcode"
        Me.Sta_showcode.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.Sta_showcode.Width = 150
        '
        'sta_status
        '
        Me.sta_status.Name = "sta_status"
        Me.sta_status.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Icon = CType(resources.GetObject("StatusBarPanel4.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel4.Width = 30
        '
        'Sta_showrecord
        '
        Me.Sta_showrecord.Name = "Sta_showrecord"
        Me.Sta_showrecord.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.Sta_showrecord.Width = 300
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.TabControl2)
        Me.XpGradientPanel1.Controls.Add(Me.Splitter1)
        Me.XpGradientPanel1.Controls.Add(Me.ButtonBar1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSeaGreen
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(951, 447)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 33
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(189, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(762, 447)
        Me.TabControl2.TabIndex = 22
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(754, 421)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "ข้อมูลหน่วยงาน"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtMachine)
        Me.Panel1.Controls.Add(Me.txt_RateMoney_bydepPer12)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txt_SocialRateMoney_bydep)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Ck_status)
        Me.Panel1.Controls.Add(Me.Email)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.C3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.JobCost_6)
        Me.Panel1.Controls.Add(Me.JobCostName_6)
        Me.Panel1.Controls.Add(Me.JobCost_5)
        Me.Panel1.Controls.Add(Me.JobCostName_5)
        Me.Panel1.Controls.Add(Me.JobCost_4)
        Me.Panel1.Controls.Add(Me.JobCostName_4)
        Me.Panel1.Controls.Add(Me.JobCost_3)
        Me.Panel1.Controls.Add(Me.JobCostName_3)
        Me.Panel1.Controls.Add(Me.JobCost_2)
        Me.Panel1.Controls.Add(Me.JobCostName_2)
        Me.Panel1.Controls.Add(Me.JobCost_1)
        Me.Panel1.Controls.Add(Me.JobCostName_1)
        Me.Panel1.Controls.Add(Me.C2)
        Me.Panel1.Controls.Add(Me.C1)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtJobName)
        Me.Panel1.Controls.Add(Me.lbl_remark)
        Me.Panel1.Controls.Add(Me.txtJobCode)
        Me.Panel1.Controls.Add(Me.txt_remark)
        Me.Panel1.Controls.Add(Me.lbl_groupcode)
        Me.Panel1.Controls.Add(Me.lbl_personid1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.EndColor = System.Drawing.Color.LightSeaGreen
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(748, 415)
        Me.Panel1.StartColor = System.Drawing.Color.White
        Me.Panel1.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 13)
        Me.Label7.TabIndex = 314
        Me.Label7.Text = "รหัสเครื่องบันทึกเวลา"
        '
        'txtMachine
        '
        Me.txtMachine.Location = New System.Drawing.Point(125, 198)
        Me.txtMachine.Multiline = True
        Me.txtMachine.Name = "txtMachine"
        Me.txtMachine.Size = New System.Drawing.Size(475, 23)
        Me.txtMachine.TabIndex = 313
        Me.txtMachine.Tag = "MachineCode"
        '
        'txt_RateMoney_bydepPer12
        '
        Me.txt_RateMoney_bydepPer12.Location = New System.Drawing.Point(684, 146)
        Me.txt_RateMoney_bydepPer12.Name = "txt_RateMoney_bydepPer12"
        Me.txt_RateMoney_bydepPer12.Size = New System.Drawing.Size(74, 20)
        Me.txt_RateMoney_bydepPer12.TabIndex = 312
        Me.txt_RateMoney_bydepPer12.Tag = "RateMoney_bydepPer12"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(605, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 311
        Me.Label6.Text = "ค่าแรง/12 ชม"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SocialRateMoney_bydep
        '
        Me.txt_SocialRateMoney_bydep.Location = New System.Drawing.Point(527, 146)
        Me.txt_SocialRateMoney_bydep.Name = "txt_SocialRateMoney_bydep"
        Me.txt_SocialRateMoney_bydep.Size = New System.Drawing.Size(74, 20)
        Me.txt_SocialRateMoney_bydep.TabIndex = 310
        Me.txt_SocialRateMoney_bydep.Tag = "SocialRateMoney_bydep"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(367, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 13)
        Me.Label5.TabIndex = 309
        Me.Label5.Text = "ฐานค่าแรงขั้นต่ำตามหน่วยงาน"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 308
        Me.Label4.Text = "สถานะ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ck_status
        '
        Me.Ck_status.BackColor = System.Drawing.Color.PaleGreen
        Me.Ck_status.FormattingEnabled = True
        Me.Ck_status.Items.AddRange(New Object() {"-", "ยกเลิกการใช้งาน"})
        Me.Ck_status.Location = New System.Drawing.Point(125, 146)
        Me.Ck_status.Name = "Ck_status"
        Me.Ck_status.Size = New System.Drawing.Size(156, 21)
        Me.Ck_status.TabIndex = 307
        Me.Ck_status.Tag = "Ck_status"
        '
        'Email
        '
        Me.Email.Location = New System.Drawing.Point(276, 6)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(324, 20)
        Me.Email.TabIndex = 306
        Me.Email.Tag = "email"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(230, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 305
        Me.Label3.Text = "E-mail"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C3
        '
        Me.C3.BindableValue = New Date(2012, 1, 1, 0, 0, 0, 0)
        Me.C3.CustomFormat = "dd/MMM/yyyy"
        Me.C3.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        '
        '
        Me.C3.DropDownCalendar.Location = New System.Drawing.Point(15, 35)
        Me.C3.DropDownCalendar.Name = ""
        Me.C3.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.C3.DropDownCalendar.TabIndex = 0
        Me.C3.Location = New System.Drawing.Point(485, 54)
        Me.C3.Name = "C3"
        Me.C3.ShowNullButton = True
        Me.C3.Size = New System.Drawing.Size(115, 20)
        Me.C3.TabIndex = 304
        Me.C3.Tag = "CancelDate"
        Me.C3.Value = New Date(2012, 1, 1, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(397, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 303
        Me.Label2.Text = "วันยกเลิกสัญญา"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'JobCost_6
        '
        Me.JobCost_6.Location = New System.Drawing.Point(527, 123)
        Me.JobCost_6.Name = "JobCost_6"
        Me.JobCost_6.Size = New System.Drawing.Size(74, 20)
        Me.JobCost_6.TabIndex = 302
        Me.JobCost_6.Tag = "JobCost_6"
        '
        'JobCostName_6
        '
        Me.JobCostName_6.BackColor = System.Drawing.Color.AntiqueWhite
        Me.JobCostName_6.FormattingEnabled = True
        Me.JobCostName_6.Location = New System.Drawing.Point(365, 122)
        Me.JobCostName_6.Name = "JobCostName_6"
        Me.JobCostName_6.Size = New System.Drawing.Size(156, 21)
        Me.JobCostName_6.TabIndex = 301
        Me.JobCostName_6.Tag = "JobCostName_6"
        '
        'JobCost_5
        '
        Me.JobCost_5.Location = New System.Drawing.Point(527, 101)
        Me.JobCost_5.Name = "JobCost_5"
        Me.JobCost_5.Size = New System.Drawing.Size(74, 20)
        Me.JobCost_5.TabIndex = 300
        Me.JobCost_5.Tag = "JobCost_5"
        '
        'JobCostName_5
        '
        Me.JobCostName_5.BackColor = System.Drawing.Color.AntiqueWhite
        Me.JobCostName_5.FormattingEnabled = True
        Me.JobCostName_5.Location = New System.Drawing.Point(365, 100)
        Me.JobCostName_5.Name = "JobCostName_5"
        Me.JobCostName_5.Size = New System.Drawing.Size(156, 21)
        Me.JobCostName_5.TabIndex = 299
        Me.JobCostName_5.Tag = "JobCostName_5"
        '
        'JobCost_4
        '
        Me.JobCost_4.Location = New System.Drawing.Point(527, 78)
        Me.JobCost_4.Name = "JobCost_4"
        Me.JobCost_4.Size = New System.Drawing.Size(74, 20)
        Me.JobCost_4.TabIndex = 298
        Me.JobCost_4.Tag = "JobCost_4"
        '
        'JobCostName_4
        '
        Me.JobCostName_4.BackColor = System.Drawing.Color.AntiqueWhite
        Me.JobCostName_4.FormattingEnabled = True
        Me.JobCostName_4.Location = New System.Drawing.Point(365, 78)
        Me.JobCostName_4.Name = "JobCostName_4"
        Me.JobCostName_4.Size = New System.Drawing.Size(156, 21)
        Me.JobCostName_4.TabIndex = 297
        Me.JobCostName_4.Tag = "JobCostName_4"
        '
        'JobCost_3
        '
        Me.JobCost_3.Location = New System.Drawing.Point(287, 123)
        Me.JobCost_3.Name = "JobCost_3"
        Me.JobCost_3.Size = New System.Drawing.Size(74, 20)
        Me.JobCost_3.TabIndex = 296
        Me.JobCost_3.Tag = "JobCost_3"
        '
        'JobCostName_3
        '
        Me.JobCostName_3.BackColor = System.Drawing.Color.AntiqueWhite
        Me.JobCostName_3.FormattingEnabled = True
        Me.JobCostName_3.Location = New System.Drawing.Point(125, 123)
        Me.JobCostName_3.Name = "JobCostName_3"
        Me.JobCostName_3.Size = New System.Drawing.Size(156, 21)
        Me.JobCostName_3.TabIndex = 295
        Me.JobCostName_3.Tag = "JobCostName_3"
        '
        'JobCost_2
        '
        Me.JobCost_2.Location = New System.Drawing.Point(287, 100)
        Me.JobCost_2.Name = "JobCost_2"
        Me.JobCost_2.Size = New System.Drawing.Size(74, 20)
        Me.JobCost_2.TabIndex = 294
        Me.JobCost_2.Tag = "JobCost_2"
        '
        'JobCostName_2
        '
        Me.JobCostName_2.BackColor = System.Drawing.Color.AntiqueWhite
        Me.JobCostName_2.FormattingEnabled = True
        Me.JobCostName_2.Location = New System.Drawing.Point(125, 100)
        Me.JobCostName_2.Name = "JobCostName_2"
        Me.JobCostName_2.Size = New System.Drawing.Size(156, 21)
        Me.JobCostName_2.TabIndex = 293
        Me.JobCostName_2.Tag = "JobCostName_2"
        '
        'JobCost_1
        '
        Me.JobCost_1.Location = New System.Drawing.Point(287, 78)
        Me.JobCost_1.Name = "JobCost_1"
        Me.JobCost_1.Size = New System.Drawing.Size(74, 20)
        Me.JobCost_1.TabIndex = 292
        Me.JobCost_1.Tag = "JobCost_1"
        '
        'JobCostName_1
        '
        Me.JobCostName_1.BackColor = System.Drawing.Color.AntiqueWhite
        Me.JobCostName_1.FormattingEnabled = True
        Me.JobCostName_1.Location = New System.Drawing.Point(125, 78)
        Me.JobCostName_1.Name = "JobCostName_1"
        Me.JobCostName_1.Size = New System.Drawing.Size(156, 21)
        Me.JobCostName_1.TabIndex = 291
        Me.JobCostName_1.Tag = "JobCostName_1"
        '
        'C2
        '
        Me.C2.BindableValue = New Date(2012, 1, 1, 0, 0, 0, 0)
        Me.C2.CustomFormat = "dd/MMM/yyyy"
        Me.C2.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        '
        '
        Me.C2.DropDownCalendar.Location = New System.Drawing.Point(15, 35)
        Me.C2.DropDownCalendar.Name = ""
        Me.C2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.C2.DropDownCalendar.TabIndex = 0
        Me.C2.Location = New System.Drawing.Point(246, 54)
        Me.C2.Name = "C2"
        Me.C2.Size = New System.Drawing.Size(115, 20)
        Me.C2.TabIndex = 290
        Me.C2.Tag = "enddate"
        Me.C2.Value = New Date(2012, 1, 1, 0, 0, 0, 0)
        '
        'C1
        '
        Me.C1.BindableValue = New Date(2012, 1, 1, 0, 0, 0, 0)
        Me.C1.CustomFormat = "dd/MMM/yyyy"
        Me.C1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        '
        '
        Me.C1.DropDownCalendar.Location = New System.Drawing.Point(15, 35)
        Me.C1.DropDownCalendar.Name = ""
        Me.C1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.C1.DropDownCalendar.TabIndex = 0
        Me.C1.Location = New System.Drawing.Point(125, 54)
        Me.C1.Name = "C1"
        Me.C1.Size = New System.Drawing.Size(115, 20)
        Me.C1.TabIndex = 289
        Me.C1.Tag = "startdate"
        Me.C1.Value = New Date(2012, 1, 1, 0, 0, 0, 0)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(5, 227)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(740, 183)
        Me.TabControl1.TabIndex = 32
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(732, 157)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "พนักงานประจำหน่วย"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.grdPerson)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LightSeaGreen
        Me.XpGradientPanel3.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(726, 151)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 3
        '
        'grdPerson
        '
        Me.grdPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grdPerson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdPerson.BackColor = System.Drawing.Color.Honeydew
        Me.grdPerson.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedThin
        Me.grdPerson.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Office2003
        Me.grdPerson.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grdPerson.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grdPerson.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grdPerson.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grdPerson.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.grdPerson.DesignTimeLayout = GridEXLayout2
        Me.grdPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.grdPerson.EmptyRows = True
        Me.grdPerson.FlatBorderColor = System.Drawing.Color.Empty
        Me.grdPerson.FlatBorderInHeaders = False
        Me.grdPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grdPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dashed
        Me.grdPerson.GroupByBoxVisible = False
        Me.grdPerson.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grdPerson.HasEditorsControlStyle = True
        Me.grdPerson.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.grdPerson.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grdPerson.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdPerson.Location = New System.Drawing.Point(3, 3)
        Me.grdPerson.Name = "grdPerson"
        Me.grdPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.grdPerson.SelectedFormatStyle.Blend = 0
        Me.grdPerson.Size = New System.Drawing.Size(716, 151)
        Me.grdPerson.TabIndex = 325
        Me.grdPerson.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(732, 157)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "จำนวนพนักงานในหน่วย"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.gexLeaveForm)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSeaGreen
        Me.XpGradientPanel2.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(726, 151)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 3
        '
        'gexLeaveForm
        '
        Me.gexLeaveForm.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexLeaveForm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gexLeaveForm.BackColor = System.Drawing.Color.Honeydew
        Me.gexLeaveForm.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedThin
        Me.gexLeaveForm.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Office2003
        Me.gexLeaveForm.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexLeaveForm.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexLeaveForm.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexLeaveForm.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexLeaveForm.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.gexLeaveForm.DesignTimeLayout = GridEXLayout3
        Me.gexLeaveForm.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexLeaveForm.EmptyRows = True
        Me.gexLeaveForm.FlatBorderColor = System.Drawing.Color.Empty
        Me.gexLeaveForm.FlatBorderInHeaders = False
        Me.gexLeaveForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexLeaveForm.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexLeaveForm.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dashed
        Me.gexLeaveForm.GroupByBoxVisible = False
        Me.gexLeaveForm.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexLeaveForm.HasEditorsControlStyle = True
        Me.gexLeaveForm.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.gexLeaveForm.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexLeaveForm.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexLeaveForm.Location = New System.Drawing.Point(3, 3)
        Me.gexLeaveForm.Name = "gexLeaveForm"
        Me.gexLeaveForm.NewRowFormatStyle.BackColor = System.Drawing.Color.White
        Me.gexLeaveForm.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexLeaveForm.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gexLeaveForm.SelectedFormatStyle.Blend = 0
        Me.gexLeaveForm.Size = New System.Drawing.Size(716, 151)
        Me.gexLeaveForm.TabIndex = 325
        Me.gexLeaveForm.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.gexLeaveForm.TotalRowFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gexLeaveForm.TotalRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.XpGradientPanel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(732, 157)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "เงินได้/เงินหักประจำหน่วย"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.Controls.Add(Me.gexIncom)
        Me.XpGradientPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel4.EndColor = System.Drawing.Color.LightSeaGreen
        Me.XpGradientPanel4.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel4.Name = "XpGradientPanel4"
        Me.XpGradientPanel4.Size = New System.Drawing.Size(726, 151)
        Me.XpGradientPanel4.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel4.TabIndex = 2
        '
        'gexIncom
        '
        Me.gexIncom.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexIncom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gexIncom.BackColor = System.Drawing.Color.Honeydew
        Me.gexIncom.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedThin
        Me.gexIncom.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Office2003
        Me.gexIncom.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexIncom.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexIncom.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexIncom.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexIncom.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.gexIncom.DesignTimeLayout = GridEXLayout4
        Me.gexIncom.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexIncom.EmptyRows = True
        Me.gexIncom.FlatBorderColor = System.Drawing.Color.Empty
        Me.gexIncom.FlatBorderInHeaders = False
        Me.gexIncom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexIncom.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexIncom.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dashed
        Me.gexIncom.GroupByBoxVisible = False
        Me.gexIncom.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexIncom.HasEditorsControlStyle = True
        Me.gexIncom.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.gexIncom.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexIncom.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexIncom.Location = New System.Drawing.Point(3, 3)
        Me.gexIncom.Name = "gexIncom"
        Me.gexIncom.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexIncom.SelectedFormatStyle.Blend = 0
        Me.gexIncom.Size = New System.Drawing.Size(716, 151)
        Me.gexIncom.TabIndex = 325
        Me.gexIncom.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.XpGradientPanel5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(732, 157)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "กำหนดค่าจุด"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'XpGradientPanel5
        '
        Me.XpGradientPanel5.Controls.Add(Me.Label8)
        Me.XpGradientPanel5.Controls.Add(Me.gexPoint)
        Me.XpGradientPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel5.EndColor = System.Drawing.Color.LightSeaGreen
        Me.XpGradientPanel5.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel5.Name = "XpGradientPanel5"
        Me.XpGradientPanel5.Size = New System.Drawing.Size(726, 151)
        Me.XpGradientPanel5.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel5.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkRed
        Me.Label8.Location = New System.Drawing.Point(3, 134)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(183, 17)
        Me.Label8.TabIndex = 330
        Me.Label8.Text = "**รหัสห้ามซ้ำกับรหัสโทษทางวินัย"
        '
        'gexPoint
        '
        Me.gexPoint.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexPoint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gexPoint.BackColor = System.Drawing.Color.Honeydew
        Me.gexPoint.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedThin
        Me.gexPoint.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Office2003
        Me.gexPoint.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexPoint.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexPoint.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexPoint.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexPoint.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.gexPoint.DesignTimeLayout = GridEXLayout5
        Me.gexPoint.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPoint.EmptyRows = True
        Me.gexPoint.FlatBorderColor = System.Drawing.Color.Empty
        Me.gexPoint.FlatBorderInHeaders = False
        Me.gexPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPoint.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPoint.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dashed
        Me.gexPoint.GroupByBoxVisible = False
        Me.gexPoint.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexPoint.HasEditorsControlStyle = True
        Me.gexPoint.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.gexPoint.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexPoint.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexPoint.Location = New System.Drawing.Point(3, 3)
        Me.gexPoint.Name = "gexPoint"
        Me.gexPoint.NewRowFormatStyle.BackColor = System.Drawing.Color.White
        Me.gexPoint.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPoint.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gexPoint.SelectedFormatStyle.Blend = 0
        Me.gexPoint.Size = New System.Drawing.Size(720, 151)
        Me.gexPoint.TabIndex = 325
        Me.gexPoint.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 288
        Me.Label1.Text = "วันเริ่ม/สิ้นสุดสัญญา"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJobName
        '
        Me.txtJobName.Enabled = False
        Me.txtJobName.Location = New System.Drawing.Point(125, 29)
        Me.txtJobName.Name = "txtJobName"
        Me.txtJobName.Size = New System.Drawing.Size(475, 20)
        Me.txtJobName.TabIndex = 287
        Me.txtJobName.Tag = ""
        '
        'lbl_remark
        '
        Me.lbl_remark.Location = New System.Drawing.Point(9, 176)
        Me.lbl_remark.Name = "lbl_remark"
        Me.lbl_remark.Size = New System.Drawing.Size(64, 16)
        Me.lbl_remark.TabIndex = 284
        Me.lbl_remark.Text = "หมายเหตุ"
        '
        'txtJobCode
        '
        Me.txtJobCode.Enabled = False
        Me.txtJobCode.Location = New System.Drawing.Point(125, 6)
        Me.txtJobCode.Name = "txtJobCode"
        Me.txtJobCode.Size = New System.Drawing.Size(99, 20)
        Me.txtJobCode.TabIndex = 10
        Me.txtJobCode.Tag = ""
        '
        'txt_remark
        '
        Me.txt_remark.Location = New System.Drawing.Point(125, 169)
        Me.txt_remark.Multiline = True
        Me.txt_remark.Name = "txt_remark"
        Me.txt_remark.Size = New System.Drawing.Size(475, 23)
        Me.txt_remark.TabIndex = 80
        Me.txt_remark.Tag = "remark"
        '
        'lbl_groupcode
        '
        Me.lbl_groupcode.Location = New System.Drawing.Point(4, 6)
        Me.lbl_groupcode.Name = "lbl_groupcode"
        Me.lbl_groupcode.Size = New System.Drawing.Size(104, 16)
        Me.lbl_groupcode.TabIndex = 280
        Me.lbl_groupcode.Text = "รหัสหน่วยงาน"
        Me.lbl_groupcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_personid1
        '
        Me.lbl_personid1.Location = New System.Drawing.Point(4, 30)
        Me.lbl_personid1.Name = "lbl_personid1"
        Me.lbl_personid1.Size = New System.Drawing.Size(96, 16)
        Me.lbl_personid1.TabIndex = 284
        Me.lbl_personid1.Text = "ชื่อหน่วยงาน"
        Me.lbl_personid1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.gex)
        Me.TabPage6.Controls.Add(Me.ToolStrip1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(754, 421)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "เอกสารของหน่วยงาน"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'gex
        '
        Me.gex.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gex.BackColor = System.Drawing.Color.Honeydew
        Me.gex.ColumnAutoResize = True
        Me.gex.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.gex.DesignTimeLayout = GridEXLayout7
        Me.gex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gex.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gex.EmptyRows = True
        Me.gex.ExternalImageList = Me.ImDoc
        Me.gex.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.gex.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gex.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dashed
        Me.gex.Location = New System.Drawing.Point(3, 28)
        Me.gex.Name = "gex"
        Me.gex.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gex.Size = New System.Drawing.Size(748, 390)
        Me.gex.TabIndex = 291
        '
        'ImDoc
        '
        Me.ImDoc.ImageStream = CType(resources.GetObject("ImDoc.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImDoc.TransparentColor = System.Drawing.Color.Transparent
        Me.ImDoc.Images.SetKeyName(0, "")
        Me.ImDoc.Images.SetKeyName(1, "")
        Me.ImDoc.Images.SetKeyName(2, "")
        Me.ImDoc.Images.SetKeyName(3, "")
        Me.ImDoc.Images.SetKeyName(4, "question.ico")
        Me.ImDoc.Images.SetKeyName(5, "Oficina_PDF.ico")
        Me.ImDoc.Images.SetKeyName(6, "Imagen_BMP.ico")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.ToolStripLabel2, Me.ToolStripLabel1, Me.ToolStripLabel4})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(748, 25)
        Me.ToolStrip1.TabIndex = 290
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Image = CType(resources.GetObject("ToolStripLabel3.Image"), System.Drawing.Image)
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(47, 22)
        Me.ToolStripLabel3.Text = "เพิ่ม"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Image = CType(resources.GetObject("ToolStripLabel2.Image"), System.Drawing.Image)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(47, 22)
        Me.ToolStripLabel2.Text = "เปิด"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Image = CType(resources.GetObject("ToolStripLabel1.Image"), System.Drawing.Image)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel1.Text = "ลบ"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Image = CType(resources.GetObject("ToolStripLabel4.Image"), System.Drawing.Image)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripLabel4.Text = "เปิด Path"
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Azure
        Me.Splitter1.Location = New System.Drawing.Point(184, 0)
        Me.Splitter1.MinExtra = 15
        Me.Splitter1.MinSize = 15
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(5, 447)
        Me.Splitter1.TabIndex = 20
        Me.Splitter1.TabStop = False
        '
        'ButtonBar1
        '
        Me.ButtonBar1.Controls.Add(Me.ButtonBarContainerControl1)
        Me.ButtonBar1.Dock = System.Windows.Forms.DockStyle.Left
        ButtonBarGroup1.Container = True
        ButtonBarGroup1.ContainerControl = Me.ButtonBarContainerControl1
        ButtonBarGroup1.Key = "Group1"
        ButtonBarGroup1.Text = "หน่วยงาน"
        Me.ButtonBar1.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {ButtonBarGroup1})
        Me.ButtonBar1.Location = New System.Drawing.Point(0, 0)
        Me.ButtonBar1.Name = "ButtonBar1"
        Me.ButtonBar1.Size = New System.Drawing.Size(184, 447)
        Me.ButtonBar1.TabIndex = 10
        Me.ButtonBar1.Text = "ButtonBar1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "xls|*.xls*"
        Me.OpenFileDialog1.FilterIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.gex_ShiftHcount)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(732, 157)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "จำนวนพนักงานตามช่วงเวลาการทำงาน / วัน"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'gex_ShiftHcount
        '
        Me.gex_ShiftHcount.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gex_ShiftHcount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gex_ShiftHcount.BackColor = System.Drawing.Color.Honeydew
        Me.gex_ShiftHcount.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedThin
        Me.gex_ShiftHcount.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Office2003
        Me.gex_ShiftHcount.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gex_ShiftHcount.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gex_ShiftHcount.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gex_ShiftHcount.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gex_ShiftHcount.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.gex_ShiftHcount.DesignTimeLayout = GridEXLayout6
        Me.gex_ShiftHcount.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gex_ShiftHcount.EmptyRows = True
        Me.gex_ShiftHcount.FlatBorderColor = System.Drawing.Color.Empty
        Me.gex_ShiftHcount.FlatBorderInHeaders = False
        Me.gex_ShiftHcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gex_ShiftHcount.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gex_ShiftHcount.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dashed
        Me.gex_ShiftHcount.GroupByBoxVisible = False
        Me.gex_ShiftHcount.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gex_ShiftHcount.HasEditorsControlStyle = True
        Me.gex_ShiftHcount.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.gex_ShiftHcount.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gex_ShiftHcount.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gex_ShiftHcount.Location = New System.Drawing.Point(6, 3)
        Me.gex_ShiftHcount.Name = "gex_ShiftHcount"
        Me.gex_ShiftHcount.NewRowFormatStyle.BackColor = System.Drawing.Color.White
        Me.gex_ShiftHcount.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gex_ShiftHcount.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gex_ShiftHcount.SelectedFormatStyle.Blend = 0
        Me.gex_ShiftHcount.Size = New System.Drawing.Size(720, 151)
        Me.gex_ShiftHcount.TabIndex = 326
        Me.gex_ShiftHcount.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'frmJob
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(951, 500)
        Me.ControlBox = False
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmJob"
        Me.Text = "ตั้งค่าหน่วยงาน"
        Me.ButtonBarContainerControl1.ResumeLayout(False)
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sta_showcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sta_status, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sta_showrecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel3.ResumeLayout(False)
        CType(Me.grdPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        CType(Me.gexLeaveForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.XpGradientPanel4.ResumeLayout(False)
        CType(Me.gexIncom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.XpGradientPanel5.ResumeLayout(False)
        Me.XpGradientPanel5.PerformLayout()
        CType(Me.gexPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.gex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonBar1.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        CType(Me.gex_ShiftHcount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region


End Class
