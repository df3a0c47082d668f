<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBeltanixCutoT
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

    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents txt_CutOT8_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT7_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT6_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT5_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT4_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT3_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT2_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT1_D3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT8_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT7_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT6_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT5_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT4_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT3_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT2_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT1_D2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT8_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT7_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT6_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT5_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT4_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT3_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT2_D1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_CutOT1_D1 As System.Windows.Forms.TextBox
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.txt_CutOT4_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT4_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT4_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT3_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT2_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT1_D1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.txt_CutOT8_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT7_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT6_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT5_D3 = New System.Windows.Forms.TextBox
        Me.txt_CutOT8_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT7_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT6_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT5_D2 = New System.Windows.Forms.TextBox
        Me.txt_CutOT8_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT7_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT6_D1 = New System.Windows.Forms.TextBox
        Me.txt_CutOT5_D1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox13.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.Label3)
        Me.GroupBox13.Controls.Add(Me.Label2)
        Me.GroupBox13.Controls.Add(Me.Label1)
        Me.GroupBox13.Controls.Add(Me.Label110)
        Me.GroupBox13.Controls.Add(Me.Label111)
        Me.GroupBox13.Controls.Add(Me.Label112)
        Me.GroupBox13.Controls.Add(Me.Label113)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D3)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D2)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT4_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT3_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT2_D1)
        Me.GroupBox13.Controls.Add(Me.txt_CutOT1_D1)
        Me.GroupBox13.Controls.Add(Me.Label7)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(232, 168)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(160, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 16)
        Me.Label3.TabIndex = 159
        Me.Label3.Text = "นาที"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(88, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 16)
        Me.Label2.TabIndex = 158
        Me.Label2.Text = "นาที"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 16)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "นาที"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label110.Location = New System.Drawing.Point(136, 136)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(13, 18)
        Me.Label110.TabIndex = 152
        Me.Label110.Text = "="
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label111.Location = New System.Drawing.Point(136, 112)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(13, 18)
        Me.Label111.TabIndex = 151
        Me.Label111.Text = "="
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label112.Location = New System.Drawing.Point(136, 88)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(13, 18)
        Me.Label112.TabIndex = 150
        Me.Label112.Text = "="
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label113.Location = New System.Drawing.Point(136, 64)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(13, 18)
        Me.Label113.TabIndex = 149
        Me.Label113.Text = "="
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT4_D3
        '
        Me.txt_CutOT4_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D3.Location = New System.Drawing.Point(160, 136)
        Me.txt_CutOT4_D3.Name = "txt_CutOT4_D3"
        Me.txt_CutOT4_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_D3.TabIndex = 15
        Me.txt_CutOT4_D3.Text = "0"
        '
        'txt_CutOT3_D3
        '
        Me.txt_CutOT3_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D3.Location = New System.Drawing.Point(160, 112)
        Me.txt_CutOT3_D3.Name = "txt_CutOT3_D3"
        Me.txt_CutOT3_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_D3.TabIndex = 12
        Me.txt_CutOT3_D3.Text = "0"
        '
        'txt_CutOT2_D3
        '
        Me.txt_CutOT2_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D3.Location = New System.Drawing.Point(160, 88)
        Me.txt_CutOT2_D3.Name = "txt_CutOT2_D3"
        Me.txt_CutOT2_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_D3.TabIndex = 9
        Me.txt_CutOT2_D3.Text = "0"
        '
        'txt_CutOT1_D3
        '
        Me.txt_CutOT1_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D3.Location = New System.Drawing.Point(160, 64)
        Me.txt_CutOT1_D3.Name = "txt_CutOT1_D3"
        Me.txt_CutOT1_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_D3.TabIndex = 6
        Me.txt_CutOT1_D3.Text = "0"
        '
        'txt_CutOT4_D2
        '
        Me.txt_CutOT4_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D2.Location = New System.Drawing.Point(88, 136)
        Me.txt_CutOT4_D2.Name = "txt_CutOT4_D2"
        Me.txt_CutOT4_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_D2.TabIndex = 14
        Me.txt_CutOT4_D2.Text = "0"
        '
        'txt_CutOT3_D2
        '
        Me.txt_CutOT3_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D2.Location = New System.Drawing.Point(88, 112)
        Me.txt_CutOT3_D2.Name = "txt_CutOT3_D2"
        Me.txt_CutOT3_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_D2.TabIndex = 11
        Me.txt_CutOT3_D2.Text = "0"
        '
        'txt_CutOT2_D2
        '
        Me.txt_CutOT2_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D2.Location = New System.Drawing.Point(88, 88)
        Me.txt_CutOT2_D2.Name = "txt_CutOT2_D2"
        Me.txt_CutOT2_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_D2.TabIndex = 8
        Me.txt_CutOT2_D2.Text = "0"
        '
        'txt_CutOT1_D2
        '
        Me.txt_CutOT1_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D2.Location = New System.Drawing.Point(88, 64)
        Me.txt_CutOT1_D2.Name = "txt_CutOT1_D2"
        Me.txt_CutOT1_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_D2.TabIndex = 5
        Me.txt_CutOT1_D2.Text = "0"
        '
        'txt_CutOT4_D1
        '
        Me.txt_CutOT4_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D1.Location = New System.Drawing.Point(32, 136)
        Me.txt_CutOT4_D1.Name = "txt_CutOT4_D1"
        Me.txt_CutOT4_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_D1.TabIndex = 13
        Me.txt_CutOT4_D1.Text = "0"
        '
        'txt_CutOT3_D1
        '
        Me.txt_CutOT3_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D1.Location = New System.Drawing.Point(32, 112)
        Me.txt_CutOT3_D1.Name = "txt_CutOT3_D1"
        Me.txt_CutOT3_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_D1.TabIndex = 10
        Me.txt_CutOT3_D1.Text = "0"
        '
        'txt_CutOT2_D1
        '
        Me.txt_CutOT2_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D1.Location = New System.Drawing.Point(32, 88)
        Me.txt_CutOT2_D1.Name = "txt_CutOT2_D1"
        Me.txt_CutOT2_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_D1.TabIndex = 7
        Me.txt_CutOT2_D1.Text = "0"
        '
        'txt_CutOT1_D1
        '
        Me.txt_CutOT1_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D1.Location = New System.Drawing.Point(32, 64)
        Me.txt_CutOT1_D1.Name = "txt_CutOT1_D1"
        Me.txt_CutOT1_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_D1.TabIndex = 4
        Me.txt_CutOT1_D1.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.Location = New System.Drawing.Point(32, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 17)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "สาย"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(144, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 16)
        Me.Label4.TabIndex = 162
        Me.Label4.Text = "นาที"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(72, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 16)
        Me.Label5.TabIndex = 161
        Me.Label5.Text = "นาที"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 16)
        Me.Label6.TabIndex = 160
        Me.Label6.Text = "นาที"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label106.Location = New System.Drawing.Point(120, 136)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(13, 18)
        Me.Label106.TabIndex = 156
        Me.Label106.Text = "="
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label107.Location = New System.Drawing.Point(120, 112)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(13, 18)
        Me.Label107.TabIndex = 155
        Me.Label107.Text = "="
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label108.Location = New System.Drawing.Point(120, 88)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(13, 18)
        Me.Label108.TabIndex = 154
        Me.Label108.Text = "="
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label109.Location = New System.Drawing.Point(120, 64)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(13, 18)
        Me.Label109.TabIndex = 153
        Me.Label109.Text = "="
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt_CutOT8_D3
        '
        Me.txt_CutOT8_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D3.Location = New System.Drawing.Point(144, 136)
        Me.txt_CutOT8_D3.Name = "txt_CutOT8_D3"
        Me.txt_CutOT8_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_D3.TabIndex = 27
        Me.txt_CutOT8_D3.Text = "0"
        '
        'txt_CutOT7_D3
        '
        Me.txt_CutOT7_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D3.Location = New System.Drawing.Point(144, 112)
        Me.txt_CutOT7_D3.Name = "txt_CutOT7_D3"
        Me.txt_CutOT7_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_D3.TabIndex = 24
        Me.txt_CutOT7_D3.Text = "0"
        '
        'txt_CutOT6_D3
        '
        Me.txt_CutOT6_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D3.Location = New System.Drawing.Point(144, 88)
        Me.txt_CutOT6_D3.Name = "txt_CutOT6_D3"
        Me.txt_CutOT6_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_D3.TabIndex = 21
        Me.txt_CutOT6_D3.Text = "0"
        '
        'txt_CutOT5_D3
        '
        Me.txt_CutOT5_D3.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D3.Location = New System.Drawing.Point(144, 64)
        Me.txt_CutOT5_D3.Name = "txt_CutOT5_D3"
        Me.txt_CutOT5_D3.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_D3.TabIndex = 18
        Me.txt_CutOT5_D3.Text = "0"
        '
        'txt_CutOT8_D2
        '
        Me.txt_CutOT8_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D2.Location = New System.Drawing.Point(72, 136)
        Me.txt_CutOT8_D2.Name = "txt_CutOT8_D2"
        Me.txt_CutOT8_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_D2.TabIndex = 26
        Me.txt_CutOT8_D2.Text = "0"
        '
        'txt_CutOT7_D2
        '
        Me.txt_CutOT7_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D2.Location = New System.Drawing.Point(72, 112)
        Me.txt_CutOT7_D2.Name = "txt_CutOT7_D2"
        Me.txt_CutOT7_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_D2.TabIndex = 23
        Me.txt_CutOT7_D2.Text = "0"
        '
        'txt_CutOT6_D2
        '
        Me.txt_CutOT6_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D2.Location = New System.Drawing.Point(72, 88)
        Me.txt_CutOT6_D2.Name = "txt_CutOT6_D2"
        Me.txt_CutOT6_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_D2.TabIndex = 20
        Me.txt_CutOT6_D2.Text = "0"
        '
        'txt_CutOT5_D2
        '
        Me.txt_CutOT5_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D2.Location = New System.Drawing.Point(72, 64)
        Me.txt_CutOT5_D2.Name = "txt_CutOT5_D2"
        Me.txt_CutOT5_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_D2.TabIndex = 17
        Me.txt_CutOT5_D2.Text = "0"
        '
        'txt_CutOT8_D1
        '
        Me.txt_CutOT8_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D1.Location = New System.Drawing.Point(16, 136)
        Me.txt_CutOT8_D1.Name = "txt_CutOT8_D1"
        Me.txt_CutOT8_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_D1.TabIndex = 25
        Me.txt_CutOT8_D1.Text = "0"
        '
        'txt_CutOT7_D1
        '
        Me.txt_CutOT7_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D1.Location = New System.Drawing.Point(16, 112)
        Me.txt_CutOT7_D1.Name = "txt_CutOT7_D1"
        Me.txt_CutOT7_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_D1.TabIndex = 22
        Me.txt_CutOT7_D1.Text = "0"
        '
        'txt_CutOT6_D1
        '
        Me.txt_CutOT6_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D1.Location = New System.Drawing.Point(16, 88)
        Me.txt_CutOT6_D1.Name = "txt_CutOT6_D1"
        Me.txt_CutOT6_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_D1.TabIndex = 19
        Me.txt_CutOT6_D1.Text = "0"
        '
        'txt_CutOT5_D1
        '
        Me.txt_CutOT5_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D1.Location = New System.Drawing.Point(16, 64)
        Me.txt_CutOT5_D1.Name = "txt_CutOT5_D1"
        Me.txt_CutOT5_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_D1.TabIndex = 16
        Me.txt_CutOT5_D1.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 17)
        Me.Label8.TabIndex = 158
        Me.Label8.Text = "ออกก่อน"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(464, 238)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txt_CutOT8_D1)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT7_D1)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT8_D3)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT6_D1)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT7_D3)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT5_D1)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT6_D3)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT5_D3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT8_D2)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT7_D2)
        Me.GroupBox1.Controls.Add(Me.Label106)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT6_D2)
        Me.GroupBox1.Controls.Add(Me.Label107)
        Me.GroupBox1.Controls.Add(Me.txt_CutOT5_D2)
        Me.GroupBox1.Controls.Add(Me.Label108)
        Me.GroupBox1.Controls.Add(Me.Label109)
        Me.GroupBox1.Location = New System.Drawing.Point(248, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 168)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(248, 192)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 40)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "บันทึก"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(368, 192)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 40)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "ออก"
        '
        'frmBeltanixCutoT
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(464, 238)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmBeltanixCutoT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การตั้งค่า"
        Me.GroupBox13.ResumeLayout(False)
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
