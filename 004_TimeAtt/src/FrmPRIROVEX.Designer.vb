<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPRIROVEX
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
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GRuT As System.Windows.Forms.GroupBox
    Friend WithEvents txtBaseOTSpecial1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SpPRIROVEX1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Gmpo As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Gmpo = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.GRuT = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SpPRIROVEX1 = New System.Windows.Forms.TextBox
        Me.txtBaseOTSpecial1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        Me.Gmpo.SuspendLayout()
        Me.GRuT.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Gmpo)
        Me.XpGradientPanel1.Controls.Add(Me.GRuT)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(514, 240)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(400, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(48, 40)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "บันทึก"
        '
        'Gmpo
        '
        Me.Gmpo.BackColor = System.Drawing.Color.Transparent
        Me.Gmpo.Controls.Add(Me.Label6)
        Me.Gmpo.Controls.Add(Me.Label5)
        Me.Gmpo.Controls.Add(Me.TextBox3)
        Me.Gmpo.Controls.Add(Me.Label3)
        Me.Gmpo.Controls.Add(Me.Label4)
        Me.Gmpo.Controls.Add(Me.TextBox1)
        Me.Gmpo.Controls.Add(Me.TextBox2)
        Me.Gmpo.Location = New System.Drawing.Point(8, 136)
        Me.Gmpo.Name = "Gmpo"
        Me.Gmpo.Size = New System.Drawing.Size(376, 80)
        Me.Gmpo.TabIndex = 10
        Me.Gmpo.TabStop = False
        Me.Gmpo.Text = "ตั้งค่าน้ำมัน"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(320, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 24)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "บาท"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(216, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 24)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "จะได้"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(265, 48)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(48, 20)
        Me.TextBox3.TabIndex = 11
        Me.TextBox3.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(320, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 24)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "นาที"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(184, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 24)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "ถ้าทำโอที >="
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(265, 26)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(48, 20)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = ""
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(8, 24)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(144, 20)
        Me.TextBox2.TabIndex = 0
        Me.TextBox2.Text = ""
        '
        'GRuT
        '
        Me.GRuT.BackColor = System.Drawing.Color.Transparent
        Me.GRuT.Controls.Add(Me.Label2)
        Me.GRuT.Controls.Add(Me.Label1)
        Me.GRuT.Controls.Add(Me.SpPRIROVEX1)
        Me.GRuT.Controls.Add(Me.txtBaseOTSpecial1)
        Me.GRuT.Location = New System.Drawing.Point(8, 16)
        Me.GRuT.Name = "GRuT"
        Me.GRuT.Size = New System.Drawing.Size(376, 56)
        Me.GRuT.TabIndex = 0
        Me.GRuT.TabStop = False
        Me.GRuT.Text = "ตั้งค่าพิเศษ"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(320, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 24)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "นาที"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(160, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 24)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "ถ้าทำโอที เกิน จะได้"
        '
        'SpPRIROVEX1
        '
        Me.SpPRIROVEX1.Location = New System.Drawing.Point(265, 26)
        Me.SpPRIROVEX1.Name = "SpPRIROVEX1"
        Me.SpPRIROVEX1.Size = New System.Drawing.Size(48, 20)
        Me.SpPRIROVEX1.TabIndex = 8
        Me.SpPRIROVEX1.Text = ""
        '
        'txtBaseOTSpecial1
        '
        Me.txtBaseOTSpecial1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBaseOTSpecial1.Location = New System.Drawing.Point(8, 24)
        Me.txtBaseOTSpecial1.Name = "txtBaseOTSpecial1"
        Me.txtBaseOTSpecial1.Size = New System.Drawing.Size(144, 20)
        Me.txtBaseOTSpecial1.TabIndex = 0
        Me.txtBaseOTSpecial1.Text = ""
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(456, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 40)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "ออก"
        '
        'FrmPRIROVEX
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(514, 240)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmPRIROVEX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การตั้งค่า ของ PRIROVEX (ประเทศไทย)"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.Gmpo.ResumeLayout(False)
        Me.GRuT.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
