<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSumIncom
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
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CalendarCombo1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents CalendarCombo2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDaypermonth As System.Windows.Forms.TextBox
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.CalendarCombo1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.CalendarCombo2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDaypermonth = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button2 = New System.Windows.Forms.Button
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xgp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.ColumnAutoResize = True
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.gexPerson.LayoutData = "<GridEXLayoutData><RootTable><AllowEdit>True</AllowEdit><Columns Collection=""true""><Column0 ID=""PersonID""><Caption>รหัส</Caption><DataMember>PersonID</DataMember><EditType>NoEdit</EditType><Key>PersonID</Key><Position>0</Position><Visible>False</Visible></Column0><Column1 ID=""PersonCode""><Caption>รหัส</Caption><DataMember>PersonCode</DataMember><EditType>NoEdit</EditType><Key>PersonCode</Key><Position>1</Position><Width>102</Width></Column1><Column2 ID=""NName""><Caption>ชื่อ - สกุล</Caption><DataMember>NName</DataMember><EditType>NoEdit</EditType><Key>NName</Key><Position>2</Position><Width>189</Width></Column2><Column3 ID=""Sum_Bath""><Caption>จำนวนเงิน</Caption><DataMember>Sum_Bath</DataMember><Key>Sum_Bath</Key><Position>3</Position><Width>80</Width></Column3><Column4 ID=""SumLeave""><Caption>วันพักร้อน</Caption><DataMember>SumLeave</DataMember><Key>SumLeave</Key><Position>4</Position><Width>129</Width></Column4></Columns><GroupCondition ID="""" /></RootTable><DropDowns Collection=""true""><DropDown0><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><Caption>เบี้ยขยัน</Caption><DataMember>diligent_Name</DataMember><Key>Column1</Key><Position>0</Position></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><Font>Microsoft Sans Serif, 8.25pt</Font><ControlStyle /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><Key>DropDown1</Key><DisplayMember>Diligent_Name</DisplayMember><ValueMember>ID_Diligent</ValueMember></DropDown0></DropDowns></GridEXLayoutData>"
        Me.gexPerson.Location = New System.Drawing.Point(16, 8)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(504, 416)
        Me.gexPerson.TabIndex = 23
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(160, 480)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 40)
        Me.Button1.TabIndex = 46
        Me.Button1.Text = "ประมวลผล พักร้อน"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(416, 480)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 40)
        Me.Button3.TabIndex = 45
        Me.Button3.Text = "โอนเข้ารายการได้  (ส่งเงินเดือน)"
        '
        'CalendarCombo1
        '
        Me.CalendarCombo1.BindableValue = New Date(2006, 4, 6, 0, 0, 0, 0)
        '
        '
        '
        Me.CalendarCombo1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo1.DropDownCalendar.Name = ""
        Me.CalendarCombo1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo1.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo1.DropDownCalendar.Text = "Calendar"
        Me.CalendarCombo1.Location = New System.Drawing.Point(24, 456)
        Me.CalendarCombo1.Name = "CalendarCombo1"
        Me.CalendarCombo1.Size = New System.Drawing.Size(120, 20)
        Me.CalendarCombo1.TabIndex = 47
        Me.CalendarCombo1.Value = New Date(2006, 4, 6, 0, 0, 0, 0)
        '
        'CalendarCombo2
        '
        Me.CalendarCombo2.BindableValue = New Date(2006, 4, 6, 0, 0, 0, 0)
        '
        '
        '
        Me.CalendarCombo2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo2.DropDownCalendar.Name = ""
        Me.CalendarCombo2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo2.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo2.DropDownCalendar.Text = "Calendar"
        Me.CalendarCombo2.Location = New System.Drawing.Point(160, 456)
        Me.CalendarCombo2.Name = "CalendarCombo2"
        Me.CalendarCombo2.Size = New System.Drawing.Size(120, 20)
        Me.CalendarCombo2.TabIndex = 48
        Me.CalendarCombo2.Value = New Date(2006, 4, 6, 0, 0, 0, 0)
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccMonth.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""M_Name""><Caption>เดือน</Caption><DataMember>M_Name</DataMember><Key>M_Name</Key><Position>0</Position></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><DisplayMember>M_Name</DisplayMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.mccMonth.Location = New System.Drawing.Point(192, 432)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(88, 20)
        Me.mccMonth.TabIndex = 50
        Me.mccMonth.Value = ""
        Me.mccMonth.ValueMember = "ID"
        '
        'ccmYear
        '
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        '
        '
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.DropDownCalendar.Text = "Calendar"
        Me.ccmYear.Location = New System.Drawing.Point(56, 432)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(88, 20)
        Me.ccmYear.TabIndex = 49
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(152, 432)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "เดือน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 432)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "ปี"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDaypermonth
        '
        Me.txtDaypermonth.Location = New System.Drawing.Point(96, 488)
        Me.txtDaypermonth.Name = "txtDaypermonth"
        Me.txtDaypermonth.Size = New System.Drawing.Size(40, 20)
        Me.txtDaypermonth.TabIndex = 53
        Me.txtDaypermonth.Text = "30"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 488)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "ฐานวันทำงาน"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(72, 144)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 55
        Me.xgp1.Visible = False
        '
        'XtraProgressBar1
        '
        Me.XtraProgressBar1.BackColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.XtraProgressBar1.BarColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BarColor2 = System.Drawing.Color.HotPink
        Me.XtraProgressBar1.Location = New System.Drawing.Point(16, 40)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(336, 32)
        Me.XtraProgressBar1.TabIndex = 0
        '
        'ProgressBar_Wait1
        '
        Me.ProgressBar_Wait1.Location = New System.Drawing.Point(8, 23)
        Me.ProgressBar_Wait1.Name = "ProgressBar_Wait1"
        Me.ProgressBar_Wait1.Size = New System.Drawing.Size(352, 64)
        Me.ProgressBar_Wait1.TabIndex = 1
        Me.ProgressBar_Wait1.Text = "ProgressBar_Wait1"
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.EndColor = System.Drawing.Color.LightPink
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(96, 168)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.White
        Me.xgp2.TabIndex = 56
        Me.xgp2.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(288, 480)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 40)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "บันทึกการแก้ไข"
        '
        'frmSumIncom
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(530, 528)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.xgp1)
        Me.Controls.Add(Me.xgp2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDaypermonth)
        Me.Controls.Add(Me.mccMonth)
        Me.Controls.Add(Me.ccmYear)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CalendarCombo2)
        Me.Controls.Add(Me.CalendarCombo1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.gexPerson)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSumIncom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "คิดเงินพักร้อน"
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xgp1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
