<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToolDel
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ckdel1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckl As System.Windows.Forms.CheckBox
    Friend WithEvents L2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents L1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ChekTimeDip As System.Windows.Forms.CheckBox
    Friend WithEvents TimeDip2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents TimeDip1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkOT As System.Windows.Forms.CheckBox
    Friend WithEvents Tot2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Tot1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ckOTS As System.Windows.Forms.CheckBox
    Friend WithEvents OTS2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents OTs1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ckTimeTopay As System.Windows.Forms.CheckBox
    Friend WithEvents txt_TimeSheet As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWork As System.Windows.Forms.TextBox
    Friend WithEvents ckWork As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtDiligent As System.Windows.Forms.TextBox
    Friend WithEvents ckDiligent As System.Windows.Forms.CheckBox
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents BT2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents BT1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button4 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.BT2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.BT1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.TxtDiligent = New System.Windows.Forms.TextBox
        Me.ckDiligent = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.txtWork = New System.Windows.Forms.TextBox
        Me.ckWork = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txt_TimeSheet = New System.Windows.Forms.TextBox
        Me.ckTimeTopay = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ckOTS = New System.Windows.Forms.CheckBox
        Me.OTS2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.OTs1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ChkOT = New System.Windows.Forms.CheckBox
        Me.Tot2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Tot1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ChekTimeDip = New System.Windows.Forms.CheckBox
        Me.TimeDip2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.TimeDip1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckl = New System.Windows.Forms.CheckBox
        Me.L2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.L1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ckdel1 = New System.Windows.Forms.CheckBox
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox9)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox8)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox7)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox6)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(632, 383)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.CheckBox1)
        Me.GroupBox9.Controls.Add(Me.BT2)
        Me.GroupBox9.Controls.Add(Me.BT1)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 326)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(344, 48)
        Me.GroupBox9.TabIndex = 43
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "เลือกช่วงวันที่  ลบข้อมูล ส่งไป SAP"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(16, 17)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(40, 24)
        Me.CheckBox1.TabIndex = 2
        '
        'BT2
        '
        Me.BT2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.BT2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.BT2.DropDownCalendar.Name = ""
        Me.BT2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.BT2.DropDownCalendar.TabIndex = 0
        Me.BT2.Location = New System.Drawing.Point(200, 17)
        Me.BT2.Name = "BT2"
        Me.BT2.Size = New System.Drawing.Size(128, 20)
        Me.BT2.TabIndex = 1
        Me.BT2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'BT1
        '
        Me.BT1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.BT1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.BT1.DropDownCalendar.Name = ""
        Me.BT1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.BT1.DropDownCalendar.TabIndex = 0
        Me.BT1.Location = New System.Drawing.Point(64, 17)
        Me.BT1.Name = "BT1"
        Me.BT1.Size = New System.Drawing.Size(128, 20)
        Me.BT1.TabIndex = 0
        Me.BT1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(390, 232)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 40)
        Me.Button4.TabIndex = 42
        Me.Button4.Text = "ตรวจสอบฐานข้อมูล"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(494, 232)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 40)
        Me.Button3.TabIndex = 41
        Me.Button3.Text = "โอนข้อมูล"
        Me.Button3.Visible = False
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(105, 104)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 39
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
        Me.xgp2.Location = New System.Drawing.Point(129, 120)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 40
        Me.xgp2.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.TxtDiligent)
        Me.GroupBox8.Controls.Add(Me.ckDiligent)
        Me.GroupBox8.Location = New System.Drawing.Point(360, 160)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(260, 48)
        Me.GroupBox8.TabIndex = 38
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "เลือกปี  การคิดเบี้ยขยัน"
        '
        'TxtDiligent
        '
        Me.TxtDiligent.Location = New System.Drawing.Point(64, 16)
        Me.TxtDiligent.Name = "TxtDiligent"
        Me.TxtDiligent.Size = New System.Drawing.Size(48, 20)
        Me.TxtDiligent.TabIndex = 3
        Me.TxtDiligent.Text = "2001"
        '
        'ckDiligent
        '
        Me.ckDiligent.Location = New System.Drawing.Point(16, 17)
        Me.ckDiligent.Name = "ckDiligent"
        Me.ckDiligent.Size = New System.Drawing.Size(40, 24)
        Me.ckDiligent.TabIndex = 2
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.txtWork)
        Me.GroupBox7.Controls.Add(Me.ckWork)
        Me.GroupBox7.Location = New System.Drawing.Point(360, 104)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(260, 48)
        Me.GroupBox7.TabIndex = 37
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "เลือกปี ข้อมูลการตั้งกะงาน (แม่แบบ/แต่ละคน)"
        '
        'txtWork
        '
        Me.txtWork.Location = New System.Drawing.Point(64, 16)
        Me.txtWork.Name = "txtWork"
        Me.txtWork.Size = New System.Drawing.Size(48, 20)
        Me.txtWork.TabIndex = 3
        Me.txtWork.Text = "2001"
        '
        'ckWork
        '
        Me.ckWork.Location = New System.Drawing.Point(16, 17)
        Me.ckWork.Name = "ckWork"
        Me.ckWork.Size = New System.Drawing.Size(40, 24)
        Me.ckWork.TabIndex = 2
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.txt_TimeSheet)
        Me.GroupBox6.Controls.Add(Me.ckTimeTopay)
        Me.GroupBox6.Location = New System.Drawing.Point(360, 48)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(260, 48)
        Me.GroupBox6.TabIndex = 36
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "เลือกปี ข้อมูลส่งระบบเงินเดือน"
        '
        'txt_TimeSheet
        '
        Me.txt_TimeSheet.Location = New System.Drawing.Point(64, 16)
        Me.txt_TimeSheet.Name = "txt_TimeSheet"
        Me.txt_TimeSheet.Size = New System.Drawing.Size(48, 20)
        Me.txt_TimeSheet.TabIndex = 3
        Me.txt_TimeSheet.Text = "2001"
        '
        'ckTimeTopay
        '
        Me.ckTimeTopay.Location = New System.Drawing.Point(16, 17)
        Me.ckTimeTopay.Name = "ckTimeTopay"
        Me.ckTimeTopay.Size = New System.Drawing.Size(40, 24)
        Me.ckTimeTopay.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.ckOTS)
        Me.GroupBox5.Controls.Add(Me.OTS2)
        Me.GroupBox5.Controls.Add(Me.OTs1)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 272)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(344, 48)
        Me.GroupBox5.TabIndex = 35
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "เลือกช่วงวันที่  ข้อมูลการขอโอทีพิเศษ"
        '
        'ckOTS
        '
        Me.ckOTS.Location = New System.Drawing.Point(16, 17)
        Me.ckOTS.Name = "ckOTS"
        Me.ckOTS.Size = New System.Drawing.Size(40, 24)
        Me.ckOTS.TabIndex = 2
        '
        'OTS2
        '
        Me.OTS2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.OTS2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.OTS2.DropDownCalendar.Name = ""
        Me.OTS2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.OTS2.DropDownCalendar.TabIndex = 0
        Me.OTS2.Location = New System.Drawing.Point(200, 17)
        Me.OTS2.Name = "OTS2"
        Me.OTS2.Size = New System.Drawing.Size(128, 20)
        Me.OTS2.TabIndex = 1
        Me.OTS2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'OTs1
        '
        Me.OTs1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.OTs1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.OTs1.DropDownCalendar.Name = ""
        Me.OTs1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.OTs1.DropDownCalendar.TabIndex = 0
        Me.OTs1.Location = New System.Drawing.Point(64, 17)
        Me.OTs1.Name = "OTs1"
        Me.OTs1.Size = New System.Drawing.Size(128, 20)
        Me.OTs1.TabIndex = 0
        Me.OTs1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ChkOT)
        Me.GroupBox4.Controls.Add(Me.Tot2)
        Me.GroupBox4.Controls.Add(Me.Tot1)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 216)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(344, 48)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "เลือกช่วงวันที่  ข้อมูลการขอโอทีปกติ"
        '
        'ChkOT
        '
        Me.ChkOT.Location = New System.Drawing.Point(16, 17)
        Me.ChkOT.Name = "ChkOT"
        Me.ChkOT.Size = New System.Drawing.Size(40, 24)
        Me.ChkOT.TabIndex = 2
        '
        'Tot2
        '
        Me.Tot2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.Tot2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.Tot2.DropDownCalendar.Name = ""
        Me.Tot2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.Tot2.DropDownCalendar.TabIndex = 0
        Me.Tot2.Location = New System.Drawing.Point(200, 17)
        Me.Tot2.Name = "Tot2"
        Me.Tot2.Size = New System.Drawing.Size(128, 20)
        Me.Tot2.TabIndex = 1
        Me.Tot2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Tot1
        '
        Me.Tot1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.Tot1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.Tot1.DropDownCalendar.Name = ""
        Me.Tot1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.Tot1.DropDownCalendar.TabIndex = 0
        Me.Tot1.Location = New System.Drawing.Point(64, 17)
        Me.Tot1.Name = "Tot1"
        Me.Tot1.Size = New System.Drawing.Size(128, 20)
        Me.Tot1.TabIndex = 0
        Me.Tot1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.ChekTimeDip)
        Me.GroupBox3.Controls.Add(Me.TimeDip2)
        Me.GroupBox3.Controls.Add(Me.TimeDip1)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(344, 48)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "เลือกช่วงวันที่ ข้อมูลดิบ (เวลาการรูดบัตร)"
        '
        'ChekTimeDip
        '
        Me.ChekTimeDip.Location = New System.Drawing.Point(16, 17)
        Me.ChekTimeDip.Name = "ChekTimeDip"
        Me.ChekTimeDip.Size = New System.Drawing.Size(40, 24)
        Me.ChekTimeDip.TabIndex = 2
        '
        'TimeDip2
        '
        Me.TimeDip2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.TimeDip2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.TimeDip2.DropDownCalendar.Name = ""
        Me.TimeDip2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.TimeDip2.DropDownCalendar.TabIndex = 0
        Me.TimeDip2.Location = New System.Drawing.Point(200, 17)
        Me.TimeDip2.Name = "TimeDip2"
        Me.TimeDip2.Size = New System.Drawing.Size(128, 20)
        Me.TimeDip2.TabIndex = 1
        Me.TimeDip2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'TimeDip1
        '
        Me.TimeDip1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.TimeDip1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.TimeDip1.DropDownCalendar.Name = ""
        Me.TimeDip1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.TimeDip1.DropDownCalendar.TabIndex = 0
        Me.TimeDip1.Location = New System.Drawing.Point(64, 17)
        Me.TimeDip1.Name = "TimeDip1"
        Me.TimeDip1.Size = New System.Drawing.Size(128, 20)
        Me.TimeDip1.TabIndex = 0
        Me.TimeDip1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ckl)
        Me.GroupBox1.Controls.Add(Me.L2)
        Me.GroupBox1.Controls.Add(Me.L1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(344, 48)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "เลือกช่วงวันที่  ข้อมูลใบลา"
        '
        'ckl
        '
        Me.ckl.Location = New System.Drawing.Point(16, 17)
        Me.ckl.Name = "ckl"
        Me.ckl.Size = New System.Drawing.Size(40, 24)
        Me.ckl.TabIndex = 2
        '
        'L2
        '
        Me.L2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.L2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.L2.DropDownCalendar.Name = ""
        Me.L2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.L2.DropDownCalendar.TabIndex = 0
        Me.L2.Location = New System.Drawing.Point(200, 17)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(128, 20)
        Me.L2.TabIndex = 1
        Me.L2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'L1
        '
        Me.L1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.L1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.L1.DropDownCalendar.Name = ""
        Me.L1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.L1.DropDownCalendar.TabIndex = 0
        Me.L1.Location = New System.Drawing.Point(64, 17)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(128, 20)
        Me.L1.TabIndex = 0
        Me.L1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(390, 280)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 40)
        Me.Button2.TabIndex = 31
        Me.Button2.Text = "ทำการลบข้อมูล"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(494, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "ออก"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ckdel1)
        Me.GroupBox2.Controls.Add(Me.ccb2)
        Me.GroupBox2.Controls.Add(Me.ccb1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 48)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกช่วงวันที่ ข้อมูลหลังการประมวลผล วันทำงาน"
        '
        'ckdel1
        '
        Me.ckdel1.Location = New System.Drawing.Point(16, 17)
        Me.ckdel1.Name = "ckdel1"
        Me.ckdel1.Size = New System.Drawing.Size(40, 24)
        Me.ckdel1.TabIndex = 2
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(200, 17)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(128, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Location = New System.Drawing.Point(64, 17)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(128, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(576, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "การลบข้อมูล ออกจะไม่สามารถกู้กลับมาได้ ดังนั้นจะต้องระมัดระวังว่าข้อมูลดังกล่าวจะไม่ได้ถูกใช้แล้ว"
        '
        'frmToolDel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 383)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmToolDel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การลบข้อมูล (ทุกบริษัท)"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
