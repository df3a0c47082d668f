Partial Class frmIxreZo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIxreZo))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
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
        Me.Button2 = New System.Windows.Forms.Button
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccmPeriod = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label12 = New System.Windows.Forms.Label
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel4 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.SH5 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.SH3 = New System.Windows.Forms.TextBox
        Me.SH1 = New System.Windows.Forms.TextBox
        Me.SH6 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.SH4 = New System.Windows.Forms.TextBox
        Me.SH2 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TXTB12 = New System.Windows.Forms.TextBox
        Me.TXTB11 = New System.Windows.Forms.TextBox
        Me.TXTB10 = New System.Windows.Forms.TextBox
        Me.TXTE12 = New System.Windows.Forms.TextBox
        Me.TXTS12 = New System.Windows.Forms.TextBox
        Me.TXTE11 = New System.Windows.Forms.TextBox
        Me.TXTS11 = New System.Windows.Forms.TextBox
        Me.TXTE10 = New System.Windows.Forms.TextBox
        Me.TXTS10 = New System.Windows.Forms.TextBox
        Me.TXTB9 = New System.Windows.Forms.TextBox
        Me.TXTB8 = New System.Windows.Forms.TextBox
        Me.TXTB7 = New System.Windows.Forms.TextBox
        Me.TXTE9 = New System.Windows.Forms.TextBox
        Me.TXTS9 = New System.Windows.Forms.TextBox
        Me.TXTE8 = New System.Windows.Forms.TextBox
        Me.TXTS8 = New System.Windows.Forms.TextBox
        Me.TXTE7 = New System.Windows.Forms.TextBox
        Me.TXTS7 = New System.Windows.Forms.TextBox
        Me.TXTB6 = New System.Windows.Forms.TextBox
        Me.TXTB5 = New System.Windows.Forms.TextBox
        Me.TXTB4 = New System.Windows.Forms.TextBox
        Me.TXTS6 = New System.Windows.Forms.TextBox
        Me.TXTE5 = New System.Windows.Forms.TextBox
        Me.TXTS5 = New System.Windows.Forms.TextBox
        Me.TXTE4 = New System.Windows.Forms.TextBox
        Me.TXTS4 = New System.Windows.Forms.TextBox
        Me.TXTB3 = New System.Windows.Forms.TextBox
        Me.TXTB2 = New System.Windows.Forms.TextBox
        Me.TXTB1 = New System.Windows.Forms.TextBox
        Me.TXTE3 = New System.Windows.Forms.TextBox
        Me.TXTS3 = New System.Windows.Forms.TextBox
        Me.TXTE2 = New System.Windows.Forms.TextBox
        Me.TXTS2 = New System.Windows.Forms.TextBox
        Me.TXTE1 = New System.Windows.Forms.TextBox
        Me.TXTS1 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TXTE6 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TXTMoney = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtTop = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDE = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.L5 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.L3 = New System.Windows.Forms.TextBox
        Me.L1 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.L6 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.L4 = New System.Windows.Forms.TextBox
        Me.L2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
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
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.StatusBar1.Location = New System.Drawing.Point(0, 676)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(784, 24)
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
        Me.Panel1.Size = New System.Drawing.Size(784, 623)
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
        Me.TabControl1.Size = New System.Drawing.Size(784, 623)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.XpGradientPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 597)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "คำนวนเงินจูงใจ"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(776, 597)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(216, 112)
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
        Me.xgp2.Location = New System.Drawing.Point(240, 136)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 33
        Me.xgp2.Visible = False
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout1
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.Location = New System.Drawing.Point(280, 12)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(488, 578)
        Me.gexPerson.TabIndex = 21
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
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout2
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
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout3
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
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout4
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
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout5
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
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout6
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
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.mccMonth)
        Me.GroupBox1.Controls.Add(Me.ccmYear)
        Me.GroupBox1.Controls.Add(Me.ccmPeriod)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.ccb1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.ccb2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 334)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(76, 222)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(172, 48)
        Me.Button2.TabIndex = 54
        Me.Button2.Text = "Export Excel"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout7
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
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 24)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "เลือกวันที่คำนวนเงินจูงใจ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(76, 114)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(172, 48)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "ประมวลผลเงินจูงใจ"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(76, 168)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(172, 48)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "โอนเข้ารายการได้ (ส่งเงินเดือน)"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Location = New System.Drawing.Point(104, 64)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(144, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(61, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 20)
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
        Me.ccb2.Location = New System.Drawing.Point(104, 88)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(144, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 597)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "การตั้งค่า"
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox6)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel4.EndColor = System.Drawing.Color.DarkSeaGreen
        Me.XpGradientPanel4.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel4.Name = "XpGradientPanel4"
        Me.XpGradientPanel4.Size = New System.Drawing.Size(776, 597)
        Me.XpGradientPanel4.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel4.TabIndex = 33
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.SH5)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.SH3)
        Me.GroupBox6.Controls.Add(Me.SH1)
        Me.GroupBox6.Controls.Add(Me.SH6)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.SH4)
        Me.GroupBox6.Controls.Add(Me.SH2)
        Me.GroupBox6.Controls.Add(Me.Label28)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Location = New System.Drawing.Point(483, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(264, 132)
        Me.GroupBox6.TabIndex = 88
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(178, 95)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 13)
        Me.Label25.TabIndex = 84
        Me.Label25.Text = "ชม"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(180, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(21, 13)
        Me.Label24.TabIndex = 83
        Me.Label24.Text = "ชม"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SH5
        '
        Me.SH5.Location = New System.Drawing.Point(102, 88)
        Me.SH5.Name = "SH5"
        Me.SH5.Size = New System.Drawing.Size(31, 20)
        Me.SH5.TabIndex = 80
        Me.SH5.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(10, 40)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(105, 13)
        Me.Label23.TabIndex = 72
        Me.Label23.Text = "สาย / ออกก่อนครั้งละ"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SH3
        '
        Me.SH3.Location = New System.Drawing.Point(139, 62)
        Me.SH3.Name = "SH3"
        Me.SH3.Size = New System.Drawing.Size(36, 20)
        Me.SH3.TabIndex = 76
        Me.SH3.Text = "0"
        '
        'SH1
        '
        Me.SH1.Location = New System.Drawing.Point(205, 33)
        Me.SH1.Name = "SH1"
        Me.SH1.Size = New System.Drawing.Size(48, 20)
        Me.SH1.TabIndex = 71
        Me.SH1.Text = "0"
        '
        'SH6
        '
        Me.SH6.Location = New System.Drawing.Point(205, 89)
        Me.SH6.Name = "SH6"
        Me.SH6.Size = New System.Drawing.Size(48, 20)
        Me.SH6.TabIndex = 82
        Me.SH6.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(10, 89)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(79, 13)
        Me.Label26.TabIndex = 77
        Me.Label26.Text = "ลา+ขาดมากกว่า"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SH4
        '
        Me.SH4.Location = New System.Drawing.Point(205, 63)
        Me.SH4.Name = "SH4"
        Me.SH4.Size = New System.Drawing.Size(48, 20)
        Me.SH4.TabIndex = 78
        Me.SH4.Text = "0"
        '
        'SH2
        '
        Me.SH2.Location = New System.Drawing.Point(102, 62)
        Me.SH2.Name = "SH2"
        Me.SH2.Size = New System.Drawing.Size(31, 20)
        Me.SH2.TabIndex = 73
        Me.SH2.Text = "0"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(202, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 16)
        Me.Label28.TabIndex = 75
        Me.Label28.Text = "% การหัก"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(10, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 13)
        Me.Label29.TabIndex = 74
        Me.Label29.Text = "ลา+ขาด ตั้งแต่"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.TXTB12)
        Me.GroupBox5.Controls.Add(Me.TXTB11)
        Me.GroupBox5.Controls.Add(Me.TXTB10)
        Me.GroupBox5.Controls.Add(Me.TXTE12)
        Me.GroupBox5.Controls.Add(Me.TXTS12)
        Me.GroupBox5.Controls.Add(Me.TXTE11)
        Me.GroupBox5.Controls.Add(Me.TXTS11)
        Me.GroupBox5.Controls.Add(Me.TXTE10)
        Me.GroupBox5.Controls.Add(Me.TXTS10)
        Me.GroupBox5.Controls.Add(Me.TXTB9)
        Me.GroupBox5.Controls.Add(Me.TXTB8)
        Me.GroupBox5.Controls.Add(Me.TXTB7)
        Me.GroupBox5.Controls.Add(Me.TXTE9)
        Me.GroupBox5.Controls.Add(Me.TXTS9)
        Me.GroupBox5.Controls.Add(Me.TXTE8)
        Me.GroupBox5.Controls.Add(Me.TXTS8)
        Me.GroupBox5.Controls.Add(Me.TXTE7)
        Me.GroupBox5.Controls.Add(Me.TXTS7)
        Me.GroupBox5.Controls.Add(Me.TXTB6)
        Me.GroupBox5.Controls.Add(Me.TXTB5)
        Me.GroupBox5.Controls.Add(Me.TXTB4)
        Me.GroupBox5.Controls.Add(Me.TXTS6)
        Me.GroupBox5.Controls.Add(Me.TXTE5)
        Me.GroupBox5.Controls.Add(Me.TXTS5)
        Me.GroupBox5.Controls.Add(Me.TXTE4)
        Me.GroupBox5.Controls.Add(Me.TXTS4)
        Me.GroupBox5.Controls.Add(Me.TXTB3)
        Me.GroupBox5.Controls.Add(Me.TXTB2)
        Me.GroupBox5.Controls.Add(Me.TXTB1)
        Me.GroupBox5.Controls.Add(Me.TXTE3)
        Me.GroupBox5.Controls.Add(Me.TXTS3)
        Me.GroupBox5.Controls.Add(Me.TXTE2)
        Me.GroupBox5.Controls.Add(Me.TXTS2)
        Me.GroupBox5.Controls.Add(Me.TXTE1)
        Me.GroupBox5.Controls.Add(Me.TXTS1)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.TXTE6)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(184, 368)
        Me.GroupBox5.TabIndex = 87
        Me.GroupBox5.TabStop = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(112, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "จำนวนเงิน"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(64, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "ถึง"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(16, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "ครั้ง"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXTB12
        '
        Me.TXTB12.Location = New System.Drawing.Point(112, 328)
        Me.TXTB12.Name = "TXTB12"
        Me.TXTB12.Size = New System.Drawing.Size(48, 20)
        Me.TXTB12.TabIndex = 61
        Me.TXTB12.Text = "0"
        '
        'TXTB11
        '
        Me.TXTB11.Location = New System.Drawing.Point(112, 304)
        Me.TXTB11.Name = "TXTB11"
        Me.TXTB11.Size = New System.Drawing.Size(48, 20)
        Me.TXTB11.TabIndex = 60
        Me.TXTB11.Text = "0"
        '
        'TXTB10
        '
        Me.TXTB10.Location = New System.Drawing.Point(112, 280)
        Me.TXTB10.Name = "TXTB10"
        Me.TXTB10.Size = New System.Drawing.Size(48, 20)
        Me.TXTB10.TabIndex = 59
        Me.TXTB10.Text = "0"
        '
        'TXTE12
        '
        Me.TXTE12.Location = New System.Drawing.Point(64, 328)
        Me.TXTE12.Name = "TXTE12"
        Me.TXTE12.Size = New System.Drawing.Size(48, 20)
        Me.TXTE12.TabIndex = 58
        Me.TXTE12.Text = "0"
        '
        'TXTS12
        '
        Me.TXTS12.Location = New System.Drawing.Point(16, 328)
        Me.TXTS12.Name = "TXTS12"
        Me.TXTS12.Size = New System.Drawing.Size(48, 20)
        Me.TXTS12.TabIndex = 57
        Me.TXTS12.Text = "0"
        '
        'TXTE11
        '
        Me.TXTE11.Location = New System.Drawing.Point(64, 304)
        Me.TXTE11.Name = "TXTE11"
        Me.TXTE11.Size = New System.Drawing.Size(48, 20)
        Me.TXTE11.TabIndex = 56
        Me.TXTE11.Text = "0"
        '
        'TXTS11
        '
        Me.TXTS11.Location = New System.Drawing.Point(16, 304)
        Me.TXTS11.Name = "TXTS11"
        Me.TXTS11.Size = New System.Drawing.Size(48, 20)
        Me.TXTS11.TabIndex = 55
        Me.TXTS11.Text = "0"
        '
        'TXTE10
        '
        Me.TXTE10.Location = New System.Drawing.Point(64, 280)
        Me.TXTE10.Name = "TXTE10"
        Me.TXTE10.Size = New System.Drawing.Size(48, 20)
        Me.TXTE10.TabIndex = 54
        Me.TXTE10.Text = "0"
        '
        'TXTS10
        '
        Me.TXTS10.Location = New System.Drawing.Point(16, 280)
        Me.TXTS10.Name = "TXTS10"
        Me.TXTS10.Size = New System.Drawing.Size(48, 20)
        Me.TXTS10.TabIndex = 53
        Me.TXTS10.Text = "0"
        '
        'TXTB9
        '
        Me.TXTB9.Location = New System.Drawing.Point(112, 256)
        Me.TXTB9.Name = "TXTB9"
        Me.TXTB9.Size = New System.Drawing.Size(48, 20)
        Me.TXTB9.TabIndex = 52
        Me.TXTB9.Text = "0"
        '
        'TXTB8
        '
        Me.TXTB8.Location = New System.Drawing.Point(112, 232)
        Me.TXTB8.Name = "TXTB8"
        Me.TXTB8.Size = New System.Drawing.Size(48, 20)
        Me.TXTB8.TabIndex = 51
        Me.TXTB8.Text = "0"
        '
        'TXTB7
        '
        Me.TXTB7.Location = New System.Drawing.Point(112, 208)
        Me.TXTB7.Name = "TXTB7"
        Me.TXTB7.Size = New System.Drawing.Size(48, 20)
        Me.TXTB7.TabIndex = 50
        Me.TXTB7.Text = "0"
        '
        'TXTE9
        '
        Me.TXTE9.Location = New System.Drawing.Point(64, 256)
        Me.TXTE9.Name = "TXTE9"
        Me.TXTE9.Size = New System.Drawing.Size(48, 20)
        Me.TXTE9.TabIndex = 49
        Me.TXTE9.Text = "0"
        '
        'TXTS9
        '
        Me.TXTS9.Location = New System.Drawing.Point(16, 256)
        Me.TXTS9.Name = "TXTS9"
        Me.TXTS9.Size = New System.Drawing.Size(48, 20)
        Me.TXTS9.TabIndex = 48
        Me.TXTS9.Text = "0"
        '
        'TXTE8
        '
        Me.TXTE8.Location = New System.Drawing.Point(64, 232)
        Me.TXTE8.Name = "TXTE8"
        Me.TXTE8.Size = New System.Drawing.Size(48, 20)
        Me.TXTE8.TabIndex = 47
        Me.TXTE8.Text = "0"
        '
        'TXTS8
        '
        Me.TXTS8.Location = New System.Drawing.Point(16, 232)
        Me.TXTS8.Name = "TXTS8"
        Me.TXTS8.Size = New System.Drawing.Size(48, 20)
        Me.TXTS8.TabIndex = 46
        Me.TXTS8.Text = "0"
        '
        'TXTE7
        '
        Me.TXTE7.Location = New System.Drawing.Point(64, 208)
        Me.TXTE7.Name = "TXTE7"
        Me.TXTE7.Size = New System.Drawing.Size(48, 20)
        Me.TXTE7.TabIndex = 45
        Me.TXTE7.Text = "0"
        '
        'TXTS7
        '
        Me.TXTS7.Location = New System.Drawing.Point(16, 208)
        Me.TXTS7.Name = "TXTS7"
        Me.TXTS7.Size = New System.Drawing.Size(48, 20)
        Me.TXTS7.TabIndex = 44
        Me.TXTS7.Text = "0"
        '
        'TXTB6
        '
        Me.TXTB6.Location = New System.Drawing.Point(112, 184)
        Me.TXTB6.Name = "TXTB6"
        Me.TXTB6.Size = New System.Drawing.Size(48, 20)
        Me.TXTB6.TabIndex = 43
        Me.TXTB6.Text = "0"
        '
        'TXTB5
        '
        Me.TXTB5.Location = New System.Drawing.Point(112, 160)
        Me.TXTB5.Name = "TXTB5"
        Me.TXTB5.Size = New System.Drawing.Size(48, 20)
        Me.TXTB5.TabIndex = 42
        Me.TXTB5.Text = "0"
        '
        'TXTB4
        '
        Me.TXTB4.Location = New System.Drawing.Point(112, 136)
        Me.TXTB4.Name = "TXTB4"
        Me.TXTB4.Size = New System.Drawing.Size(48, 20)
        Me.TXTB4.TabIndex = 41
        Me.TXTB4.Text = "0"
        '
        'TXTS6
        '
        Me.TXTS6.Location = New System.Drawing.Point(16, 184)
        Me.TXTS6.Name = "TXTS6"
        Me.TXTS6.Size = New System.Drawing.Size(48, 20)
        Me.TXTS6.TabIndex = 39
        Me.TXTS6.Text = "0"
        '
        'TXTE5
        '
        Me.TXTE5.Location = New System.Drawing.Point(64, 160)
        Me.TXTE5.Name = "TXTE5"
        Me.TXTE5.Size = New System.Drawing.Size(48, 20)
        Me.TXTE5.TabIndex = 38
        Me.TXTE5.Text = "0"
        '
        'TXTS5
        '
        Me.TXTS5.Location = New System.Drawing.Point(16, 160)
        Me.TXTS5.Name = "TXTS5"
        Me.TXTS5.Size = New System.Drawing.Size(48, 20)
        Me.TXTS5.TabIndex = 37
        Me.TXTS5.Text = "0"
        '
        'TXTE4
        '
        Me.TXTE4.Location = New System.Drawing.Point(64, 136)
        Me.TXTE4.Name = "TXTE4"
        Me.TXTE4.Size = New System.Drawing.Size(48, 20)
        Me.TXTE4.TabIndex = 36
        Me.TXTE4.Text = "0"
        '
        'TXTS4
        '
        Me.TXTS4.Location = New System.Drawing.Point(16, 136)
        Me.TXTS4.Name = "TXTS4"
        Me.TXTS4.Size = New System.Drawing.Size(48, 20)
        Me.TXTS4.TabIndex = 35
        Me.TXTS4.Text = "0"
        '
        'TXTB3
        '
        Me.TXTB3.Location = New System.Drawing.Point(112, 112)
        Me.TXTB3.Name = "TXTB3"
        Me.TXTB3.Size = New System.Drawing.Size(48, 20)
        Me.TXTB3.TabIndex = 34
        Me.TXTB3.Text = "0"
        '
        'TXTB2
        '
        Me.TXTB2.Location = New System.Drawing.Point(112, 88)
        Me.TXTB2.Name = "TXTB2"
        Me.TXTB2.Size = New System.Drawing.Size(48, 20)
        Me.TXTB2.TabIndex = 33
        Me.TXTB2.Text = "0"
        '
        'TXTB1
        '
        Me.TXTB1.Location = New System.Drawing.Point(112, 64)
        Me.TXTB1.Name = "TXTB1"
        Me.TXTB1.Size = New System.Drawing.Size(48, 20)
        Me.TXTB1.TabIndex = 32
        Me.TXTB1.Text = "0"
        '
        'TXTE3
        '
        Me.TXTE3.Location = New System.Drawing.Point(64, 112)
        Me.TXTE3.Name = "TXTE3"
        Me.TXTE3.Size = New System.Drawing.Size(48, 20)
        Me.TXTE3.TabIndex = 31
        Me.TXTE3.Text = "0"
        '
        'TXTS3
        '
        Me.TXTS3.Location = New System.Drawing.Point(16, 112)
        Me.TXTS3.Name = "TXTS3"
        Me.TXTS3.Size = New System.Drawing.Size(48, 20)
        Me.TXTS3.TabIndex = 28
        Me.TXTS3.Text = "0"
        '
        'TXTE2
        '
        Me.TXTE2.Location = New System.Drawing.Point(64, 88)
        Me.TXTE2.Name = "TXTE2"
        Me.TXTE2.Size = New System.Drawing.Size(48, 20)
        Me.TXTE2.TabIndex = 27
        Me.TXTE2.Text = "0"
        '
        'TXTS2
        '
        Me.TXTS2.Location = New System.Drawing.Point(16, 88)
        Me.TXTS2.Name = "TXTS2"
        Me.TXTS2.Size = New System.Drawing.Size(48, 20)
        Me.TXTS2.TabIndex = 24
        Me.TXTS2.Text = "0"
        '
        'TXTE1
        '
        Me.TXTE1.Location = New System.Drawing.Point(64, 64)
        Me.TXTE1.Name = "TXTE1"
        Me.TXTE1.Size = New System.Drawing.Size(48, 20)
        Me.TXTE1.TabIndex = 22
        Me.TXTE1.Text = "0"
        '
        'TXTS1
        '
        Me.TXTS1.Location = New System.Drawing.Point(16, 64)
        Me.TXTS1.Name = "TXTS1"
        Me.TXTS1.Size = New System.Drawing.Size(48, 20)
        Me.TXTS1.TabIndex = 18
        Me.TXTS1.Text = "0"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(24, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 16)
        Me.Label22.TabIndex = 84
        Me.Label22.Text = "การตั้งการคิดเงินเพิ่ม"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXTE6
        '
        Me.TXTE6.Location = New System.Drawing.Point(64, 184)
        Me.TXTE6.Name = "TXTE6"
        Me.TXTE6.Size = New System.Drawing.Size(48, 20)
        Me.TXTE6.TabIndex = 40
        Me.TXTE6.Text = "0"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.TXTMoney)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txtTop)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txtDE)
        Me.GroupBox4.Location = New System.Drawing.Point(200, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(264, 128)
        Me.GroupBox4.TabIndex = 86
        Me.GroupBox4.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(72, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "จำนวนเงินจูงใจ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXTMoney
        '
        Me.TXTMoney.Location = New System.Drawing.Point(176, 16)
        Me.TXTMoney.Name = "TXTMoney"
        Me.TXTMoney.Size = New System.Drawing.Size(48, 20)
        Me.TXTMoney.TabIndex = 62
        Me.TXTMoney.Text = "0"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(16, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(144, 16)
        Me.Label14.TabIndex = 70
        Me.Label14.Text = "จำนวนเงินที่หักสูงสุด แต่ไม่เกิน"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTop
        '
        Me.txtTop.Location = New System.Drawing.Point(176, 88)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(48, 20)
        Me.txtTop.TabIndex = 69
        Me.txtTop.Text = "0"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(16, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(144, 16)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "จำนวนเงินที่ X ครั้ง การหัก"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDE
        '
        Me.txtDE.Location = New System.Drawing.Point(176, 64)
        Me.txtDE.Name = "txtDE"
        Me.txtDE.Size = New System.Drawing.Size(48, 20)
        Me.txtDE.TabIndex = 67
        Me.txtDE.Text = "0"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.L5)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.L3)
        Me.GroupBox2.Controls.Add(Me.L1)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.L6)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.L4)
        Me.GroupBox2.Controls.Add(Me.L2)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Location = New System.Drawing.Point(200, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(264, 240)
        Me.GroupBox2.TabIndex = 85
        Me.GroupBox2.TabStop = False
        '
        'L5
        '
        Me.L5.Location = New System.Drawing.Point(80, 136)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(48, 20)
        Me.L5.TabIndex = 80
        Me.L5.Text = "0"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(24, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 72
        Me.Label15.Text = "ลากิจ"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(24, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 16)
        Me.Label20.TabIndex = 81
        Me.Label20.Text = "ป่วยในงาน"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L3
        '
        Me.L3.Location = New System.Drawing.Point(80, 88)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(48, 20)
        Me.L3.TabIndex = 76
        Me.L3.Text = "0"
        '
        'L1
        '
        Me.L1.Location = New System.Drawing.Point(80, 40)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(48, 20)
        Me.L1.TabIndex = 71
        Me.L1.Text = "0"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(24, 160)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 16)
        Me.Label21.TabIndex = 83
        Me.Label21.Text = "งานศพ"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L6
        '
        Me.L6.Location = New System.Drawing.Point(80, 160)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(48, 20)
        Me.L6.TabIndex = 82
        Me.L6.Text = "0"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(24, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 16)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "ลาคลอด"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(24, 112)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 16)
        Me.Label19.TabIndex = 79
        Me.Label19.Text = "ลาพักร้อน"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L4
        '
        Me.L4.Location = New System.Drawing.Point(80, 112)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(48, 20)
        Me.L4.TabIndex = 78
        Me.L4.Text = "0"
        '
        'L2
        '
        Me.L2.Location = New System.Drawing.Point(80, 64)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(48, 20)
        Me.L2.TabIndex = 73
        Me.L2.Text = "0"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(80, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 16)
        Me.Label17.TabIndex = 75
        Me.Label17.Text = "ลาลำดับที่"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(24, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 16)
        Me.Label16.TabIndex = 74
        Me.Label16.Text = "ป่วย"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'frmIxreZo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 700)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmIxreZo"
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
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
