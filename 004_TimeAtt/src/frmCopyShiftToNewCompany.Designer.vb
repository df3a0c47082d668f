<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyShiftToNewCompany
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopyShiftToNewCompany))
        GridEXLayout2 = New Janus.Windows.GridEX.GridEXLayout
        GridEXLayout3 = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button4 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Button3 = New System.Windows.Forms.Button
        Me.gexShift = New Janus.Windows.GridEX.GridEX
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.All_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Un_all = New System.Windows.Forms.ToolStripMenuItem
        Me.mcc_Company = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.XpGradientPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexShift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Panel1)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox6)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox5)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox4)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox3)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox2)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.GridEX1)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.gexShift)
        Me.XpGradientPanel1.Controls.Add(Me.mcc_Company)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(658, 488)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 35
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.XpGradientPanel2)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 472)
        Me.Panel1.TabIndex = 42
        Me.Panel1.Visible = False
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.BackColor = System.Drawing.SystemColors.Control
        Me.XpGradientPanel2.Controls.Add(Me.Button4)
        Me.XpGradientPanel2.Controls.Add(Me.ListBox1)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.DarkSeaGreen
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(640, 472)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(560, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 32)
        Me.Button4.TabIndex = 41
        Me.Button4.Text = "ปิด"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(8, 48)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(624, 420)
        Me.ListBox1.TabIndex = 0
        '
        'CheckBox6
        '
        Me.CheckBox6.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox6.Location = New System.Drawing.Point(520, 432)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(128, 24)
        Me.CheckBox6.TabIndex = 49
        Me.CheckBox6.Text = "ตั้งค่า Service"
        Me.CheckBox6.UseVisualStyleBackColor = False
        '
        'CheckBox5
        '
        Me.CheckBox5.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox5.Location = New System.Drawing.Point(520, 456)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(128, 24)
        Me.CheckBox5.TabIndex = 48
        Me.CheckBox5.Text = "ตั้งค่างวดการจ่ายเงิน"
        Me.CheckBox5.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(8, 440)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 16)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "การตั้งค่าอื่น"
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox4.Location = New System.Drawing.Point(392, 456)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(128, 24)
        Me.CheckBox4.TabIndex = 46
        Me.CheckBox4.Text = "ตั้งค่าวันหยุดประจำปี"
        Me.CheckBox4.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Location = New System.Drawing.Point(136, 456)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(128, 24)
        Me.CheckBox3.TabIndex = 45
        Me.CheckBox3.Text = "ตั้งค่าการลา"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Location = New System.Drawing.Point(264, 456)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(128, 24)
        Me.CheckBox2.TabIndex = 44
        Me.CheckBox2.Text = "ตั้งค่าปัดเวลา"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(8, 456)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(128, 24)
        Me.CheckBox1.TabIndex = 43
        Me.CheckBox1.Text = "ตั้งค่าบริษัท"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(576, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 32)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = "ออก"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(496, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 32)
        Me.Button1.TabIndex = 40
        Me.Button1.Text = "ตั้งค่า"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(312, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "เลือกบริษัท"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "เลือกบริษัทแสดงกะงานที่ต้องการไปบริษัทใหม่"
        '
        'GridEX1
        '
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX1.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GridEX1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX1.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(312, 56)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.GridEX1.Size = New System.Drawing.Size(336, 376)
        Me.GridEX1.TabIndex = 37
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(272, 30)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 24)
        Me.Button3.TabIndex = 36
        Me.Button3.Text = "!"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'gexShift
        '
        Me.gexShift.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexShift.BackColor = System.Drawing.Color.Honeydew
        Me.gexShift.ContextMenuStrip = Me.ContextMenuStrip1
        Me.gexShift.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gexShift.DesignTimeLayout = GridEXLayout2
        Me.gexShift.EditorsControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        Me.gexShift.EmptyRows = True
        Me.gexShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gexShift.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexShift.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.gexShift.GroupByBoxVisible = False
        Me.gexShift.Location = New System.Drawing.Point(8, 56)
        Me.gexShift.Name = "gexShift"
        Me.gexShift.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexShift.Size = New System.Drawing.Size(296, 376)
        Me.gexShift.TabIndex = 35
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.All_1, Me.Un_all})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 70)
        '
        'All_1
        '
        Me.All_1.Name = "All_1"
        Me.All_1.Size = New System.Drawing.Size(152, 22)
        Me.All_1.Text = "เลือกทั้งหมด"
        '
        'Un_all
        '
        Me.Un_all.Name = "Un_all"
        Me.Un_all.Size = New System.Drawing.Size(152, 22)
        Me.Un_all.Text = "ยกเลิกทั้งหมด"
        '
        'mcc_Company
        '
        Me.mcc_Company.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Company.ControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mcc_Company.DesignTimeLayout = GridEXLayout3
        Me.mcc_Company.DisplayMember = "Company_NameT"
        Me.mcc_Company.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Company.ImageVerticalAlignment = CType(1, Janus.Windows.GridEX.ImageVerticalAlignment)
        Me.mcc_Company.Location = New System.Drawing.Point(8, 32)
        Me.mcc_Company.Name = "mcc_Company"
        Me.mcc_Company.Size = New System.Drawing.Size(256, 20)
        Me.mcc_Company.TabIndex = 3
        Me.mcc_Company.ValueMember = "ID_Company"
        '
        'frmCopyShiftToNewCompany
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(658, 488)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCopyShiftToNewCompany"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตัวช่วยตั้งค่ากะงาน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexShift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents mcc_Company As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents gexShift As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents All_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Un_all As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
End Class
