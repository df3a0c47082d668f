Partial Class frmConfigShift
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Me.prirovexD32.TabIndex = 42
        Me.prirovexD32.Text = "0"
        Me.prirovexD32.Visible = False
        '
        'prirovexD31
        '
        Me.prirovexD31.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexD31.ContextMenu = Me.CM2
        Me.prirovexD31.Location = New System.Drawing.Point(56, 14)
        Me.prirovexD31.Name = "prirovexD31"
        Me.prirovexD31.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD31.TabIndex = 36
        Me.prirovexD31.Text = "0"
        Me.prirovexD31.Visible = False
        '
        'prirovexD28
        '
        Me.prirovexD28.BackColor = System.Drawing.Color.Lavender
        Me.prirovexD28.ContextMenu = Me.CM2
        Me.prirovexD28.Location = New System.Drawing.Point(32, 182)
        Me.prirovexD28.Name = "prirovexD28"
        Me.prirovexD28.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD28.TabIndex = 77
        Me.prirovexD28.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD28, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexD27
        '
        Me.prirovexD27.BackColor = System.Drawing.Color.Lavender
        Me.prirovexD27.ContextMenu = Me.CM2
        Me.prirovexD27.Location = New System.Drawing.Point(32, 158)
        Me.prirovexD27.Name = "prirovexD27"
        Me.prirovexD27.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD27.TabIndex = 71
        Me.prirovexD27.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD27, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexD26
        '
        Me.prirovexD26.BackColor = System.Drawing.Color.Lavender
        Me.prirovexD26.ContextMenu = Me.CM2
        Me.prirovexD26.Location = New System.Drawing.Point(32, 134)
        Me.prirovexD26.Name = "prirovexD26"
        Me.prirovexD26.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD26.TabIndex = 65
        Me.prirovexD26.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD26, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexD25
        '
        Me.prirovexD25.BackColor = System.Drawing.Color.Lavender
        Me.prirovexD25.ContextMenu = Me.CM2
        Me.prirovexD25.Location = New System.Drawing.Point(32, 110)
        Me.prirovexD25.Name = "prirovexD25"
        Me.prirovexD25.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD25.TabIndex = 59
        Me.prirovexD25.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD25, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexD24
        '
        Me.prirovexD24.BackColor = System.Drawing.Color.Lavender
        Me.prirovexD24.ContextMenu = Me.CM2
        Me.prirovexD24.Location = New System.Drawing.Point(32, 86)
        Me.prirovexD24.Name = "prirovexD24"
        Me.prirovexD24.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD24.TabIndex = 53
        Me.prirovexD24.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD24, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexD23
        '
        Me.prirovexD23.BackColor = System.Drawing.Color.Lavender
        Me.prirovexD23.ContextMenu = Me.CM2
        Me.prirovexD23.Location = New System.Drawing.Point(32, 62)
        Me.prirovexD23.Name = "prirovexD23"
        Me.prirovexD23.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD23.TabIndex = 47
        Me.prirovexD23.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD23, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexD22
        '
        Me.prirovexD22.BackColor = System.Drawing.Color.Lavender
        Me.prirovexD22.ContextMenu = Me.CM2
        Me.prirovexD22.Location = New System.Drawing.Point(32, 38)
        Me.prirovexD22.Name = "prirovexD22"
        Me.prirovexD22.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD22.TabIndex = 41
        Me.prirovexD22.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD22, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexD21
        '
        Me.prirovexD21.BackColor = System.Drawing.Color.Lavender
        Me.prirovexD21.ContextMenu = Me.CM2
        Me.prirovexD21.Location = New System.Drawing.Point(32, 14)
        Me.prirovexD21.Name = "prirovexD21"
        Me.prirovexD21.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD21.TabIndex = 35
        Me.prirovexD21.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD21, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexD18
        '
        Me.prirovexD18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexD18.ContextMenu = Me.CM2
        Me.prirovexD18.Location = New System.Drawing.Point(8, 182)
        Me.prirovexD18.Name = "prirovexD18"
        Me.prirovexD18.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD18.TabIndex = 76
        Me.prirovexD18.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD18, "โอทีวันหยุดพิเศษ")
        '
        'prirovexD17
        '
        Me.prirovexD17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexD17.ContextMenu = Me.CM2
        Me.prirovexD17.Location = New System.Drawing.Point(8, 158)
        Me.prirovexD17.Name = "prirovexD17"
        Me.prirovexD17.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD17.TabIndex = 70
        Me.prirovexD17.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD17, "โอทีวันหยุดพิเศษ")
        '
        'prirovexD16
        '
        Me.prirovexD16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexD16.ContextMenu = Me.CM2
        Me.prirovexD16.Location = New System.Drawing.Point(8, 134)
        Me.prirovexD16.Name = "prirovexD16"
        Me.prirovexD16.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD16.TabIndex = 64
        Me.prirovexD16.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD16, "โอทีวันหยุดพิเศษ")
        '
        'prirovexD15
        '
        Me.prirovexD15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexD15.ContextMenu = Me.CM2
        Me.prirovexD15.Location = New System.Drawing.Point(8, 110)
        Me.prirovexD15.Name = "prirovexD15"
        Me.prirovexD15.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD15.TabIndex = 58
        Me.prirovexD15.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD15, "โอทีวันหยุดพิเศษ")
        '
        'prirovexD14
        '
        Me.prirovexD14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexD14.ContextMenu = Me.CM2
        Me.prirovexD14.Location = New System.Drawing.Point(8, 86)
        Me.prirovexD14.Name = "prirovexD14"
        Me.prirovexD14.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD14.TabIndex = 52
        Me.prirovexD14.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD14, "โอทีวันหยุดพิเศษ")
        '
        'prirovexD13
        '
        Me.prirovexD13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexD13.ContextMenu = Me.CM2
        Me.prirovexD13.Location = New System.Drawing.Point(8, 62)
        Me.prirovexD13.Name = "prirovexD13"
        Me.prirovexD13.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD13.TabIndex = 46
        Me.prirovexD13.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD13, "โอทีวันหยุดพิเศษ")
        '
        'prirovexD12
        '
        Me.prirovexD12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexD12.ContextMenu = Me.CM2
        Me.prirovexD12.Location = New System.Drawing.Point(8, 38)
        Me.prirovexD12.Name = "prirovexD12"
        Me.prirovexD12.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD12.TabIndex = 40
        Me.prirovexD12.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD12, "โอทีวันหยุดพิเศษ")
        '
        'prirovexD11
        '
        Me.prirovexD11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexD11.ContextMenu = Me.CM2
        Me.prirovexD11.Location = New System.Drawing.Point(8, 14)
        Me.prirovexD11.Name = "prirovexD11"
        Me.prirovexD11.Size = New System.Drawing.Size(24, 20)
        Me.prirovexD11.TabIndex = 34
        Me.prirovexD11.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexD11, "โอทีวันหยุดพิเศษ")
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LavenderBlush
        Me.GroupBox3.Controls.Add(Me.prirovexM38)
        Me.GroupBox3.Controls.Add(Me.prirovexM37)
        Me.GroupBox3.Controls.Add(Me.prirovexM36)
        Me.GroupBox3.Controls.Add(Me.prirovexM35)
        Me.GroupBox3.Controls.Add(Me.prirovexM34)
        Me.GroupBox3.Controls.Add(Me.prirovexM33)
        Me.GroupBox3.Controls.Add(Me.prirovexM32)
        Me.GroupBox3.Controls.Add(Me.prirovexM31)
        Me.GroupBox3.Controls.Add(Me.prirovexM28)
        Me.GroupBox3.Controls.Add(Me.prirovexM27)
        Me.GroupBox3.Controls.Add(Me.prirovexM26)
        Me.GroupBox3.Controls.Add(Me.prirovexM25)
        Me.GroupBox3.Controls.Add(Me.prirovexM24)
        Me.GroupBox3.Controls.Add(Me.prirovexM23)
        Me.GroupBox3.Controls.Add(Me.prirovexM22)
        Me.GroupBox3.Controls.Add(Me.prirovexM21)
        Me.GroupBox3.Controls.Add(Me.prirovexM18)
        Me.GroupBox3.Controls.Add(Me.prirovexM17)
        Me.GroupBox3.Controls.Add(Me.prirovexM16)
        Me.GroupBox3.Controls.Add(Me.prirovexM15)
        Me.GroupBox3.Controls.Add(Me.prirovexM14)
        Me.GroupBox3.Controls.Add(Me.prirovexM13)
        Me.GroupBox3.Controls.Add(Me.prirovexM12)
        Me.GroupBox3.Controls.Add(Me.prirovexM11)
        Me.GroupBox3.Location = New System.Drawing.Point(336, 60)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(88, 208)
        Me.GroupBox3.TabIndex = 255
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "รายเดือน"
        Me.GroupBox3.Visible = False
        '
        'prirovexM38
        '
        Me.prirovexM38.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexM38.ContextMenu = Me.CM2
        Me.prirovexM38.Location = New System.Drawing.Point(56, 182)
        Me.prirovexM38.Name = "prirovexM38"
        Me.prirovexM38.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM38.TabIndex = 75
        Me.prirovexM38.Text = "0"
        Me.prirovexM38.Visible = False
        '
        'prirovexM37
        '
        Me.prirovexM37.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexM37.ContextMenu = Me.CM2
        Me.prirovexM37.Location = New System.Drawing.Point(56, 158)
        Me.prirovexM37.Name = "prirovexM37"
        Me.prirovexM37.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM37.TabIndex = 69
        Me.prirovexM37.Text = "0"
        Me.prirovexM37.Visible = False
        '
        'prirovexM36
        '
        Me.prirovexM36.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexM36.ContextMenu = Me.CM2
        Me.prirovexM36.Location = New System.Drawing.Point(56, 134)
        Me.prirovexM36.Name = "prirovexM36"
        Me.prirovexM36.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM36.TabIndex = 63
        Me.prirovexM36.Text = "0"
        Me.prirovexM36.Visible = False
        '
        'prirovexM35
        '
        Me.prirovexM35.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexM35.ContextMenu = Me.CM2
        Me.prirovexM35.Location = New System.Drawing.Point(56, 110)
        Me.prirovexM35.Name = "prirovexM35"
        Me.prirovexM35.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM35.TabIndex = 57
        Me.prirovexM35.Text = "0"
        Me.prirovexM35.Visible = False
        '
        'prirovexM34
        '
        Me.prirovexM34.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexM34.ContextMenu = Me.CM2
        Me.prirovexM34.Location = New System.Drawing.Point(56, 86)
        Me.prirovexM34.Name = "prirovexM34"
        Me.prirovexM34.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM34.TabIndex = 51
        Me.prirovexM34.Text = "0"
        Me.prirovexM34.Visible = False
        '
        'prirovexM33
        '
        Me.prirovexM33.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexM33.ContextMenu = Me.CM2
        Me.prirovexM33.Location = New System.Drawing.Point(56, 62)
        Me.prirovexM33.Name = "prirovexM33"
        Me.prirovexM33.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM33.TabIndex = 45
        Me.prirovexM33.Text = "0"
        Me.prirovexM33.Visible = False
        '
        'prirovexM32
        '
        Me.prirovexM32.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexM32.ContextMenu = Me.CM2
        Me.prirovexM32.Location = New System.Drawing.Point(56, 38)
        Me.prirovexM32.Name = "prirovexM32"
        Me.prirovexM32.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM32.TabIndex = 39
        Me.prirovexM32.Text = "0"
        Me.prirovexM32.Visible = False
        '
        'prirovexM31
        '
        Me.prirovexM31.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.prirovexM31.ContextMenu = Me.CM2
        Me.prirovexM31.Location = New System.Drawing.Point(56, 14)
        Me.prirovexM31.Name = "prirovexM31"
        Me.prirovexM31.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM31.TabIndex = 33
        Me.prirovexM31.Text = "0"
        Me.prirovexM31.Visible = False
        '
        'prirovexM28
        '
        Me.prirovexM28.BackColor = System.Drawing.Color.Lavender
        Me.prirovexM28.ContextMenu = Me.CM2
        Me.prirovexM28.Location = New System.Drawing.Point(32, 182)
        Me.prirovexM28.Name = "prirovexM28"
        Me.prirovexM28.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM28.TabIndex = 74
        Me.prirovexM28.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM28, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexM27
        '
        Me.prirovexM27.BackColor = System.Drawing.Color.Lavender
        Me.prirovexM27.ContextMenu = Me.CM2
        Me.prirovexM27.Location = New System.Drawing.Point(32, 158)
        Me.prirovexM27.Name = "prirovexM27"
        Me.prirovexM27.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM27.TabIndex = 68
        Me.prirovexM27.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM27, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexM26
        '
        Me.prirovexM26.BackColor = System.Drawing.Color.Lavender
        Me.prirovexM26.ContextMenu = Me.CM2
        Me.prirovexM26.Location = New System.Drawing.Point(32, 134)
        Me.prirovexM26.Name = "prirovexM26"
        Me.prirovexM26.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM26.TabIndex = 62
        Me.prirovexM26.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM26, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexM25
        '
        Me.prirovexM25.BackColor = System.Drawing.Color.Lavender
        Me.prirovexM25.ContextMenu = Me.CM2
        Me.prirovexM25.Location = New System.Drawing.Point(32, 110)
        Me.prirovexM25.Name = "prirovexM25"
        Me.prirovexM25.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM25.TabIndex = 56
        Me.prirovexM25.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM25, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexM24
        '
        Me.prirovexM24.BackColor = System.Drawing.Color.Lavender
        Me.prirovexM24.ContextMenu = Me.CM2
        Me.prirovexM24.Location = New System.Drawing.Point(32, 86)
        Me.prirovexM24.Name = "prirovexM24"
        Me.prirovexM24.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM24.TabIndex = 50
        Me.prirovexM24.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM24, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexM23
        '
        Me.prirovexM23.BackColor = System.Drawing.Color.Lavender
        Me.prirovexM23.ContextMenu = Me.CM2
        Me.prirovexM23.Location = New System.Drawing.Point(32, 62)
        Me.prirovexM23.Name = "prirovexM23"
        Me.prirovexM23.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM23.TabIndex = 44
        Me.prirovexM23.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM23, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexM22
        '
        Me.prirovexM22.BackColor = System.Drawing.Color.Lavender
        Me.prirovexM22.ContextMenu = Me.CM2
        Me.prirovexM22.Location = New System.Drawing.Point(32, 38)
        Me.prirovexM22.Name = "prirovexM22"
        Me.prirovexM22.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM22.TabIndex = 38
        Me.prirovexM22.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM22, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexM21
        '
        Me.prirovexM21.BackColor = System.Drawing.Color.Lavender
        Me.prirovexM21.ContextMenu = Me.CM2
        Me.prirovexM21.Location = New System.Drawing.Point(32, 14)
        Me.prirovexM21.Name = "prirovexM21"
        Me.prirovexM21.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM21.TabIndex = 32
        Me.prirovexM21.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM21, "โอทีวันหยุดต่อเนื่อง 4 วัน")
        '
        'prirovexM18
        '
        Me.prirovexM18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexM18.ContextMenu = Me.CM2
        Me.prirovexM18.Location = New System.Drawing.Point(8, 182)
        Me.prirovexM18.Name = "prirovexM18"
        Me.prirovexM18.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM18.TabIndex = 73
        Me.prirovexM18.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM18, "โอทีวันหยุดพิเศษ")
        '
        'prirovexM17
        '
        Me.prirovexM17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexM17.ContextMenu = Me.CM2
        Me.prirovexM17.Location = New System.Drawing.Point(8, 158)
        Me.prirovexM17.Name = "prirovexM17"
        Me.prirovexM17.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM17.TabIndex = 67
        Me.prirovexM17.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM17, "โอทีวันหยุดพิเศษ")
        '
        'prirovexM16
        '
        Me.prirovexM16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexM16.ContextMenu = Me.CM2
        Me.prirovexM16.Location = New System.Drawing.Point(8, 134)
        Me.prirovexM16.Name = "prirovexM16"
        Me.prirovexM16.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM16.TabIndex = 61
        Me.prirovexM16.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM16, "โอทีวันหยุดพิเศษ")
        '
        'prirovexM15
        '
        Me.prirovexM15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexM15.ContextMenu = Me.CM2
        Me.prirovexM15.Location = New System.Drawing.Point(8, 110)
        Me.prirovexM15.Name = "prirovexM15"
        Me.prirovexM15.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM15.TabIndex = 55
        Me.prirovexM15.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM15, "โอทีวันหยุดพิเศษ")
        '
        'prirovexM14
        '
        Me.prirovexM14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexM14.ContextMenu = Me.CM2
        Me.prirovexM14.Location = New System.Drawing.Point(8, 86)
        Me.prirovexM14.Name = "prirovexM14"
        Me.prirovexM14.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM14.TabIndex = 49
        Me.prirovexM14.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM14, "โอทีวันหยุดพิเศษ")
        '
        'prirovexM13
        '
        Me.prirovexM13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexM13.ContextMenu = Me.CM2
        Me.prirovexM13.Location = New System.Drawing.Point(8, 62)
        Me.prirovexM13.Name = "prirovexM13"
        Me.prirovexM13.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM13.TabIndex = 43
        Me.prirovexM13.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM13, "โอทีวันหยุดพิเศษ")
        '
        'prirovexM12
        '
        Me.prirovexM12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexM12.ContextMenu = Me.CM2
        Me.prirovexM12.Location = New System.Drawing.Point(8, 38)
        Me.prirovexM12.Name = "prirovexM12"
        Me.prirovexM12.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM12.TabIndex = 37
        Me.prirovexM12.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM12, "โอทีวันหยุดพิเศษ")
        '
        'prirovexM11
        '
        Me.prirovexM11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prirovexM11.ContextMenu = Me.CM2
        Me.prirovexM11.Location = New System.Drawing.Point(8, 14)
        Me.prirovexM11.Name = "prirovexM11"
        Me.prirovexM11.Size = New System.Drawing.Size(24, 20)
        Me.prirovexM11.TabIndex = 31
        Me.prirovexM11.Text = "0"
        Me.ToolTip1.SetToolTip(Me.prirovexM11, "โอทีวันหยุดพิเศษ")
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox15.Controls.Add(Me.txtckMoveBeforce)
        Me.GroupBox15.Controls.Add(Me.txtCkMoveLate)
        Me.GroupBox15.Controls.Add(Me.Msk_totalTime)
        Me.GroupBox15.Controls.Add(Me.msk_TimeOut)
        Me.GroupBox15.Controls.Add(Me.msk_Total_Break)
        Me.GroupBox15.Controls.Add(Me.msk_TimebreakE)
        Me.GroupBox15.Controls.Add(Me.msk_TimebreakS)
        Me.GroupBox15.Controls.Add(Me.msk_Sine_Late)
        Me.GroupBox15.Controls.Add(Me.msk_TimeIn)
        Me.GroupBox15.Controls.Add(Me.msk_SinceIn)
        Me.GroupBox15.Controls.Add(Me.Label28)
        Me.GroupBox15.Controls.Add(Me.txt_Time_to_Shift)
        Me.GroupBox15.Controls.Add(Me.Label27)
        Me.GroupBox15.Controls.Add(Me.ckb_LateTimeBreak)
        Me.GroupBox15.Controls.Add(Me.ckb_BeforeTimeBreak)
        Me.GroupBox15.Controls.Add(Me.Label9)
        Me.GroupBox15.Controls.Add(Me.Label8)
        Me.GroupBox15.Controls.Add(Me.Label7)
        Me.GroupBox15.Controls.Add(Me.Label6)
        Me.GroupBox15.Controls.Add(Me.Label5)
        Me.GroupBox15.Controls.Add(Me.Label4)
        Me.GroupBox15.Controls.Add(Me.Label3)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 60)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(200, 207)
        Me.GroupBox15.TabIndex = 5
        Me.GroupBox15.TabStop = False
        '
        'txtckMoveBeforce
        '
        Me.txtckMoveBeforce.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtckMoveBeforce.Location = New System.Drawing.Point(96, 64)
        Me.txtckMoveBeforce.Name = "txtckMoveBeforce"
        Me.txtckMoveBeforce.Size = New System.Drawing.Size(40, 20)
        Me.txtckMoveBeforce.TabIndex = 238
        Me.txtckMoveBeforce.Visible = False
        '
        'txtCkMoveLate
        '
        Me.txtCkMoveLate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCkMoveLate.Location = New System.Drawing.Point(96, 40)
        Me.txtCkMoveLate.Name = "txtCkMoveLate"
        Me.txtCkMoveLate.Size = New System.Drawing.Size(40, 20)
        Me.txtCkMoveLate.TabIndex = 237
        Me.txtCkMoveLate.Visible = False
        '
        'Msk_totalTime
        '
        Me.Msk_totalTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Msk_totalTime.Location = New System.Drawing.Point(91, 160)
        Me.Msk_totalTime.Mask = "##:##"
        Me.Msk_totalTime.Name = "Msk_totalTime"
        Me.Msk_totalTime.Size = New System.Drawing.Size(40, 20)
        Me.Msk_totalTime.TabIndex = 236
        Me.Msk_totalTime.Text = "  :  "
        Me.Msk_totalTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_TimeOut
        '
        Me.msk_TimeOut.BackColor = System.Drawing.Color.White
        Me.msk_TimeOut.Location = New System.Drawing.Point(136, 160)
        Me.msk_TimeOut.Mask = "##:##"
        Me.msk_TimeOut.Name = "msk_TimeOut"
        Me.msk_TimeOut.Size = New System.Drawing.Size(40, 20)
        Me.msk_TimeOut.TabIndex = 13
        Me.msk_TimeOut.Text = "  :  "
        Me.msk_TimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Total_Break
        '
        Me.msk_Total_Break.BackColor = System.Drawing.Color.White
        Me.msk_Total_Break.Location = New System.Drawing.Point(136, 136)
        Me.msk_Total_Break.Mask = "##:##"
        Me.msk_Total_Break.Name = "msk_Total_Break"
        Me.msk_Total_Break.Size = New System.Drawing.Size(40, 20)
        Me.msk_Total_Break.TabIndex = 12
        Me.msk_Total_Break.Text = "  :  "
        Me.msk_Total_Break.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_TimebreakE
        '
        Me.msk_TimebreakE.BackColor = System.Drawing.Color.White
        Me.msk_TimebreakE.Location = New System.Drawing.Point(136, 112)
        Me.msk_TimebreakE.Mask = "##:##"
        Me.msk_TimebreakE.Name = "msk_TimebreakE"
        Me.msk_TimebreakE.Size = New System.Drawing.Size(40, 20)
        Me.msk_TimebreakE.TabIndex = 11
        Me.msk_TimebreakE.Text = "  :  "
        Me.msk_TimebreakE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_TimebreakS
        '
        Me.msk_TimebreakS.BackColor = System.Drawing.Color.White
        Me.msk_TimebreakS.Location = New System.Drawing.Point(136, 88)
        Me.msk_TimebreakS.Mask = "##:##"
        Me.msk_TimebreakS.Name = "msk_TimebreakS"
        Me.msk_TimebreakS.Size = New System.Drawing.Size(40, 20)
        Me.msk_TimebreakS.TabIndex = 9
        Me.msk_TimebreakS.Text = "  :  "
        Me.msk_TimebreakS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Sine_Late
        '
        Me.msk_Sine_Late.BackColor = System.Drawing.Color.White
        Me.msk_Sine_Late.Location = New System.Drawing.Point(136, 64)
        Me.msk_Sine_Late.Mask = "##:##"
        Me.msk_Sine_Late.Name = "msk_Sine_Late"
        Me.msk_Sine_Late.Size = New System.Drawing.Size(40, 20)
        Me.msk_Sine_Late.TabIndex = 7
        Me.msk_Sine_Late.Text = "  :  "
        Me.msk_Sine_Late.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_TimeIn
        '
        Me.msk_TimeIn.BackColor = System.Drawing.Color.White
        Me.msk_TimeIn.Location = New System.Drawing.Point(136, 40)
        Me.msk_TimeIn.Mask = "##:##"
        Me.msk_TimeIn.Name = "msk_TimeIn"
        Me.msk_TimeIn.Size = New System.Drawing.Size(40, 20)
        Me.msk_TimeIn.TabIndex = 6
        Me.msk_TimeIn.Text = "  :  "
        Me.msk_TimeIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_SinceIn
        '
        Me.msk_SinceIn.BackColor = System.Drawing.Color.White
        Me.msk_SinceIn.Location = New System.Drawing.Point(136, 16)
        Me.msk_SinceIn.Mask = "##:##"
        Me.msk_SinceIn.Name = "msk_SinceIn"
        Me.msk_SinceIn.Size = New System.Drawing.Size(40, 20)
        Me.msk_SinceIn.TabIndex = 5
        Me.msk_SinceIn.Text = "  :  "
        Me.msk_SinceIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(168, 186)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 13)
        Me.Label28.TabIndex = 235
        Me.Label28.Text = "นาที"
        '
        'txt_Time_to_Shift
        '
        Me.txt_Time_to_Shift.BackColor = System.Drawing.Color.White
        Me.txt_Time_to_Shift.Location = New System.Drawing.Point(136, 184)
        Me.txt_Time_to_Shift.Name = "txt_Time_to_Shift"
        Me.txt_Time_to_Shift.Size = New System.Drawing.Size(32, 20)
        Me.txt_Time_to_Shift.TabIndex = 14
        Me.txt_Time_to_Shift.Text = "0"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(8, 188)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(125, 13)
        Me.Label27.TabIndex = 233
        Me.Label27.Text = "เวลาต่อกะที่ไม่ต้องรูดบัตร"
        '
        'ckb_LateTimeBreak
        '
        Me.ckb_LateTimeBreak.BackColor = System.Drawing.Color.Transparent
        Me.ckb_LateTimeBreak.Location = New System.Drawing.Point(64, 112)
        Me.ckb_LateTimeBreak.Name = "ckb_LateTimeBreak"
        Me.ckb_LateTimeBreak.Size = New System.Drawing.Size(64, 24)
        Me.ckb_LateTimeBreak.TabIndex = 10
        Me.ckb_LateTimeBreak.Text = "สาย"
        Me.ckb_LateTimeBreak.UseVisualStyleBackColor = False
        '
        'ckb_BeforeTimeBreak
        '
        Me.ckb_BeforeTimeBreak.BackColor = System.Drawing.Color.Transparent
        Me.ckb_BeforeTimeBreak.Location = New System.Drawing.Point(64, 88)
        Me.ckb_BeforeTimeBreak.Name = "ckb_BeforeTimeBreak"
        Me.ckb_BeforeTimeBreak.Size = New System.Drawing.Size(64, 24)
        Me.ckb_BeforeTimeBreak.TabIndex = 8
        Me.ckb_BeforeTimeBreak.Text = "ออกก่อน"
        Me.ckb_BeforeTimeBreak.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(8, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "เลิกงาน"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(8, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "รวมเวลาพัก"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(8, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "หมดพัก"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(8, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "เริ่มพัก"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "เริ่มนับสาย"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "เวลาเข้างาน"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "เริ่มเช็คเวลาเข้างาน"
        '
        'gbCHR
        '
        Me.gbCHR.BackColor = System.Drawing.Color.Transparent
        Me.gbCHR.Controls.Add(Me.StartBreak)
        Me.gbCHR.Controls.Add(Me.Label67)
        Me.gbCHR.Controls.Add(Me.mskTimeF)
        Me.gbCHR.Controls.Add(Me.txtckMoveBeforce2)
        Me.gbCHR.Controls.Add(Me.txtCkMoveLate2)
        Me.gbCHR.Controls.Add(Me.ckbTimeFOut)
        Me.gbCHR.Controls.Add(Me.Label16)
        Me.gbCHR.Controls.Add(Me.Label15)
        Me.gbCHR.Controls.Add(Me.txt_OT4)
        Me.gbCHR.Controls.Add(Me.txt_OT3)
        Me.gbCHR.Controls.Add(Me.txt_OT2)
        Me.gbCHR.Controls.Add(Me.txt_OT1)
        Me.gbCHR.Controls.Add(Me.ckbTimeFIN)
        Me.gbCHR.Controls.Add(Me.mskTimeFin)
        Me.gbCHR.Controls.Add(Me.Label14)
        Me.gbCHR.Controls.Add(Me.Label13)
        Me.gbCHR.Controls.Add(Me.mskTime_countHour)
        Me.gbCHR.Controls.Add(Me.mskTotalTimeF)
        Me.gbCHR.Controls.Add(Me.Label18)
        Me.gbCHR.Controls.Add(Me.Label19)
        Me.gbCHR.Location = New System.Drawing.Point(8, 60)
        Me.gbCHR.Name = "gbCHR"
        Me.gbCHR.Size = New System.Drawing.Size(200, 207)
        Me.gbCHR.TabIndex = 250
        Me.gbCHR.TabStop = False
        Me.gbCHR.Visible = False
        '
        'StartBreak
        '
        Me.StartBreak.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StartBreak.Location = New System.Drawing.Point(136, 136)
        Me.StartBreak.Mask = "##:##"
        Me.StartBreak.Name = "StartBreak"
        Me.StartBreak.Size = New System.Drawing.Size(40, 20)
        Me.StartBreak.TabIndex = 253
        Me.StartBreak.Text = "  :  "
        Me.StartBreak.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StartBreak.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(8, 141)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(115, 13)
        Me.Label67.TabIndex = 252
        Me.Label67.Text = "เริ่มมพักจากทำงานแล้ว"
        Me.Label67.Visible = False
        '
        'mskTimeF
        '
        Me.mskTimeF.BackColor = System.Drawing.Color.White
        Me.mskTimeF.Location = New System.Drawing.Point(136, 16)
        Me.mskTimeF.Mask = "##:##"
        Me.mskTimeF.Name = "mskTimeF"
        Me.mskTimeF.Size = New System.Drawing.Size(40, 20)
        Me.mskTimeF.TabIndex = 236
        Me.mskTimeF.Text = "  :  "
        Me.mskTimeF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtckMoveBeforce2
        '
        Me.txtckMoveBeforce2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtckMoveBeforce2.Location = New System.Drawing.Point(104, 64)
        Me.txtckMoveBeforce2.Name = "txtckMoveBeforce2"
        Me.txtckMoveBeforce2.Size = New System.Drawing.Size(32, 20)
        Me.txtckMoveBeforce2.TabIndex = 251
        Me.txtckMoveBeforce2.Visible = False
        '
        'txtCkMoveLate2
        '
        Me.txtCkMoveLate2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCkMoveLate2.Location = New System.Drawing.Point(72, 64)
        Me.txtCkMoveLate2.Name = "txtCkMoveLate2"
        Me.txtCkMoveLate2.Size = New System.Drawing.Size(32, 20)
        Me.txtCkMoveLate2.TabIndex = 250
        Me.txtCkMoveLate2.Visible = False
        '
        'ckbTimeFOut
        '
        Me.ckbTimeFOut.Location = New System.Drawing.Point(104, 32)
        Me.ckbTimeFOut.Name = "ckbTimeFOut"
        Me.ckbTimeFOut.Size = New System.Drawing.Size(99, 32)
        Me.ckbTimeFOut.TabIndex = 249
        Me.ckbTimeFOut.Text = "เทียบเวลาออก"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(128, 160)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 13)
        Me.Label16.TabIndex = 248
        Me.Label16.Text = "โอทีรายวัน"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(24, 160)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 13)
        Me.Label15.TabIndex = 247
        Me.Label15.Text = "โอทีรายเดือน"
        '
        'txt_OT4
        '
        Me.txt_OT4.BackColor = System.Drawing.Color.MistyRose
        Me.txt_OT4.ContextMenu = Me.CM2
        Me.txt_OT4.Location = New System.Drawing.Point(152, 181)
        Me.txt_OT4.Name = "txt_OT4"
        Me.txt_OT4.Size = New System.Drawing.Size(24, 20)
        Me.txt_OT4.TabIndex = 246
        Me.txt_OT4.Text = "0"
        '
        'txt_OT3
        '
        Me.txt_OT3.BackColor = System.Drawing.Color.Honeydew
        Me.txt_OT3.ContextMenu = Me.CM2
        Me.txt_OT3.Location = New System.Drawing.Point(128, 181)
        Me.txt_OT3.Name = "txt_OT3"
        Me.txt_OT3.Size = New System.Drawing.Size(24, 20)
        Me.txt_OT3.TabIndex = 245
        Me.txt_OT3.Text = "0"
        '
        'txt_OT2
        '
        Me.txt_OT2.BackColor = System.Drawing.Color.MistyRose
        Me.txt_OT2.ContextMenu = Me.CM2
        Me.txt_OT2.Location = New System.Drawing.Point(56, 181)
        Me.txt_OT2.Name = "txt_OT2"
        Me.txt_OT2.Size = New System.Drawing.Size(24, 20)
        Me.txt_OT2.TabIndex = 244
        Me.txt_OT2.Text = "0"
        '
        'txt_OT1
        '
        Me.txt_OT1.BackColor = System.Drawing.Color.Honeydew
        Me.txt_OT1.ContextMenu = Me.CM2
        Me.txt_OT1.Location = New System.Drawing.Point(32, 181)
        Me.txt_OT1.Name = "txt_OT1"
        Me.txt_OT1.Size = New System.Drawing.Size(24, 20)
        Me.txt_OT1.TabIndex = 243
        Me.txt_OT1.Text = "0"
        '
        'ckbTimeFIN
        '
        Me.ckbTimeFIN.Location = New System.Drawing.Point(16, 32)
        Me.ckbTimeFIN.Name = "ckbTimeFIN"
        Me.ckbTimeFIN.Size = New System.Drawing.Size(96, 32)
        Me.ckbTimeFIN.TabIndex = 242
        Me.ckbTimeFIN.Text = "เทียบเวลาเข้า"
        '
        'mskTimeFin
        '
        Me.mskTimeFin.BackColor = System.Drawing.Color.White
        Me.mskTimeFin.Location = New System.Drawing.Point(136, 64)
        Me.mskTimeFin.Mask = "##:##"
        Me.mskTimeFin.Name = "mskTimeFin"
        Me.mskTimeFin.Size = New System.Drawing.Size(40, 20)
        Me.mskTimeFin.TabIndex = 237
        Me.mskTimeFin.Text = "  :  "
        Me.mskTimeFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(8, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 240
        Me.Label14.Text = "เวลาเข้างาน"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(8, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 239
        Me.Label13.Text = "เริ่มการรูดบัตร"
        '
        'mskTime_countHour
        '
        Me.mskTime_countHour.BackColor = System.Drawing.Color.White
        Me.mskTime_countHour.Location = New System.Drawing.Point(136, 88)
        Me.mskTime_countHour.Mask = "##:##"
        Me.mskTime_countHour.Name = "mskTime_countHour"
        Me.mskTime_countHour.Size = New System.Drawing.Size(40, 20)
        Me.mskTime_countHour.TabIndex = 238
        Me.mskTime_countHour.Text = "  :  "
        Me.mskTime_countHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mskTotalTimeF
        '
        Me.mskTotalTimeF.BackColor = System.Drawing.Color.White
        Me.mskTotalTimeF.Location = New System.Drawing.Point(136, 112)
        Me.mskTotalTimeF.Mask = "##:##"
        Me.mskTotalTimeF.Name = "mskTotalTimeF"
        Me.mskTotalTimeF.Size = New System.Drawing.Size(40, 20)
        Me.mskTotalTimeF.TabIndex = 239
        Me.mskTotalTimeF.Text = "  :  "
        Me.mskTotalTimeF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(8, 120)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "รวมเวลาพัก"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(8, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 13)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "ชัวโมงการทำงาน/วัน"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.Label48)
        Me.GroupBox7.Controls.Add(Me.Label49)
        Me.GroupBox7.Controls.Add(Me.LamtanOT8)
        Me.GroupBox7.Controls.Add(Me.LamtanOT7)
        Me.GroupBox7.Controls.Add(Me.Label47)
        Me.GroupBox7.Controls.Add(Me.Label46)
        Me.GroupBox7.Controls.Add(Me.TextBox3)
        Me.GroupBox7.Controls.Add(Me.LamtanOT6)
        Me.GroupBox7.Controls.Add(Me.LamtanOT5)
        Me.GroupBox7.Controls.Add(Me.LamtanOT3)
        Me.GroupBox7.Controls.Add(Me.LamtanOT4)
        Me.GroupBox7.Controls.Add(Me.LamtanOT2)
        Me.GroupBox7.Controls.Add(Me.LamtanOT1)
        Me.GroupBox7.Controls.Add(Me.Label52)
        Me.GroupBox7.Controls.Add(Me.Label53)
        Me.GroupBox7.Location = New System.Drawing.Point(533, 60)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(259, 112)
        Me.GroupBox7.TabIndex = 271
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "การคิดโอทีก่อนเวลาพิเศษ"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(232, 42)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(27, 13)
        Me.Label48.TabIndex = 281
        Me.Label48.Text = "นาที"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(232, 19)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(27, 13)
        Me.Label49.TabIndex = 280
        Me.Label49.Text = "นาที"
        '
        'LamtanOT8
        '
        Me.LamtanOT8.BackColor = System.Drawing.Color.White
        Me.LamtanOT8.Location = New System.Drawing.Point(206, 41)
        Me.LamtanOT8.Name = "LamtanOT8"
        Me.LamtanOT8.Size = New System.Drawing.Size(24, 20)
        Me.LamtanOT8.TabIndex = 279
        Me.LamtanOT8.Text = "0"
        Me.ToolTip1.SetToolTip(Me.LamtanOT8, "โอทีวันทำงานปกติ")
        '
        'LamtanOT7
        '
        Me.LamtanOT7.BackColor = System.Drawing.Color.White
        Me.LamtanOT7.Location = New System.Drawing.Point(206, 17)
        Me.LamtanOT7.Name = "LamtanOT7"
        Me.LamtanOT7.Size = New System.Drawing.Size(24, 20)
        Me.LamtanOT7.TabIndex = 278
        Me.LamtanOT7.Text = "0"
        Me.ToolTip1.SetToolTip(Me.LamtanOT7, "โอทีวันทำงานปกติ")
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(146, 41)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 13)
        Me.Label47.TabIndex = 277
        Me.Label47.Text = "แรง  / โอที"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(146, 18)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(58, 13)
        Me.Label46.TabIndex = 276
        Me.Label46.Text = "แรง  / โอที"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.ForeColor = System.Drawing.Color.Red
        Me.TextBox3.Location = New System.Drawing.Point(24, 66)
        Me.TextBox3.MaxLength = 49
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(121, 40)
        Me.TextBox3.TabIndex = 275
        Me.TextBox3.Text = "จะจ่ายโอทีให้เมื่อมีการ บันทึกเวลาตามที่กำหนด"
        '
        'LamtanOT6
        '
        Me.LamtanOT6.BackColor = System.Drawing.Color.White
        Me.LamtanOT6.ContextMenu = Me.CM2
        Me.LamtanOT6.Location = New System.Drawing.Point(118, 40)
        Me.LamtanOT6.Name = "LamtanOT6"
        Me.LamtanOT6.Size = New System.Drawing.Size(24, 20)
        Me.LamtanOT6.TabIndex = 273
        Me.LamtanOT6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.LamtanOT6, "โอทีวันทำงานปกติ")
        '
        'LamtanOT5
        '
        Me.LamtanOT5.BackColor = System.Drawing.Color.White
        Me.LamtanOT5.Location = New System.Drawing.Point(72, 40)
        Me.LamtanOT5.Mask = "##:##"
        Me.LamtanOT5.Name = "LamtanOT5"
        Me.LamtanOT5.Size = New System.Drawing.Size(40, 20)
        Me.LamtanOT5.TabIndex = 18
        Me.LamtanOT5.Text = "  :  "
        Me.LamtanOT5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LamtanOT3
        '
        Me.LamtanOT3.BackColor = System.Drawing.Color.White
        Me.LamtanOT3.ContextMenu = Me.CM2
        Me.LamtanOT3.Location = New System.Drawing.Point(118, 16)
        Me.LamtanOT3.Name = "LamtanOT3"
        Me.LamtanOT3.Size = New System.Drawing.Size(24, 20)
        Me.LamtanOT3.TabIndex = 272
        Me.LamtanOT3.Text = "0"
        Me.ToolTip1.SetToolTip(Me.LamtanOT3, "โอทีวันทำงานปกติ")
        '
        'LamtanOT4
        '
        Me.LamtanOT4.BackColor = System.Drawing.Color.White
        Me.LamtanOT4.Location = New System.Drawing.Point(24, 40)
        Me.LamtanOT4.Mask = "##:##"
        Me.LamtanOT4.Name = "LamtanOT4"
        Me.LamtanOT4.Size = New System.Drawing.Size(40, 20)
        Me.LamtanOT4.TabIndex = 17
        Me.LamtanOT4.Text = "  :  "
        Me.LamtanOT4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LamtanOT2
        '
        Me.LamtanOT2.BackColor = System.Drawing.Color.White
        Me.LamtanOT2.Location = New System.Drawing.Point(72, 16)
        Me.LamtanOT2.Mask = "##:##"
        Me.LamtanOT2.Name = "LamtanOT2"
        Me.LamtanOT2.Size = New System.Drawing.Size(40, 20)
        Me.LamtanOT2.TabIndex = 16
        Me.LamtanOT2.Text = "  :  "
        Me.LamtanOT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LamtanOT1
        '
        Me.LamtanOT1.BackColor = System.Drawing.Color.White
    End Sub

End Class
