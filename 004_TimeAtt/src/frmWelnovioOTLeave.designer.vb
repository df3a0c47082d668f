Partial Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout10 As Janus.Windows.GridEX.GridEXLayout
        GridEXLayout1 = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWelnovioOTLeave))
        Dim GridEXLayout11 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout12 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout13 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout14 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout15 As Janus.Windows.GridEX.GridEXLayout
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout3 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout4 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout5 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout6 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout7 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout8 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout9 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout10 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout11 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout12 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout13 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout14 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout15 = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.CM6 = New System.Windows.Forms.CheckBox
        Me.CM5 = New System.Windows.Forms.CheckBox
        Me.CM4 = New System.Windows.Forms.CheckBox
        Me.CM3 = New System.Windows.Forms.CheckBox
        Me.CM2 = New System.Windows.Forms.CheckBox
        Me.CM1 = New System.Windows.Forms.CheckBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.gexLeaveForm = New Janus.Windows.GridEX.GridEX
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.กำหนดอนมตทงหมดToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ยกเลกการอนมตทงหมดToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GridEX2 = New Janus.Windows.GridEX.GridEX
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GridEX3 = New Janus.Windows.GridEX.GridEX
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.gexChangeHoliday = New Janus.Windows.GridEX.GridEX
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.gexHolidayYear = New Janus.Windows.GridEX.GridEX
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.gexTAP_ObmevikShift_Approve = New Janus.Windows.GridEX.GridEX
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.GridEX4 = New Janus.Windows.GridEX.GridEX
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.GridEX5 = New Janus.Windows.GridEX.GridEX
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.GridEX6 = New Janus.Windows.GridEX.GridEX
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.mcc_SelectGroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccb_S2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ccb_S1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.rdb_Cm1 = New System.Windows.Forms.RadioButton
        Me.rdb_IDEmp = New System.Windows.Forms.RadioButton
        Me.rdb_All = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.XpGradientPanel1.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.gexLeaveForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.GridEX2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridEX3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.gexChangeHoliday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.gexHolidayYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.gexTAP_ObmevikShift_Approve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.GridEX4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.GridEX5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.GridEX6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.CM6)
        Me.XpGradientPanel1.Controls.Add(Me.CM5)
        Me.XpGradientPanel1.Controls.Add(Me.CM4)
        Me.XpGradientPanel1.Controls.Add(Me.CM3)
        Me.XpGradientPanel1.Controls.Add(Me.CM2)
        Me.XpGradientPanel1.Controls.Add(Me.CM1)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.TabControl1)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1033, 512)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 2
        '
        'CM6
        '
        Me.CM6.BackColor = System.Drawing.Color.Transparent
        Me.CM6.Checked = True
        Me.CM6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CM6.Location = New System.Drawing.Point(877, 124)
        Me.CM6.Name = "CM6"
        Me.CM6.Size = New System.Drawing.Size(102, 17)
        Me.CM6.TabIndex = 38
        Me.CM6.Text = "ข้อมูลการลงเวลา"
        Me.CM6.UseVisualStyleBackColor = False
        '
        'CM5
        '
        Me.CM5.BackColor = System.Drawing.Color.Transparent
        Me.CM5.Checked = True
        Me.CM5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CM5.Location = New System.Drawing.Point(877, 100)
        Me.CM5.Name = "CM5"
        Me.CM5.Size = New System.Drawing.Size(102, 17)
        Me.CM5.TabIndex = 37
        Me.CM5.Text = "ข้อมูลการลงเวลา"
        Me.CM5.UseVisualStyleBackColor = False
        '
        'CM4
        '
        Me.CM4.BackColor = System.Drawing.Color.Transparent
        Me.CM4.Checked = True
        Me.CM4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CM4.Location = New System.Drawing.Point(877, 75)
        Me.CM4.Name = "CM4"
        Me.CM4.Size = New System.Drawing.Size(102, 17)
        Me.CM4.TabIndex = 36
        Me.CM4.Text = "ข้อมูลการลงเวลา"
        Me.CM4.UseVisualStyleBackColor = False
        '
        'CM3
        '
        Me.CM3.BackColor = System.Drawing.Color.Transparent
        Me.CM3.Checked = True
        Me.CM3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CM3.Location = New System.Drawing.Point(877, 50)
        Me.CM3.Name = "CM3"
        Me.CM3.Size = New System.Drawing.Size(102, 17)
        Me.CM3.TabIndex = 35
        Me.CM3.Text = "ข้อมูลการลงเวลา"
        Me.CM3.UseVisualStyleBackColor = False
        '
        'CM2
        '
        Me.CM2.BackColor = System.Drawing.Color.Transparent
        Me.CM2.Checked = True
        Me.CM2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CM2.Location = New System.Drawing.Point(877, 27)
        Me.CM2.Name = "CM2"
        Me.CM2.Size = New System.Drawing.Size(102, 17)
        Me.CM2.TabIndex = 34
        Me.CM2.Text = "ข้อมูลการลงเวลา"
        Me.CM2.UseVisualStyleBackColor = False
        '
        'CM1
        '
        Me.CM1.BackColor = System.Drawing.Color.Transparent
        Me.CM1.Checked = True
        Me.CM1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CM1.Location = New System.Drawing.Point(877, 4)
        Me.CM1.Name = "CM1"
        Me.CM1.Size = New System.Drawing.Size(102, 17)
        Me.CM1.TabIndex = 33
        Me.CM1.Text = "ข้อมูลการลงเวลา"
        Me.CM1.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(765, 74)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 32)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "บันทึก"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(765, 107)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 32)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "ออก"
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(200, 222)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 30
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
        Me.xgp2.Location = New System.Drawing.Point(224, 241)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 31
        Me.xgp2.Visible = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(765, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 32)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "แสดงข้อมูล"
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
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Location = New System.Drawing.Point(12, 142)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1009, 367)
        Me.TabControl1.TabIndex = 29
        Me.TabControl1.Tag = ""
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gexLeaveForm)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ตรวจสอบใบลา"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gexLeaveForm
        '
        Me.gexLeaveForm.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexLeaveForm.ContextMenuStrip = Me.ContextMenuStrip2
        Me.gexLeaveForm.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexLeaveForm.DesignTimeLayout = GridEXLayout1
        Me.gexLeaveForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexLeaveForm.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexLeaveForm.EmptyRows = True
        Me.gexLeaveForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexLeaveForm.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexLeaveForm.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.gexLeaveForm.Location = New System.Drawing.Point(3, 3)
        Me.gexLeaveForm.Name = "gexLeaveForm"
        Me.gexLeaveForm.RecordNavigator = True
        Me.gexLeaveForm.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexLeaveForm.RowFormatStyle.Blend = 0.7!
        Me.gexLeaveForm.SelectedFormatStyle.BackColor = System.Drawing.Color.White
        Me.gexLeaveForm.SelectedFormatStyle.ForeColor = System.Drawing.Color.Red
        Me.gexLeaveForm.Size = New System.Drawing.Size(995, 335)
        Me.gexLeaveForm.TabIndex = 26
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(181, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem1.Text = "กำหนดอนุมัติทั้งหมด"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem2.Text = "ยกเลิกการอนุมัติทั้งหมด"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GridEX1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ตรวจสอบโอที"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GridEX1
        '
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout2
        Me.GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX1.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.GridEX1.Location = New System.Drawing.Point(3, 3)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.RowFormatStyle.Blend = 0.7!
        Me.GridEX1.Size = New System.Drawing.Size(995, 335)
        Me.GridEX1.TabIndex = 27
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.กำหนดอนมตทงหมดToolStripMenuItem, Me.ยกเลกการอนมตทงหมดToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 48)
        '
        'กำหนดอนมตทงหมดToolStripMenuItem
        '
        Me.กำหนดอนมตทงหมดToolStripMenuItem.Name = "กำหนดอนมตทงหมดToolStripMenuItem"
        Me.กำหนดอนมตทงหมดToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.กำหนดอนมตทงหมดToolStripMenuItem.Text = "กำหนดอนุมัติทั้งหมด"
        '
        'ยกเลกการอนมตทงหมดToolStripMenuItem
        '
        Me.ยกเลกการอนมตทงหมดToolStripMenuItem.Name = "ยกเลกการอนมตทงหมดToolStripMenuItem"
        Me.ยกเลกการอนมตทงหมดToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ยกเลกการอนมตทงหมดToolStripMenuItem.Text = "ยกเลิกการอนุมัติทั้งหมด"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GridEX2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ตรวจสอบข้อการเพิ่มเวลา"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GridEX2
        '
        Me.GridEX2.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX2.ContextMenuStrip = Me.ContextMenuStrip3
        Me.GridEX2.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.GridEX2.DesignTimeLayout = GridEXLayout3
        Me.GridEX2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX2.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX2.EmptyRows = True
        Me.GridEX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX2.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX2.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.GridEX2.Location = New System.Drawing.Point(3, 3)
        Me.GridEX2.Name = "GridEX2"
        Me.GridEX2.RecordNavigator = True
        Me.GridEX2.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX2.RowFormatStyle.Blend = 0.7!
        Me.GridEX2.Size = New System.Drawing.Size(995, 335)
        Me.GridEX2.TabIndex = 28
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(181, 48)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem3.Text = "กำหนดอนุมัติทั้งหมด"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem4.Text = "ยกเลิกการอนุมัติทั้งหมด"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GridEX3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ตรวจสอบการขอโอทีพิเศษ"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GridEX3
        '
        Me.GridEX3.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX3.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.GridEX3.DesignTimeLayout = GridEXLayout4
        Me.GridEX3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX3.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX3.EmptyRows = True
        Me.GridEX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX3.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX3.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.GridEX3.Location = New System.Drawing.Point(3, 3)
        Me.GridEX3.Name = "GridEX3"
        Me.GridEX3.RecordNavigator = True
        Me.GridEX3.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX3.RowFormatStyle.Blend = 0.7!
        Me.GridEX3.Size = New System.Drawing.Size(995, 335)
        Me.GridEX3.TabIndex = 28
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.gexChangeHoliday)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "ตรวจสอบการขอเปลี่ยนวันหยุด"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'gexChangeHoliday
        '
        Me.gexChangeHoliday.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexChangeHoliday.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.gexChangeHoliday.DesignTimeLayout = GridEXLayout5
        Me.gexChangeHoliday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexChangeHoliday.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexChangeHoliday.EmptyRows = True
        Me.gexChangeHoliday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexChangeHoliday.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexChangeHoliday.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.gexChangeHoliday.Location = New System.Drawing.Point(3, 3)
        Me.gexChangeHoliday.Name = "gexChangeHoliday"
        Me.gexChangeHoliday.RecordNavigator = True
        Me.gexChangeHoliday.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexChangeHoliday.RowFormatStyle.Blend = 0.7!
        Me.gexChangeHoliday.Size = New System.Drawing.Size(995, 335)
        Me.gexChangeHoliday.TabIndex = 30
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.gexHolidayYear)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "ตรวจสอบการขอหยุดชดเชย"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'gexHolidayYear
        '
        Me.gexHolidayYear.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexHolidayYear.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.gexHolidayYear.DesignTimeLayout = GridEXLayout6
        Me.gexHolidayYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexHolidayYear.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexHolidayYear.EmptyRows = True
        Me.gexHolidayYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexHolidayYear.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexHolidayYear.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.gexHolidayYear.Location = New System.Drawing.Point(3, 3)
        Me.gexHolidayYear.Name = "gexHolidayYear"
        Me.gexHolidayYear.RecordNavigator = True
        Me.gexHolidayYear.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexHolidayYear.RowFormatStyle.Blend = 0.7!
        Me.gexHolidayYear.Size = New System.Drawing.Size(995, 335)
        Me.gexHolidayYear.TabIndex = 31
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.gexTAP_ObmevikShift_Approve)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "ตรวจสอบการขอเปลี่ยนกะงาน"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'gexTAP_ObmevikShift_Approve
        '
        Me.gexTAP_ObmevikShift_Approve.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTAP_ObmevikShift_Approve.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.gexTAP_ObmevikShift_Approve.DesignTimeLayout = GridEXLayout7
        Me.gexTAP_ObmevikShift_Approve.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexTAP_ObmevikShift_Approve.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTAP_ObmevikShift_Approve.EmptyRows = True
        Me.gexTAP_ObmevikShift_Approve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTAP_ObmevikShift_Approve.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTAP_ObmevikShift_Approve.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.gexTAP_ObmevikShift_Approve.Location = New System.Drawing.Point(3, 3)
        Me.gexTAP_ObmevikShift_Approve.Name = "gexTAP_ObmevikShift_Approve"
        Me.gexTAP_ObmevikShift_Approve.RecordNavigator = True
        Me.gexTAP_ObmevikShift_Approve.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTAP_ObmevikShift_Approve.RowFormatStyle.Blend = 0.7!
        Me.gexTAP_ObmevikShift_Approve.Size = New System.Drawing.Size(995, 335)
        Me.gexTAP_ObmevikShift_Approve.TabIndex = 31
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GridEX4)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "ปฏิบัติงาน"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GridEX4
        '
        Me.GridEX4.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX4.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.GridEX4.DesignTimeLayout = GridEXLayout8
        Me.GridEX4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX4.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX4.EmptyRows = True
        Me.GridEX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX4.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX4.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.GridEX4.Location = New System.Drawing.Point(3, 3)
        Me.GridEX4.Name = "GridEX4"
        Me.GridEX4.RecordNavigator = True
        Me.GridEX4.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX4.RowFormatStyle.Blend = 0.7!
        Me.GridEX4.Size = New System.Drawing.Size(995, 335)
        Me.GridEX4.TabIndex = 32
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GridEX5)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "ตรวจสอบเงินพิเศษ"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GridEX5
        '
        Me.GridEX5.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX5.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        Me.GridEX5.DesignTimeLayout = GridEXLayout9
        Me.GridEX5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX5.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX5.EmptyRows = True
        Me.GridEX5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX5.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX5.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.GridEX5.Location = New System.Drawing.Point(3, 3)
        Me.GridEX5.Name = "GridEX5"
        Me.GridEX5.RecordNavigator = True
        Me.GridEX5.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX5.RowFormatStyle.Blend = 0.7!
        Me.GridEX5.Size = New System.Drawing.Size(995, 335)
        Me.GridEX5.TabIndex = 28
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.GridEX6)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(1001, 341)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "เบิกค่าเบี้ยเลี้ยงเเละค่าที่พัก"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'GridEX6
        '
        Me.GridEX6.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX6.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout10.LayoutString = resources.GetString("GridEXLayout10.LayoutString")
        Me.GridEX6.DesignTimeLayout = GridEXLayout10
        Me.GridEX6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX6.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX6.EmptyRows = True
        Me.GridEX6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX6.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX6.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.GridEX6.Location = New System.Drawing.Point(3, 3)
        Me.GridEX6.Name = "GridEX6"
        Me.GridEX6.RecordNavigator = True
        Me.GridEX6.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX6.RowFormatStyle.Blend = 0.7!
        Me.GridEX6.Size = New System.Drawing.Size(995, 335)
        Me.GridEX6.TabIndex = 29
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(765, 41)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 32)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "Excel"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.CheckBox9)
        Me.GroupBox2.Controls.Add(Me.CheckBox8)
        Me.GroupBox2.Controls.Add(Me.CheckBox7)
        Me.GroupBox2.Controls.Add(Me.CheckBox6)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(458, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(290, 133)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกตรวจสอบข้อมูล"
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Location = New System.Drawing.Point(212, 104)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox9.TabIndex = 30
        Me.CheckBox9.Text = "เงินพิเศษ"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(126, 104)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox8.TabIndex = 29
        Me.CheckBox8.Text = "ปฏิบัติงาน"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(126, 47)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(89, 17)
        Me.CheckBox7.TabIndex = 28
        Me.CheckBox7.Text = "เปลี่ยนกะงาน"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(126, 19)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(80, 17)
        Me.CheckBox6.TabIndex = 27
        Me.CheckBox6.Text = "หยุดชดเชย"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(6, 73)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox5.TabIndex = 26
        Me.CheckBox5.Text = "เปลี่ยนวันหยุด"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(126, 73)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox4.TabIndex = 24
        Me.CheckBox4.Text = "โอทีพิเศษ"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(6, 101)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(102, 17)
        Me.CheckBox3.TabIndex = 23
        Me.CheckBox3.Text = "ข้อมูลการลงเวลา"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(6, 47)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(44, 17)
        Me.CheckBox2.TabIndex = 22
        Me.CheckBox2.Text = "โอที"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(50, 17)
        Me.CheckBox1.TabIndex = 21
        Me.CheckBox1.Text = "ใบลา"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtEmp)
        Me.GroupBox1.Controls.Add(Me.mcc_SelectGroup)
        Me.GroupBox1.Controls.Add(Me.mccE_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccE_Emp)
        Me.GroupBox1.Controls.Add(Me.mccS_Emp)
        Me.GroupBox1.Controls.Add(Me.ccb_S2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ccb_S1)
        Me.GroupBox1.Controls.Add(Me.rdb_Cm1)
        Me.GroupBox1.Controls.Add(Me.rdb_IDEmp)
        Me.GroupBox1.Controls.Add(Me.rdb_All)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 133)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ขอบเขต"
        '
        'txtEmp
        '
        Me.txtEmp.Location = New System.Drawing.Point(104, 59)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.Size = New System.Drawing.Size(320, 20)
        Me.txtEmp.TabIndex = 423
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout11.LayoutString = resources.GetString("GridEXLayout11.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout11
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(104, 82)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout12.LayoutString = resources.GetString("GridEXLayout12.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout12
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccE_Cm1.Location = New System.Drawing.Point(280, 105)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.ValueMember = "cmCode"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout13.LayoutString = resources.GetString("GridEXLayout13.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout13
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccS_Cm1.Location = New System.Drawing.Point(104, 105)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.ValueMember = "cmCode"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout14.LayoutString = resources.GetString("GridEXLayout14.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout14
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccE_Emp.Location = New System.Drawing.Point(280, 36)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout15.LayoutString = resources.GetString("GridEXLayout15.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout15
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 35)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'ccb_S2
        '
        Me.ccb_S2.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb_S2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_S2.DropDownCalendar.Name = ""
        Me.ccb_S2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_S2.DropDownCalendar.TabIndex = 0
        Me.ccb_S2.Location = New System.Drawing.Point(280, 11)
        Me.ccb_S2.Name = "ccb_S2"
        Me.ccb_S2.Size = New System.Drawing.Size(144, 20)
        Me.ccb_S2.TabIndex = 1
        Me.ccb_S2.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(254, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 20)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "ถึง"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(256, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(256, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ถึง"
        '
        'ccb_S1
        '
        Me.ccb_S1.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb_S1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_S1.DropDownCalendar.Name = ""
        Me.ccb_S1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_S1.DropDownCalendar.TabIndex = 0
        Me.ccb_S1.Location = New System.Drawing.Point(104, 11)
        Me.ccb_S1.Name = "ccb_S1"
        Me.ccb_S1.Size = New System.Drawing.Size(144, 20)
        Me.ccb_S1.TabIndex = 0
        Me.ccb_S1.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.Location = New System.Drawing.Point(5, 85)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(128, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.Location = New System.Drawing.Point(5, 39)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(144, 16)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.Checked = True
        Me.rdb_All.Location = New System.Drawing.Point(5, 14)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(144, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.TabStop = True
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(21, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "เลือกข้อมูล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(21, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 424
        Me.Label5.Text = "Ex: 1234,456...."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmWelnovioOTLeave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1033, 512)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmWelnovioOTLeave"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWelnovioOTLeave"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.gexLeaveForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.GridEX2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.GridEX3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.gexChangeHoliday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.gexHolidayYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.gexTAP_ObmevikShift_Approve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.GridEX4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.GridEX5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        CType(Me.GridEX6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
