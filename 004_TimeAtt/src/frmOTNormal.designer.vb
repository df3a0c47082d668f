<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOTNormal
    Inherits System.Windows.Forms.Form
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents StatusBar1 As NETXP.Controls.Bars.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents btt1 As System.Windows.Forms.Button
    Friend WithEvents btt2 As System.Windows.Forms.Button
    Friend WithEvents btt3 As System.Windows.Forms.Button
    Friend WithEvents btt4 As System.Windows.Forms.Button
    Friend WithEvents components As System.ComponentModel.Container
    Friend WithEvents mcc_Job As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_TypeOT As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mkeOT_TimeE As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT_TimeS As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT_TimeTotal As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtOTMoney As System.Windows.Forms.TextBox
    Friend WithEvents txtOT_comment As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOTNormal))
        Dim mcc_JobType_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim MultiColumnCombo1_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim mcc_Job_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim MccTAM_TypeOTExIN_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim mcc_TypeOT_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim mcc_SelectGroup_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim mccE_Cm1_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim mccS_Cm1_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim mccE_Emp_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim mccS_Emp_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim gexTime_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim gexPerson_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.mcc_JobType = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtOT_comment = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.mcc_Job = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.MccTAM_TypeOTExIN = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.txtOTMoney = New System.Windows.Forms.TextBox
        Me.rdOT3 = New System.Windows.Forms.RadioButton
        Me.rdOT2 = New System.Windows.Forms.RadioButton
        Me.rdOT1 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.mkeOT_TimeTotal = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mkeOT_TimeE = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mcc_TypeOT = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label6 = New System.Windows.Forms.Label
        Me.ccbDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label7 = New System.Windows.Forms.Label
        Me.mkeOT_TimeS = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckShift = New System.Windows.Forms.CheckBox
        Me.txtShift = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btt4 = New System.Windows.Forms.Button
        Me.btt3 = New System.Windows.Forms.Button
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.btt2 = New System.Windows.Forms.Button
        Me.btt1 = New System.Windows.Forms.Button
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.tlbMenubar.Size = New System.Drawing.Size(1001, 53)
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
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 488)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1001, 24)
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
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1001, 435)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 35
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1001, 435)
        Me.Panel1.TabIndex = 33
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.mcc_JobType)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.MultiColumnCombo1)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.txtOT_comment)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.mcc_Job)
        Me.GroupBox2.Controls.Add(Me.MccTAM_TypeOTExIN)
        Me.GroupBox2.Controls.Add(Me.txtOTMoney)
        Me.GroupBox2.Controls.Add(Me.rdOT3)
        Me.GroupBox2.Controls.Add(Me.rdOT2)
        Me.GroupBox2.Controls.Add(Me.rdOT1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.mkeOT_TimeTotal)
        Me.GroupBox2.Controls.Add(Me.mkeOT_TimeE)
        Me.GroupBox2.Controls.Add(Me.mcc_TypeOT)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ccbDate)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.mkeOT_TimeS)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(440, -2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(377, 172)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 20)
        Me.Label11.TabIndex = 372
        Me.Label11.Text = "ประเภทงาน"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.Location = New System.Drawing.Point(312, 146)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(24, 21)
        Me.Button7.TabIndex = 371
        Me.Button7.Text = "..."
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'mcc_JobType
        '
        Me.mcc_JobType.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_JobType.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        mcc_JobType_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mcc_JobType.DesignTimeLayout = mcc_JobType_DesignTimeLayout
        Me.mcc_JobType.DisplayMember = "Job_typeName"
        Me.mcc_JobType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_JobType.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_JobType.Location = New System.Drawing.Point(82, 147)
        Me.mcc_JobType.Name = "mcc_JobType"
        Me.mcc_JobType.Size = New System.Drawing.Size(224, 20)
        Me.mcc_JobType.TabIndex = 370
        Me.mcc_JobType.ValueMember = "ID_JotypeOT"
        Me.mcc_JobType.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(187, 57)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(180, 18)
        Me.CheckBox2.TabIndex = 253
        Me.CheckBox2.Text = "จ่ายเงิน(หลังเลิกงาน ก่อนทำโอที) "
        Me.CheckBox2.Visible = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.Location = New System.Drawing.Point(158, 78)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(24, 21)
        Me.Button6.TabIndex = 252
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = False
        '
        'MultiColumnCombo1
        '
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        MultiColumnCombo1_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.MultiColumnCombo1.DesignTimeLayout = MultiColumnCombo1_DesignTimeLayout
        Me.MultiColumnCombo1.DisplayMember = ""
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(136, 79)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(19, 20)
        Me.MultiColumnCombo1.TabIndex = 251
        Me.MultiColumnCombo1.ValueMember = ""
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(312, 122)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 21)
        Me.Button1.TabIndex = 243
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtOT_comment
        '
        Me.txtOT_comment.Location = New System.Drawing.Point(82, 123)
        Me.txtOT_comment.Name = "txtOT_comment"
        Me.txtOT_comment.Size = New System.Drawing.Size(224, 20)
        Me.txtOT_comment.TabIndex = 242
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 20)
        Me.Label9.TabIndex = 241
        Me.Label9.Text = "หมายเหตุ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.Location = New System.Drawing.Point(312, 99)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 21)
        Me.Button5.TabIndex = 239
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = False
        '
        'mcc_Job
        '
        Me.mcc_Job.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Job.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        mcc_Job_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mcc_Job.DesignTimeLayout = mcc_Job_DesignTimeLayout
        Me.mcc_Job.DisplayMember = "Job_Name"
        Me.mcc_Job.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Job.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_Job.Location = New System.Drawing.Point(82, 101)
        Me.mcc_Job.Name = "mcc_Job"
        Me.mcc_Job.Size = New System.Drawing.Size(224, 20)
        Me.mcc_Job.TabIndex = 26
        Me.mcc_Job.ValueMember = "ID_JobOT"
        '
        'MccTAM_TypeOTExIN
        '
        Me.MccTAM_TypeOTExIN.BackColor = System.Drawing.SystemColors.Window
        Me.MccTAM_TypeOTExIN.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        MccTAM_TypeOTExIN_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.MccTAM_TypeOTExIN.DesignTimeLayout = MccTAM_TypeOTExIN_DesignTimeLayout
        Me.MccTAM_TypeOTExIN.DisplayMember = "P_Name"
        Me.MccTAM_TypeOTExIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MccTAM_TypeOTExIN.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.MccTAM_TypeOTExIN.Location = New System.Drawing.Point(202, 12)
        Me.MccTAM_TypeOTExIN.Name = "MccTAM_TypeOTExIN"
        Me.MccTAM_TypeOTExIN.Size = New System.Drawing.Size(136, 20)
        Me.MccTAM_TypeOTExIN.TabIndex = 21
        Me.MccTAM_TypeOTExIN.ValueMember = "ID"
        Me.MccTAM_TypeOTExIN.Visible = False
        '
        'txtOTMoney
        '
        Me.txtOTMoney.Location = New System.Drawing.Point(295, 74)
        Me.txtOTMoney.Name = "txtOTMoney"
        Me.txtOTMoney.Size = New System.Drawing.Size(40, 20)
        Me.txtOTMoney.TabIndex = 40
        '
        'rdOT3
        '
        Me.rdOT3.Location = New System.Drawing.Point(200, 76)
        Me.rdOT3.Name = "rdOT3"
        Me.rdOT3.Size = New System.Drawing.Size(138, 19)
        Me.rdOT3.TabIndex = 39
        Me.rdOT3.Text = "เหมาจ่าย"
        '
        'rdOT2
        '
        Me.rdOT2.Location = New System.Drawing.Point(200, 58)
        Me.rdOT2.Name = "rdOT2"
        Me.rdOT2.Size = New System.Drawing.Size(162, 21)
        Me.rdOT2.TabIndex = 38
        Me.rdOT2.Text = "จ่ายตามตั้งค่าแต่ละคน"
        '
        'rdOT1
        '
        Me.rdOT1.Checked = True
        Me.rdOT1.Location = New System.Drawing.Point(200, 39)
        Me.rdOT1.Name = "rdOT1"
        Me.rdOT1.Size = New System.Drawing.Size(162, 24)
        Me.rdOT1.TabIndex = 37
        Me.rdOT1.TabStop = True
        Me.rdOT1.Text = "จ่ายตามแรง"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 20)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "รวมเวลา"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mkeOT_TimeTotal
        '
        Me.mkeOT_TimeTotal.Location = New System.Drawing.Point(82, 79)
        Me.mkeOT_TimeTotal.Mask = "##:##"
        Me.mkeOT_TimeTotal.Name = "mkeOT_TimeTotal"
        Me.mkeOT_TimeTotal.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT_TimeTotal.TabIndex = 25
        Me.mkeOT_TimeTotal.Text = "  :  "
        Me.mkeOT_TimeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT_TimeE
        '
        Me.mkeOT_TimeE.Location = New System.Drawing.Point(136, 56)
        Me.mkeOT_TimeE.Mask = "##:##"
        Me.mkeOT_TimeE.Name = "mkeOT_TimeE"
        Me.mkeOT_TimeE.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT_TimeE.TabIndex = 24
        Me.mkeOT_TimeE.Text = "  :  "
        Me.mkeOT_TimeE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mcc_TypeOT
        '
        Me.mcc_TypeOT.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_TypeOT.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        mcc_TypeOT_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.mcc_TypeOT.DesignTimeLayout = mcc_TypeOT_DesignTimeLayout
        Me.mcc_TypeOT.DisplayMember = "P_Name"
        Me.mcc_TypeOT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_TypeOT.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_TypeOT.Location = New System.Drawing.Point(82, 12)
        Me.mcc_TypeOT.Name = "mcc_TypeOT"
        Me.mcc_TypeOT.Size = New System.Drawing.Size(112, 20)
        Me.mcc_TypeOT.TabIndex = 20
        Me.mcc_TypeOT.ValueMember = "P_Type"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 20)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "วันที่"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccbDate
        '
        Me.ccbDate.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.ccbDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDate.DropDownCalendar.Name = ""
        Me.ccbDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDate.DropDownCalendar.TabIndex = 0
        Me.ccbDate.Location = New System.Drawing.Point(82, 35)
        Me.ccbDate.Name = "ccbDate"
        Me.ccbDate.Size = New System.Drawing.Size(112, 20)
        Me.ccbDate.TabIndex = 22
        Me.ccbDate.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "เวลา"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mkeOT_TimeS
        '
        Me.mkeOT_TimeS.Location = New System.Drawing.Point(82, 56)
        Me.mkeOT_TimeS.Mask = "##:##"
        Me.mkeOT_TimeS.Name = "mkeOT_TimeS"
        Me.mkeOT_TimeS.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT_TimeS.TabIndex = 23
        Me.mkeOT_TimeS.Text = "  :  "
        Me.mkeOT_TimeS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 20)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "ประเภทโอที"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Location = New System.Drawing.Point(200, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(138, 32)
        Me.GroupBox4.TabIndex = 30
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(72, 8)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(72, 24)
        Me.RadioButton2.TabIndex = 41
        Me.RadioButton2.Text = "กะ/เวร 2"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 8)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 24)
        Me.RadioButton1.TabIndex = 40
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "กะ/เวร 1"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 20)
        Me.Label8.TabIndex = 240
        Me.Label8.Text = "ชื่องาน"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckShift)
        Me.GroupBox1.Controls.Add(Me.txtShift)
        Me.GroupBox1.Controls.Add(Me.Label10)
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
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, -2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 172)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ขอบเขต"
        '
        'ckShift
        '
        Me.ckShift.AutoSize = True
        Me.ckShift.Location = New System.Drawing.Point(15, 126)
        Me.ckShift.Name = "ckShift"
        Me.ckShift.Size = New System.Drawing.Size(82, 17)
        Me.ckShift.TabIndex = 254
        Me.ckShift.Text = "แสดงกะงาน"
        '
        'txtShift
        '
        Me.txtShift.Location = New System.Drawing.Point(103, 125)
        Me.txtShift.Name = "txtShift"
        Me.txtShift.Size = New System.Drawing.Size(146, 20)
        Me.txtShift.TabIndex = 255
        Me.txtShift.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(276, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(148, 13)
        Me.Label10.TabIndex = 253
        Me.Label10.Text = "ไม่จ่ายค่ารถโอทีใส่ * หมายเหตุ"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Visible = False
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        mcc_SelectGroup_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = mcc_SelectGroup_DesignTimeLayout
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(104, 74)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        mccE_Cm1_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = mccE_Cm1_DesignTimeLayout
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Cm1.Location = New System.Drawing.Point(280, 101)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.ValueMember = "cmCode"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        mccS_Cm1_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = mccS_Cm1_DesignTimeLayout
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Cm1.Location = New System.Drawing.Point(104, 101)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.ValueMember = "cmCode"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        mccE_Emp_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = mccE_Emp_DesignTimeLayout
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Emp.Location = New System.Drawing.Point(280, 46)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        mccS_Emp_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout10.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = mccS_Emp_DesignTimeLayout
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 45)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(252, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(252, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ถึง"
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.Location = New System.Drawing.Point(9, 77)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(175, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.Location = New System.Drawing.Point(9, 46)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(191, 16)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.Location = New System.Drawing.Point(9, 16)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(359, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "เลือกข้อมูล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.btt4)
        Me.GroupBox3.Controls.Add(Me.btt3)
        Me.GroupBox3.Controls.Add(Me.gexTime)
        Me.GroupBox3.Controls.Add(Me.gexPerson)
        Me.GroupBox3.Controls.Add(Me.btt2)
        Me.GroupBox3.Controls.Add(Me.btt1)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 168)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(985, 262)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        '
        'btt4
        '
        Me.btt4.Enabled = False
        Me.btt4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btt4.Location = New System.Drawing.Point(381, 208)
        Me.btt4.Name = "btt4"
        Me.btt4.Size = New System.Drawing.Size(48, 32)
        Me.btt4.TabIndex = 23
        Me.btt4.Text = "<<"
        '
        'btt3
        '
        Me.btt3.Enabled = False
        Me.btt3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btt3.Location = New System.Drawing.Point(381, 168)
        Me.btt3.Name = "btt3"
        Me.btt3.Size = New System.Drawing.Size(48, 32)
        Me.btt3.TabIndex = 22
        Me.btt3.Text = "<"
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        gexTime_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout11.LayoutString")
        Me.gexTime.DesignTimeLayout = gexTime_DesignTimeLayout
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.Location = New System.Drawing.Point(432, 8)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.Size = New System.Drawing.Size(548, 248)
        Me.gexTime.TabIndex = 19
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.ColumnAutoResize = True
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        gexPerson_DesignTimeLayout.LayoutString = resources.GetString("GridEXLayout12.LayoutString")
        Me.gexPerson.DesignTimeLayout = gexPerson_DesignTimeLayout
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.Location = New System.Drawing.Point(8, 8)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(367, 248)
        Me.gexPerson.TabIndex = 18
        '
        'btt2
        '
        Me.btt2.Enabled = False
        Me.btt2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btt2.Location = New System.Drawing.Point(381, 112)
        Me.btt2.Name = "btt2"
        Me.btt2.Size = New System.Drawing.Size(48, 32)
        Me.btt2.TabIndex = 3
        Me.btt2.Text = ">>"
        '
        'btt1
        '
        Me.btt1.Enabled = False
        Me.btt1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btt1.Location = New System.Drawing.Point(381, 72)
        Me.btt1.Name = "btt1"
        Me.btt1.Size = New System.Drawing.Size(48, 32)
        Me.btt1.TabIndex = 2
        Me.btt1.Text = ">"
        '
        'frmOTNormal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1001, 512)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOTNormal"
        Me.Text = "frmOTNormal"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
