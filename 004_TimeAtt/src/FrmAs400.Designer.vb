<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAs400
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

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ot2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ot1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents T1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cmdOldM As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents CmdoldY As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents l2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents l1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button5 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.l2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.l1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CmdoldY = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cmdOldM = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.T2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.T1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ot2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ot1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(240, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 48)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "OT Actual"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(240, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 48)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Emp"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(240, 24)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 48)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "TimeinOut"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.OliveDrab
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(392, 454)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.Silver
        Me.XpGradientPanel1.TabIndex = 5
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.l2)
        Me.GroupBox5.Controls.Add(Me.l1)
        Me.GroupBox5.Controls.Add(Me.Button5)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 352)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(360, 88)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "การโอนข้อมูลการลา NA004P"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 48)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "กำหนดช่วงวันที่"
        '
        'l2
        '
        Me.l2.BindableValue = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.l2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.l2.DropDownCalendar.Name = ""
        Me.l2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.l2.DropDownCalendar.TabIndex = 0
        Me.l2.DropDownCalendar.Text = "Calendar"
        Me.l2.Location = New System.Drawing.Point(88, 48)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(136, 20)
        Me.l2.TabIndex = 7
        Me.l2.Value = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        'l1
        '
        Me.l1.BindableValue = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.l1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.l1.DropDownCalendar.Name = ""
        Me.l1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.l1.DropDownCalendar.TabIndex = 0
        Me.l1.DropDownCalendar.Text = "Calendar"
        Me.l1.Location = New System.Drawing.Point(88, 24)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(136, 20)
        Me.l1.TabIndex = 6
        Me.l1.Value = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(240, 24)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(104, 48)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Leave Code"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.CmdoldY)
        Me.GroupBox4.Controls.Add(Me.cmdOldM)
        Me.GroupBox4.Controls.Add(Me.Label68)
        Me.GroupBox4.Controls.Add(Me.Label69)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 268)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(360, 72)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "การโอน ตารางกะงาน NM003P"
        '
        'CmdoldY
        '
        Me.CmdoldY.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CmdoldY.CustomFormat = "yyyy"
        Me.CmdoldY.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        '
        '
        Me.CmdoldY.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CmdoldY.DropDownCalendar.Name = ""
        Me.CmdoldY.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CmdoldY.DropDownCalendar.TabIndex = 0
        Me.CmdoldY.DropDownCalendar.Text = "Calendar"
        Me.CmdoldY.Location = New System.Drawing.Point(104, 16)
        Me.CmdoldY.Name = "CmdoldY"
        Me.CmdoldY.ShowDropDown = False
        Me.CmdoldY.ShowUpDown = True
        Me.CmdoldY.Size = New System.Drawing.Size(88, 20)
        Me.CmdoldY.TabIndex = 61
        Me.CmdoldY.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'cmdOldM
        '
        Me.cmdOldM.BackColor = System.Drawing.SystemColors.Window
        Me.cmdOldM.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.cmdOldM.DisplayMember = "M_Name"
        Me.cmdOldM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdOldM.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.cmdOldM.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""M_Name""><Caption>เดือน</Caption><DataMember>M_Name</DataMember><Key>M_Name</Key><Position>0</Position></Column0></Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><DisplayMember>M_Name</DisplayMember><ValueMember>ID</ValueMember></DropDownLayout>"
        Me.cmdOldM.Location = New System.Drawing.Point(104, 40)
        Me.cmdOldM.Name = "cmdOldM"
        Me.cmdOldM.Size = New System.Drawing.Size(88, 20)
        Me.cmdOldM.TabIndex = 62
        Me.cmdOldM.Value = ""
        Me.cmdOldM.ValueMember = "ID"
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(64, 40)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(40, 16)
        Me.Label68.TabIndex = 64
        Me.Label68.Text = "เดือน"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(64, 16)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(24, 16)
        Me.Label69.TabIndex = 63
        Me.Label69.Text = "ปี"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(240, 16)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 48)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Shift"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(72, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "เดือน"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(72, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "ปี"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(360, 72)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "การโอนประวัติ LM009P"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.T2)
        Me.GroupBox2.Controls.Add(Me.T1)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 88)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "การโอนเวลาเข้าออก NA007P"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 48)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "กำหนดช่วงวันที่"
        '
        'T2
        '
        Me.T2.BindableValue = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.T2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.T2.DropDownCalendar.Name = ""
        Me.T2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.T2.DropDownCalendar.TabIndex = 0
        Me.T2.DropDownCalendar.Text = "Calendar"
        Me.T2.Location = New System.Drawing.Point(88, 48)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(136, 20)
        Me.T2.TabIndex = 7
        Me.T2.Value = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        'T1
        '
        Me.T1.BindableValue = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.T1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.T1.DropDownCalendar.Name = ""
        Me.T1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.T1.DropDownCalendar.TabIndex = 0
        Me.T1.DropDownCalendar.Text = "Calendar"
        Me.T1.Location = New System.Drawing.Point(88, 24)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(136, 20)
        Me.T1.TabIndex = 6
        Me.T1.Value = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.ot2)
        Me.GroupBox1.Controls.Add(Me.ot1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 80)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "การโอนโอที NA002P"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 48)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "กำหนดช่วงวันที่"
        '
        'ot2
        '
        Me.ot2.BindableValue = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.ot2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ot2.DropDownCalendar.Name = ""
        Me.ot2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ot2.DropDownCalendar.TabIndex = 0
        Me.ot2.DropDownCalendar.Text = "Calendar"
        Me.ot2.Location = New System.Drawing.Point(88, 48)
        Me.ot2.Name = "ot2"
        Me.ot2.Size = New System.Drawing.Size(136, 20)
        Me.ot2.TabIndex = 7
        Me.ot2.Value = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        'ot1
        '
        Me.ot1.BindableValue = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.ot1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ot1.DropDownCalendar.Name = ""
        Me.ot1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ot1.DropDownCalendar.TabIndex = 0
        Me.ot1.DropDownCalendar.Text = "Calendar"
        Me.ot1.Location = New System.Drawing.Point(88, 24)
        Me.ot1.Name = "ot1"
        Me.ot1.Size = New System.Drawing.Size(136, 20)
        Me.ot1.TabIndex = 6
        Me.ot1.Value = New Date(2006, 5, 5, 0, 0, 0, 0)
        '
        'FrmAs400
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 454)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "FrmAs400"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "โอนข้อมูลเข้าระบบ As400"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
