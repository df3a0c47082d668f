<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOTbyUsersp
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOTbyUsersp))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Button5 = New System.Windows.Forms.Button
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.mcc_Job = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.txtNNmemo = New System.Windows.Forms.TextBox
        Me.ccbEDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label6 = New System.Windows.Forms.Label
        Me.ccbDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.txt_Shift = New System.Windows.Forms.TextBox
        Me.mkeOT6 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mkeOT5 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mkeOT4 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mkeOT3 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mkeOT2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mkeOT1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_special = New System.Windows.Forms.TextBox
        Me.txt_Food = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.mcc_Job)
        Me.GroupBox2.Controls.Add(Me.txtNNmemo)
        Me.GroupBox2.Controls.Add(Me.ccbEDate)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ccbDate)
        Me.GroupBox2.Controls.Add(Me.txt_Shift)
        Me.GroupBox2.Controls.Add(Me.mkeOT6)
        Me.GroupBox2.Controls.Add(Me.mkeOT5)
        Me.GroupBox2.Controls.Add(Me.mkeOT4)
        Me.GroupBox2.Controls.Add(Me.mkeOT3)
        Me.GroupBox2.Controls.Add(Me.mkeOT2)
        Me.GroupBox2.Controls.Add(Me.mkeOT1)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txt_special)
        Me.GroupBox2.Controls.Add(Me.txt_Food)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 35)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(472, 165)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(8, 138)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 247
        Me.Label15.Text = "ชื่องาน"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(376, 69)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(96, 24)
        Me.RadioButton2.TabIndex = 66
        Me.RadioButton2.Text = "กะ2 /เวร2"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.Location = New System.Drawing.Point(296, 138)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 21)
        Me.Button5.TabIndex = 246
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(376, 40)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(103, 32)
        Me.RadioButton1.TabIndex = 65
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "กะ1 /เวร1"
        '
        'mcc_Job
        '
        Me.mcc_Job.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Job.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mcc_Job.DesignTimeLayout = GridEXLayout1
        Me.mcc_Job.DisplayMember = "Job_Name"
        Me.mcc_Job.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Job.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_Job.Location = New System.Drawing.Point(72, 138)
        Me.mcc_Job.Name = "mcc_Job"
        Me.mcc_Job.Size = New System.Drawing.Size(218, 20)
        Me.mcc_Job.TabIndex = 245
        Me.mcc_Job.ValueMember = "ID_JobOT"
        Me.mcc_Job.Visible = False
        '
        'txtNNmemo
        '
        Me.txtNNmemo.Location = New System.Drawing.Point(299, 112)
        Me.txtNNmemo.Name = "txtNNmemo"
        Me.txtNNmemo.Size = New System.Drawing.Size(165, 20)
        Me.txtNNmemo.TabIndex = 64
        '
        'ccbEDate
        '
        Me.ccbEDate.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.ccbEDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbEDate.DropDownCalendar.Name = ""
        Me.ccbEDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbEDate.DropDownCalendar.TabIndex = 0
        Me.ccbEDate.Location = New System.Drawing.Point(224, 16)
        Me.ccbEDate.Name = "ccbEDate"
        Me.ccbEDate.Size = New System.Drawing.Size(136, 20)
        Me.ccbEDate.TabIndex = 53
        Me.ccbEDate.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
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
        Me.ccbDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDate.DropDownCalendar.Name = ""
        Me.ccbDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDate.DropDownCalendar.TabIndex = 0
        Me.ccbDate.Location = New System.Drawing.Point(72, 16)
        Me.ccbDate.Name = "ccbDate"
        Me.ccbDate.Size = New System.Drawing.Size(136, 20)
        Me.ccbDate.TabIndex = 52
        Me.ccbDate.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'txt_Shift
        '
        Me.txt_Shift.Location = New System.Drawing.Point(128, 112)
        Me.txt_Shift.Name = "txt_Shift"
        Me.txt_Shift.Size = New System.Drawing.Size(48, 20)
        Me.txt_Shift.TabIndex = 60
        '
        'mkeOT6
        '
        Me.mkeOT6.Location = New System.Drawing.Point(72, 112)
        Me.mkeOT6.Mask = "##:##"
        Me.mkeOT6.Name = "mkeOT6"
        Me.mkeOT6.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT6.TabIndex = 59
        Me.mkeOT6.Text = "  :  "
        Me.mkeOT6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT5
        '
        Me.mkeOT5.Location = New System.Drawing.Point(298, 64)
        Me.mkeOT5.Mask = "##:##"
        Me.mkeOT5.Name = "mkeOT5"
        Me.mkeOT5.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT5.TabIndex = 58
        Me.mkeOT5.Text = "  :  "
        Me.mkeOT5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT4
        '
        Me.mkeOT4.Location = New System.Drawing.Point(242, 64)
        Me.mkeOT4.Mask = "##:##"
        Me.mkeOT4.Name = "mkeOT4"
        Me.mkeOT4.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT4.TabIndex = 57
        Me.mkeOT4.Text = "  :  "
        Me.mkeOT4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT3
        '
        Me.mkeOT3.Location = New System.Drawing.Point(184, 64)
        Me.mkeOT3.Mask = "##:##"
        Me.mkeOT3.Name = "mkeOT3"
        Me.mkeOT3.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT3.TabIndex = 56
        Me.mkeOT3.Text = "  :  "
        Me.mkeOT3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT2
        '
        Me.mkeOT2.Location = New System.Drawing.Point(128, 64)
        Me.mkeOT2.Mask = "##:##"
        Me.mkeOT2.Name = "mkeOT2"
        Me.mkeOT2.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT2.TabIndex = 55
        Me.mkeOT2.Text = "  :  "
        Me.mkeOT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT1
        '
        Me.mkeOT1.Location = New System.Drawing.Point(72, 64)
        Me.mkeOT1.Mask = "##:##"
        Me.mkeOT1.Name = "mkeOT1"
        Me.mkeOT1.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT1.TabIndex = 54
        Me.mkeOT1.Text = "  :  "
        Me.mkeOT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(245, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "เงินพิเศษ"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(181, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "ค่าอาหารโอที"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(120, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "ค่ากะโอที"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(69, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "โอที 6"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(306, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "โอที 5"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(250, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "โอที 4"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(192, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "โอที 3"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(128, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "โอที 2"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(72, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "โอที 1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_special
        '
        Me.txt_special.Location = New System.Drawing.Point(242, 112)
        Me.txt_special.Name = "txt_special"
        Me.txt_special.Size = New System.Drawing.Size(48, 20)
        Me.txt_special.TabIndex = 62
        '
        'txt_Food
        '
        Me.txt_Food.Location = New System.Drawing.Point(184, 112)
        Me.txt_Food.Name = "txt_Food"
        Me.txt_Food.Size = New System.Drawing.Size(48, 20)
        Me.txt_Food.TabIndex = 61
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(305, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "หมายเหตุ"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label13)
        Me.XpGradientPanel1.Controls.Add(Me.ComboBox1)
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
        Me.XpGradientPanel1.Size = New System.Drawing.Size(949, 618)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(705, 182)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 244
        Me.Label13.Text = "แสดงผล"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"50", "100", "200", "300"})
        Me.ComboBox1.Location = New System.Drawing.Point(772, 179)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(66, 21)
        Me.ComboBox1.TabIndex = 243
        Me.ComboBox1.Text = "50"
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout2
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.Location = New System.Drawing.Point(8, 206)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.RecordNavigator = True
        Me.gexTime.Size = New System.Drawing.Size(929, 406)
        Me.gexTime.TabIndex = 242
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
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(232, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(344, 20)
        Me.TextBox1.TabIndex = 44
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(493, 136)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 40)
        Me.Button2.TabIndex = 43
        Me.Button2.Text = "ลบ"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(493, 88)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 40)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "บันทึก"
        '
        'txtEmp
        '
        Me.txtEmp.Location = New System.Drawing.Point(80, 9)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.Size = New System.Drawing.Size(120, 20)
        Me.txtEmp.TabIndex = 41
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
        'frmOTbyUsersp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(949, 618)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmOTbyUsersp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ขอโอทีพิเศษ"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ccbDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ccbEDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents mkeOT6 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT5 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_special As System.Windows.Forms.TextBox
    Friend WithEvents txt_Food As System.Windows.Forms.TextBox
    Friend WithEvents txt_Shift As System.Windows.Forms.TextBox
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNNmemo As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents mcc_Job As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
End Class
