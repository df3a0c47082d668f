Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSummer))
        '
        'Txt_62
        '
        Me.Txt_62.TabIndex = 170
        Me.Txt_62.Text = "0"
        '
        'Txt_52
        '
        Me.Txt_52.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_52.Location = New System.Drawing.Point(256, 192)
        Me.Txt_52.Name = "Txt_52"
        Me.Txt_52.Size = New System.Drawing.Size(24, 20)
        Me.Txt_52.TabIndex = 169
        Me.Txt_52.Text = "0"
        '
        'Txt_42
        '
        Me.Txt_42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_42.Location = New System.Drawing.Point(256, 168)
        Me.Txt_42.Name = "Txt_42"
        Me.Txt_42.Size = New System.Drawing.Size(24, 20)
        Me.Txt_42.TabIndex = 168
        Me.Txt_42.Text = "0"
        '
        'Txt_32
        '
        Me.Txt_32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_32.Location = New System.Drawing.Point(256, 144)
        Me.Txt_32.Name = "Txt_32"
        Me.Txt_32.Size = New System.Drawing.Size(24, 20)
        Me.Txt_32.TabIndex = 167
        Me.Txt_32.Text = "0"
        '
        'Txt_22
        '
        Me.Txt_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_22.Location = New System.Drawing.Point(256, 120)
        Me.Txt_22.Name = "Txt_22"
        Me.Txt_22.Size = New System.Drawing.Size(24, 20)
        Me.Txt_22.TabIndex = 166
        Me.Txt_22.Text = "0"
        '
        'Txt_12
        '
        Me.Txt_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_12.Location = New System.Drawing.Point(256, 96)
        Me.Txt_12.Name = "Txt_12"
        Me.Txt_12.Size = New System.Drawing.Size(24, 20)
        Me.Txt_12.TabIndex = 165
        Me.Txt_12.Text = "0"
        '
        'M1
        '
        Me.M1.Location = New System.Drawing.Point(224, 72)
        Me.M1.Name = "M1"
        Me.M1.Size = New System.Drawing.Size(32, 20)
        Me.M1.TabIndex = 164
        Me.M1.Text = "1."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(192, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 20)
        Me.Label7.TabIndex = 163
        Me.Label7.Text = "เดือน"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(160, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 20)
        Me.Label6.TabIndex = 162
        Me.Label6.Text = "ถึง"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 24)
        Me.Label5.TabIndex = 161
        Me.Label5.Text = "อายุครบ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(200, 288)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 160
        Me.Label4.Text = "="
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt_91
        '
        Me.Txt_91.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_91.Location = New System.Drawing.Point(224, 288)
        Me.Txt_91.Name = "Txt_91"
        Me.Txt_91.Size = New System.Drawing.Size(24, 20)
        Me.Txt_91.TabIndex = 159
        Me.Txt_91.Text = "0"
        '
        'txt_CutOT9_D2
        '
        Me.txt_CutOT9_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_D2.Location = New System.Drawing.Point(152, 288)
        Me.txt_CutOT9_D2.Name = "txt_CutOT9_D2"
        Me.txt_CutOT9_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT9_D2.TabIndex = 158
        Me.txt_CutOT9_D2.Text = "0"
        '
        'txt_CutOT9_D1
        '
        Me.txt_CutOT9_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT9_D1.Location = New System.Drawing.Point(72, 288)
        Me.txt_CutOT9_D1.Name = "txt_CutOT9_D1"
        Me.txt_CutOT9_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT9_D1.TabIndex = 157
        Me.txt_CutOT9_D1.Text = "0"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label106.Location = New System.Drawing.Point(200, 264)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(16, 16)
        Me.Label106.TabIndex = 156
        Me.Label106.Text = "="
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label107.Location = New System.Drawing.Point(200, 240)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(16, 16)
        Me.Label107.TabIndex = 155
        Me.Label107.Text = "="
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label108.Location = New System.Drawing.Point(200, 216)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(16, 16)
        Me.Label108.TabIndex = 154
        Me.Label108.Text = "="
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label109.Location = New System.Drawing.Point(200, 192)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(16, 16)
        Me.Label109.TabIndex = 153
        Me.Label109.Text = "="
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label110.Location = New System.Drawing.Point(200, 168)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(16, 16)
        Me.Label110.TabIndex = 152
        Me.Label110.Text = "="
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label111.Location = New System.Drawing.Point(200, 144)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(16, 16)
        Me.Label111.TabIndex = 151
        Me.Label111.Text = "="
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label112.Location = New System.Drawing.Point(200, 120)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(16, 16)
        Me.Label112.TabIndex = 150
        Me.Label112.Text = "="
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label113.Location = New System.Drawing.Point(200, 96)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(16, 16)
        Me.Label113.TabIndex = 149
        Me.Label113.Text = "="
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt_81
        '
        Me.Txt_81.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_81.Location = New System.Drawing.Point(224, 264)
        Me.Txt_81.Name = "Txt_81"
        Me.Txt_81.Size = New System.Drawing.Size(24, 20)
        Me.Txt_81.TabIndex = 27
        Me.Txt_81.Text = "0"
        '
        'Txt_71
        '
        Me.Txt_71.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_71.Location = New System.Drawing.Point(224, 240)
        Me.Txt_71.Name = "Txt_71"
        Me.Txt_71.Size = New System.Drawing.Size(24, 20)
        Me.Txt_71.TabIndex = 24
        Me.Txt_71.Text = "0"
        '
        'Txt_61
        '
        Me.Txt_61.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_61.Location = New System.Drawing.Point(224, 216)
        Me.Txt_61.Name = "Txt_61"
        Me.Txt_61.Size = New System.Drawing.Size(24, 20)
        Me.Txt_61.TabIndex = 21
        Me.Txt_61.Text = "0"
        '
        'Txt_51
        '
        Me.Txt_51.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_51.Location = New System.Drawing.Point(224, 192)
        Me.Txt_51.Name = "Txt_51"
        Me.Txt_51.Size = New System.Drawing.Size(24, 20)
        Me.Txt_51.TabIndex = 18
        Me.Txt_51.Text = "0"
        '
        'Txt_41
        '
        Me.Txt_41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_41.Location = New System.Drawing.Point(224, 168)
        Me.Txt_41.Name = "Txt_41"
        Me.Txt_41.Size = New System.Drawing.Size(24, 20)
        Me.Txt_41.TabIndex = 15
        Me.Txt_41.Text = "0"
        '
        'Txt_31
        '
        Me.Txt_31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_31.Location = New System.Drawing.Point(224, 144)
        Me.Txt_31.Name = "Txt_31"
        Me.Txt_31.Size = New System.Drawing.Size(24, 20)
        Me.Txt_31.TabIndex = 12
        Me.Txt_31.Text = "0"
        '
        'Txt_21
        '
        Me.Txt_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_21.Location = New System.Drawing.Point(224, 120)
        Me.Txt_21.Name = "Txt_21"
        Me.Txt_21.Size = New System.Drawing.Size(24, 20)
        Me.Txt_21.TabIndex = 9
        Me.Txt_21.Text = "0"
        '
        'Txt_11
        '
        Me.Txt_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_11.Location = New System.Drawing.Point(224, 96)
        Me.Txt_11.Name = "Txt_11"
        Me.Txt_11.Size = New System.Drawing.Size(24, 20)
        Me.Txt_11.TabIndex = 6
        Me.Txt_11.Text = "0"
        '
        'txt_CutOT8_D2
        '
        Me.txt_CutOT8_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D2.Location = New System.Drawing.Point(152, 264)
        Me.txt_CutOT8_D2.Name = "txt_CutOT8_D2"
        Me.txt_CutOT8_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_D2.TabIndex = 26
        Me.txt_CutOT8_D2.Text = "0"
        '
        'txt_CutOT7_D2
        '
        Me.txt_CutOT7_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D2.Location = New System.Drawing.Point(152, 240)
        Me.txt_CutOT7_D2.Name = "txt_CutOT7_D2"
        Me.txt_CutOT7_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_D2.TabIndex = 23
        Me.txt_CutOT7_D2.Text = "0"
        '
        'txt_CutOT6_D2
        '
        Me.txt_CutOT6_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D2.Location = New System.Drawing.Point(152, 216)
        Me.txt_CutOT6_D2.Name = "txt_CutOT6_D2"
        Me.txt_CutOT6_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_D2.TabIndex = 20
        Me.txt_CutOT6_D2.Text = "0"
        '
        'txt_CutOT5_D2
        '
        Me.txt_CutOT5_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D2.Location = New System.Drawing.Point(152, 192)
        Me.txt_CutOT5_D2.Name = "txt_CutOT5_D2"
        Me.txt_CutOT5_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_D2.TabIndex = 17
        Me.txt_CutOT5_D2.Text = "0"
        '
        'txt_CutOT4_D2
        '
        Me.txt_CutOT4_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D2.Location = New System.Drawing.Point(152, 168)
        Me.txt_CutOT4_D2.Name = "txt_CutOT4_D2"
        Me.txt_CutOT4_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_D2.TabIndex = 14
        Me.txt_CutOT4_D2.Text = "0"
        '
        'txt_CutOT3_D2
        '
        Me.txt_CutOT3_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D2.Location = New System.Drawing.Point(152, 144)
        Me.txt_CutOT3_D2.Name = "txt_CutOT3_D2"
        Me.txt_CutOT3_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_D2.TabIndex = 11
        Me.txt_CutOT3_D2.Text = "0"
        '
        'txt_CutOT2_D2
        '
        Me.txt_CutOT2_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D2.Location = New System.Drawing.Point(152, 120)
        Me.txt_CutOT2_D2.Name = "txt_CutOT2_D2"
        Me.txt_CutOT2_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_D2.TabIndex = 8
        Me.txt_CutOT2_D2.Text = "0"
        '
        'txt_CutOT1_D2
        '
        Me.txt_CutOT1_D2.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D2.Location = New System.Drawing.Point(152, 96)
        Me.txt_CutOT1_D2.Name = "txt_CutOT1_D2"
        Me.txt_CutOT1_D2.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_D2.TabIndex = 5
        Me.txt_CutOT1_D2.Text = "0"
        '
        'txt_CutOT8_D1
        '
        Me.txt_CutOT8_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT8_D1.Location = New System.Drawing.Point(72, 264)
        Me.txt_CutOT8_D1.Name = "txt_CutOT8_D1"
        Me.txt_CutOT8_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT8_D1.TabIndex = 25
        Me.txt_CutOT8_D1.Text = "0"
        '
        'txt_CutOT7_D1
        '
        Me.txt_CutOT7_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT7_D1.Location = New System.Drawing.Point(72, 240)
        Me.txt_CutOT7_D1.Name = "txt_CutOT7_D1"
        Me.txt_CutOT7_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT7_D1.TabIndex = 22
        Me.txt_CutOT7_D1.Text = "0"
        '
        'txt_CutOT6_D1
        '
        Me.txt_CutOT6_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT6_D1.Location = New System.Drawing.Point(72, 216)
        Me.txt_CutOT6_D1.Name = "txt_CutOT6_D1"
        Me.txt_CutOT6_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT6_D1.TabIndex = 19
        Me.txt_CutOT6_D1.Text = "0"
        '
        'txt_CutOT5_D1
        '
        Me.txt_CutOT5_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT5_D1.Location = New System.Drawing.Point(72, 192)
        Me.txt_CutOT5_D1.Name = "txt_CutOT5_D1"
        Me.txt_CutOT5_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT5_D1.TabIndex = 16
        Me.txt_CutOT5_D1.Text = "0"
        '
        'txt_CutOT4_D1
        '
        Me.txt_CutOT4_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT4_D1.Location = New System.Drawing.Point(72, 168)
        Me.txt_CutOT4_D1.Name = "txt_CutOT4_D1"
        Me.txt_CutOT4_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT4_D1.TabIndex = 13
        Me.txt_CutOT4_D1.Text = "0"
        '
        'txt_CutOT3_D1
        '
        Me.txt_CutOT3_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT3_D1.Location = New System.Drawing.Point(72, 144)
        Me.txt_CutOT3_D1.Name = "txt_CutOT3_D1"
        Me.txt_CutOT3_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT3_D1.TabIndex = 10
        Me.txt_CutOT3_D1.Text = "0"
        '
        'txt_CutOT2_D1
        '
        Me.txt_CutOT2_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT2_D1.Location = New System.Drawing.Point(72, 120)
        Me.txt_CutOT2_D1.Name = "txt_CutOT2_D1"
        Me.txt_CutOT2_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT2_D1.TabIndex = 7
        Me.txt_CutOT2_D1.Text = "0"
        '
        'txt_CutOT1_D1
        '
        Me.txt_CutOT1_D1.BackColor = System.Drawing.Color.White
        Me.txt_CutOT1_D1.Location = New System.Drawing.Point(72, 96)
        Me.txt_CutOT1_D1.Name = "txt_CutOT1_D1"
        Me.txt_CutOT1_D1.Size = New System.Drawing.Size(40, 20)
        Me.txt_CutOT1_D1.TabIndex = 4
        Me.txt_CutOT1_D1.Text = "0"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.XpGradientPanel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(776, 409)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "กำหนดการจ่ายเงินคืน"
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel4.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel4.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel4.Name = "XpGradientPanel4"
        Me.XpGradientPanel4.Size = New System.Drawing.Size(776, 409)
        Me.XpGradientPanel4.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel4.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label80)
        Me.GroupBox5.Controls.Add(Me.Beltalio_3)
        Me.GroupBox5.Controls.Add(Me.Label82)
        Me.GroupBox5.Controls.Add(Me.Label77)
        Me.GroupBox5.Controls.Add(Me.Beltalio_2)
        Me.GroupBox5.Controls.Add(Me.Label78)
        Me.GroupBox5.Controls.Add(Me.Label79)
        Me.GroupBox5.Controls.Add(Me.Beltalio_1)
        Me.GroupBox5.Controls.Add(Me.Label81)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 190)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(392, 107)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "การเพิ่มวันพักร้อน"
        Me.GroupBox5.Visible = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Location = New System.Drawing.Point(167, 76)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(21, 13)
        Me.Label80.TabIndex = 9
        Me.Label80.Text = "วัน"
        '
        'Beltalio_3
        '
        Me.Beltalio_3.Location = New System.Drawing.Point(122, 73)
        Me.Beltalio_3.Name = "Beltalio_3"
        Me.Beltalio_3.Size = New System.Drawing.Size(39, 20)
        Me.Beltalio_3.TabIndex = 8
        Me.Beltalio_3.Text = "30"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Location = New System.Drawing.Point(16, 76)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(64, 13)
        Me.Label82.TabIndex = 7
        Me.Label82.Text = "สูงสุดไม่เกิน"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Location = New System.Drawing.Point(167, 50)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(21, 13)
        Me.Label77.TabIndex = 6
        Me.Label77.Text = "วัน"
        '
        'Beltalio_2
        '
        Me.Beltalio_2.Location = New System.Drawing.Point(122, 47)
        Me.Beltalio_2.Name = "Beltalio_2"
        Me.Beltalio_2.Size = New System.Drawing.Size(39, 20)
        Me.Beltalio_2.TabIndex = 5
        Me.Beltalio_2.Text = "30"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Location = New System.Drawing.Point(16, 50)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(100, 13)
        Me.Label78.TabIndex = 4
        Me.Label78.Text = "เพิ่มวันพักร้อน ปีละ "
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Location = New System.Drawing.Point(139, 25)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(14, 13)
        Me.Label79.TabIndex = 3
        Me.Label79.Text = "ปี"
        '
        'Beltalio_1
        '
        Me.Beltalio_1.Location = New System.Drawing.Point(91, 21)
        Me.Beltalio_1.Name = "Beltalio_1"
        Me.Beltalio_1.Size = New System.Drawing.Size(39, 20)
        Me.Beltalio_1.TabIndex = 2
        Me.Beltalio_1.Text = "30"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Location = New System.Drawing.Point(16, 24)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(63, 13)
        Me.Label81.TabIndex = 0
        Me.Label81.Text = "อายุงานครบ"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txt_MFood)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txt_MD)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txt_DFood)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 168)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "การจ่ายเงินคืน / วัน"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(240, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "บาท   X  วันที่เหลือ"
        '
        'txt_MFood
        '
        Me.txt_MFood.Location = New System.Drawing.Point(176, 48)
        Me.txt_MFood.Name = "txt_MFood"
        Me.txt_MFood.Size = New System.Drawing.Size(56, 20)
        Me.txt_MFood.TabIndex = 5
        Me.txt_MFood.Text = "40"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(88, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "เงินค่าอาหาร"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(240, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(91, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "วัน    X  วันที่เหลือ"
        '
        'txt_MD
        '
        Me.txt_MD.Location = New System.Drawing.Point(176, 24)
        Me.txt_MD.Name = "txt_MD"
        Me.txt_MD.Size = New System.Drawing.Size(56, 20)
        Me.txt_MD.TabIndex = 2
        Me.txt_MD.Text = "30"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(88, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "เงินเดือน หาร "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(16, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "รายเดือน :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(16, 96)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 13)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "รายวัน :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(88, 96)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "เงินอัตราต่อวัน "
        '
        'txt_DFood
        '
        Me.txt_DFood.Location = New System.Drawing.Point(176, 120)
        Me.txt_DFood.Name = "txt_DFood"
        Me.txt_DFood.Size = New System.Drawing.Size(56, 20)
        Me.txt_DFood.TabIndex = 12
        Me.txt_DFood.Text = "40"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(88, 123)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "เงินค่าอาหาร"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(248, 96)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "      X  วันที่เหลือ"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(240, 123)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "บาท   X  วันที่เหลือ"
        '
        'tlbMenubar
        '
        Me.tlbMenubar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13})
        Me.tlbMenubar.ButtonSize = New System.Drawing.Size(36, 49)
        Me.tlbMenubar.DisFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tlbMenubar.DisFontColor = System.Drawing.Color.Red
        Me.tlbMenubar.DropDownArrows = True
        Me.tlbMenubar.EndColor = System.Drawing.Color.LightSkyBlue
        Me.tlbMenubar.FontColor = System.Drawing.Color.Black
        Me.tlbMenubar.Form = Nothing
        Me.tlbMenubar.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.tlbMenubar.ImageList = Me.ImageList1
        Me.tlbMenubar.Location = New System.Drawing.Point(0, 0)
        Me.tlbMenubar.Name = "tlbMenubar"
        Me.tlbMenubar.OverBorderColor = System.Drawing.Color.RosyBrown
        Me.tlbMenubar.OverBorderCurve = CType(15, Byte)
        Me.tlbMenubar.OverBorderSize = CType(1, Byte)
        Me.tlbMenubar.OverEndColor = System.Drawing.Color.DarkGreen
        Me.tlbMenubar.OverFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tlbMenubar.OverFontColor = System.Drawing.Color.Red
        Me.tlbMenubar.OverGradient = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.tlbMenubar.OverStartColor = System.Drawing.Color.White
        Me.tlbMenubar.SepEndColor = System.Drawing.Color.DarkBlue
        Me.tlbMenubar.SepSize = CType(3, Byte)
        Me.tlbMenubar.SepStartColor = System.Drawing.Color.White
        Me.tlbMenubar.ShowToolTips = True
        Me.tlbMenubar.Size = New System.Drawing.Size(784, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 35
        Me.tlbMenubar.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "1"
        Me.ToolBarButton1.Text = " เพิ่ม"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "2"
        Me.ToolBarButton2.Text = "แก้ไข"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Tag = "3"
        Me.ToolBarButton3.Text = "   ลบ"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Tag = "4"
        Me.ToolBarButton4.Text = "บันทึก"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Tag = "5"
        Me.ToolBarButton5.Text = "ยกเลิก"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 5
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Tag = "6"
        Me.ToolBarButton6.Text = "  แรก"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 6
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Tag = "7"
        Me.ToolBarButton7.Text = "  ก่อน"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 7
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Tag = "8"
        Me.ToolBarButton8.Text = " ต่อไป"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 8
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Tag = "9"
        Me.ToolBarButton9.Text = "สุดท้าย"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 9
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Tag = "10"
        Me.ToolBarButton10.Text = " ค้นหา"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Tag = "11"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Tag = "12"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.ImageIndex = 12
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Tag = "13"
        Me.ToolBarButton13.Text = "   ออก"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 488)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(784, 24)
        Me.StatusBar1.TabIndex = 34
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel1.Width = 150
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Icon = CType(resources.GetObject("StatusBarPanel4.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel4.Width = 30
        '
        'StatusBarPanel5
        '
        Me.StatusBarPanel5.Name = "StatusBarPanel5"
        Me.StatusBarPanel5.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel5.Width = 50
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel3.Width = 300
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "")
        Me.img.Images.SetKeyName(1, "")
        Me.img.Images.SetKeyName(2, "")
        Me.img.Images.SetKeyName(3, "")
        Me.img.Images.SetKeyName(4, "")
        Me.img.Images.SetKeyName(5, "")
        '
        'ImgView
        '
        Me.ImgView.ImageStream = CType(resources.GetObject("ImgView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgView.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgView.Images.SetKeyName(0, "")
        Me.ImgView.Images.SetKeyName(1, "")
        Me.ImgView.Images.SetKeyName(2, "")
        Me.ImgView.Images.SetKeyName(3, "")
        Me.ImgView.Images.SetKeyName(4, "")
        Me.ImgView.Images.SetKeyName(5, "")
        '
        'FrmSummer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmSummer"
        Me.Text = "FrmSummer"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.XpGradientPanel2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.xgp1.ResumeLayout(False)
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel3.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.XpGradientPanel4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
