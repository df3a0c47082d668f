<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsetBehave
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

    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Fu3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Fu2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Fu1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsetBehave))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Fu3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Fu2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Fu1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox14)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(265, 238)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 451
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox14.Controls.Add(Me.Label3)
        Me.GroupBox14.Controls.Add(Me.Label2)
        Me.GroupBox14.Controls.Add(Me.Label1)
        Me.GroupBox14.Controls.Add(Me.Button1)
        Me.GroupBox14.Controls.Add(Me.Fu3)
        Me.GroupBox14.Controls.Add(Me.Fu2)
        Me.GroupBox14.Controls.Add(Me.Fu1)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(248, 218)
        Me.GroupBox14.TabIndex = 450
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "ประวัติวินัย"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 454
        Me.Label3.Text = "8.3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 453
        Me.Label2.Text = "8.2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 452
        Me.Label1.Text = "8.1"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(136, 166)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 451
        Me.Button1.Text = "บันทึก"
        '
        'Fu3
        '
        Me.Fu3.BackColor = System.Drawing.SystemColors.Window
        Me.Fu3.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Button
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.Fu3.DesignTimeLayout = GridEXLayout1
        Me.Fu3.DisplayMember = "BehaveDetailT"
        Me.Fu3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Fu3.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.Fu3.Location = New System.Drawing.Point(16, 141)
        Me.Fu3.Name = "Fu3"
        Me.Fu3.Size = New System.Drawing.Size(216, 20)
        Me.Fu3.TabIndex = 32
        Me.Fu3.ValueMember = "BehaveDetailID"
        '
        'Fu2
        '
        Me.Fu2.BackColor = System.Drawing.SystemColors.Window
        Me.Fu2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Button
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.Fu2.DesignTimeLayout = GridEXLayout2
        Me.Fu2.DisplayMember = "BehaveDetailT"
        Me.Fu2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Fu2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.Fu2.Location = New System.Drawing.Point(16, 90)
        Me.Fu2.Name = "Fu2"
        Me.Fu2.Size = New System.Drawing.Size(216, 20)
        Me.Fu2.TabIndex = 31
        Me.Fu2.ValueMember = "BehaveDetailID"
        '
        'Fu1
        '
        Me.Fu1.BackColor = System.Drawing.SystemColors.Window
        Me.Fu1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Button
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.Fu1.DesignTimeLayout = GridEXLayout3
        Me.Fu1.DisplayMember = "BehaveDetailT"
        Me.Fu1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Fu1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.Fu1.Location = New System.Drawing.Point(16, 35)
        Me.Fu1.Name = "Fu1"
        Me.Fu1.Size = New System.Drawing.Size(216, 20)
        Me.Fu1.TabIndex = 30
        Me.Fu1.ValueMember = "BehaveDetailID"
        '
        'frmsetBehave
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(265, 238)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmsetBehave"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่า วินัย"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
