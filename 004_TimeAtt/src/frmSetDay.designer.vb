<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetDay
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
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetDay))
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.mccS_Cm1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button4 = New System.Windows.Forms.Button
        Me.S2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.S1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label13 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.XpGradientPanel4 = New mdobler.XPCommonControls.XPGradientPanel
        Me.CalendarCombo2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.CalendarCombo1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gexStatus = New Janus.Windows.GridEX.GridEX
        Me.Button3 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        Me.XpGradientPanel3.SuspendLayout()
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.XpGradientPanel3)
        Me.XpGradientPanel1.Controls.Add(Me.XpGradientPanel4)
        Me.XpGradientPanel1.Controls.Add(Me.CalendarCombo2)
        Me.XpGradientPanel1.Controls.Add(Me.CalendarCombo1)
        Me.XpGradientPanel1.Controls.Add(Me.gexStatus)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(553, 465)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(388, 421)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 32)
        Me.Button1.TabIndex = 37
        Me.Button1.Text = "เพิ่ม"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.mccS_Cm1)
        Me.XpGradientPanel3.Controls.Add(Me.Button4)
        Me.XpGradientPanel3.Controls.Add(Me.S2)
        Me.XpGradientPanel3.Controls.Add(Me.S1)
        Me.XpGradientPanel3.Controls.Add(Me.Label13)
        Me.XpGradientPanel3.Controls.Add(Me.Button5)
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LavenderBlush
        Me.XpGradientPanel3.Location = New System.Drawing.Point(130, 87)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(314, 156)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 35
        Me.XpGradientPanel3.Visible = False
        '
        'mccS_Cm1
        '
        Me.mccS_Cm1.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Cm1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccS_Cm1.DesignTimeLayout = GridEXLayout1
        Me.mccS_Cm1.DisplayMember = "P_Name"
        Me.mccS_Cm1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Cm1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccS_Cm1.Location = New System.Drawing.Point(19, 82)
        Me.mccS_Cm1.Name = "mccS_Cm1"
        Me.mccS_Cm1.Size = New System.Drawing.Size(281, 20)
        Me.mccS_Cm1.TabIndex = 34
        Me.mccS_Cm1.ValueMember = "ID"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(230, 111)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 32)
        Me.Button4.TabIndex = 33
        Me.Button4.Text = "บันทึก"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'S2
        '
        Me.S2.BindableValue = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        '
        '
        Me.S2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.S2.DropDownCalendar.Name = ""
        Me.S2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.S2.DropDownCalendar.TabIndex = 0
        Me.S2.Location = New System.Drawing.Point(147, 56)
        Me.S2.Name = "S2"
        Me.S2.Size = New System.Drawing.Size(120, 20)
        Me.S2.TabIndex = 32
        Me.S2.Value = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        'S1
        '
        Me.S1.BindableValue = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        '
        '
        Me.S1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.S1.DropDownCalendar.Name = ""
        Me.S1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.S1.DropDownCalendar.TabIndex = 0
        Me.S1.Location = New System.Drawing.Point(19, 56)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(120, 20)
        Me.S1.TabIndex = 31
        Me.S1.Value = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(11, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "เลือกช่วงวันที่ เพิ่มข้อมูล"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(289, 1)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 22)
        Me.Button5.TabIndex = 29
        Me.Button5.Text = "X"
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.EndColor = System.Drawing.Color.Black
        Me.XpGradientPanel4.Location = New System.Drawing.Point(154, 108)
        Me.XpGradientPanel4.Name = "XpGradientPanel4"
        Me.XpGradientPanel4.Size = New System.Drawing.Size(311, 163)
        Me.XpGradientPanel4.StartColor = System.Drawing.Color.Black
        Me.XpGradientPanel4.TabIndex = 36
        Me.XpGradientPanel4.Visible = False
        '
        'CalendarCombo2
        '
        Me.CalendarCombo2.BindableValue = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        '
        '
        Me.CalendarCombo2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo2.DropDownCalendar.Name = ""
        Me.CalendarCombo2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo2.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo2.Location = New System.Drawing.Point(143, 421)
        Me.CalendarCombo2.Name = "CalendarCombo2"
        Me.CalendarCombo2.Size = New System.Drawing.Size(120, 20)
        Me.CalendarCombo2.TabIndex = 34
        Me.CalendarCombo2.Value = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        'CalendarCombo1
        '
        Me.CalendarCombo1.BindableValue = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        '
        '
        Me.CalendarCombo1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo1.DropDownCalendar.Name = ""
        Me.CalendarCombo1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo1.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo1.Location = New System.Drawing.Point(15, 421)
        Me.CalendarCombo1.Name = "CalendarCombo1"
        Me.CalendarCombo1.Size = New System.Drawing.Size(120, 20)
        Me.CalendarCombo1.TabIndex = 33
        Me.CalendarCombo1.Value = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        'gexStatus
        '
        Me.gexStatus.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexStatus.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.ColumnAutoResize = True
        Me.gexStatus.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gexStatus.DesignTimeLayout = GridEXLayout2
        Me.gexStatus.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexStatus.EmptyRows = True
        Me.gexStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexStatus.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexStatus.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexStatus.GroupByBoxVisible = False
        Me.gexStatus.Location = New System.Drawing.Point(16, 12)
        Me.gexStatus.Name = "gexStatus"
        Me.gexStatus.RecordNavigator = True
        Me.gexStatus.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.Size = New System.Drawing.Size(520, 403)
        Me.gexStatus.TabIndex = 4
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(464, 421)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 32)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "ออก"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'frmSetDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 465)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmSetDay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่า "
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel3.ResumeLayout(False)
        Me.XpGradientPanel3.PerformLayout()
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents gexStatus As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CalendarCombo2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents CalendarCombo1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents S2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents S1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents XpGradientPanel4 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
End Class
