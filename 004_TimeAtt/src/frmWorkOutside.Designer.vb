<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkOutside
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.mkeOT_TimeE = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.ccbDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label7 = New System.Windows.Forms.Label
        Me.mkeOT_TimeS = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mcc_StatusInout = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.txtEmp)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(560, 446)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 15
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.gexTime.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><Caption>วันที่</Caption><DataMember>DateInput</DataMember><FormatString>dd/MM/yyyy</FormatString><Key>Column1</Key><Position>0</Position><Width>83</Width></Column0><Column1 ID=""Column2""><Caption>เวลา 1</Caption><DataMember>Timein</DataMember><Key>Column2</Key><Position>1</Position><Width>66</Width></Column1><Column2 ID=""Column3""><Caption>เวลา 2</Caption><DataMember>Timeout</DataMember><Key>Column3</Key><Position>2</Position><Width>55</Width></Column2><Column3 ID=""Column4""><Caption>สถานะ</Caption><DataMember>ID_SinOut</DataMember><EditType>MultiColumnDropDown</EditType><Key>Column4</Key><Position>3</Position><DropDownIndex>0</DropDownIndex></Column3><Column4 ID=""Column5""><Caption>หมายเหตุ</Caption><DataMember>memo_</DataMember><Key>Column5</Key><Position>4</Position><Width>219</Width></Column4></Columns><GroupCondition ID="""" /></RootTable><DropDowns Collection=""true""><DropDown0><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><DataMember>DetailT</DataMember><Key>Column1</Key><Position>0</Position></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><Font>Microsoft Sans Serif, 8.25pt</Font><ControlStyle /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><Key>DropDown1</Key><DisplayMember>DetailT</DisplayMember><ValueMember>ID_SInout</ValueMember></DropDown0></DropDowns></GridEXLayoutData>"
        Me.gexTime.Location = New System.Drawing.Point(8, 112)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.Size = New System.Drawing.Size(544, 328)
        Me.gexTime.TabIndex = 241
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(202, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 21)
        Me.Button3.TabIndex = 240
        Me.Button3.Text = "..."
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(224, Byte), CType(192, Byte))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(232, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(240, 20)
        Me.TextBox1.TabIndex = 44
        Me.TextBox1.Text = ""
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(480, 72)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 32)
        Me.Button2.TabIndex = 43
        Me.Button2.Text = "ลบ"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(480, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 32)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "บันทึก"
        '
        'txtEmp
        '
        Me.txtEmp.Location = New System.Drawing.Point(80, 9)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.Size = New System.Drawing.Size(120, 20)
        Me.txtEmp.TabIndex = 41
        Me.txtEmp.Text = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "รหัส"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.mkeOT_TimeE)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ccbDate)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.mkeOT_TimeS)
        Me.GroupBox2.Controls.Add(Me.mcc_StatusInout)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 35)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(464, 69)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(232, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 20)
        Me.Label4.TabIndex = 243
        Me.Label4.Text = "สถานะ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(312, 16)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(144, 20)
        Me.TextBox2.TabIndex = 242
        Me.TextBox2.Text = ""
        '
        'mkeOT_TimeE
        '
        Me.mkeOT_TimeE.Location = New System.Drawing.Point(160, 40)
        Me.mkeOT_TimeE.Mask = "##:##"
        Me.mkeOT_TimeE.Name = "mkeOT_TimeE"
        Me.mkeOT_TimeE.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT_TimeE.TabIndex = 24
        Me.mkeOT_TimeE.Text = "  :  "
        Me.mkeOT_TimeE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 20)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "วันที่"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccbDate
        '
        Me.ccbDate.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDate.DropDownCalendar.Name = ""
        Me.ccbDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDate.DropDownCalendar.TabIndex = 0
        Me.ccbDate.DropDownCalendar.Text = "Calendar"
        Me.ccbDate.Location = New System.Drawing.Point(72, 16)
        Me.ccbDate.Name = "ccbDate"
        Me.ccbDate.Size = New System.Drawing.Size(136, 20)
        Me.ccbDate.TabIndex = 22
        Me.ccbDate.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(8, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "เวลา"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mkeOT_TimeS
        '
        Me.mkeOT_TimeS.Location = New System.Drawing.Point(72, 40)
        Me.mkeOT_TimeS.Mask = "##:##"
        Me.mkeOT_TimeS.Name = "mkeOT_TimeS"
        Me.mkeOT_TimeS.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT_TimeS.TabIndex = 23
        Me.mkeOT_TimeS.Text = "  :  "
        Me.mkeOT_TimeS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mcc_StatusInout
        '
        Me.mcc_StatusInout.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_StatusInout.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mcc_StatusInout.DisplayMember = "DetailT"
        Me.mcc_StatusInout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_StatusInout.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mcc_StatusInout.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""ID_SInout""><DataMember>ID_SInout</DataMember><Key>ID_SInout</Key><Position>0</Position><Visible>False</Visible></Column0><Column1 ID=""DetailT""><Caption>สถานะ</Caption><DataMember>DetailT</DataMember><Key>DetailT</Key><Position>1</Position><Width>176</Width></Column1></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><DisplayMember>DetailT</DisplayMember><ValueMember>ID_SInout</ValueMember></DropDownLayout>"
        Me.mcc_StatusInout.Location = New System.Drawing.Point(312, 40)
        Me.mcc_StatusInout.Name = "mcc_StatusInout"
        Me.mcc_StatusInout.Size = New System.Drawing.Size(120, 20)
        Me.mcc_StatusInout.TabIndex = 241
        Me.mcc_StatusInout.Value = CType("", Object)
        Me.mcc_StatusInout.ValueMember = "ID_SInout"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(126, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 20)
        Me.Label2.TabIndex = 241
        Me.Label2.Text = "ถึง"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(231, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 20)
        Me.Label3.TabIndex = 241
        Me.Label3.Text = "หมายเหตุ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.ImageIndex = 1
        Me.Button5.Location = New System.Drawing.Point(432, 40)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 20)
        Me.Button5.TabIndex = 244
        Me.Button5.Text = "..."
        '
        'frmWorkOutside
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(560, 446)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmWorkOutside"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เพิ่มข้อมูล"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ccbDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents mkeOT_TimeE As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT_TimeS As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mcc_StatusInout As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
