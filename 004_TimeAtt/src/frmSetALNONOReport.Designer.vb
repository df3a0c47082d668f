<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetALNONOReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TShift As System.Windows.Forms.TextBox
    Friend WithEvents tP As System.Windows.Forms.TextBox
    Friend WithEvents TS As System.Windows.Forms.TextBox
    Friend WithEvents TV As System.Windows.Forms.TextBox
    Friend WithEvents TM As System.Windows.Forms.TextBox
    Friend WithEvents Too As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Too = New System.Windows.Forms.TextBox
        Me.TM = New System.Windows.Forms.TextBox
        Me.TV = New System.Windows.Forms.TextBox
        Me.TS = New System.Windows.Forms.TextBox
        Me.tP = New System.Windows.Forms.TextBox
        Me.TShift = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Too)
        Me.XpGradientPanel1.Controls.Add(Me.TM)
        Me.XpGradientPanel1.Controls.Add(Me.TV)
        Me.XpGradientPanel1.Controls.Add(Me.TS)
        Me.XpGradientPanel1.Controls.Add(Me.tP)
        Me.XpGradientPanel1.Controls.Add(Me.TShift)
        Me.XpGradientPanel1.Controls.Add(Me.Label6)
        Me.XpGradientPanel1.Controls.Add(Me.Label5)
        Me.XpGradientPanel1.Controls.Add(Me.Label4)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.Label12)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.PeachPuff
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(274, 256)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 453
        '
        'Too
        '
        Me.Too.Location = New System.Drawing.Point(176, 32)
        Me.Too.Name = "Too"
        Me.Too.Size = New System.Drawing.Size(40, 20)
        Me.Too.TabIndex = 470
        Me.Too.Text = ""
        '
        'TM
        '
        Me.TM.Location = New System.Drawing.Point(72, 104)
        Me.TM.Name = "TM"
        Me.TM.Size = New System.Drawing.Size(40, 20)
        Me.TM.TabIndex = 469
        Me.TM.Text = ""
        '
        'TV
        '
        Me.TV.Location = New System.Drawing.Point(72, 80)
        Me.TV.Name = "TV"
        Me.TV.Size = New System.Drawing.Size(40, 20)
        Me.TV.TabIndex = 468
        Me.TV.Text = ""
        '
        'TS
        '
        Me.TS.Location = New System.Drawing.Point(72, 56)
        Me.TS.Name = "TS"
        Me.TS.Size = New System.Drawing.Size(40, 20)
        Me.TS.TabIndex = 467
        Me.TS.Text = ""
        '
        'tP
        '
        Me.tP.Location = New System.Drawing.Point(72, 32)
        Me.tP.Name = "tP"
        Me.tP.Size = New System.Drawing.Size(40, 20)
        Me.tP.TabIndex = 466
        Me.tP.Text = ""
        '
        'TShift
        '
        Me.TShift.Location = New System.Drawing.Point(24, 168)
        Me.TShift.Name = "TShift"
        Me.TShift.Size = New System.Drawing.Size(232, 20)
        Me.TShift.TabIndex = 465
        Me.TShift.Text = ""
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(144, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 16)
        Me.Label6.TabIndex = 464
        Me.Label6.Text = "O"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(48, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 462
        Me.Label5.Text = "M"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(48, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 460
        Me.Label4.Text = "V"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(48, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 458
        Me.Label3.Text = "S"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(89, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 457
        Me.Label2.Text = "ลาลำดับที่"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(48, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 455
        Me.Label1.Text = "P"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(8, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 16)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "กะดึก  =  กะ1,2,3....."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(160, 200)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 40)
        Me.Button3.TabIndex = 452
        Me.Button3.Text = "ออก"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(56, 200)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 40)
        Me.Button4.TabIndex = 451
        Me.Button4.Text = "บันทึก"
        '
        'frmSetALNONOReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(274, 256)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSetALNONOReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าออกรายงาน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
