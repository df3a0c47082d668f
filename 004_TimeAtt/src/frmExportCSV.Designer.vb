Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportCSV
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
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents S1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents S2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportCSV))
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.S2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.S1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.XpGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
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
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenu = Me.ContextMenu1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Contoso Process Auto V1.1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.S2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.S1)
        Me.XpGradientPanel1.Controls.Add(Me.Button11)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.YellowGreen
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(387, 111)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'S2
        '
        Me.S2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'S2.DropDownCalendar
        '
        Me.S2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.S2.DropDownCalendar.Name = ""
        Me.S2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.S2.DropDownCalendar.TabIndex = 0
        Me.S2.Location = New System.Drawing.Point(244, 34)
        Me.S2.Name = "S2"
        Me.S2.Size = New System.Drawing.Size(128, 20)
        Me.S2.TabIndex = 53
        Me.S2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "วันที่ ส่งข้อมูลออก"
        '
        'S1
        '
        Me.S1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'S1.DropDownCalendar
        '
        Me.S1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.S1.DropDownCalendar.Name = ""
        Me.S1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.S1.DropDownCalendar.TabIndex = 0
        Me.S1.Location = New System.Drawing.Point(106, 34)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(128, 20)
        Me.S1.TabIndex = 51
        Me.S1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button11.Location = New System.Drawing.Point(244, 60)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(128, 40)
        Me.Button11.TabIndex = 50
        Me.Button11.Text = "Export"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(3, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "ที่เก็บไฟล์"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(106, 10)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(265, 20)
        Me.TextBox1.TabIndex = 55
        Me.TextBox1.Text = "c:\test"
        '
        'frmExportCSV
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(387, 111)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmExportCSV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การประมวลผลอัตโนมัติ"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
