Partial Class frmckOTNormal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmckOTNormal))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout10 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout11 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout12 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout13 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout14 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout15 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout16 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout17 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout18 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout19 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout20 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout21 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout22 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ckH3 = New System.Windows.Forms.CheckBox
        Me.ckH2 = New System.Windows.Forms.CheckBox
        Me.ckH1 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.mccApprove = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.txtShift = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.mcc_TypeOT = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.mskDay = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button3 = New System.Windows.Forms.Button
        Me.ckAll = New System.Windows.Forms.CheckBox
        Me.ckDay3 = New System.Windows.Forms.CheckBox
        Me.ckDay2 = New System.Windows.Forms.CheckBox
        Me.Ckday1 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Button1 = New System.Windows.Forms.Button
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button5 = New System.Windows.Forms.Button
        Me.GridEX2 = New Janus.Windows.GridEX.GridEX
        Me.Button4 = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.GridEX5 = New Janus.Windows.GridEX.GridEX
        Me.MccTAM_TypeOTExIN = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.GridEX13 = New Janus.Windows.GridEX.GridEX
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ccbDate2 = New Janus.Windows.CalendarCombo.CalendarCombo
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
        Me.ccbDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label6 = New System.Windows.Forms.Label
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button7 = New System.Windows.Forms.Button
        Me.GridEX3 = New Janus.Windows.GridEX.GridEX
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.GridEX4 = New Janus.Windows.GridEX.GridEX
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.GridEX6 = New Janus.Windows.GridEX.GridEX
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.GridEX7 = New Janus.Windows.GridEX.GridEX
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.GridEX8 = New Janus.Windows.GridEX.GridEX
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.GridEX9 = New Janus.Windows.GridEX.GridEX
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.GridEX10 = New Janus.Windows.GridEX.GridEX
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.GridEX11 = New Janus.Windows.GridEX.GridEX
        Me.Button24 = New System.Windows.Forms.Button
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.GridEX12 = New Janus.Windows.GridEX.GridEX
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.GridEX2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridEX5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        CType(Me.GridEX13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GridEX3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX12, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlbMenubar.Size = New System.Drawing.Size(1449, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 33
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
        Me.StatusBar1.Location = New System.Drawing.Point(0, 488)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1449, 24)
        Me.StatusBar1.TabIndex = 34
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
        Me.XpGradientPanel1.Controls.Add(Me.Panel1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1449, 435)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 35
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1449, 435)
        Me.Panel1.TabIndex = 33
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
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(8, 94)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1438, 338)
        Me.TabControl1.TabIndex = 270
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ckH3)
        Me.TabPage1.Controls.Add(Me.ckH2)
        Me.TabPage1.Controls.Add(Me.ckH1)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.mccApprove)
        Me.TabPage1.Controls.Add(Me.txtShift)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.mcc_TypeOT)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.gexTime)
        Me.TabPage1.Controls.Add(Me.mskDay)
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1430, 312)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ใบขอโอทีปกติ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ckH3
        '
        Me.ckH3.AutoSize = True
        Me.ckH3.Location = New System.Drawing.Point(1077, 11)
        Me.ckH3.Name = "ckH3"
        Me.ckH3.Size = New System.Drawing.Size(116, 17)
        Me.ckH3.TabIndex = 435
        Me.ckH3.Text = "HD วันหยุดประจำปี"
        Me.ckH3.UseVisualStyleBackColor = True
        '
        'ckH2
        '
        Me.ckH2.AutoSize = True
        Me.ckH2.Location = New System.Drawing.Point(999, 11)
        Me.ckH2.Name = "ckH2"
        Me.ckH2.Size = New System.Drawing.Size(72, 17)
        Me.ckH2.TabIndex = 434
        Me.ckH2.Text = "H วันหยุด"
        Me.ckH2.UseVisualStyleBackColor = True
        '
        'ckH1
        '
        Me.ckH1.AutoSize = True
        Me.ckH1.Location = New System.Drawing.Point(921, 11)
        Me.ckH1.Name = "ckH1"
        Me.ckH1.Size = New System.Drawing.Size(72, 17)
        Me.ckH1.TabIndex = 433
        Me.ckH1.Text = "N วันปกติ"
        Me.ckH1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(675, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 431
        Me.Label13.Text = "กะงาน Ex. 01,02,.."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Visible = False
        '
        'mccApprove
        '
        Me.mccApprove.BackColor = System.Drawing.SystemColors.Window
        Me.mccApprove.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccApprove.DesignTimeLayout = GridEXLayout1
        Me.mccApprove.DisplayMember = "P_Name"
        Me.mccApprove.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccApprove.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccApprove.Location = New System.Drawing.Point(525, 9)
        Me.mccApprove.Name = "mccApprove"
        Me.mccApprove.Size = New System.Drawing.Size(146, 20)
        Me.mccApprove.TabIndex = 337
        Me.mccApprove.ValueMember = "P_Type"
        Me.mccApprove.Visible = False
        '
        'txtShift
        '
        Me.txtShift.Location = New System.Drawing.Point(781, 9)
        Me.txtShift.Name = "txtShift"
        Me.txtShift.Size = New System.Drawing.Size(136, 20)
        Me.txtShift.TabIndex = 432
        Me.txtShift.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(453, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 338
        Me.Label8.Text = "สถานะอนุมัติ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Visible = False
        '
        'mcc_TypeOT
        '
        Me.mcc_TypeOT.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_TypeOT.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mcc_TypeOT.DesignTimeLayout = GridEXLayout2
        Me.mcc_TypeOT.DisplayMember = "P_Name"
        Me.mcc_TypeOT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_TypeOT.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_TypeOT.Location = New System.Drawing.Point(310, 9)
        Me.mcc_TypeOT.Name = "mcc_TypeOT"
        Me.mcc_TypeOT.Size = New System.Drawing.Size(136, 20)
        Me.mcc_TypeOT.TabIndex = 335
        Me.mcc_TypeOT.ValueMember = "P_Type"
        Me.mcc_TypeOT.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(246, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 336
        Me.Label7.Text = "ประเภทโอที"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Visible = False
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(1275, 6)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 27)
        Me.Button6.TabIndex = 334
        Me.Button6.Text = "Excel"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(1356, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 27)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "ตรวจสอบ"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 10)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox1.TabIndex = 31
        Me.CheckBox1.Text = "ไม่มีเวลาเข้า/ออก"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout3
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.Location = New System.Drawing.Point(3, 39)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.RecordNavigator = True
        Me.gexTime.Size = New System.Drawing.Size(1421, 267)
        Me.gexTime.TabIndex = 21
        '
        'mskDay
        '
        Me.mskDay.BackColor = System.Drawing.Color.SeaShell
        Me.mskDay.Location = New System.Drawing.Point(219, 160)
        Me.mskDay.Mask = "##:##"
        Me.mskDay.Name = "mskDay"
        Me.mskDay.Size = New System.Drawing.Size(40, 20)
        Me.mskDay.TabIndex = 269
        Me.mskDay.Text = "  :  "
        Me.mskDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.mskDay.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(122, 10)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(119, 17)
        Me.CheckBox2.TabIndex = 32
        Me.CheckBox2.Text = "ไม่มีโอทีหลังประมวล"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.ckAll)
        Me.TabPage2.Controls.Add(Me.ckDay3)
        Me.TabPage2.Controls.Add(Me.ckDay2)
        Me.TabPage2.Controls.Add(Me.Ckday1)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.TextBox1)
        Me.TabPage2.Controls.Add(Me.GridEX1)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.RadioButton2)
        Me.TabPage2.Controls.Add(Me.RadioButton1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1430, 312)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ตรวจสอบชั่วโมงโอที"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(1276, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 27)
        Me.Button3.TabIndex = 333
        Me.Button3.Text = "Excel"
        '
        'ckAll
        '
        Me.ckAll.AutoSize = True
        Me.ckAll.Checked = True
        Me.ckAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckAll.Location = New System.Drawing.Point(384, 29)
        Me.ckAll.Name = "ckAll"
        Me.ckAll.Size = New System.Drawing.Size(84, 17)
        Me.ckAll.TabIndex = 275
        Me.ckAll.Text = "เฉพาะที่เกิน"
        Me.ckAll.UseVisualStyleBackColor = True
        '
        'ckDay3
        '
        Me.ckDay3.AutoSize = True
        Me.ckDay3.Location = New System.Drawing.Point(384, 6)
        Me.ckDay3.Name = "ckDay3"
        Me.ckDay3.Size = New System.Drawing.Size(76, 17)
        Me.ckDay3.TabIndex = 274
        Me.ckDay3.Text = "วันประจำปี"
        Me.ckDay3.UseVisualStyleBackColor = True
        '
        'ckDay2
        '
        Me.ckDay2.AutoSize = True
        Me.ckDay2.Location = New System.Drawing.Point(299, 29)
        Me.ckDay2.Name = "ckDay2"
        Me.ckDay2.Size = New System.Drawing.Size(82, 17)
        Me.ckDay2.TabIndex = 273
        Me.ckDay2.Text = "วันหยุดปกติ"
        Me.ckDay2.UseVisualStyleBackColor = True
        '
        'Ckday1
        '
        Me.Ckday1.AutoSize = True
        Me.Ckday1.Checked = True
        Me.Ckday1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ckday1.Location = New System.Drawing.Point(299, 6)
        Me.Ckday1.Name = "Ckday1"
        Me.Ckday1.Size = New System.Drawing.Size(61, 17)
        Me.Ckday1.TabIndex = 272
        Me.Ckday1.Text = "วันปกติ"
        Me.Ckday1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(180, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 20)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "ชม."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(130, 14)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(44, 20)
        Me.TextBox1.TabIndex = 268
        Me.TextBox1.Text = "6"
        '
        'GridEX1
        '
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout4
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX1.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX1.Location = New System.Drawing.Point(6, 52)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.RowFormatStyle.Blend = 0.7!
        Me.GridEX1.Size = New System.Drawing.Size(1418, 252)
        Me.GridEX1.TabIndex = 265
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(1357, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(68, 27)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "ตรวจสอบ"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(11, 23)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(124, 27)
        Me.RadioButton2.TabIndex = 267
        Me.RadioButton2.Text = "โอทีรวมช่วงวัน"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(87, 22)
        Me.RadioButton1.TabIndex = 266
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "โอทีต่อวัน"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button5)
        Me.TabPage3.Controls.Add(Me.GridEX2)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1430, 312)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ตรวจสอบ การขอโอทีปกติ/โอทีพิเศษในวันเดียวกัน"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(1276, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 27)
        Me.Button5.TabIndex = 334
        Me.Button5.Text = "Excel"
        '
        'GridEX2
        '
        Me.GridEX2.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX2.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.GridEX2.DesignTimeLayout = GridEXLayout5
        Me.GridEX2.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX2.EmptyRows = True
        Me.GridEX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX2.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX2.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX2.Location = New System.Drawing.Point(6, 39)
        Me.GridEX2.Name = "GridEX2"
        Me.GridEX2.RecordNavigator = True
        Me.GridEX2.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX2.RowFormatStyle.Blend = 0.7!
        Me.GridEX2.Size = New System.Drawing.Size(1418, 267)
        Me.GridEX2.TabIndex = 266
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(1357, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(68, 27)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "ตรวจสอบ"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.TextBox2)
        Me.TabPage4.Controls.Add(Me.GridEX5)
        Me.TabPage4.Controls.Add(Me.MccTAM_TypeOTExIN)
        Me.TabPage4.Controls.Add(Me.Button11)
        Me.TabPage4.Controls.Add(Me.Button12)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1430, 312)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Export Excel OT"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1113, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 336
        Me.Label5.Text = "ชนิดโอที"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(6, 10)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(1101, 20)
        Me.TextBox2.TabIndex = 338
        '
        'GridEX5
        '
        Me.GridEX5.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX5.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.GridEX5.DesignTimeLayout = GridEXLayout6
        Me.GridEX5.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX5.EmptyRows = True
        Me.GridEX5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX5.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX5.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX5.Location = New System.Drawing.Point(6, 38)
        Me.GridEX5.Name = "GridEX5"
        Me.GridEX5.RecordNavigator = True
        Me.GridEX5.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX5.RowFormatStyle.Blend = 0.7!
        Me.GridEX5.Size = New System.Drawing.Size(1418, 267)
        Me.GridEX5.TabIndex = 337
        '
        'MccTAM_TypeOTExIN
        '
        Me.MccTAM_TypeOTExIN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MccTAM_TypeOTExIN.BackColor = System.Drawing.SystemColors.Window
        Me.MccTAM_TypeOTExIN.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.MccTAM_TypeOTExIN.DesignTimeLayout = GridEXLayout7
        Me.MccTAM_TypeOTExIN.DisplayMember = "P_Name"
        Me.MccTAM_TypeOTExIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MccTAM_TypeOTExIN.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.MccTAM_TypeOTExIN.Location = New System.Drawing.Point(1166, 10)
        Me.MccTAM_TypeOTExIN.Name = "MccTAM_TypeOTExIN"
        Me.MccTAM_TypeOTExIN.Size = New System.Drawing.Size(103, 20)
        Me.MccTAM_TypeOTExIN.TabIndex = 335
        Me.MccTAM_TypeOTExIN.ValueMember = "ID"
        Me.MccTAM_TypeOTExIN.Visible = False
        '
        'Button11
        '
        Me.Button11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button11.Location = New System.Drawing.Point(1275, 6)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 27)
        Me.Button11.TabIndex = 336
        Me.Button11.Text = "Excel"
        '
        'Button12
        '
        Me.Button12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button12.Location = New System.Drawing.Point(1356, 6)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(68, 27)
        Me.Button12.TabIndex = 335
        Me.Button12.Text = "ตรวจสอบ"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1430, 312)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "ตรวจสอบ การขอโอทีพิเศษ แต่หลังประมวลไม่มีโอที"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.Button27)
        Me.XpGradientPanel2.Controls.Add(Me.Button28)
        Me.XpGradientPanel2.Controls.Add(Me.GridEX13)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(1430, 312)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 2
        '
        'Button27
        '
        Me.Button27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button27.Location = New System.Drawing.Point(1273, 11)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(75, 27)
        Me.Button27.TabIndex = 336
        Me.Button27.Text = "Excel"
        '
        'Button28
        '
        Me.Button28.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button28.Location = New System.Drawing.Point(1354, 11)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(68, 27)
        Me.Button28.TabIndex = 335
        Me.Button28.Text = "ตรวจสอบ"
        '
        'GridEX13
        '
        Me.GridEX13.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX13.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.GridEX13.DesignTimeLayout = GridEXLayout8
        Me.GridEX13.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX13.EmptyRows = True
        Me.GridEX13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX13.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX13.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX13.Location = New System.Drawing.Point(6, 44)
        Me.GridEX13.Name = "GridEX13"
        Me.GridEX13.RecordNavigator = True
        Me.GridEX13.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX13.RowFormatStyle.Blend = 0.7!
        Me.GridEX13.Size = New System.Drawing.Size(1418, 261)
        Me.GridEX13.TabIndex = 266
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ccbDate2)
        Me.GroupBox1.Controls.Add(Me.mcc_SelectGroup)
        Me.GroupBox1.Controls.Add(Me.mccE_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccE_Emp)
        Me.GroupBox1.Controls.Add(Me.mccS_Emp)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.rdb_Cm1)
        Me.GroupBox1.Controls.Add(Me.rdb_IDEmp)
        Me.GroupBox1.Controls.Add(Me.rdb_All)
        Me.GroupBox1.Controls.Add(Me.ccbDate)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(770, 89)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ขอบเขต"
        '
        'ccbDate2
        '
        Me.ccbDate2.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.ccbDate2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDate2.DropDownCalendar.Name = ""
        Me.ccbDate2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDate2.DropDownCalendar.TabIndex = 0
        Me.ccbDate2.Location = New System.Drawing.Point(256, 64)
        Me.ccbDate2.Name = "ccbDate2"
        Me.ccbDate2.Size = New System.Drawing.Size(144, 20)
        Me.ccbDate2.TabIndex = 29
        Me.ccbDate2.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout9
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(104, 40)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout10.LayoutString = resources.GetString("GridEXLayout10.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout10
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccE_Cm1.Location = New System.Drawing.Point(432, 40)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.ValueMember = "ID"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout11.LayoutString = resources.GetString("GridEXLayout11.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout11
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccS_Cm1.Location = New System.Drawing.Point(256, 40)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.ValueMember = "ID"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout12.LayoutString = resources.GetString("GridEXLayout12.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout12
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccE_Emp.Location = New System.Drawing.Point(432, 16)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout13.LayoutString = resources.GetString("GridEXLayout13.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout13
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccS_Emp.Location = New System.Drawing.Point(256, 16)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(408, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(408, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ถึง"
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.Location = New System.Drawing.Point(8, 40)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(96, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.Location = New System.Drawing.Point(104, 16)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(144, 20)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.Checked = True
        Me.rdb_All.Location = New System.Drawing.Point(9, 16)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(87, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.TabStop = True
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'ccbDate
        '
        Me.ccbDate.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.ccbDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDate.DropDownCalendar.Name = ""
        Me.ccbDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDate.DropDownCalendar.TabIndex = 0
        Me.ccbDate.Location = New System.Drawing.Point(102, 64)
        Me.ccbDate.Name = "ccbDate"
        Me.ccbDate.Size = New System.Drawing.Size(146, 20)
        Me.ccbDate.TabIndex = 22
        Me.ccbDate.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(64, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 20)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "วันที่"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(611, 6)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 27)
        Me.Button7.TabIndex = 334
        Me.Button7.Text = "Excel"
        '
        'GridEX3
        '
        Me.GridEX3.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX3.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout14.LayoutString = resources.GetString("GridEXLayout14.LayoutString")
        Me.GridEX3.DesignTimeLayout = GridEXLayout14
        Me.GridEX3.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX3.EmptyRows = True
        Me.GridEX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX3.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX3.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX3.Location = New System.Drawing.Point(6, 39)
        Me.GridEX3.Name = "GridEX3"
        Me.GridEX3.RecordNavigator = True
        Me.GridEX3.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX3.RowFormatStyle.Blend = 0.7!
        Me.GridEX3.Size = New System.Drawing.Size(753, 267)
        Me.GridEX3.TabIndex = 266
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Location = New System.Drawing.Point(692, 6)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(68, 27)
        Me.Button8.TabIndex = 32
        Me.Button8.Text = "ตรวจสอบ"
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(611, 6)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 27)
        Me.Button9.TabIndex = 334
        Me.Button9.Text = "Excel"
        '
        'GridEX4
        '
        Me.GridEX4.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX4.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout15.LayoutString = resources.GetString("GridEXLayout15.LayoutString")
        Me.GridEX4.DesignTimeLayout = GridEXLayout15
        Me.GridEX4.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX4.EmptyRows = True
        Me.GridEX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX4.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX4.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX4.Location = New System.Drawing.Point(6, 39)
        Me.GridEX4.Name = "GridEX4"
        Me.GridEX4.RecordNavigator = True
        Me.GridEX4.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX4.RowFormatStyle.Blend = 0.7!
        Me.GridEX4.Size = New System.Drawing.Size(753, 267)
        Me.GridEX4.TabIndex = 266
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.Location = New System.Drawing.Point(692, 6)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(68, 27)
        Me.Button10.TabIndex = 32
        Me.Button10.Text = "ตรวจสอบ"
        '
        'Button13
        '
        Me.Button13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button13.Location = New System.Drawing.Point(611, 6)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 27)
        Me.Button13.TabIndex = 334
        Me.Button13.Text = "Excel"
        '
        'GridEX6
        '
        Me.GridEX6.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX6.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout16.LayoutString = resources.GetString("GridEXLayout16.LayoutString")
        Me.GridEX6.DesignTimeLayout = GridEXLayout16
        Me.GridEX6.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX6.EmptyRows = True
        Me.GridEX6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX6.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX6.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX6.Location = New System.Drawing.Point(6, 39)
        Me.GridEX6.Name = "GridEX6"
        Me.GridEX6.RecordNavigator = True
        Me.GridEX6.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX6.RowFormatStyle.Blend = 0.7!
        Me.GridEX6.Size = New System.Drawing.Size(753, 267)
        Me.GridEX6.TabIndex = 266
        '
        'Button14
        '
        Me.Button14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button14.Location = New System.Drawing.Point(692, 6)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(68, 27)
        Me.Button14.TabIndex = 32
        Me.Button14.Text = "ตรวจสอบ"
        '
        'Button15
        '
        Me.Button15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button15.Location = New System.Drawing.Point(611, 6)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 27)
        Me.Button15.TabIndex = 334
        Me.Button15.Text = "Excel"
        '
        'GridEX7
        '
        Me.GridEX7.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX7.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout17.LayoutString = resources.GetString("GridEXLayout17.LayoutString")
        Me.GridEX7.DesignTimeLayout = GridEXLayout17
        Me.GridEX7.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX7.EmptyRows = True
        Me.GridEX7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX7.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX7.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX7.Location = New System.Drawing.Point(6, 39)
        Me.GridEX7.Name = "GridEX7"
        Me.GridEX7.RecordNavigator = True
        Me.GridEX7.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX7.RowFormatStyle.Blend = 0.7!
        Me.GridEX7.Size = New System.Drawing.Size(753, 267)
        Me.GridEX7.TabIndex = 266
        '
        'Button16
        '
        Me.Button16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button16.Location = New System.Drawing.Point(692, 6)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(68, 27)
        Me.Button16.TabIndex = 32
        Me.Button16.Text = "ตรวจสอบ"
        '
        'Button17
        '
        Me.Button17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button17.Location = New System.Drawing.Point(611, 6)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(75, 27)
        Me.Button17.TabIndex = 334
        Me.Button17.Text = "Excel"
        '
        'GridEX8
        '
        Me.GridEX8.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX8.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout18.LayoutString = resources.GetString("GridEXLayout18.LayoutString")
        Me.GridEX8.DesignTimeLayout = GridEXLayout18
        Me.GridEX8.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX8.EmptyRows = True
        Me.GridEX8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX8.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX8.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX8.Location = New System.Drawing.Point(6, 39)
        Me.GridEX8.Name = "GridEX8"
        Me.GridEX8.RecordNavigator = True
        Me.GridEX8.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX8.RowFormatStyle.Blend = 0.7!
        Me.GridEX8.Size = New System.Drawing.Size(753, 267)
        Me.GridEX8.TabIndex = 266
        '
        'Button18
        '
        Me.Button18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button18.Location = New System.Drawing.Point(692, 6)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(68, 27)
        Me.Button18.TabIndex = 32
        Me.Button18.Text = "ตรวจสอบ"
        '
        'Button19
        '
        Me.Button19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button19.Location = New System.Drawing.Point(611, 6)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(75, 27)
        Me.Button19.TabIndex = 334
        Me.Button19.Text = "Excel"
        '
        'GridEX9
        '
        Me.GridEX9.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX9.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout19.LayoutString = resources.GetString("GridEXLayout19.LayoutString")
        Me.GridEX9.DesignTimeLayout = GridEXLayout19
        Me.GridEX9.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX9.EmptyRows = True
        Me.GridEX9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX9.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX9.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX9.Location = New System.Drawing.Point(6, 39)
        Me.GridEX9.Name = "GridEX9"
        Me.GridEX9.RecordNavigator = True
        Me.GridEX9.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX9.RowFormatStyle.Blend = 0.7!
        Me.GridEX9.Size = New System.Drawing.Size(753, 267)
        Me.GridEX9.TabIndex = 266
        '
        'Button20
        '
        Me.Button20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button20.Location = New System.Drawing.Point(692, 6)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(68, 27)
        Me.Button20.TabIndex = 32
        Me.Button20.Text = "ตรวจสอบ"
        '
        'Button21
        '
        Me.Button21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button21.Location = New System.Drawing.Point(611, 6)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(75, 27)
        Me.Button21.TabIndex = 334
        Me.Button21.Text = "Excel"
        '
        'GridEX10
        '
        Me.GridEX10.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX10.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout20.LayoutString = resources.GetString("GridEXLayout20.LayoutString")
        Me.GridEX10.DesignTimeLayout = GridEXLayout20
        Me.GridEX10.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX10.EmptyRows = True
        Me.GridEX10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX10.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX10.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX10.Location = New System.Drawing.Point(6, 39)
        Me.GridEX10.Name = "GridEX10"
        Me.GridEX10.RecordNavigator = True
        Me.GridEX10.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX10.RowFormatStyle.Blend = 0.7!
        Me.GridEX10.Size = New System.Drawing.Size(753, 267)
        Me.GridEX10.TabIndex = 266
        '
        'Button22
        '
        Me.Button22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button22.Location = New System.Drawing.Point(692, 6)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(68, 27)
        Me.Button22.TabIndex = 32
        Me.Button22.Text = "ตรวจสอบ"
        '
        'Button23
        '
        Me.Button23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button23.Location = New System.Drawing.Point(611, 7)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(75, 27)
        Me.Button23.TabIndex = 333
        Me.Button23.Text = "Excel"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Location = New System.Drawing.Point(384, 29)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox3.TabIndex = 275
        Me.CheckBox3.Text = "เฉพาะที่เกิน"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(384, 6)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox4.TabIndex = 274
        Me.CheckBox4.Text = "วันประจำปี"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(299, 29)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox5.TabIndex = 273
        Me.CheckBox5.Text = "วันหยุดปกติ"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Location = New System.Drawing.Point(299, 6)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox6.TabIndex = 272
        Me.CheckBox6.Text = "วันปกติ"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(180, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 20)
        Me.Label4.TabIndex = 269
        Me.Label4.Text = "ชม."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(130, 14)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(44, 20)
        Me.TextBox3.TabIndex = 268
        Me.TextBox3.Text = "6"
        '
        'GridEX11
        '
        Me.GridEX11.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX11.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout21.LayoutString = resources.GetString("GridEXLayout21.LayoutString")
        Me.GridEX11.DesignTimeLayout = GridEXLayout21
        Me.GridEX11.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX11.EmptyRows = True
        Me.GridEX11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX11.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX11.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX11.Location = New System.Drawing.Point(6, 52)
        Me.GridEX11.Name = "GridEX11"
        Me.GridEX11.RecordNavigator = True
        Me.GridEX11.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX11.RowFormatStyle.Blend = 0.7!
        Me.GridEX11.Size = New System.Drawing.Size(753, 252)
        Me.GridEX11.TabIndex = 265
        '
        'Button24
        '
        Me.Button24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button24.Location = New System.Drawing.Point(692, 7)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(68, 27)
        Me.Button24.TabIndex = 31
        Me.Button24.Text = "ตรวจสอบ"
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(11, 23)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(124, 27)
        Me.RadioButton3.TabIndex = 267
        Me.RadioButton3.Text = "โอทีรวมช่วงวัน"
        '
        'RadioButton4
        '
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(11, 3)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(87, 22)
        Me.RadioButton4.TabIndex = 266
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "โอทีต่อวัน"
        '
        'TextBox4
        '
        Me.TextBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox4.Location = New System.Drawing.Point(6, 6)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(585, 20)
        Me.TextBox4.TabIndex = 338
        '
        'GridEX12
        '
        Me.GridEX12.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX12.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout22.LayoutString = resources.GetString("GridEXLayout22.LayoutString")
        Me.GridEX12.DesignTimeLayout = GridEXLayout22
        Me.GridEX12.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX12.EmptyRows = True
        Me.GridEX12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX12.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX12.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX12.Location = New System.Drawing.Point(6, 38)
        Me.GridEX12.Name = "GridEX12"
        Me.GridEX12.RecordNavigator = True
        Me.GridEX12.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX12.RowFormatStyle.Blend = 0.7!
        Me.GridEX12.Size = New System.Drawing.Size(753, 267)
        Me.GridEX12.TabIndex = 337
        '
        'Button25
        '
        Me.Button25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button25.Location = New System.Drawing.Point(610, 6)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(75, 27)
        Me.Button25.TabIndex = 336
        Me.Button25.Text = "Excel"
        '
        'Button26
        '
        Me.Button26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button26.Location = New System.Drawing.Point(691, 6)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(68, 27)
        Me.Button26.TabIndex = 335
        Me.Button26.Text = "ตรวจสอบ"
        '
        'frmckOTNormal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1449, 512)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmckOTNormal"
        Me.Text = "frmOTNormal"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.GridEX2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridEX5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        CType(Me.GridEX13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.GridEX3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
