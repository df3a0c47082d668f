<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetconfigbyUser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents rdoTree1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTree2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ckpic As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RD_E As System.Windows.Forms.RadioButton
    Friend WithEvents Rd_T As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RD_E = New System.Windows.Forms.RadioButton
        Me.Rd_T = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckpic = New System.Windows.Forms.CheckBox
        Me.rdoTree1 = New System.Windows.Forms.RadioButton
        Me.rdoTree2 = New System.Windows.Forms.RadioButton
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.DarkSeaGreen
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(354, 296)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 168)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(328, 56)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "รูปแบบวันที่"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(16, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(112, 20)
        Me.TextBox1.TabIndex = 29
        Me.TextBox1.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.RD_E)
        Me.GroupBox2.Controls.Add(Me.Rd_T)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(328, 56)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ภาษา"
        '
        'RD_E
        '
        Me.RD_E.Location = New System.Drawing.Point(176, 24)
        Me.RD_E.Name = "RD_E"
        Me.RD_E.Size = New System.Drawing.Size(144, 16)
        Me.RD_E.TabIndex = 1
        Me.RD_E.Text = "ภาษาอังกฤษ (English)"
        '
        'Rd_T
        '
        Me.Rd_T.Location = New System.Drawing.Point(56, 24)
        Me.Rd_T.Name = "Rd_T"
        Me.Rd_T.Size = New System.Drawing.Size(104, 16)
        Me.Rd_T.TabIndex = 0
        Me.Rd_T.Text = "ภาษาไทย (Thai)"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(248, 240)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "ออก"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(144, 240)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 40)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "บันทึก"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ckpic)
        Me.GroupBox1.Controls.Add(Me.rdoTree1)
        Me.GroupBox1.Controls.Add(Me.rdoTree2)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 88)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ตั้งค่า  Tree การแสดงข้อมูล"
        '
        'ckpic
        '
        Me.ckpic.Location = New System.Drawing.Point(40, 48)
        Me.ckpic.Name = "ckpic"
        Me.ckpic.Size = New System.Drawing.Size(280, 24)
        Me.ckpic.TabIndex = 3
        Me.ckpic.Text = "แสดงรูป ใน Tree"
        '
        'rdoTree1
        '
        Me.rdoTree1.Checked = True
        Me.rdoTree1.Location = New System.Drawing.Point(40, 16)
        Me.rdoTree1.Name = "rdoTree1"
        Me.rdoTree1.Size = New System.Drawing.Size(112, 24)
        Me.rdoTree1.TabIndex = 0
        Me.rdoTree1.TabStop = True
        Me.rdoTree1.Text = "เรียงตามพนักงาน"
        '
        'rdoTree2
        '
        Me.rdoTree2.Location = New System.Drawing.Point(176, 16)
        Me.rdoTree2.Name = "rdoTree2"
        Me.rdoTree2.Size = New System.Drawing.Size(136, 24)
        Me.rdoTree2.TabIndex = 2
        Me.rdoTree2.Text = "เรียงตามกลุ่มข้อมูล"
        '
        'frmSetconfigbyUser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(354, 296)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSetconfigbyUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การตั้งค่า สำหรับผู้ใช้เครื่อง"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
