<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetGroupDiligent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mccShift As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ccbEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DORDEVO_OTN1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DORDEVO_OTH2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DORDEVO_OTH1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetGroupDiligent))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.DORDEVO_OTH2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DORDEVO_OTH1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.DORDEVO_OTN1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button7 = New System.Windows.Forms.Button
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.mccShift = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ccbEnd = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label10 = New System.Windows.Forms.Label
        Me.ccbStart = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.mcc_SelectGroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccE_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.rdb_Cm1 = New System.Windows.Forms.RadioButton
        Me.rdb_IDEmp = New System.Windows.Forms.RadioButton
        Me.rdb_All = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.MultiColumnCombo1)
        Me.XpGradientPanel1.Controls.Add(Me.Button7)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox4)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.mccShift)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(593, 604)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.DORDEVO_OTH2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.DORDEVO_OTH1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DORDEVO_OTN1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 547)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(370, 53)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(278, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "นาที"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DORDEVO_OTH2
        '
        Me.DORDEVO_OTH2.Location = New System.Drawing.Point(243, 30)
        Me.DORDEVO_OTH2.Name = "DORDEVO_OTH2"
        Me.DORDEVO_OTH2.Size = New System.Drawing.Size(29, 20)
        Me.DORDEVO_OTH2.TabIndex = 46
        Me.DORDEVO_OTH2.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(161, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "3.วันหยุด OT>="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(279, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "นาทีไม่เกินข้อ3"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DORDEVO_OTH1
        '
        Me.DORDEVO_OTH1.Location = New System.Drawing.Point(244, 9)
        Me.DORDEVO_OTH1.Name = "DORDEVO_OTH1"
        Me.DORDEVO_OTH1.Size = New System.Drawing.Size(29, 20)
        Me.DORDEVO_OTH1.TabIndex = 43
        Me.DORDEVO_OTH1.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(162, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "2.วันหยุด OT>="
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(127, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "นาที"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DORDEVO_OTN1
        '
        Me.DORDEVO_OTN1.Location = New System.Drawing.Point(92, 10)
        Me.DORDEVO_OTN1.Name = "DORDEVO_OTN1"
        Me.DORDEVO_OTN1.Size = New System.Drawing.Size(29, 20)
        Me.DORDEVO_OTN1.TabIndex = 40
        Me.DORDEVO_OTN1.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "1.วันปกติ OT>="
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MultiColumnCombo1
        '
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.MultiColumnCombo1.DesignTimeLayout = GridEXLayout1
        Me.MultiColumnCombo1.DisplayMember = "P_Name"
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(8, 146)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(152, 20)
        Me.MultiColumnCombo1.TabIndex = 41
        Me.MultiColumnCombo1.ValueMember = "ID"
        Me.MultiColumnCombo1.Visible = False
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(234, 145)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(24, 20)
        Me.Button7.TabIndex = 40
        Me.Button7.Text = "!!!"
        Me.Button7.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(168, 146)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(64, 20)
        Me.TextBox4.TabIndex = 39
        Me.TextBox4.Text = "0"
        Me.TextBox4.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(296, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 20)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "รหัสเบี้ยขยัน"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(560, 146)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 20)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "!!!"
        '
        'mccShift
        '
        Me.mccShift.BackColor = System.Drawing.SystemColors.Window
        Me.mccShift.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mccShift.DesignTimeLayout = GridEXLayout2
        Me.mccShift.DisplayMember = "diligent_Name"
        Me.mccShift.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccShift.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccShift.Location = New System.Drawing.Point(408, 146)
        Me.mccShift.Name = "mccShift"
        Me.mccShift.Size = New System.Drawing.Size(144, 20)
        Me.mccShift.TabIndex = 25
        Me.mccShift.ValueMember = "ID_Diligent"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(489, 558)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 40)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "ออก"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(385, 558)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "บันทึก"
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout3
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.Location = New System.Drawing.Point(8, 172)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(577, 369)
        Me.gexPerson.TabIndex = 20
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ccbEnd)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.ccbStart)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.mcc_SelectGroup)
        Me.GroupBox2.Controls.Add(Me.mccE_Cm1)
        Me.GroupBox2.Controls.Add(Me.mccS_Cm1)
        Me.GroupBox2.Controls.Add(Me.mccE_Emp)
        Me.GroupBox2.Controls.Add(Me.mccS_Emp)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.rdb_Cm1)
        Me.GroupBox2.Controls.Add(Me.rdb_IDEmp)
        Me.GroupBox2.Controls.Add(Me.rdb_All)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(576, 135)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ขอบเขต"
        '
        'ccbEnd
        '
        Me.ccbEnd.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbEnd.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbEnd.DropDownCalendar.Name = ""
        Me.ccbEnd.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbEnd.DropDownCalendar.TabIndex = 0
        Me.ccbEnd.Location = New System.Drawing.Point(371, 109)
        Me.ccbEnd.Name = "ccbEnd"
        Me.ccbEnd.Size = New System.Drawing.Size(173, 20)
        Me.ccbEnd.TabIndex = 268
        Me.ccbEnd.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(344, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 20)
        Me.Label10.TabIndex = 267
        Me.Label10.Text = "ถึง"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccbStart
        '
        Me.ccbStart.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbStart.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbStart.DropDownCalendar.Name = ""
        Me.ccbStart.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbStart.DropDownCalendar.TabIndex = 0
        Me.ccbStart.Location = New System.Drawing.Point(160, 109)
        Me.ccbStart.Name = "ccbStart"
        Me.ccbStart.Size = New System.Drawing.Size(184, 20)
        Me.ccbStart.TabIndex = 266
        Me.ccbStart.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(24, 109)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(136, 20)
        Me.RadioButton1.TabIndex = 34
        Me.RadioButton1.Text = "วันเริ่มงาน"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(456, 16)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox2.TabIndex = 33
        Me.CheckBox2.Text = "รายเดือน"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(368, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(88, 16)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = "รายวัน"
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.mcc_SelectGroup.DesignTimeLayout = GridEXLayout4
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(160, 61)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(184, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.mccE_Cm1.DesignTimeLayout = GridEXLayout5
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Cm1.Location = New System.Drawing.Point(371, 85)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(173, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.ValueMember = "ID"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout6
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Cm1.Location = New System.Drawing.Point(160, 85)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(184, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.ValueMember = "ID"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.mccE_Emp.DesignTimeLayout = GridEXLayout7
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Emp.Location = New System.Drawing.Point(371, 37)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(173, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout8
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Emp.Location = New System.Drawing.Point(160, 37)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(184, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(347, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 20)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "ถึง"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(256, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 20)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "ถึง"
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.Location = New System.Drawing.Point(24, 61)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.Location = New System.Drawing.Point(24, 37)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(160, 16)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.Location = New System.Drawing.Point(24, 13)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(160, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(48, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 16)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "เลือกข้อมูล"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSetGroupDiligent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(593, 604)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmSetGroupDiligent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดกลุ่มเบี้ยขยัน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
