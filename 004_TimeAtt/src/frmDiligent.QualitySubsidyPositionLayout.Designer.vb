Partial Class frmDiligent
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiligent))
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        '
        'Label21
        '
        Me.Label21.Size = New System.Drawing.Size(27, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "นาที"
        '
        'J2
        '
        Me.J2.Location = New System.Drawing.Point(72, 43)
        Me.J2.Name = "J2"
        Me.J2.Size = New System.Drawing.Size(32, 20)
        Me.J2.TabIndex = 3
        Me.J2.Text = "180"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 43)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "และทําโอที "
        '
        'J1
        '
        Me.J1.Location = New System.Drawing.Point(389, 16)
        Me.J1.Name = "J1"
        Me.J1.Size = New System.Drawing.Size(32, 20)
        Me.J1.TabIndex = 1
        Me.J1.Text = "14"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(379, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "ถ้าพนักงานทํางานในวันปกติโดยไม่ขาดลา มาสาย ลาพักร้อนต่อเนื่องกันเป็นเวลา "
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(144, 43)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "เป็นเวลา "
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.XpGradientPanel7)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(947, 637)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "เงินค่าคุณภาพงาน"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'XpGradientPanel7
        '
        Me.XpGradientPanel7.Controls.Add(Me.Button12)
        Me.XpGradientPanel7.Controls.Add(Me.Button11)
        Me.XpGradientPanel7.Controls.Add(Me.Button10)
        Me.XpGradientPanel7.Controls.Add(Me.Label57)
        Me.XpGradientPanel7.Controls.Add(Me.tl15)
        Me.XpGradientPanel7.Controls.Add(Me.Label58)
        Me.XpGradientPanel7.Controls.Add(Me.Label55)
        Me.XpGradientPanel7.Controls.Add(Me.tl14)
        Me.XpGradientPanel7.Controls.Add(Me.Label56)
        Me.XpGradientPanel7.Controls.Add(Me.Label53)
        Me.XpGradientPanel7.Controls.Add(Me.tl13)
        Me.XpGradientPanel7.Controls.Add(Me.Label54)
        Me.XpGradientPanel7.Controls.Add(Me.Label51)
        Me.XpGradientPanel7.Controls.Add(Me.tl12)
        Me.XpGradientPanel7.Controls.Add(Me.Label52)
        Me.XpGradientPanel7.Controls.Add(Me.Label49)
        Me.XpGradientPanel7.Controls.Add(Me.tl11)
        Me.XpGradientPanel7.Controls.Add(Me.Label50)
        Me.XpGradientPanel7.Controls.Add(Me.Label47)
        Me.XpGradientPanel7.Controls.Add(Me.tl10)
        Me.XpGradientPanel7.Controls.Add(Me.Label48)
        Me.XpGradientPanel7.Controls.Add(Me.Label45)
        Me.XpGradientPanel7.Controls.Add(Me.tl9)
        Me.XpGradientPanel7.Controls.Add(Me.Label46)
        Me.XpGradientPanel7.Controls.Add(Me.Label43)
        Me.XpGradientPanel7.Controls.Add(Me.tl8)
        Me.XpGradientPanel7.Controls.Add(Me.Label44)
        Me.XpGradientPanel7.Controls.Add(Me.Label41)
        Me.XpGradientPanel7.Controls.Add(Me.tl7)
        Me.XpGradientPanel7.Controls.Add(Me.Label42)
        Me.XpGradientPanel7.Controls.Add(Me.Label39)
        Me.XpGradientPanel7.Controls.Add(Me.tl6)
        Me.XpGradientPanel7.Controls.Add(Me.Label40)
        Me.XpGradientPanel7.Controls.Add(Me.Label37)
        Me.XpGradientPanel7.Controls.Add(Me.tl5)
        Me.XpGradientPanel7.Controls.Add(Me.Label38)
        Me.XpGradientPanel7.Controls.Add(Me.Label35)
        Me.XpGradientPanel7.Controls.Add(Me.tl4)
        Me.XpGradientPanel7.Controls.Add(Me.Label36)
        Me.XpGradientPanel7.Controls.Add(Me.Label33)
        Me.XpGradientPanel7.Controls.Add(Me.tl3)
        Me.XpGradientPanel7.Controls.Add(Me.Label34)
        Me.XpGradientPanel7.Controls.Add(Me.Label30)
        Me.XpGradientPanel7.Controls.Add(Me.tl2)
        Me.XpGradientPanel7.Controls.Add(Me.Label32)
        Me.XpGradientPanel7.Controls.Add(Me.Label29)
        Me.XpGradientPanel7.Controls.Add(Me.tl1)
        Me.XpGradientPanel7.Controls.Add(Me.Label28)
        Me.XpGradientPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel7.EndColor = System.Drawing.Color.Plum
        Me.XpGradientPanel7.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel7.Name = "XpGradientPanel7"
        Me.XpGradientPanel7.Size = New System.Drawing.Size(941, 631)
        Me.XpGradientPanel7.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel7.TabIndex = 0
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(560, 17)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(156, 40)
        Me.Button12.TabIndex = 54
        Me.Button12.Text = "บันทึกผลการตรวจรถ/ส่งของ"
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button11.Location = New System.Drawing.Point(560, 63)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(156, 40)
        Me.Button11.TabIndex = 53
        Me.Button11.Text = "โอนเงินค่าคุณภาพงานเข้ารายการได้  (ส่งเงินเดือน)"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(42, 364)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(128, 33)
        Me.Button10.TabIndex = 52
        Me.Button10.Text = "บันทึกการตั้งค่า"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(155, 341)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(15, 13)
        Me.Label57.TabIndex = 51
        Me.Label57.Text = "%"
        '
        'tl15
        '
        Me.tl15.Location = New System.Drawing.Point(104, 338)
        Me.tl15.Name = "tl15"
        Me.tl15.Size = New System.Drawing.Size(32, 20)
        Me.tl15.TabIndex = 50
        Me.tl15.Text = "10"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(39, 341)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(65, 13)
        Me.Label58.TabIndex = 49
        Me.Label58.Text = "สายครั้งที่ 15"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(155, 318)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(15, 13)
        Me.Label55.TabIndex = 48
        Me.Label55.Text = "%"
        '
        'tl14
        '
        Me.tl14.Location = New System.Drawing.Point(104, 315)
        Me.tl14.Name = "tl14"
        Me.tl14.Size = New System.Drawing.Size(32, 20)
        Me.tl14.TabIndex = 47
        Me.tl14.Text = "10"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(39, 318)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(65, 13)
        Me.Label56.TabIndex = 46
        Me.Label56.Text = "สายครั้งที่ 14"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(155, 294)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(15, 13)
        Me.Label53.TabIndex = 45
        Me.Label53.Text = "%"
        '
        'tl13
        '
        Me.tl13.Location = New System.Drawing.Point(104, 291)
        Me.tl13.Name = "tl13"
        Me.tl13.Size = New System.Drawing.Size(32, 20)
        Me.tl13.TabIndex = 44
        Me.tl13.Text = "10"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(39, 294)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 13)
        Me.Label54.TabIndex = 43
        Me.Label54.Text = "สายครั้งที่ 13"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(155, 271)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(15, 13)
        Me.Label51.TabIndex = 42
        Me.Label51.Text = "%"
        '
        'tl12
        '
        Me.tl12.Location = New System.Drawing.Point(104, 268)
        Me.tl12.Name = "tl12"
        Me.tl12.Size = New System.Drawing.Size(32, 20)
        Me.tl12.TabIndex = 41
        Me.tl12.Text = "10"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(39, 271)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(65, 13)
        Me.Label52.TabIndex = 40
        Me.Label52.Text = "สายครั้งที่ 12"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(155, 247)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(15, 13)
        Me.Label49.TabIndex = 39
        Me.Label49.Text = "%"
        '
        'tl11
        '
        Me.tl11.Location = New System.Drawing.Point(104, 244)
        Me.tl11.Name = "tl11"
        Me.tl11.Size = New System.Drawing.Size(32, 20)
        Me.tl11.TabIndex = 38
        Me.tl11.Text = "10"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(39, 247)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(65, 13)
        Me.Label50.TabIndex = 37
        Me.Label50.Text = "สายครั้งที่ 11"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(155, 225)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(15, 13)
        Me.Label47.TabIndex = 36
        Me.Label47.Text = "%"
        '
        'tl10
        '
        Me.tl10.Location = New System.Drawing.Point(104, 222)
        Me.tl10.Name = "tl10"
        Me.tl10.Size = New System.Drawing.Size(32, 20)
        Me.tl10.TabIndex = 35
        Me.tl10.Text = "10"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(39, 225)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(65, 13)
        Me.Label48.TabIndex = 34
        Me.Label48.Text = "สายครั้งที่ 10"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(155, 202)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(15, 13)
        Me.Label45.TabIndex = 33
        Me.Label45.Text = "%"
        '
        'tl9
        '
        Me.tl9.Location = New System.Drawing.Point(104, 199)
        Me.tl9.Name = "tl9"
        Me.tl9.Size = New System.Drawing.Size(32, 20)
        Me.tl9.TabIndex = 32
        Me.tl9.Text = "10"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(39, 202)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(59, 13)
        Me.Label46.TabIndex = 31
        Me.Label46.Text = "สายครั้งที่ 9"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(155, 179)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(15, 13)
        Me.Label43.TabIndex = 30
        Me.Label43.Text = "%"
        '
        'tl8
        '
        Me.tl8.Location = New System.Drawing.Point(104, 176)
        Me.tl8.Name = "tl8"
        Me.tl8.Size = New System.Drawing.Size(32, 20)
        Me.tl8.TabIndex = 29
        Me.tl8.Text = "10"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(39, 179)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(59, 13)
        Me.Label44.TabIndex = 28
        Me.Label44.Text = "สายครั้งที่ 8"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(155, 156)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(15, 13)
        Me.Label41.TabIndex = 27
        Me.Label41.Text = "%"
        '
        'tl7
        '
        Me.tl7.Location = New System.Drawing.Point(104, 153)
        Me.tl7.Name = "tl7"
        Me.tl7.Size = New System.Drawing.Size(32, 20)
        Me.tl7.TabIndex = 26
        Me.tl7.Text = "10"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(39, 156)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(59, 13)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "สายครั้งที่ 7"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(155, 134)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(15, 13)
        Me.Label39.TabIndex = 24
        Me.Label39.Text = "%"
        '
        'tl6
        '
        Me.tl6.Location = New System.Drawing.Point(104, 131)
        Me.tl6.Name = "tl6"
        Me.tl6.Size = New System.Drawing.Size(32, 20)
        Me.tl6.TabIndex = 23
        Me.tl6.Text = "10"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(39, 134)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(59, 13)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "สายครั้งที่ 6"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(155, 112)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(15, 13)
        Me.Label37.TabIndex = 21
        Me.Label37.Text = "%"
        '
        'tl5
        '
        Me.tl5.Location = New System.Drawing.Point(104, 109)
        Me.tl5.Name = "tl5"
        Me.tl5.Size = New System.Drawing.Size(32, 20)
        Me.tl5.TabIndex = 20
        Me.tl5.Text = "10"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(39, 112)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 13)
        Me.Label38.TabIndex = 19
        Me.Label38.Text = "สายครั้งที่ 5"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(155, 89)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(15, 13)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "%"
        '
        'tl4
        '
        Me.tl4.Location = New System.Drawing.Point(104, 86)
        Me.tl4.Name = "tl4"
        Me.tl4.Size = New System.Drawing.Size(32, 20)
        Me.tl4.TabIndex = 17
        Me.tl4.Text = "10"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(39, 89)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 13)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "สายครั้งที่ 4"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(155, 67)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(15, 13)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "%"
        '
        'tl3
        '
        Me.tl3.Location = New System.Drawing.Point(104, 64)
        Me.tl3.Name = "tl3"
        Me.tl3.Size = New System.Drawing.Size(32, 20)
        Me.tl3.TabIndex = 14
        Me.tl3.Text = "10"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(39, 67)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 13)
        Me.Label34.TabIndex = 13
        Me.Label34.Text = "สายครั้งที่ 3"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(155, 44)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 13)
        Me.Label30.TabIndex = 12
        Me.Label30.Text = "%"
        '
        'tl2
        '
        Me.tl2.Location = New System.Drawing.Point(104, 41)
        Me.tl2.Name = "tl2"
        Me.tl2.Size = New System.Drawing.Size(32, 20)
        Me.tl2.TabIndex = 11
        Me.tl2.Text = "10"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(39, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 13)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "สายครั้งที่ 2"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(155, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 13)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "%"
        '
        'tl1
        '
        Me.tl1.Location = New System.Drawing.Point(104, 19)
        Me.tl1.Name = "tl1"
        Me.tl1.Size = New System.Drawing.Size(32, 20)
        Me.tl1.TabIndex = 8
        Me.tl1.Text = "10"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(39, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "สายครั้งที่ 1"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.XpGradientPanel8)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(947, 637)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Subsidy Allowance"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'XpGradientPanel8
        '
        Me.XpGradientPanel8.Controls.Add(Me.Button14)
        Me.XpGradientPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel8.EndColor = System.Drawing.Color.Plum
        Me.XpGradientPanel8.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel8.Name = "XpGradientPanel8"
        Me.XpGradientPanel8.Size = New System.Drawing.Size(941, 631)
        Me.XpGradientPanel8.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel8.TabIndex = 1
        '
        'Button14
        '
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button14.Location = New System.Drawing.Point(597, 3)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(156, 40)
        Me.Button14.TabIndex = 53
        Me.Button14.Text = "โอนเงิน Subsidy allowance เข้ารายการได้  (ส่งเงินเดือน)"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.XpGradientPanel9)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(947, 637)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "กำหนดเบี้ยขยันตามตำแหน่ง"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'XpGradientPanel9
        '
        Me.XpGradientPanel9.Controls.Add(Me.GridEX2)
        Me.XpGradientPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel9.EndColor = System.Drawing.Color.Plum
        Me.XpGradientPanel9.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel9.Name = "XpGradientPanel9"
        Me.XpGradientPanel9.Size = New System.Drawing.Size(947, 637)
        Me.XpGradientPanel9.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel9.TabIndex = 2
        '
        'GridEX2
        '
        Me.GridEX2.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridEX2.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX2.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.GridEX2.DesignTimeLayout = GridEXLayout7
        Me.GridEX2.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX2.EmptyRows = True
        Me.GridEX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX2.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX2.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.GridEX2.GroupByBoxVisible = False
        Me.GridEX2.Location = New System.Drawing.Point(8, 13)
        Me.GridEX2.Name = "GridEX2"
        Me.GridEX2.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX2.Size = New System.Drawing.Size(760, 621)
        Me.GridEX2.TabIndex = 24
        '
        'frmDiligent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(955, 740)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDiligent"
        Me.Text = "frmDiligent"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel3.ResumeLayout(False)
        Me.XpGradientPanel3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpNisire.ResumeLayout(False)
        Me.grpNisire.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.XpGradientPanel10.ResumeLayout(False)
        Me.XpGradientPanel10.PerformLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.XpGradientPanel5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.XpGradientPanel6.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.XpGradientPanel7.ResumeLayout(False)
        Me.XpGradientPanel7.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.XpGradientPanel8.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.XpGradientPanel9.ResumeLayout(False)
        CType(Me.GridEX2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
