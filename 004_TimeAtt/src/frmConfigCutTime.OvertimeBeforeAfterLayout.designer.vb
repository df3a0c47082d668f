Partial Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        '
        'CTE32
        '
        Me.CTE32.Location = New System.Drawing.Point(46, 43)
        Me.CTE32.Name = "CTE32"
        Me.CTE32.Size = New System.Drawing.Size(32, 20)
        Me.CTE32.TabIndex = 7
        Me.CTE32.Text = "0"
        '
        'CTE31
        '
        Me.CTE31.BackColor = System.Drawing.Color.White
        Me.CTE31.Location = New System.Drawing.Point(46, 19)
        Me.CTE31.Name = "CTE31"
        Me.CTE31.Size = New System.Drawing.Size(32, 20)
        Me.CTE31.TabIndex = 4
        Me.CTE31.Text = "0"
        '
        'CTS35
        '
        Me.CTS35.BackColor = System.Drawing.Color.White
        Me.CTS35.Location = New System.Drawing.Point(6, 115)
        Me.CTS35.Name = "CTS35"
        Me.CTS35.Size = New System.Drawing.Size(32, 20)
        Me.CTS35.TabIndex = 15
        Me.CTS35.Text = "0"
        '
        'CTS34
        '
        Me.CTS34.BackColor = System.Drawing.Color.White
        Me.CTS34.Location = New System.Drawing.Point(6, 91)
        Me.CTS34.Name = "CTS34"
        Me.CTS34.Size = New System.Drawing.Size(32, 20)
        Me.CTS34.TabIndex = 12
        Me.CTS34.Text = "0"
        '
        'CTS33
        '
        Me.CTS33.BackColor = System.Drawing.Color.White
        Me.CTS33.Location = New System.Drawing.Point(6, 67)
        Me.CTS33.Name = "CTS33"
        Me.CTS33.Size = New System.Drawing.Size(32, 20)
        Me.CTS33.TabIndex = 9
        Me.CTS33.Text = "0"
        '
        'CTS32
        '
        Me.CTS32.BackColor = System.Drawing.Color.White
        Me.CTS32.Location = New System.Drawing.Point(6, 43)
        Me.CTS32.Name = "CTS32"
        Me.CTS32.Size = New System.Drawing.Size(32, 20)
        Me.CTS32.TabIndex = 6
        Me.CTS32.Text = "0"
        '
        'CTS31
        '
        Me.CTS31.BackColor = System.Drawing.Color.White
        Me.CTS31.Location = New System.Drawing.Point(6, 19)
        Me.CTS31.Name = "CTS31"
        Me.CTS31.Size = New System.Drawing.Size(32, 20)
        Me.CTS31.TabIndex = 3
        Me.CTS31.Text = "0"
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox17.Controls.Add(Me.Label160)
        Me.GroupBox17.Controls.Add(Me.Label161)
        Me.GroupBox17.Controls.Add(Me.Label162)
        Me.GroupBox17.Controls.Add(Me.Label163)
        Me.GroupBox17.Controls.Add(Me.Label164)
        Me.GroupBox17.Controls.Add(Me.CTB25)
        Me.GroupBox17.Controls.Add(Me.CTB24)
        Me.GroupBox17.Controls.Add(Me.CTB23)
        Me.GroupBox17.Controls.Add(Me.CTB22)
        Me.GroupBox17.Controls.Add(Me.CTB21)
        Me.GroupBox17.Controls.Add(Me.CTE25)
        Me.GroupBox17.Controls.Add(Me.CTE24)
        Me.GroupBox17.Controls.Add(Me.CTE23)
        Me.GroupBox17.Controls.Add(Me.CTE22)
        Me.GroupBox17.Controls.Add(Me.CTE21)
        Me.GroupBox17.Controls.Add(Me.CTS25)
        Me.GroupBox17.Controls.Add(Me.CTS24)
        Me.GroupBox17.Controls.Add(Me.CTS23)
        Me.GroupBox17.Controls.Add(Me.CTS22)
        Me.GroupBox17.Controls.Add(Me.CTS21)
        Me.GroupBox17.Enabled = False
        Me.GroupBox17.Location = New System.Drawing.Point(163, 229)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(152, 148)
        Me.GroupBox17.TabIndex = 17
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "เงินพิเศษ 2"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label160.Location = New System.Drawing.Point(86, 115)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(16, 16)
        Me.Label160.TabIndex = 75
        Me.Label160.Text = "="
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label161.Location = New System.Drawing.Point(86, 91)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(16, 16)
        Me.Label161.TabIndex = 74
        Me.Label161.Text = "="
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label162.Location = New System.Drawing.Point(86, 67)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(16, 16)
        Me.Label162.TabIndex = 73
        Me.Label162.Text = "="
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label163.Location = New System.Drawing.Point(86, 43)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(16, 16)
        Me.Label163.TabIndex = 72
        Me.Label163.Text = "="
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label164.Location = New System.Drawing.Point(86, 19)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(16, 16)
        Me.Label164.TabIndex = 71
        Me.Label164.Text = "="
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CTB25
        '
        Me.CTB25.BackColor = System.Drawing.Color.White
        Me.CTB25.Location = New System.Drawing.Point(110, 115)
        Me.CTB25.Name = "CTB25"
        Me.CTB25.Size = New System.Drawing.Size(32, 20)
        Me.CTB25.TabIndex = 17
        Me.CTB25.Text = "0"
        '
        'CTB24
        '
        Me.CTB24.BackColor = System.Drawing.Color.White
        Me.CTB24.Location = New System.Drawing.Point(110, 91)
        Me.CTB24.Name = "CTB24"
        Me.CTB24.Size = New System.Drawing.Size(32, 20)
        Me.CTB24.TabIndex = 14
        Me.CTB24.Text = "0"
        '
        'CTB23
        '
        Me.CTB23.BackColor = System.Drawing.Color.White
        Me.CTB23.Location = New System.Drawing.Point(110, 67)
        Me.CTB23.Name = "CTB23"
        Me.CTB23.Size = New System.Drawing.Size(32, 20)
        Me.CTB23.TabIndex = 11
        Me.CTB23.Text = "0"
        '
        'CTB22
        '
        Me.CTB22.BackColor = System.Drawing.Color.White
        Me.CTB22.Location = New System.Drawing.Point(110, 43)
        Me.CTB22.Name = "CTB22"
        Me.CTB22.Size = New System.Drawing.Size(32, 20)
        Me.CTB22.TabIndex = 8
        Me.CTB22.Text = "0"
        '
        'CTB21
        '
        Me.CTB21.BackColor = System.Drawing.Color.White
        Me.CTB21.Location = New System.Drawing.Point(110, 19)
        Me.CTB21.Name = "CTB21"
        Me.CTB21.Size = New System.Drawing.Size(32, 20)
        Me.CTB21.TabIndex = 5
        Me.CTB21.Text = "0"
        '
        'CTE25
        '
        Me.CTE25.BackColor = System.Drawing.Color.White
        Me.CTE25.Location = New System.Drawing.Point(46, 115)
        Me.CTE25.Name = "CTE25"
        Me.CTE25.Size = New System.Drawing.Size(32, 20)
        Me.CTE25.TabIndex = 16
        Me.CTE25.Text = "0"
        '
        'CTE24
        '
        Me.CTE24.BackColor = System.Drawing.Color.White
        Me.CTE24.Location = New System.Drawing.Point(46, 91)
        Me.CTE24.Name = "CTE24"
        Me.CTE24.Size = New System.Drawing.Size(32, 20)
        Me.CTE24.TabIndex = 13
        Me.CTE24.Text = "0"
        '
        'CTE23
        '
        Me.CTE23.BackColor = System.Drawing.Color.White
        Me.CTE23.Location = New System.Drawing.Point(46, 67)
        Me.CTE23.Name = "CTE23"
        Me.CTE23.Size = New System.Drawing.Size(32, 20)
        Me.CTE23.TabIndex = 10
        Me.CTE23.Text = "0"
        '
        'CTE22
        '
        Me.CTE22.BackColor = System.Drawing.Color.White
        Me.CTE22.Location = New System.Drawing.Point(46, 43)
        Me.CTE22.Name = "CTE22"
        Me.CTE22.Size = New System.Drawing.Size(32, 20)
        Me.CTE22.TabIndex = 7
        Me.CTE22.Text = "0"
        '
        'CTE21
        '
        Me.CTE21.BackColor = System.Drawing.Color.White
        Me.CTE21.Location = New System.Drawing.Point(46, 19)
        Me.CTE21.Name = "CTE21"
        Me.CTE21.Size = New System.Drawing.Size(32, 20)
        Me.CTE21.TabIndex = 4
        Me.CTE21.Text = "0"
        '
        'CTS25
        '
        Me.CTS25.BackColor = System.Drawing.Color.White
        Me.CTS25.Location = New System.Drawing.Point(6, 115)
        Me.CTS25.Name = "CTS25"
        Me.CTS25.Size = New System.Drawing.Size(32, 20)
        Me.CTS25.TabIndex = 15
        Me.CTS25.Text = "0"
        '
        'CTS24
        '
        Me.CTS24.BackColor = System.Drawing.Color.White
        Me.CTS24.Location = New System.Drawing.Point(6, 91)
        Me.CTS24.Name = "CTS24"
        Me.CTS24.Size = New System.Drawing.Size(32, 20)
        Me.CTS24.TabIndex = 12
        Me.CTS24.Text = "0"
        '
        'CTS23
        '
        Me.CTS23.BackColor = System.Drawing.Color.White
        Me.CTS23.Location = New System.Drawing.Point(6, 67)
        Me.CTS23.Name = "CTS23"
        Me.CTS23.Size = New System.Drawing.Size(32, 20)
        Me.CTS23.TabIndex = 9
        Me.CTS23.Text = "0"
        '
        'CTS22
        '
        Me.CTS22.BackColor = System.Drawing.Color.White
        Me.CTS22.Location = New System.Drawing.Point(6, 43)
        Me.CTS22.Name = "CTS22"
        Me.CTS22.Size = New System.Drawing.Size(32, 20)
        Me.CTS22.TabIndex = 6
        Me.CTS22.Text = "0"
        '
        'CTS21
        '
        Me.CTS21.BackColor = System.Drawing.Color.White
        Me.CTS21.Location = New System.Drawing.Point(6, 19)
        Me.CTS21.Name = "CTS21"
        Me.CTS21.Size = New System.Drawing.Size(32, 20)
        Me.CTS21.TabIndex = 3
        Me.CTS21.Text = "0"
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox16.Controls.Add(Me.Label171)
        Me.GroupBox16.Controls.Add(Me.Label172)
        Me.GroupBox16.Controls.Add(Me.Label173)
        Me.GroupBox16.Controls.Add(Me.Label174)
        Me.GroupBox16.Controls.Add(Me.Label175)
        Me.GroupBox16.Controls.Add(Me.CTB15)
        Me.GroupBox16.Controls.Add(Me.CTB14)
        Me.GroupBox16.Controls.Add(Me.CTB13)
        Me.GroupBox16.Controls.Add(Me.CTB12)
        Me.GroupBox16.Controls.Add(Me.CTB11)
        Me.GroupBox16.Controls.Add(Me.CTE15)
        Me.GroupBox16.Controls.Add(Me.CTE14)
        Me.GroupBox16.Controls.Add(Me.CTE13)
        Me.GroupBox16.Controls.Add(Me.CTE12)
        Me.GroupBox16.Controls.Add(Me.CTE11)
        Me.GroupBox16.Controls.Add(Me.CTS15)
        Me.GroupBox16.Controls.Add(Me.CTS14)
        Me.GroupBox16.Controls.Add(Me.CTS13)
        Me.GroupBox16.Controls.Add(Me.CTS12)
        Me.GroupBox16.Controls.Add(Me.CTS11)
        Me.GroupBox16.Enabled = False
        Me.GroupBox16.Location = New System.Drawing.Point(5, 229)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(152, 148)
        Me.GroupBox16.TabIndex = 16
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "เงินพิเศษ 1"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label171.Location = New System.Drawing.Point(86, 115)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(16, 16)
        Me.Label171.TabIndex = 75
        Me.Label171.Text = "="
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label172.Location = New System.Drawing.Point(86, 91)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(16, 16)
        Me.Label172.TabIndex = 74
        Me.Label172.Text = "="
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label173.Location = New System.Drawing.Point(86, 67)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(16, 16)
        Me.Label173.TabIndex = 73
        Me.Label173.Text = "="
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label174.Location = New System.Drawing.Point(86, 43)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(16, 16)
        Me.Label174.TabIndex = 72
        Me.Label174.Text = "="
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label175.Location = New System.Drawing.Point(86, 19)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(16, 16)
        Me.Label175.TabIndex = 71
        Me.Label175.Text = "="
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CTB15
        '
        Me.CTB15.BackColor = System.Drawing.Color.White
        Me.CTB15.Location = New System.Drawing.Point(110, 115)
        Me.CTB15.Name = "CTB15"
        Me.CTB15.Size = New System.Drawing.Size(32, 20)
        Me.CTB15.TabIndex = 17
        Me.CTB15.Text = "0"
        '
        'CTB14
        '
        Me.CTB14.BackColor = System.Drawing.Color.White
        Me.CTB14.Location = New System.Drawing.Point(110, 91)
        Me.CTB14.Name = "CTB14"
        Me.CTB14.Size = New System.Drawing.Size(32, 20)
        Me.CTB14.TabIndex = 14
        Me.CTB14.Text = "0"
        '
        'CTB13
        '
        Me.CTB13.BackColor = System.Drawing.Color.White
        Me.CTB13.Location = New System.Drawing.Point(110, 67)
        Me.CTB13.Name = "CTB13"
        Me.CTB13.Size = New System.Drawing.Size(32, 20)
        Me.CTB13.TabIndex = 11
        Me.CTB13.Text = "0"
        '
        'CTB12
        '
        Me.CTB12.BackColor = System.Drawing.Color.White
        Me.CTB12.Location = New System.Drawing.Point(110, 43)
        Me.CTB12.Name = "CTB12"
        Me.CTB12.Size = New System.Drawing.Size(32, 20)
        Me.CTB12.TabIndex = 8
        Me.CTB12.Text = "0"
        '
        'CTB11
        '
        Me.CTB11.BackColor = System.Drawing.Color.White
        Me.CTB11.Location = New System.Drawing.Point(110, 19)
        Me.CTB11.Name = "CTB11"
        Me.CTB11.Size = New System.Drawing.Size(32, 20)
        Me.CTB11.TabIndex = 5
        Me.CTB11.Text = "0"
        '
        'CTE15
        '
        Me.CTE15.BackColor = System.Drawing.Color.White
        Me.CTE15.Location = New System.Drawing.Point(46, 115)
        Me.CTE15.Name = "CTE15"
        Me.CTE15.Size = New System.Drawing.Size(32, 20)
        Me.CTE15.TabIndex = 16
        Me.CTE15.Text = "0"
        '
        'CTE14
        '
        Me.CTE14.BackColor = System.Drawing.Color.White
        Me.CTE14.Location = New System.Drawing.Point(46, 91)
        Me.CTE14.Name = "CTE14"
        Me.CTE14.Size = New System.Drawing.Size(32, 20)
        Me.CTE14.TabIndex = 13
        Me.CTE14.Text = "0"
        '
        'CTE13
        '
        Me.CTE13.BackColor = System.Drawing.Color.White
        Me.CTE13.Location = New System.Drawing.Point(46, 67)
        Me.CTE13.Name = "CTE13"
        Me.CTE13.Size = New System.Drawing.Size(32, 20)
        Me.CTE13.TabIndex = 10
        Me.CTE13.Text = "0"
        '
        'CTE12
        '
        Me.CTE12.BackColor = System.Drawing.Color.White
        Me.CTE12.Location = New System.Drawing.Point(46, 43)
        Me.CTE12.Name = "CTE12"
        Me.CTE12.Size = New System.Drawing.Size(32, 20)
        Me.CTE12.TabIndex = 7
        Me.CTE12.Text = "0"
        '
        'CTE11
        '
        Me.CTE11.BackColor = System.Drawing.Color.White
        Me.CTE11.Location = New System.Drawing.Point(46, 19)
        Me.CTE11.Name = "CTE11"
        Me.CTE11.Size = New System.Drawing.Size(32, 20)
        Me.CTE11.TabIndex = 4
        Me.CTE11.Text = "0"
        '
        'CTS15
        '
        Me.CTS15.BackColor = System.Drawing.Color.White
        Me.CTS15.Location = New System.Drawing.Point(6, 115)
        Me.CTS15.Name = "CTS15"
        Me.CTS15.Size = New System.Drawing.Size(32, 20)
        Me.CTS15.TabIndex = 15
        Me.CTS15.Text = "0"
        '
        'CTS14
        '
        Me.CTS14.BackColor = System.Drawing.Color.White
        Me.CTS14.Location = New System.Drawing.Point(6, 91)
        Me.CTS14.Name = "CTS14"
        Me.CTS14.Size = New System.Drawing.Size(32, 20)
        Me.CTS14.TabIndex = 12
        Me.CTS14.Text = "0"
        '
        'CTS13
        '
        Me.CTS13.BackColor = System.Drawing.Color.White
        Me.CTS13.Location = New System.Drawing.Point(6, 67)
        Me.CTS13.Name = "CTS13"
        Me.CTS13.Size = New System.Drawing.Size(32, 20)
        Me.CTS13.TabIndex = 9
        Me.CTS13.Text = "0"
        '
        'CTS12
        '
        Me.CTS12.BackColor = System.Drawing.Color.White
        Me.CTS12.Location = New System.Drawing.Point(6, 43)
        Me.CTS12.Name = "CTS12"
        Me.CTS12.Size = New System.Drawing.Size(32, 20)
        Me.CTS12.TabIndex = 6
        Me.CTS12.Text = "0"
        '
        'CTS11
        '
        Me.CTS11.BackColor = System.Drawing.Color.White
        Me.CTS11.Location = New System.Drawing.Point(6, 19)
        Me.CTS11.Name = "CTS11"
        Me.CTS11.Size = New System.Drawing.Size(32, 20)
        Me.CTS11.TabIndex = 3
        Me.CTS11.Text = "0"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.XpGradientPanel6)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(872, 433)
        Me.TabPage5.TabIndex = 6
        Me.TabPage5.Text = "โอทีต่อวันเฉพาะ(ก่อน/หลัง) "
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'XpGradientPanel6
        '
        Me.XpGradientPanel6.Controls.Add(Me.GroupBox24)
        Me.XpGradientPanel6.Controls.Add(Me.GroupBox25)
        Me.XpGradientPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel6.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel6.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel6.Name = "XpGradientPanel6"
        Me.XpGradientPanel6.Size = New System.Drawing.Size(866, 427)
        Me.XpGradientPanel6.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel6.TabIndex = 10
        '
        'GroupBox24
        '
        Me.GroupBox24.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox24.Controls.Add(Me.Label202)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB12_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB12_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB12_1)
        Me.GroupBox24.Controls.Add(Me.Label203)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB11_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB11_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB11_1)
        Me.GroupBox24.Controls.Add(Me.Label204)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB10_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB10_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB10_1)
        Me.GroupBox24.Controls.Add(Me.Label205)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB9_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB9_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB9_1)
        Me.GroupBox24.Controls.Add(Me.Label206)
        Me.GroupBox24.Controls.Add(Me.Label207)
        Me.GroupBox24.Controls.Add(Me.Label208)
        Me.GroupBox24.Controls.Add(Me.Label209)
        Me.GroupBox24.Controls.Add(Me.Label210)
        Me.GroupBox24.Controls.Add(Me.Label211)
        Me.GroupBox24.Controls.Add(Me.Label212)
        Me.GroupBox24.Controls.Add(Me.Label213)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB8_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB7_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB6_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB5_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB4_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB3_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB2_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB1_3)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB8_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB7_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB6_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB5_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB4_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB3_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB2_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB1_2)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB8_1)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB7_1)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB6_1)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB5_1)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB4_1)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB3_1)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB2_1)
        Me.GroupBox24.Controls.Add(Me.TxtCUTOTB1_1)
        Me.GroupBox24.Location = New System.Drawing.Point(242, 16)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(211, 320)
        Me.GroupBox24.TabIndex = 2
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "ปัดเศษเวลาโอที / หลัง"
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label202.Location = New System.Drawing.Point(123, 283)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(16, 16)
        Me.Label202.TabIndex = 172
        Me.Label202.Text = "="
        Me.Label202.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtCUTOTB12_3
        '
        Me.TxtCUTOTB12_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB12_3.Location = New System.Drawing.Point(147, 283)
        Me.TxtCUTOTB12_3.Name = "TxtCUTOTB12_3"
        Me.TxtCUTOTB12_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB12_3.TabIndex = 171
        Me.TxtCUTOTB12_3.Text = "0"
        '
        'TxtCUTOTB12_2
        '
        Me.TxtCUTOTB12_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB12_2.Location = New System.Drawing.Point(75, 283)
        Me.TxtCUTOTB12_2.Name = "TxtCUTOTB12_2"
        Me.TxtCUTOTB12_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB12_2.TabIndex = 170
        Me.TxtCUTOTB12_2.Text = "0"
        '
        'TxtCUTOTB12_1
        '
        Me.TxtCUTOTB12_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB12_1.Location = New System.Drawing.Point(19, 283)
        Me.TxtCUTOTB12_1.Name = "TxtCUTOTB12_1"
        Me.TxtCUTOTB12_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB12_1.TabIndex = 169
        Me.TxtCUTOTB12_1.Text = "0"
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label203.Location = New System.Drawing.Point(123, 259)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(16, 16)
        Me.Label203.TabIndex = 168
        Me.Label203.Text = "="
        Me.Label203.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtCUTOTB11_3
        '
        Me.TxtCUTOTB11_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB11_3.Location = New System.Drawing.Point(147, 259)
        Me.TxtCUTOTB11_3.Name = "TxtCUTOTB11_3"
        Me.TxtCUTOTB11_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB11_3.TabIndex = 167
        Me.TxtCUTOTB11_3.Text = "0"
        '
        'TxtCUTOTB11_2
        '
        Me.TxtCUTOTB11_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB11_2.Location = New System.Drawing.Point(75, 259)
        Me.TxtCUTOTB11_2.Name = "TxtCUTOTB11_2"
        Me.TxtCUTOTB11_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB11_2.TabIndex = 166
        Me.TxtCUTOTB11_2.Text = "0"
        '
        'TxtCUTOTB11_1
        '
        Me.TxtCUTOTB11_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB11_1.Location = New System.Drawing.Point(19, 259)
        Me.TxtCUTOTB11_1.Name = "TxtCUTOTB11_1"
        Me.TxtCUTOTB11_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB11_1.TabIndex = 165
        Me.TxtCUTOTB11_1.Text = "0"
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label204.Location = New System.Drawing.Point(123, 235)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(16, 16)
        Me.Label204.TabIndex = 164
        Me.Label204.Text = "="
        Me.Label204.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtCUTOTB10_3
        '
        Me.TxtCUTOTB10_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB10_3.Location = New System.Drawing.Point(147, 235)
        Me.TxtCUTOTB10_3.Name = "TxtCUTOTB10_3"
        Me.TxtCUTOTB10_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB10_3.TabIndex = 163
        Me.TxtCUTOTB10_3.Text = "0"
        '
        'TxtCUTOTB10_2
        '
        Me.TxtCUTOTB10_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB10_2.Location = New System.Drawing.Point(75, 235)
        Me.TxtCUTOTB10_2.Name = "TxtCUTOTB10_2"
        Me.TxtCUTOTB10_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB10_2.TabIndex = 162
        Me.TxtCUTOTB10_2.Text = "0"
        '
        'TxtCUTOTB10_1
        '
        Me.TxtCUTOTB10_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB10_1.Location = New System.Drawing.Point(19, 235)
        Me.TxtCUTOTB10_1.Name = "TxtCUTOTB10_1"
        Me.TxtCUTOTB10_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB10_1.TabIndex = 161
        Me.TxtCUTOTB10_1.Text = "0"
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label205.Location = New System.Drawing.Point(123, 211)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(16, 16)
        Me.Label205.TabIndex = 160
        Me.Label205.Text = "="
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtCUTOTB9_3
        '
        Me.TxtCUTOTB9_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB9_3.Location = New System.Drawing.Point(147, 211)
        Me.TxtCUTOTB9_3.Name = "TxtCUTOTB9_3"
        Me.TxtCUTOTB9_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB9_3.TabIndex = 159
        Me.TxtCUTOTB9_3.Text = "0"
        '
        'TxtCUTOTB9_2
        '
        Me.TxtCUTOTB9_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB9_2.Location = New System.Drawing.Point(75, 211)
        Me.TxtCUTOTB9_2.Name = "TxtCUTOTB9_2"
        Me.TxtCUTOTB9_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB9_2.TabIndex = 158
        Me.TxtCUTOTB9_2.Text = "0"
        '
        'TxtCUTOTB9_1
        '
        Me.TxtCUTOTB9_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB9_1.Location = New System.Drawing.Point(19, 211)
        Me.TxtCUTOTB9_1.Name = "TxtCUTOTB9_1"
        Me.TxtCUTOTB9_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB9_1.TabIndex = 157
        Me.TxtCUTOTB9_1.Text = "0"
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label206.Location = New System.Drawing.Point(123, 187)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(16, 16)
        Me.Label206.TabIndex = 156
        Me.Label206.Text = "="
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label207.Location = New System.Drawing.Point(123, 163)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(16, 16)
        Me.Label207.TabIndex = 155
        Me.Label207.Text = "="
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label208.Location = New System.Drawing.Point(123, 139)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(16, 16)
        Me.Label208.TabIndex = 154
        Me.Label208.Text = "="
        Me.Label208.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label209.Location = New System.Drawing.Point(123, 115)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(16, 16)
        Me.Label209.TabIndex = 153
        Me.Label209.Text = "="
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label210.Location = New System.Drawing.Point(123, 91)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(16, 16)
        Me.Label210.TabIndex = 152
        Me.Label210.Text = "="
        Me.Label210.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label211.Location = New System.Drawing.Point(123, 67)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(16, 16)
        Me.Label211.TabIndex = 151
        Me.Label211.Text = "="
        Me.Label211.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label212.Location = New System.Drawing.Point(123, 43)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(16, 16)
        Me.Label212.TabIndex = 150
        Me.Label212.Text = "="
        Me.Label212.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label213.Location = New System.Drawing.Point(123, 19)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(16, 16)
        Me.Label213.TabIndex = 149
        Me.Label213.Text = "="
        Me.Label213.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtCUTOTB8_3
        '
        Me.TxtCUTOTB8_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB8_3.Location = New System.Drawing.Point(147, 187)
        Me.TxtCUTOTB8_3.Name = "TxtCUTOTB8_3"
        Me.TxtCUTOTB8_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB8_3.TabIndex = 27
        Me.TxtCUTOTB8_3.Text = "0"
        '
        'TxtCUTOTB7_3
        '
        Me.TxtCUTOTB7_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB7_3.Location = New System.Drawing.Point(147, 163)
        Me.TxtCUTOTB7_3.Name = "TxtCUTOTB7_3"
        Me.TxtCUTOTB7_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB7_3.TabIndex = 24
        Me.TxtCUTOTB7_3.Text = "0"
        '
        'TxtCUTOTB6_3
        '
        Me.TxtCUTOTB6_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB6_3.Location = New System.Drawing.Point(147, 139)
        Me.TxtCUTOTB6_3.Name = "TxtCUTOTB6_3"
        Me.TxtCUTOTB6_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB6_3.TabIndex = 21
        Me.TxtCUTOTB6_3.Text = "0"
        '
        'TxtCUTOTB5_3
        '
        Me.TxtCUTOTB5_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB5_3.Location = New System.Drawing.Point(147, 115)
        Me.TxtCUTOTB5_3.Name = "TxtCUTOTB5_3"
        Me.TxtCUTOTB5_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB5_3.TabIndex = 18
        Me.TxtCUTOTB5_3.Text = "0"
        '
        'TxtCUTOTB4_3
        '
        Me.TxtCUTOTB4_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB4_3.Location = New System.Drawing.Point(147, 91)
        Me.TxtCUTOTB4_3.Name = "TxtCUTOTB4_3"
        Me.TxtCUTOTB4_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB4_3.TabIndex = 15
        Me.TxtCUTOTB4_3.Text = "0"
        '
        'TxtCUTOTB3_3
        '
        Me.TxtCUTOTB3_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB3_3.Location = New System.Drawing.Point(147, 67)
        Me.TxtCUTOTB3_3.Name = "TxtCUTOTB3_3"
        Me.TxtCUTOTB3_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB3_3.TabIndex = 12
        Me.TxtCUTOTB3_3.Text = "0"
        '
        'TxtCUTOTB2_3
        '
        Me.TxtCUTOTB2_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB2_3.Location = New System.Drawing.Point(147, 43)
        Me.TxtCUTOTB2_3.Name = "TxtCUTOTB2_3"
        Me.TxtCUTOTB2_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB2_3.TabIndex = 9
        Me.TxtCUTOTB2_3.Text = "0"
        '
        'TxtCUTOTB1_3
        '
        Me.TxtCUTOTB1_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB1_3.Location = New System.Drawing.Point(147, 19)
        Me.TxtCUTOTB1_3.Name = "TxtCUTOTB1_3"
        Me.TxtCUTOTB1_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB1_3.TabIndex = 6
        Me.TxtCUTOTB1_3.Text = "0"
        '
        'TxtCUTOTB8_2
        '
        Me.TxtCUTOTB8_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB8_2.Location = New System.Drawing.Point(75, 187)
        Me.TxtCUTOTB8_2.Name = "TxtCUTOTB8_2"
        Me.TxtCUTOTB8_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB8_2.TabIndex = 26
        Me.TxtCUTOTB8_2.Text = "0"
        '
        'TxtCUTOTB7_2
        '
        Me.TxtCUTOTB7_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB7_2.Location = New System.Drawing.Point(75, 163)
        Me.TxtCUTOTB7_2.Name = "TxtCUTOTB7_2"
        Me.TxtCUTOTB7_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB7_2.TabIndex = 23
        Me.TxtCUTOTB7_2.Text = "0"
        '
        'TxtCUTOTB6_2
        '
        Me.TxtCUTOTB6_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB6_2.Location = New System.Drawing.Point(75, 139)
        Me.TxtCUTOTB6_2.Name = "TxtCUTOTB6_2"
        Me.TxtCUTOTB6_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB6_2.TabIndex = 20
        Me.TxtCUTOTB6_2.Text = "0"
        '
        'TxtCUTOTB5_2
        '
        Me.TxtCUTOTB5_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB5_2.Location = New System.Drawing.Point(75, 115)
        Me.TxtCUTOTB5_2.Name = "TxtCUTOTB5_2"
        Me.TxtCUTOTB5_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB5_2.TabIndex = 17
        Me.TxtCUTOTB5_2.Text = "0"
        '
        'TxtCUTOTB4_2
        '
        Me.TxtCUTOTB4_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB4_2.Location = New System.Drawing.Point(75, 91)
        Me.TxtCUTOTB4_2.Name = "TxtCUTOTB4_2"
        Me.TxtCUTOTB4_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB4_2.TabIndex = 14
        Me.TxtCUTOTB4_2.Text = "0"
        '
        'TxtCUTOTB3_2
        '
        Me.TxtCUTOTB3_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB3_2.Location = New System.Drawing.Point(75, 67)
        Me.TxtCUTOTB3_2.Name = "TxtCUTOTB3_2"
        Me.TxtCUTOTB3_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB3_2.TabIndex = 11
        Me.TxtCUTOTB3_2.Text = "0"
        '
        'TxtCUTOTB2_2
        '
        Me.TxtCUTOTB2_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB2_2.Location = New System.Drawing.Point(75, 43)
        Me.TxtCUTOTB2_2.Name = "TxtCUTOTB2_2"
        Me.TxtCUTOTB2_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB2_2.TabIndex = 8
        Me.TxtCUTOTB2_2.Text = "0"
        '
        'TxtCUTOTB1_2
        '
        Me.TxtCUTOTB1_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB1_2.Location = New System.Drawing.Point(75, 19)
        Me.TxtCUTOTB1_2.Name = "TxtCUTOTB1_2"
        Me.TxtCUTOTB1_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB1_2.TabIndex = 5
        Me.TxtCUTOTB1_2.Text = "0"
        '
        'TxtCUTOTB8_1
        '
        Me.TxtCUTOTB8_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB8_1.Location = New System.Drawing.Point(19, 187)
        Me.TxtCUTOTB8_1.Name = "TxtCUTOTB8_1"
        Me.TxtCUTOTB8_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB8_1.TabIndex = 25
        Me.TxtCUTOTB8_1.Text = "0"
        '
        'TxtCUTOTB7_1
        '
        Me.TxtCUTOTB7_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB7_1.Location = New System.Drawing.Point(19, 163)
        Me.TxtCUTOTB7_1.Name = "TxtCUTOTB7_1"
        Me.TxtCUTOTB7_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB7_1.TabIndex = 22
        Me.TxtCUTOTB7_1.Text = "0"
        '
        'TxtCUTOTB6_1
        '
        Me.TxtCUTOTB6_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB6_1.Location = New System.Drawing.Point(19, 139)
        Me.TxtCUTOTB6_1.Name = "TxtCUTOTB6_1"
        Me.TxtCUTOTB6_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB6_1.TabIndex = 19
        Me.TxtCUTOTB6_1.Text = "0"
        '
        'TxtCUTOTB5_1
        '
        Me.TxtCUTOTB5_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB5_1.Location = New System.Drawing.Point(19, 115)
        Me.TxtCUTOTB5_1.Name = "TxtCUTOTB5_1"
        Me.TxtCUTOTB5_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB5_1.TabIndex = 16
        Me.TxtCUTOTB5_1.Text = "0"
        '
        'TxtCUTOTB4_1
        '
        Me.TxtCUTOTB4_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB4_1.Location = New System.Drawing.Point(19, 91)
        Me.TxtCUTOTB4_1.Name = "TxtCUTOTB4_1"
        Me.TxtCUTOTB4_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB4_1.TabIndex = 13
        Me.TxtCUTOTB4_1.Text = "0"
        '
        'TxtCUTOTB3_1
        '
        Me.TxtCUTOTB3_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB3_1.Location = New System.Drawing.Point(19, 67)
        Me.TxtCUTOTB3_1.Name = "TxtCUTOTB3_1"
        Me.TxtCUTOTB3_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB3_1.TabIndex = 10
        Me.TxtCUTOTB3_1.Text = "0"
        '
        'TxtCUTOTB2_1
        '
        Me.TxtCUTOTB2_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB2_1.Location = New System.Drawing.Point(19, 43)
        Me.TxtCUTOTB2_1.Name = "TxtCUTOTB2_1"
        Me.TxtCUTOTB2_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB2_1.TabIndex = 7
        Me.TxtCUTOTB2_1.Text = "0"
        '
        'TxtCUTOTB1_1
        '
        Me.TxtCUTOTB1_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTB1_1.Location = New System.Drawing.Point(19, 19)
        Me.TxtCUTOTB1_1.Name = "TxtCUTOTB1_1"
        Me.TxtCUTOTB1_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTB1_1.TabIndex = 4
        Me.TxtCUTOTB1_1.Text = "0"
        '
        'GroupBox25
        '
        Me.GroupBox25.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox25.Controls.Add(Me.Label216)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA12_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA12_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA12_1)
        Me.GroupBox25.Controls.Add(Me.Label217)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA11_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA11_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA11_1)
        Me.GroupBox25.Controls.Add(Me.Label218)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA10_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA10_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA10_1)
        Me.GroupBox25.Controls.Add(Me.Label219)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA9_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA9_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA9_1)
        Me.GroupBox25.Controls.Add(Me.Label220)
        Me.GroupBox25.Controls.Add(Me.Label221)
        Me.GroupBox25.Controls.Add(Me.Label222)
        Me.GroupBox25.Controls.Add(Me.Label223)
        Me.GroupBox25.Controls.Add(Me.Label224)
        Me.GroupBox25.Controls.Add(Me.Label225)
        Me.GroupBox25.Controls.Add(Me.Label226)
        Me.GroupBox25.Controls.Add(Me.Label227)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA8_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA7_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA6_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA5_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA4_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA3_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA2_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA1_3)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA8_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA7_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA6_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA5_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA4_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA3_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA2_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA1_2)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA8_1)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA7_1)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA6_1)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA5_1)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA4_1)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA3_1)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA2_1)
        Me.GroupBox25.Controls.Add(Me.TxtCUTOTA1_1)
        Me.GroupBox25.Location = New System.Drawing.Point(25, 16)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(211, 320)
        Me.GroupBox25.TabIndex = 1
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "ปัดเศษเวลาโอที / ก่อน"
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label216.Location = New System.Drawing.Point(123, 283)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(16, 16)
        Me.Label216.TabIndex = 172
        Me.Label216.Text = "="
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtCUTOTA12_3
        '
        Me.TxtCUTOTA12_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA12_3.Location = New System.Drawing.Point(147, 283)
        Me.TxtCUTOTA12_3.Name = "TxtCUTOTA12_3"
        Me.TxtCUTOTA12_3.Size = New System.Drawing.Size(40, 20)
    End Sub

End Class
