<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObmevikShifttemplpate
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents mcc_Shifttemplate As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateE As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents DateS As Janus.Windows.CalendarCombo.CalendarCombo
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateE = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label6 = New System.Windows.Forms.Label
        Me.DateS = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.mcc_Shifttemplate = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.DateE)
        Me.XpGradientPanel1.Controls.Add(Me.Label6)
        Me.XpGradientPanel1.Controls.Add(Me.DateS)
        Me.XpGradientPanel1.Controls.Add(Me.mcc_Shifttemplate)
        Me.XpGradientPanel1.Controls.Add(Me.Label9)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(626, 494)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(304, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(304, 21)
        Me.Label2.TabIndex = 338
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(408, 40)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 40)
        Me.Button3.TabIndex = 337
        Me.Button3.Text = "ลบ"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 336
        Me.Label1.Text = "วันที่ สิ้นสุด"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateE
        '
        Me.DateE.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.DateE.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.DateE.DropDownCalendar.Name = ""
        Me.DateE.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.DateE.DropDownCalendar.TabIndex = 0
        Me.DateE.DropDownCalendar.Text = "Calendar"
        Me.DateE.Location = New System.Drawing.Point(120, 56)
        Me.DateE.Name = "DateE"
        Me.DateE.Size = New System.Drawing.Size(160, 20)
        Me.DateE.TabIndex = 335
        Me.DateE.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 20)
        Me.Label6.TabIndex = 334
        Me.Label6.Text = "วันที่ เริ่มการใช้"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateS
        '
        Me.DateS.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.DateS.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.DateS.DropDownCalendar.Name = ""
        Me.DateS.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.DateS.DropDownCalendar.TabIndex = 0
        Me.DateS.DropDownCalendar.Text = "Calendar"
        Me.DateS.Location = New System.Drawing.Point(120, 32)
        Me.DateS.Name = "DateS"
        Me.DateS.Size = New System.Drawing.Size(160, 20)
        Me.DateS.TabIndex = 333
        Me.DateS.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'mcc_Shifttemplate
        '
        Me.mcc_Shifttemplate.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Shifttemplate.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mcc_Shifttemplate.DisplayMember = "Shifttemplate_Name"
        Me.mcc_Shifttemplate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Shifttemplate.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_Shifttemplate.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><Da" & _
            "taMember>Shifttemplate_Name</DataMember><Key>Column1</Key><Position>0</Position>" & _
            "<Width>150</Width></Column0></Columns><GroupCondition ID="""" /></RootTable><Wate" & _
            "rmarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGrou" & _
            "ps><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSel" & _
            "ection><DisplayMember>Shifttemplate_Name</DisplayMember><ValueMember>ID_Shifttem" & _
            "plate</ValueMember></DropDownLayout>"
        Me.mcc_Shifttemplate.Location = New System.Drawing.Point(120, 8)
        Me.mcc_Shifttemplate.Name = "mcc_Shifttemplate"
        Me.mcc_Shifttemplate.Size = New System.Drawing.Size(160, 20)
        Me.mcc_Shifttemplate.TabIndex = 332
        Me.mcc_Shifttemplate.Value = ""
        Me.mcc_Shifttemplate.ValueMember = "ID_Shifttemplate"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(16, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 21)
        Me.Label9.TabIndex = 331
        Me.Label9.Text = "แม่แบบกะงาน"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(512, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 40)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "ออก"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(304, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "บันทึก"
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
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexPerson.GroupByBoxVisible = False
        Me.gexPerson.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.gexPerson.LayoutData = "<GridEXLayoutData><RootTable><AllowEdit>True</AllowEdit><Columns Collection=""true""" & _
            "><Column0 ID=""Column1""><Caption>ชื่อแม่แบบ</Caption><DataMember>ID_Shifttemplate</" & _
            "DataMember><EditType>MultiColumnCombo</EditType><Key>Column1</Key><Position>0</P" & _
            "osition><Width>305</Width><DropDownIndex>0</DropDownIndex></Column0><Column1 ID=" & _
            """Column2""><Caption>วันที่เริ่ม</Caption><DataMember>DateS</DataMember><Key>Column2" & _
            "</Key><Position>1</Position><Width>146</Width></Column1><Column2 ID=""Column3""><" & _
            "Caption>วันที่สิ้นสุด</Caption><DataMember>DateE</DataMember><Key>Column3</Key><P" & _
            "osition>2</Position><Width>141</Width></Column2></Columns><GroupCondition ID="""" " & _
            "/></RootTable><DropDowns Collection=""true""><DropDown0><RootTable><Columns Colle" & _
            "ction=""true""><Column0 ID=""Column1""><Caption>ชื่อแม่แบบ</Caption><DataMember>Shiftt" & _
            "emplate_Name</DataMember><Key>Column1</Key><Position>0</Position></Column0></Col" & _
            "umns><GroupCondition ID="""" /></RootTable><WatermarkImage /><Font>Microsoft Sans " & _
            "Serif, 8.25pt</Font><ControlStyle /><AllowEdit>False</AllowEdit><ExpandableGroup" & _
            "s>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelect" & _
            "ion>Highlight</HideSelection><Key>DropDown1</Key><DisplayMember>Shifttemplate_Na" & _
            "me</DisplayMember><ValueMember>ID_Shifttemplate</ValueMember></DropDown0></DropD" & _
            "owns></GridEXLayoutData>"
        Me.gexPerson.Location = New System.Drawing.Point(8, 88)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(608, 392)
        Me.gexPerson.TabIndex = 20
        '
        'frmObmevikShifttemplpate
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(626, 494)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmObmevikShifttemplpate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เก็บประวัติการใช้กะแม่แบบ"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
