<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTextfile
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

    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents CalStartdate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents CalEnddate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTextfile))
    Me.CalStartdate = New Janus.Windows.CalendarCombo.CalendarCombo
    Me.CalEnddate = New Janus.Windows.CalendarCombo.CalendarCombo
    Me.Btnsave = New System.Windows.Forms.Button
    Me.Btnclose = New System.Windows.Forms.Button
    Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
    Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
    Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
    Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
    Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
    Me.Label2 = New System.Windows.Forms.Label
    Me.TextBox1 = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
    Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
    Me.MenuItem2 = New System.Windows.Forms.MenuItem
    Me.MenuItem4 = New System.Windows.Forms.MenuItem
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.XpGradientPanel1.SuspendLayout()
    Me.xgp1.SuspendLayout()
    Me.SuspendLayout()
    '
    'CalStartdate
    '
    Me.CalStartdate.BindableValue = New Date(2008, 8, 14, 0, 0, 0, 0)
    Me.CalStartdate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
    Me.CalStartdate.DropDownCalendar.Name = ""
    Me.CalStartdate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
    Me.CalStartdate.DropDownCalendar.TabIndex = 0
    Me.CalStartdate.Location = New System.Drawing.Point(120, 32)
    Me.CalStartdate.Name = "CalStartdate"
    Me.CalStartdate.Size = New System.Drawing.Size(112, 20)
    Me.CalStartdate.TabIndex = 0
    Me.CalStartdate.Value = New Date(2008, 8, 14, 0, 0, 0, 0)
    '
    'CalEnddate
    '
    Me.CalEnddate.BindableValue = New Date(2008, 8, 14, 0, 0, 0, 0)
    Me.CalEnddate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
    Me.CalEnddate.DropDownCalendar.Name = ""
    Me.CalEnddate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
    Me.CalEnddate.DropDownCalendar.TabIndex = 0
    Me.CalEnddate.Location = New System.Drawing.Point(240, 32)
    Me.CalEnddate.Name = "CalEnddate"
    Me.CalEnddate.Size = New System.Drawing.Size(112, 20)
    Me.CalEnddate.TabIndex = 0
    Me.CalEnddate.Value = New Date(2008, 8, 14, 0, 0, 0, 0)
    '
    'Btnsave
    '
    Me.Btnsave.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Btnsave.Location = New System.Drawing.Point(168, 80)
    Me.Btnsave.Name = "Btnsave"
    Me.Btnsave.Size = New System.Drawing.Size(88, 32)
    Me.Btnsave.TabIndex = 1
    Me.Btnsave.Text = "Export ข้อมูล"
    '
    'Btnclose
    '
    Me.Btnclose.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Btnclose.Location = New System.Drawing.Point(264, 80)
    Me.Btnclose.Name = "Btnclose"
    Me.Btnclose.Size = New System.Drawing.Size(88, 32)
    Me.Btnclose.TabIndex = 1
    Me.Btnclose.Text = "บันทึก/ออก"
    '
    'XpGradientPanel1
    '
    Me.XpGradientPanel1.Controls.Add(Me.xgp1)
    Me.XpGradientPanel1.Controls.Add(Me.xgp2)
    Me.XpGradientPanel1.Controls.Add(Me.Label2)
    Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
    Me.XpGradientPanel1.Controls.Add(Me.Btnclose)
    Me.XpGradientPanel1.Controls.Add(Me.Btnsave)
    Me.XpGradientPanel1.Controls.Add(Me.CalEnddate)
    Me.XpGradientPanel1.Controls.Add(Me.CalStartdate)
    Me.XpGradientPanel1.Controls.Add(Me.Label1)
    Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.XpGradientPanel1.EndColor = System.Drawing.Color.Pink
    Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
    Me.XpGradientPanel1.Name = "XpGradientPanel1"
    Me.XpGradientPanel1.Size = New System.Drawing.Size(415, 159)
    Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
    Me.XpGradientPanel1.TabIndex = 2
    '
    'xgp1
    '
    Me.xgp1.BackColor = System.Drawing.Color.Transparent
    Me.xgp1.Controls.Add(Me.XtraProgressBar1)
    Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
    Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
    Me.xgp1.Location = New System.Drawing.Point(12, 13)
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
    Me.xgp2.Location = New System.Drawing.Point(36, 29)
    Me.xgp2.Name = "xgp2"
    Me.xgp2.Size = New System.Drawing.Size(360, 112)
    Me.xgp2.StartColor = System.Drawing.Color.Black
    Me.xgp2.TabIndex = 31
    Me.xgp2.Visible = False
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Location = New System.Drawing.Point(16, 56)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(96, 16)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "ไฟล์"
    '
    'TextBox1
    '
    Me.TextBox1.Location = New System.Drawing.Point(120, 56)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(232, 20)
    Me.TextBox1.TabIndex = 2
    Me.TextBox1.Text = "TextBox1"
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Location = New System.Drawing.Point(16, 32)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(96, 16)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "กำหนดช่วงวันที่ ส่งออก"
    '
    'NotifyIcon1
    '
    Me.NotifyIcon1.ContextMenu = Me.ContextMenu1
    Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
    Me.NotifyIcon1.Text = "Orbit Systems Process Auto V1.1"
    '
    'ContextMenu1
    '
    Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem4})
    '
    'MenuItem2
    '
    Me.MenuItem2.Index = 0
    Me.MenuItem2.Text = "Properties"
    '
    'MenuItem4
    '
    Me.MenuItem4.Index = 1
    Me.MenuItem4.Text = "Exit"
    '
    'Timer1
    '
    Me.Timer1.Interval = 1000
    '
    'frmTextfile
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(415, 159)
    Me.Controls.Add(Me.XpGradientPanel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Name = "frmTextfile"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Export ข้อมูลเวลา In-Out SAP"
    Me.XpGradientPanel1.ResumeLayout(False)
    Me.XpGradientPanel1.PerformLayout()
    Me.xgp1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
