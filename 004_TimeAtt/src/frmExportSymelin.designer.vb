<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportSymelin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportSymelin))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Group_2 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.cmbMonthI1 = New System.Windows.Forms.ComboBox
        Me.ccI1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cbI1 = New System.Windows.Forms.ComboBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.group_1 = New System.Windows.Forms.GroupBox
        Me.ccb_D1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.ccb_D2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtEmp = New System.Windows.Forms.TextBox
        Me.XpGradientPanel1.SuspendLayout()
        Me.Group_2.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.group_1.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel1.Controls.Add(Me.Button9)
        Me.XpGradientPanel1.Controls.Add(Me.Button8)
        Me.XpGradientPanel1.Controls.Add(Me.Group_2)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.group_1)
        Me.XpGradientPanel1.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1097, 462)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 2
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(12, 417)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(120, 30)
        Me.Button9.TabIndex = 36
        Me.Button9.Text = "ตั้งค่า"
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(138, 417)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(120, 30)
        Me.Button8.TabIndex = 35
        Me.Button8.Text = "Import Leave"
        '
        'Group_2
        '
        Me.Group_2.BackColor = System.Drawing.Color.Transparent
        Me.Group_2.Controls.Add(Me.Button6)
        Me.Group_2.Controls.Add(Me.Button7)
        Me.Group_2.Controls.Add(Me.cmbMonthI1)
        Me.Group_2.Controls.Add(Me.ccI1)
        Me.Group_2.Controls.Add(Me.cbI1)
        Me.Group_2.Controls.Add(Me.Button4)
        Me.Group_2.Controls.Add(Me.Button5)
        Me.Group_2.Location = New System.Drawing.Point(553, 12)
        Me.Group_2.Name = "Group_2"
        Me.Group_2.Size = New System.Drawing.Size(529, 63)
        Me.Group_2.TabIndex = 29
        Me.Group_2.TabStop = False
        Me.Group_2.Text = "เลือก ปี/เดือน/งวด (เบี้ยขยัน)"
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(280, 18)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 30)
        Me.Button6.TabIndex = 48
        Me.Button6.Text = "แสดงข้อมูล"
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(406, 18)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(114, 30)
        Me.Button7.TabIndex = 49
        Me.Button7.Text = "Save File"
        '
        'cmbMonthI1
        '
        Me.cmbMonthI1.DisplayMember = "1"
        Me.cmbMonthI1.Items.AddRange(New Object() {"มกราคม (January)", "กุมภาพันธ์ (February)", "มีนาคม (March)", "เมษายน (April)", "พฤษภาคม (May)", "มิถุนายน (June)", "กรกฏาคม (July)", "สิงหาคม (August)", "กันยายน (September)", "ตุลาคม (October)", "พฤศจิกายน (November)", "ธันวาคม (December)"})
        Me.cmbMonthI1.Location = New System.Drawing.Point(78, 24)
        Me.cmbMonthI1.Name = "cmbMonthI1"
        Me.cmbMonthI1.Size = New System.Drawing.Size(138, 21)
        Me.cmbMonthI1.TabIndex = 47
        '
        'ccI1
        '
        Me.ccI1.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccI1.CustomFormat = "yyyy"
        Me.ccI1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Year
        '
        'ccI1.DropDownCalendar
        '
        Me.ccI1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccI1.DropDownCalendar.Name = ""
        Me.ccI1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccI1.DropDownCalendar.TabIndex = 0
        Me.ccI1.Location = New System.Drawing.Point(9, 24)
        Me.ccI1.Name = "ccI1"
        Me.ccI1.ShowDropDown = False
        Me.ccI1.ShowUpDown = True
        Me.ccI1.Size = New System.Drawing.Size(64, 20)
        Me.ccI1.TabIndex = 44
        Me.ccI1.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'cbI1
        '
        Me.cbI1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cbI1.Location = New System.Drawing.Point(218, 24)
        Me.cbI1.Name = "cbI1"
        Me.cbI1.Size = New System.Drawing.Size(44, 21)
        Me.cbI1.TabIndex = 46
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(663, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 40)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "แสดงข้อมูล"
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(773, 19)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(104, 40)
        Me.Button5.TabIndex = 25
        Me.Button5.Text = "Save File"
        '
        'xgp1
        '
        Me.xgp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.Controls.Add(Me.ComboBox1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(263, 160)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(395, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 32
        Me.xgp1.Visible = False
        '
        'XtraProgressBar1
        '
        Me.XtraProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XtraProgressBar1.BackColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.XtraProgressBar1.BarColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BarColor2 = System.Drawing.Color.HotPink
        Me.XtraProgressBar1.Location = New System.Drawing.Point(16, 40)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(363, 32)
        Me.XtraProgressBar1.TabIndex = 0
        '
        'ProgressBar_Wait1
        '
        Me.ProgressBar_Wait1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar_Wait1.Location = New System.Drawing.Point(8, 23)
        Me.ProgressBar_Wait1.Name = "ProgressBar_Wait1"
        Me.ProgressBar_Wait1.Size = New System.Drawing.Size(379, 64)
        Me.ProgressBar_Wait1.TabIndex = 1
        Me.ProgressBar_Wait1.Text = "ProgressBar_Wait1"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(163, 27)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'xgp2
        '
        Me.xgp2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.EndColor = System.Drawing.Color.Black
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(287, 176)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(387, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 33
        Me.xgp2.Visible = False
        '
        'group_1
        '
        Me.group_1.BackColor = System.Drawing.Color.Transparent
        Me.group_1.Controls.Add(Me.TxtEmp)
        Me.group_1.Controls.Add(Me.Label1)
        Me.group_1.Controls.Add(Me.ccb_D1)
        Me.group_1.Controls.Add(Me.Button1)
        Me.group_1.Controls.Add(Me.Button3)
        Me.group_1.Controls.Add(Me.ccb_D2)
        Me.group_1.Location = New System.Drawing.Point(12, 12)
        Me.group_1.Name = "group_1"
        Me.group_1.Size = New System.Drawing.Size(535, 63)
        Me.group_1.TabIndex = 31
        Me.group_1.TabStop = False
        Me.group_1.Text = "เลือกช่วงวันที่ OT"
        '
        'ccb_D1
        '
        Me.ccb_D1.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'ccb_D1.DropDownCalendar
        '
        Me.ccb_D1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_D1.DropDownCalendar.Name = ""
        Me.ccb_D1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_D1.DropDownCalendar.TabIndex = 0
        Me.ccb_D1.Location = New System.Drawing.Point(4, 33)
        Me.ccb_D1.Name = "ccb_D1"
        Me.ccb_D1.Size = New System.Drawing.Size(123, 20)
        Me.ccb_D1.TabIndex = 0
        Me.ccb_D1.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(275, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 30)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "แสดงข้อมูล"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(401, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(114, 30)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Save File"
        '
        'ccb_D2
        '
        Me.ccb_D2.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'ccb_D2.DropDownCalendar
        '
        Me.ccb_D2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_D2.DropDownCalendar.Name = ""
        Me.ccb_D2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_D2.DropDownCalendar.TabIndex = 0
        Me.ccb_D2.Location = New System.Drawing.Point(140, 33)
        Me.ccb_D2.Name = "ccb_D2"
        Me.ccb_D2.Size = New System.Drawing.Size(123, 20)
        Me.ccb_D2.TabIndex = 1
        Me.ccb_D2.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'gexPerson
        '
        Me.gexPerson.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexPerson.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexPerson.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout1
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexPerson.Location = New System.Drawing.Point(12, 81)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(1073, 325)
        Me.gexPerson.TabIndex = 34
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(977, 412)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(109, 40)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "ปิด"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "รหัสพนักงาน"
        '
        'TxtEmp
        '
        Me.TxtEmp.Location = New System.Drawing.Point(139, 10)
        Me.TxtEmp.Name = "TxtEmp"
        Me.TxtEmp.Size = New System.Drawing.Size(125, 20)
        Me.TxtEmp.TabIndex = 27
        '
        'frmExportSymelin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1097, 462)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmExportSymelin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.Group_2.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        Me.group_1.ResumeLayout(False)
        Me.group_1.PerformLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents group_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Group_2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMonthI1 As System.Windows.Forms.ComboBox
    Friend WithEvents ccI1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cbI1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ccb_D1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ccb_D2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TxtEmp As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
