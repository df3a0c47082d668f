Partial Class frmConfigShift
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigShift))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(533, 425)
        Me.TextBox1.MaxLength = 49
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(272, 20)
        Me.TextBox1.TabIndex = 276
        Me.TextBox1.Text = "** รหัสกะ ตัวแรก จะเป็นค่า  Rank (A/B/C/S)"
        Me.TextBox1.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.Label56)
        Me.GroupBox9.Controls.Add(Me.Label57)
        Me.GroupBox9.Controls.Add(Me.LateDelinewBD2)
        Me.GroupBox9.Controls.Add(Me.LateDelinewBD1)
        Me.GroupBox9.Controls.Add(Me.Label51)
        Me.GroupBox9.Controls.Add(Me.LateDelinew2)
        Me.GroupBox9.Controls.Add(Me.LateDelinew1)
        Me.GroupBox9.Controls.Add(Me.Label58)
        Me.GroupBox9.Enabled = False
        Me.GroupBox9.Location = New System.Drawing.Point(536, 340)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(269, 80)
        Me.GroupBox9.TabIndex = 272
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ค่ารถโอที "
        Me.GroupBox9.Visible = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(208, 13)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(51, 13)
        Me.Label56.TabIndex = 254
        Me.Label56.Text = "รายเดือน"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(169, 13)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(39, 13)
        Me.Label57.TabIndex = 253
        Me.Label57.Text = "รายวัน"
        '
        'LateDelinewBD2
        '
        Me.LateDelinewBD2.BackColor = System.Drawing.Color.Honeydew
        Me.LateDelinewBD2.Location = New System.Drawing.Point(215, 56)
        Me.LateDelinewBD2.Name = "LateDelinewBD2"
        Me.LateDelinewBD2.Size = New System.Drawing.Size(32, 20)
        Me.LateDelinewBD2.TabIndex = 247
        Me.LateDelinewBD2.Text = "0"
        '
        'LateDelinewBD1
        '
        Me.LateDelinewBD1.BackColor = System.Drawing.Color.MistyRose
        Me.LateDelinewBD1.Location = New System.Drawing.Point(176, 56)
        Me.LateDelinewBD1.Name = "LateDelinewBD1"
        Me.LateDelinewBD1.Size = New System.Drawing.Size(32, 20)
        Me.LateDelinewBD1.TabIndex = 246
        Me.LateDelinewBD1.Text = "0"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(4, 61)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(123, 13)
        Me.Label51.TabIndex = 245
        Me.Label51.Text = "วันหยุด จ่ายเมื่อมาทำโอที"
        '
        'LateDelinew2
        '
        Me.LateDelinew2.BackColor = System.Drawing.Color.Honeydew
        Me.LateDelinew2.Location = New System.Drawing.Point(215, 32)
        Me.LateDelinew2.Name = "LateDelinew2"
        Me.LateDelinew2.Size = New System.Drawing.Size(32, 20)
        Me.LateDelinew2.TabIndex = 196
        Me.LateDelinew2.Text = "0"
        '
        'LateDelinew1
        '
        Me.LateDelinew1.BackColor = System.Drawing.Color.MistyRose
        Me.LateDelinew1.Location = New System.Drawing.Point(176, 32)
        Me.LateDelinew1.Name = "LateDelinew1"
        Me.LateDelinew1.Size = New System.Drawing.Size(32, 20)
        Me.LateDelinew1.TabIndex = 195
        Me.LateDelinew1.Text = "0"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(4, 40)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(158, 13)
        Me.Label58.TabIndex = 21
        Me.Label58.Text = "วันปกติ(จ่ายเมื่อทำโอทีก่อน/หลัง)"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.Label50)
        Me.GroupBox8.Controls.Add(Me.FoodMMthD)
        Me.GroupBox8.Controls.Add(Me.FoodMMthM)
        Me.GroupBox8.Controls.Add(Me.Label54)
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Location = New System.Drawing.Point(536, 270)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(172, 57)
        Me.GroupBox8.TabIndex = 272
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "ค่าอาหาร(กรณีไม่จัดกลางวัน)"
        Me.GroupBox8.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(8, 37)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(58, 13)
        Me.Label50.TabIndex = 253
        Me.Label50.Text = "จำนวนเงิน"
        '
        'FoodMMthD
        '
        Me.FoodMMthD.BackColor = System.Drawing.Color.White
        Me.FoodMMthD.Location = New System.Drawing.Point(88, 33)
        Me.FoodMMthD.Name = "FoodMMthD"
        Me.FoodMMthD.Size = New System.Drawing.Size(28, 20)
        Me.FoodMMthD.TabIndex = 81
        Me.FoodMMthD.Text = "0"
        '
        'FoodMMthM
        '
        Me.FoodMMthM.BackColor = System.Drawing.Color.White
        Me.FoodMMthM.Location = New System.Drawing.Point(120, 33)
        Me.FoodMMthM.Name = "FoodMMthM"
        Me.FoodMMthM.Size = New System.Drawing.Size(31, 20)
        Me.FoodMMthM.TabIndex = 82
        Me.FoodMMthM.Text = "0"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Location = New System.Drawing.Point(117, 17)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(51, 13)
        Me.Label54.TabIndex = 252
        Me.Label54.Text = "รายเดือน"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(78, 17)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(39, 13)
        Me.Label55.TabIndex = 251
        Me.Label55.Text = "รายวัน"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.CountShift)
        Me.GroupBox5.Location = New System.Drawing.Point(350, 456)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(169, 50)
        Me.GroupBox5.TabIndex = 270
        Me.GroupBox5.TabStop = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 13)
        Me.Label38.TabIndex = 270
        Me.Label38.Text = "ตัวคูณกะ/เวร"
        '
        'CountShift
        '
        Me.CountShift.BackColor = System.Drawing.Color.Red
        Me.CountShift.Location = New System.Drawing.Point(88, 16)
        Me.CountShift.Name = "CountShift"
        Me.CountShift.Size = New System.Drawing.Size(32, 20)
        Me.CountShift.TabIndex = 269
        Me.ToolTip1.SetToolTip(Me.CountShift, "ใส่จำนวนนาทีขั้นต่ำที่ไม่คิดโอที")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtPrineno)
        Me.GroupBox2.Controls.Add(Me.txt_Shift_Name)
        Me.GroupBox2.Controls.Add(Me.mccDayorNight)
        Me.GroupBox2.Controls.Add(Me.GroupBox16)
        Me.GroupBox2.Controls.Add(Me.CanNotRequestOT)
        Me.GroupBox2.Controls.Add(Me.LateDelinew3)
        Me.GroupBox2.Controls.Add(Me.ckShiftkiTo)
        Me.GroupBox2.Controls.Add(Me.CK_LimilOTLow)
        Me.GroupBox2.Controls.Add(Me.TShiftRam)
        Me.GroupBox2.Controls.Add(Me.Tram)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.s6)
        Me.GroupBox2.Controls.Add(Me.s5)
        Me.GroupBox2.Controls.Add(Me.s4)
        Me.GroupBox2.Controls.Add(Me.s3)
        Me.GroupBox2.Controls.Add(Me.s2)
        Me.GroupBox2.Controls.Add(Me.s1)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.bttPRIROVEX)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.GroupBox17)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.txt_Shift_Code)
        Me.GroupBox2.Controls.Add(Me.GroupBox22)
        Me.GroupBox2.Controls.Add(Me.GroupBox23)
        Me.GroupBox2.Controls.Add(Me.GroupBox20)
        Me.GroupBox2.Controls.Add(Me.GroupBox18)
        Me.GroupBox2.Controls.Add(Me.GroupBox24)
        Me.GroupBox2.Controls.Add(Me.GroupBox26)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.GroupBox27)
        Me.GroupBox2.Controls.Add(Me.GroupBox21)
        Me.GroupBox2.Controls.Add(Me.GroupBox25)
        Me.GroupBox2.Controls.Add(Me.ckCalOTAutoShift)
        Me.GroupBox2.Controls.Add(Me.ckHreal)
        Me.GroupBox2.Controls.Add(Me.rdb_1)
        Me.GroupBox2.Controls.Add(Me.rdb_2)
        Me.GroupBox2.Controls.Add(Me.cksplitShift)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.GroupBox14)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.GroupBox15)
        Me.GroupBox2.Controls.Add(Me.gbCHR)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(6, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(521, 456)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        '
        'txtPrineno
        '
        Me.txtPrineno.BackColor = System.Drawing.Color.Red
        Me.txtPrineno.Location = New System.Drawing.Point(446, 400)
        Me.txtPrineno.Name = "txtPrineno"
        Me.txtPrineno.Size = New System.Drawing.Size(32, 20)
        Me.txtPrineno.TabIndex = 280
        Me.ToolTip1.SetToolTip(Me.txtPrineno, "ค่ากะก่อนเริ่มงาน")
        Me.txtPrineno.Visible = False
        '
        'txt_Shift_Name
        '
        Me.txt_Shift_Name.BackColor = System.Drawing.Color.White
        Me.txt_Shift_Name.Location = New System.Drawing.Point(56, 43)
        Me.txt_Shift_Name.MaxLength = 49
        Me.txt_Shift_Name.Name = "txt_Shift_Name"
        Me.txt_Shift_Name.Size = New System.Drawing.Size(104, 20)
        Me.txt_Shift_Name.TabIndex = 2
        '
        'mccDayorNight
        '
        Me.mccDayorNight.BackColor = System.Drawing.SystemColors.Window
        Me.mccDayorNight.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccDayorNight.DesignTimeLayout = GridEXLayout1
        Me.mccDayorNight.DisplayMember = "P_Name"
        Me.mccDayorNight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccDayorNight.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccDayorNight.Location = New System.Drawing.Point(100, 13)
        Me.mccDayorNight.Name = "mccDayorNight"
        Me.mccDayorNight.Size = New System.Drawing.Size(57, 20)
        Me.mccDayorNight.TabIndex = 279
        Me.mccDayorNight.ValueMember = "ID"
        Me.mccDayorNight.Visible = False
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox16.Controls.Add(Me.txtM_HD8)
        Me.GroupBox16.Controls.Add(Me.txtM_HD7)
        Me.GroupBox16.Controls.Add(Me.txtM_HD6)
        Me.GroupBox16.Controls.Add(Me.txtM_HD5)
        Me.GroupBox16.Controls.Add(Me.txtM_HD4)
        Me.GroupBox16.Controls.Add(Me.txtM_HD3)
        Me.GroupBox16.Controls.Add(Me.txtM_HD2)
        Me.GroupBox16.Controls.Add(Me.txtM_HD1)
        Me.GroupBox16.Controls.Add(Me.txtM_H8)
        Me.GroupBox16.Controls.Add(Me.txtM_H7)
        Me.GroupBox16.Controls.Add(Me.txtM_H6)
        Me.GroupBox16.Controls.Add(Me.txtM_H5)
        Me.GroupBox16.Controls.Add(Me.txtM_H4)
        Me.GroupBox16.Controls.Add(Me.txtM_H3)
        Me.GroupBox16.Controls.Add(Me.txtM_H2)
        Me.GroupBox16.Controls.Add(Me.txtM_H1)
        Me.GroupBox16.Controls.Add(Me.txtM_D8)
        Me.GroupBox16.Controls.Add(Me.txtM_D7)
        Me.GroupBox16.Controls.Add(Me.txtM_D6)
        Me.GroupBox16.Controls.Add(Me.txtM_D5)
        Me.GroupBox16.Controls.Add(Me.txtM_D4)
        Me.GroupBox16.Controls.Add(Me.txtM_D3)
        Me.GroupBox16.Controls.Add(Me.txtM_D2)
        Me.GroupBox16.Controls.Add(Me.txtM_D1)
        Me.GroupBox16.Location = New System.Drawing.Point(336, 60)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(88, 208)
        Me.GroupBox16.TabIndex = 7
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "รายเดือน"
        '
        'txtM_HD8
        '
        Me.txtM_HD8.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_HD8.ContextMenu = Me.CM2
        Me.txtM_HD8.Location = New System.Drawing.Point(56, 182)
        Me.txtM_HD8.Name = "txtM_HD8"
        Me.txtM_HD8.Size = New System.Drawing.Size(24, 20)
        Me.txtM_HD8.TabIndex = 75
        Me.txtM_HD8.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_HD8, "โอทีวันหยุดประเพณี")
        '
        'txtM_HD7
        '
        Me.txtM_HD7.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_HD7.ContextMenu = Me.CM2
        Me.txtM_HD7.Location = New System.Drawing.Point(56, 158)
        Me.txtM_HD7.Name = "txtM_HD7"
        Me.txtM_HD7.Size = New System.Drawing.Size(24, 20)
        Me.txtM_HD7.TabIndex = 69
        Me.txtM_HD7.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_HD7, "โอทีวันหยุดประเพณี")
        '
        'txtM_HD6
        '
        Me.txtM_HD6.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_HD6.ContextMenu = Me.CM2
        Me.txtM_HD6.Location = New System.Drawing.Point(56, 134)
        Me.txtM_HD6.Name = "txtM_HD6"
        Me.txtM_HD6.Size = New System.Drawing.Size(24, 20)
        Me.txtM_HD6.TabIndex = 63
        Me.txtM_HD6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_HD6, "โอทีวันหยุดประเพณี")
        '
        'txtM_HD5
        '
        Me.txtM_HD5.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_HD5.ContextMenu = Me.CM2
        Me.txtM_HD5.Location = New System.Drawing.Point(56, 110)
        Me.txtM_HD5.Name = "txtM_HD5"
        Me.txtM_HD5.Size = New System.Drawing.Size(24, 20)
        Me.txtM_HD5.TabIndex = 57
        Me.txtM_HD5.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_HD5, "โอทีวันหยุดประเพณี")
        '
        'txtM_HD4
        '
        Me.txtM_HD4.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_HD4.ContextMenu = Me.CM2
        Me.txtM_HD4.Location = New System.Drawing.Point(56, 86)
        Me.txtM_HD4.Name = "txtM_HD4"
        Me.txtM_HD4.Size = New System.Drawing.Size(24, 20)
        Me.txtM_HD4.TabIndex = 51
        Me.txtM_HD4.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_HD4, "โอทีวันหยุดประเพณี")
        '
        'txtM_HD3
        '
        Me.txtM_HD3.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_HD3.ContextMenu = Me.CM2
        Me.txtM_HD3.Location = New System.Drawing.Point(56, 62)
        Me.txtM_HD3.Name = "txtM_HD3"
        Me.txtM_HD3.Size = New System.Drawing.Size(24, 20)
        Me.txtM_HD3.TabIndex = 45
        Me.txtM_HD3.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_HD3, "โอทีวันหยุดประเพณี")
        '
        'txtM_HD2
        '
        Me.txtM_HD2.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_HD2.ContextMenu = Me.CM2
        Me.txtM_HD2.Location = New System.Drawing.Point(56, 38)
        Me.txtM_HD2.Name = "txtM_HD2"
        Me.txtM_HD2.Size = New System.Drawing.Size(24, 20)
        Me.txtM_HD2.TabIndex = 39
        Me.txtM_HD2.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_HD2, "โอทีวันหยุดประเพณี")
        '
        'txtM_HD1
        '
        Me.txtM_HD1.BackColor = System.Drawing.Color.MistyRose
        Me.txtM_HD1.ContextMenu = Me.CM2
        Me.txtM_HD1.Location = New System.Drawing.Point(56, 14)
        Me.txtM_HD1.Name = "txtM_HD1"
        Me.txtM_HD1.Size = New System.Drawing.Size(24, 20)
        Me.txtM_HD1.TabIndex = 33
        Me.txtM_HD1.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_HD1, "โอทีวันหยุดประเพณี")
        '
        'txtM_H8
        '
        Me.txtM_H8.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_H8.ContextMenu = Me.CM2
        Me.txtM_H8.Location = New System.Drawing.Point(32, 182)
        Me.txtM_H8.Name = "txtM_H8"
        Me.txtM_H8.Size = New System.Drawing.Size(24, 20)
        Me.txtM_H8.TabIndex = 74
        Me.txtM_H8.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_H8, "โอทีวันหยุดปกติ")
        '
        'txtM_H7
        '
        Me.txtM_H7.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_H7.ContextMenu = Me.CM2
        Me.txtM_H7.Location = New System.Drawing.Point(32, 158)
        Me.txtM_H7.Name = "txtM_H7"
        Me.txtM_H7.Size = New System.Drawing.Size(24, 20)
        Me.txtM_H7.TabIndex = 68
        Me.txtM_H7.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_H7, "โอทีวันหยุดปกติ")
        '
        'txtM_H6
        '
        Me.txtM_H6.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_H6.ContextMenu = Me.CM2
        Me.txtM_H6.Location = New System.Drawing.Point(32, 134)
        Me.txtM_H6.Name = "txtM_H6"
        Me.txtM_H6.Size = New System.Drawing.Size(24, 20)
        Me.txtM_H6.TabIndex = 62
        Me.txtM_H6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_H6, "โอทีวันหยุดปกติ")
        '
        'txtM_H5
        '
        Me.txtM_H5.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_H5.ContextMenu = Me.CM2
        Me.txtM_H5.Location = New System.Drawing.Point(32, 110)
        Me.txtM_H5.Name = "txtM_H5"
        Me.txtM_H5.Size = New System.Drawing.Size(24, 20)
        Me.txtM_H5.TabIndex = 56
        Me.txtM_H5.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_H5, "โอทีวันหยุดปกติ")
        '
        'txtM_H4
        '
        Me.txtM_H4.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_H4.ContextMenu = Me.CM2
        Me.txtM_H4.Location = New System.Drawing.Point(32, 86)
        Me.txtM_H4.Name = "txtM_H4"
        Me.txtM_H4.Size = New System.Drawing.Size(24, 20)
        Me.txtM_H4.TabIndex = 50
        Me.txtM_H4.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_H4, "โอทีวันหยุดปกติ")
        '
        'txtM_H3
        '
        Me.txtM_H3.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_H3.ContextMenu = Me.CM2
        Me.txtM_H3.Location = New System.Drawing.Point(32, 62)
        Me.txtM_H3.Name = "txtM_H3"
        Me.txtM_H3.Size = New System.Drawing.Size(24, 20)
        Me.txtM_H3.TabIndex = 44
        Me.txtM_H3.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_H3, "โอทีวันหยุดปกติ")
        '
        'txtM_H2
        '
        Me.txtM_H2.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_H2.ContextMenu = Me.CM2
        Me.txtM_H2.Location = New System.Drawing.Point(32, 38)
        Me.txtM_H2.Name = "txtM_H2"
        Me.txtM_H2.Size = New System.Drawing.Size(24, 20)
        Me.txtM_H2.TabIndex = 38
        Me.txtM_H2.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_H2, "โอทีวันหยุดปกติ")
        '
        'txtM_H1
        '
        Me.txtM_H1.BackColor = System.Drawing.Color.Honeydew
        Me.txtM_H1.ContextMenu = Me.CM2
        Me.txtM_H1.Location = New System.Drawing.Point(32, 14)
        Me.txtM_H1.Name = "txtM_H1"
        Me.txtM_H1.Size = New System.Drawing.Size(24, 20)
        Me.txtM_H1.TabIndex = 32
        Me.txtM_H1.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_H1, "โอทีวันหยุดปกติ")
        '
        'txtM_D8
        '
        Me.txtM_D8.BackColor = System.Drawing.Color.White
        Me.txtM_D8.ContextMenu = Me.CM2
        Me.txtM_D8.Location = New System.Drawing.Point(8, 182)
        Me.txtM_D8.Name = "txtM_D8"
        Me.txtM_D8.Size = New System.Drawing.Size(24, 20)
        Me.txtM_D8.TabIndex = 73
        Me.txtM_D8.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_D8, "โอทีวันทำงานปกติ")
        '
        'txtM_D7
        '
        Me.txtM_D7.BackColor = System.Drawing.Color.White
        Me.txtM_D7.ContextMenu = Me.CM2
        Me.txtM_D7.Location = New System.Drawing.Point(8, 158)
        Me.txtM_D7.Name = "txtM_D7"
        Me.txtM_D7.Size = New System.Drawing.Size(24, 20)
        Me.txtM_D7.TabIndex = 67
        Me.txtM_D7.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_D7, "โอทีวันทำงานปกติ")
        '
        'txtM_D6
        '
        Me.txtM_D6.BackColor = System.Drawing.Color.White
        Me.txtM_D6.ContextMenu = Me.CM2
        Me.txtM_D6.Location = New System.Drawing.Point(8, 134)
        Me.txtM_D6.Name = "txtM_D6"
        Me.txtM_D6.Size = New System.Drawing.Size(24, 20)
        Me.txtM_D6.TabIndex = 61
        Me.txtM_D6.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_D6, "โอทีวันทำงานปกติ")
        '
        'txtM_D5
        '
        Me.txtM_D5.BackColor = System.Drawing.Color.White
        Me.txtM_D5.ContextMenu = Me.CM2
        Me.txtM_D5.Location = New System.Drawing.Point(8, 110)
        Me.txtM_D5.Name = "txtM_D5"
        Me.txtM_D5.Size = New System.Drawing.Size(24, 20)
        Me.txtM_D5.TabIndex = 55
        Me.txtM_D5.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_D5, "โอทีวันทำงานปกติ")
        '
        'txtM_D4
        '
        Me.txtM_D4.BackColor = System.Drawing.Color.White
        Me.txtM_D4.ContextMenu = Me.CM2
        Me.txtM_D4.Location = New System.Drawing.Point(8, 86)
        Me.txtM_D4.Name = "txtM_D4"
        Me.txtM_D4.Size = New System.Drawing.Size(24, 20)
        Me.txtM_D4.TabIndex = 49
        Me.txtM_D4.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_D4, "โอทีวันทำงานปกติ")
        '
        'txtM_D3
        '
        Me.txtM_D3.BackColor = System.Drawing.Color.White
        Me.txtM_D3.ContextMenu = Me.CM2
        Me.txtM_D3.Location = New System.Drawing.Point(8, 62)
        Me.txtM_D3.Name = "txtM_D3"
        Me.txtM_D3.Size = New System.Drawing.Size(24, 20)
        Me.txtM_D3.TabIndex = 43
        Me.txtM_D3.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_D3, "โอทีวันทำงานปกติ")
        '
        'txtM_D2
        '
        Me.txtM_D2.BackColor = System.Drawing.Color.White
        Me.txtM_D2.ContextMenu = Me.CM2
        Me.txtM_D2.Location = New System.Drawing.Point(8, 38)
        Me.txtM_D2.Name = "txtM_D2"
        Me.txtM_D2.Size = New System.Drawing.Size(24, 20)
        Me.txtM_D2.TabIndex = 37
        Me.txtM_D2.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_D2, "โอทีวันทำงานปกติ")
        '
        'txtM_D1
        '
        Me.txtM_D1.BackColor = System.Drawing.Color.White
        Me.txtM_D1.ContextMenu = Me.CM2
        Me.txtM_D1.Location = New System.Drawing.Point(8, 14)
        Me.txtM_D1.Name = "txtM_D1"
        Me.txtM_D1.Size = New System.Drawing.Size(24, 20)
        Me.txtM_D1.TabIndex = 31
        Me.txtM_D1.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txtM_D1, "โอทีวันทำงานปกติ")
        '
        'CanNotRequestOT
        '
        Me.CanNotRequestOT.Location = New System.Drawing.Point(273, 42)
        Me.CanNotRequestOT.Name = "CanNotRequestOT"
        Me.CanNotRequestOT.Size = New System.Drawing.Size(118, 23)
        Me.CanNotRequestOT.TabIndex = 274
        Me.CanNotRequestOT.Text = "ห้ามขอโอที (web)"
        '
        'LateDelinew3
        '
        Me.LateDelinew3.BackColor = System.Drawing.Color.MistyRose
        Me.LateDelinew3.Location = New System.Drawing.Point(518, 425)
        Me.LateDelinew3.Name = "LateDelinew3"
        Me.LateDelinew3.Size = New System.Drawing.Size(32, 20)
        Me.LateDelinew3.TabIndex = 195
        Me.LateDelinew3.Text = "0"
        Me.LateDelinew3.Visible = False
        '
        'ckShiftkiTo
        '
        Me.ckShiftkiTo.Location = New System.Drawing.Point(214, 399)
        Me.ckShiftkiTo.Name = "ckShiftkiTo"
        Me.ckShiftkiTo.Size = New System.Drawing.Size(242, 23)
        Me.ckShiftkiTo.TabIndex = 276
        Me.ckShiftkiTo.Text = "ค่ากะต่อวันจ่ายตามแรง [ค่าแรง/8]x1.5x2"
        Me.ckShiftkiTo.Visible = False
        '
        'CK_LimilOTLow
        '
        Me.CK_LimilOTLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CK_LimilOTLow.Location = New System.Drawing.Point(450, 8)
        Me.CK_LimilOTLow.Name = "CK_LimilOTLow"
        Me.CK_LimilOTLow.Size = New System.Drawing.Size(24, 20)
        Me.CK_LimilOTLow.TabIndex = 268
        Me.ToolTip1.SetToolTip(Me.CK_LimilOTLow, "ใส่จำนวนนาทีขั้นต่ำที่ไม่คิดโอที")
        Me.CK_LimilOTLow.Visible = False
        '
        'TShiftRam
        '
        Me.TShiftRam.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TShiftRam.Location = New System.Drawing.Point(480, 400)
        Me.TShiftRam.Name = "TShiftRam"
        Me.TShiftRam.Size = New System.Drawing.Size(32, 20)
        Me.TShiftRam.TabIndex = 273
        '
        'Tram
        '
        Me.Tram.AutoSize = True
        Me.Tram.Location = New System.Drawing.Point(217, 403)
        Me.Tram.Name = "Tram"
        Me.Tram.Size = New System.Drawing.Size(257, 13)
        Me.Tram.TabIndex = 272
        Me.Tram.Text = "กะที่ 2เวลาเข้าเท่ากับเวลาออกกะ 1 เลือนเวลาโอที นาที"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(478, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 13)
        Me.Label29.TabIndex = 269
        Me.Label29.Text = "นาที"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(328, 327)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 13)
        Me.Label23.TabIndex = 267
        Me.Label23.Text = "<"
        '
        's6
        '
        Me.s6.BackColor = System.Drawing.Color.Salmon
        Me.s6.Location = New System.Drawing.Point(480, 323)
        Me.s6.Name = "s6"
        Me.s6.Size = New System.Drawing.Size(24, 20)
        Me.s6.TabIndex = 266
        Me.s6.Text = "0"
        '
        's5
        '
        Me.s5.BackColor = System.Drawing.Color.Chartreuse
        Me.s5.Location = New System.Drawing.Point(456, 323)
        Me.s5.Name = "s5"
        Me.s5.Size = New System.Drawing.Size(24, 20)
        Me.s5.TabIndex = 265
        Me.s5.Text = "0"
        '
        's4
        '
        Me.s4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.s4.Location = New System.Drawing.Point(432, 323)
        Me.s4.Name = "s4"
        Me.s4.Size = New System.Drawing.Size(24, 20)
        Me.s4.TabIndex = 264
        Me.s4.Text = "0"
        '
        's3
        '
        Me.s3.BackColor = System.Drawing.Color.Salmon
        Me.s3.Location = New System.Drawing.Point(392, 323)
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(24, 20)
        Me.s3.TabIndex = 263
        Me.s3.Text = "0"
        '
        's2
        '
        Me.s2.BackColor = System.Drawing.Color.Chartreuse
        Me.s2.Location = New System.Drawing.Point(368, 323)
        Me.s2.Name = "s2"
        Me.s2.Size = New System.Drawing.Size(24, 20)
        Me.s2.TabIndex = 262
        Me.s2.Text = "0"
        '
        's1
        '
        Me.s1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.s1.Location = New System.Drawing.Point(344, 323)
        Me.s1.Name = "s1"
        Me.s1.Size = New System.Drawing.Size(24, 20)
        Me.s1.TabIndex = 261
        Me.s1.Text = "0"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(96, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 27)
        Me.Button1.TabIndex = 260
        Me.Button1.Text = "สาย >= 60 "
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 44)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 13)
        Me.Label22.TabIndex = 257
        Me.Label22.Text = "ชื่อกะ"
        '
        'bttPRIROVEX
        '
        Me.bttPRIROVEX.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bttPRIROVEX.Location = New System.Drawing.Point(488, 36)
        Me.bttPRIROVEX.Name = "bttPRIROVEX"
        Me.bttPRIROVEX.Size = New System.Drawing.Size(24, 24)
        Me.bttPRIROVEX.TabIndex = 254
        Me.bttPRIROVEX.Text = "#"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.SH_2)
        Me.GroupBox1.Controls.Add(Me.SH_1)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.ckbB)
        Me.GroupBox1.Controls.Add(Me.ckbA)
        Me.GroupBox1.Controls.Add(Me.TXTMAB2)
        Me.GroupBox1.Controls.Add(Me.txtMAB1)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtMAB)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 339)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 80)
        Me.GroupBox1.TabIndex = 253
        Me.GroupBox1.TabStop = False
        '
        'SH_2
        '
        Me.SH_2.BackColor = System.Drawing.Color.Honeydew
        Me.SH_2.Location = New System.Drawing.Point(162, 58)
        Me.SH_2.Name = "SH_2"
        Me.SH_2.Size = New System.Drawing.Size(32, 20)
        Me.SH_2.TabIndex = 247
        Me.SH_2.Text = "0"
        '
        'SH_1
        '
        Me.SH_1.BackColor = System.Drawing.Color.MistyRose
        Me.SH_1.Location = New System.Drawing.Point(127, 58)
        Me.SH_1.Name = "SH_1"
        Me.SH_1.Size = New System.Drawing.Size(32, 20)
        Me.SH_1.TabIndex = 246
        Me.SH_1.Text = "0"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(72, 61)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 245
        Me.Label24.Text = "ค่ากะ"
        '
        'ckbB
        '
        Me.ckbB.Location = New System.Drawing.Point(8, 56)
        Me.ckbB.Name = "ckbB"
        Me.ckbB.Size = New System.Drawing.Size(64, 24)
        Me.ckbB.TabIndex = 244
        Me.ckbB.Text = "หลัง"
        '
        'ckbA
        '
        Me.ckbA.Location = New System.Drawing.Point(8, 28)
        Me.ckbA.Name = "ckbA"
        Me.ckbA.Size = New System.Drawing.Size(64, 24)
        Me.ckbA.TabIndex = 243
        Me.ckbA.Text = "ก่อน"
        '
        'TXTMAB2
        '
        Me.TXTMAB2.BackColor = System.Drawing.Color.Honeydew
        Me.TXTMAB2.Location = New System.Drawing.Point(163, 33)
        Me.TXTMAB2.Name = "TXTMAB2"
        Me.TXTMAB2.Size = New System.Drawing.Size(32, 20)
        Me.TXTMAB2.TabIndex = 196
        Me.TXTMAB2.Text = "0"
        '
        'txtMAB1
        '
        Me.txtMAB1.BackColor = System.Drawing.Color.MistyRose
        Me.txtMAB1.Location = New System.Drawing.Point(127, 33)
        Me.txtMAB1.Name = "txtMAB1"
        Me.txtMAB1.Size = New System.Drawing.Size(32, 20)
        Me.txtMAB1.TabIndex = 195
        Me.txtMAB1.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 13)
        Me.Label21.TabIndex = 194
        Me.Label21.Text = "โอทีต่อเนื่อง "
        '
        'txtMAB
        '
        Me.txtMAB.BackColor = System.Drawing.Color.White
        Me.txtMAB.Location = New System.Drawing.Point(127, 9)
        Me.txtMAB.Name = "txtMAB"
        Me.txtMAB.Size = New System.Drawing.Size(32, 20)
        Me.txtMAB.TabIndex = 99
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(168, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 193
        Me.Label17.Text = "นาที"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(72, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "ค่าอาหาร"
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox17.Controls.Add(Me.msk_Time8E)
        Me.GroupBox17.Controls.Add(Me.msk_Time8S)
        Me.GroupBox17.Controls.Add(Me.msk_Time7E)
        Me.GroupBox17.Controls.Add(Me.msk_Time7S)
        Me.GroupBox17.Controls.Add(Me.msk_Time6E)
        Me.GroupBox17.Controls.Add(Me.msk_Time6S)
        Me.GroupBox17.Controls.Add(Me.msk_Time5E)
        Me.GroupBox17.Controls.Add(Me.msk_Time5S)
        Me.GroupBox17.Controls.Add(Me.msk_Time4E)
        Me.GroupBox17.Controls.Add(Me.msk_Time4S)
        Me.GroupBox17.Controls.Add(Me.msk_Time3E)
        Me.GroupBox17.Controls.Add(Me.msk_Time3S)
        Me.GroupBox17.Controls.Add(Me.msk_Time2E)
        Me.GroupBox17.Controls.Add(Me.msk_Time2S)
        Me.GroupBox17.Controls.Add(Me.msk_Time1E)
        Me.GroupBox17.Controls.Add(Me.msk_Time1S)
        Me.GroupBox17.Controls.Add(Me.Label30)
        Me.GroupBox17.Controls.Add(Me.Label31)
        Me.GroupBox17.Controls.Add(Me.Label32)
        Me.GroupBox17.Controls.Add(Me.Label33)
        Me.GroupBox17.Controls.Add(Me.Label34)
        Me.GroupBox17.Controls.Add(Me.Label35)
        Me.GroupBox17.Controls.Add(Me.Label36)
        Me.GroupBox17.Controls.Add(Me.Label37)
        Me.GroupBox17.Location = New System.Drawing.Point(216, 60)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(120, 208)
        Me.GroupBox17.TabIndex = 6
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "การคิดโอที (ชม)"
        '
        'msk_Time8E
        '
        Me.msk_Time8E.BackColor = System.Drawing.Color.White
        Me.msk_Time8E.Location = New System.Drawing.Point(72, 184)
        Me.msk_Time8E.Mask = "##:##"
        Me.msk_Time8E.Name = "msk_Time8E"
        Me.msk_Time8E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time8E.TabIndex = 30
        Me.msk_Time8E.Text = "  :  "
        Me.msk_Time8E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time8S
        '
        Me.msk_Time8S.BackColor = System.Drawing.Color.White
        Me.msk_Time8S.Enabled = False
        Me.msk_Time8S.Location = New System.Drawing.Point(24, 184)
        Me.msk_Time8S.Mask = "##:##"
        Me.msk_Time8S.Name = "msk_Time8S"
        Me.msk_Time8S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time8S.TabIndex = 29
        Me.msk_Time8S.Text = "  :  "
        Me.msk_Time8S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time7E
        '
        Me.msk_Time7E.BackColor = System.Drawing.Color.White
        Me.msk_Time7E.Location = New System.Drawing.Point(72, 160)
        Me.msk_Time7E.Mask = "##:##"
        Me.msk_Time7E.Name = "msk_Time7E"
        Me.msk_Time7E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time7E.TabIndex = 28
        Me.msk_Time7E.Text = "  :  "
        Me.msk_Time7E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time7S
        '
        Me.msk_Time7S.BackColor = System.Drawing.Color.White
        Me.msk_Time7S.Enabled = False
        Me.msk_Time7S.Location = New System.Drawing.Point(24, 160)
        Me.msk_Time7S.Mask = "##:##"
        Me.msk_Time7S.Name = "msk_Time7S"
        Me.msk_Time7S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time7S.TabIndex = 27
        Me.msk_Time7S.Text = "  :  "
        Me.msk_Time7S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time6E
        '
        Me.msk_Time6E.BackColor = System.Drawing.Color.White
        Me.msk_Time6E.Location = New System.Drawing.Point(72, 136)
        Me.msk_Time6E.Mask = "##:##"
        Me.msk_Time6E.Name = "msk_Time6E"
        Me.msk_Time6E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time6E.TabIndex = 26
        Me.msk_Time6E.Text = "  :  "
        Me.msk_Time6E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time6S
        '
        Me.msk_Time6S.BackColor = System.Drawing.Color.White
        Me.msk_Time6S.Enabled = False
        Me.msk_Time6S.Location = New System.Drawing.Point(24, 136)
        Me.msk_Time6S.Mask = "##:##"
        Me.msk_Time6S.Name = "msk_Time6S"
        Me.msk_Time6S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time6S.TabIndex = 25
        Me.msk_Time6S.Text = "  :  "
        Me.msk_Time6S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time5E
        '
        Me.msk_Time5E.BackColor = System.Drawing.Color.White
        Me.msk_Time5E.Location = New System.Drawing.Point(72, 112)
        Me.msk_Time5E.Mask = "##:##"
        Me.msk_Time5E.Name = "msk_Time5E"
        Me.msk_Time5E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time5E.TabIndex = 24
        Me.msk_Time5E.Text = "  :  "
        Me.msk_Time5E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time5S
        '
        Me.msk_Time5S.BackColor = System.Drawing.Color.White
        Me.msk_Time5S.Enabled = False
        Me.msk_Time5S.Location = New System.Drawing.Point(24, 112)
        Me.msk_Time5S.Mask = "##:##"
        Me.msk_Time5S.Name = "msk_Time5S"
        Me.msk_Time5S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time5S.TabIndex = 23
        Me.msk_Time5S.Text = "  :  "
        Me.msk_Time5S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time4E
        '
        Me.msk_Time4E.BackColor = System.Drawing.Color.White
        Me.msk_Time4E.Location = New System.Drawing.Point(72, 88)
        Me.msk_Time4E.Mask = "##:##"
        Me.msk_Time4E.Name = "msk_Time4E"
        Me.msk_Time4E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time4E.TabIndex = 22
        Me.msk_Time4E.Text = "  :  "
        Me.msk_Time4E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time4S
        '
        Me.msk_Time4S.BackColor = System.Drawing.Color.White
        Me.msk_Time4S.Enabled = False
        Me.msk_Time4S.Location = New System.Drawing.Point(24, 88)
        Me.msk_Time4S.Mask = "##:##"
        Me.msk_Time4S.Name = "msk_Time4S"
        Me.msk_Time4S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time4S.TabIndex = 21
        Me.msk_Time4S.Text = "  :  "
        Me.msk_Time4S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time3E
        '
        Me.msk_Time3E.BackColor = System.Drawing.Color.White
        Me.msk_Time3E.Location = New System.Drawing.Point(72, 64)
        Me.msk_Time3E.Mask = "##:##"
        Me.msk_Time3E.Name = "msk_Time3E"
        Me.msk_Time3E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time3E.TabIndex = 20
        Me.msk_Time3E.Text = "  :  "
        Me.msk_Time3E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time3S
        '
        Me.msk_Time3S.BackColor = System.Drawing.Color.White
        Me.msk_Time3S.Enabled = False
        Me.msk_Time3S.Location = New System.Drawing.Point(24, 64)
        Me.msk_Time3S.Mask = "##:##"
        Me.msk_Time3S.Name = "msk_Time3S"
        Me.msk_Time3S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time3S.TabIndex = 19
        Me.msk_Time3S.Text = "  :  "
        Me.msk_Time3S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time2E
        '
        Me.msk_Time2E.BackColor = System.Drawing.Color.White
        Me.msk_Time2E.Location = New System.Drawing.Point(72, 40)
        Me.msk_Time2E.Mask = "##:##"
        Me.msk_Time2E.Name = "msk_Time2E"
        Me.msk_Time2E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time2E.TabIndex = 18
        Me.msk_Time2E.Text = "  :  "
        Me.msk_Time2E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time2S
        '
        Me.msk_Time2S.BackColor = System.Drawing.Color.White
        Me.msk_Time2S.Enabled = False
        Me.msk_Time2S.Location = New System.Drawing.Point(24, 40)
        Me.msk_Time2S.Mask = "##:##"
        Me.msk_Time2S.Name = "msk_Time2S"
        Me.msk_Time2S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time2S.TabIndex = 17
        Me.msk_Time2S.Text = "  :  "
        Me.msk_Time2S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time1E
        '
        Me.msk_Time1E.BackColor = System.Drawing.Color.White
        Me.msk_Time1E.Location = New System.Drawing.Point(72, 16)
        Me.msk_Time1E.Mask = "##:##"
        Me.msk_Time1E.Name = "msk_Time1E"
        Me.msk_Time1E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time1E.TabIndex = 16
        Me.msk_Time1E.Text = "  :  "
        Me.msk_Time1E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time1S
        '
        Me.msk_Time1S.BackColor = System.Drawing.Color.White
        Me.msk_Time1S.Location = New System.Drawing.Point(24, 16)
        Me.msk_Time1S.Mask = "##:##"
        Me.msk_Time1S.Name = "msk_Time1S"
        Me.msk_Time1S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time1S.TabIndex = 15
        Me.msk_Time1S.Text = "  :  "
        Me.msk_Time1S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(8, 184)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(16, 13)
        Me.Label30.TabIndex = 162
        Me.Label30.Text = "8."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(8, 160)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 13)
        Me.Label31.TabIndex = 161
        Me.Label31.Text = "7."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(8, 136)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(16, 13)
        Me.Label32.TabIndex = 160
        Me.Label32.Text = "6."
        '
        'Label33
        '
        Me.Label33.AutoSize = True
    End Sub

End Class
