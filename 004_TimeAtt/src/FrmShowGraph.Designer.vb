<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShowGraph
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.mcc_SelectGroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.mccShowData = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.pb1 = New System.Windows.Forms.PictureBox
        Me.btnexit = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.PCS1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.PCE1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.XpGradientPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Controls.Add(Me.Panel2)
        Me.XpGradientPanel1.Controls.Add(Me.Splitter1)
        Me.XpGradientPanel1.Controls.Add(Me.Panel1)
        Me.XpGradientPanel1.Controls.Add(Me.btnexit)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(790, 534)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 325
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(540, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(250, 534)
        Me.Panel2.TabIndex = 9
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(250, 534)
        Me.Panel3.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.MistyRose
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(360, 536)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(536, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 534)
        Me.Splitter1.TabIndex = 8
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.gexPerson)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.pb1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(536, 534)
        Me.Panel1.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(392, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DisplayErrorIcon
        Me.gexPerson.LayoutData = "<GridEXLayoutData><RootTable><AllowEdit>True</AllowEdit><GroupCondition ID="""" /></RootTable><DropDowns Collection=""true""><DropDown0><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><Caption>เบี้ยขยัน</Caption><DataMember>diligent_Name</DataMember><Key>Column1</Key><Position>0</Position></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><Font>Microsoft Sans Serif, 8.25pt</Font><ControlStyle /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><Key>DropDown1</Key><DisplayMember>Diligent_Name</DisplayMember><ValueMember>ID_Diligent</ValueMember></DropDown0></DropDowns></GridEXLayoutData>"
        Me.gexPerson.Location = New System.Drawing.Point(8, 224)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(424, 120)
        Me.gexPerson.TabIndex = 23
        Me.gexPerson.Visible = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(24, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 24)
        Me.Button3.TabIndex = 15
        Me.Button3.Text = "X"
        Me.Button3.Visible = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 24)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "!"
        Me.Button1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.XpGradientPanel2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 200)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "แสดงข้อมูล"
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.CheckBox1)
        Me.XpGradientPanel2.Controls.Add(Me.Label5)
        Me.XpGradientPanel2.Controls.Add(Me.PCS1)
        Me.XpGradientPanel2.Controls.Add(Me.PCE1)
        Me.XpGradientPanel2.Controls.Add(Me.Button2)
        Me.XpGradientPanel2.Controls.Add(Me.Button8)
        Me.XpGradientPanel2.Controls.Add(Me.Label2)
        Me.XpGradientPanel2.Controls.Add(Me.Label3)
        Me.XpGradientPanel2.Controls.Add(Me.Label1)
        Me.XpGradientPanel2.Controls.Add(Me.mcc_SelectGroup)
        Me.XpGradientPanel2.Controls.Add(Me.mccS_Cm1)
        Me.XpGradientPanel2.Controls.Add(Me.ccb1)
        Me.XpGradientPanel2.Controls.Add(Me.mccShowData)
        Me.XpGradientPanel2.Controls.Add(Me.MultiColumnCombo1)
        Me.XpGradientPanel2.Controls.Add(Me.ccb2)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.YellowGreen
        Me.XpGradientPanel2.Location = New System.Drawing.Point(3, 16)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(362, 181)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 31
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(280, 48)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 32)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "ซ่อน"
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(280, 8)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(72, 32)
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "แสดง"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "ข้อมูล"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "กลุ่ม"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "วันที่"
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_SelectGroup.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""P_Name""><DataMember>P_Name</DataMember><Key>P_Name</Key><Position>0</Position><Width>150</Width></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><DisplayMember>P_Name</DisplayMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(40, 32)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(232, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.Value = ""
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Cm1.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""ID""><DataMember>ID</DataMember><Key>ID</Key><Position>0</Position><Visible>False</Visible></Column0><Column1 ID=""cmCode""><DataMember>cmCode</DataMember><Key>cmCode</Key><Position>1</Position><Width>80</Width></Column1><Column2 ID=""cmName""><DataMember>cmName</DataMember><Key>cmName</Key><Position>2</Position><Width>150</Width></Column2><Column3 ID=""CmCode_Name""><DataMember>CmCode_Name</DataMember><Key>CmCode_Name</Key><Position>3</Position><Visible>False</Visible></Column3></Columns><GroupCondition ID="""" /><SortKeys Collection=""true""><SortKey0 ID=""SortKey0""><ColIndex>3</ColIndex></SortKey0></SortKeys></RootTable><WatermarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><DisplayMember>CmCode_Name</DisplayMember><ValueMember>cmCode</ValueMember></DropDownLayout>"
        Me.mccS_Cm1.Location = New System.Drawing.Point(40, 56)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(232, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.Value = ""
        Me.mccS_Cm1.ValueMember = "cmCode"
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.DropDownCalendar.Text = "Calendar"
        Me.ccb1.Location = New System.Drawing.Point(40, 80)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(120, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'mccShowData
        '
        Me.mccShowData.BackColor = System.Drawing.SystemColors.Window
        Me.mccShowData.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccShowData.DisplayMember = "Name_"
        Me.mccShowData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccShowData.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccShowData.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""Name_""><Caption>ข้อมูล</Caption><DataMember>Name_</DataMember><Key>Name_</Key><Position>0</Position></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><DisplayMember>Name_</DisplayMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.mccShowData.Location = New System.Drawing.Point(40, 8)
        Me.mccShowData.Name = "mccShowData"
        Me.mccShowData.Size = New System.Drawing.Size(128, 20)
        Me.mccShowData.TabIndex = 12
        Me.mccShowData.Value = ""
        Me.mccShowData.ValueMember = "ID"
        '
        'MultiColumnCombo1
        '
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.MultiColumnCombo1.DisplayMember = "Name_"
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.MultiColumnCombo1.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""Name_""><Caption>ข้อมูล</Caption><DataMember>Name_</DataMember><Key>Name_</Key><Position>0</Position></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><DisplayMember>Name_</DisplayMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(176, 8)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(96, 20)
        Me.MultiColumnCombo1.TabIndex = 15
        Me.MultiColumnCombo1.Value = ""
        Me.MultiColumnCombo1.ValueMember = "ID"
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.DropDownCalendar.Text = "Calendar"
        Me.ccb2.Location = New System.Drawing.Point(160, 80)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(112, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'pb1
        '
        Me.pb1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pb1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb1.Location = New System.Drawing.Point(8, 32)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(520, 480)
        Me.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb1.TabIndex = 13
        Me.pb1.TabStop = False
        '
        'btnexit
        '
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnexit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnexit.Location = New System.Drawing.Point(496, 464)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(96, 32)
        Me.btnexit.TabIndex = 6
        Me.btnexit.Text = "ปิด"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 16)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "วันที่"
        '
        'PCS1
        '
        Me.PCS1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.PCS1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.PCS1.DropDownCalendar.Name = ""
        Me.PCS1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.PCS1.DropDownCalendar.TabIndex = 0
        Me.PCS1.DropDownCalendar.Text = "Calendar"
        Me.PCS1.Location = New System.Drawing.Point(40, 104)
        Me.PCS1.Name = "PCS1"
        Me.PCS1.Size = New System.Drawing.Size(120, 20)
        Me.PCS1.TabIndex = 31
        Me.PCS1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'PCE1
        '
        Me.PCE1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.PCE1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.PCE1.DropDownCalendar.Name = ""
        Me.PCE1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.PCE1.DropDownCalendar.TabIndex = 0
        Me.PCE1.DropDownCalendar.Text = "Calendar"
        Me.PCE1.Location = New System.Drawing.Point(160, 104)
        Me.PCE1.Name = "PCE1"
        Me.PCE1.Size = New System.Drawing.Size(112, 20)
        Me.PCE1.TabIndex = 32
        Me.PCE1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(280, 112)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1.TabIndex = 34
        Me.CheckBox1.Text = "เปรียบเทียบ"
        '
        'FrmShowGraph
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(790, 534)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "FrmShowGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "แสดงกราฟข้อมูล"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mccShowData As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PCS1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents PCE1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

End Class
