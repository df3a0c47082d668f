Partial Class frmConfigCompany
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Layout_Department_1_Design_Time As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigCompany))
        Layout_Department_1_Design_Time = New Janus.Windows.GridEX.GridEXLayout
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtOT5 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtOT4 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtOT3 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtOT2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtOT1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CkDEC_CutOT = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdo_CkTimeNoinout3 = New System.Windows.Forms.RadioButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.rdo_CkTimeNoinout2 = New System.Windows.Forms.RadioButton
        Me.TXT_Ck_IN_Manchine = New System.Windows.Forms.TextBox
        Me.rdo_CkTimeNoinout1 = New System.Windows.Forms.RadioButton
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtNumberMachine = New System.Windows.Forms.TextBox
        Me.tlbMenubar = New Tiger.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.StatusBar1 = New NETXP.Controls.Bars.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txPi2 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txPi1 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtShiftNight = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.txtLateBrilanix = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Selvilin3 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Selvilin2 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Selvilin1 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.HttpProcess_Onweb = New System.Windows.Forms.TextBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtHD2 = New System.Windows.Forms.TextBox
        Me.txtHD1 = New System.Windows.Forms.TextBox
        Me.txtH2 = New System.Windows.Forms.TextBox
        Me.txtH1 = New System.Windows.Forms.TextBox
        Me.txtN2 = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.ck_Hosptial = New System.Windows.Forms.CheckBox
        Me.Ck_TimeIn_outNot_Show = New System.Windows.Forms.CheckBox
        Me.Ck_processTranferCompany = New System.Windows.Forms.CheckBox
        Me.mccTypeProcess = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.rdoCKCKSumLateBeforcePeriod2 = New System.Windows.Forms.RadioButton
        Me.rdoCKCKSumLateBeforcePeriod1 = New System.Windows.Forms.RadioButton
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ckLeaveDIV2 = New System.Windows.Forms.CheckBox
        Me.Ck_LeaveTotalNoHoliday = New System.Windows.Forms.CheckBox
        Me.ck_processLeavSave = New System.Windows.Forms.CheckBox
        Me.CK_Late_Leave = New System.Windows.Forms.CheckBox
        Me.CkTimeLeave = New System.Windows.Forms.CheckBox
        Me.ckb_Ck_ShowTypeLeave = New System.Windows.Forms.CheckBox
        Me.ckb_CK_NoteLeave = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.SF_travel = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.ckLateNopaySp4 = New System.Windows.Forms.CheckBox
        Me.CkHDOT_Special3 = New System.Windows.Forms.CheckBox
        Me.CkH_Special3 = New System.Windows.Forms.CheckBox
        Me.CkHD_Special3 = New System.Windows.Forms.CheckBox
        Me.rdb_Special33 = New System.Windows.Forms.RadioButton
        Me.rdb_Special32 = New System.Windows.Forms.RadioButton
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txt_Name_Special3 = New System.Windows.Forms.TextBox
        Me.rdb_Special31 = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.txt_Name_Special2 = New System.Windows.Forms.TextBox
        Me.ckLateNopaySp3 = New System.Windows.Forms.CheckBox
        Me.CkHDOT_Special2 = New System.Windows.Forms.CheckBox
        Me.CkH_Special2 = New System.Windows.Forms.CheckBox
        Me.CkHD_Special2 = New System.Windows.Forms.CheckBox
        Me.rdb_Special23 = New System.Windows.Forms.RadioButton
        Me.rdb_Special22 = New System.Windows.Forms.RadioButton
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.rdb_Special21 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CKLateOTSP1 = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.QuateRioGroup_PositionMinute = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.ckLateNopaySp2 = New System.Windows.Forms.CheckBox
        Me.CkHDOT_Special1 = New System.Windows.Forms.CheckBox
        Me.CkH_Special1 = New System.Windows.Forms.CheckBox
        Me.rdb_Special13 = New System.Windows.Forms.RadioButton
        Me.rdb_Special12 = New System.Windows.Forms.RadioButton
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_Name_Special1 = New System.Windows.Forms.TextBox
        Me.rdb_Special11 = New System.Windows.Forms.RadioButton
        Me.CkHD_Special1 = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TxtDperMonth = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.mskHPM = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mskHPD = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txPi3 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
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
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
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
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.Label14)
        Me.GroupBox12.Controls.Add(Me.txtOT5)
        Me.GroupBox12.Controls.Add(Me.Label15)
        Me.GroupBox12.Controls.Add(Me.Label12)
        Me.GroupBox12.Controls.Add(Me.txtOT4)
        Me.GroupBox12.Controls.Add(Me.Label13)
        Me.GroupBox12.Controls.Add(Me.Label10)
        Me.GroupBox12.Controls.Add(Me.txtOT3)
        Me.GroupBox12.Controls.Add(Me.Label11)
        Me.GroupBox12.Controls.Add(Me.Label8)
        Me.GroupBox12.Controls.Add(Me.txtOT2)
        Me.GroupBox12.Controls.Add(Me.Label9)
        Me.GroupBox12.Controls.Add(Me.Label7)
        Me.GroupBox12.Controls.Add(Me.txtOT1)
        Me.GroupBox12.Controls.Add(Me.Label6)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(216, 136)
        Me.GroupBox12.TabIndex = 5
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "อัตราค่าแรงโอที"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(117, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 21)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "แรง"
        '
        'txtOT5
        '
        Me.txtOT5.BackColor = System.Drawing.Color.White
        Me.txtOT5.Location = New System.Drawing.Point(80, 106)
        Me.txtOT5.Name = "txtOT5"
        Me.txtOT5.Size = New System.Drawing.Size(32, 20)
        Me.txtOT5.TabIndex = 14
        Me.txtOT5.Text = "1"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 106)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 21)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "ระดับที่ 5"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(117, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 21)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "แรง"
        '
        'txtOT4
        '
        Me.txtOT4.BackColor = System.Drawing.Color.White
        Me.txtOT4.Location = New System.Drawing.Point(80, 84)
        Me.txtOT4.Name = "txtOT4"
        Me.txtOT4.Size = New System.Drawing.Size(32, 20)
        Me.txtOT4.TabIndex = 11
        Me.txtOT4.Text = "1"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 21)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "ระดับที่ 4"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(117, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 21)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "แรง"
        '
        'txtOT3
        '
        Me.txtOT3.BackColor = System.Drawing.Color.White
        Me.txtOT3.Location = New System.Drawing.Point(80, 62)
        Me.txtOT3.Name = "txtOT3"
        Me.txtOT3.Size = New System.Drawing.Size(32, 20)
        Me.txtOT3.TabIndex = 8
        Me.txtOT3.Text = "1"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 21)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "ระดับที่ 3"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(117, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 21)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "แรง"
        '
        'txtOT2
        '
        Me.txtOT2.BackColor = System.Drawing.Color.White
        Me.txtOT2.Location = New System.Drawing.Point(80, 40)
        Me.txtOT2.Name = "txtOT2"
        Me.txtOT2.Size = New System.Drawing.Size(32, 20)
        Me.txtOT2.TabIndex = 5
        Me.txtOT2.Text = "1"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 21)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "ระดับที่ 2"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(117, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 21)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "แรง"
        '
        'txtOT1
        '
        Me.txtOT1.BackColor = System.Drawing.Color.White
        Me.txtOT1.Location = New System.Drawing.Point(80, 19)
        Me.txtOT1.Name = "txtOT1"
        Me.txtOT1.Size = New System.Drawing.Size(32, 20)
        Me.txtOT1.TabIndex = 2
        Me.txtOT1.Text = "1"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 21)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "ระดับที่ 1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CkDEC_CutOT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rdo_CkTimeNoinout3)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.rdo_CkTimeNoinout2)
        Me.GroupBox1.Controls.Add(Me.TXT_Ck_IN_Manchine)
        Me.GroupBox1.Controls.Add(Me.rdo_CkTimeNoinout1)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.TxtNumberMachine)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 239)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(449, 96)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "การไม่รูดบัตร เข้าออก"
        '
        'CkDEC_CutOT
        '
        Me.CkDEC_CutOT.AutoSize = True
        Me.CkDEC_CutOT.Location = New System.Drawing.Point(228, 18)
        Me.CkDEC_CutOT.Name = "CkDEC_CutOT"
        Me.CkDEC_CutOT.Size = New System.Drawing.Size(155, 17)
        Me.CkDEC_CutOT.TabIndex = 27
        Me.CkDEC_CutOT.Text = "นับขาดงานทั้งวัน ไม่จ่าย OT"
        Me.CkDEC_CutOT.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(362, 19)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "เฉพาะพนักงานที่มีกำหนดการเช็คเข้าเช็คออก"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo_CkTimeNoinout3
        '
        Me.rdo_CkTimeNoinout3.Location = New System.Drawing.Point(8, 72)
        Me.rdo_CkTimeNoinout3.Name = "rdo_CkTimeNoinout3"
        Me.rdo_CkTimeNoinout3.Size = New System.Drawing.Size(200, 16)
        Me.rdo_CkTimeNoinout3.TabIndex = 11
        Me.rdo_CkTimeNoinout3.Text = "แจ้งเตือน และ หักวันทำงานเต็มวัน"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(221, 42)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "สถานะ IN "
        '
        'rdo_CkTimeNoinout2
        '
        Me.rdo_CkTimeNoinout2.Location = New System.Drawing.Point(8, 53)
        Me.rdo_CkTimeNoinout2.Name = "rdo_CkTimeNoinout2"
        Me.rdo_CkTimeNoinout2.Size = New System.Drawing.Size(200, 16)
        Me.rdo_CkTimeNoinout2.TabIndex = 10
        Me.rdo_CkTimeNoinout2.Text = "แจ้งเตือน และหักวันทำงานครึ่งวัน"
        '
        'TXT_Ck_IN_Manchine
        '
        Me.TXT_Ck_IN_Manchine.BackColor = System.Drawing.Color.White
        Me.TXT_Ck_IN_Manchine.Location = New System.Drawing.Point(297, 39)
        Me.TXT_Ck_IN_Manchine.Name = "TXT_Ck_IN_Manchine"
        Me.TXT_Ck_IN_Manchine.Size = New System.Drawing.Size(134, 20)
        Me.TXT_Ck_IN_Manchine.TabIndex = 4
        '
        'rdo_CkTimeNoinout1
        '
        Me.rdo_CkTimeNoinout1.Checked = True
        Me.rdo_CkTimeNoinout1.Location = New System.Drawing.Point(8, 34)
        Me.rdo_CkTimeNoinout1.Name = "rdo_CkTimeNoinout1"
        Me.rdo_CkTimeNoinout1.Size = New System.Drawing.Size(200, 16)
        Me.rdo_CkTimeNoinout1.TabIndex = 9
        Me.rdo_CkTimeNoinout1.TabStop = True
        Me.rdo_CkTimeNoinout1.Text = "แจ้งเตือน และนับวันทำงาน"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(221, 64)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 32)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "หมายเลขเครื่องบันทึกเวลา"
        '
        'TxtNumberMachine
        '
        Me.TxtNumberMachine.BackColor = System.Drawing.Color.White
        Me.TxtNumberMachine.Location = New System.Drawing.Point(317, 64)
        Me.TxtNumberMachine.Name = "TxtNumberMachine"
        Me.TxtNumberMachine.Size = New System.Drawing.Size(114, 20)
        Me.TxtNumberMachine.TabIndex = 4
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
        Me.tlbMenubar.Size = New System.Drawing.Size(1209, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 7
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
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 575)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel3})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1209, 25)
        Me.StatusBar1.TabIndex = 31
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
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox14)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox11)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox10)
        Me.XpGradientPanel1.Controls.Add(Me.Label34)
        Me.XpGradientPanel1.Controls.Add(Me.Label33)
        Me.XpGradientPanel1.Controls.Add(Me.HttpProcess_Onweb)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox20)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox9)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox8)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox7)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox12)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1209, 522)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 32
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox14.Controls.Add(Me.txPi3)
        Me.GroupBox14.Controls.Add(Me.Label44)
        Me.GroupBox14.Controls.Add(Me.Label43)
        Me.GroupBox14.Controls.Add(Me.txPi2)
        Me.GroupBox14.Controls.Add(Me.Label42)
        Me.GroupBox14.Controls.Add(Me.txPi1)
        Me.GroupBox14.Controls.Add(Me.Label41)
        Me.GroupBox14.Location = New System.Drawing.Point(735, 319)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(386, 143)
        Me.GroupBox14.TabIndex = 31
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "หักเงินกรณีเพิ่ม ลืมรูดบัตร"
        Me.GroupBox14.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(6, 69)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(43, 13)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "1,2,.... ,"
        '
        'txPi2
        '
        Me.txPi2.BackColor = System.Drawing.Color.White
        Me.txPi2.Location = New System.Drawing.Point(142, 43)
        Me.txPi2.Name = "txPi2"
        Me.txPi2.Size = New System.Drawing.Size(111, 20)
        Me.txPi2.TabIndex = 14
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Blue
        Me.Label42.Location = New System.Drawing.Point(6, 46)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(126, 13)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "ลำดับ สถานะการเพิ่มเวลา"
        '
        'txPi1
        '
        Me.txPi1.BackColor = System.Drawing.Color.White
        Me.txPi1.Location = New System.Drawing.Point(221, 19)
        Me.txPi1.Name = "txPi1"
        Me.txPi1.Size = New System.Drawing.Size(32, 20)
        Me.txPi1.TabIndex = 12
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(6, 22)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(101, 13)
        Me.Label41.TabIndex = 13
        Me.Label41.Text = "หักเงิน  วันละ  (บาท)"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.Label39)
        Me.GroupBox13.Controls.Add(Me.txtShiftNight)
        Me.GroupBox13.Controls.Add(Me.Label38)
        Me.GroupBox13.Location = New System.Drawing.Point(733, 262)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(388, 51)
        Me.GroupBox13.TabIndex = 30
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(280, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(91, 13)
        Me.Label39.TabIndex = 14
        Me.Label39.Text = "เท่าของค่าแรง/วัน"
        '
        'txtShiftNight
        '
        Me.txtShiftNight.BackColor = System.Drawing.Color.White
        Me.txtShiftNight.Location = New System.Drawing.Point(239, 19)
        Me.txtShiftNight.Name = "txtShiftNight"
        Me.txtShiftNight.Size = New System.Drawing.Size(32, 20)
        Me.txtShiftNight.TabIndex = 12
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(6, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(212, 13)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "กะดึกในวันปกติครบทุกวันต่อสัปดาห์จะได้รับ"
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.txtLateBrilanix)
        Me.GroupBox11.Controls.Add(Me.Label40)
        Me.GroupBox11.Location = New System.Drawing.Point(735, 204)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(261, 51)
        Me.GroupBox11.TabIndex = 29
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Visible = False
        '
        'txtLateBrilanix
        '
        Me.txtLateBrilanix.BackColor = System.Drawing.Color.White
        Me.txtLateBrilanix.Location = New System.Drawing.Point(221, 19)
        Me.txtLateBrilanix.Name = "txtLateBrilanix"
        Me.txtLateBrilanix.Size = New System.Drawing.Size(32, 20)
        Me.txtLateBrilanix.TabIndex = 12
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(6, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(201, 13)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "เวลาสายเกิน ไม่คำนวณค่า Service  (นาที)"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.Selvilin3)
        Me.GroupBox10.Controls.Add(Me.Label37)
        Me.GroupBox10.Controls.Add(Me.Selvilin2)
        Me.GroupBox10.Controls.Add(Me.Label36)
        Me.GroupBox10.Controls.Add(Me.Selvilin1)
        Me.GroupBox10.Controls.Add(Me.Label35)
        Me.GroupBox10.Location = New System.Drawing.Point(735, 108)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(192, 90)
        Me.GroupBox10.TabIndex = 28
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "ช่วงเวลา ค่ากะ"
        Me.GroupBox10.Visible = False
        '
        'Selvilin3
        '
        Me.Selvilin3.BackColor = System.Drawing.Color.White
        Me.Selvilin3.Location = New System.Drawing.Point(44, 64)
        Me.Selvilin3.Name = "Selvilin3"
        Me.Selvilin3.Size = New System.Drawing.Size(142, 20)
        Me.Selvilin3.TabIndex = 16
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 70)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(16, 13)
        Me.Label37.TabIndex = 17
        Me.Label37.Text = "3."
        '
        'Selvilin2
        '
        Me.Selvilin2.BackColor = System.Drawing.Color.White
        Me.Selvilin2.Location = New System.Drawing.Point(44, 41)
        Me.Selvilin2.Name = "Selvilin2"
        Me.Selvilin2.Size = New System.Drawing.Size(142, 20)
        Me.Selvilin2.TabIndex = 14
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 47)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(16, 13)
        Me.Label36.TabIndex = 15
        Me.Label36.Text = "2."
        '
        'Selvilin1
        '
        Me.Selvilin1.BackColor = System.Drawing.Color.White
        Me.Selvilin1.Location = New System.Drawing.Point(44, 19)
        Me.Selvilin1.Name = "Selvilin1"
        Me.Selvilin1.Size = New System.Drawing.Size(142, 20)
        Me.Selvilin1.TabIndex = 12
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 25)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 13)
        Me.Label35.TabIndex = 13
        Me.Label35.Text = "1."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(176, 492)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(237, 13)
        Me.Label34.TabIndex = 27
        Me.Label34.Text = "http://203.0.113.14/WebProcess/Default.aspx"
        Me.Label34.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(8, 470)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(135, 13)
        Me.Label33.TabIndex = 26
        Me.Label33.Text = "Http (ประมวลผล on Server)"
        Me.Label33.Visible = False
        '
        'HttpProcess_Onweb
        '
        Me.HttpProcess_Onweb.BackColor = System.Drawing.Color.White
        Me.HttpProcess_Onweb.Location = New System.Drawing.Point(174, 468)
        Me.HttpProcess_Onweb.Name = "HttpProcess_Onweb"
        Me.HttpProcess_Onweb.Size = New System.Drawing.Size(553, 20)
        Me.HttpProcess_Onweb.TabIndex = 25
        Me.HttpProcess_Onweb.Visible = False
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox20.Controls.Add(Me.Label32)
        Me.GroupBox20.Controls.Add(Me.Label31)
        Me.GroupBox20.Controls.Add(Me.Label30)
        Me.GroupBox20.Controls.Add(Me.Label29)
        Me.GroupBox20.Controls.Add(Me.txtHD2)
        Me.GroupBox20.Controls.Add(Me.txtHD1)
        Me.GroupBox20.Controls.Add(Me.txtH2)
        Me.GroupBox20.Controls.Add(Me.txtH1)
        Me.GroupBox20.Controls.Add(Me.txtN2)
        Me.GroupBox20.Location = New System.Drawing.Point(735, 8)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(192, 90)
        Me.GroupBox20.TabIndex = 24
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "กำหนด Rate OT (Part Time)"
        Me.GroupBox20.Visible = False
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(158, 15)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(26, 16)
        Me.Label32.TabIndex = 112
        Me.Label32.Text = "HD"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(126, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(26, 16)
        Me.Label31.TabIndex = 111
        Me.Label31.Text = "H"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(5, 62)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 13)
        Me.Label30.TabIndex = 110
        Me.Label30.Text = "หลังการทำงาน"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(6, 37)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 16)
        Me.Label29.TabIndex = 109
        Me.Label29.Text = "ชม ปกติ"
        '
        'txtHD2
        '
        Me.txtHD2.BackColor = System.Drawing.Color.MistyRose
        Me.txtHD2.Location = New System.Drawing.Point(153, 58)
        Me.txtHD2.Name = "txtHD2"
        Me.txtHD2.Size = New System.Drawing.Size(24, 20)
        Me.txtHD2.TabIndex = 108
        Me.txtHD2.Text = "0"
        '
        'txtHD1
        '
        Me.txtHD1.BackColor = System.Drawing.Color.MistyRose
        Me.txtHD1.Location = New System.Drawing.Point(153, 34)
        Me.txtHD1.Name = "txtHD1"
        Me.txtHD1.Size = New System.Drawing.Size(24, 20)
        Me.txtHD1.TabIndex = 102
        Me.txtHD1.Text = "0"
        '
        'txtH2
        '
        Me.txtH2.BackColor = System.Drawing.Color.Honeydew
        Me.txtH2.Location = New System.Drawing.Point(129, 58)
        Me.txtH2.Name = "txtH2"
        Me.txtH2.Size = New System.Drawing.Size(24, 20)
        Me.txtH2.TabIndex = 107
        Me.txtH2.Text = "0"
        '
        'txtH1
        '
        Me.txtH1.BackColor = System.Drawing.Color.Honeydew
        Me.txtH1.Location = New System.Drawing.Point(129, 34)
        Me.txtH1.Name = "txtH1"
        Me.txtH1.Size = New System.Drawing.Size(24, 20)
        Me.txtH1.TabIndex = 101
        Me.txtH1.Text = "0"
        '
        'txtN2
        '
        Me.txtN2.BackColor = System.Drawing.Color.White
        Me.txtN2.Location = New System.Drawing.Point(105, 58)
        Me.txtN2.Name = "txtN2"
        Me.txtN2.Size = New System.Drawing.Size(24, 20)
        Me.txtN2.TabIndex = 106
        Me.txtN2.Text = "0"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.ck_Hosptial)
        Me.GroupBox9.Controls.Add(Me.Ck_TimeIn_outNot_Show)
        Me.GroupBox9.Controls.Add(Me.Ck_processTranferCompany)
        Me.GroupBox9.Controls.Add(Me.mccTypeProcess)
        Me.GroupBox9.Controls.Add(Me.Button1)
        Me.GroupBox9.Location = New System.Drawing.Point(231, 104)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(226, 136)
        Me.GroupBox9.TabIndex = 23
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "รูปแบบการประมวลผล"
        '
        'ck_Hosptial
        '
        Me.ck_Hosptial.ForeColor = System.Drawing.Color.Red
        Me.ck_Hosptial.Location = New System.Drawing.Point(8, 97)
        Me.ck_Hosptial.Name = "ck_Hosptial"
        Me.ck_Hosptial.Size = New System.Drawing.Size(215, 39)
        Me.ck_Hosptial.TabIndex = 27
        Me.ck_Hosptial.Text = "วันหยุดแสดงเวลาเข้าออก กรณีมีการลงเวลา"
        Me.ck_Hosptial.Visible = False
        '
        'Ck_TimeIn_outNot_Show
        '
        Me.Ck_TimeIn_outNot_Show.ForeColor = System.Drawing.Color.Red
        Me.Ck_TimeIn_outNot_Show.Location = New System.Drawing.Point(9, 62)
        Me.Ck_TimeIn_outNot_Show.Name = "Ck_TimeIn_outNot_Show"
        Me.Ck_TimeIn_outNot_Show.Size = New System.Drawing.Size(215, 39)
        Me.Ck_TimeIn_outNot_Show.TabIndex = 26
        Me.Ck_TimeIn_outNot_Show.Text = "กรณีไม่เช็คการลงเวลาไม่ต้องแสดงวลาเข้า-ออก(หลังประมวลผล)"
        '
        'Ck_processTranferCompany
        '
        Me.Ck_processTranferCompany.AutoSize = True
        Me.Ck_processTranferCompany.Location = New System.Drawing.Point(8, 43)
        Me.Ck_processTranferCompany.Name = "Ck_processTranferCompany"
        Me.Ck_processTranferCompany.Size = New System.Drawing.Size(186, 17)
        Me.Ck_processTranferCompany.TabIndex = 25
        Me.Ck_processTranferCompany.Text = "ประมวลผลข้อมูลที่โอนข้ามบริษัทได้"
        '
        'mccTypeProcess
        '
        Me.mccTypeProcess.BackColor = System.Drawing.Color.White
        Me.mccTypeProcess.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Layout_Department_1_Design_Time.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccTypeProcess.DesignTimeLayout = Layout_Department_1_Design_Time
        Me.mccTypeProcess.DisplayMember = "P_Name"
        Me.mccTypeProcess.Enabled = False
        Me.mccTypeProcess.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccTypeProcess.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccTypeProcess.Location = New System.Drawing.Point(8, 17)
        Me.mccTypeProcess.Name = "mccTypeProcess"
        Me.mccTypeProcess.Size = New System.Drawing.Size(187, 20)
        Me.mccTypeProcess.TabIndex = 22
        Me.mccTypeProcess.ValueMember = "ID"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(197, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 20)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "..."
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.rdoCKCKSumLateBeforcePeriod2)
        Me.GroupBox8.Controls.Add(Me.rdoCKCKSumLateBeforcePeriod1)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Location = New System.Drawing.Point(231, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(226, 96)
        Me.GroupBox8.TabIndex = 10
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "การคิดเงินสาย/ออกก่อน"
        '
        'rdoCKCKSumLateBeforcePeriod2
        '
        Me.rdoCKCKSumLateBeforcePeriod2.Location = New System.Drawing.Point(83, 68)
        Me.rdoCKCKSumLateBeforcePeriod2.Name = "rdoCKCKSumLateBeforcePeriod2"
        Me.rdoCKCKSumLateBeforcePeriod2.Size = New System.Drawing.Size(72, 22)
        Me.rdoCKCKSumLateBeforcePeriod2.TabIndex = 2
        Me.rdoCKCKSumLateBeforcePeriod2.Text = "หลังปรับ"
        '
        'rdoCKCKSumLateBeforcePeriod1
        '
        Me.rdoCKCKSumLateBeforcePeriod1.Checked = True
        Me.rdoCKCKSumLateBeforcePeriod1.Location = New System.Drawing.Point(6, 67)
        Me.rdoCKCKSumLateBeforcePeriod1.Name = "rdoCKCKSumLateBeforcePeriod1"
        Me.rdoCKCKSumLateBeforcePeriod1.Size = New System.Drawing.Size(87, 23)
        Me.rdoCKCKSumLateBeforcePeriod1.TabIndex = 1
        Me.rdoCKCKSumLateBeforcePeriod1.TabStop = True
        Me.rdoCKCKSumLateBeforcePeriod1.Text = "ก่อนปรับ"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(9, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(152, 34)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "เมื่องวดการจ่ายเงินเดือนมีการปรับเงินในงวดนั้นจะคิดเงิน"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.ckLeaveDIV2)
        Me.GroupBox7.Controls.Add(Me.Ck_LeaveTotalNoHoliday)
        Me.GroupBox7.Controls.Add(Me.ck_processLeavSave)
        Me.GroupBox7.Controls.Add(Me.CK_Late_Leave)
        Me.GroupBox7.Controls.Add(Me.CkTimeLeave)
        Me.GroupBox7.Controls.Add(Me.ckb_Ck_ShowTypeLeave)
        Me.GroupBox7.Controls.Add(Me.ckb_CK_NoteLeave)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 335)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(449, 127)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "เพิ่มเติม"
        '
        'ckLeaveDIV2
        '
        Me.ckLeaveDIV2.AutoSize = True
        Me.ckLeaveDIV2.Location = New System.Drawing.Point(10, 94)
        Me.ckLeaveDIV2.Name = "ckLeaveDIV2"
        Me.ckLeaveDIV2.Size = New System.Drawing.Size(327, 17)
        Me.ckLeaveDIV2.TabIndex = 27
        Me.ckLeaveDIV2.Text = "กำหนดการลาครึ่งวันแรก/หลัง ใช้ฐานชั่วโมงการทำงาน/วัน หาร 2"
        Me.ckLeaveDIV2.UseVisualStyleBackColor = True
        '
        'Ck_LeaveTotalNoHoliday
        '
        Me.Ck_LeaveTotalNoHoliday.Location = New System.Drawing.Point(166, 57)
        Me.Ck_LeaveTotalNoHoliday.Name = "Ck_LeaveTotalNoHoliday"
        Me.Ck_LeaveTotalNoHoliday.Size = New System.Drawing.Size(201, 35)
        Me.Ck_LeaveTotalNoHoliday.TabIndex = 26
        Me.Ck_LeaveTotalNoHoliday.Text = "นับวันลาแบบตัดวันหยุดจากตารางการทำงาน"
        '
        'ck_processLeavSave
        '
        Me.ck_processLeavSave.Location = New System.Drawing.Point(166, 35)
        Me.ck_processLeavSave.Name = "ck_processLeavSave"
        Me.ck_processLeavSave.Size = New System.Drawing.Size(209, 24)
        Me.ck_processLeavSave.TabIndex = 25
        Me.ck_processLeavSave.Text = "ประมวลผลเมื่อบันทึกใบลา"
        '
        'CK_Late_Leave
        '
        Me.CK_Late_Leave.Location = New System.Drawing.Point(167, 11)
        Me.CK_Late_Leave.Name = "CK_Late_Leave"
        Me.CK_Late_Leave.Size = New System.Drawing.Size(208, 32)
        Me.CK_Late_Leave.TabIndex = 3
        Me.CK_Late_Leave.Text = "เช็คสาย เมื่อมีการลา ครึ่งแรก/หลัง"
        '
        'CkTimeLeave
        '
        Me.CkTimeLeave.Location = New System.Drawing.Point(10, 57)
        Me.CkTimeLeave.Name = "CkTimeLeave"
        Me.CkTimeLeave.Size = New System.Drawing.Size(150, 31)
        Me.CkTimeLeave.TabIndex = 2
        Me.CkTimeLeave.Text = "ไม่แสดงเวลาการลาหลังการประมวล"
        '
        'ckb_Ck_ShowTypeLeave
        '
        Me.ckb_Ck_ShowTypeLeave.Location = New System.Drawing.Point(10, 36)
        Me.ckb_Ck_ShowTypeLeave.Name = "ckb_Ck_ShowTypeLeave"
        Me.ckb_Ck_ShowTypeLeave.Size = New System.Drawing.Size(175, 22)
        Me.ckb_Ck_ShowTypeLeave.TabIndex = 1
        Me.ckb_Ck_ShowTypeLeave.Text = "แสดงข้อความลา หักเงิน"
        '
        'ckb_CK_NoteLeave
        '
        Me.ckb_CK_NoteLeave.Location = New System.Drawing.Point(10, 10)
        Me.ckb_CK_NoteLeave.Name = "ckb_CK_NoteLeave"
        Me.ckb_CK_NoteLeave.Size = New System.Drawing.Size(175, 32)
        Me.ckb_CK_NoteLeave.TabIndex = 0
        Me.ckb_CK_NoteLeave.Text = "แสดงหมายเหตุการลา"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Location = New System.Drawing.Point(463, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(264, 419)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ตั้งชื่อเงินพิเศษ/การคิดเงินพิเศษ"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.SF_travel)
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Controls.Add(Me.ckLateNopaySp4)
        Me.GroupBox6.Controls.Add(Me.CkHDOT_Special3)
        Me.GroupBox6.Controls.Add(Me.CkH_Special3)
        Me.GroupBox6.Controls.Add(Me.CkHD_Special3)
        Me.GroupBox6.Controls.Add(Me.rdb_Special33)
        Me.GroupBox6.Controls.Add(Me.rdb_Special32)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.txt_Name_Special3)
        Me.GroupBox6.Controls.Add(Me.rdb_Special31)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 285)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(248, 120)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "เงินพิเศษ 3"
        '
        'SF_travel
        '
        Me.SF_travel.BackColor = System.Drawing.Color.White
        Me.SF_travel.Location = New System.Drawing.Point(129, 36)
        Me.SF_travel.Name = "SF_travel"
        Me.SF_travel.Size = New System.Drawing.Size(113, 20)
        Me.SF_travel.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.SF_travel, "เวลาเริ่ม(xx),นับไปกี่ชม(xx),ทำงานมากกว่าเท่าชม(xx)")
        Me.SF_travel.Visible = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(96, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 20)
        Me.Button3.TabIndex = 26
        Me.Button3.Text = "..."
        Me.Button3.Visible = False
        '
        'ckLateNopaySp4
        '
        Me.ckLateNopaySp4.Location = New System.Drawing.Point(104, 97)
        Me.ckLateNopaySp4.Name = "ckLateNopaySp4"
        Me.ckLateNopaySp4.Size = New System.Drawing.Size(136, 24)
        Me.ckLateNopaySp4.TabIndex = 20
        Me.ckLateNopaySp4.Text = "สาย/ออกก่อนไม่จ่ายเงิน"
        '
        'CkHDOT_Special3
        '
        Me.CkHDOT_Special3.Location = New System.Drawing.Point(104, 74)
        Me.CkHDOT_Special3.Name = "CkHDOT_Special3"
        Me.CkHDOT_Special3.Size = New System.Drawing.Size(136, 24)
        Me.CkHDOT_Special3.TabIndex = 19
        Me.CkHDOT_Special3.Text = "จ่ายเมื่อทำโอวันหยุด"
        '
        'CkH_Special3
        '
        Me.CkH_Special3.Location = New System.Drawing.Point(104, 37)
        Me.CkH_Special3.Name = "CkH_Special3"
        Me.CkH_Special3.Size = New System.Drawing.Size(136, 16)
        Me.CkH_Special3.TabIndex = 17
        Me.CkH_Special3.Text = "จ่ายวันหยุด"
        '
        'CkHD_Special3
        '
        Me.CkHD_Special3.Location = New System.Drawing.Point(104, 56)
        Me.CkHD_Special3.Name = "CkHD_Special3"
        Me.CkHD_Special3.Size = New System.Drawing.Size(136, 16)
        Me.CkHD_Special3.TabIndex = 18
        Me.CkHD_Special3.Text = "จ่ายวันหยุดประจำปี"
        '
        'rdb_Special33
        '
        Me.rdb_Special33.Location = New System.Drawing.Point(7, 95)
        Me.rdb_Special33.Name = "rdb_Special33"
        Me.rdb_Special33.Size = New System.Drawing.Size(97, 24)
        Me.rdb_Special33.TabIndex = 14
        Me.rdb_Special33.Text = "ไม่จ่ายเงิน"
        '
        'rdb_Special32
        '
        Me.rdb_Special32.Location = New System.Drawing.Point(7, 72)
        Me.rdb_Special32.Name = "rdb_Special32"
        Me.rdb_Special32.Size = New System.Drawing.Size(97, 24)
        Me.rdb_Special32.TabIndex = 13
        Me.rdb_Special32.Text = "จ่ายเงินครึ่ง"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 39)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 16)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "มาทำงานครึ่งวัน"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 16)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "ชื่อเงินพิเศษ"
        '
        'txt_Name_Special3
        '
        Me.txt_Name_Special3.BackColor = System.Drawing.Color.White
        Me.txt_Name_Special3.Location = New System.Drawing.Point(128, 12)
        Me.txt_Name_Special3.Name = "txt_Name_Special3"
        Me.txt_Name_Special3.Size = New System.Drawing.Size(112, 20)
        Me.txt_Name_Special3.TabIndex = 3
        '
        'rdb_Special31
        '
        Me.rdb_Special31.Checked = True
        Me.rdb_Special31.Location = New System.Drawing.Point(7, 52)
        Me.rdb_Special31.Name = "rdb_Special31"
        Me.rdb_Special31.Size = New System.Drawing.Size(97, 20)
        Me.rdb_Special31.TabIndex = 10
        Me.rdb_Special31.TabStop = True
        Me.rdb_Special31.Text = "จ่ายเงินเต็มวัน"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.txt_Name_Special2)
        Me.GroupBox5.Controls.Add(Me.ckLateNopaySp3)
        Me.GroupBox5.Controls.Add(Me.CkHDOT_Special2)
        Me.GroupBox5.Controls.Add(Me.CkH_Special2)
        Me.GroupBox5.Controls.Add(Me.CkHD_Special2)
        Me.GroupBox5.Controls.Add(Me.rdb_Special23)
        Me.GroupBox5.Controls.Add(Me.rdb_Special22)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.rdb_Special21)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 157)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(249, 120)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "เงินพิเศษ 2"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(126, 33)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(113, 32)
        Me.Button4.TabIndex = 26
        Me.Button4.Text = "กำหนดเงิน"
        Me.Button4.Visible = False
        '
        'txt_Name_Special2
        '
        Me.txt_Name_Special2.BackColor = System.Drawing.Color.White
        Me.txt_Name_Special2.Location = New System.Drawing.Point(127, 11)
        Me.txt_Name_Special2.Name = "txt_Name_Special2"
        Me.txt_Name_Special2.Size = New System.Drawing.Size(112, 20)
        Me.txt_Name_Special2.TabIndex = 3
        '
        'ckLateNopaySp3
        '
        Me.ckLateNopaySp3.Location = New System.Drawing.Point(104, 97)
        Me.ckLateNopaySp3.Name = "ckLateNopaySp3"
        Me.ckLateNopaySp3.Size = New System.Drawing.Size(136, 17)
        Me.ckLateNopaySp3.TabIndex = 18
        Me.ckLateNopaySp3.Text = "สาย/ออกก่อนไม่จ่ายเงิน"
        '
        'CkHDOT_Special2
        '
        Me.CkHDOT_Special2.Location = New System.Drawing.Point(104, 75)
        Me.CkHDOT_Special2.Name = "CkHDOT_Special2"
        Me.CkHDOT_Special2.Size = New System.Drawing.Size(136, 21)
        Me.CkHDOT_Special2.TabIndex = 17
        Me.CkHDOT_Special2.Text = "จ่ายเมื่อทำโอวันหยุด"
        '
        'CkH_Special2
        '
        Me.CkH_Special2.Location = New System.Drawing.Point(104, 30)
        Me.CkH_Special2.Name = "CkH_Special2"
        Me.CkH_Special2.Size = New System.Drawing.Size(136, 24)
        Me.CkH_Special2.TabIndex = 15
        Me.CkH_Special2.Text = "จ่ายวันหยุด"
        '
        'CkHD_Special2
        '
        Me.CkHD_Special2.Location = New System.Drawing.Point(104, 52)
        Me.CkHD_Special2.Name = "CkHD_Special2"
        Me.CkHD_Special2.Size = New System.Drawing.Size(136, 24)
        Me.CkHD_Special2.TabIndex = 16
        Me.CkHD_Special2.Text = "จ่ายวันหยุดประจำปี"
        '
        'rdb_Special23
        '
        Me.rdb_Special23.Location = New System.Drawing.Point(9, 89)
        Me.rdb_Special23.Name = "rdb_Special23"
        Me.rdb_Special23.Size = New System.Drawing.Size(95, 24)
        Me.rdb_Special23.TabIndex = 14
        Me.rdb_Special23.Text = "ไม่จ่ายเงิน"
        '
        'rdb_Special22
        '
        Me.rdb_Special22.Location = New System.Drawing.Point(9, 66)
        Me.rdb_Special22.Name = "rdb_Special22"
        Me.rdb_Special22.Size = New System.Drawing.Size(95, 24)
        Me.rdb_Special22.TabIndex = 13
        Me.rdb_Special22.Text = "จ่ายเงินครึ่ง"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 16)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "มาทำงานครึ่งวัน"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 16)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "ชื่อเงินพิเศษ"
        '
        'rdb_Special21
        '
        Me.rdb_Special21.Checked = True
        Me.rdb_Special21.Location = New System.Drawing.Point(9, 48)
        Me.rdb_Special21.Name = "rdb_Special21"
        Me.rdb_Special21.Size = New System.Drawing.Size(95, 20)
        Me.rdb_Special21.TabIndex = 10
        Me.rdb_Special21.TabStop = True
        Me.rdb_Special21.Text = "จ่ายเงินเต็มวัน"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CKLateOTSP1)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.QuateRioGroup_PositionMinute)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.ckLateNopaySp2)
        Me.GroupBox4.Controls.Add(Me.CkHDOT_Special1)
        Me.GroupBox4.Controls.Add(Me.CkH_Special1)
        Me.GroupBox4.Controls.Add(Me.rdb_Special13)
        Me.GroupBox4.Controls.Add(Me.rdb_Special12)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.txt_Name_Special1)
        Me.GroupBox4.Controls.Add(Me.rdb_Special11)
        Me.GroupBox4.Controls.Add(Me.CkHD_Special1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 29)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(250, 123)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "เงินพิเศษ 1"
        '
        'CKLateOTSP1
        '
        Me.CKLateOTSP1.AutoSize = True
        Me.CKLateOTSP1.BackColor = System.Drawing.Color.Transparent
        Me.CKLateOTSP1.ForeColor = System.Drawing.Color.Red
        Me.CKLateOTSP1.Location = New System.Drawing.Point(231, 76)
        Me.CKLateOTSP1.Name = "CKLateOTSP1"
        Me.CKLateOTSP1.Size = New System.Drawing.Size(161, 17)
        Me.CKLateOTSP1.TabIndex = 25
        Me.CKLateOTSP1.Text = "สาย/ออกก่อนไม่จ่าย(วันหยุด)"
        Me.CKLateOTSP1.UseVisualStyleBackColor = False
        Me.CKLateOTSP1.Visible = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(178, 39)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 16)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "นาที"
        Me.Label28.Visible = False
        '
        'QuateRioGroup_PositionMinute
        '
        Me.QuateRioGroup_PositionMinute.BackColor = System.Drawing.Color.White
        Me.QuateRioGroup_PositionMinute.Location = New System.Drawing.Point(128, 37)
        Me.QuateRioGroup_PositionMinute.Name = "QuateRioGroup_PositionMinute"
        Me.QuateRioGroup_PositionMinute.Size = New System.Drawing.Size(35, 20)
        Me.QuateRioGroup_PositionMinute.TabIndex = 26
        Me.QuateRioGroup_PositionMinute.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(226, 96)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 20)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "..."
        Me.Button2.Visible = False
        '
        'ckLateNopaySp2
        '
        Me.ckLateNopaySp2.Location = New System.Drawing.Point(104, 96)
        Me.ckLateNopaySp2.Name = "ckLateNopaySp2"
        Me.ckLateNopaySp2.Size = New System.Drawing.Size(136, 24)
        Me.ckLateNopaySp2.TabIndex = 16
        Me.ckLateNopaySp2.Text = "สาย/ออกก่อนไม่จ่ายเงิน"
        '
        'CkHDOT_Special1
        '
        Me.CkHDOT_Special1.Location = New System.Drawing.Point(104, 74)
        Me.CkHDOT_Special1.Name = "CkHDOT_Special1"
        Me.CkHDOT_Special1.Size = New System.Drawing.Size(136, 24)
        Me.CkHDOT_Special1.TabIndex = 15
        Me.CkHDOT_Special1.Text = "จ่ายเมื่อทำโอวันหยุด"
        '
        'CkH_Special1
        '
        Me.CkH_Special1.Location = New System.Drawing.Point(104, 35)
        Me.CkH_Special1.Name = "CkH_Special1"
        Me.CkH_Special1.Size = New System.Drawing.Size(136, 24)
        Me.CkH_Special1.TabIndex = 0
        Me.CkH_Special1.Text = "จ่ายวันหยุด"
        '
        'rdb_Special13
        '
        Me.rdb_Special13.Location = New System.Drawing.Point(7, 95)
        Me.rdb_Special13.Name = "rdb_Special13"
        Me.rdb_Special13.Size = New System.Drawing.Size(97, 24)
        Me.rdb_Special13.TabIndex = 14
        Me.rdb_Special13.Text = "ไม่จ่ายเงิน"
        '
        'rdb_Special12
        '
        Me.rdb_Special12.Location = New System.Drawing.Point(7, 72)
        Me.rdb_Special12.Name = "rdb_Special12"
        Me.rdb_Special12.Size = New System.Drawing.Size(97, 24)
        Me.rdb_Special12.TabIndex = 13
        Me.rdb_Special12.Text = "จ่ายเงินครึ่ง"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(81, 13)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "มาทำงานครึ่งวัน"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 16)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "ชื่อเงินพิเศษ"
        '
        'txt_Name_Special1
        '
        Me.txt_Name_Special1.BackColor = System.Drawing.Color.White
        Me.txt_Name_Special1.Location = New System.Drawing.Point(128, 14)
        Me.txt_Name_Special1.Name = "txt_Name_Special1"
        Me.txt_Name_Special1.Size = New System.Drawing.Size(112, 20)
        Me.txt_Name_Special1.TabIndex = 3
        '
        'rdb_Special11
        '
        Me.rdb_Special11.Checked = True
        Me.rdb_Special11.Location = New System.Drawing.Point(7, 52)
        Me.rdb_Special11.Name = "rdb_Special11"
        Me.rdb_Special11.Size = New System.Drawing.Size(97, 20)
        Me.rdb_Special11.TabIndex = 10
        Me.rdb_Special11.TabStop = True
        Me.rdb_Special11.Text = "จ่ายเงินเต็มวัน"
        '
        'CkHD_Special1
        '
        Me.CkHD_Special1.Location = New System.Drawing.Point(104, 58)
        Me.CkHD_Special1.Name = "CkHD_Special1"
        Me.CkHD_Special1.Size = New System.Drawing.Size(136, 16)
        Me.CkHD_Special1.TabIndex = 1
        Me.CkHD_Special1.Text = "จ่ายวันหยุดประจำปี"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(16, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(224, 16)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "เงินพิเศษจะจ่ายตามวันที่มาทำงานจริงของพนักงาน"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.TxtDperMonth)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.mskHPM)
        Me.GroupBox2.Controls.Add(Me.mskHPD)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 96)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "จำนวนชั่วโมงการทำงาน/วัน"
        '
        'TxtDperMonth
        '
        Me.TxtDperMonth.BackColor = System.Drawing.Color.White
        Me.TxtDperMonth.Location = New System.Drawing.Point(88, 68)
        Me.TxtDperMonth.Name = "TxtDperMonth"
        Me.TxtDperMonth.Size = New System.Drawing.Size(48, 20)
        Me.TxtDperMonth.TabIndex = 8
        Me.TxtDperMonth.Text = "30"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(144, 68)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 16)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "วัน / เดือน"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(16, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 16)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "ฐานวัน"
        '
        'mskHPM
        '
        Me.mskHPM.BackColor = System.Drawing.Color.White
        Me.mskHPM.Location = New System.Drawing.Point(88, 44)
        Me.mskHPM.Mask = "##:##"
        Me.mskHPM.Name = "mskHPM"
        Me.mskHPM.Size = New System.Drawing.Size(48, 20)
        Me.mskHPM.TabIndex = 5
        Me.mskHPM.Text = "  :  "
        Me.mskHPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mskHPD
        '
        Me.mskHPD.BackColor = System.Drawing.Color.White
        Me.mskHPD.Location = New System.Drawing.Point(88, 20)
        Me.mskHPD.Mask = "##:##"
        Me.mskHPD.Name = "mskHPD"
        Me.mskHPD.Size = New System.Drawing.Size(48, 20)
        Me.mskHPD.TabIndex = 4
        Me.mskHPD.Text = "  :  "
        Me.mskHPD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(144, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "ชั่วโมง/วัน"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(144, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "ชั่วโมง/วัน"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "รายเดือน"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "รายวัน"
        '
        'txPi3
        '
        Me.txPi3.BackColor = System.Drawing.Color.White
        Me.txPi3.Location = New System.Drawing.Point(221, 92)
        Me.txPi3.Name = "txPi3"
        Me.txPi3.Size = New System.Drawing.Size(32, 20)
        Me.txPi3.TabIndex = 17
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(6, 95)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(170, 13)
        Me.Label44.TabIndex = 18
        Me.Label44.Text = "หักเงิน  วันละ  (บาท) กรณี ไม่รูดพัก"
        '
        'frmConfigCompany
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1209, 600)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmConfigCompany"
        Me.Text = "frmImportTime"
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
