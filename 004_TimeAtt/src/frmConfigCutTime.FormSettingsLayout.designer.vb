Partial Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigCutTime))
        Me.TxtCUTOTA12_3.TabIndex = 171
        Me.TxtCUTOTA12_3.Text = "0"
        Me.TxtCUTOTA12_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA12_2.Location = New System.Drawing.Point(75, 283)
        Me.TxtCUTOTA12_2.Name = "TxtCUTOTA12_2"
        Me.TxtCUTOTA12_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA12_2.TabIndex = 170
        Me.TxtCUTOTA12_2.Text = "0"
        Me.TxtCUTOTA12_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA12_1.Location = New System.Drawing.Point(19, 283)
        Me.TxtCUTOTA12_1.Name = "TxtCUTOTA12_1"
        Me.TxtCUTOTA12_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA12_1.TabIndex = 169
        Me.TxtCUTOTA12_1.Text = "0"
        Me.Label217.AutoSize = True
        Me.Label217.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label217.Location = New System.Drawing.Point(123, 259)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(16, 16)
        Me.Label217.TabIndex = 168
        Me.Label217.Text = "="
        Me.Label217.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TxtCUTOTA11_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA11_3.Location = New System.Drawing.Point(147, 259)
        Me.TxtCUTOTA11_3.Name = "TxtCUTOTA11_3"
        Me.TxtCUTOTA11_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA11_3.TabIndex = 167
        Me.TxtCUTOTA11_3.Text = "0"
        Me.TxtCUTOTA11_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA11_2.Location = New System.Drawing.Point(75, 259)
        Me.TxtCUTOTA11_2.Name = "TxtCUTOTA11_2"
        Me.TxtCUTOTA11_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA11_2.TabIndex = 166
        Me.TxtCUTOTA11_2.Text = "0"
        Me.TxtCUTOTA11_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA11_1.Location = New System.Drawing.Point(19, 259)
        Me.TxtCUTOTA11_1.Name = "TxtCUTOTA11_1"
        Me.TxtCUTOTA11_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA11_1.TabIndex = 165
        Me.TxtCUTOTA11_1.Text = "0"
        Me.Label218.AutoSize = True
        Me.Label218.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label218.Location = New System.Drawing.Point(123, 235)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(16, 16)
        Me.Label218.TabIndex = 164
        Me.Label218.Text = "="
        Me.Label218.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TxtCUTOTA10_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA10_3.Location = New System.Drawing.Point(147, 235)
        Me.TxtCUTOTA10_3.Name = "TxtCUTOTA10_3"
        Me.TxtCUTOTA10_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA10_3.TabIndex = 163
        Me.TxtCUTOTA10_3.Text = "0"
        Me.TxtCUTOTA10_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA10_2.Location = New System.Drawing.Point(75, 235)
        Me.TxtCUTOTA10_2.Name = "TxtCUTOTA10_2"
        Me.TxtCUTOTA10_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA10_2.TabIndex = 162
        Me.TxtCUTOTA10_2.Text = "0"
        Me.TxtCUTOTA10_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA10_1.Location = New System.Drawing.Point(19, 235)
        Me.TxtCUTOTA10_1.Name = "TxtCUTOTA10_1"
        Me.TxtCUTOTA10_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA10_1.TabIndex = 161
        Me.TxtCUTOTA10_1.Text = "0"
        Me.Label219.AutoSize = True
        Me.Label219.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label219.Location = New System.Drawing.Point(123, 211)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(16, 16)
        Me.Label219.TabIndex = 160
        Me.Label219.Text = "="
        Me.Label219.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TxtCUTOTA9_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA9_3.Location = New System.Drawing.Point(147, 211)
        Me.TxtCUTOTA9_3.Name = "TxtCUTOTA9_3"
        Me.TxtCUTOTA9_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA9_3.TabIndex = 159
        Me.TxtCUTOTA9_3.Text = "0"
        Me.TxtCUTOTA9_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA9_2.Location = New System.Drawing.Point(75, 211)
        Me.TxtCUTOTA9_2.Name = "TxtCUTOTA9_2"
        Me.TxtCUTOTA9_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA9_2.TabIndex = 158
        Me.TxtCUTOTA9_2.Text = "0"
        Me.TxtCUTOTA9_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA9_1.Location = New System.Drawing.Point(19, 211)
        Me.TxtCUTOTA9_1.Name = "TxtCUTOTA9_1"
        Me.TxtCUTOTA9_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA9_1.TabIndex = 157
        Me.TxtCUTOTA9_1.Text = "0"
        Me.Label220.AutoSize = True
        Me.Label220.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label220.Location = New System.Drawing.Point(123, 187)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(16, 16)
        Me.Label220.TabIndex = 156
        Me.Label220.Text = "="
        Me.Label220.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label221.AutoSize = True
        Me.Label221.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label221.Location = New System.Drawing.Point(123, 163)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(16, 16)
        Me.Label221.TabIndex = 155
        Me.Label221.Text = "="
        Me.Label221.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label222.AutoSize = True
        Me.Label222.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label222.Location = New System.Drawing.Point(123, 139)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(16, 16)
        Me.Label222.TabIndex = 154
        Me.Label222.Text = "="
        Me.Label222.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label223.AutoSize = True
        Me.Label223.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label223.Location = New System.Drawing.Point(123, 115)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(16, 16)
        Me.Label223.TabIndex = 153
        Me.Label223.Text = "="
        Me.Label223.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label224.AutoSize = True
        Me.Label224.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label224.Location = New System.Drawing.Point(123, 91)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(16, 16)
        Me.Label224.TabIndex = 152
        Me.Label224.Text = "="
        Me.Label224.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label225.AutoSize = True
        Me.Label225.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label225.Location = New System.Drawing.Point(123, 67)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(16, 16)
        Me.Label225.TabIndex = 151
        Me.Label225.Text = "="
        Me.Label225.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label226.AutoSize = True
        Me.Label226.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label226.Location = New System.Drawing.Point(123, 43)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(16, 16)
        Me.Label226.TabIndex = 150
        Me.Label226.Text = "="
        Me.Label226.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label227.AutoSize = True
        Me.Label227.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label227.Location = New System.Drawing.Point(123, 19)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(16, 16)
        Me.Label227.TabIndex = 149
        Me.Label227.Text = "="
        Me.Label227.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TxtCUTOTA8_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA8_3.Location = New System.Drawing.Point(147, 187)
        Me.TxtCUTOTA8_3.Name = "TxtCUTOTA8_3"
        Me.TxtCUTOTA8_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA8_3.TabIndex = 27
        Me.TxtCUTOTA8_3.Text = "0"
        Me.TxtCUTOTA7_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA7_3.Location = New System.Drawing.Point(147, 163)
        Me.TxtCUTOTA7_3.Name = "TxtCUTOTA7_3"
        Me.TxtCUTOTA7_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA7_3.TabIndex = 24
        Me.TxtCUTOTA7_3.Text = "0"
        Me.TxtCUTOTA6_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA6_3.Location = New System.Drawing.Point(147, 139)
        Me.TxtCUTOTA6_3.Name = "TxtCUTOTA6_3"
        Me.TxtCUTOTA6_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA6_3.TabIndex = 21
        Me.TxtCUTOTA6_3.Text = "0"
        Me.TxtCUTOTA5_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA5_3.Location = New System.Drawing.Point(147, 115)
        Me.TxtCUTOTA5_3.Name = "TxtCUTOTA5_3"
        Me.TxtCUTOTA5_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA5_3.TabIndex = 18
        Me.TxtCUTOTA5_3.Text = "0"
        Me.TxtCUTOTA4_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA4_3.Location = New System.Drawing.Point(147, 91)
        Me.TxtCUTOTA4_3.Name = "TxtCUTOTA4_3"
        Me.TxtCUTOTA4_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA4_3.TabIndex = 15
        Me.TxtCUTOTA4_3.Text = "0"
        Me.TxtCUTOTA3_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA3_3.Location = New System.Drawing.Point(147, 67)
        Me.TxtCUTOTA3_3.Name = "TxtCUTOTA3_3"
        Me.TxtCUTOTA3_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA3_3.TabIndex = 12
        Me.TxtCUTOTA3_3.Text = "0"
        Me.TxtCUTOTA2_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA2_3.Location = New System.Drawing.Point(147, 43)
        Me.TxtCUTOTA2_3.Name = "TxtCUTOTA2_3"
        Me.TxtCUTOTA2_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA2_3.TabIndex = 9
        Me.TxtCUTOTA2_3.Text = "0"
        Me.TxtCUTOTA1_3.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA1_3.Location = New System.Drawing.Point(147, 19)
        Me.TxtCUTOTA1_3.Name = "TxtCUTOTA1_3"
        Me.TxtCUTOTA1_3.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA1_3.TabIndex = 6
        Me.TxtCUTOTA1_3.Text = "0"
        Me.TxtCUTOTA8_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA8_2.Location = New System.Drawing.Point(75, 187)
        Me.TxtCUTOTA8_2.Name = "TxtCUTOTA8_2"
        Me.TxtCUTOTA8_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA8_2.TabIndex = 26
        Me.TxtCUTOTA8_2.Text = "0"
        Me.TxtCUTOTA7_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA7_2.Location = New System.Drawing.Point(75, 163)
        Me.TxtCUTOTA7_2.Name = "TxtCUTOTA7_2"
        Me.TxtCUTOTA7_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA7_2.TabIndex = 23
        Me.TxtCUTOTA7_2.Text = "0"
        Me.TxtCUTOTA6_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA6_2.Location = New System.Drawing.Point(75, 139)
        Me.TxtCUTOTA6_2.Name = "TxtCUTOTA6_2"
        Me.TxtCUTOTA6_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA6_2.TabIndex = 20
        Me.TxtCUTOTA6_2.Text = "0"
        Me.TxtCUTOTA5_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA5_2.Location = New System.Drawing.Point(75, 115)
        Me.TxtCUTOTA5_2.Name = "TxtCUTOTA5_2"
        Me.TxtCUTOTA5_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA5_2.TabIndex = 17
        Me.TxtCUTOTA5_2.Text = "0"
        Me.TxtCUTOTA4_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA4_2.Location = New System.Drawing.Point(75, 91)
        Me.TxtCUTOTA4_2.Name = "TxtCUTOTA4_2"
        Me.TxtCUTOTA4_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA4_2.TabIndex = 14
        Me.TxtCUTOTA4_2.Text = "0"
        Me.TxtCUTOTA3_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA3_2.Location = New System.Drawing.Point(75, 67)
        Me.TxtCUTOTA3_2.Name = "TxtCUTOTA3_2"
        Me.TxtCUTOTA3_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA3_2.TabIndex = 11
        Me.TxtCUTOTA3_2.Text = "0"
        Me.TxtCUTOTA2_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA2_2.Location = New System.Drawing.Point(75, 43)
        Me.TxtCUTOTA2_2.Name = "TxtCUTOTA2_2"
        Me.TxtCUTOTA2_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA2_2.TabIndex = 8
        Me.TxtCUTOTA2_2.Text = "0"
        Me.TxtCUTOTA1_2.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA1_2.Location = New System.Drawing.Point(75, 19)
        Me.TxtCUTOTA1_2.Name = "TxtCUTOTA1_2"
        Me.TxtCUTOTA1_2.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA1_2.TabIndex = 5
        Me.TxtCUTOTA1_2.Text = "0"
        Me.TxtCUTOTA8_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA8_1.Location = New System.Drawing.Point(19, 187)
        Me.TxtCUTOTA8_1.Name = "TxtCUTOTA8_1"
        Me.TxtCUTOTA8_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA8_1.TabIndex = 25
        Me.TxtCUTOTA8_1.Text = "0"
        Me.TxtCUTOTA7_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA7_1.Location = New System.Drawing.Point(19, 163)
        Me.TxtCUTOTA7_1.Name = "TxtCUTOTA7_1"
        Me.TxtCUTOTA7_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA7_1.TabIndex = 22
        Me.TxtCUTOTA7_1.Text = "0"
        Me.TxtCUTOTA6_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA6_1.Location = New System.Drawing.Point(19, 139)
        Me.TxtCUTOTA6_1.Name = "TxtCUTOTA6_1"
        Me.TxtCUTOTA6_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA6_1.TabIndex = 19
        Me.TxtCUTOTA6_1.Text = "0"
        Me.TxtCUTOTA5_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA5_1.Location = New System.Drawing.Point(19, 115)
        Me.TxtCUTOTA5_1.Name = "TxtCUTOTA5_1"
        Me.TxtCUTOTA5_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA5_1.TabIndex = 16
        Me.TxtCUTOTA5_1.Text = "0"
        Me.TxtCUTOTA4_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA4_1.Location = New System.Drawing.Point(19, 91)
        Me.TxtCUTOTA4_1.Name = "TxtCUTOTA4_1"
        Me.TxtCUTOTA4_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA4_1.TabIndex = 13
        Me.TxtCUTOTA4_1.Text = "0"
        Me.TxtCUTOTA3_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA3_1.Location = New System.Drawing.Point(19, 67)
        Me.TxtCUTOTA3_1.Name = "TxtCUTOTA3_1"
        Me.TxtCUTOTA3_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA3_1.TabIndex = 10
        Me.TxtCUTOTA3_1.Text = "0"
        Me.TxtCUTOTA2_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA2_1.Location = New System.Drawing.Point(19, 43)
        Me.TxtCUTOTA2_1.Name = "TxtCUTOTA2_1"
        Me.TxtCUTOTA2_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA2_1.TabIndex = 7
        Me.TxtCUTOTA2_1.Text = "0"
        Me.TxtCUTOTA1_1.BackColor = System.Drawing.Color.White
        Me.TxtCUTOTA1_1.Location = New System.Drawing.Point(19, 19)
        Me.TxtCUTOTA1_1.Name = "TxtCUTOTA1_1"
        Me.TxtCUTOTA1_1.Size = New System.Drawing.Size(40, 20)
        Me.TxtCUTOTA1_1.TabIndex = 4
        Me.TxtCUTOTA1_1.Text = "0"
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
        Me.tlbMenubar.Size = New System.Drawing.Size(880, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 17
        Me.tlbMenubar.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "1"
        Me.ToolBarButton1.Text = " เพิ่ม"
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "2"
        Me.ToolBarButton2.Text = "แก้ไข"
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Tag = "3"
        Me.ToolBarButton3.Text = "   ลบ"
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Tag = "4"
        Me.ToolBarButton4.Text = "บันทึก"
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Tag = "5"
        Me.ToolBarButton5.Text = "ยกเลิก"
        Me.ToolBarButton6.ImageIndex = 5
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Tag = "6"
        Me.ToolBarButton6.Text = "แรก"
        Me.ToolBarButton7.ImageIndex = 6
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Tag = "7"
        Me.ToolBarButton7.Text = "ก่อน"
        Me.ToolBarButton8.ImageIndex = 7
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Tag = "8"
        Me.ToolBarButton8.Text = "ต่อไป"
        Me.ToolBarButton9.ImageIndex = 8
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Tag = "9"
        Me.ToolBarButton9.Text = "สุดท้าย"
        Me.ToolBarButton10.ImageIndex = 9
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Tag = "10"
        Me.ToolBarButton10.Text = " ค้นหา"
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Tag = "11"
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Tag = "12"
        Me.ToolBarButton13.ImageIndex = 12
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Tag = "13"
        Me.ToolBarButton13.Text = "ออก"
        Me.XpGradientPanel1.Controls.Add(Me.TabControl1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(880, 459)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 18
        Me.StatusBar1.Location = New System.Drawing.Point(0, 488)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(880, 24)
        Me.StatusBar1.TabIndex = 32
        Me.StatusBar1.Text = "StatusBar1"
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel1.Width = 150
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel4.Icon = CType(resources.GetObject("StatusBarPanel4.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel4.Width = 30
        Me.StatusBarPanel5.Name = "StatusBarPanel5"
        Me.StatusBarPanel5.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel5.Width = 50
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Style = System.Windows.Forms.StatusBarPanelStyle.OwnerDraw
        Me.StatusBarPanel3.Width = 300
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(880, 512)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmConfigCutTime"
        Me.Text = "frmImportTime"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.XpGradientPanel4.ResumeLayout(False)
        Me.XpGradientPanel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.XpGradientPanel3.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.XpGradientPanel2.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel5.ResumeLayout(False)
        Me.XpGradientPanel5.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.XpGradientPanel6.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
