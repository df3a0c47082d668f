<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmckLeaveWEB
    Inherits System.Windows.Forms.Form
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents components As System.ComponentModel.Container
    Friend WithEvents numPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmckLeaveWEB))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ccbDateE = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccbDateS = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button5 = New System.Windows.Forms.Button
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.numPort = New System.Windows.Forms.NumericUpDown
        Me.chkSSL = New System.Windows.Forms.CheckBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtHost = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBody = New System.Windows.Forms.TextBox
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.grd_Detail = New Janus.Windows.GridEX.GridEX
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.Label5 = New System.Windows.Forms.Label
        Me.erpEmailAddresses = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        Me.xgp1.SuspendLayout()
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.erpEmailAddresses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.XpGradientPanel3)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox2)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.grd_Detail)
        Me.XpGradientPanel1.Controls.Add(Me.Label5)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1268, 430)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ccbDateE)
        Me.GroupBox2.Controls.Add(Me.ccbDateS)
        Me.GroupBox2.Location = New System.Drawing.Point(563, 375)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(313, 45)
        Me.GroupBox2.TabIndex = 461
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ช่วงวันที่"
        '
        'ccbDateE
        '
        Me.ccbDateE.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbDateE.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDateE.DropDownCalendar.Name = ""
        Me.ccbDateE.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDateE.DropDownCalendar.TabIndex = 0
        Me.ccbDateE.Location = New System.Drawing.Point(158, 19)
        Me.ccbDateE.Name = "ccbDateE"
        Me.ccbDateE.Size = New System.Drawing.Size(144, 20)
        Me.ccbDateE.TabIndex = 29
        Me.ccbDateE.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'ccbDateS
        '
        Me.ccbDateS.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbDateS.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDateS.DropDownCalendar.Name = ""
        Me.ccbDateS.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDateS.DropDownCalendar.TabIndex = 0
        Me.ccbDateS.Location = New System.Drawing.Point(6, 19)
        Me.ccbDateS.Name = "ccbDateS"
        Me.ccbDateS.Size = New System.Drawing.Size(146, 20)
        Me.ccbDateS.TabIndex = 22
        Me.ccbDateS.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.XpGradientPanel2)
        Me.GroupBox1.Location = New System.Drawing.Point(109, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(569, 307)
        Me.GroupBox1.TabIndex = 335
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.Button5)
        Me.XpGradientPanel2.Controls.Add(Me.xgp1)
        Me.XpGradientPanel2.Controls.Add(Me.xgp2)
        Me.XpGradientPanel2.Controls.Add(Me.numPort)
        Me.XpGradientPanel2.Controls.Add(Me.chkSSL)
        Me.XpGradientPanel2.Controls.Add(Me.txtPassword)
        Me.XpGradientPanel2.Controls.Add(Me.Label4)
        Me.XpGradientPanel2.Controls.Add(Me.Label9)
        Me.XpGradientPanel2.Controls.Add(Me.txtUsername)
        Me.XpGradientPanel2.Controls.Add(Me.txtHost)
        Me.XpGradientPanel2.Controls.Add(Me.Label10)
        Me.XpGradientPanel2.Controls.Add(Me.Label11)
        Me.XpGradientPanel2.Controls.Add(Me.Label12)
        Me.XpGradientPanel2.Controls.Add(Me.Button8)
        Me.XpGradientPanel2.Controls.Add(Me.Label8)
        Me.XpGradientPanel2.Controls.Add(Me.Label7)
        Me.XpGradientPanel2.Controls.Add(Me.Label6)
        Me.XpGradientPanel2.Controls.Add(Me.txtBody)
        Me.XpGradientPanel2.Controls.Add(Me.txtSubject)
        Me.XpGradientPanel2.Controls.Add(Me.txtFrom)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(3, 16)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(563, 288)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 443
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(416, 153)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(64, 40)
        Me.Button5.TabIndex = 440
        Me.Button5.Text = "ส่ง E-Mail"
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(105, 4)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 451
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
        Me.xgp2.Location = New System.Drawing.Point(129, 20)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 452
        Me.xgp2.Visible = False
        '
        'numPort
        '
        Me.numPort.Enabled = False
        Me.numPort.Location = New System.Drawing.Point(106, 261)
        Me.numPort.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numPort.Name = "numPort"
        Me.numPort.Size = New System.Drawing.Size(48, 20)
        Me.numPort.TabIndex = 468
        Me.numPort.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'chkSSL
        '
        Me.chkSSL.BackColor = System.Drawing.Color.Transparent
        Me.chkSSL.Enabled = False
        Me.chkSSL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkSSL.Location = New System.Drawing.Point(106, 213)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(104, 24)
        Me.chkSSL.TabIndex = 467
        Me.chkSSL.Text = "SSL"
        Me.chkSSL.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.CausesValidation = False
        Me.txtPassword.Enabled = False
        Me.txtPassword.Location = New System.Drawing.Point(100, 189)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(128, 20)
        Me.txtPassword.TabIndex = 464
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.CausesValidation = False
        Me.Label4.Enabled = False
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(26, 213)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 23)
        Me.Label4.TabIndex = 465
        Me.Label4.Text = "SSL"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.CausesValidation = False
        Me.Label9.Enabled = False
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(26, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 23)
        Me.Label9.TabIndex = 463
        Me.Label9.Text = "Password"
        '
        'txtUsername
        '
        Me.txtUsername.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsername.Enabled = False
        Me.txtUsername.Location = New System.Drawing.Point(100, 165)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(128, 20)
        Me.txtUsername.TabIndex = 462
        Me.txtUsername.Text = "sender@mail.example"
        '
        'txtHost
        '
        Me.txtHost.BackColor = System.Drawing.SystemColors.Window
        Me.txtHost.Enabled = False
        Me.txtHost.Location = New System.Drawing.Point(100, 141)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(128, 20)
        Me.txtHost.TabIndex = 460
        Me.txtHost.Text = "smtp.gmail.com"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.CausesValidation = False
        Me.Label10.Enabled = False
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(26, 237)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(272, 23)
        Me.Label10.TabIndex = 466
        Me.Label10.Text = "Port 25 smtp.gmail.com use port 465"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.CausesValidation = False
        Me.Label11.Enabled = False
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(26, 165)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 23)
        Me.Label11.TabIndex = 461
        Me.Label11.Text = "Login"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.CausesValidation = False
        Me.Label12.Enabled = False
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(26, 141)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 23)
        Me.Label12.TabIndex = 459
        Me.Label12.Text = "Host"
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(487, 153)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(64, 40)
        Me.Button8.TabIndex = 456
        Me.Button8.Text = "ปิด"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(15, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 455
        Me.Label8.Text = "ข้อความ :"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(15, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 454
        Me.Label7.Text = "หัวเรื่อง :"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(15, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 453
        Me.Label6.Text = "E-Mail ผู้ส่ง :"
        '
        'txtBody
        '
        Me.txtBody.BackColor = System.Drawing.SystemColors.Window
        Me.txtBody.CausesValidation = False
        Me.txtBody.Location = New System.Drawing.Point(87, 57)
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody.Size = New System.Drawing.Size(464, 78)
        Me.txtBody.TabIndex = 32
        '
        'txtSubject
        '
        Me.txtSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubject.CausesValidation = False
        Me.txtSubject.Location = New System.Drawing.Point(87, 33)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(296, 20)
        Me.txtSubject.TabIndex = 30
        Me.txtSubject.Text = "อนุมัติใบลางาน/Approve Leave"
        '
        'txtFrom
        '
        Me.txtFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom.Location = New System.Drawing.Point(87, 9)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(296, 20)
        Me.txtFrom.TabIndex = 22
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.Black
        Me.XpGradientPanel3.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XpGradientPanel3.Location = New System.Drawing.Point(144, 69)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(566, 305)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.Black
        Me.XpGradientPanel3.TabIndex = 453
        Me.XpGradientPanel3.Visible = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(882, 380)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(93, 40)
        Me.Button4.TabIndex = 334
        Me.Button4.Text = "ส่ง E-Mail"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(407, 356)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(353, 24)
        Me.Label3.TabIndex = 333
        Me.Label3.Text = "สีแดง=ไม่มีสิทธิ์ลา หรือ ลาเกิน  สีฟ้า=ลาครั้งนี้ กับที่เคยลามาจะเกิน"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(977, 380)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(93, 40)
        Me.Button3.TabIndex = 332
        Me.Button3.Text = "Excel"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(144, 398)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(200, 20)
        Me.TextBox2.TabIndex = 331
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 398)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 24)
        Me.Label2.TabIndex = 330
        Me.Label2.Text = "ตำแหน่ง"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(144, 374)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 20)
        Me.TextBox1.TabIndex = 329
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 374)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 24)
        Me.Label1.TabIndex = 328
        Me.Label1.Text = "ผู้อนุมัติ ฝ่ายบุคคล"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(1071, 380)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(93, 40)
        Me.Button2.TabIndex = 327
        Me.Button2.Text = "บันทึก"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(1165, 380)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 40)
        Me.Button1.TabIndex = 326
        Me.Button1.Text = "เข้าสู่โปรแกรม"
        '
        'grd_Detail
        '
        Me.grd_Detail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grd_Detail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd_Detail.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.BorderStyle = CType(5, Janus.Windows.GridEX.BorderStyle)
        Me.grd_Detail.ContextMenu = Me.ContextMenu2
        Me.grd_Detail.ControlStyle.ButtonAppearance = CType(2, Janus.Windows.GridEX.ButtonAppearance)
        Me.grd_Detail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grd_Detail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grd_Detail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grd_Detail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column2.Image", resources.GetObject("GridEXLayout1.LayoutReferences"))})
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.grd_Detail.DesignTimeLayout = GridEXLayout1
        Me.grd_Detail.EditorsControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        Me.grd_Detail.EmptyRows = True
        Me.grd_Detail.FlatBorderColor = System.Drawing.Color.Empty
        Me.grd_Detail.FlatBorderInHeaders = False
        Me.grd_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grd_Detail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grd_Detail.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.grd_Detail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grd_Detail.HasEditorsControlStyle = True
        Me.grd_Detail.HeaderFormatStyle.Appearance = CType(0, Janus.Windows.GridEX.Appearance)
        Me.grd_Detail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grd_Detail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.Location = New System.Drawing.Point(8, 9)
        Me.grd_Detail.Name = "grd_Detail"
        Me.grd_Detail.RecordNavigator = True
        Me.grd_Detail.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.SelectedFormatStyle.Blend = 0.0!
        Me.grd_Detail.Size = New System.Drawing.Size(1250, 344)
        Me.grd_Detail.TabIndex = 325
        Me.grd_Detail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem5, Me.MenuItem4, Me.MenuItem12, Me.MenuItem19, Me.MenuItem11, Me.MenuItem9, Me.MenuItem10, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "L1"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "L2"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "L3"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "L4"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Text = "L5"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 5
        Me.MenuItem8.Text = "L6"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 6
        Me.MenuItem5.Text = "ยกเลิก"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 7
        Me.MenuItem4.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 8
        Me.MenuItem12.Text = "เก็บรูปแบบหน้าจอการทำงาน"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 9
        Me.MenuItem19.Text = "ลบรูปแบบหน้าจอการทำงาน"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 10
        Me.MenuItem11.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 11
        Me.MenuItem9.Text = "กำหนดอนุมัติทั้งหมด"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 12
        Me.MenuItem10.Text = "ยกเลิกการอนุมัติทั้งหมด"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 13
        Me.MenuItem13.Text = "-"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 14
        Me.MenuItem14.Text = "กำหนดไม่อนุมัติทั้งหมด"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 15
        Me.MenuItem15.Text = "ยกเลิกไม่อนุมัติทั้งหมด"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(8, 356)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(146, 13)
        Me.Label5.TabIndex = 459
        Me.Label5.Text = "** คลิ๊กเม้าส์ขวาที่ตารางจัดกลุ่ม"
        '
        'erpEmailAddresses
        '
        Me.erpEmailAddresses.ContainerControl = Me
        Me.erpEmailAddresses.Icon = CType(resources.GetObject("erpEmailAddresses.Icon"), System.Drawing.Icon)
        '
        'frmckLeaveWEB
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1268, 430)
        Me.ContextMenu = Me.ContextMenu2
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmckLeaveWEB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "มีใบลาที่ต้องการอนุมัติ"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.XpGradientPanel2.PerformLayout()
        Me.xgp1.ResumeLayout(False)
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.erpEmailAddresses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
