Partial Class frmSetConfigEmail_com
    Inherits System.Windows.Forms.Form

    'หมายเหตุ: กระบวนการต่อไปนี้จำเป็นสำหรับ Windows Form Designer
    'สามารถใช้ Windows Form Designer ในการแก้ไขกระบวนการนี้ได้
    'อย่าแก้ไขโดยใช้ตัวแก้ไขโค้ด
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetConfigEmail_com))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout
        GridEXLayout1 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout
        Me.numPort = New System.Windows.Forms.NumericUpDown
        Me.chkSSL = New System.Windows.Forms.CheckBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtHost = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.MccWeek = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Url_Mobile = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.ShowStartLeaveWEB = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label38 = New System.Windows.Forms.Label
        Me.smtpSendEmailCallbackForOT = New System.Windows.Forms.CheckBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.LockOTinHour4 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.LockOTinHour3 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtUploadPath = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.LockOTInHour2 = New System.Windows.Forms.TextBox
        Me.Confirm_Day = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.EditShift_Day = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LockOTinHour_Type2 = New System.Windows.Forms.RadioButton
        Me.LockOTinHour_Type1 = New System.Windows.Forms.RadioButton
        Me.Label29 = New System.Windows.Forms.Label
        Me.UseEmailTemplate = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.LockOTinHour = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txt_OTP = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.HasSendmailTime = New System.Windows.Forms.CheckBox
        Me.SendmailTime = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.mcc_approveotgroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.smtpEncodingthai = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtForm = New System.Windows.Forms.TextBox
        Me.Ck_webService = New System.Windows.Forms.CheckBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TXT_Note_leave = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.txtCancelLeave = New System.Windows.Forms.TextBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.txtApproveLeave = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtNoteOT = New System.Windows.Forms.TextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.txtApproveOT = New System.Windows.Forms.TextBox
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.txtNoteTimeInOut = New System.Windows.Forms.TextBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.txtApproveTimeInOut = New System.Windows.Forms.TextBox
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.txt_Note_ObmevikShift = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.txt_Note_ObmevikHoliday = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ck_Show_OTBreak = New System.Windows.Forms.CheckBox
        Me.ck_Show_SP4 = New System.Windows.Forms.CheckBox
        Me.ck_Show_SP3 = New System.Windows.Forms.CheckBox
        Me.ck_Show_SP2 = New System.Windows.Forms.CheckBox
        Me.ck_Show_SP1 = New System.Windows.Forms.CheckBox
        Me.ck_Show_Shift = New System.Windows.Forms.CheckBox
        Me.ck_Show_OT6B = New System.Windows.Forms.CheckBox
        Me.ck_Show_Food = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Button21 = New System.Windows.Forms.Button
        Me.chk_leave_show_half2 = New System.Windows.Forms.CheckBox
        Me.chk_leave_show_full = New System.Windows.Forms.CheckBox
        Me.chk_leave_show_half1 = New System.Windows.Forms.CheckBox
        Me.chk_leave_show_rang = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.OTS_forWEB_Eng = New System.Windows.Forms.TextBox
        Me.OTS_forWEB_Th = New System.Windows.Forms.TextBox
        Me.chk_ot_show_s = New System.Windows.Forms.CheckBox
        Me.chk_ot_show_b = New System.Windows.Forms.CheckBox
        Me.chk_ot_show_e = New System.Windows.Forms.CheckBox
        Me.LockOTDay = New System.Windows.Forms.TextBox
        Me.LockInOutDay = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtInOut = New System.Windows.Forms.TextBox
        Me.txtLeave = New System.Windows.Forms.TextBox
        Me.txtOT = New System.Windows.Forms.TextBox
        Me.smtpSendEmailForTimeInOut = New System.Windows.Forms.CheckBox
        Me.smtpSendEmailForOT = New System.Windows.Forms.CheckBox
        Me.smtpSendEmailForLeave = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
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
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.ckOpenLockOT = New System.Windows.Forms.CheckBox
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'numPort
        '
        Me.numPort.Location = New System.Drawing.Point(273, 158)
        Me.numPort.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numPort.Name = "numPort"
        Me.numPort.Size = New System.Drawing.Size(48, 20)
        Me.numPort.TabIndex = 479
        Me.numPort.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'chkSSL
        '
        Me.chkSSL.BackColor = System.Drawing.Color.Transparent
        Me.chkSSL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkSSL.Location = New System.Drawing.Point(108, 134)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(104, 24)
        Me.chkSSL.TabIndex = 478
        Me.chkSSL.Text = "SSL"
        Me.chkSSL.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.CausesValidation = False
        Me.txtPassword.Location = New System.Drawing.Point(108, 86)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(260, 20)
        Me.txtPassword.TabIndex = 475
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.CausesValidation = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(28, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 23)
        Me.Label2.TabIndex = 476
        Me.Label2.Text = "SSL"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.CausesValidation = False
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(28, 86)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 23)
        Me.Label9.TabIndex = 474
        Me.Label9.Text = "Password"
        '
        'txtUsername
        '
        Me.txtUsername.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsername.Location = New System.Drawing.Point(108, 62)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(259, 20)
        Me.txtUsername.TabIndex = 473
        Me.txtUsername.Text = "sender@example.com"
        '
        'txtHost
        '
        Me.txtHost.BackColor = System.Drawing.SystemColors.Window
        Me.txtHost.Location = New System.Drawing.Point(108, 38)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(259, 20)
        Me.txtHost.TabIndex = 471
        Me.txtHost.Text = "smtp.gmail.com"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.CausesValidation = False
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(28, 158)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(240, 23)
        Me.Label10.TabIndex = 477
        Me.Label10.Text = "Port 25 smtp.gmail.com use port 465"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.CausesValidation = False
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(28, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 23)
        Me.Label11.TabIndex = 472
        Me.Label11.Text = "Login"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.CausesValidation = False
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(28, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 23)
        Me.Label12.TabIndex = 470
        Me.Label12.Text = "Host"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.ckOpenLockOT)
        Me.XpGradientPanel1.Controls.Add(Me.MccWeek)
        Me.XpGradientPanel1.Controls.Add(Me.Url_Mobile)
        Me.XpGradientPanel1.Controls.Add(Me.Label39)
        Me.XpGradientPanel1.Controls.Add(Me.ShowStartLeaveWEB)
        Me.XpGradientPanel1.Controls.Add(Me.Label38)
        Me.XpGradientPanel1.Controls.Add(Me.smtpSendEmailCallbackForOT)
        Me.XpGradientPanel1.Controls.Add(Me.Label32)
        Me.XpGradientPanel1.Controls.Add(Me.Label33)
        Me.XpGradientPanel1.Controls.Add(Me.LockOTinHour4)
        Me.XpGradientPanel1.Controls.Add(Me.Label34)
        Me.XpGradientPanel1.Controls.Add(Me.Label35)
        Me.XpGradientPanel1.Controls.Add(Me.LockOTinHour3)
        Me.XpGradientPanel1.Controls.Add(Me.Label25)
        Me.XpGradientPanel1.Controls.Add(Me.txtUploadPath)
        Me.XpGradientPanel1.Controls.Add(Me.Label24)
        Me.XpGradientPanel1.Controls.Add(Me.Label22)
        Me.XpGradientPanel1.Controls.Add(Me.Label23)
        Me.XpGradientPanel1.Controls.Add(Me.LockOTInHour2)
        Me.XpGradientPanel1.Controls.Add(Me.Confirm_Day)
        Me.XpGradientPanel1.Controls.Add(Me.Label21)
        Me.XpGradientPanel1.Controls.Add(Me.EditShift_Day)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.Label29)
        Me.XpGradientPanel1.Controls.Add(Me.UseEmailTemplate)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Label16)
        Me.XpGradientPanel1.Controls.Add(Me.Label15)
        Me.XpGradientPanel1.Controls.Add(Me.LockOTinHour)
        Me.XpGradientPanel1.Controls.Add(Me.TabControl1)
        Me.XpGradientPanel1.Controls.Add(Me.LockOTDay)
        Me.XpGradientPanel1.Controls.Add(Me.LockInOutDay)
        Me.XpGradientPanel1.Controls.Add(Me.Label8)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.txtInOut)
        Me.XpGradientPanel1.Controls.Add(Me.txtLeave)
        Me.XpGradientPanel1.Controls.Add(Me.txtOT)
        Me.XpGradientPanel1.Controls.Add(Me.smtpSendEmailForTimeInOut)
        Me.XpGradientPanel1.Controls.Add(Me.smtpSendEmailForOT)
        Me.XpGradientPanel1.Controls.Add(Me.smtpSendEmailForLeave)
        Me.XpGradientPanel1.Controls.Add(Me.Label13)
        Me.XpGradientPanel1.Controls.Add(Me.Label7)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.Orchid
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(945, 576)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 481
        '
        'MccWeek
        '
        Me.MccWeek.BackColor = System.Drawing.SystemColors.Window
        Me.MccWeek.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.MccWeek.DesignTimeLayout = GridEXLayout1
        Me.MccWeek.DisplayMember = "M_Name"
        Me.MccWeek.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MccWeek.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.MccWeek.Location = New System.Drawing.Point(104, 167)
        Me.MccWeek.Name = "MccWeek"
        Me.MccWeek.Size = New System.Drawing.Size(116, 20)
        Me.MccWeek.TabIndex = 539
        Me.MccWeek.ValueMember = "ID"
        Me.MccWeek.Visible = False
        '
        'Url_Mobile
        '
        Me.Url_Mobile.BackColor = System.Drawing.Color.White
        Me.Url_Mobile.Location = New System.Drawing.Point(224, 256)
        Me.Url_Mobile.Name = "Url_Mobile"
        Me.Url_Mobile.Size = New System.Drawing.Size(662, 20)
        Me.Url_Mobile.TabIndex = 538
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(13, 258)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(158, 13)
        Me.Label39.TabIndex = 537
        Me.Label39.Text = "Web URL mobile check In /Out"
        '
        'ShowStartLeaveWEB
        '
        Me.ShowStartLeaveWEB.BindableValue = New Date(2005, 3, 23, 0, 0, 0, 0)
        '
        'ShowStartLeaveWEB.DropDownCalendar
        '
        Me.ShowStartLeaveWEB.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ShowStartLeaveWEB.DropDownCalendar.Name = ""
        Me.ShowStartLeaveWEB.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ShowStartLeaveWEB.DropDownCalendar.TabIndex = 0
        Me.ShowStartLeaveWEB.Location = New System.Drawing.Point(727, 129)
        Me.ShowStartLeaveWEB.Name = "ShowStartLeaveWEB"
        Me.ShowStartLeaveWEB.Size = New System.Drawing.Size(127, 20)
        Me.ShowStartLeaveWEB.TabIndex = 536
        Me.ShowStartLeaveWEB.Value = New Date(2005, 3, 23, 0, 0, 0, 0)
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.ForeColor = System.Drawing.Color.Red
        Me.Label38.Location = New System.Drawing.Point(724, 112)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(164, 13)
        Me.Label38.TabIndex = 535
        Me.Label38.Text = "กำหนดวันที่เริ่มแสดงใบลา (WEB)"
        '
        'smtpSendEmailCallbackForOT
        '
        Me.smtpSendEmailCallbackForOT.BackColor = System.Drawing.Color.Transparent
        Me.smtpSendEmailCallbackForOT.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.smtpSendEmailCallbackForOT.Location = New System.Drawing.Point(12, 129)
        Me.smtpSendEmailCallbackForOT.Name = "smtpSendEmailCallbackForOT"
        Me.smtpSendEmailCallbackForOT.Size = New System.Drawing.Size(195, 20)
        Me.smtpSendEmailCallbackForOT.TabIndex = 534
        Me.smtpSendEmailCallbackForOT.Text = "ส่งเมล์กลับเผู้ขอโอทีเมื่อจบการอนุมัติ"
        Me.smtpSendEmailCallbackForOT.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(660, 198)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(54, 13)
        Me.Label32.TabIndex = 533
        Me.Label32.Text = "ชม. ขึ้นไป"
        Me.Label32.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(396, 199)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(209, 13)
        Me.Label33.TabIndex = 532
        Me.Label33.Text = "แจ้งเตือนเมื่อขอโอที รวมทั้งสัปดาห์ มากกว่า "
        Me.Label33.Visible = False
        '
        'LockOTinHour4
        '
        Me.LockOTinHour4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LockOTinHour4.Location = New System.Drawing.Point(621, 195)
        Me.LockOTinHour4.Name = "LockOTinHour4"
        Me.LockOTinHour4.Size = New System.Drawing.Size(28, 20)
        Me.LockOTinHour4.TabIndex = 531
        Me.LockOTinHour4.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(660, 173)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 13)
        Me.Label34.TabIndex = 530
        Me.Label34.Text = "ชม."
        Me.Label34.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(396, 174)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(162, 13)
        Me.Label35.TabIndex = 529
        Me.Label35.Text = "กำหนด ชั่วโมง การขอโอที/สัปดาห์"
        Me.Label35.Visible = False
        '
        'LockOTinHour3
        '
        Me.LockOTinHour3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LockOTinHour3.Location = New System.Drawing.Point(621, 170)
        Me.LockOTinHour3.Name = "LockOTinHour3"
        Me.LockOTinHour3.Size = New System.Drawing.Size(28, 20)
        Me.LockOTinHour3.TabIndex = 528
        Me.LockOTinHour3.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(222, 240)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(369, 13)
        Me.Label25.TabIndex = 527
        Me.Label25.Text = "ตัวอย่าง  C:\LanvaVia\DocumentSick      (จะหมายถึงที่เก็บข้อมูลเครื่อง Server" & _
            ")"
        '
        'txtUploadPath
        '
        Me.txtUploadPath.BackColor = System.Drawing.Color.White
        Me.txtUploadPath.Location = New System.Drawing.Point(224, 217)
        Me.txtUploadPath.Name = "txtUploadPath"
        Me.txtUploadPath.Size = New System.Drawing.Size(662, 20)
        Me.txtUploadPath.TabIndex = 526
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(13, 219)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(205, 32)
        Me.Label24.TabIndex = 525
        Me.Label24.Text = "Path upload file ใบรับรองแพทย์ " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ถ้าปล่อยว่างจะเป็นการปิด Upload file)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(266, 195)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 13)
        Me.Label22.TabIndex = 524
        Me.Label22.Text = "ชม."
        Me.Label22.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(13, 196)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(127, 13)
        Me.Label23.TabIndex = 523
        Me.Label23.Text = "แจ้งเตือนเมื่อขอโอทีตั้งแต่"
        Me.Label23.Visible = False
        '
        'LockOTInHour2
        '
        Me.LockOTInHour2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LockOTInHour2.Location = New System.Drawing.Point(224, 192)
        Me.LockOTInHour2.Name = "LockOTInHour2"
        Me.LockOTInHour2.Size = New System.Drawing.Size(36, 20)
        Me.LockOTInHour2.TabIndex = 522
        Me.LockOTInHour2.Visible = False
        '
        'Confirm_Day
        '
        Me.Confirm_Day.BackColor = System.Drawing.Color.White
        Me.Confirm_Day.Location = New System.Drawing.Point(621, 140)
        Me.Confirm_Day.Name = "Confirm_Day"
        Me.Confirm_Day.Size = New System.Drawing.Size(28, 20)
        Me.Confirm_Day.TabIndex = 521
        Me.Confirm_Day.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(396, 142)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(198, 13)
        Me.Label21.TabIndex = 520
        Me.Label21.Text = "กำหนดส่งตารางเวรก่อนวันที่ของเดือนนั้น"
        Me.Label21.Visible = False
        '
        'EditShift_Day
        '
        Me.EditShift_Day.BackColor = System.Drawing.Color.White
        Me.EditShift_Day.Location = New System.Drawing.Point(621, 112)
        Me.EditShift_Day.Name = "EditShift_Day"
        Me.EditShift_Day.Size = New System.Drawing.Size(28, 20)
        Me.EditShift_Day.TabIndex = 519
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LockOTinHour_Type2)
        Me.GroupBox2.Controls.Add(Me.LockOTinHour_Type1)
        Me.GroupBox2.Location = New System.Drawing.Point(727, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(159, 54)
        Me.GroupBox2.TabIndex = 517
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "กรณีขอโอทีเกิน/สัปดาห์"
        Me.GroupBox2.Visible = False
        '
        'LockOTinHour_Type2
        '
        Me.LockOTinHour_Type2.AutoSize = True
        Me.LockOTinHour_Type2.Location = New System.Drawing.Point(6, 32)
        Me.LockOTinHour_Type2.Name = "LockOTinHour_Type2"
        Me.LockOTinHour_Type2.Size = New System.Drawing.Size(98, 17)
        Me.LockOTinHour_Type2.TabIndex = 1
        Me.LockOTinHour_Type2.TabStop = True
        Me.LockOTinHour_Type2.Text = "เตือน/ไม่บันทึก"
        Me.LockOTinHour_Type2.UseVisualStyleBackColor = True
        '
        'LockOTinHour_Type1
        '
        Me.LockOTinHour_Type1.AutoSize = True
        Me.LockOTinHour_Type1.Location = New System.Drawing.Point(6, 14)
        Me.LockOTinHour_Type1.Name = "LockOTinHour_Type1"
        Me.LockOTinHour_Type1.Size = New System.Drawing.Size(85, 17)
        Me.LockOTinHour_Type1.TabIndex = 0
        Me.LockOTinHour_Type1.TabStop = True
        Me.LockOTinHour_Type1.Text = "เตือน/บันทึก"
        Me.LockOTinHour_Type1.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(173, 57)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(130, 30)
        Me.Label29.TabIndex = 495
        Me.Label29.Text = "กำหนดวันเตือนเมื่อเกินกำหนดเวลา"
        '
        'UseEmailTemplate
        '
        Me.UseEmailTemplate.BackColor = System.Drawing.Color.Transparent
        Me.UseEmailTemplate.Location = New System.Drawing.Point(12, 57)
        Me.UseEmailTemplate.Name = "UseEmailTemplate"
        Me.UseEmailTemplate.Size = New System.Drawing.Size(215, 33)
        Me.UseEmailTemplate.TabIndex = 516
        Me.UseEmailTemplate.Text = "กำหนดรูปแบบ E-Mail เอง"
        Me.UseEmailTemplate.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(559, 57)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 40)
        Me.Button1.TabIndex = 515
        Me.Button1.Text = "กำหนดวันที่ห้ามแก้ไขข้อมูล WEB"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(266, 170)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 514
        Me.Label16.Text = "ชม."
        Me.Label16.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(13, 171)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(179, 13)
        Me.Label15.TabIndex = 513
        Me.Label15.Text = "กำหนด ชั่วโมงสำหรับ lock การขอโอที"
        Me.Label15.Visible = False
        '
        'LockOTinHour
        '
        Me.LockOTinHour.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LockOTinHour.Location = New System.Drawing.Point(224, 167)
        Me.LockOTinHour.Name = "LockOTinHour"
        Me.LockOTinHour.Size = New System.Drawing.Size(36, 20)
        Me.LockOTinHour.TabIndex = 512
        Me.LockOTinHour.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Location = New System.Drawing.Point(3, 282)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(942, 291)
        Me.TabControl1.TabIndex = 511
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.mcc_approveotgroup)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.numPort)
        Me.TabPage4.Controls.Add(Me.chkSSL)
        Me.TabPage4.Controls.Add(Me.txtPassword)
        Me.TabPage4.Controls.Add(Me.smtpEncodingthai)
        Me.TabPage4.Controls.Add(Me.txtUsername)
        Me.TabPage4.Controls.Add(Me.txtHost)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.txtForm)
        Me.TabPage4.Controls.Add(Me.Ck_webService)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Location = New System.Drawing.Point(4, 40)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(934, 247)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "กำหนดค่า การส่งเมล์"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Controls.Add(Me.txt_OTP)
        Me.GroupBox6.Location = New System.Drawing.Point(617, 11)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(179, 65)
        Me.GroupBox6.TabIndex = 516
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "OTP"
        Me.GroupBox6.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.CausesValidation = False
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label40.Location = New System.Drawing.Point(17, 27)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(59, 16)
        Me.Label40.TabIndex = 515
        Me.Label40.Text = "เวลา (นาที)"
        '
        'txt_OTP
        '
        Me.txt_OTP.BackColor = System.Drawing.SystemColors.Window
        Me.txt_OTP.CausesValidation = False
        Me.txt_OTP.Location = New System.Drawing.Point(103, 25)
        Me.txt_OTP.Name = "txt_OTP"
        Me.txt_OTP.Size = New System.Drawing.Size(57, 20)
        Me.txt_OTP.TabIndex = 511
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.HasSendmailTime)
        Me.GroupBox1.Controls.Add(Me.SendmailTime)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(373, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(238, 120)
        Me.GroupBox1.TabIndex = 515
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ใช้รวมกันทุกบริษัท"
        '
        'HasSendmailTime
        '
        Me.HasSendmailTime.BackColor = System.Drawing.Color.Transparent
        Me.HasSendmailTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HasSendmailTime.Location = New System.Drawing.Point(28, 24)
        Me.HasSendmailTime.Name = "HasSendmailTime"
        Me.HasSendmailTime.Size = New System.Drawing.Size(184, 24)
        Me.HasSendmailTime.TabIndex = 512
        Me.HasSendmailTime.Text = "ใช้การส่ง Email แบบตั้งเวลา"
        Me.HasSendmailTime.UseVisualStyleBackColor = False
        '
        'SendmailTime
        '
        Me.SendmailTime.BackColor = System.Drawing.SystemColors.Window
        Me.SendmailTime.CausesValidation = False
        Me.SendmailTime.Location = New System.Drawing.Point(60, 48)
        Me.SendmailTime.Name = "SendmailTime"
        Me.SendmailTime.Size = New System.Drawing.Size(152, 20)
        Me.SendmailTime.TabIndex = 511
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(25, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(194, 28)
        Me.Label6.TabIndex = 513
        Me.Label6.Text = "EX:  08:00,12:00,...."
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.CausesValidation = False
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(25, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 23)
        Me.Label14.TabIndex = 514
        Me.Label14.Text = "เวลา"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(28, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(74, 28)
        Me.Label28.TabIndex = 510
        Me.Label28.Text = "กำหนดกลุ่มอนุมัติ web"
        '
        'mcc_approveotgroup
        '
        Me.mcc_approveotgroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_approveotgroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mcc_approveotgroup.DesignTimeLayout = GridEXLayout2
        Me.mcc_approveotgroup.DisplayMember = "name"
        Me.mcc_approveotgroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_approveotgroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_approveotgroup.Location = New System.Drawing.Point(108, 10)
        Me.mcc_approveotgroup.Name = "mcc_approveotgroup"
        Me.mcc_approveotgroup.Size = New System.Drawing.Size(259, 20)
        Me.mcc_approveotgroup.TabIndex = 509
        Me.mcc_approveotgroup.Tag = ""
        Me.mcc_approveotgroup.ValueMember = "id"
        '
        'smtpEncodingthai
        '
        Me.smtpEncodingthai.AutoSize = True
        Me.smtpEncodingthai.BackColor = System.Drawing.Color.Transparent
        Me.smtpEncodingthai.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.smtpEncodingthai.Location = New System.Drawing.Point(273, 186)
        Me.smtpEncodingthai.Name = "smtpEncodingthai"
        Me.smtpEncodingthai.Size = New System.Drawing.Size(346, 17)
        Me.smtpEncodingthai.TabIndex = 499
        Me.smtpEncodingthai.Text = "กำหนด Encoding เป็น thai สำหรับเวลาส่งเมล์แล้วอ่านภาษาไทยไม่ได้"
        Me.smtpEncodingthai.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.CausesValidation = False
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(28, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 23)
        Me.Label1.TabIndex = 483
        Me.Label1.Text = "From"
        '
        'txtForm
        '
        Me.txtForm.BackColor = System.Drawing.SystemColors.Window
        Me.txtForm.Location = New System.Drawing.Point(108, 110)
        Me.txtForm.Name = "txtForm"
        Me.txtForm.Size = New System.Drawing.Size(260, 20)
        Me.txtForm.TabIndex = 484
        Me.txtForm.Text = "sender@example.com"
        '
        'Ck_webService
        '
        Me.Ck_webService.BackColor = System.Drawing.Color.Transparent
        Me.Ck_webService.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Ck_webService.Location = New System.Drawing.Point(108, 182)
        Me.Ck_webService.Name = "Ck_webService"
        Me.Ck_webService.Size = New System.Drawing.Size(160, 24)
        Me.Ck_webService.TabIndex = 491
        Me.Ck_webService.Text = "Tls12 (Office365)"
        Me.Ck_webService.UseVisualStyleBackColor = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.TXT_Note_leave)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 40)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(934, 247)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "E-Mail การขอลา"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(393, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 492
        Me.Button4.Text = "Preview"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(262, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 23)
        Me.Button3.TabIndex = 491
        Me.Button3.Text = "ใช้ค่าเริ่มต้น"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TXT_Note_leave
        '
        Me.TXT_Note_leave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TXT_Note_leave.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TXT_Note_leave.Location = New System.Drawing.Point(6, 28)
        Me.TXT_Note_leave.Multiline = True
        Me.TXT_Note_leave.Name = "TXT_Note_leave"
        Me.TXT_Note_leave.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TXT_Note_leave.Size = New System.Drawing.Size(922, 208)
        Me.TXT_Note_leave.TabIndex = 486
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.CausesValidation = False
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(260, 31)
        Me.Label5.TabIndex = 490
        Me.Label5.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.txtCancelLeave)
        Me.TabPage5.Controls.Add(Me.Button6)
        Me.TabPage5.Controls.Add(Me.Button5)
        Me.TabPage5.Controls.Add(Me.Label17)
        Me.TabPage5.Location = New System.Drawing.Point(4, 40)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(934, 247)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "E-Mail ยกเลิก การลา"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'txtCancelLeave
        '
        Me.txtCancelLeave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtCancelLeave.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtCancelLeave.Location = New System.Drawing.Point(6, 28)
        Me.txtCancelLeave.Multiline = True
        Me.txtCancelLeave.Name = "txtCancelLeave"
        Me.txtCancelLeave.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCancelLeave.Size = New System.Drawing.Size(922, 209)
        Me.txtCancelLeave.TabIndex = 494
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(408, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 493
        Me.Button6.Text = "Preview"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(277, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 23)
        Me.Button5.TabIndex = 492
        Me.Button5.Text = "ใช้ค่าเริ่มต้น"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.CausesValidation = False
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(3, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(283, 31)
        Me.Label17.TabIndex = 491
        Me.Label17.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.txtApproveLeave)
        Me.TabPage6.Controls.Add(Me.Button7)
        Me.TabPage6.Controls.Add(Me.Button8)
        Me.TabPage6.Controls.Add(Me.Label18)
        Me.TabPage6.Location = New System.Drawing.Point(4, 40)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(934, 247)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "E-Mail อนุมัติการลา"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'txtApproveLeave
        '
        Me.txtApproveLeave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtApproveLeave.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtApproveLeave.Location = New System.Drawing.Point(6, 28)
        Me.txtApproveLeave.Multiline = True
        Me.txtApproveLeave.Name = "txtApproveLeave"
        Me.txtApproveLeave.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtApproveLeave.Size = New System.Drawing.Size(922, 209)
        Me.txtApproveLeave.TabIndex = 498
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(409, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 497
        Me.Button7.Text = "Preview"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(278, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(120, 23)
        Me.Button8.TabIndex = 496
        Me.Button8.Text = "ใช้ค่าเริ่มต้น (Reset)"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.CausesValidation = False
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(3, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(272, 31)
        Me.Label18.TabIndex = 495
        Me.Label18.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.txtNoteOT)
        Me.TabPage2.Controls.Add(Me.Button9)
        Me.TabPage2.Controls.Add(Me.Button10)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 40)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(934, 247)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "E-Mail การขอโอที"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtNoteOT
        '
        Me.txtNoteOT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtNoteOT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtNoteOT.Location = New System.Drawing.Point(6, 28)
        Me.txtNoteOT.Multiline = True
        Me.txtNoteOT.Name = "txtNoteOT"
        Me.txtNoteOT.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNoteOT.Size = New System.Drawing.Size(922, 208)
        Me.txtNoteOT.TabIndex = 502
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(411, 3)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 501
        Me.Button9.Text = "Preview"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(280, 3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(120, 23)
        Me.Button10.TabIndex = 500
        Me.Button10.Text = "ใช้ค่าเริ่มต้น"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.CausesValidation = False
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(3, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 31)
        Me.Label3.TabIndex = 499
        Me.Label3.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.txtApproveOT)
        Me.TabPage7.Controls.Add(Me.Button11)
        Me.TabPage7.Controls.Add(Me.Button12)
        Me.TabPage7.Controls.Add(Me.Label19)
        Me.TabPage7.Location = New System.Drawing.Point(4, 40)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(934, 247)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "E-Mail อนุมัติโอที"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'txtApproveOT
        '
        Me.txtApproveOT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtApproveOT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtApproveOT.Location = New System.Drawing.Point(6, 28)
        Me.txtApproveOT.Multiline = True
        Me.txtApproveOT.Name = "txtApproveOT"
        Me.txtApproveOT.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtApproveOT.Size = New System.Drawing.Size(922, 209)
        Me.txtApproveOT.TabIndex = 506
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(410, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 23)
        Me.Button11.TabIndex = 505
        Me.Button11.Text = "Preview"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(279, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(120, 23)
        Me.Button12.TabIndex = 504
        Me.Button12.Text = "ใช้ค่าเริ่มต้น"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.CausesValidation = False
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(3, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(270, 31)
        Me.Label19.TabIndex = 503
        Me.Label19.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.txtNoteTimeInOut)
        Me.TabPage3.Controls.Add(Me.Button13)
        Me.TabPage3.Controls.Add(Me.Button14)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 40)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(934, 247)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "E-Mail การขอลงเวลาทำงาน"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtNoteTimeInOut
        '
        Me.txtNoteTimeInOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtNoteTimeInOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtNoteTimeInOut.Location = New System.Drawing.Point(6, 28)
        Me.txtNoteTimeInOut.Multiline = True
        Me.txtNoteTimeInOut.Name = "txtNoteTimeInOut"
        Me.txtNoteTimeInOut.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNoteTimeInOut.Size = New System.Drawing.Size(922, 227)
        Me.txtNoteTimeInOut.TabIndex = 498
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(399, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 23)
        Me.Button13.TabIndex = 497
        Me.Button13.Text = "Preview"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(268, 3)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(120, 23)
        Me.Button14.TabIndex = 496
        Me.Button14.Text = "ใช้ค่าเริ่มต้น"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.CausesValidation = False
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(3, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(259, 31)
        Me.Label4.TabIndex = 495
        Me.Label4.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage8.Controls.Add(Me.txtApproveTimeInOut)
        Me.TabPage8.Controls.Add(Me.Button15)
        Me.TabPage8.Controls.Add(Me.Button16)
        Me.TabPage8.Controls.Add(Me.Label20)
        Me.TabPage8.Location = New System.Drawing.Point(4, 40)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(934, 247)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "E-Mail อนุมัติการลงเวลาทำงาน"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'txtApproveTimeInOut
        '
        Me.txtApproveTimeInOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtApproveTimeInOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtApproveTimeInOut.Location = New System.Drawing.Point(6, 28)
        Me.txtApproveTimeInOut.Multiline = True
        Me.txtApproveTimeInOut.Name = "txtApproveTimeInOut"
        Me.txtApproveTimeInOut.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtApproveTimeInOut.Size = New System.Drawing.Size(922, 227)
        Me.txtApproveTimeInOut.TabIndex = 502
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(401, 3)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 23)
        Me.Button15.TabIndex = 501
        Me.Button15.Text = "Preview"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(270, 3)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(120, 23)
        Me.Button16.TabIndex = 500
        Me.Button16.Text = "ใช้ค่าเริ่มต้น"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.CausesValidation = False
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(3, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(261, 31)
        Me.Label20.TabIndex = 499
        Me.Label20.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox3)
        Me.TabPage9.Location = New System.Drawing.Point(4, 40)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(934, 247)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "กำหนด E-Mail สำหรับส่ง"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(928, 241)
        Me.GroupBox3.TabIndex = 516
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "รายชื่อ e-mail"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.CausesValidation = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(10, 19)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(901, 216)
        Me.TextBox1.TabIndex = 511
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.txt_Note_ObmevikShift)
        Me.TabPage10.Controls.Add(Me.Label30)
        Me.TabPage10.Location = New System.Drawing.Point(4, 40)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(934, 247)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "E-Mail การขอเปลี่ยนกะงาน"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'txt_Note_ObmevikShift
        '
        Me.txt_Note_ObmevikShift.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txt_Note_ObmevikShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txt_Note_ObmevikShift.Location = New System.Drawing.Point(8, 29)
        Me.txt_Note_ObmevikShift.Multiline = True
        Me.txt_Note_ObmevikShift.Name = "txt_Note_ObmevikShift"
        Me.txt_Note_ObmevikShift.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Note_ObmevikShift.Size = New System.Drawing.Size(918, 212)
        Me.txt_Note_ObmevikShift.TabIndex = 506
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.CausesValidation = False
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label30.Location = New System.Drawing.Point(5, 7)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(224, 16)
        Me.Label30.TabIndex = 503
        Me.Label30.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.txt_Note_ObmevikHoliday)
        Me.TabPage11.Controls.Add(Me.Label31)
        Me.TabPage11.Location = New System.Drawing.Point(4, 40)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(934, 247)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "E-Mail การขอเปลี่ยนวันหยุด"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'txt_Note_ObmevikHoliday
        '
        Me.txt_Note_ObmevikHoliday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txt_Note_ObmevikHoliday.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txt_Note_ObmevikHoliday.Location = New System.Drawing.Point(8, 29)
        Me.txt_Note_ObmevikHoliday.Multiline = True
        Me.txt_Note_ObmevikHoliday.Name = "txt_Note_ObmevikHoliday"
        Me.txt_Note_ObmevikHoliday.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Note_ObmevikHoliday.Size = New System.Drawing.Size(918, 212)
        Me.txt_Note_ObmevikHoliday.TabIndex = 508
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.CausesValidation = False
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(5, 7)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(224, 16)
        Me.Label31.TabIndex = 507
        Me.Label31.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage12.Controls.Add(Me.GroupBox7)
        Me.TabPage12.Controls.Add(Me.GroupBox5)
        Me.TabPage12.Controls.Add(Me.GroupBox4)
        Me.TabPage12.Location = New System.Drawing.Point(4, 40)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(934, 247)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "ประเภทโอที/ลา"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ck_Show_OTBreak)
        Me.GroupBox7.Controls.Add(Me.ck_Show_SP4)
        Me.GroupBox7.Controls.Add(Me.ck_Show_SP3)
        Me.GroupBox7.Controls.Add(Me.ck_Show_SP2)
        Me.GroupBox7.Controls.Add(Me.ck_Show_SP1)
        Me.GroupBox7.Controls.Add(Me.ck_Show_Shift)
        Me.GroupBox7.Controls.Add(Me.ck_Show_OT6B)
        Me.GroupBox7.Controls.Add(Me.ck_Show_Food)
        Me.GroupBox7.Location = New System.Drawing.Point(647, 11)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(187, 207)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "แสดงหน้า Web"
        '
        'ck_Show_OTBreak
        '
        Me.ck_Show_OTBreak.AutoSize = True
        Me.ck_Show_OTBreak.Location = New System.Drawing.Point(21, 161)
        Me.ck_Show_OTBreak.Name = "ck_Show_OTBreak"
        Me.ck_Show_OTBreak.Size = New System.Drawing.Size(59, 17)
        Me.ck_Show_OTBreak.TabIndex = 7
        Me.ck_Show_OTBreak.Text = "พัก OT"
        Me.ck_Show_OTBreak.UseVisualStyleBackColor = True
        '
        'ck_Show_SP4
        '
        Me.ck_Show_SP4.AutoSize = True
        Me.ck_Show_SP4.Location = New System.Drawing.Point(21, 142)
        Me.ck_Show_SP4.Name = "ck_Show_SP4"
        Me.ck_Show_SP4.Size = New System.Drawing.Size(82, 17)
        Me.ck_Show_SP4.TabIndex = 6
        Me.ck_Show_SP4.Text = "เงินพิเศษ 4"
        Me.ck_Show_SP4.UseVisualStyleBackColor = True
        '
        'ck_Show_SP3
        '
        Me.ck_Show_SP3.AutoSize = True
        Me.ck_Show_SP3.Location = New System.Drawing.Point(21, 119)
        Me.ck_Show_SP3.Name = "ck_Show_SP3"
        Me.ck_Show_SP3.Size = New System.Drawing.Size(82, 17)
        Me.ck_Show_SP3.TabIndex = 5
        Me.ck_Show_SP3.Text = "เงินพิเศษ 3"
        Me.ck_Show_SP3.UseVisualStyleBackColor = True
        '
        'ck_Show_SP2
        '
        Me.ck_Show_SP2.AutoSize = True
        Me.ck_Show_SP2.Location = New System.Drawing.Point(21, 98)
        Me.ck_Show_SP2.Name = "ck_Show_SP2"
        Me.ck_Show_SP2.Size = New System.Drawing.Size(82, 17)
        Me.ck_Show_SP2.TabIndex = 4
        Me.ck_Show_SP2.Text = "เงินพิเศษ 2"
        Me.ck_Show_SP2.UseVisualStyleBackColor = True
        '
        'ck_Show_SP1
        '
        Me.ck_Show_SP1.AutoSize = True
        Me.ck_Show_SP1.Location = New System.Drawing.Point(21, 77)
        Me.ck_Show_SP1.Name = "ck_Show_SP1"
        Me.ck_Show_SP1.Size = New System.Drawing.Size(82, 17)
        Me.ck_Show_SP1.TabIndex = 3
        Me.ck_Show_SP1.Text = "เงินพิเศษ 1"
        Me.ck_Show_SP1.UseVisualStyleBackColor = True
        '
        'ck_Show_Shift
        '
        Me.ck_Show_Shift.AutoSize = True
        Me.ck_Show_Shift.Location = New System.Drawing.Point(21, 19)
        Me.ck_Show_Shift.Name = "ck_Show_Shift"
        Me.ck_Show_Shift.Size = New System.Drawing.Size(50, 17)
        Me.ck_Show_Shift.TabIndex = 0
        Me.ck_Show_Shift.Text = "ค่ากะ"
        Me.ck_Show_Shift.UseVisualStyleBackColor = True
        '
        'ck_Show_OT6B
        '
        Me.ck_Show_OT6B.AutoSize = True
        Me.ck_Show_OT6B.Location = New System.Drawing.Point(21, 56)
        Me.ck_Show_OT6B.Name = "ck_Show_OT6B"
        Me.ck_Show_OT6B.Size = New System.Drawing.Size(81, 17)
        Me.ck_Show_OT6B.TabIndex = 2
        Me.ck_Show_OT6B.Text = "โอที 6 (บาท)"
        Me.ck_Show_OT6B.UseVisualStyleBackColor = True
        '
        'ck_Show_Food
        '
        Me.ck_Show_Food.AutoSize = True
        Me.ck_Show_Food.Location = New System.Drawing.Point(21, 37)
        Me.ck_Show_Food.Name = "ck_Show_Food"
        Me.ck_Show_Food.Size = New System.Drawing.Size(67, 17)
        Me.ck_Show_Food.TabIndex = 1
        Me.ck_Show_Food.Text = "ค่าอาหาร"
        Me.ck_Show_Food.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button21)
        Me.GroupBox5.Controls.Add(Me.chk_leave_show_half2)
        Me.GroupBox5.Controls.Add(Me.chk_leave_show_full)
        Me.GroupBox5.Controls.Add(Me.chk_leave_show_half1)
        Me.GroupBox5.Controls.Add(Me.chk_leave_show_rang)
        Me.GroupBox5.Location = New System.Drawing.Point(416, 11)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(220, 207)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Leave"
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(36, 160)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(178, 40)
        Me.Button21.TabIndex = 516
        Me.Button21.Text = "ตั้งค่าแยกตามชื่อการลา"
        Me.Button21.UseVisualStyleBackColor = True
        Me.Button21.Visible = False
        '
        'chk_leave_show_half2
        '
        Me.chk_leave_show_half2.AutoSize = True
        Me.chk_leave_show_half2.Location = New System.Drawing.Point(21, 137)
        Me.chk_leave_show_half2.Name = "chk_leave_show_half2"
        Me.chk_leave_show_half2.Size = New System.Drawing.Size(116, 17)
        Me.chk_leave_show_half2.TabIndex = 3
        Me.chk_leave_show_half2.Text = "แสดง ลาครึ่งวันหลัง"
        Me.chk_leave_show_half2.UseVisualStyleBackColor = True
        '
        'chk_leave_show_full
        '
        Me.chk_leave_show_full.AutoSize = True
        Me.chk_leave_show_full.Location = New System.Drawing.Point(21, 35)
        Me.chk_leave_show_full.Name = "chk_leave_show_full"
        Me.chk_leave_show_full.Size = New System.Drawing.Size(99, 17)
        Me.chk_leave_show_full.TabIndex = 0
        Me.chk_leave_show_full.Text = "แสดง ลาเต็มวัน"
        Me.chk_leave_show_full.UseVisualStyleBackColor = True
        '
        'chk_leave_show_half1
        '
        Me.chk_leave_show_half1.AutoSize = True
        Me.chk_leave_show_half1.Location = New System.Drawing.Point(21, 101)
        Me.chk_leave_show_half1.Name = "chk_leave_show_half1"
        Me.chk_leave_show_half1.Size = New System.Drawing.Size(119, 17)
        Me.chk_leave_show_half1.TabIndex = 2
        Me.chk_leave_show_half1.Text = "แสดง ลาครึ่งวันแรก"
        Me.chk_leave_show_half1.UseVisualStyleBackColor = True
        '
        'chk_leave_show_rang
        '
        Me.chk_leave_show_rang.AutoSize = True
        Me.chk_leave_show_rang.Location = New System.Drawing.Point(21, 68)
        Me.chk_leave_show_rang.Name = "chk_leave_show_rang"
        Me.chk_leave_show_rang.Size = New System.Drawing.Size(106, 17)
        Me.chk_leave_show_rang.TabIndex = 1
        Me.chk_leave_show_rang.Text = "แสดง ลาช่วงเวลา"
        Me.chk_leave_show_rang.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.OTS_forWEB_Eng)
        Me.GroupBox4.Controls.Add(Me.OTS_forWEB_Th)
        Me.GroupBox4.Controls.Add(Me.chk_ot_show_s)
        Me.GroupBox4.Controls.Add(Me.chk_ot_show_b)
        Me.GroupBox4.Controls.Add(Me.chk_ot_show_e)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 11)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(397, 207)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "OT"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(52, 81)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(26, 13)
        Me.Label37.TabIndex = 516
        Me.Label37.Text = "Eng"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(52, 57)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(28, 13)
        Me.Label36.TabIndex = 515
        Me.Label36.Text = "Thai"
        '
        'OTS_forWEB_Eng
        '
        Me.OTS_forWEB_Eng.Location = New System.Drawing.Point(95, 78)
        Me.OTS_forWEB_Eng.Name = "OTS_forWEB_Eng"
        Me.OTS_forWEB_Eng.Size = New System.Drawing.Size(160, 20)
        Me.OTS_forWEB_Eng.TabIndex = 4
        '
        'OTS_forWEB_Th
        '
        Me.OTS_forWEB_Th.Location = New System.Drawing.Point(95, 54)
        Me.OTS_forWEB_Th.Name = "OTS_forWEB_Th"
        Me.OTS_forWEB_Th.Size = New System.Drawing.Size(160, 20)
        Me.OTS_forWEB_Th.TabIndex = 3
        '
        'chk_ot_show_s
        '
        Me.chk_ot_show_s.AutoSize = True
        Me.chk_ot_show_s.Location = New System.Drawing.Point(21, 35)
        Me.chk_ot_show_s.Name = "chk_ot_show_s"
        Me.chk_ot_show_s.Size = New System.Drawing.Size(158, 17)
        Me.chk_ot_show_s.TabIndex = 0
        Me.chk_ot_show_s.Text = "แสดง (S) ขอโอทีก่อนเริ่มงาน"
        Me.chk_ot_show_s.UseVisualStyleBackColor = True
        '
        'chk_ot_show_b
        '
        Me.chk_ot_show_b.AutoSize = True
        Me.chk_ot_show_b.Location = New System.Drawing.Point(21, 138)
        Me.chk_ot_show_b.Name = "chk_ot_show_b"
        Me.chk_ot_show_b.Size = New System.Drawing.Size(140, 17)
        Me.chk_ot_show_b.TabIndex = 2
        Me.chk_ot_show_b.Text = "แสดง (B) ขอโอทีพักเที่ยง"
        Me.chk_ot_show_b.UseVisualStyleBackColor = True
        '
        'chk_ot_show_e
        '
        Me.chk_ot_show_e.AutoSize = True
        Me.chk_ot_show_e.Location = New System.Drawing.Point(21, 106)
        Me.chk_ot_show_e.Name = "chk_ot_show_e"
        Me.chk_ot_show_e.Size = New System.Drawing.Size(155, 17)
        Me.chk_ot_show_e.TabIndex = 1
        Me.chk_ot_show_e.Text = "แสดง (E) ขอโอทีหลังเลิกงาน"
        Me.chk_ot_show_e.UseVisualStyleBackColor = True
        '
        'LockOTDay
        '
        Me.LockOTDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LockOTDay.Location = New System.Drawing.Point(338, 117)
        Me.LockOTDay.Name = "LockOTDay"
        Me.LockOTDay.Size = New System.Drawing.Size(28, 20)
        Me.LockOTDay.TabIndex = 505
        '
        'LockInOutDay
        '
        Me.LockInOutDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LockInOutDay.Location = New System.Drawing.Point(338, 143)
        Me.LockInOutDay.Name = "LockInOutDay"
        Me.LockInOutDay.Size = New System.Drawing.Size(28, 20)
        Me.LockInOutDay.TabIndex = 503
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(309, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 30)
        Me.Label8.TabIndex = 502
        Me.Label8.Text = "กำหนดวัน ห้ามบันทึก ย้อนหลัง (วัน)"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(457, 57)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 40)
        Me.Button2.TabIndex = 501
        Me.Button2.Text = "Copy ไปทุกบริษัทฯ"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtInOut
        '
        Me.txtInOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInOut.Location = New System.Drawing.Point(224, 143)
        Me.txtInOut.Name = "txtInOut"
        Me.txtInOut.Size = New System.Drawing.Size(36, 20)
        Me.txtInOut.TabIndex = 498
        '
        'txtLeave
        '
        Me.txtLeave.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLeave.Location = New System.Drawing.Point(224, 93)
        Me.txtLeave.Name = "txtLeave"
        Me.txtLeave.Size = New System.Drawing.Size(36, 20)
        Me.txtLeave.TabIndex = 497
        '
        'txtOT
        '
        Me.txtOT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOT.Location = New System.Drawing.Point(224, 117)
        Me.txtOT.Name = "txtOT"
        Me.txtOT.Size = New System.Drawing.Size(36, 20)
        Me.txtOT.TabIndex = 496
        '
        'smtpSendEmailForTimeInOut
        '
        Me.smtpSendEmailForTimeInOut.BackColor = System.Drawing.Color.Transparent
        Me.smtpSendEmailForTimeInOut.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.smtpSendEmailForTimeInOut.Location = New System.Drawing.Point(12, 146)
        Me.smtpSendEmailForTimeInOut.Name = "smtpSendEmailForTimeInOut"
        Me.smtpSendEmailForTimeInOut.Size = New System.Drawing.Size(215, 24)
        Me.smtpSendEmailForTimeInOut.TabIndex = 492
        Me.smtpSendEmailForTimeInOut.Text = "ส่งเมล์เตือนเมื่อมีการลงเวลาทำงาน"
        Me.smtpSendEmailForTimeInOut.UseVisualStyleBackColor = False
        '
        'smtpSendEmailForOT
        '
        Me.smtpSendEmailForOT.BackColor = System.Drawing.Color.Transparent
        Me.smtpSendEmailForOT.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.smtpSendEmailForOT.Location = New System.Drawing.Point(12, 113)
        Me.smtpSendEmailForOT.Name = "smtpSendEmailForOT"
        Me.smtpSendEmailForOT.Size = New System.Drawing.Size(195, 20)
        Me.smtpSendEmailForOT.TabIndex = 482
        Me.smtpSendEmailForOT.Text = "ส่งเมล์เตือนเมื่อมีการขอโอที"
        Me.smtpSendEmailForOT.UseVisualStyleBackColor = False
        '
        'smtpSendEmailForLeave
        '
        Me.smtpSendEmailForLeave.BackColor = System.Drawing.Color.Transparent
        Me.smtpSendEmailForLeave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.smtpSendEmailForLeave.Location = New System.Drawing.Point(12, 89)
        Me.smtpSendEmailForLeave.Name = "smtpSendEmailForLeave"
        Me.smtpSendEmailForLeave.Size = New System.Drawing.Size(160, 25)
        Me.smtpSendEmailForLeave.TabIndex = 481
        Me.smtpSendEmailForLeave.Text = "ส่งเมล์เตือนเมื่อมีการขอลา"
        Me.smtpSendEmailForLeave.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(300, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(133, 13)
        Me.Label13.TabIndex = 506
        Me.Label13.Text = "*ลากำหนดค่าที่ตั้งชื่อการลา*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(396, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 13)
        Me.Label7.TabIndex = 518
        Me.Label7.Text = "กำหนดวันแก้ไขกะงานย้อนหลังได้"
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
        Me.tlbMenubar.Size = New System.Drawing.Size(945, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 507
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
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "")
        '
        'OpenFileDialog1
        '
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
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(6, 28)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(922, 201)
        Me.TextBox2.TabIndex = 502
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(401, 3)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(75, 23)
        Me.Button17.TabIndex = 501
        Me.Button17.Text = "Preview"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(270, 3)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(120, 23)
        Me.Button18.TabIndex = 500
        Me.Button18.Text = "ใช้ค่าเริ่มต้น (Reset)"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.CausesValidation = False
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label26.Location = New System.Drawing.Point(3, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(261, 31)
        Me.Label26.TabIndex = 499
        Me.Label26.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(6, 28)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox3.Size = New System.Drawing.Size(922, 201)
        Me.TextBox3.TabIndex = 502
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(401, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(75, 23)
        Me.Button19.TabIndex = 501
        Me.Button19.Text = "Preview"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(270, 3)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(120, 23)
        Me.Button20.TabIndex = 500
        Me.Button20.Text = "ใช้ค่าเริ่มต้น (Reset)"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.CausesValidation = False
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(3, 5)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(261, 31)
        Me.Label27.TabIndex = 499
        Me.Label27.Text = "ข้อความเมื่อมีการส่ง E-mail (HTML Code)"
        '
        'ckOpenLockOT
        '
        Me.ckOpenLockOT.AutoSize = True
        Me.ckOpenLockOT.BackColor = System.Drawing.Color.Transparent
        Me.ckOpenLockOT.ForeColor = System.Drawing.Color.Red
        Me.ckOpenLockOT.Location = New System.Drawing.Point(727, 142)
        Me.ckOpenLockOT.Name = "ckOpenLockOT"
        Me.ckOpenLockOT.Size = New System.Drawing.Size(171, 17)
        Me.ckOpenLockOT.TabIndex = 540
        Me.ckOpenLockOT.Text = "เปิดการขอโอทีไม่จำกัดช่วงเวลา"
        Me.ckOpenLockOT.UseVisualStyleBackColor = False
        Me.ckOpenLockOT.Visible = False
        '
        'frmSetConfigEmail_com
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(945, 576)
        Me.Controls.Add(Me.tlbMenubar)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSetConfigEmail_com"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าการส่ง Email สำหรับ web"
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
