Partial Class frmImportTime
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Group1 As Janus.Windows.ButtonBar.ButtonBarGroup
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportTime))
        Group1 = New Janus.Windows.ButtonBar.ButtonBarGroup
        Me.ButtonBarContainerControl1 = New Janus.Windows.ButtonBar.ButtonBarContainerControl
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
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
        Me.Button5 = New System.Windows.Forms.Button
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chb_MoveFile = New System.Windows.Forms.CheckBox
        Me.txt_MachineMeno = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txt_E_AddMemo = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_S_AddMemo = New System.Windows.Forms.TextBox
        Me.txt_Path_File = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_E_MavhineNo = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_S_MavhineNo = New System.Windows.Forms.TextBox
        Me.txt_E_Minute = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_S_Minute = New System.Windows.Forms.TextBox
        Me.txt_E_Hour = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_S_Hour = New System.Windows.Forms.TextBox
        Me.txt_E_Year = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_S_Year = New System.Windows.Forms.TextBox
        Me.txt_E_Month = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_S_Month = New System.Windows.Forms.TextBox
        Me.txt_E_Date = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_S_Date = New System.Windows.Forms.TextBox
        Me.txt_E_IDCard = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_S_IDCard = New System.Windows.Forms.TextBox
        Me.txt_Name_Machine = New System.Windows.Forms.TextBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.ButtonBar1 = New Janus.Windows.ButtonBar.ButtonBar
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.เลอกรปToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ลบรปToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ButtonBarContainerControl1.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonBar1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonBarContainerControl1
        '
        Me.ButtonBarContainerControl1.Controls.Add(Me.TreeView1)
        Me.ButtonBarContainerControl1.Location = New System.Drawing.Point(2, 24)
        Me.ButtonBarContainerControl1.Name = "ButtonBarContainerControl1"
        Me.ButtonBarContainerControl1.Size = New System.Drawing.Size(180, 411)
        Me.ButtonBarContainerControl1.TabIndex = 3
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.Honeydew
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList3
        Me.TreeView1.Location = New System.Drawing.Point(32, 80)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(120, 208)
        Me.TreeView1.TabIndex = 2
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "")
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
        Me.tlbMenubar.Size = New System.Drawing.Size(784, 51)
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
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 488)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(784, 24)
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
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 51)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(784, 437)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 33
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.xgp1)
        Me.Panel1.Controls.Add(Me.xgp2)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(192, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(592, 437)
        Me.Panel1.TabIndex = 21
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.Location = New System.Drawing.Point(392, 195)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(175, 56)
        Me.Button5.TabIndex = 270
        Me.Button5.Text = "รับข้อมูลเข้า"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button5.Visible = False
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(120, 98)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(376, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 269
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
        Me.XtraProgressBar1.TextBegin = "wait ... "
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
        Me.xgp2.Location = New System.Drawing.Point(138, 117)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(374, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 270
        Me.xgp2.Visible = False
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.Location = New System.Drawing.Point(392, 192)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(175, 58)
        Me.Button4.TabIndex = 270
        Me.Button4.Text = "รับข้อมูลจากเครื่อง ประชุมและอบรม"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.Location = New System.Drawing.Point(24, 352)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(128, 56)
        Me.Button3.TabIndex = 269
        Me.Button3.Text = "PGAccess"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(392, 202)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(176, 56)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "รับข้อมูลเข้า"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(392, 136)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(176, 56)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "ตรวจสอบตำแหน่งข้อมูล"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chb_MoveFile)
        Me.GroupBox1.Controls.Add(Me.txt_MachineMeno)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txt_E_AddMemo)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txt_S_AddMemo)
        Me.GroupBox1.Controls.Add(Me.txt_Path_File)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txt_E_MavhineNo)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txt_S_MavhineNo)
        Me.GroupBox1.Controls.Add(Me.txt_E_Minute)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txt_S_Minute)
        Me.GroupBox1.Controls.Add(Me.txt_E_Hour)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txt_S_Hour)
        Me.GroupBox1.Controls.Add(Me.txt_E_Year)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txt_S_Year)
        Me.GroupBox1.Controls.Add(Me.txt_E_Month)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txt_S_Month)
        Me.GroupBox1.Controls.Add(Me.txt_E_Date)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_S_Date)
        Me.GroupBox1.Controls.Add(Me.txt_E_IDCard)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_S_IDCard)
        Me.GroupBox1.Controls.Add(Me.txt_Name_Machine)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(576, 421)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "รูปแบบข้อมูลเครื่องบันทึกเวลา"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(384, 261)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(162, 20)
        Me.CheckBox1.TabIndex = 269
        Me.CheckBox1.Text = "ตรวจสอบข้อมมูล"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(16, 240)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 13)
        Me.Label19.TabIndex = 268
        Me.Label19.Text = "ข้อมูลเพิ่มเติม"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(16, 216)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 13)
        Me.Label16.TabIndex = 267
        Me.Label16.Text = "เครื่องรูดบัตร"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(16, 192)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 13)
        Me.Label14.TabIndex = 266
        Me.Label14.Text = "นาที"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(16, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 13)
        Me.Label12.TabIndex = 265
        Me.Label12.Text = "ชั่วโมง"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(16, 144)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 13)
        Me.Label10.TabIndex = 264
        Me.Label10.Text = "ปี"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(16, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 263
        Me.Label8.Text = "เดือน"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(16, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 262
        Me.Label6.Text = "ตำแหน่ง"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(16, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 261
        Me.Label5.Text = "วันที่"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 260
        Me.Label2.Text = "รหัสพนักงาน"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 259
        Me.Label1.Text = "ชื่อเครื่องบันทึกเวลา"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chb_MoveFile
        '
        Me.chb_MoveFile.BackColor = System.Drawing.Color.Transparent
        Me.chb_MoveFile.Location = New System.Drawing.Point(160, 260)
        Me.chb_MoveFile.Name = "chb_MoveFile"
        Me.chb_MoveFile.Size = New System.Drawing.Size(184, 20)
        Me.chb_MoveFile.TabIndex = 18
        Me.chb_MoveFile.Text = "ย้ายข้อมูล textfile"
        Me.chb_MoveFile.UseVisualStyleBackColor = False
        '
        'txt_MachineMeno
        '
        Me.txt_MachineMeno.BackColor = System.Drawing.Color.White
        Me.txt_MachineMeno.Location = New System.Drawing.Point(160, 311)
        Me.txt_MachineMeno.Multiline = True
        Me.txt_MachineMeno.Name = "txt_MachineMeno"
        Me.txt_MachineMeno.Size = New System.Drawing.Size(400, 105)
        Me.txt_MachineMeno.TabIndex = 20
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(16, 311)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 13)
        Me.Label20.TabIndex = 252
        Me.Label20.Text = "หมายเหตุ"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_E_AddMemo
        '
        Me.txt_E_AddMemo.BackColor = System.Drawing.Color.White
        Me.txt_E_AddMemo.Location = New System.Drawing.Point(264, 234)
        Me.txt_E_AddMemo.MaxLength = 3
        Me.txt_E_AddMemo.Name = "txt_E_AddMemo"
        Me.txt_E_AddMemo.Size = New System.Drawing.Size(80, 20)
        Me.txt_E_AddMemo.TabIndex = 17
        Me.txt_E_AddMemo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(240, 234)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 13)
        Me.Label18.TabIndex = 250
        Me.Label18.Text = " ----"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_S_AddMemo
        '
        Me.txt_S_AddMemo.BackColor = System.Drawing.Color.White
        Me.txt_S_AddMemo.Location = New System.Drawing.Point(160, 234)
        Me.txt_S_AddMemo.MaxLength = 3
        Me.txt_S_AddMemo.Name = "txt_S_AddMemo"
        Me.txt_S_AddMemo.Size = New System.Drawing.Size(80, 20)
        Me.txt_S_AddMemo.TabIndex = 16
        Me.txt_S_AddMemo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Path_File
        '
        Me.txt_Path_File.BackColor = System.Drawing.Color.White
        Me.txt_Path_File.Location = New System.Drawing.Point(160, 287)
        Me.txt_Path_File.Name = "txt_Path_File"
        Me.txt_Path_File.Size = New System.Drawing.Size(400, 20)
        Me.txt_Path_File.TabIndex = 19
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(16, 287)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 13)
        Me.Label17.TabIndex = 246
        Me.Label17.Text = "ที่เก็บไฟล์ข้อมูล"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_E_MavhineNo
        '
        Me.txt_E_MavhineNo.BackColor = System.Drawing.Color.White
        Me.txt_E_MavhineNo.Location = New System.Drawing.Point(264, 210)
        Me.txt_E_MavhineNo.MaxLength = 3
        Me.txt_E_MavhineNo.Name = "txt_E_MavhineNo"
        Me.txt_E_MavhineNo.Size = New System.Drawing.Size(80, 20)
        Me.txt_E_MavhineNo.TabIndex = 15
        Me.txt_E_MavhineNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(240, 210)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 13)
        Me.Label15.TabIndex = 244
        Me.Label15.Text = " ----"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_S_MavhineNo
        '
        Me.txt_S_MavhineNo.BackColor = System.Drawing.Color.White
        Me.txt_S_MavhineNo.Location = New System.Drawing.Point(160, 210)
        Me.txt_S_MavhineNo.MaxLength = 3
        Me.txt_S_MavhineNo.Name = "txt_S_MavhineNo"
        Me.txt_S_MavhineNo.Size = New System.Drawing.Size(80, 20)
        Me.txt_S_MavhineNo.TabIndex = 14
        Me.txt_S_MavhineNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_E_Minute
        '
        Me.txt_E_Minute.BackColor = System.Drawing.Color.White
        Me.txt_E_Minute.Location = New System.Drawing.Point(264, 186)
        Me.txt_E_Minute.MaxLength = 3
        Me.txt_E_Minute.Name = "txt_E_Minute"
        Me.txt_E_Minute.Size = New System.Drawing.Size(80, 20)
        Me.txt_E_Minute.TabIndex = 13
        Me.txt_E_Minute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(240, 186)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 240
        Me.Label13.Text = " ----"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_S_Minute
        '
        Me.txt_S_Minute.BackColor = System.Drawing.Color.White
        Me.txt_S_Minute.Location = New System.Drawing.Point(160, 186)
        Me.txt_S_Minute.MaxLength = 3
        Me.txt_S_Minute.Name = "txt_S_Minute"
        Me.txt_S_Minute.Size = New System.Drawing.Size(80, 20)
        Me.txt_S_Minute.TabIndex = 12
        Me.txt_S_Minute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_E_Hour
        '
        Me.txt_E_Hour.BackColor = System.Drawing.Color.White
        Me.txt_E_Hour.Location = New System.Drawing.Point(264, 162)
        Me.txt_E_Hour.MaxLength = 3
        Me.txt_E_Hour.Name = "txt_E_Hour"
        Me.txt_E_Hour.Size = New System.Drawing.Size(80, 20)
        Me.txt_E_Hour.TabIndex = 11
        Me.txt_E_Hour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(240, 162)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 236
        Me.Label11.Text = " ----"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_S_Hour
        '
        Me.txt_S_Hour.BackColor = System.Drawing.Color.White
        Me.txt_S_Hour.Location = New System.Drawing.Point(160, 162)
        Me.txt_S_Hour.MaxLength = 3
        Me.txt_S_Hour.Name = "txt_S_Hour"
        Me.txt_S_Hour.Size = New System.Drawing.Size(80, 20)
        Me.txt_S_Hour.TabIndex = 10
        Me.txt_S_Hour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_E_Year
        '
        Me.txt_E_Year.BackColor = System.Drawing.Color.White
        Me.txt_E_Year.Location = New System.Drawing.Point(264, 138)
        Me.txt_E_Year.MaxLength = 3
        Me.txt_E_Year.Name = "txt_E_Year"
        Me.txt_E_Year.Size = New System.Drawing.Size(80, 20)
        Me.txt_E_Year.TabIndex = 9
        Me.txt_E_Year.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(240, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 232
        Me.Label9.Text = " ----"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_S_Year
        '
        Me.txt_S_Year.BackColor = System.Drawing.Color.White
        Me.txt_S_Year.Location = New System.Drawing.Point(160, 138)
        Me.txt_S_Year.MaxLength = 3
        Me.txt_S_Year.Name = "txt_S_Year"
        Me.txt_S_Year.Size = New System.Drawing.Size(80, 20)
        Me.txt_S_Year.TabIndex = 8
        Me.txt_S_Year.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_E_Month
        '
        Me.txt_E_Month.BackColor = System.Drawing.Color.White
        Me.txt_E_Month.Location = New System.Drawing.Point(264, 114)
        Me.txt_E_Month.MaxLength = 3
        Me.txt_E_Month.Name = "txt_E_Month"
        Me.txt_E_Month.Size = New System.Drawing.Size(80, 20)
        Me.txt_E_Month.TabIndex = 7
        Me.txt_E_Month.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(240, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 13)
        Me.Label7.TabIndex = 228
        Me.Label7.Text = " ----"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_S_Month
        '
        Me.txt_S_Month.BackColor = System.Drawing.Color.White
        Me.txt_S_Month.Location = New System.Drawing.Point(160, 114)
        Me.txt_S_Month.MaxLength = 3
        Me.txt_S_Month.Name = "txt_S_Month"
        Me.txt_S_Month.Size = New System.Drawing.Size(80, 20)
        Me.txt_S_Month.TabIndex = 6
        Me.txt_S_Month.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_E_Date
        '
        Me.txt_E_Date.BackColor = System.Drawing.Color.White
        Me.txt_E_Date.Location = New System.Drawing.Point(264, 90)
        Me.txt_E_Date.MaxLength = 3
        Me.txt_E_Date.Name = "txt_E_Date"
        Me.txt_E_Date.Size = New System.Drawing.Size(80, 20)
        Me.txt_E_Date.TabIndex = 5
        Me.txt_E_Date.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(240, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 223
        Me.Label4.Text = " ----"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_S_Date
        '
        Me.txt_S_Date.BackColor = System.Drawing.Color.White
        Me.txt_S_Date.Location = New System.Drawing.Point(160, 90)
        Me.txt_S_Date.MaxLength = 3
        Me.txt_S_Date.Name = "txt_S_Date"
        Me.txt_S_Date.Size = New System.Drawing.Size(80, 20)
        Me.txt_S_Date.TabIndex = 4
        Me.txt_S_Date.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_E_IDCard
        '
        Me.txt_E_IDCard.BackColor = System.Drawing.Color.White
        Me.txt_E_IDCard.Location = New System.Drawing.Point(264, 66)
        Me.txt_E_IDCard.MaxLength = 3
        Me.txt_E_IDCard.Name = "txt_E_IDCard"
        Me.txt_E_IDCard.Size = New System.Drawing.Size(80, 20)
        Me.txt_E_IDCard.TabIndex = 3
        Me.txt_E_IDCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(240, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 219
        Me.Label3.Text = " ----"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_S_IDCard
        '
        Me.txt_S_IDCard.BackColor = System.Drawing.Color.White
        Me.txt_S_IDCard.Location = New System.Drawing.Point(160, 66)
        Me.txt_S_IDCard.MaxLength = 3
        Me.txt_S_IDCard.Name = "txt_S_IDCard"
        Me.txt_S_IDCard.Size = New System.Drawing.Size(80, 20)
        Me.txt_S_IDCard.TabIndex = 2
        Me.txt_S_IDCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Name_Machine
        '
        Me.txt_Name_Machine.BackColor = System.Drawing.Color.White
        Me.txt_Name_Machine.Location = New System.Drawing.Point(160, 24)
        Me.txt_Name_Machine.Name = "txt_Name_Machine"
        Me.txt_Name_Machine.Size = New System.Drawing.Size(184, 20)
        Me.txt_Name_Machine.TabIndex = 1
        Me.txt_Name_Machine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Azure
        Me.Splitter1.Location = New System.Drawing.Point(184, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 437)
        Me.Splitter1.TabIndex = 20
        Me.Splitter1.TabStop = False
        '
        'ButtonBar1
        '
        Me.ButtonBar1.Controls.Add(Me.ButtonBarContainerControl1)
        Me.ButtonBar1.Dock = System.Windows.Forms.DockStyle.Left
        Group1.Container = True
        Group1.ContainerControl = Me.ButtonBarContainerControl1
        Group1.Key = "Group1"
        Group1.Text = "ชื่อเครื่องบันทึกเวลา"
        Me.ButtonBar1.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {Group1})
        Me.ButtonBar1.Location = New System.Drawing.Point(0, 0)
        Me.ButtonBar1.Name = "ButtonBar1"
        Me.ButtonBar1.Size = New System.Drawing.Size(184, 437)
        Me.ButtonBar1.TabIndex = 19
        Me.ButtonBar1.Text = "ButtonBar1"
        '
        'PictureBox1
        '
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PictureBox1.Location = New System.Drawing.Point(8, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(114, 108)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 270
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(411, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(131, 126)
        Me.GroupBox2.TabIndex = 271
        Me.GroupBox2.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.เลอกรปToolStripMenuItem, Me.ลบรปToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(112, 48)
        '
        'เลอกรปToolStripMenuItem
        '
        Me.เลอกรปToolStripMenuItem.Name = "เลอกรปToolStripMenuItem"
        Me.เลอกรปToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.เลอกรปToolStripMenuItem.Text = "เลือกรูป"
        '
        'ลบรปToolStripMenuItem
        '
        Me.ลบรปToolStripMenuItem.Name = "ลบรปToolStripMenuItem"
        Me.ลบรปToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ลบรปToolStripMenuItem.Text = "ลบรูป"
        '
        'frmImportTime
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmImportTime"
        Me.Text = "frmImportTime"
        Me.ButtonBarContainerControl1.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonBar1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
