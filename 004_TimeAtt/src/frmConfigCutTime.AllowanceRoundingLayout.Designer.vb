Partial Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'Label198
        '
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(16, 16)
        Me.Label198.TabIndex = 72
        Me.Label198.Text = "="
        Me.Label198.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label199.Location = New System.Drawing.Point(86, 19)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(16, 16)
        Me.Label199.TabIndex = 71
        Me.Label199.Text = "="
        Me.Label199.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DCB45
        '
        Me.DCB45.BackColor = System.Drawing.Color.White
        Me.DCB45.Location = New System.Drawing.Point(110, 115)
        Me.DCB45.Name = "DCB45"
        Me.DCB45.Size = New System.Drawing.Size(32, 20)
        Me.DCB45.TabIndex = 17
        Me.DCB45.Text = "0"
        '
        'DCB44
        '
        Me.DCB44.BackColor = System.Drawing.Color.White
        Me.DCB44.Location = New System.Drawing.Point(110, 91)
        Me.DCB44.Name = "DCB44"
        Me.DCB44.Size = New System.Drawing.Size(32, 20)
        Me.DCB44.TabIndex = 14
        Me.DCB44.Text = "0"
        '
        'DCB43
        '
        Me.DCB43.BackColor = System.Drawing.Color.White
        Me.DCB43.Location = New System.Drawing.Point(110, 67)
        Me.DCB43.Name = "DCB43"
        Me.DCB43.Size = New System.Drawing.Size(32, 20)
        Me.DCB43.TabIndex = 11
        Me.DCB43.Text = "0"
        '
        'DCB42
        '
        Me.DCB42.BackColor = System.Drawing.Color.White
        Me.DCB42.Location = New System.Drawing.Point(110, 43)
        Me.DCB42.Name = "DCB42"
        Me.DCB42.Size = New System.Drawing.Size(32, 20)
        Me.DCB42.TabIndex = 8
        Me.DCB42.Text = "0"
        '
        'DCB41
        '
        Me.DCB41.BackColor = System.Drawing.Color.White
        Me.DCB41.Location = New System.Drawing.Point(110, 19)
        Me.DCB41.Name = "DCB41"
        Me.DCB41.Size = New System.Drawing.Size(32, 20)
        Me.DCB41.TabIndex = 5
        Me.DCB41.Text = "0"
        '
        'DCE45
        '
        Me.DCE45.BackColor = System.Drawing.Color.White
        Me.DCE45.Location = New System.Drawing.Point(46, 115)
        Me.DCE45.Name = "DCE45"
        Me.DCE45.Size = New System.Drawing.Size(32, 20)
        Me.DCE45.TabIndex = 16
        Me.DCE45.Text = "0"
        '
        'DCE44
        '
        Me.DCE44.BackColor = System.Drawing.Color.White
        Me.DCE44.Location = New System.Drawing.Point(46, 91)
        Me.DCE44.Name = "DCE44"
        Me.DCE44.Size = New System.Drawing.Size(32, 20)
        Me.DCE44.TabIndex = 13
        Me.DCE44.Text = "0"
        '
        'DCE43
        '
        Me.DCE43.BackColor = System.Drawing.Color.White
        Me.DCE43.Location = New System.Drawing.Point(46, 67)
        Me.DCE43.Name = "DCE43"
        Me.DCE43.Size = New System.Drawing.Size(32, 20)
        Me.DCE43.TabIndex = 10
        Me.DCE43.Text = "0"
        '
        'DCE42
        '
        Me.DCE42.BackColor = System.Drawing.Color.White
        Me.DCE42.Location = New System.Drawing.Point(46, 43)
        Me.DCE42.Name = "DCE42"
        Me.DCE42.Size = New System.Drawing.Size(32, 20)
        Me.DCE42.TabIndex = 7
        Me.DCE42.Text = "0"
        '
        'DCE41
        '
        Me.DCE41.BackColor = System.Drawing.Color.White
        Me.DCE41.Location = New System.Drawing.Point(46, 19)
        Me.DCE41.Name = "DCE41"
        Me.DCE41.Size = New System.Drawing.Size(32, 20)
        Me.DCE41.TabIndex = 4
        Me.DCE41.Text = "0"
        '
        'DCT45
        '
        Me.DCT45.BackColor = System.Drawing.Color.White
        Me.DCT45.Location = New System.Drawing.Point(6, 115)
        Me.DCT45.Name = "DCT45"
        Me.DCT45.Size = New System.Drawing.Size(32, 20)
        Me.DCT45.TabIndex = 15
        Me.DCT45.Text = "0"
        '
        'DCT44
        '
        Me.DCT44.BackColor = System.Drawing.Color.White
        Me.DCT44.Location = New System.Drawing.Point(6, 91)
        Me.DCT44.Name = "DCT44"
        Me.DCT44.Size = New System.Drawing.Size(32, 20)
        Me.DCT44.TabIndex = 12
        Me.DCT44.Text = "0"
        '
        'DCT43
        '
        Me.DCT43.BackColor = System.Drawing.Color.White
        Me.DCT43.Location = New System.Drawing.Point(6, 67)
        Me.DCT43.Name = "DCT43"
        Me.DCT43.Size = New System.Drawing.Size(32, 20)
        Me.DCT43.TabIndex = 9
        Me.DCT43.Text = "0"
        '
        'DCT42
        '
        Me.DCT42.BackColor = System.Drawing.Color.White
        Me.DCT42.Location = New System.Drawing.Point(6, 43)
        Me.DCT42.Name = "DCT42"
        Me.DCT42.Size = New System.Drawing.Size(32, 20)
        Me.DCT42.TabIndex = 6
        Me.DCT42.Text = "0"
        '
        'DCT41
        '
        Me.DCT41.BackColor = System.Drawing.Color.White
        Me.DCT41.Location = New System.Drawing.Point(6, 19)
        Me.DCT41.Name = "DCT41"
        Me.DCT41.Size = New System.Drawing.Size(32, 20)
        Me.DCT41.TabIndex = 3
        Me.DCT41.Text = "0"
        '
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox22.Controls.Add(Me.Label190)
        Me.GroupBox22.Controls.Add(Me.Label191)
        Me.GroupBox22.Controls.Add(Me.Label192)
        Me.GroupBox22.Controls.Add(Me.Label193)
        Me.GroupBox22.Controls.Add(Me.Label194)
        Me.GroupBox22.Controls.Add(Me.DCB35)
        Me.GroupBox22.Controls.Add(Me.DCB34)
        Me.GroupBox22.Controls.Add(Me.DCB33)
        Me.GroupBox22.Controls.Add(Me.DCB32)
        Me.GroupBox22.Controls.Add(Me.DCB31)
        Me.GroupBox22.Controls.Add(Me.DCE35)
        Me.GroupBox22.Controls.Add(Me.DCE34)
        Me.GroupBox22.Controls.Add(Me.DCE33)
        Me.GroupBox22.Controls.Add(Me.DCE32)
        Me.GroupBox22.Controls.Add(Me.DCE31)
        Me.GroupBox22.Controls.Add(Me.DCT35)
        Me.GroupBox22.Controls.Add(Me.DCT34)
        Me.GroupBox22.Controls.Add(Me.DCT33)
        Me.GroupBox22.Controls.Add(Me.DCT32)
        Me.GroupBox22.Controls.Add(Me.DCT31)
        Me.GroupBox22.Enabled = False
        Me.GroupBox22.Location = New System.Drawing.Point(321, 37)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(152, 148)
        Me.GroupBox22.TabIndex = 30
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "เงินพิเศษ 3"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label190.Location = New System.Drawing.Point(86, 115)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(16, 16)
        Me.Label190.TabIndex = 75
        Me.Label190.Text = "="
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label191.Location = New System.Drawing.Point(86, 91)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(16, 16)
        Me.Label191.TabIndex = 74
        Me.Label191.Text = "="
        Me.Label191.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label192.Location = New System.Drawing.Point(86, 67)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(16, 16)
        Me.Label192.TabIndex = 73
        Me.Label192.Text = "="
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label193.Location = New System.Drawing.Point(86, 43)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(16, 16)
        Me.Label193.TabIndex = 72
        Me.Label193.Text = "="
        Me.Label193.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label194.Location = New System.Drawing.Point(86, 19)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(16, 16)
        Me.Label194.TabIndex = 71
        Me.Label194.Text = "="
        Me.Label194.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DCB35
        '
        Me.DCB35.BackColor = System.Drawing.Color.White
        Me.DCB35.Location = New System.Drawing.Point(110, 115)
        Me.DCB35.Name = "DCB35"
        Me.DCB35.Size = New System.Drawing.Size(32, 20)
        Me.DCB35.TabIndex = 17
        Me.DCB35.Text = "0"
        '
        'DCB34
        '
        Me.DCB34.BackColor = System.Drawing.Color.White
        Me.DCB34.Location = New System.Drawing.Point(110, 91)
        Me.DCB34.Name = "DCB34"
        Me.DCB34.Size = New System.Drawing.Size(32, 20)
        Me.DCB34.TabIndex = 14
        Me.DCB34.Text = "0"
        '
        'DCB33
        '
        Me.DCB33.BackColor = System.Drawing.Color.White
        Me.DCB33.Location = New System.Drawing.Point(110, 67)
        Me.DCB33.Name = "DCB33"
        Me.DCB33.Size = New System.Drawing.Size(32, 20)
        Me.DCB33.TabIndex = 11
        Me.DCB33.Text = "0"
        '
        'DCB32
        '
        Me.DCB32.BackColor = System.Drawing.Color.White
        Me.DCB32.Location = New System.Drawing.Point(110, 43)
        Me.DCB32.Name = "DCB32"
        Me.DCB32.Size = New System.Drawing.Size(32, 20)
        Me.DCB32.TabIndex = 8
        Me.DCB32.Text = "0"
        '
        'DCB31
        '
        Me.DCB31.BackColor = System.Drawing.Color.White
        Me.DCB31.Location = New System.Drawing.Point(110, 19)
        Me.DCB31.Name = "DCB31"
        Me.DCB31.Size = New System.Drawing.Size(32, 20)
        Me.DCB31.TabIndex = 5
        Me.DCB31.Text = "0"
        '
        'DCE35
        '
        Me.DCE35.BackColor = System.Drawing.Color.White
        Me.DCE35.Location = New System.Drawing.Point(46, 115)
        Me.DCE35.Name = "DCE35"
        Me.DCE35.Size = New System.Drawing.Size(32, 20)
        Me.DCE35.TabIndex = 16
        Me.DCE35.Text = "0"
        '
        'DCE34
        '
        Me.DCE34.BackColor = System.Drawing.Color.White
        Me.DCE34.Location = New System.Drawing.Point(46, 91)
        Me.DCE34.Name = "DCE34"
        Me.DCE34.Size = New System.Drawing.Size(32, 20)
        Me.DCE34.TabIndex = 13
        Me.DCE34.Text = "0"
        '
        'DCE33
        '
        Me.DCE33.BackColor = System.Drawing.Color.White
        Me.DCE33.Location = New System.Drawing.Point(46, 67)
        Me.DCE33.Name = "DCE33"
        Me.DCE33.Size = New System.Drawing.Size(32, 20)
        Me.DCE33.TabIndex = 10
        Me.DCE33.Text = "0"
        '
        'DCE32
        '
        Me.DCE32.BackColor = System.Drawing.Color.White
        Me.DCE32.Location = New System.Drawing.Point(46, 43)
        Me.DCE32.Name = "DCE32"
        Me.DCE32.Size = New System.Drawing.Size(32, 20)
        Me.DCE32.TabIndex = 7
        Me.DCE32.Text = "0"
        '
        'DCE31
        '
        Me.DCE31.BackColor = System.Drawing.Color.White
        Me.DCE31.Location = New System.Drawing.Point(46, 19)
        Me.DCE31.Name = "DCE31"
        Me.DCE31.Size = New System.Drawing.Size(32, 20)
        Me.DCE31.TabIndex = 4
        Me.DCE31.Text = "0"
        '
        'DCT35
        '
        Me.DCT35.BackColor = System.Drawing.Color.White
        Me.DCT35.Location = New System.Drawing.Point(6, 115)
        Me.DCT35.Name = "DCT35"
        Me.DCT35.Size = New System.Drawing.Size(32, 20)
        Me.DCT35.TabIndex = 15
        Me.DCT35.Text = "0"
        '
        'DCT34
        '
        Me.DCT34.BackColor = System.Drawing.Color.White
        Me.DCT34.Location = New System.Drawing.Point(6, 91)
        Me.DCT34.Name = "DCT34"
        Me.DCT34.Size = New System.Drawing.Size(32, 20)
        Me.DCT34.TabIndex = 12
        Me.DCT34.Text = "0"
        '
        'DCT33
        '
        Me.DCT33.BackColor = System.Drawing.Color.White
        Me.DCT33.Location = New System.Drawing.Point(6, 67)
        Me.DCT33.Name = "DCT33"
        Me.DCT33.Size = New System.Drawing.Size(32, 20)
        Me.DCT33.TabIndex = 9
        Me.DCT33.Text = "0"
        '
        'DCT32
        '
        Me.DCT32.BackColor = System.Drawing.Color.White
        Me.DCT32.Location = New System.Drawing.Point(6, 43)
        Me.DCT32.Name = "DCT32"
        Me.DCT32.Size = New System.Drawing.Size(32, 20)
        Me.DCT32.TabIndex = 6
        Me.DCT32.Text = "0"
        '
        'DCT31
        '
        Me.DCT31.BackColor = System.Drawing.Color.White
        Me.DCT31.Location = New System.Drawing.Point(6, 19)
        Me.DCT31.Name = "DCT31"
        Me.DCT31.Size = New System.Drawing.Size(32, 20)
        Me.DCT31.TabIndex = 3
        Me.DCT31.Text = "0"
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox21.Controls.Add(Me.Label185)
        Me.GroupBox21.Controls.Add(Me.Label186)
        Me.GroupBox21.Controls.Add(Me.Label187)
        Me.GroupBox21.Controls.Add(Me.Label188)
        Me.GroupBox21.Controls.Add(Me.Label189)
        Me.GroupBox21.Controls.Add(Me.DCB25)
        Me.GroupBox21.Controls.Add(Me.DCB24)
        Me.GroupBox21.Controls.Add(Me.DCB23)
        Me.GroupBox21.Controls.Add(Me.DCB22)
        Me.GroupBox21.Controls.Add(Me.DCB21)
        Me.GroupBox21.Controls.Add(Me.DCE25)
        Me.GroupBox21.Controls.Add(Me.DCE24)
        Me.GroupBox21.Controls.Add(Me.DCE23)
        Me.GroupBox21.Controls.Add(Me.DCE22)
        Me.GroupBox21.Controls.Add(Me.DCE21)
        Me.GroupBox21.Controls.Add(Me.DCT25)
        Me.GroupBox21.Controls.Add(Me.DCT24)
        Me.GroupBox21.Controls.Add(Me.DCT23)
        Me.GroupBox21.Controls.Add(Me.DCT22)
        Me.GroupBox21.Controls.Add(Me.DCT21)
        Me.GroupBox21.Enabled = False
        Me.GroupBox21.Location = New System.Drawing.Point(163, 37)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(152, 148)
        Me.GroupBox21.TabIndex = 29
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "เงินพิเศษ 2"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label185.Location = New System.Drawing.Point(86, 115)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(16, 16)
        Me.Label185.TabIndex = 75
        Me.Label185.Text = "="
        Me.Label185.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label186.Location = New System.Drawing.Point(86, 91)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(16, 16)
        Me.Label186.TabIndex = 74
        Me.Label186.Text = "="
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label187.Location = New System.Drawing.Point(86, 67)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(16, 16)
        Me.Label187.TabIndex = 73
        Me.Label187.Text = "="
        Me.Label187.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label188.Location = New System.Drawing.Point(86, 43)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(16, 16)
        Me.Label188.TabIndex = 72
        Me.Label188.Text = "="
        Me.Label188.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label189.Location = New System.Drawing.Point(86, 19)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(16, 16)
        Me.Label189.TabIndex = 71
        Me.Label189.Text = "="
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DCB25
        '
        Me.DCB25.BackColor = System.Drawing.Color.White
        Me.DCB25.Location = New System.Drawing.Point(110, 115)
        Me.DCB25.Name = "DCB25"
        Me.DCB25.Size = New System.Drawing.Size(32, 20)
        Me.DCB25.TabIndex = 17
        Me.DCB25.Text = "0"
        '
        'DCB24
        '
        Me.DCB24.BackColor = System.Drawing.Color.White
        Me.DCB24.Location = New System.Drawing.Point(110, 91)
        Me.DCB24.Name = "DCB24"
        Me.DCB24.Size = New System.Drawing.Size(32, 20)
        Me.DCB24.TabIndex = 14
        Me.DCB24.Text = "0"
        '
        'DCB23
        '
        Me.DCB23.BackColor = System.Drawing.Color.White
        Me.DCB23.Location = New System.Drawing.Point(110, 67)
        Me.DCB23.Name = "DCB23"
        Me.DCB23.Size = New System.Drawing.Size(32, 20)
        Me.DCB23.TabIndex = 11
        Me.DCB23.Text = "0"
        '
        'DCB22
        '
        Me.DCB22.BackColor = System.Drawing.Color.White
        Me.DCB22.Location = New System.Drawing.Point(110, 43)
        Me.DCB22.Name = "DCB22"
        Me.DCB22.Size = New System.Drawing.Size(32, 20)
        Me.DCB22.TabIndex = 8
        Me.DCB22.Text = "0"
        '
        'DCB21
        '
        Me.DCB21.BackColor = System.Drawing.Color.White
        Me.DCB21.Location = New System.Drawing.Point(110, 19)
        Me.DCB21.Name = "DCB21"
        Me.DCB21.Size = New System.Drawing.Size(32, 20)
        Me.DCB21.TabIndex = 5
        Me.DCB21.Text = "0"
        '
        'DCE25
        '
        Me.DCE25.BackColor = System.Drawing.Color.White
        Me.DCE25.Location = New System.Drawing.Point(46, 115)
        Me.DCE25.Name = "DCE25"
        Me.DCE25.Size = New System.Drawing.Size(32, 20)
        Me.DCE25.TabIndex = 16
        Me.DCE25.Text = "0"
        '
        'DCE24
        '
        Me.DCE24.BackColor = System.Drawing.Color.White
        Me.DCE24.Location = New System.Drawing.Point(46, 91)
        Me.DCE24.Name = "DCE24"
        Me.DCE24.Size = New System.Drawing.Size(32, 20)
        Me.DCE24.TabIndex = 13
        Me.DCE24.Text = "0"
        '
        'DCE23
        '
        Me.DCE23.BackColor = System.Drawing.Color.White
        Me.DCE23.Location = New System.Drawing.Point(46, 67)
        Me.DCE23.Name = "DCE23"
        Me.DCE23.Size = New System.Drawing.Size(32, 20)
        Me.DCE23.TabIndex = 10
        Me.DCE23.Text = "0"
        '
        'DCE22
        '
        Me.DCE22.BackColor = System.Drawing.Color.White
        Me.DCE22.Location = New System.Drawing.Point(46, 43)
        Me.DCE22.Name = "DCE22"
        Me.DCE22.Size = New System.Drawing.Size(32, 20)
        Me.DCE22.TabIndex = 7
        Me.DCE22.Text = "0"
        '
        'DCE21
        '
        Me.DCE21.BackColor = System.Drawing.Color.White
        Me.DCE21.Location = New System.Drawing.Point(46, 19)
        Me.DCE21.Name = "DCE21"
        Me.DCE21.Size = New System.Drawing.Size(32, 20)
        Me.DCE21.TabIndex = 4
        Me.DCE21.Text = "0"
        '
        'DCT25
        '
        Me.DCT25.BackColor = System.Drawing.Color.White
        Me.DCT25.Location = New System.Drawing.Point(6, 115)
        Me.DCT25.Name = "DCT25"
        Me.DCT25.Size = New System.Drawing.Size(32, 20)
        Me.DCT25.TabIndex = 15
        Me.DCT25.Text = "0"
        '
        'DCT24
        '
        Me.DCT24.BackColor = System.Drawing.Color.White
        Me.DCT24.Location = New System.Drawing.Point(6, 91)
        Me.DCT24.Name = "DCT24"
        Me.DCT24.Size = New System.Drawing.Size(32, 20)
        Me.DCT24.TabIndex = 12
        Me.DCT24.Text = "0"
        '
        'DCT23
        '
        Me.DCT23.BackColor = System.Drawing.Color.White
        Me.DCT23.Location = New System.Drawing.Point(6, 67)
        Me.DCT23.Name = "DCT23"
        Me.DCT23.Size = New System.Drawing.Size(32, 20)
        Me.DCT23.TabIndex = 9
        Me.DCT23.Text = "0"
        '
        'DCT22
        '
        Me.DCT22.BackColor = System.Drawing.Color.White
        Me.DCT22.Location = New System.Drawing.Point(6, 43)
        Me.DCT22.Name = "DCT22"
        Me.DCT22.Size = New System.Drawing.Size(32, 20)
        Me.DCT22.TabIndex = 6
        Me.DCT22.Text = "0"
        '
        'DCT21
        '
        Me.DCT21.BackColor = System.Drawing.Color.White
        Me.DCT21.Location = New System.Drawing.Point(6, 19)
        Me.DCT21.Name = "DCT21"
        Me.DCT21.Size = New System.Drawing.Size(32, 20)
        Me.DCT21.TabIndex = 3
        Me.DCT21.Text = "0"
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox20.Controls.Add(Me.Label180)
        Me.GroupBox20.Controls.Add(Me.Label181)
        Me.GroupBox20.Controls.Add(Me.Label182)
        Me.GroupBox20.Controls.Add(Me.Label183)
        Me.GroupBox20.Controls.Add(Me.Label184)
        Me.GroupBox20.Controls.Add(Me.DCB15)
        Me.GroupBox20.Controls.Add(Me.DCB14)
        Me.GroupBox20.Controls.Add(Me.DCB13)
        Me.GroupBox20.Controls.Add(Me.DCB12)
        Me.GroupBox20.Controls.Add(Me.DCB11)
        Me.GroupBox20.Controls.Add(Me.DCE15)
        Me.GroupBox20.Controls.Add(Me.DCE14)
        Me.GroupBox20.Controls.Add(Me.DCE13)
        Me.GroupBox20.Controls.Add(Me.DCE12)
        Me.GroupBox20.Controls.Add(Me.DCE11)
        Me.GroupBox20.Controls.Add(Me.DCT15)
        Me.GroupBox20.Controls.Add(Me.DCT14)
        Me.GroupBox20.Controls.Add(Me.DCT13)
        Me.GroupBox20.Controls.Add(Me.DCT12)
        Me.GroupBox20.Controls.Add(Me.DCT11)
        Me.GroupBox20.Enabled = False
        Me.GroupBox20.Location = New System.Drawing.Point(5, 37)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(152, 148)
        Me.GroupBox20.TabIndex = 28
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "เงินพิเศษ 1"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label180.Location = New System.Drawing.Point(86, 115)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(16, 16)
        Me.Label180.TabIndex = 75
        Me.Label180.Text = "="
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label181.Location = New System.Drawing.Point(86, 91)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(16, 16)
        Me.Label181.TabIndex = 74
        Me.Label181.Text = "="
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label182.Location = New System.Drawing.Point(86, 67)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(16, 16)
        Me.Label182.TabIndex = 73
        Me.Label182.Text = "="
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label183.Location = New System.Drawing.Point(86, 43)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(16, 16)
        Me.Label183.TabIndex = 72
        Me.Label183.Text = "="
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label184.Location = New System.Drawing.Point(86, 19)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(16, 16)
        Me.Label184.TabIndex = 71
        Me.Label184.Text = "="
        Me.Label184.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DCB15
        '
        Me.DCB15.BackColor = System.Drawing.Color.White
        Me.DCB15.Location = New System.Drawing.Point(110, 115)
        Me.DCB15.Name = "DCB15"
        Me.DCB15.Size = New System.Drawing.Size(32, 20)
        Me.DCB15.TabIndex = 17
        Me.DCB15.Text = "0"
        '
        'DCB14
        '
        Me.DCB14.BackColor = System.Drawing.Color.White
        Me.DCB14.Location = New System.Drawing.Point(110, 91)
        Me.DCB14.Name = "DCB14"
        Me.DCB14.Size = New System.Drawing.Size(32, 20)
        Me.DCB14.TabIndex = 14
        Me.DCB14.Text = "0"
        '
        'DCB13
        '
        Me.DCB13.BackColor = System.Drawing.Color.White
        Me.DCB13.Location = New System.Drawing.Point(110, 67)
        Me.DCB13.Name = "DCB13"
        Me.DCB13.Size = New System.Drawing.Size(32, 20)
        Me.DCB13.TabIndex = 11
        Me.DCB13.Text = "0"
        '
        'DCB12
        '
        Me.DCB12.BackColor = System.Drawing.Color.White
        Me.DCB12.Location = New System.Drawing.Point(110, 43)
        Me.DCB12.Name = "DCB12"
        Me.DCB12.Size = New System.Drawing.Size(32, 20)
        Me.DCB12.TabIndex = 8
        Me.DCB12.Text = "0"
        '
        'DCB11
        '
        Me.DCB11.BackColor = System.Drawing.Color.White
        Me.DCB11.Location = New System.Drawing.Point(110, 19)
        Me.DCB11.Name = "DCB11"
        Me.DCB11.Size = New System.Drawing.Size(32, 20)
        Me.DCB11.TabIndex = 5
        Me.DCB11.Text = "0"
        '
        'DCE15
        '
        Me.DCE15.BackColor = System.Drawing.Color.White
        Me.DCE15.Location = New System.Drawing.Point(46, 115)
        Me.DCE15.Name = "DCE15"
        Me.DCE15.Size = New System.Drawing.Size(32, 20)
        Me.DCE15.TabIndex = 16
        Me.DCE15.Text = "0"
        '
        'DCE14
        '
        Me.DCE14.BackColor = System.Drawing.Color.White
        Me.DCE14.Location = New System.Drawing.Point(46, 91)
        Me.DCE14.Name = "DCE14"
        Me.DCE14.Size = New System.Drawing.Size(32, 20)
        Me.DCE14.TabIndex = 13
        Me.DCE14.Text = "0"
        '
        'DCE13
        '
        Me.DCE13.BackColor = System.Drawing.Color.White
        Me.DCE13.Location = New System.Drawing.Point(46, 67)
        Me.DCE13.Name = "DCE13"
        Me.DCE13.Size = New System.Drawing.Size(32, 20)
        Me.DCE13.TabIndex = 10
        Me.DCE13.Text = "0"
        '
        'DCE12
        '
        Me.DCE12.BackColor = System.Drawing.Color.White
        Me.DCE12.Location = New System.Drawing.Point(46, 43)
        Me.DCE12.Name = "DCE12"
        Me.DCE12.Size = New System.Drawing.Size(32, 20)
        Me.DCE12.TabIndex = 7
        Me.DCE12.Text = "0"
        '
        'DCE11
        '
        Me.DCE11.BackColor = System.Drawing.Color.White
        Me.DCE11.Location = New System.Drawing.Point(46, 19)
        Me.DCE11.Name = "DCE11"
        Me.DCE11.Size = New System.Drawing.Size(32, 20)
        Me.DCE11.TabIndex = 4
        Me.DCE11.Text = "0"
        '
        'DCT15
        '
        Me.DCT15.BackColor = System.Drawing.Color.White
        Me.DCT15.Location = New System.Drawing.Point(6, 115)
        Me.DCT15.Name = "DCT15"
        Me.DCT15.Size = New System.Drawing.Size(32, 20)
        Me.DCT15.TabIndex = 15
        Me.DCT15.Text = "0"
        '
        'DCT14
        '
        Me.DCT14.BackColor = System.Drawing.Color.White
        Me.DCT14.Location = New System.Drawing.Point(6, 91)
        Me.DCT14.Name = "DCT14"
        Me.DCT14.Size = New System.Drawing.Size(32, 20)
        Me.DCT14.TabIndex = 12
        Me.DCT14.Text = "0"
        '
        'DCT13
        '
        Me.DCT13.BackColor = System.Drawing.Color.White
        Me.DCT13.Location = New System.Drawing.Point(6, 67)
        Me.DCT13.Name = "DCT13"
        Me.DCT13.Size = New System.Drawing.Size(32, 20)
        Me.DCT13.TabIndex = 9
        Me.DCT13.Text = "0"
        '
        'DCT12
        '
        Me.DCT12.BackColor = System.Drawing.Color.White
        Me.DCT12.Location = New System.Drawing.Point(6, 43)
        Me.DCT12.Name = "DCT12"
        Me.DCT12.Size = New System.Drawing.Size(32, 20)
        Me.DCT12.TabIndex = 6
        Me.DCT12.Text = "0"
        '
        'DCT11
        '
        Me.DCT11.BackColor = System.Drawing.Color.White
        Me.DCT11.Location = New System.Drawing.Point(6, 19)
        Me.DCT11.Name = "DCT11"
        Me.DCT11.Size = New System.Drawing.Size(32, 20)
        Me.DCT11.TabIndex = 3
        Me.DCT11.Text = "0"
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox19.Controls.Add(Me.Label170)
        Me.GroupBox19.Controls.Add(Me.Label176)
        Me.GroupBox19.Controls.Add(Me.Label177)
        Me.GroupBox19.Controls.Add(Me.Label178)
        Me.GroupBox19.Controls.Add(Me.Label179)
        Me.GroupBox19.Controls.Add(Me.CTB45)
        Me.GroupBox19.Controls.Add(Me.CTB44)
        Me.GroupBox19.Controls.Add(Me.CTB43)
        Me.GroupBox19.Controls.Add(Me.CTB42)
        Me.GroupBox19.Controls.Add(Me.CTB41)
        Me.GroupBox19.Controls.Add(Me.CTE45)
        Me.GroupBox19.Controls.Add(Me.CTE44)
        Me.GroupBox19.Controls.Add(Me.CTE43)
        Me.GroupBox19.Controls.Add(Me.CTE42)
        Me.GroupBox19.Controls.Add(Me.CTE41)
        Me.GroupBox19.Controls.Add(Me.CTS45)
        Me.GroupBox19.Controls.Add(Me.CTS44)
        Me.GroupBox19.Controls.Add(Me.CTS43)
        Me.GroupBox19.Controls.Add(Me.CTS42)
        Me.GroupBox19.Controls.Add(Me.CTS41)
        Me.GroupBox19.Enabled = False
        Me.GroupBox19.Location = New System.Drawing.Point(479, 229)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(152, 148)
        Me.GroupBox19.TabIndex = 19
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "เงินพิเศษ 4"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label170.Location = New System.Drawing.Point(86, 115)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(16, 16)
        Me.Label170.TabIndex = 75
        Me.Label170.Text = "="
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label176.Location = New System.Drawing.Point(86, 91)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(16, 16)
        Me.Label176.TabIndex = 74
        Me.Label176.Text = "="
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label177.Location = New System.Drawing.Point(86, 67)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(16, 16)
        Me.Label177.TabIndex = 73
        Me.Label177.Text = "="
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label178.Location = New System.Drawing.Point(86, 43)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(16, 16)
        Me.Label178.TabIndex = 72
        Me.Label178.Text = "="
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label179.Location = New System.Drawing.Point(86, 19)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(16, 16)
        Me.Label179.TabIndex = 71
        Me.Label179.Text = "="
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CTB45
        '
        Me.CTB45.BackColor = System.Drawing.Color.White
        Me.CTB45.Location = New System.Drawing.Point(110, 115)
        Me.CTB45.Name = "CTB45"
        Me.CTB45.Size = New System.Drawing.Size(32, 20)
        Me.CTB45.TabIndex = 17
        Me.CTB45.Text = "0"
        '
        'CTB44
        '
        Me.CTB44.BackColor = System.Drawing.Color.White
        Me.CTB44.Location = New System.Drawing.Point(110, 91)
        Me.CTB44.Name = "CTB44"
        Me.CTB44.Size = New System.Drawing.Size(32, 20)
        Me.CTB44.TabIndex = 14
        Me.CTB44.Text = "0"
        '
        'CTB43
        '
        Me.CTB43.BackColor = System.Drawing.Color.White
        Me.CTB43.Location = New System.Drawing.Point(110, 67)
        Me.CTB43.Name = "CTB43"
        Me.CTB43.Size = New System.Drawing.Size(32, 20)
        Me.CTB43.TabIndex = 11
        Me.CTB43.Text = "0"
        '
        'CTB42
        '
        Me.CTB42.BackColor = System.Drawing.Color.White
        Me.CTB42.Location = New System.Drawing.Point(110, 43)
        Me.CTB42.Name = "CTB42"
        Me.CTB42.Size = New System.Drawing.Size(32, 20)
        Me.CTB42.TabIndex = 8
        Me.CTB42.Text = "0"
        '
        'CTB41
        '
        Me.CTB41.BackColor = System.Drawing.Color.White
        Me.CTB41.Location = New System.Drawing.Point(110, 19)
        Me.CTB41.Name = "CTB41"
        Me.CTB41.Size = New System.Drawing.Size(32, 20)
        Me.CTB41.TabIndex = 5
        Me.CTB41.Text = "0"
        '
        'CTE45
        '
        Me.CTE45.BackColor = System.Drawing.Color.White
        Me.CTE45.Location = New System.Drawing.Point(46, 115)
        Me.CTE45.Name = "CTE45"
        Me.CTE45.Size = New System.Drawing.Size(32, 20)
        Me.CTE45.TabIndex = 16
        Me.CTE45.Text = "0"
        '
        'CTE44
        '
        Me.CTE44.BackColor = System.Drawing.Color.White
        Me.CTE44.Location = New System.Drawing.Point(46, 91)
        Me.CTE44.Name = "CTE44"
        Me.CTE44.Size = New System.Drawing.Size(32, 20)
        Me.CTE44.TabIndex = 13
        Me.CTE44.Text = "0"
        '
        'CTE43
        '
        Me.CTE43.BackColor = System.Drawing.Color.White
        Me.CTE43.Location = New System.Drawing.Point(46, 67)
        Me.CTE43.Name = "CTE43"
        Me.CTE43.Size = New System.Drawing.Size(32, 20)
        Me.CTE43.TabIndex = 10
        Me.CTE43.Text = "0"
        '
        'CTE42
        '
        Me.CTE42.BackColor = System.Drawing.Color.White
        Me.CTE42.Location = New System.Drawing.Point(46, 43)
        Me.CTE42.Name = "CTE42"
        Me.CTE42.Size = New System.Drawing.Size(32, 20)
        Me.CTE42.TabIndex = 7
        Me.CTE42.Text = "0"
        '
        'CTE41
        '
        Me.CTE41.BackColor = System.Drawing.Color.White
        Me.CTE41.Location = New System.Drawing.Point(46, 19)
        Me.CTE41.Name = "CTE41"
        Me.CTE41.Size = New System.Drawing.Size(32, 20)
        Me.CTE41.TabIndex = 4
        Me.CTE41.Text = "0"
        '
        'CTS45
        '
        Me.CTS45.BackColor = System.Drawing.Color.White
        Me.CTS45.Location = New System.Drawing.Point(6, 115)
        Me.CTS45.Name = "CTS45"
        Me.CTS45.Size = New System.Drawing.Size(32, 20)
        Me.CTS45.TabIndex = 15
        Me.CTS45.Text = "0"
        '
        'CTS44
        '
        Me.CTS44.BackColor = System.Drawing.Color.White
        Me.CTS44.Location = New System.Drawing.Point(6, 91)
        Me.CTS44.Name = "CTS44"
        Me.CTS44.Size = New System.Drawing.Size(32, 20)
        Me.CTS44.TabIndex = 12
        Me.CTS44.Text = "0"
        '
        'CTS43
        '
        Me.CTS43.BackColor = System.Drawing.Color.White
        Me.CTS43.Location = New System.Drawing.Point(6, 67)
        Me.CTS43.Name = "CTS43"
        Me.CTS43.Size = New System.Drawing.Size(32, 20)
        Me.CTS43.TabIndex = 9
        Me.CTS43.Text = "0"
        '
        'CTS42
        '
        Me.CTS42.BackColor = System.Drawing.Color.White
        Me.CTS42.Location = New System.Drawing.Point(6, 43)
        Me.CTS42.Name = "CTS42"
        Me.CTS42.Size = New System.Drawing.Size(32, 20)
        Me.CTS42.TabIndex = 6
        Me.CTS42.Text = "0"
        '
        'CTS41
        '
        Me.CTS41.BackColor = System.Drawing.Color.White
        Me.CTS41.Location = New System.Drawing.Point(6, 19)
        Me.CTS41.Name = "CTS41"
        Me.CTS41.Size = New System.Drawing.Size(32, 20)
        Me.CTS41.TabIndex = 3
        Me.CTS41.Text = "0"
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox18.Controls.Add(Me.Label165)
        Me.GroupBox18.Controls.Add(Me.Label166)
        Me.GroupBox18.Controls.Add(Me.Label167)
        Me.GroupBox18.Controls.Add(Me.Label168)
        Me.GroupBox18.Controls.Add(Me.Label169)
        Me.GroupBox18.Controls.Add(Me.CTB35)
        Me.GroupBox18.Controls.Add(Me.CTB34)
        Me.GroupBox18.Controls.Add(Me.CTB33)
        Me.GroupBox18.Controls.Add(Me.CTB32)
        Me.GroupBox18.Controls.Add(Me.CTB31)
        Me.GroupBox18.Controls.Add(Me.CTE35)
        Me.GroupBox18.Controls.Add(Me.CTE34)
        Me.GroupBox18.Controls.Add(Me.CTE33)
        Me.GroupBox18.Controls.Add(Me.CTE32)
        Me.GroupBox18.Controls.Add(Me.CTE31)
        Me.GroupBox18.Controls.Add(Me.CTS35)
        Me.GroupBox18.Controls.Add(Me.CTS34)
        Me.GroupBox18.Controls.Add(Me.CTS33)
        Me.GroupBox18.Controls.Add(Me.CTS32)
        Me.GroupBox18.Controls.Add(Me.CTS31)
        Me.GroupBox18.Enabled = False
        Me.GroupBox18.Location = New System.Drawing.Point(321, 229)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(152, 148)
        Me.GroupBox18.TabIndex = 18
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "เงินพิเศษ 3"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label165.Location = New System.Drawing.Point(86, 115)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(16, 16)
        Me.Label165.TabIndex = 75
        Me.Label165.Text = "="
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label166.Location = New System.Drawing.Point(86, 91)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(16, 16)
        Me.Label166.TabIndex = 74
        Me.Label166.Text = "="
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label167.Location = New System.Drawing.Point(86, 67)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(16, 16)
        Me.Label167.TabIndex = 73
        Me.Label167.Text = "="
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label168.Location = New System.Drawing.Point(86, 43)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(16, 16)
        Me.Label168.TabIndex = 72
        Me.Label168.Text = "="
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label169.Location = New System.Drawing.Point(86, 19)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(16, 16)
        Me.Label169.TabIndex = 71
        Me.Label169.Text = "="
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CTB35
        '
        Me.CTB35.BackColor = System.Drawing.Color.White
        Me.CTB35.Location = New System.Drawing.Point(110, 115)
        Me.CTB35.Name = "CTB35"
        Me.CTB35.Size = New System.Drawing.Size(32, 20)
        Me.CTB35.TabIndex = 17
        Me.CTB35.Text = "0"
        '
        'CTB34
        '
        Me.CTB34.BackColor = System.Drawing.Color.White
        Me.CTB34.Location = New System.Drawing.Point(110, 91)
        Me.CTB34.Name = "CTB34"
        Me.CTB34.Size = New System.Drawing.Size(32, 20)
        Me.CTB34.TabIndex = 14
        Me.CTB34.Text = "0"
        '
        'CTB33
        '
        Me.CTB33.BackColor = System.Drawing.Color.White
        Me.CTB33.Location = New System.Drawing.Point(110, 67)
        Me.CTB33.Name = "CTB33"
        Me.CTB33.Size = New System.Drawing.Size(32, 20)
        Me.CTB33.TabIndex = 11
        Me.CTB33.Text = "0"
        '
        'CTB32
        '
        Me.CTB32.BackColor = System.Drawing.Color.White
        Me.CTB32.Location = New System.Drawing.Point(110, 43)
        Me.CTB32.Name = "CTB32"
        Me.CTB32.Size = New System.Drawing.Size(32, 20)
        Me.CTB32.TabIndex = 8
        Me.CTB32.Text = "0"
        '
        'CTB31
        '
        Me.CTB31.BackColor = System.Drawing.Color.White
        Me.CTB31.Location = New System.Drawing.Point(110, 19)
        Me.CTB31.Name = "CTB31"
        Me.CTB31.Size = New System.Drawing.Size(32, 20)
        Me.CTB31.TabIndex = 5
        Me.CTB31.Text = "0"
        '
        'CTE35
        '
        Me.CTE35.BackColor = System.Drawing.Color.White
        Me.CTE35.Location = New System.Drawing.Point(46, 115)
        Me.CTE35.Name = "CTE35"
        Me.CTE35.Size = New System.Drawing.Size(32, 20)
        Me.CTE35.TabIndex = 16
        Me.CTE35.Text = "0"
        '
        'CTE34
        '
        Me.CTE34.BackColor = System.Drawing.Color.White
        Me.CTE34.Location = New System.Drawing.Point(46, 91)
        Me.CTE34.Name = "CTE34"
        Me.CTE34.Size = New System.Drawing.Size(32, 20)
        Me.CTE34.TabIndex = 13
        Me.CTE34.Text = "0"
        '
        'CTE33
        '
        Me.CTE33.BackColor = System.Drawing.Color.White
        Me.CTE33.Location = New System.Drawing.Point(46, 67)
        Me.CTE33.Name = "CTE33"
        Me.CTE33.Size = New System.Drawing.Size(32, 20)
        Me.CTE33.TabIndex = 10
        Me.CTE33.Text = "0"
        '
        'CTE32
        '
        Me.CTE32.BackColor = System.Drawing.Color.White
    End Sub
End Class
