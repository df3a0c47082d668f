<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportTextTopayrollAlnono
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

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ccmPeriod = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.PeachPuff
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(362, 272)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 452
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(336, 40)
        Me.Label1.TabIndex = 455
        Me.Label1.Text = "เงินพิเศษจะ เป็น File   Special1.txt ,Special2.txt ,Special3.txt ,Special4.txt "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(8, 104)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(344, 20)
        Me.TextBox1.TabIndex = 454
        Me.TextBox1.Text = "C:\TextPayroll.txt"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.ccmPeriod)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.mccMonth)
        Me.GroupBox2.Controls.Add(Me.ccmYear)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(345, 96)
        Me.GroupBox2.TabIndex = 453
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกวันที่ประมวลผล"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(88, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "งวด"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccmPeriod
        '
        Me.ccmPeriod.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ccmPeriod.Location = New System.Drawing.Point(136, 64)
        Me.ccmPeriod.Name = "ccmPeriod"
        Me.ccmPeriod.Size = New System.Drawing.Size(72, 21)
        Me.ccmPeriod.TabIndex = 36
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(88, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "เดือน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(88, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 16)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "ปี"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccMonth.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""M_Name""><Cap" & _
            "tion>เดือน</Caption><DataMember>M_Name</DataMember><Key>M_Name</Key><Position" & _
            ">0</Position></Column0></Columns><GroupCondition ID="""" /></RootTable><Watermark" & _
            "Image /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups>" & _
            "<GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelect" & _
            "ion><DisplayMember>M_Name</DisplayMember><ValueMember>ID</ValueMember></DropDown" & _
            "Layout>"
        Me.mccMonth.Location = New System.Drawing.Point(136, 40)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(112, 20)
        Me.mccMonth.TabIndex = 33
        Me.mccMonth.Value = ""
        Me.mccMonth.ValueMember = "ID"
        '
        'ccmYear
        '
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Year
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.DropDownCalendar.Text = "Calendar"
        Me.ccmYear.Location = New System.Drawing.Point(136, 16)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(64, 20)
        Me.ccmYear.TabIndex = 32
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(256, 216)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 40)
        Me.Button2.TabIndex = 452
        Me.Button2.Text = "ออก"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(152, 216)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 451
        Me.Button1.Text = "บันทึก"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(13, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(336, 40)
        Me.Label2.TabIndex = 456
        Me.Label2.Text = "เบี้ยขยันจะ เป็น File Diligen.txt"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmExportTextTopayrollAlnono
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(362, 272)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmExportTextTopayrollAlnono"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ส่งวันทำงาน ไประบบเงินเดือน (Text  File) VB6"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
