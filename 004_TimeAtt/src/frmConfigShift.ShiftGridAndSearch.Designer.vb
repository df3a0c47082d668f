Partial Class frmConfigShift
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigShift))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        '
        'LamtanOT1
        '
        Me.LamtanOT1.Location = New System.Drawing.Point(24, 16)
        Me.LamtanOT1.Mask = "##:##"
        Me.LamtanOT1.Name = "LamtanOT1"
        Me.LamtanOT1.Size = New System.Drawing.Size(40, 20)
        Me.LamtanOT1.TabIndex = 15
        Me.LamtanOT1.Text = "  :  "
        Me.LamtanOT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(8, 40)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(16, 13)
        Me.Label52.TabIndex = 156
        Me.Label52.Text = "2."
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(8, 16)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(16, 13)
        Me.Label53.TabIndex = 155
        Me.Label53.Text = "1."
        '
        'gexShift
        '
        Me.gexShift.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexShift.BackColor = System.Drawing.Color.Honeydew
        Me.gexShift.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gexShift.DesignTimeLayout = GridEXLayout2
        Me.gexShift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexShift.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexShift.EmptyRows = True
        Me.gexShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gexShift.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexShift.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexShift.GroupByBoxVisible = False
        Me.gexShift.Location = New System.Drawing.Point(0, 0)
        Me.gexShift.Name = "gexShift"
        Me.gexShift.RecordNavigator = True
        Me.gexShift.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexShift.Size = New System.Drawing.Size(231, 647)
        Me.gexShift.TabIndex = 34
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gexShift)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(231, 647)
        Me.Panel1.TabIndex = 36
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(231, 53)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 647)
        Me.Splitter1.TabIndex = 37
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.XpGradientPanel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(234, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(986, 647)
        Me.Panel2.TabIndex = 38
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.GroupBox12.Controls.Add(Me.ME2)
        Me.GroupBox12.Controls.Add(Me.ME1)
        Me.GroupBox12.Controls.Add(Me.Label71)
        Me.GroupBox12.Controls.Add(Me.Button3)
        Me.GroupBox12.Controls.Add(Me.TextBox2)
        Me.GroupBox12.Controls.Add(Me.Label70)
        Me.GroupBox12.Controls.Add(Me.Button2)
        Me.GroupBox12.Location = New System.Drawing.Point(364, 22)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(244, 104)
        Me.GroupBox12.TabIndex = 39
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "ค้นหากะงาน"
        Me.GroupBox12.Visible = False
        '
        'ME2
        '
        Me.ME2.BackColor = System.Drawing.Color.White
        Me.ME2.Location = New System.Drawing.Point(127, 70)
        Me.ME2.Mask = "##:##"
        Me.ME2.Name = "ME2"
        Me.ME2.Size = New System.Drawing.Size(40, 20)
        Me.ME2.TabIndex = 29
        Me.ME2.Text = "  :  "
        Me.ME2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ME1
        '
        Me.ME1.BackColor = System.Drawing.Color.White
        Me.ME1.Location = New System.Drawing.Point(76, 70)
        Me.ME1.Mask = "##:##"
        Me.ME1.Name = "ME1"
        Me.ME1.Size = New System.Drawing.Size(40, 20)
        Me.ME1.TabIndex = 28
        Me.ME1.Text = "  :  "
        Me.ME1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Location = New System.Drawing.Point(6, 75)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(63, 13)
        Me.Label71.TabIndex = 27
        Me.Label71.Text = "เวลาเข้างาน"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(222, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(21, 24)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "X"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Location = New System.Drawing.Point(76, 41)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(91, 20)
        Me.TextBox2.TabIndex = 5
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(14, 44)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(37, 13)
        Me.Label70.TabIndex = 6
        Me.Label70.Text = "กะงาน"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(177, 63)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(61, 27)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "ค้นหา"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Black
        Me.GroupBox13.Location = New System.Drawing.Point(376, 30)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(250, 114)
        Me.GroupBox13.TabIndex = 40
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Visible = False
        '
        'GroupBox35
        '
        Me.GroupBox35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox35.Controls.Add(Me.Label133)
        Me.GroupBox35.Controls.Add(Me.txtV4)
        Me.GroupBox35.Controls.Add(Me.Label132)
        Me.GroupBox35.Controls.Add(Me.txtV3)
        Me.GroupBox35.Controls.Add(Me.Label131)
        Me.GroupBox35.Controls.Add(Me.Label130)
        Me.GroupBox35.Controls.Add(Me.txtV2)
        Me.GroupBox35.Controls.Add(Me.txtV1)
        Me.GroupBox35.Controls.Add(Me.Label128)
        Me.GroupBox35.Controls.Add(Me.Label129)
        Me.GroupBox35.Enabled = False
        Me.GroupBox35.Location = New System.Drawing.Point(340, 569)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(554, 71)
        Me.GroupBox35.TabIndex = 287
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "การเข้างาน และเลิกงาน ตามเวลาที่กำหนด"
        Me.GroupBox35.Visible = False
        '
        'txtV2
        '
        Me.txtV2.BackColor = System.Drawing.Color.White
        Me.txtV2.Location = New System.Drawing.Point(190, 38)
        Me.txtV2.Mask = "##:##"
        Me.txtV2.Name = "txtV2"
        Me.txtV2.Size = New System.Drawing.Size(51, 20)
        Me.txtV2.TabIndex = 258
        Me.txtV2.Text = "  :  "
        Me.txtV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtV1
        '
        Me.txtV1.BackColor = System.Drawing.Color.White
        Me.txtV1.Location = New System.Drawing.Point(190, 14)
        Me.txtV1.Mask = "##:##"
        Me.txtV1.Name = "txtV1"
        Me.txtV1.Size = New System.Drawing.Size(51, 20)
        Me.txtV1.TabIndex = 257
        Me.txtV1.Text = "  :  "
        Me.txtV1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Location = New System.Drawing.Point(12, 44)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(125, 13)
        Me.Label128.TabIndex = 256
        Me.Label128.Text = "ทำงานหลังเวลาเลิกงานถึง"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Location = New System.Drawing.Point(14, 18)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(126, 13)
        Me.Label129.TabIndex = 246
        Me.Label129.Text = "กำหนดเวลามาทำงานก่อน"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Location = New System.Drawing.Point(253, 18)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(218, 13)
        Me.Label130.TabIndex = 259
        Me.Label130.Text = "กรณีที่ไม่มีการขอโอทีก่อนเริ่มงาน ได้ค่าอาหาร"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Location = New System.Drawing.Point(253, 40)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(188, 13)
        Me.Label131.TabIndex = 260
        Me.Label131.Text = "กรณีไม่มีการขอโอทีหลังเลิกงานได้ค่ากะ"
        '
        'txtV3
        '
        Me.txtV3.BackColor = System.Drawing.Color.White
        Me.txtV3.Location = New System.Drawing.Point(484, 14)
        Me.txtV3.Name = "txtV3"
        Me.txtV3.Size = New System.Drawing.Size(32, 20)
        Me.txtV3.TabIndex = 261
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Location = New System.Drawing.Point(516, 18)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(26, 13)
        Me.Label132.TabIndex = 262
        Me.Label132.Text = "บาท"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Location = New System.Drawing.Point(516, 41)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(26, 13)
        Me.Label133.TabIndex = 264
        Me.Label133.Text = "บาท"
        '
        'txtV4
        '
        Me.txtV4.BackColor = System.Drawing.Color.White
        Me.txtV4.Location = New System.Drawing.Point(484, 37)
        Me.txtV4.Name = "txtV4"
        Me.txtV4.Size = New System.Drawing.Size(32, 20)
        Me.txtV4.TabIndex = 263
        '
        'frmConfigShift
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1220, 700)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmConfigShift"
        Me.Text = "frmImportTime"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.gbCHR.ResumeLayout(False)
        Me.gbCHR.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.gexShift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
