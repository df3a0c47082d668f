<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelenewSP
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
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CmdoldY As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents cmdOldM As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mccShift As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDelenewSP))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.mccShift = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.CmdoldY = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label69 = New System.Windows.Forms.Label
        Me.cmdOldM = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccmPeriod = New System.Windows.Forms.ComboBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout1
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.Location = New System.Drawing.Point(12, 84)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.Size = New System.Drawing.Size(589, 275)
        Me.gexTime.TabIndex = 243
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.mccShift)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Controls.Add(Me.CmdoldY)
        Me.XpGradientPanel1.Controls.Add(Me.Label69)
        Me.XpGradientPanel1.Controls.Add(Me.cmdOldM)
        Me.XpGradientPanel1.Controls.Add(Me.ccmPeriod)
        Me.XpGradientPanel1.Controls.Add(Me.Label68)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.OliveDrab
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(604, 367)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.Silver
        Me.XpGradientPanel1.TabIndex = 244
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(147, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 20)
        Me.Label2.TabIndex = 272
        Me.Label2.Text = "รหัสเบี้ยขยัน"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mccShift
        '
        Me.mccShift.BackColor = System.Drawing.SystemColors.Window
        Me.mccShift.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mccShift.DesignTimeLayout = GridEXLayout2
        Me.mccShift.DisplayMember = "diligent_Name"
        Me.mccShift.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccShift.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccShift.Location = New System.Drawing.Point(227, 9)
        Me.mccShift.Name = "mccShift"
        Me.mccShift.Size = New System.Drawing.Size(144, 20)
        Me.mccShift.TabIndex = 271
        Me.mccShift.ValueMember = "ID_Diligent"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(504, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 32)
        Me.Button2.TabIndex = 246
        Me.Button2.Text = "ออก"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(504, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 32)
        Me.Button1.TabIndex = 245
        Me.Button1.Text = "บันทึก"
        '
        'CmdoldY
        '
        Me.CmdoldY.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CmdoldY.CustomFormat = "yyyy"
        Me.CmdoldY.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.CmdoldY.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CmdoldY.DropDownCalendar.Name = ""
        Me.CmdoldY.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CmdoldY.DropDownCalendar.TabIndex = 0
        Me.CmdoldY.Location = New System.Drawing.Point(53, 9)
        Me.CmdoldY.Name = "CmdoldY"
        Me.CmdoldY.ShowDropDown = False
        Me.CmdoldY.ShowUpDown = True
        Me.CmdoldY.Size = New System.Drawing.Size(88, 20)
        Me.CmdoldY.TabIndex = 245
        Me.CmdoldY.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Location = New System.Drawing.Point(13, 9)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(24, 16)
        Me.Label69.TabIndex = 247
        Me.Label69.Text = "ปี"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOldM
        '
        Me.cmdOldM.BackColor = System.Drawing.SystemColors.Window
        Me.cmdOldM.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.cmdOldM.DesignTimeLayout = GridEXLayout3
        Me.cmdOldM.DisplayMember = "M_Name"
        Me.cmdOldM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdOldM.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.cmdOldM.Location = New System.Drawing.Point(53, 33)
        Me.cmdOldM.Name = "cmdOldM"
        Me.cmdOldM.Size = New System.Drawing.Size(88, 20)
        Me.cmdOldM.TabIndex = 246
        Me.cmdOldM.ValueMember = "ID"
        '
        'ccmPeriod
        '
        Me.ccmPeriod.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ccmPeriod.Location = New System.Drawing.Point(53, 57)
        Me.ccmPeriod.Name = "ccmPeriod"
        Me.ccmPeriod.Size = New System.Drawing.Size(88, 21)
        Me.ccmPeriod.TabIndex = 270
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Location = New System.Drawing.Point(13, 33)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(40, 16)
        Me.Label68.TabIndex = 250
        Me.Label68.Text = "เดือน"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(13, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "งวด"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDelenewSP
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(604, 367)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmDelenewSP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "บันทึกการตรวจสภาพรถ/การส่งของไม่ครบ"
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
