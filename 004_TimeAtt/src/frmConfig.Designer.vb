<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtServer As mdobler.XPCommonControls.XPTextBox
    Friend WithEvents txtDataBaseName As mdobler.XPCommonControls.XPTextBox
    Friend WithEvents txtUserID As mdobler.XPCommonControls.XPTextBox
    Friend WithEvents txtPassword As mdobler.XPCommonControls.XPTextBox
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents rd2 As System.Windows.Forms.RadioButton
    Friend WithEvents rd1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents XtxtIP As mdobler.XPCommonControls.XPTextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CkSETODBC As System.Windows.Forms.CheckBox
    Friend WithEvents Cmb_TypeODBC As System.Windows.Forms.ComboBox
    Friend WithEvents CkCurrentUser As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtServer = New mdobler.XPCommonControls.XPTextBox()
        Me.txtDataBaseName = New mdobler.XPCommonControls.XPTextBox()
        Me.txtUserID = New mdobler.XPCommonControls.XPTextBox()
        Me.txtPassword = New mdobler.XPCommonControls.XPTextBox()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.CkCurrentUser = New System.Windows.Forms.CheckBox()
        Me.Cmb_TypeODBC = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CkSETODBC = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.XtxtIP = New mdobler.XPCommonControls.XPTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.rd1 = New System.Windows.Forms.RadioButton()
        Me.rd2 = New System.Windows.Forms.RadioButton()
        Me.XpGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(200, 335)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 32)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "ยกเลิก"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(104, 335)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 32)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "ตั้งค่า"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(16, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Password"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(16, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "User ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Database Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Server Name"
        '
        'txtServer
        '
        Me.txtServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtServer.Location = New System.Drawing.Point(104, 16)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.PasswortChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtServer.Size = New System.Drawing.Size(168, 23)
        Me.txtServer.TabIndex = 10
        '
        'txtDataBaseName
        '
        Me.txtDataBaseName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtDataBaseName.Location = New System.Drawing.Point(104, 40)
        Me.txtDataBaseName.Name = "txtDataBaseName"
        Me.txtDataBaseName.PasswortChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDataBaseName.Size = New System.Drawing.Size(168, 23)
        Me.txtDataBaseName.TabIndex = 11
        '
        'txtUserID
        '
        Me.txtUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtUserID.Location = New System.Drawing.Point(104, 64)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.PasswortChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtUserID.Size = New System.Drawing.Size(168, 23)
        Me.txtUserID.TabIndex = 12
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(104, 88)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswortChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(168, 23)
        Me.txtPassword.TabIndex = 13
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel1.Controls.Add(Me.CkCurrentUser)
        Me.XpGradientPanel1.Controls.Add(Me.Cmb_TypeODBC)
        Me.XpGradientPanel1.Controls.Add(Me.Label6)
        Me.XpGradientPanel1.Controls.Add(Me.CkSETODBC)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox1)
        Me.XpGradientPanel1.Controls.Add(Me.XtxtIP)
        Me.XpGradientPanel1.Controls.Add(Me.Label5)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.rd1)
        Me.XpGradientPanel1.Controls.Add(Me.rd2)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.txtPassword)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.txtUserID)
        Me.XpGradientPanel1.Controls.Add(Me.Label4)
        Me.XpGradientPanel1.Controls.Add(Me.txtServer)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.txtDataBaseName)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(312, 391)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 10
        '
        'CkCurrentUser
        '
        Me.CkCurrentUser.AutoSize = True
        Me.CkCurrentUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CkCurrentUser.Location = New System.Drawing.Point(105, 199)
        Me.CkCurrentUser.Name = "CkCurrentUser"
        Me.CkCurrentUser.Size = New System.Drawing.Size(85, 17)
        Me.CkCurrentUser.TabIndex = 29
        Me.CkCurrentUser.Text = "Current User"
        '
        'Cmb_TypeODBC
        '
        Me.Cmb_TypeODBC.FormattingEnabled = True
        Me.Cmb_TypeODBC.Items.AddRange(New Object() {"SQL server", "SQL server Native Client 10", "SQL server Native Client 11"})
        Me.Cmb_TypeODBC.Location = New System.Drawing.Point(105, 172)
        Me.Cmb_TypeODBC.Name = "Cmb_TypeODBC"
        Me.Cmb_TypeODBC.Size = New System.Drawing.Size(167, 21)
        Me.Cmb_TypeODBC.TabIndex = 28
        Me.Cmb_TypeODBC.Text = "SQL server"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(16, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "ODBC Driver"
        '
        'CkSETODBC
        '
        Me.CkSETODBC.AutoSize = True
        Me.CkSETODBC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CkSETODBC.Location = New System.Drawing.Point(104, 221)
        Me.CkSETODBC.Name = "CkSETODBC"
        Me.CkSETODBC.Size = New System.Drawing.Size(94, 17)
        Me.CkSETODBC.TabIndex = 26
        Me.CkSETODBC.Text = "ไม่สร้าง ODBC"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(104, 300)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(168, 32)
        Me.Button4.TabIndex = 25
        Me.Button4.Text = "ตรวจสอบเครื่องที่ใช้งาน"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox1.Location = New System.Drawing.Point(104, 243)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox1.TabIndex = 24
        Me.CheckBox1.Text = "โปรแกรม AUTO"
        '
        'XtxtIP
        '
        Me.XtxtIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.XtxtIP.Location = New System.Drawing.Point(104, 113)
        Me.XtxtIP.Name = "XtxtIP"
        Me.XtxtIP.PasswortChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.XtxtIP.Size = New System.Drawing.Size(168, 23)
        Me.XtxtIP.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(16, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "IP"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(104, 263)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(168, 32)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = "ตรวจสอบการติดต่อฐานข้อมูล"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'rd1
        '
        Me.rd1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rd1.Location = New System.Drawing.Point(104, 146)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(88, 24)
        Me.rd1.TabIndex = 20
        Me.rd1.Text = "SQL Server"
        '
        'rd2
        '
        Me.rd2.Checked = True
        Me.rd2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rd2.Location = New System.Drawing.Point(198, 146)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(104, 24)
        Me.rd2.TabIndex = 19
        Me.rd2.TabStop = True
        Me.rd2.Text = "SYBASE"
        '
        'frmConfig
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(312, 391)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การติดตั้งค่าติดต่อฐานข้อมูล"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
