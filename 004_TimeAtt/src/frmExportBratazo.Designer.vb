<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportBratazo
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
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportBratazo))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.group_1 = New System.Windows.Forms.GroupBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.txtemp = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateExport = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.S1 = New System.Windows.Forms.CheckBox
        Me.Group_2 = New System.Windows.Forms.GroupBox
        Me.cmbMonthI1 = New System.Windows.Forms.ComboBox
        Me.ccI1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cbI1 = New System.Windows.Forms.ComboBox
        Me.cmb_Export = New System.Windows.Forms.ComboBox
        Me.ccb_D1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ccb_D2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gexPerson = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.group_1.SuspendLayout()
        Me.Group_2.SuspendLayout()
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.group_1)
        Me.XpGradientPanel1.Controls.Add(Me.gexPerson)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1262, 410)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 28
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
        Me.xgp1.Location = New System.Drawing.Point(259, 152)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(622, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 28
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
        Me.XtraProgressBar1.Size = New System.Drawing.Size(590, 32)
        Me.XtraProgressBar1.TabIndex = 0
        '
        'ProgressBar_Wait1
        '
        Me.ProgressBar_Wait1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar_Wait1.Location = New System.Drawing.Point(8, 23)
        Me.ProgressBar_Wait1.Name = "ProgressBar_Wait1"
        Me.ProgressBar_Wait1.Size = New System.Drawing.Size(606, 64)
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
        Me.xgp2.Location = New System.Drawing.Point(283, 168)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(614, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 29
        Me.xgp2.Visible = False
        '
        'group_1
        '
        Me.group_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.group_1.BackColor = System.Drawing.Color.Transparent
        Me.group_1.Controls.Add(Me.Button9)
        Me.group_1.Controls.Add(Me.txtemp)
        Me.group_1.Controls.Add(Me.Label2)
        Me.group_1.Controls.Add(Me.Label1)
        Me.group_1.Controls.Add(Me.DateExport)
        Me.group_1.Controls.Add(Me.S1)
        Me.group_1.Controls.Add(Me.Group_2)
        Me.group_1.Controls.Add(Me.cmb_Export)
        Me.group_1.Controls.Add(Me.ccb_D1)
        Me.group_1.Controls.Add(Me.Button1)
        Me.group_1.Controls.Add(Me.Button3)
        Me.group_1.Controls.Add(Me.Button2)
        Me.group_1.Controls.Add(Me.ccb_D2)
        Me.group_1.Location = New System.Drawing.Point(8, 4)
        Me.group_1.Name = "group_1"
        Me.group_1.Size = New System.Drawing.Size(1242, 74)
        Me.group_1.TabIndex = 24
        Me.group_1.TabStop = False
        Me.group_1.Text = "เลือกช่วงวันที่"
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(578, 15)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(111, 44)
        Me.Button9.TabIndex = 470
        Me.Button9.Text = "กำนหดกะงาน ค่าอาหาร"
        Me.Button9.Visible = False
        '
        'txtemp
        '
        Me.txtemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtemp.Location = New System.Drawing.Point(897, 49)
        Me.txtemp.Name = "txtemp"
        Me.txtemp.Size = New System.Drawing.Size(95, 20)
        Me.txtemp.TabIndex = 469
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(829, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 468
        Me.Label2.Text = "รหัสพนักงาน"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(931, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 467
        Me.Label1.Text = "Export Date"
        '
        'DateExport
        '
        Me.DateExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateExport.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'DateExport.DropDownCalendar
        '
        Me.DateExport.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.DateExport.DropDownCalendar.Name = ""
        Me.DateExport.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.DateExport.DropDownCalendar.TabIndex = 0
        Me.DateExport.Location = New System.Drawing.Point(997, 17)
        Me.DateExport.Name = "DateExport"
        Me.DateExport.Size = New System.Drawing.Size(119, 20)
        Me.DateExport.TabIndex = 466
        Me.DateExport.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'S1
        '
        Me.S1.BackColor = System.Drawing.Color.Transparent
        Me.S1.Location = New System.Drawing.Point(142, 40)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(142, 29)
        Me.S1.TabIndex = 465
        Me.S1.Text = "แสดงเฉพาะที่มีค่า"
        Me.S1.UseVisualStyleBackColor = False
        '
        'Group_2
        '
        Me.Group_2.BackColor = System.Drawing.Color.Transparent
        Me.Group_2.Controls.Add(Me.cmbMonthI1)
        Me.Group_2.Controls.Add(Me.ccI1)
        Me.Group_2.Controls.Add(Me.cbI1)
        Me.Group_2.Location = New System.Drawing.Point(290, 8)
        Me.Group_2.Name = "Group_2"
        Me.Group_2.Size = New System.Drawing.Size(282, 51)
        Me.Group_2.TabIndex = 29
        Me.Group_2.TabStop = False
        Me.Group_2.Text = "เลือก ปี/เดือน/งวด (เบี้ยขยัน)"
        Me.Group_2.Visible = False
        '
        'cmbMonthI1
        '
        Me.cmbMonthI1.DisplayMember = "1"
        Me.cmbMonthI1.Items.AddRange(New Object() {"มกราคม (January)", "กุมภาพันธ์ (February)", "มีนาคม (March)", "เมษายน (April)", "พฤษภาคม (May)", "มิถุนายน (June)", "กรกฏาคม (July)", "สิงหาคม (August)", "กันยายน (September)", "ตุลาคม (October)", "พฤศจิกายน (November)", "ธันวาคม (December)"})
        Me.cmbMonthI1.Location = New System.Drawing.Point(91, 19)
        Me.cmbMonthI1.Name = "cmbMonthI1"
        Me.cmbMonthI1.Size = New System.Drawing.Size(138, 21)
        Me.cmbMonthI1.TabIndex = 47
        '
        'ccI1
        '
        Me.ccI1.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccI1.CustomFormat = "yyyy"
        Me.ccI1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'ccI1.DropDownCalendar
        '
        Me.ccI1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccI1.DropDownCalendar.Name = ""
        Me.ccI1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccI1.DropDownCalendar.TabIndex = 0
        Me.ccI1.Location = New System.Drawing.Point(22, 19)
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
        Me.cbI1.Location = New System.Drawing.Point(231, 19)
        Me.cbI1.Name = "cbI1"
        Me.cbI1.Size = New System.Drawing.Size(44, 21)
        Me.cbI1.TabIndex = 46
        '
        'cmb_Export
        '
        Me.cmb_Export.FormattingEnabled = True
        Me.cmb_Export.Items.AddRange(New Object() {"ExportData_P0015", "ExportData_P2010", "ExportData_P2001"})
        Me.cmb_Export.Location = New System.Drawing.Point(6, 42)
        Me.cmb_Export.Name = "cmb_Export"
        Me.cmb_Export.Size = New System.Drawing.Size(123, 21)
        Me.cmb_Export.TabIndex = 28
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
        Me.ccb_D1.Location = New System.Drawing.Point(6, 19)
        Me.ccb_D1.Name = "ccb_D1"
        Me.ccb_D1.Size = New System.Drawing.Size(123, 20)
        Me.ccb_D1.TabIndex = 0
        Me.ccb_D1.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(996, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 30)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "แสดงข้อมูล"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(1122, 40)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(111, 30)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Save File"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(1122, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 30)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "กำหนดรหัส  Export"
        Me.Button2.Visible = False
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
        Me.ccb_D2.Location = New System.Drawing.Point(142, 19)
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
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.gexPerson.DesignTimeLayout = GridEXLayout3
        Me.gexPerson.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexPerson.EmptyRows = True
        Me.gexPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexPerson.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexPerson.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexPerson.Location = New System.Drawing.Point(8, 84)
        Me.gexPerson.Name = "gexPerson"
        Me.gexPerson.RecordNavigator = True
        Me.gexPerson.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexPerson.Size = New System.Drawing.Size(1242, 314)
        Me.gexPerson.TabIndex = 30
        '
        'frmExportBratazo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1262, 410)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmExportBratazo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Excel"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        Me.group_1.ResumeLayout(False)
        Me.group_1.PerformLayout()
        Me.Group_2.ResumeLayout(False)
        CType(Me.gexPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents group_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ccb_D2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb_D1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gexPerson As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cmb_Export As System.Windows.Forms.ComboBox
    Friend WithEvents Group_2 As System.Windows.Forms.GroupBox
    Friend WithEvents ccI1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cbI1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMonthI1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents S1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateExport As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents txtemp As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
