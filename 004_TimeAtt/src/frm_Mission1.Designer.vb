<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Mission1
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
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateS As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mkeOT_TimeTotal As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents R3 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Mission1))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.R3 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.mkeOT_TimeTotal = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.DateS = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Label5)
        Me.XpGradientPanel1.Controls.Add(Me.mkeOT_TimeTotal)
        Me.XpGradientPanel1.Controls.Add(Me.RadioButton2)
        Me.XpGradientPanel1.Controls.Add(Me.RadioButton1)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox2)
        Me.XpGradientPanel1.Controls.Add(Me.txtEmp)
        Me.XpGradientPanel1.Controls.Add(Me.txtNote)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.DateS)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.PeachPuff
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(701, 465)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 452
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(426, 46)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox1.TabIndex = 467
        Me.CheckBox1.Text = "ไม่เช็คสาย"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.R3)
        Me.GroupBox1.Location = New System.Drawing.Point(516, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(88, 56)
        Me.GroupBox1.TabIndex = 466
        Me.GroupBox1.TabStop = False
        '
        'RadioButton4
        '
        Me.RadioButton4.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton4.Location = New System.Drawing.Point(13, 30)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(56, 24)
        Me.RadioButton4.TabIndex = 464
        Me.RadioButton4.Text = "เวร2"
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'R3
        '
        Me.R3.BackColor = System.Drawing.Color.Transparent
        Me.R3.Checked = True
        Me.R3.Location = New System.Drawing.Point(12, 11)
        Me.R3.Name = "R3"
        Me.R3.Size = New System.Drawing.Size(56, 24)
        Me.R3.TabIndex = 463
        Me.R3.TabStop = True
        Me.R3.Text = "เวร1"
        Me.R3.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(302, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 20)
        Me.Label5.TabIndex = 465
        Me.Label5.Text = "รวมเวลา"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mkeOT_TimeTotal
        '
        Me.mkeOT_TimeTotal.Location = New System.Drawing.Point(372, 41)
        Me.mkeOT_TimeTotal.Mask = "##:##"
        Me.mkeOT_TimeTotal.Name = "mkeOT_TimeTotal"
        Me.mkeOT_TimeTotal.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT_TimeTotal.TabIndex = 464
        Me.mkeOT_TimeTotal.Text = "  :  "
        Me.mkeOT_TimeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Location = New System.Drawing.Point(228, 49)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(55, 17)
        Me.RadioButton2.TabIndex = 463
        Me.RadioButton2.Text = "ชั่วโมง"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(228, 28)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(61, 17)
        Me.RadioButton1.TabIndex = 462
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "เต็มเวร"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout1
        Me.gexTime.EditorsControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.Location = New System.Drawing.Point(8, 104)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.RecordNavigator = True
        Me.gexTime.Size = New System.Drawing.Size(681, 354)
        Me.gexTime.TabIndex = 461
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(452, 66)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 32)
        Me.Button4.TabIndex = 460
        Me.Button4.Text = "ลบ"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(532, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 32)
        Me.Button2.TabIndex = 459
        Me.Button2.Text = "ออก"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(198, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 21)
        Me.Button3.TabIndex = 458
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(228, 6)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(280, 20)
        Me.TextBox2.TabIndex = 457
        '
        'txtEmp
        '
        Me.txtEmp.Location = New System.Drawing.Point(72, 6)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.Size = New System.Drawing.Size(122, 20)
        Me.txtEmp.TabIndex = 456
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(72, 68)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(294, 32)
        Me.txtNote.TabIndex = 454
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 455
        Me.Label2.Text = "หมายเหตุ"
        '
        'DateS
        '
        Me.DateS.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        '
        '
        Me.DateS.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.DateS.DropDownCalendar.Name = ""
        Me.DateS.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.DateS.DropDownCalendar.TabIndex = 0
        Me.DateS.Location = New System.Drawing.Point(72, 36)
        Me.DateS.Name = "DateS"
        Me.DateS.Size = New System.Drawing.Size(122, 20)
        Me.DateS.TabIndex = 453
        Me.DateS.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 452
        Me.Label1.Text = "วันที่"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(372, 66)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 32)
        Me.Button1.TabIndex = 451
        Me.Button1.Text = "บันทึก"
        '
        'frm_Mission1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(701, 465)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frm_Mission1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "บันทึกค้างเวร"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
