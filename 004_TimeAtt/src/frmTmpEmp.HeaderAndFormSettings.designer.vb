Partial Class frmTmpEmp
    Inherits System.Windows.Forms.Form

#Region " InitializeComponent "
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTmpEmp))
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout8 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout9 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout10 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout11 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout12 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim ButtonBarGroup1 As Janus.Windows.ButtonBar.ButtonBarGroup = New Janus.Windows.ButtonBar.ButtonBarGroup
        mccS_Position.Location = New System.Drawing.Point(111, 195)
        mccS_Position.Name = "mccS_Position"
        mccS_Position.Size = New System.Drawing.Size(320, 20)
        mccS_Position.TabIndex = 335
        mccS_Position.ValueMember = "ID"
        Label70.Location = New System.Drawing.Point(5, 202)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(92, 16)
        Label70.TabIndex = 334
        Label70.Text = "ตำแหน่ง"
        '
        'CCE
        '
        CCE.BackColor = System.Drawing.Color.SeaShell
        CCE.BindableValue = New Date(2004, 10, 22, 0, 0, 0, 0)
        CCE.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        CCE.DropDownCalendar.Name = ""
        CCE.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        CCE.DropDownCalendar.TabIndex = 0
        CCE.Location = New System.Drawing.Point(558, 171)
        CCE.Name = "CCE"
        CCE.Size = New System.Drawing.Size(120, 20)
        CCE.TabIndex = 333
        CCE.Value = New Date(2004, 10, 22, 0, 0, 0, 0)
        '
        'ccB
        '
        ccB.BackColor = System.Drawing.Color.SeaShell
        ccB.BindableValue = New Date(2004, 10, 22, 0, 0, 0, 0)
        ccB.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        ccB.DropDownCalendar.Name = ""
        ccB.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        ccB.DropDownCalendar.TabIndex = 0
        ccB.Location = New System.Drawing.Point(558, 149)
        ccB.Name = "ccB"
        ccB.Size = New System.Drawing.Size(120, 20)
        ccB.TabIndex = 332
        ccB.Value = New Date(2004, 10, 22, 0, 0, 0, 0)
        '
        'Label72
        '
        Label72.Location = New System.Drawing.Point(435, 176)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(128, 16)
        Label72.TabIndex = 297
        Label72.Text = "วันหมดสัญญา"
        '
        'Label71
        '
        Label71.Location = New System.Drawing.Point(435, 151)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(128, 16)
        Label71.TabIndex = 296
        Label71.Text = "วันเริ่มสัญญา"
        '
        'TXT_nnNameE
        '
        TXT_nnNameE.BackColor = System.Drawing.Color.White
        TXT_nnNameE.Location = New System.Drawing.Point(280, 37)
        TXT_nnNameE.Name = "TXT_nnNameE"
        TXT_nnNameE.Size = New System.Drawing.Size(152, 20)
        TXT_nnNameE.TabIndex = 295
        '
        'mccS_Cm6
        '
        mccS_Cm6.BackColor = System.Drawing.Color.SeaShell
        mccS_Cm6.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        mccS_Cm6.DesignTimeLayout = GridEXLayout7
        mccS_Cm6.DisplayMember = "CmCode_Name"
        mccS_Cm6.Enabled = False
        mccS_Cm6.ForeColor = System.Drawing.SystemColors.WindowText
        mccS_Cm6.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        mccS_Cm6.Location = New System.Drawing.Point(112, 170)
        mccS_Cm6.Name = "mccS_Cm6"
        mccS_Cm6.Size = New System.Drawing.Size(320, 20)
        mccS_Cm6.TabIndex = 294
        mccS_Cm6.ValueMember = "ID"
        '
        'mccS_Cm5
        '
        mccS_Cm5.BackColor = System.Drawing.Color.SeaShell
        mccS_Cm5.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout8.LayoutString = resources.GetString("GridEXLayout8.LayoutString")
        mccS_Cm5.DesignTimeLayout = GridEXLayout8
        mccS_Cm5.DisplayMember = "CmCode_Name"
        mccS_Cm5.Enabled = False
        mccS_Cm5.ForeColor = System.Drawing.SystemColors.WindowText
        mccS_Cm5.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        mccS_Cm5.Location = New System.Drawing.Point(112, 147)
        mccS_Cm5.Name = "mccS_Cm5"
        mccS_Cm5.Size = New System.Drawing.Size(320, 20)
        mccS_Cm5.TabIndex = 293
        mccS_Cm5.ValueMember = "ID"
        '
        'mccS_Cm4
        '
        mccS_Cm4.BackColor = System.Drawing.Color.SeaShell
        mccS_Cm4.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout9.LayoutString = resources.GetString("GridEXLayout9.LayoutString")
        mccS_Cm4.DesignTimeLayout = GridEXLayout9
        mccS_Cm4.DisplayMember = "CmCode_Name"
        mccS_Cm4.Enabled = False
        mccS_Cm4.ForeColor = System.Drawing.SystemColors.WindowText
        mccS_Cm4.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        mccS_Cm4.Location = New System.Drawing.Point(112, 125)
        mccS_Cm4.Name = "mccS_Cm4"
        mccS_Cm4.Size = New System.Drawing.Size(320, 20)
        mccS_Cm4.TabIndex = 292
        mccS_Cm4.ValueMember = "ID"
        '
        'mccS_Cm3
        '
        mccS_Cm3.BackColor = System.Drawing.Color.SeaShell
        mccS_Cm3.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout10.LayoutString = resources.GetString("GridEXLayout10.LayoutString")
        mccS_Cm3.DesignTimeLayout = GridEXLayout10
        mccS_Cm3.DisplayMember = "CmCode_Name"
        mccS_Cm3.Enabled = False
        mccS_Cm3.ForeColor = System.Drawing.SystemColors.WindowText
        mccS_Cm3.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        mccS_Cm3.Location = New System.Drawing.Point(112, 103)
        mccS_Cm3.Name = "mccS_Cm3"
        mccS_Cm3.Size = New System.Drawing.Size(320, 20)
        mccS_Cm3.TabIndex = 291
        mccS_Cm3.ValueMember = "ID"
        '
        'mccS_Cm2
        '
        mccS_Cm2.BackColor = System.Drawing.Color.SeaShell
        mccS_Cm2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout11.LayoutString = resources.GetString("GridEXLayout11.LayoutString")
        mccS_Cm2.DesignTimeLayout = GridEXLayout11
        mccS_Cm2.DisplayMember = "CmCode_Name"
        mccS_Cm2.Enabled = False
        mccS_Cm2.ForeColor = System.Drawing.SystemColors.WindowText
        mccS_Cm2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        mccS_Cm2.Location = New System.Drawing.Point(112, 81)
        mccS_Cm2.Name = "mccS_Cm2"
        mccS_Cm2.Size = New System.Drawing.Size(320, 20)
        mccS_Cm2.TabIndex = 290
        mccS_Cm2.ValueMember = "ID"
        '
        'mccS_Cm1
        '
        mccS_Cm1.BackColor = System.Drawing.Color.SeaShell
        mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout12.LayoutString = resources.GetString("GridEXLayout12.LayoutString")
        mccS_Cm1.DesignTimeLayout = GridEXLayout12
        mccS_Cm1.DisplayMember = "CmCode_Name"
        mccS_Cm1.Enabled = False
        mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        mccS_Cm1.Location = New System.Drawing.Point(112, 60)
        mccS_Cm1.Name = "mccS_Cm1"
        mccS_Cm1.Size = New System.Drawing.Size(320, 20)
        mccS_Cm1.TabIndex = 289
        mccS_Cm1.ValueMember = "ID"
        '
        'Label8
        '
        Label8.Location = New System.Drawing.Point(5, 176)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(92, 16)
        Label8.TabIndex = 288
        Label8.Text = "ชื่อ-สกุล"
        '
        'Label7
        '
        Label7.Location = New System.Drawing.Point(5, 153)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(92, 16)
        Label7.TabIndex = 286
        Label7.Text = "ชื่อ-สกุล"
        '
        'Label6
        '
        Label6.Location = New System.Drawing.Point(5, 130)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(92, 16)
        Label6.TabIndex = 284
        Label6.Text = "ชื่อ-สกุล"
        '
        'Label5
        '
        Label5.Location = New System.Drawing.Point(5, 107)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(92, 16)
        Label5.TabIndex = 282
        Label5.Text = "ชื่อ-สกุล"
        '
        'Label4
        '
        Label4.Location = New System.Drawing.Point(5, 84)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(92, 16)
        Label4.TabIndex = 280
        Label4.Text = "ชื่อ-สกุล"
        '
        'Label3
        '
        Label3.Location = New System.Drawing.Point(5, 60)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(92, 16)
        Label3.TabIndex = 278
        Label3.Text = "ชื่อ-สกุล"
        '
        'TXT_nnName
        '
        TXT_nnName.BackColor = System.Drawing.Color.White
        TXT_nnName.Location = New System.Drawing.Point(112, 37)
        TXT_nnName.Name = "TXT_nnName"
        TXT_nnName.Size = New System.Drawing.Size(160, 20)
        TXT_nnName.TabIndex = 277
        '
        'Label2
        '
        Label2.Location = New System.Drawing.Point(5, 38)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(92, 24)
        Label2.TabIndex = 276
        Label2.Text = "ชื่อ-สกุล"
        '
        'txt_PersonCode
        '
        txt_PersonCode.BackColor = System.Drawing.Color.White
        txt_PersonCode.Location = New System.Drawing.Point(112, 14)
        txt_PersonCode.Name = "txt_PersonCode"
        txt_PersonCode.Size = New System.Drawing.Size(160, 20)
        txt_PersonCode.TabIndex = 275
        '
        'Label1
        '
        Label1.Location = New System.Drawing.Point(5, 15)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(100, 25)
        Label1.TabIndex = 274
        Label1.Text = "รหัสพนักงาน / บัตรรูด "
        '
        'GroupBox4
        '
        GroupBox4.Controls.Add(PictureBox1)
        GroupBox4.Enabled = False
        GroupBox4.Location = New System.Drawing.Point(559, 4)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(120, 144)
        GroupBox4.TabIndex = 273
        GroupBox4.TabStop = False
        '
        'PictureBox1
        '
        PictureBox1.ContextMenu = ContextMenu2
        PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox1.Location = New System.Drawing.Point(3, 16)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New System.Drawing.Size(114, 125)
        PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox1.TabIndex = 210
        PictureBox1.TabStop = False
        '
        'txt_PersonCardID
        '
        txt_PersonCardID.BackColor = System.Drawing.Color.White
        txt_PersonCardID.Location = New System.Drawing.Point(280, 14)
        txt_PersonCardID.Name = "txt_PersonCardID"
        txt_PersonCardID.Size = New System.Drawing.Size(152, 20)
        txt_PersonCardID.TabIndex = 276
        '
        'Splitter1
        '
        Splitter1.BackColor = System.Drawing.Color.Azure
        Splitter1.Location = New System.Drawing.Point(192, 0)
        Splitter1.Name = "Splitter1"
        Splitter1.Size = New System.Drawing.Size(8, 623)
        Splitter1.TabIndex = 19
        Splitter1.TabStop = False
        '
        'ButtonBar1
        '
        ButtonBar1.BackColor = System.Drawing.Color.Tan
        ButtonBar1.Controls.Add(ButtonBarContainerControl1)
        ButtonBar1.Dock = System.Windows.Forms.DockStyle.Left
        ButtonBarGroup1.Container = True
        ButtonBarGroup1.ContainerControl = ButtonBarContainerControl1
        ButtonBarGroup1.Key = "Group1"
        ButtonBarGroup1.Text = "ประวัติพนักงาน"
        ButtonBar1.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {ButtonBarGroup1})
        ButtonBar1.Location = New System.Drawing.Point(0, 0)
        ButtonBar1.Name = "ButtonBar1"
        ButtonBar1.Size = New System.Drawing.Size(192, 623)
        ButtonBar1.TabIndex = 18
        ButtonBar1.Text = "ButtonBar1"
        '
        'SP3_DateStart
        '
        SP3_DateStart.BackColor = System.Drawing.Color.SeaShell
        SP3_DateStart.BindableValue = New Date(2004, 10, 22, 0, 0, 0, 0)
        SP3_DateStart.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        SP3_DateStart.DropDownCalendar.Name = ""
        SP3_DateStart.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        SP3_DateStart.DropDownCalendar.TabIndex = 0
        SP3_DateStart.Location = New System.Drawing.Point(577, 96)
        SP3_DateStart.Name = "SP3_DateStart"
        SP3_DateStart.Size = New System.Drawing.Size(120, 20)
        SP3_DateStart.TabIndex = 389
        SP3_DateStart.Value = New Date(2004, 10, 22, 0, 0, 0, 0)
        SP3_DateStart.Visible = False
        '
        'frmTmpEmp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1028, 700)
        Me.Controls.Add(XpGradientPanel1)
        Me.Controls.Add(StatusBar1)
        Me.Controls.Add(tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTmpEmp"
        ButtonBarContainerControl1.ResumeLayout(False)
        CType(gexTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        XpGradientPanel1.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        GroupBox9.ResumeLayout(False)
        GroupBox9.PerformLayout()
        GroupBox8.ResumeLayout(False)
        CType(P_Signature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Pidelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Piselect, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox7.ResumeLayout(False)
        GroupBox7.PerformLayout()
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        TabPage1.PerformLayout()
        XpGradientPanel2.ResumeLayout(False)
        XpGradientPanel2.PerformLayout()
        TabPage4.ResumeLayout(False)
        XpGradientPanel5.ResumeLayout(False)
        XpGradientPanel5.PerformLayout()
        TabPage3.ResumeLayout(False)
        XpGradientPanel4.ResumeLayout(False)
        XpGradientPanel4.PerformLayout()
        TabPage5.ResumeLayout(False)
        XpGradientPanel6.ResumeLayout(False)
        XpGradientPanel6.PerformLayout()
        TabPage2.ResumeLayout(False)
        XpGradientPanel3.ResumeLayout(False)
        XpGradientPanel3.PerformLayout()
        GroupBox3.ResumeLayout(False)
        TabPage7.ResumeLayout(False)
        XpGradientPanel8.ResumeLayout(False)
        CType(grd_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage6.ResumeLayout(False)
        XpGradientPanel7.ResumeLayout(False)
        XpGradientPanel7.PerformLayout()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        TabPage8.ResumeLayout(False)
        XpGradientPanel9.ResumeLayout(False)
        XpGradientPanel9.PerformLayout()
        GroupBox6.ResumeLayout(False)
        GroupBox6.PerformLayout()
        TabPage9.ResumeLayout(False)
        XpGradientPanel10.ResumeLayout(False)
        XpGradientPanel10.PerformLayout()
        TabPage10.ResumeLayout(False)
        XpGradientPanel11.ResumeLayout(False)
        XpGradientPanel11.PerformLayout()
        TabPage11.ResumeLayout(False)
        XpGradientPanel12.ResumeLayout(False)
        XpGradientPanel12.PerformLayout()
        GroupBox5.ResumeLayout(False)
        GroupBox5.PerformLayout()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GroupBox4.ResumeLayout(False)
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ButtonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        ButtonBar1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
