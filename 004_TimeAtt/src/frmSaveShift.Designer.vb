<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveShift
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btt1 As System.Windows.Forms.Button
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gexPerson = New Janus.Windows.GridEX.GridEX()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX()
        Me.btt1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.mcc_SelectGroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.mccE_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.mccE_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.mccS_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdb_Cm1 = New System.Windows.Forms.RadioButton()
        Me.rdb_IDEmp = New System.Windows.Forms.RadioButton()
        Me.rdb_All = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.ColumnAutoResize = True
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.gexPerson.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""PersonID""" & _
            "><Caption>รหัส</Caption><DataMember>PersonID</DataMember><Key>PersonID</Key><Pos" & _
            "ition>0</Position><Visible>False</Visible></Column0><Column1 ID=""PersonCode""><" & _
            "Caption>รหัส</Caption><DataMember>PersonCode</DataMember><Key>PersonCode</Key><Po" & _
            "sition>1</Position></Column1><Column2 ID=""NName""><Caption>ชื่อ - สกุล</Caption><" & _
            "DataMember>NName</DataMember><Key>NName</Key><Position>2</Position><Width>144</W" & _
            "idth></Column2><Column3 ID=""ck1""><DataMember>ck1</DataMember><Key>ck1</Key><Pos" & _
            "ition>3</Position><Visible>False</Visible></Column3></Columns><GroupCondition ID" & _
            "="""" /></RootTable></GridEXLayoutData>"
        Me.gexPerson.Location = New System.Drawing.Point(8, 136)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(248, 264)
        Me.gexPerson.TabIndex = 420
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.GridEX1)
        Me.XpGradientPanel1.Controls.Add(Me.btt1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(584, 406)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 421
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(264, 288)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(56, 32)
        Me.Button3.TabIndex = 428
        Me.Button3.Text = "<"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(488, 96)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 32)
        Me.Button2.TabIndex = 427
        Me.Button2.Text = "ออก"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(488, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 32)
        Me.Button1.TabIndex = 426
        Me.Button1.Text = "บันทึก"
        '
        'GridEX1
        '
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.ColumnAutoResize = True
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX1.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.GridEX1.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""PersonID""" & _
            "><Caption>รหัส</Caption><DataMember>PersonID</DataMember><Key>PersonID</Key><Pos" & _
            "ition>0</Position><Visible>False</Visible></Column0><Column1 ID=""NName""><Capti" & _
            "on>ชื่อ - สกุล</Caption><DataMember>NName</DataMember><Key>NName</Key><Position>" & _
            "1</Position><Width>244</Width></Column1></Columns><GroupCondition ID="""" /></Ro" & _
            "otTable></GridEXLayoutData>"
        Me.GridEX1.Location = New System.Drawing.Point(328, 136)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.Size = New System.Drawing.Size(248, 264)
        Me.GridEX1.TabIndex = 425
        '
        'btt1
        '
        Me.btt1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btt1.Location = New System.Drawing.Point(264, 184)
        Me.btt1.Name = "btt1"
        Me.btt1.Size = New System.Drawing.Size(56, 32)
        Me.btt1.TabIndex = 421
        Me.btt1.Text = ">"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.mcc_SelectGroup)
        Me.GroupBox1.Controls.Add(Me.mccE_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccS_Cm1)
        Me.GroupBox1.Controls.Add(Me.mccE_Emp)
        Me.GroupBox1.Controls.Add(Me.mccS_Emp)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.rdb_Cm1)
        Me.GroupBox1.Controls.Add(Me.rdb_IDEmp)
        Me.GroupBox1.Controls.Add(Me.rdb_All)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(464, 120)
        Me.GroupBox1.TabIndex = 420
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ขอบเขต"
        '
        'mcc_SelectGroup
        '
        Me.mcc_SelectGroup.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_SelectGroup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mcc_SelectGroup.DisplayMember = "P_Name"
        Me.mcc_SelectGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_SelectGroup.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_SelectGroup.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""P_Name""><Da" & _
            "taMember>P_Name</DataMember><Key>P_Name</Key><Position>0</Position><Width>150</W" & _
            "idth></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /" & _
            "><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupBy" & _
            "BoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><Dis" & _
            "playMember>P_Name</DisplayMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.mcc_SelectGroup.Location = New System.Drawing.Point(104, 64)
        Me.mcc_SelectGroup.Name = "mcc_SelectGroup"
        Me.mcc_SelectGroup.Size = New System.Drawing.Size(144, 20)
        Me.mcc_SelectGroup.TabIndex = 28
        Me.mcc_SelectGroup.Value = ""
        Me.mcc_SelectGroup.ValueMember = "ID"
        '
        'mccE_Cm1
        '
        Me.mccE_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccE_Cm1.DisplayMember = "CmCode_Name"
        Me.mccE_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Cm1.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""ID""><DataMe" & _
            "mber>ID</DataMember><Key>ID</Key><Position>0</Position><Visible>False</Visible><" & _
            "/Column0><Column1 ID=""cmCode""><DataMember>cmCode</DataMember><Key>cmCode</Key><" & _
            "Position>1</Position><Width>80</Width></Column1><Column2 ID=""cmName""><DataMembe" & _
            "r>cmName</DataMember><Key>cmName</Key><Position>2</Position><Width>150</Width></" & _
            "Column2><Column3 ID=""CmCode_Name""><DataMember>CmCode_Name</DataMember><Key>CmC" & _
            "ode_Name</Key><Position>3</Position><Visible>False</Visible></Column3></Columns>" & _
            "<GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</AllowEd" & _
            "it><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBo" & _
            "xVisible><HideSelection>Highlight</HideSelection><DisplayMember>CmCode_Name</Dis" & _
            "playMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.mccE_Cm1.Location = New System.Drawing.Point(312, 88)
        Me.mccE_Cm1.Name = "mccE_Cm1"
        Me.mccE_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Cm1.TabIndex = 27
        Me.mccE_Cm1.Value = ""
        Me.mccE_Cm1.ValueMember = "ID"
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccS_Cm1.DisplayMember = "CmCode_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Cm1.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""ID""><DataMe" & _
            "mber>ID</DataMember><Key>ID</Key><Position>0</Position><Visible>False</Visible><" & _
            "/Column0><Column1 ID=""cmCode""><DataMember>cmCode</DataMember><Key>cmCode</Key><" & _
            "Position>1</Position><Width>80</Width></Column1><Column2 ID=""cmName""><DataMembe" & _
            "r>cmName</DataMember><Key>cmName</Key><Position>2</Position><Width>150</Width></" & _
            "Column2><Column3 ID=""CmCode_Name""><DataMember>CmCode_Name</DataMember><Key>CmC" & _
            "ode_Name</Key><Position>3</Position><Visible>False</Visible></Column3></Columns>" & _
            "<GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</AllowEd" & _
            "it><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBo" & _
            "xVisible><HideSelection>Highlight</HideSelection><DisplayMember>CmCode_Name</Dis" & _
            "playMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.mccS_Cm1.Location = New System.Drawing.Point(104, 88)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Cm1.TabIndex = 26
        Me.mccS_Cm1.Value = ""
        Me.mccS_Cm1.ValueMember = "ID"
        '
        'mccE_Emp
        '
        Me.mccE_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccE_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccE_Emp.DisplayMember = "PersonCode"
        Me.mccE_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccE_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccE_Emp.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""PersonID""><" & _
            "DataMember>PersonID</DataMember><Key>PersonID</Key><Position>0</Position><Visibl" & _
            "e>False</Visible></Column0><Column1 ID=""PersonCode""><Caption>รหัส</Caption><Da" & _
            "taMember>PersonCode</DataMember><Key>PersonCode</Key><Position>1</Position><Widt" & _
            "h>120</Width></Column1></Columns><GroupCondition ID="""" /></RootTable><Watermark" & _
            "Image /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><G" & _
            "roupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection" & _
            "><DisplayMember>PersonCode</DisplayMember><ValueMember>PersonID</ValueMember></D" & _
            "ropDownLayout>"
        Me.mccE_Emp.Location = New System.Drawing.Point(312, 40)
        Me.mccE_Emp.Name = "mccE_Emp"
        Me.mccE_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccE_Emp.TabIndex = 24
        Me.mccE_Emp.Value = ""
        Me.mccE_Emp.ValueMember = "PersonID"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Emp.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""PersonID""><" & _
            "DataMember>PersonID</DataMember><Key>PersonID</Key><Position>0</Position><Visibl" & _
            "e>False</Visible></Column0><Column1 ID=""PersonCode""><Caption>รหัส</Caption><Da" & _
            "taMember>PersonCode</DataMember><Key>PersonCode</Key><Position>1</Position><Widt" & _
            "h>120</Width></Column1></Columns><GroupCondition ID="""" /></RootTable><Watermark" & _
            "Image /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><G" & _
            "roupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection" & _
            "><DisplayMember>PersonCode</DisplayMember><ValueMember>PersonID</ValueMember></D" & _
            "ropDownLayout>"
        Me.mccS_Emp.Location = New System.Drawing.Point(104, 38)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 23
        Me.mccS_Emp.Value = ""
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(264, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "ถึง"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(264, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ถึง"
        '
        'rdb_Cm1
        '
        Me.rdb_Cm1.BackColor = System.Drawing.Color.Transparent
        Me.rdb_Cm1.Location = New System.Drawing.Point(7, 64)
        Me.rdb_Cm1.Name = "rdb_Cm1"
        Me.rdb_Cm1.Size = New System.Drawing.Size(112, 20)
        Me.rdb_Cm1.TabIndex = 11
        Me.rdb_Cm1.Text = "เลือกกลุ่มข้อมูล"
        '
        'rdb_IDEmp
        '
        Me.rdb_IDEmp.BackColor = System.Drawing.Color.Transparent
        Me.rdb_IDEmp.Location = New System.Drawing.Point(7, 39)
        Me.rdb_IDEmp.Name = "rdb_IDEmp"
        Me.rdb_IDEmp.Size = New System.Drawing.Size(128, 16)
        Me.rdb_IDEmp.TabIndex = 9
        Me.rdb_IDEmp.Text = "รหัสพนักงาน"
        '
        'rdb_All
        '
        Me.rdb_All.BackColor = System.Drawing.Color.Transparent
        Me.rdb_All.Location = New System.Drawing.Point(7, 16)
        Me.rdb_All.Name = "rdb_All"
        Me.rdb_All.Size = New System.Drawing.Size(128, 20)
        Me.rdb_All.TabIndex = 8
        Me.rdb_All.Text = "ทั้งหมด"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(23, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "เลือกข้อมูล"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSaveShift
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 406)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmSaveShift"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "บันทึกการตั้งกะงาน"
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
