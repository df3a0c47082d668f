<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetConfigHistoryReport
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

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents L14 As System.Windows.Forms.RadioButton
    Friend WithEvents L13 As System.Windows.Forms.RadioButton
    Friend WithEvents L12 As System.Windows.Forms.RadioButton
    Friend WithEvents L11 As System.Windows.Forms.RadioButton
    Friend WithEvents L10 As System.Windows.Forms.RadioButton
    Friend WithEvents L9 As System.Windows.Forms.RadioButton
    Friend WithEvents L8 As System.Windows.Forms.RadioButton
    Friend WithEvents L7 As System.Windows.Forms.RadioButton
    Friend WithEvents L6 As System.Windows.Forms.RadioButton
    Friend WithEvents L5 As System.Windows.Forms.RadioButton
    Friend WithEvents L4 As System.Windows.Forms.RadioButton
    Friend WithEvents L3 As System.Windows.Forms.RadioButton
    Friend WithEvents L2 As System.Windows.Forms.RadioButton
    Friend WithEvents L1 As System.Windows.Forms.RadioButton
    Friend WithEvents L28 As System.Windows.Forms.RadioButton
    Friend WithEvents L27 As System.Windows.Forms.RadioButton
    Friend WithEvents L26 As System.Windows.Forms.RadioButton
    Friend WithEvents L25 As System.Windows.Forms.RadioButton
    Friend WithEvents L24 As System.Windows.Forms.RadioButton
    Friend WithEvents L23 As System.Windows.Forms.RadioButton
    Friend WithEvents L22 As System.Windows.Forms.RadioButton
    Friend WithEvents L21 As System.Windows.Forms.RadioButton
    Friend WithEvents L20 As System.Windows.Forms.RadioButton
    Friend WithEvents L19 As System.Windows.Forms.RadioButton
    Friend WithEvents L18 As System.Windows.Forms.RadioButton
    Friend WithEvents L17 As System.Windows.Forms.RadioButton
    Friend WithEvents L16 As System.Windows.Forms.RadioButton
    Friend WithEvents L15 As System.Windows.Forms.RadioButton
    Friend WithEvents TL1 As System.Windows.Forms.CheckBox
    Friend WithEvents TL2 As System.Windows.Forms.CheckBox
    Friend WithEvents TL4 As System.Windows.Forms.CheckBox
    Friend WithEvents TL3 As System.Windows.Forms.CheckBox
    Friend WithEvents TL6 As System.Windows.Forms.CheckBox
    Friend WithEvents TL5 As System.Windows.Forms.CheckBox
    Friend WithEvents TL8 As System.Windows.Forms.CheckBox
    Friend WithEvents TL7 As System.Windows.Forms.CheckBox
    Friend WithEvents TL10 As System.Windows.Forms.CheckBox
    Friend WithEvents TL9 As System.Windows.Forms.CheckBox
    Friend WithEvents TL20 As System.Windows.Forms.CheckBox
    Friend WithEvents TL19 As System.Windows.Forms.CheckBox
    Friend WithEvents TL18 As System.Windows.Forms.CheckBox
    Friend WithEvents TL17 As System.Windows.Forms.CheckBox
    Friend WithEvents TL16 As System.Windows.Forms.CheckBox
    Friend WithEvents TL15 As System.Windows.Forms.CheckBox
    Friend WithEvents TL14 As System.Windows.Forms.CheckBox
    Friend WithEvents TL13 As System.Windows.Forms.CheckBox
    Friend WithEvents TL12 As System.Windows.Forms.CheckBox
    Friend WithEvents TL11 As System.Windows.Forms.CheckBox
    Friend WithEvents TL29 As System.Windows.Forms.CheckBox
    Friend WithEvents TL23 As System.Windows.Forms.CheckBox
    Friend WithEvents TL24 As System.Windows.Forms.CheckBox
    Friend WithEvents TL25 As System.Windows.Forms.CheckBox
    Friend WithEvents TL26 As System.Windows.Forms.CheckBox
    Friend WithEvents TL27 As System.Windows.Forms.CheckBox
    Friend WithEvents TL28 As System.Windows.Forms.CheckBox
    Friend WithEvents TL22 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TL30 As System.Windows.Forms.CheckBox
    Friend WithEvents TL21 As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.L14 = New System.Windows.Forms.RadioButton()
        Me.L13 = New System.Windows.Forms.RadioButton()
        Me.L12 = New System.Windows.Forms.RadioButton()
        Me.L11 = New System.Windows.Forms.RadioButton()
        Me.L10 = New System.Windows.Forms.RadioButton()
        Me.L9 = New System.Windows.Forms.RadioButton()
        Me.L8 = New System.Windows.Forms.RadioButton()
        Me.L7 = New System.Windows.Forms.RadioButton()
        Me.L6 = New System.Windows.Forms.RadioButton()
        Me.L5 = New System.Windows.Forms.RadioButton()
        Me.L4 = New System.Windows.Forms.RadioButton()
        Me.L3 = New System.Windows.Forms.RadioButton()
        Me.L2 = New System.Windows.Forms.RadioButton()
        Me.L1 = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.TL30 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TL29 = New System.Windows.Forms.CheckBox()
        Me.TL22 = New System.Windows.Forms.CheckBox()
        Me.TL21 = New System.Windows.Forms.CheckBox()
        Me.TL28 = New System.Windows.Forms.CheckBox()
        Me.TL27 = New System.Windows.Forms.CheckBox()
        Me.TL26 = New System.Windows.Forms.CheckBox()
        Me.TL25 = New System.Windows.Forms.CheckBox()
        Me.TL24 = New System.Windows.Forms.CheckBox()
        Me.TL23 = New System.Windows.Forms.CheckBox()
        Me.TL20 = New System.Windows.Forms.CheckBox()
        Me.TL19 = New System.Windows.Forms.CheckBox()
        Me.TL18 = New System.Windows.Forms.CheckBox()
        Me.TL17 = New System.Windows.Forms.CheckBox()
        Me.TL16 = New System.Windows.Forms.CheckBox()
        Me.TL15 = New System.Windows.Forms.CheckBox()
        Me.TL14 = New System.Windows.Forms.CheckBox()
        Me.TL13 = New System.Windows.Forms.CheckBox()
        Me.TL12 = New System.Windows.Forms.CheckBox()
        Me.TL11 = New System.Windows.Forms.CheckBox()
        Me.TL10 = New System.Windows.Forms.CheckBox()
        Me.TL9 = New System.Windows.Forms.CheckBox()
        Me.TL8 = New System.Windows.Forms.CheckBox()
        Me.TL7 = New System.Windows.Forms.CheckBox()
        Me.TL6 = New System.Windows.Forms.CheckBox()
        Me.TL5 = New System.Windows.Forms.CheckBox()
        Me.TL4 = New System.Windows.Forms.CheckBox()
        Me.TL3 = New System.Windows.Forms.CheckBox()
        Me.TL2 = New System.Windows.Forms.CheckBox()
        Me.TL1 = New System.Windows.Forms.CheckBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.L28 = New System.Windows.Forms.RadioButton()
        Me.L27 = New System.Windows.Forms.RadioButton()
        Me.L26 = New System.Windows.Forms.RadioButton()
        Me.L25 = New System.Windows.Forms.RadioButton()
        Me.L24 = New System.Windows.Forms.RadioButton()
        Me.L23 = New System.Windows.Forms.RadioButton()
        Me.L22 = New System.Windows.Forms.RadioButton()
        Me.L21 = New System.Windows.Forms.RadioButton()
        Me.L20 = New System.Windows.Forms.RadioButton()
        Me.L19 = New System.Windows.Forms.RadioButton()
        Me.L18 = New System.Windows.Forms.RadioButton()
        Me.L17 = New System.Windows.Forms.RadioButton()
        Me.L16 = New System.Windows.Forms.RadioButton()
        Me.L15 = New System.Windows.Forms.RadioButton()
        Me.XpGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'L14
        '
        Me.L14.BackColor = System.Drawing.Color.Transparent
        Me.L14.Location = New System.Drawing.Point(344, 320)
        Me.L14.Name = "L14"
        Me.L14.Size = New System.Drawing.Size(112, 24)
        Me.L14.TabIndex = 45
        Me.L14.Text = "L14"
        Me.L14.UseVisualStyleBackColor = False
        '
        'L13
        '
        Me.L13.BackColor = System.Drawing.Color.Transparent
        Me.L13.Location = New System.Drawing.Point(344, 296)
        Me.L13.Name = "L13"
        Me.L13.Size = New System.Drawing.Size(112, 24)
        Me.L13.TabIndex = 44
        Me.L13.Text = "L13"
        Me.L13.UseVisualStyleBackColor = False
        '
        'L12
        '
        Me.L12.BackColor = System.Drawing.Color.Transparent
        Me.L12.Location = New System.Drawing.Point(344, 272)
        Me.L12.Name = "L12"
        Me.L12.Size = New System.Drawing.Size(112, 24)
        Me.L12.TabIndex = 43
        Me.L12.Text = "L12"
        Me.L12.UseVisualStyleBackColor = False
        '
        'L11
        '
        Me.L11.BackColor = System.Drawing.Color.Transparent
        Me.L11.Location = New System.Drawing.Point(344, 248)
        Me.L11.Name = "L11"
        Me.L11.Size = New System.Drawing.Size(112, 24)
        Me.L11.TabIndex = 42
        Me.L11.Text = "L11"
        Me.L11.UseVisualStyleBackColor = False
        '
        'L10
        '
        Me.L10.BackColor = System.Drawing.Color.Transparent
        Me.L10.Location = New System.Drawing.Point(344, 224)
        Me.L10.Name = "L10"
        Me.L10.Size = New System.Drawing.Size(112, 24)
        Me.L10.TabIndex = 41
        Me.L10.Text = "L10"
        Me.L10.UseVisualStyleBackColor = False
        '
        'L9
        '
        Me.L9.BackColor = System.Drawing.Color.Transparent
        Me.L9.Location = New System.Drawing.Point(344, 200)
        Me.L9.Name = "L9"
        Me.L9.Size = New System.Drawing.Size(112, 24)
        Me.L9.TabIndex = 40
        Me.L9.Text = "L9"
        Me.L9.UseVisualStyleBackColor = False
        '
        'L8
        '
        Me.L8.BackColor = System.Drawing.Color.Transparent
        Me.L8.Location = New System.Drawing.Point(344, 176)
        Me.L8.Name = "L8"
        Me.L8.Size = New System.Drawing.Size(112, 24)
        Me.L8.TabIndex = 39
        Me.L8.Text = "L8"
        Me.L8.UseVisualStyleBackColor = False
        '
        'L7
        '
        Me.L7.BackColor = System.Drawing.Color.Transparent
        Me.L7.Location = New System.Drawing.Point(344, 152)
        Me.L7.Name = "L7"
        Me.L7.Size = New System.Drawing.Size(112, 24)
        Me.L7.TabIndex = 38
        Me.L7.Text = "L7"
        Me.L7.UseVisualStyleBackColor = False
        '
        'L6
        '
        Me.L6.BackColor = System.Drawing.Color.Transparent
        Me.L6.Location = New System.Drawing.Point(344, 128)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(112, 24)
        Me.L6.TabIndex = 37
        Me.L6.Text = "L6"
        Me.L6.UseVisualStyleBackColor = False
        '
        'L5
        '
        Me.L5.BackColor = System.Drawing.Color.Transparent
        Me.L5.Location = New System.Drawing.Point(344, 104)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(112, 24)
        Me.L5.TabIndex = 36
        Me.L5.Text = "L5"
        Me.L5.UseVisualStyleBackColor = False
        '
        'L4
        '
        Me.L4.BackColor = System.Drawing.Color.Transparent
        Me.L4.Location = New System.Drawing.Point(344, 80)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(112, 24)
        Me.L4.TabIndex = 35
        Me.L4.Text = "L4"
        Me.L4.UseVisualStyleBackColor = False
        '
        'L3
        '
        Me.L3.BackColor = System.Drawing.Color.Transparent
        Me.L3.Location = New System.Drawing.Point(344, 56)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(112, 24)
        Me.L3.TabIndex = 34
        Me.L3.Text = "L3"
        Me.L3.UseVisualStyleBackColor = False
        '
        'L2
        '
        Me.L2.BackColor = System.Drawing.Color.Transparent
        Me.L2.Location = New System.Drawing.Point(344, 32)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(112, 24)
        Me.L2.TabIndex = 33
        Me.L2.Text = "L2"
        Me.L2.UseVisualStyleBackColor = False
        '
        'L1
        '
        Me.L1.BackColor = System.Drawing.Color.Transparent
        Me.L1.Location = New System.Drawing.Point(344, 8)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(112, 24)
        Me.L1.TabIndex = 32
        Me.L1.Text = "L1"
        Me.L1.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(96, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(224, 20)
        Me.TextBox1.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "ชื่อรายงาน"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(458, 346)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 40)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "ออก"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(346, 346)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 40)
        Me.Button2.TabIndex = 28
        Me.Button2.Text = "บันทึก"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.TL30)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.TL29)
        Me.XpGradientPanel1.Controls.Add(Me.TL22)
        Me.XpGradientPanel1.Controls.Add(Me.TL21)
        Me.XpGradientPanel1.Controls.Add(Me.TL28)
        Me.XpGradientPanel1.Controls.Add(Me.TL27)
        Me.XpGradientPanel1.Controls.Add(Me.TL26)
        Me.XpGradientPanel1.Controls.Add(Me.TL25)
        Me.XpGradientPanel1.Controls.Add(Me.TL24)
        Me.XpGradientPanel1.Controls.Add(Me.TL23)
        Me.XpGradientPanel1.Controls.Add(Me.TL20)
        Me.XpGradientPanel1.Controls.Add(Me.TL19)
        Me.XpGradientPanel1.Controls.Add(Me.TL18)
        Me.XpGradientPanel1.Controls.Add(Me.TL17)
        Me.XpGradientPanel1.Controls.Add(Me.TL16)
        Me.XpGradientPanel1.Controls.Add(Me.TL15)
        Me.XpGradientPanel1.Controls.Add(Me.TL14)
        Me.XpGradientPanel1.Controls.Add(Me.TL13)
        Me.XpGradientPanel1.Controls.Add(Me.TL12)
        Me.XpGradientPanel1.Controls.Add(Me.TL11)
        Me.XpGradientPanel1.Controls.Add(Me.TL10)
        Me.XpGradientPanel1.Controls.Add(Me.TL9)
        Me.XpGradientPanel1.Controls.Add(Me.TL8)
        Me.XpGradientPanel1.Controls.Add(Me.TL7)
        Me.XpGradientPanel1.Controls.Add(Me.TL6)
        Me.XpGradientPanel1.Controls.Add(Me.TL5)
        Me.XpGradientPanel1.Controls.Add(Me.TL4)
        Me.XpGradientPanel1.Controls.Add(Me.TL3)
        Me.XpGradientPanel1.Controls.Add(Me.TL2)
        Me.XpGradientPanel1.Controls.Add(Me.TL1)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox2)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.L28)
        Me.XpGradientPanel1.Controls.Add(Me.L27)
        Me.XpGradientPanel1.Controls.Add(Me.L26)
        Me.XpGradientPanel1.Controls.Add(Me.L25)
        Me.XpGradientPanel1.Controls.Add(Me.L24)
        Me.XpGradientPanel1.Controls.Add(Me.L23)
        Me.XpGradientPanel1.Controls.Add(Me.L22)
        Me.XpGradientPanel1.Controls.Add(Me.L21)
        Me.XpGradientPanel1.Controls.Add(Me.L20)
        Me.XpGradientPanel1.Controls.Add(Me.L19)
        Me.XpGradientPanel1.Controls.Add(Me.L18)
        Me.XpGradientPanel1.Controls.Add(Me.L17)
        Me.XpGradientPanel1.Controls.Add(Me.L16)
        Me.XpGradientPanel1.Controls.Add(Me.L15)
        Me.XpGradientPanel1.Controls.Add(Me.L14)
        Me.XpGradientPanel1.Controls.Add(Me.L13)
        Me.XpGradientPanel1.Controls.Add(Me.L12)
        Me.XpGradientPanel1.Controls.Add(Me.L11)
        Me.XpGradientPanel1.Controls.Add(Me.L10)
        Me.XpGradientPanel1.Controls.Add(Me.L9)
        Me.XpGradientPanel1.Controls.Add(Me.L8)
        Me.XpGradientPanel1.Controls.Add(Me.L7)
        Me.XpGradientPanel1.Controls.Add(Me.L6)
        Me.XpGradientPanel1.Controls.Add(Me.L5)
        Me.XpGradientPanel1.Controls.Add(Me.L4)
        Me.XpGradientPanel1.Controls.Add(Me.L3)
        Me.XpGradientPanel1.Controls.Add(Me.L2)
        Me.XpGradientPanel1.Controls.Add(Me.L1)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(578, 396)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'TL30
        '
        Me.TL30.BackColor = System.Drawing.Color.Transparent
        Me.TL30.Location = New System.Drawing.Point(136, 307)
        Me.TL30.Name = "TL30"
        Me.TL30.Size = New System.Drawing.Size(120, 24)
        Me.TL30.TabIndex = 92
        Me.TL30.Tag = "30"
        Me.TL30.Text = "โอทีสะสมวันหยุด"
        Me.TL30.UseVisualStyleBackColor = False
        Me.TL30.Visible = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(12, 340)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 40)
        Me.Button3.TabIndex = 91
        Me.Button3.Text = "ลบ"
        '
        'TL29
        '
        Me.TL29.BackColor = System.Drawing.Color.Transparent
        Me.TL29.Location = New System.Drawing.Point(256, 256)
        Me.TL29.Name = "TL29"
        Me.TL29.Size = New System.Drawing.Size(72, 24)
        Me.TL29.TabIndex = 90
        Me.TL29.Tag = "29"
        Me.TL29.Text = "วันหยุดประจำปี"
        Me.TL29.UseVisualStyleBackColor = False
        '
        'TL22
        '
        Me.TL22.BackColor = System.Drawing.Color.Transparent
        Me.TL22.Location = New System.Drawing.Point(256, 232)
        Me.TL22.Name = "TL22"
        Me.TL22.Size = New System.Drawing.Size(72, 24)
        Me.TL22.TabIndex = 89
        Me.TL22.Tag = "22"
        Me.TL22.Text = "ขาดงาน"
        Me.TL22.UseVisualStyleBackColor = False
        '
        'TL21
        '
        Me.TL21.BackColor = System.Drawing.Color.Transparent
        Me.TL21.Location = New System.Drawing.Point(256, 208)
        Me.TL21.Name = "TL21"
        Me.TL21.Size = New System.Drawing.Size(72, 24)
        Me.TL21.TabIndex = 88
        Me.TL21.Tag = "21"
        Me.TL21.Text = "วันทำงาน"
        Me.TL21.UseVisualStyleBackColor = False
        '
        'TL28
        '
        Me.TL28.BackColor = System.Drawing.Color.Transparent
        Me.TL28.Location = New System.Drawing.Point(256, 184)
        Me.TL28.Name = "TL28"
        Me.TL28.Size = New System.Drawing.Size(72, 24)
        Me.TL28.TabIndex = 87
        Me.TL28.Tag = "28"
        Me.TL28.Text = "OT6"
        Me.TL28.UseVisualStyleBackColor = False
        '
        'TL27
        '
        Me.TL27.BackColor = System.Drawing.Color.Transparent
        Me.TL27.Location = New System.Drawing.Point(256, 160)
        Me.TL27.Name = "TL27"
        Me.TL27.Size = New System.Drawing.Size(72, 24)
        Me.TL27.TabIndex = 86
        Me.TL27.Tag = "27"
        Me.TL27.Text = "OT5"
        Me.TL27.UseVisualStyleBackColor = False
        '
        'TL26
        '
        Me.TL26.BackColor = System.Drawing.Color.Transparent
        Me.TL26.Location = New System.Drawing.Point(256, 136)
        Me.TL26.Name = "TL26"
        Me.TL26.Size = New System.Drawing.Size(72, 24)
        Me.TL26.TabIndex = 85
        Me.TL26.Tag = "26"
        Me.TL26.Text = "OT4"
        Me.TL26.UseVisualStyleBackColor = False
        '
        'TL25
        '
        Me.TL25.BackColor = System.Drawing.Color.Transparent
        Me.TL25.Location = New System.Drawing.Point(256, 112)
        Me.TL25.Name = "TL25"
        Me.TL25.Size = New System.Drawing.Size(72, 24)
        Me.TL25.TabIndex = 84
        Me.TL25.Tag = "25"
        Me.TL25.Text = "OT3"
        Me.TL25.UseVisualStyleBackColor = False
        '
        'TL24
        '
        Me.TL24.BackColor = System.Drawing.Color.Transparent
        Me.TL24.Location = New System.Drawing.Point(256, 88)
        Me.TL24.Name = "TL24"
        Me.TL24.Size = New System.Drawing.Size(72, 24)
        Me.TL24.TabIndex = 83
        Me.TL24.Tag = "24"
        Me.TL24.Text = "OT2"
        Me.TL24.UseVisualStyleBackColor = False
        '
        'TL23
        '
        Me.TL23.BackColor = System.Drawing.Color.Transparent
        Me.TL23.Location = New System.Drawing.Point(256, 64)
        Me.TL23.Name = "TL23"
        Me.TL23.Size = New System.Drawing.Size(72, 24)
        Me.TL23.TabIndex = 82
        Me.TL23.Tag = "23"
        Me.TL23.Text = "OT1"
        Me.TL23.UseVisualStyleBackColor = False
        '
        'TL20
        '
        Me.TL20.BackColor = System.Drawing.Color.Transparent
        Me.TL20.Location = New System.Drawing.Point(136, 280)
        Me.TL20.Name = "TL20"
        Me.TL20.Size = New System.Drawing.Size(120, 24)
        Me.TL20.TabIndex = 81
        Me.TL20.Tag = "20"
        Me.TL20.Text = "CheckBox8"
        Me.TL20.UseVisualStyleBackColor = False
        '
        'TL19
        '
        Me.TL19.BackColor = System.Drawing.Color.Transparent
        Me.TL19.Location = New System.Drawing.Point(136, 256)
        Me.TL19.Name = "TL19"
        Me.TL19.Size = New System.Drawing.Size(120, 24)
        Me.TL19.TabIndex = 80
        Me.TL19.Tag = "19"
        Me.TL19.Text = "CheckBox9"
        Me.TL19.UseVisualStyleBackColor = False
        '
        'TL18
        '
        Me.TL18.BackColor = System.Drawing.Color.Transparent
        Me.TL18.Location = New System.Drawing.Point(136, 232)
        Me.TL18.Name = "TL18"
        Me.TL18.Size = New System.Drawing.Size(120, 24)
        Me.TL18.TabIndex = 79
        Me.TL18.Tag = "18"
        Me.TL18.Text = "CheckBox6"
        Me.TL18.UseVisualStyleBackColor = False
        '
        'TL17
        '
        Me.TL17.BackColor = System.Drawing.Color.Transparent
        Me.TL17.Location = New System.Drawing.Point(136, 208)
        Me.TL17.Name = "TL17"
        Me.TL17.Size = New System.Drawing.Size(120, 24)
        Me.TL17.TabIndex = 78
        Me.TL17.Tag = "17"
        Me.TL17.Text = "CheckBox7"
        Me.TL17.UseVisualStyleBackColor = False
        '
        'TL16
        '
        Me.TL16.BackColor = System.Drawing.Color.Transparent
        Me.TL16.Location = New System.Drawing.Point(136, 184)
        Me.TL16.Name = "TL16"
        Me.TL16.Size = New System.Drawing.Size(120, 24)
        Me.TL16.TabIndex = 77
        Me.TL16.Tag = "16"
        Me.TL16.Text = "CheckBox4"
        Me.TL16.UseVisualStyleBackColor = False
        '
        'TL15
        '
        Me.TL15.BackColor = System.Drawing.Color.Transparent
        Me.TL15.Location = New System.Drawing.Point(136, 160)
        Me.TL15.Name = "TL15"
        Me.TL15.Size = New System.Drawing.Size(120, 24)
        Me.TL15.TabIndex = 76
        Me.TL15.Tag = "15"
        Me.TL15.Text = "CheckBox5"
        Me.TL15.UseVisualStyleBackColor = False
        '
        'TL14
        '
        Me.TL14.BackColor = System.Drawing.Color.Transparent
        Me.TL14.Location = New System.Drawing.Point(136, 136)
        Me.TL14.Name = "TL14"
        Me.TL14.Size = New System.Drawing.Size(120, 24)
        Me.TL14.TabIndex = 75
        Me.TL14.Tag = "14"
        Me.TL14.Text = "CheckBox2"
        Me.TL14.UseVisualStyleBackColor = False
        '
        'TL13
        '
        Me.TL13.BackColor = System.Drawing.Color.Transparent
        Me.TL13.Location = New System.Drawing.Point(136, 112)
        Me.TL13.Name = "TL13"
        Me.TL13.Size = New System.Drawing.Size(120, 24)
        Me.TL13.TabIndex = 74
        Me.TL13.Tag = "13"
        Me.TL13.Text = "CheckBox3"
        Me.TL13.UseVisualStyleBackColor = False
        '
        'TL12
        '
        Me.TL12.BackColor = System.Drawing.Color.Transparent
        Me.TL12.Location = New System.Drawing.Point(136, 88)
        Me.TL12.Name = "TL12"
        Me.TL12.Size = New System.Drawing.Size(120, 24)
        Me.TL12.TabIndex = 73
        Me.TL12.Tag = "12"
        Me.TL12.Text = "CheckBox1"
        Me.TL12.UseVisualStyleBackColor = False
        '
        'TL11
        '
        Me.TL11.BackColor = System.Drawing.Color.Transparent
        Me.TL11.Location = New System.Drawing.Point(136, 64)
        Me.TL11.Name = "TL11"
        Me.TL11.Size = New System.Drawing.Size(120, 24)
        Me.TL11.TabIndex = 72
        Me.TL11.Tag = "11"
        Me.TL11.Text = "CheckBox10"
        Me.TL11.UseVisualStyleBackColor = False
        '
        'TL10
        '
        Me.TL10.BackColor = System.Drawing.Color.Transparent
        Me.TL10.Location = New System.Drawing.Point(16, 280)
        Me.TL10.Name = "TL10"
        Me.TL10.Size = New System.Drawing.Size(120, 24)
        Me.TL10.TabIndex = 71
        Me.TL10.Tag = "10"
        Me.TL10.Text = "CheckBox8"
        Me.TL10.UseVisualStyleBackColor = False
        '
        'TL9
        '
        Me.TL9.BackColor = System.Drawing.Color.Transparent
        Me.TL9.Location = New System.Drawing.Point(16, 256)
        Me.TL9.Name = "TL9"
        Me.TL9.Size = New System.Drawing.Size(120, 24)
        Me.TL9.TabIndex = 70
        Me.TL9.Tag = "9"
        Me.TL9.Text = "CheckBox9"
        Me.TL9.UseVisualStyleBackColor = False
        '
        'TL8
        '
        Me.TL8.BackColor = System.Drawing.Color.Transparent
        Me.TL8.Location = New System.Drawing.Point(16, 232)
        Me.TL8.Name = "TL8"
        Me.TL8.Size = New System.Drawing.Size(120, 24)
        Me.TL8.TabIndex = 69
        Me.TL8.Tag = "8"
        Me.TL8.Text = "CheckBox6"
        Me.TL8.UseVisualStyleBackColor = False
        '
        'TL7
        '
        Me.TL7.BackColor = System.Drawing.Color.Transparent
        Me.TL7.Location = New System.Drawing.Point(16, 208)
        Me.TL7.Name = "TL7"
        Me.TL7.Size = New System.Drawing.Size(120, 24)
        Me.TL7.TabIndex = 68
        Me.TL7.Tag = "7"
        Me.TL7.Text = "CheckBox7"
        Me.TL7.UseVisualStyleBackColor = False
        '
        'TL6
        '
        Me.TL6.BackColor = System.Drawing.Color.Transparent
        Me.TL6.Location = New System.Drawing.Point(16, 184)
        Me.TL6.Name = "TL6"
        Me.TL6.Size = New System.Drawing.Size(120, 24)
        Me.TL6.TabIndex = 67
        Me.TL6.Tag = "6"
        Me.TL6.Text = "CheckBox4"
        Me.TL6.UseVisualStyleBackColor = False
        '
        'TL5
        '
        Me.TL5.BackColor = System.Drawing.Color.Transparent
        Me.TL5.Location = New System.Drawing.Point(16, 160)
        Me.TL5.Name = "TL5"
        Me.TL5.Size = New System.Drawing.Size(120, 24)
        Me.TL5.TabIndex = 66
        Me.TL5.Tag = "5"
        Me.TL5.Text = "CheckBox5"
        Me.TL5.UseVisualStyleBackColor = False
        '
        'TL4
        '
        Me.TL4.BackColor = System.Drawing.Color.Transparent
        Me.TL4.Location = New System.Drawing.Point(16, 136)
        Me.TL4.Name = "TL4"
        Me.TL4.Size = New System.Drawing.Size(120, 24)
        Me.TL4.TabIndex = 65
        Me.TL4.Tag = "4"
        Me.TL4.Text = "CheckBox2"
        Me.TL4.UseVisualStyleBackColor = False
        '
        'TL3
        '
        Me.TL3.BackColor = System.Drawing.Color.Transparent
        Me.TL3.Location = New System.Drawing.Point(16, 112)
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(120, 24)
        Me.TL3.TabIndex = 64
        Me.TL3.Tag = "3"
        Me.TL3.Text = "CheckBox3"
        Me.TL3.UseVisualStyleBackColor = False
        '
        'TL2
        '
        Me.TL2.BackColor = System.Drawing.Color.Transparent
        Me.TL2.Location = New System.Drawing.Point(16, 88)
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(120, 24)
        Me.TL2.TabIndex = 63
        Me.TL2.Tag = "2"
        Me.TL2.Text = "CheckBox1"
        Me.TL2.UseVisualStyleBackColor = False
        '
        'TL1
        '
        Me.TL1.BackColor = System.Drawing.Color.Transparent
        Me.TL1.Location = New System.Drawing.Point(16, 64)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(120, 24)
        Me.TL1.TabIndex = 62
        Me.TL1.Tag = "1"
        Me.TL1.Text = "TL1"
        Me.TL1.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(96, 40)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(88, 20)
        Me.TextBox2.TabIndex = 61
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "ชื่อ Column"
        '
        'L28
        '
        Me.L28.BackColor = System.Drawing.Color.Transparent
        Me.L28.Location = New System.Drawing.Point(456, 320)
        Me.L28.Name = "L28"
        Me.L28.Size = New System.Drawing.Size(112, 24)
        Me.L28.TabIndex = 59
        Me.L28.Text = "L28"
        Me.L28.UseVisualStyleBackColor = False
        '
        'L27
        '
        Me.L27.BackColor = System.Drawing.Color.Transparent
        Me.L27.Location = New System.Drawing.Point(456, 296)
        Me.L27.Name = "L27"
        Me.L27.Size = New System.Drawing.Size(112, 24)
        Me.L27.TabIndex = 58
        Me.L27.Text = "L27"
        Me.L27.UseVisualStyleBackColor = False
        '
        'L26
        '
        Me.L26.BackColor = System.Drawing.Color.Transparent
        Me.L26.Location = New System.Drawing.Point(456, 272)
        Me.L26.Name = "L26"
        Me.L26.Size = New System.Drawing.Size(112, 24)
        Me.L26.TabIndex = 57
        Me.L26.Text = "L26"
        Me.L26.UseVisualStyleBackColor = False
        '
        'L25
        '
        Me.L25.BackColor = System.Drawing.Color.Transparent
        Me.L25.Location = New System.Drawing.Point(456, 248)
        Me.L25.Name = "L25"
        Me.L25.Size = New System.Drawing.Size(112, 24)
        Me.L25.TabIndex = 56
        Me.L25.Text = "L25"
        Me.L25.UseVisualStyleBackColor = False
        '
        'L24
        '
        Me.L24.BackColor = System.Drawing.Color.Transparent
        Me.L24.Location = New System.Drawing.Point(456, 224)
        Me.L24.Name = "L24"
        Me.L24.Size = New System.Drawing.Size(112, 24)
        Me.L24.TabIndex = 55
        Me.L24.Text = "L24"
        Me.L24.UseVisualStyleBackColor = False
        '
        'L23
        '
        Me.L23.BackColor = System.Drawing.Color.Transparent
        Me.L23.Location = New System.Drawing.Point(456, 200)
        Me.L23.Name = "L23"
        Me.L23.Size = New System.Drawing.Size(112, 24)
        Me.L23.TabIndex = 54
        Me.L23.Text = "L23"
        Me.L23.UseVisualStyleBackColor = False
        '
        'L22
        '
        Me.L22.BackColor = System.Drawing.Color.Transparent
        Me.L22.Location = New System.Drawing.Point(456, 176)
        Me.L22.Name = "L22"
        Me.L22.Size = New System.Drawing.Size(112, 24)
        Me.L22.TabIndex = 53
        Me.L22.Text = "L22"
        Me.L22.UseVisualStyleBackColor = False
        '
        'L21
        '
        Me.L21.BackColor = System.Drawing.Color.Transparent
        Me.L21.Location = New System.Drawing.Point(456, 152)
        Me.L21.Name = "L21"
        Me.L21.Size = New System.Drawing.Size(112, 24)
        Me.L21.TabIndex = 52
        Me.L21.Text = "L21"
        Me.L21.UseVisualStyleBackColor = False
        '
        'L20
        '
        Me.L20.BackColor = System.Drawing.Color.Transparent
        Me.L20.Location = New System.Drawing.Point(456, 128)
        Me.L20.Name = "L20"
        Me.L20.Size = New System.Drawing.Size(112, 24)
        Me.L20.TabIndex = 51
        Me.L20.Text = "L20"
        Me.L20.UseVisualStyleBackColor = False
        '
        'L19
        '
        Me.L19.BackColor = System.Drawing.Color.Transparent
        Me.L19.Location = New System.Drawing.Point(456, 104)
        Me.L19.Name = "L19"
        Me.L19.Size = New System.Drawing.Size(112, 24)
        Me.L19.TabIndex = 50
        Me.L19.Text = "L19"
        Me.L19.UseVisualStyleBackColor = False
        '
        'L18
        '
        Me.L18.BackColor = System.Drawing.Color.Transparent
        Me.L18.Location = New System.Drawing.Point(456, 80)
        Me.L18.Name = "L18"
        Me.L18.Size = New System.Drawing.Size(112, 24)
        Me.L18.TabIndex = 49
        Me.L18.Text = "L18"
        Me.L18.UseVisualStyleBackColor = False
        '
        'L17
        '
        Me.L17.BackColor = System.Drawing.Color.Transparent
        Me.L17.Location = New System.Drawing.Point(456, 56)
        Me.L17.Name = "L17"
        Me.L17.Size = New System.Drawing.Size(112, 24)
        Me.L17.TabIndex = 48
        Me.L17.Text = "L17"
        Me.L17.UseVisualStyleBackColor = False
        '
        'L16
        '
        Me.L16.BackColor = System.Drawing.Color.Transparent
        Me.L16.Location = New System.Drawing.Point(456, 32)
        Me.L16.Name = "L16"
        Me.L16.Size = New System.Drawing.Size(112, 24)
        Me.L16.TabIndex = 47
        Me.L16.Text = "L16"
        Me.L16.UseVisualStyleBackColor = False
        '
        'L15
        '
        Me.L15.BackColor = System.Drawing.Color.Transparent
        Me.L15.Location = New System.Drawing.Point(456, 8)
        Me.L15.Name = "L15"
        Me.L15.Size = New System.Drawing.Size(112, 24)
        Me.L15.TabIndex = 46
        Me.L15.Text = "L15"
        Me.L15.UseVisualStyleBackColor = False
        '
        'frmSetConfigHistoryReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(578, 396)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSetConfigHistoryReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่ารายงาน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
