<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FGsetRatio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FGsetRatio))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.OK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ccb22 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Button3 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox7)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox6)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox5)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox4)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox3)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox2)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.GridEX1)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.SlateGray
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(917, 491)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 26
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(20, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(206, 17)
        Me.CheckBox1.TabIndex = 33
        Me.CheckBox1.Text = "เปิดให้ผู้ถูกประเมินเห็นผลการประเมิน"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Brown
        Me.GroupBox1.Controls.Add(Me.OK)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ccb22)
        Me.GroupBox1.Controls.Add(Me.ccb2)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 408)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(342, 70)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "กำหนดช่วงการลา"
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(292, 32)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(35, 23)
        Me.OK.TabIndex = 5
        Me.OK.Text = "ok"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(134, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ถึง"
        '
        'ccb22
        '
        Me.ccb22.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb22.DropDownCalendar
        '
        Me.ccb22.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb22.DropDownCalendar.Name = ""
        Me.ccb22.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb22.DropDownCalendar.TabIndex = 0
        Me.ccb22.Location = New System.Drawing.Point(157, 32)
        Me.ccb22.Name = "ccb22"
        Me.ccb22.Size = New System.Drawing.Size(128, 20)
        Me.ccb22.TabIndex = 3
        Me.ccb22.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb2.DropDownCalendar
        '
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(6, 32)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(128, 20)
        Me.ccb2.TabIndex = 2
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(785, 8)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(53, 20)
        Me.TextBox7.TabIndex = 31
        Me.TextBox7.Text = "CSR"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(727, 8)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(53, 20)
        Me.TextBox6.TabIndex = 30
        Me.TextBox6.Text = "QCC"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(670, 8)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(53, 20)
        Me.TextBox5.TabIndex = 29
        Me.TextBox5.Text = "Kaizen"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(611, 8)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(53, 20)
        Me.TextBox4.TabIndex = 28
        Me.TextBox4.Text = "5S"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(452, 8)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(53, 20)
        Me.TextBox3.TabIndex = 27
        Me.TextBox3.Text = "MC"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(396, 8)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(53, 20)
        Me.TextBox2.TabIndex = 26
        Me.TextBox2.Text = "FC"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(339, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(53, 20)
        Me.TextBox1.TabIndex = 25
        Me.TextBox1.Text = "CC"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(628, 449)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(118, 29)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "จัดการข้อมูล"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GridEX1
        '
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(14, 31)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.GridEX1.Size = New System.Drawing.Size(890, 332)
        Me.GridEX1.TabIndex = 1
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(809, 449)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(65, 30)
        Me.Button3.TabIndex = 23
        Me.Button3.Text = "ออก"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'FGsetRatio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(917, 491)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "FGsetRatio"
        Me.Text = "FGsetRatio"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ccb22 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
