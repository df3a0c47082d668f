<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.s20 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.t20 = New System.Windows.Forms.TextBox
        Me.s19 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.t19 = New System.Windows.Forms.TextBox
        Me.s18 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.t18 = New System.Windows.Forms.TextBox
        Me.s17 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.t17 = New System.Windows.Forms.TextBox
        Me.s16 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.t16 = New System.Windows.Forms.TextBox
        Me.s15 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.t15 = New System.Windows.Forms.TextBox
        Me.s14 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.t14 = New System.Windows.Forms.TextBox
        Me.s13 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.t13 = New System.Windows.Forms.TextBox
        Me.s12 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.t12 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.s11 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.t11 = New System.Windows.Forms.TextBox
        Me.s10 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.t10 = New System.Windows.Forms.TextBox
        Me.s9 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.t9 = New System.Windows.Forms.TextBox
        Me.s8 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.t8 = New System.Windows.Forms.TextBox
        Me.s7 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.t7 = New System.Windows.Forms.TextBox
        Me.s6 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.t6 = New System.Windows.Forms.TextBox
        Me.s5 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.t5 = New System.Windows.Forms.TextBox
        Me.s4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.t4 = New System.Windows.Forms.TextBox
        Me.s3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.t3 = New System.Windows.Forms.TextBox
        Me.s2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.t2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.s1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.t1 = New System.Windows.Forms.TextBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.s20)
        Me.XpGradientPanel1.Controls.Add(Me.Label13)
        Me.XpGradientPanel1.Controls.Add(Me.t20)
        Me.XpGradientPanel1.Controls.Add(Me.s19)
        Me.XpGradientPanel1.Controls.Add(Me.Label14)
        Me.XpGradientPanel1.Controls.Add(Me.t19)
        Me.XpGradientPanel1.Controls.Add(Me.s18)
        Me.XpGradientPanel1.Controls.Add(Me.Label15)
        Me.XpGradientPanel1.Controls.Add(Me.t18)
        Me.XpGradientPanel1.Controls.Add(Me.s17)
        Me.XpGradientPanel1.Controls.Add(Me.Label16)
        Me.XpGradientPanel1.Controls.Add(Me.t17)
        Me.XpGradientPanel1.Controls.Add(Me.s16)
        Me.XpGradientPanel1.Controls.Add(Me.Label17)
        Me.XpGradientPanel1.Controls.Add(Me.t16)
        Me.XpGradientPanel1.Controls.Add(Me.s15)
        Me.XpGradientPanel1.Controls.Add(Me.Label18)
        Me.XpGradientPanel1.Controls.Add(Me.t15)
        Me.XpGradientPanel1.Controls.Add(Me.s14)
        Me.XpGradientPanel1.Controls.Add(Me.Label19)
        Me.XpGradientPanel1.Controls.Add(Me.t14)
        Me.XpGradientPanel1.Controls.Add(Me.s13)
        Me.XpGradientPanel1.Controls.Add(Me.Label20)
        Me.XpGradientPanel1.Controls.Add(Me.t13)
        Me.XpGradientPanel1.Controls.Add(Me.s12)
        Me.XpGradientPanel1.Controls.Add(Me.Label21)
        Me.XpGradientPanel1.Controls.Add(Me.t12)
        Me.XpGradientPanel1.Controls.Add(Me.Label22)
        Me.XpGradientPanel1.Controls.Add(Me.s11)
        Me.XpGradientPanel1.Controls.Add(Me.Label23)
        Me.XpGradientPanel1.Controls.Add(Me.Label24)
        Me.XpGradientPanel1.Controls.Add(Me.t11)
        Me.XpGradientPanel1.Controls.Add(Me.s10)
        Me.XpGradientPanel1.Controls.Add(Me.Label12)
        Me.XpGradientPanel1.Controls.Add(Me.t10)
        Me.XpGradientPanel1.Controls.Add(Me.s9)
        Me.XpGradientPanel1.Controls.Add(Me.Label8)
        Me.XpGradientPanel1.Controls.Add(Me.t9)
        Me.XpGradientPanel1.Controls.Add(Me.s8)
        Me.XpGradientPanel1.Controls.Add(Me.Label9)
        Me.XpGradientPanel1.Controls.Add(Me.t8)
        Me.XpGradientPanel1.Controls.Add(Me.s7)
        Me.XpGradientPanel1.Controls.Add(Me.Label10)
        Me.XpGradientPanel1.Controls.Add(Me.t7)
        Me.XpGradientPanel1.Controls.Add(Me.s6)
        Me.XpGradientPanel1.Controls.Add(Me.Label11)
        Me.XpGradientPanel1.Controls.Add(Me.t6)
        Me.XpGradientPanel1.Controls.Add(Me.s5)
        Me.XpGradientPanel1.Controls.Add(Me.Label7)
        Me.XpGradientPanel1.Controls.Add(Me.t5)
        Me.XpGradientPanel1.Controls.Add(Me.s4)
        Me.XpGradientPanel1.Controls.Add(Me.Label6)
        Me.XpGradientPanel1.Controls.Add(Me.t4)
        Me.XpGradientPanel1.Controls.Add(Me.s3)
        Me.XpGradientPanel1.Controls.Add(Me.Label5)
        Me.XpGradientPanel1.Controls.Add(Me.t3)
        Me.XpGradientPanel1.Controls.Add(Me.s2)
        Me.XpGradientPanel1.Controls.Add(Me.Label4)
        Me.XpGradientPanel1.Controls.Add(Me.t2)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.s1)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.t1)
        Me.XpGradientPanel1.Controls.Add(Me.Button10)
        Me.XpGradientPanel1.Controls.Add(Me.Button9)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(401, 346)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        's20
        '
        Me.s20.Location = New System.Drawing.Point(336, 268)
        Me.s20.Name = "s20"
        Me.s20.Size = New System.Drawing.Size(52, 20)
        Me.s20.TabIndex = 84
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(210, 275)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 83
        Me.Label13.Text = "ช่วง 20"
        '
        't20
        '
        Me.t20.Location = New System.Drawing.Point(267, 268)
        Me.t20.Name = "t20"
        Me.t20.Size = New System.Drawing.Size(63, 20)
        Me.t20.TabIndex = 82
        '
        's19
        '
        Me.s19.Location = New System.Drawing.Point(336, 242)
        Me.s19.Name = "s19"
        Me.s19.Size = New System.Drawing.Size(52, 20)
        Me.s19.TabIndex = 81
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(210, 249)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 80
        Me.Label14.Text = "ช่วง 19"
        '
        't19
        '
        Me.t19.Location = New System.Drawing.Point(267, 242)
        Me.t19.Name = "t19"
        Me.t19.Size = New System.Drawing.Size(63, 20)
        Me.t19.TabIndex = 79
        '
        's18
        '
        Me.s18.Location = New System.Drawing.Point(336, 216)
        Me.s18.Name = "s18"
        Me.s18.Size = New System.Drawing.Size(52, 20)
        Me.s18.TabIndex = 78
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(210, 223)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 77
        Me.Label15.Text = "ช่วง 18"
        '
        't18
        '
        Me.t18.Location = New System.Drawing.Point(267, 216)
        Me.t18.Name = "t18"
        Me.t18.Size = New System.Drawing.Size(63, 20)
        Me.t18.TabIndex = 76
        '
        's17
        '
        Me.s17.Location = New System.Drawing.Point(336, 190)
        Me.s17.Name = "s17"
        Me.s17.Size = New System.Drawing.Size(52, 20)
        Me.s17.TabIndex = 75
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(210, 197)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 74
        Me.Label16.Text = "ช่วง 17"
        '
        't17
        '
        Me.t17.Location = New System.Drawing.Point(267, 190)
        Me.t17.Name = "t17"
        Me.t17.Size = New System.Drawing.Size(63, 20)
        Me.t17.TabIndex = 73
        '
        's16
        '
        Me.s16.Location = New System.Drawing.Point(336, 164)
        Me.s16.Name = "s16"
        Me.s16.Size = New System.Drawing.Size(52, 20)
        Me.s16.TabIndex = 72
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(210, 171)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 13)
        Me.Label17.TabIndex = 71
        Me.Label17.Text = "ช่วง 16"
        '
        't16
        '
        Me.t16.Location = New System.Drawing.Point(267, 164)
        Me.t16.Name = "t16"
        Me.t16.Size = New System.Drawing.Size(63, 20)
        Me.t16.TabIndex = 70
        '
        's15
        '
        Me.s15.Location = New System.Drawing.Point(336, 138)
        Me.s15.Name = "s15"
        Me.s15.Size = New System.Drawing.Size(52, 20)
        Me.s15.TabIndex = 69
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(210, 145)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 13)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "ช่วง 15"
        '
        't15
        '
        Me.t15.Location = New System.Drawing.Point(267, 138)
        Me.t15.Name = "t15"
        Me.t15.Size = New System.Drawing.Size(63, 20)
        Me.t15.TabIndex = 67
        '
        's14
        '
        Me.s14.Location = New System.Drawing.Point(336, 112)
        Me.s14.Name = "s14"
        Me.s14.Size = New System.Drawing.Size(52, 20)
        Me.s14.TabIndex = 66
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(210, 119)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 65
        Me.Label19.Text = "ช่วง 14"
        '
        't14
        '
        Me.t14.Location = New System.Drawing.Point(267, 112)
        Me.t14.Name = "t14"
        Me.t14.Size = New System.Drawing.Size(63, 20)
        Me.t14.TabIndex = 64
        '
        's13
        '
        Me.s13.Location = New System.Drawing.Point(336, 86)
        Me.s13.Name = "s13"
        Me.s13.Size = New System.Drawing.Size(52, 20)
        Me.s13.TabIndex = 63
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(210, 93)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 13)
        Me.Label20.TabIndex = 62
        Me.Label20.Text = "ช่วง 13"
        '
        't13
        '
        Me.t13.Location = New System.Drawing.Point(267, 86)
        Me.t13.Name = "t13"
        Me.t13.Size = New System.Drawing.Size(63, 20)
        Me.t13.TabIndex = 61
        '
        's12
        '
        Me.s12.Location = New System.Drawing.Point(336, 60)
        Me.s12.Name = "s12"
        Me.s12.Size = New System.Drawing.Size(52, 20)
        Me.s12.TabIndex = 60
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(210, 67)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 13)
        Me.Label21.TabIndex = 59
        Me.Label21.Text = "ช่วง 12"
        '
        't12
        '
        Me.t12.Location = New System.Drawing.Point(267, 60)
        Me.t12.Name = "t12"
        Me.t12.Size = New System.Drawing.Size(63, 20)
        Me.t12.TabIndex = 58
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(333, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 13)
        Me.Label22.TabIndex = 57
        Me.Label22.Text = "โอที ชม"
        '
        's11
        '
        Me.s11.Location = New System.Drawing.Point(336, 34)
        Me.s11.Name = "s11"
        Me.s11.Size = New System.Drawing.Size(52, 20)
        Me.s11.TabIndex = 56
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(264, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 13)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "ข้อความ"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(210, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 13)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "ช่วง 11"
        '
        't11
        '
        Me.t11.Location = New System.Drawing.Point(267, 34)
        Me.t11.Name = "t11"
        Me.t11.Size = New System.Drawing.Size(63, 20)
        Me.t11.TabIndex = 53
        '
        's10
        '
        Me.s10.Location = New System.Drawing.Point(136, 268)
        Me.s10.Name = "s10"
        Me.s10.Size = New System.Drawing.Size(52, 20)
        Me.s10.TabIndex = 52
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(10, 271)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "ช่วง 10"
        '
        't10
        '
        Me.t10.Location = New System.Drawing.Point(67, 268)
        Me.t10.Name = "t10"
        Me.t10.Size = New System.Drawing.Size(63, 20)
        Me.t10.TabIndex = 50
        '
        's9
        '
        Me.s9.Location = New System.Drawing.Point(136, 242)
        Me.s9.Name = "s9"
        Me.s9.Size = New System.Drawing.Size(52, 20)
        Me.s9.TabIndex = 49
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(10, 249)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "ช่วง 9"
        '
        't9
        '
        Me.t9.Location = New System.Drawing.Point(67, 242)
        Me.t9.Name = "t9"
        Me.t9.Size = New System.Drawing.Size(63, 20)
        Me.t9.TabIndex = 47
        '
        's8
        '
        Me.s8.Location = New System.Drawing.Point(136, 216)
        Me.s8.Name = "s8"
        Me.s8.Size = New System.Drawing.Size(52, 20)
        Me.s8.TabIndex = 46
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(10, 223)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "ช่วง 8"
        '
        't8
        '
        Me.t8.Location = New System.Drawing.Point(67, 216)
        Me.t8.Name = "t8"
        Me.t8.Size = New System.Drawing.Size(63, 20)
        Me.t8.TabIndex = 44
        '
        's7
        '
        Me.s7.Location = New System.Drawing.Point(136, 190)
        Me.s7.Name = "s7"
        Me.s7.Size = New System.Drawing.Size(52, 20)
        Me.s7.TabIndex = 43
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(10, 193)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "ช่วง 7"
        '
        't7
        '
        Me.t7.Location = New System.Drawing.Point(67, 190)
        Me.t7.Name = "t7"
        Me.t7.Size = New System.Drawing.Size(63, 20)
        Me.t7.TabIndex = 41
        '
        's6
        '
        Me.s6.Location = New System.Drawing.Point(136, 164)
        Me.s6.Name = "s6"
        Me.s6.Size = New System.Drawing.Size(52, 20)
        Me.s6.TabIndex = 40
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(10, 167)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "ช่วง 6"
        '
        't6
        '
        Me.t6.Location = New System.Drawing.Point(67, 164)
        Me.t6.Name = "t6"
        Me.t6.Size = New System.Drawing.Size(63, 20)
        Me.t6.TabIndex = 38
        '
        's5
        '
        Me.s5.Location = New System.Drawing.Point(136, 138)
        Me.s5.Name = "s5"
        Me.s5.Size = New System.Drawing.Size(52, 20)
        Me.s5.TabIndex = 37
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(10, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "ช่วง 5"
        '
        't5
        '
        Me.t5.Location = New System.Drawing.Point(67, 138)
        Me.t5.Name = "t5"
        Me.t5.Size = New System.Drawing.Size(63, 20)
        Me.t5.TabIndex = 35
        '
        's4
        '
        Me.s4.Location = New System.Drawing.Point(136, 112)
        Me.s4.Name = "s4"
        Me.s4.Size = New System.Drawing.Size(52, 20)
        Me.s4.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(10, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "ช่วง 4"
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(67, 112)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(63, 20)
        Me.t4.TabIndex = 32
        '
        's3
        '
        Me.s3.Location = New System.Drawing.Point(136, 86)
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(52, 20)
        Me.s3.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(10, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "ช่วง 3"
        '
        't3
        '
        Me.t3.Location = New System.Drawing.Point(67, 86)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(63, 20)
        Me.t3.TabIndex = 29
        '
        's2
        '
        Me.s2.Location = New System.Drawing.Point(136, 60)
        Me.s2.Name = "s2"
        Me.s2.Size = New System.Drawing.Size(52, 20)
        Me.s2.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(10, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "ช่วง 2"
        '
        't2
        '
        Me.t2.Location = New System.Drawing.Point(67, 60)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(63, 20)
        Me.t2.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(133, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "โอที ชม"
        '
        's1
        '
        Me.s1.Location = New System.Drawing.Point(136, 34)
        Me.s1.Name = "s1"
        Me.s1.Size = New System.Drawing.Size(52, 20)
        Me.s1.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(64, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "ข้อความ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(10, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "ช่วง 1"
        '
        't1
        '
        Me.t1.Location = New System.Drawing.Point(67, 34)
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(63, 20)
        Me.t1.TabIndex = 21
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button10.Location = New System.Drawing.Point(266, 294)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(64, 32)
        Me.Button10.TabIndex = 20
        Me.Button10.Text = "บันทึก"
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(336, 294)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(52, 32)
        Me.Button9.TabIndex = 19
        Me.Button9.Text = "ออก"
        '
        'frmSetReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(401, 346)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSetReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่ารายงาน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents s20 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents t20 As System.Windows.Forms.TextBox
    Friend WithEvents s19 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents t19 As System.Windows.Forms.TextBox
    Friend WithEvents s18 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents t18 As System.Windows.Forms.TextBox
    Friend WithEvents s17 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents t17 As System.Windows.Forms.TextBox
    Friend WithEvents s16 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents t16 As System.Windows.Forms.TextBox
    Friend WithEvents s15 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents t15 As System.Windows.Forms.TextBox
    Friend WithEvents s14 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents t14 As System.Windows.Forms.TextBox
    Friend WithEvents s13 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents t13 As System.Windows.Forms.TextBox
    Friend WithEvents s12 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents t12 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents s11 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents t11 As System.Windows.Forms.TextBox
    Friend WithEvents s10 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents t10 As System.Windows.Forms.TextBox
    Friend WithEvents s9 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents t9 As System.Windows.Forms.TextBox
    Friend WithEvents s8 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents t8 As System.Windows.Forms.TextBox
    Friend WithEvents s7 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents t7 As System.Windows.Forms.TextBox
    Friend WithEvents s6 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents t6 As System.Windows.Forms.TextBox
    Friend WithEvents s5 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents t5 As System.Windows.Forms.TextBox
    Friend WithEvents s4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents t4 As System.Windows.Forms.TextBox
    Friend WithEvents s3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents t3 As System.Windows.Forms.TextBox
    Friend WithEvents s2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents t2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents s1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents t1 As System.Windows.Forms.TextBox
End Class
