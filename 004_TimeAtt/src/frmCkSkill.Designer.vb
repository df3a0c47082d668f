<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCkSkill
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
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCkSkill))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.G1 = New Janus.Windows.GridEX.GridEX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ccb_S2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ccb_S1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.G1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button7)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.G1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(463, 418)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 327
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(366, 371)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(82, 40)
        Me.Button7.TabIndex = 30
        Me.Button7.Text = "ออก"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(12, 371)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 40)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "ลบ"
        '
        'G1
        '
        Me.G1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.G1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.G1.BackColor = System.Drawing.Color.Honeydew
        Me.G1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.G1.DesignTimeLayout = GridEXLayout2
        Me.G1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.G1.EmptyRows = True
        Me.G1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.G1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.G1.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.G1.Location = New System.Drawing.Point(12, 7)
        Me.G1.Name = "G1"
        Me.G1.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.G1.Size = New System.Drawing.Size(436, 358)
        Me.G1.TabIndex = 21
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ccb_S2)
        Me.GroupBox1.Controls.Add(Me.ccb_S1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(62, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(344, 120)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "เพิ่มช่วงวันที่ได้รับค่าทักษะ"
        Me.GroupBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(158, 61)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 40)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "บันทึก"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(237, 61)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 40)
        Me.Button3.TabIndex = 33
        Me.Button3.Text = "ยกเลิก"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(88, 371)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 40)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "เพิ่ม"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "เริ่ม"
        '
        'ccb_S2
        '
        Me.ccb_S2.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'ccb_S2.DropDownCalendar
        '
        Me.ccb_S2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_S2.DropDownCalendar.Name = ""
        Me.ccb_S2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_S2.DropDownCalendar.TabIndex = 0
        Me.ccb_S2.Location = New System.Drawing.Point(158, 32)
        Me.ccb_S2.Name = "ccb_S2"
        Me.ccb_S2.Size = New System.Drawing.Size(149, 20)
        Me.ccb_S2.TabIndex = 35
        Me.ccb_S2.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'ccb_S1
        '
        Me.ccb_S1.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'ccb_S1.DropDownCalendar
        '
        Me.ccb_S1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb_S1.DropDownCalendar.Name = ""
        Me.ccb_S1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb_S1.DropDownCalendar.TabIndex = 0
        Me.ccb_S1.Location = New System.Drawing.Point(16, 32)
        Me.ccb_S1.Name = "ccb_S1"
        Me.ccb_S1.Size = New System.Drawing.Size(136, 20)
        Me.ccb_S1.TabIndex = 34
        Me.ccb_S1.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(155, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "ถึง"
        '
        'frmCkSkill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 418)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCkSkill"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตรวจสอบการได้รับค่าทักษะ"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.G1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents G1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ccb_S2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb_S1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
