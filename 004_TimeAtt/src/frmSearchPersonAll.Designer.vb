<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchPersonAll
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchPersonAll))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.G3 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.G2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.G1 = New System.Windows.Forms.Label
        Me.t12 = New System.Windows.Forms.Label
        Me.t11 = New System.Windows.Forms.Label
        Me.t10 = New System.Windows.Forms.Label
        Me.t9 = New System.Windows.Forms.Label
        Me.t8 = New System.Windows.Forms.Label
        Me.t7 = New System.Windows.Forms.Label
        Me.t6 = New System.Windows.Forms.Label
        Me.t5 = New System.Windows.Forms.Label
        Me.t4 = New System.Windows.Forms.Label
        Me.t3 = New System.Windows.Forms.Label
        Me.T2 = New System.Windows.Forms.Label
        Me.T1 = New System.Windows.Forms.Label
        Me.L12 = New System.Windows.Forms.Label
        Me.L11 = New System.Windows.Forms.Label
        Me.L10 = New System.Windows.Forms.Label
        Me.L9 = New System.Windows.Forms.Label
        Me.L8 = New System.Windows.Forms.Label
        Me.L7 = New System.Windows.Forms.Label
        Me.L6 = New System.Windows.Forms.Label
        Me.L5 = New System.Windows.Forms.Label
        Me.L4 = New System.Windows.Forms.Label
        Me.L3 = New System.Windows.Forms.Label
        Me.L2 = New System.Windows.Forms.Label
        Me.L1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.txtSearch)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(375, 72)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ค้นหาพนักงาน"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(280, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 48)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "ค้นหา"
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(184, 40)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(105, 20)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "ทั้งหมดของคำ"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(85, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(128, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "ส่วนหนึ่งของคำ"
        '
        'ComboBox1
        '
        Me.ComboBox1.Items.AddRange(New Object() {"ทั้งหมด", "รหัสพนักงาน", "รหัสบัตรรูด", "ชื่อ(ไทย)", "สกุล(ไทย)", "ชื่อ(อังกฤษ)", "สกุล(อังกฤษ)", "บัตรประชาชน"})
        Me.ComboBox1.Location = New System.Drawing.Point(10, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(110, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 40)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(83, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ใกล้เคียง"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(128, 16)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(144, 20)
        Me.txtSearch.TabIndex = 1
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GridEX1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.Pink
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(785, 400)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.BackColor = System.Drawing.Color.FloralWhite
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX1.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 88)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.RowFormatStyle.BackColor = System.Drawing.Color.FloralWhite
        Me.GridEX1.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX1.Size = New System.Drawing.Size(376, 304)
        Me.GridEX1.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.G3)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.G2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.G1)
        Me.GroupBox3.Controls.Add(Me.t12)
        Me.GroupBox3.Controls.Add(Me.t11)
        Me.GroupBox3.Controls.Add(Me.t10)
        Me.GroupBox3.Controls.Add(Me.t9)
        Me.GroupBox3.Controls.Add(Me.t8)
        Me.GroupBox3.Controls.Add(Me.t7)
        Me.GroupBox3.Controls.Add(Me.t6)
        Me.GroupBox3.Controls.Add(Me.t5)
        Me.GroupBox3.Controls.Add(Me.t4)
        Me.GroupBox3.Controls.Add(Me.t3)
        Me.GroupBox3.Controls.Add(Me.T2)
        Me.GroupBox3.Controls.Add(Me.T1)
        Me.GroupBox3.Controls.Add(Me.L12)
        Me.GroupBox3.Controls.Add(Me.L11)
        Me.GroupBox3.Controls.Add(Me.L10)
        Me.GroupBox3.Controls.Add(Me.L9)
        Me.GroupBox3.Controls.Add(Me.L8)
        Me.GroupBox3.Controls.Add(Me.L7)
        Me.GroupBox3.Controls.Add(Me.L6)
        Me.GroupBox3.Controls.Add(Me.L5)
        Me.GroupBox3.Controls.Add(Me.L4)
        Me.GroupBox3.Controls.Add(Me.L3)
        Me.GroupBox3.Controls.Add(Me.L2)
        Me.GroupBox3.Controls.Add(Me.L1)
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(392, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(383, 384)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label5.Location = New System.Drawing.Point(9, 352)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 301
        Me.Label5.Text = "ข้อมูล"
        '
        'G3
        '
        Me.G3.AutoSize = True
        Me.G3.Location = New System.Drawing.Point(100, 352)
        Me.G3.Name = "G3"
        Me.G3.Size = New System.Drawing.Size(0, 13)
        Me.G3.TabIndex = 300
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label3.Location = New System.Drawing.Point(9, 336)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 299
        Me.Label3.Text = "สถานะ"
        '
        'G2
        '
        Me.G2.AutoSize = True
        Me.G2.Location = New System.Drawing.Point(100, 336)
        Me.G2.Name = "G2"
        Me.G2.Size = New System.Drawing.Size(0, 13)
        Me.G2.TabIndex = 298
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(9, 320)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 297
        Me.Label1.Text = "บริษัท"
        '
        'G1
        '
        Me.G1.AutoSize = True
        Me.G1.Location = New System.Drawing.Point(100, 320)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(0, 13)
        Me.G1.TabIndex = 296
        '
        't12
        '
        Me.t12.AutoSize = True
        Me.t12.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t12.Location = New System.Drawing.Point(9, 296)
        Me.t12.Name = "t12"
        Me.t12.Size = New System.Drawing.Size(0, 13)
        Me.t12.TabIndex = 295
        '
        't11
        '
        Me.t11.AutoSize = True
        Me.t11.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t11.Location = New System.Drawing.Point(9, 280)
        Me.t11.Name = "t11"
        Me.t11.Size = New System.Drawing.Size(0, 13)
        Me.t11.TabIndex = 294
        '
        't10
        '
        Me.t10.AutoSize = True
        Me.t10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t10.Location = New System.Drawing.Point(9, 264)
        Me.t10.Name = "t10"
        Me.t10.Size = New System.Drawing.Size(0, 13)
        Me.t10.TabIndex = 293
        '
        't9
        '
        Me.t9.AutoSize = True
        Me.t9.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t9.Location = New System.Drawing.Point(9, 248)
        Me.t9.Name = "t9"
        Me.t9.Size = New System.Drawing.Size(0, 13)
        Me.t9.TabIndex = 292
        '
        't8
        '
        Me.t8.AutoSize = True
        Me.t8.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t8.Location = New System.Drawing.Point(9, 232)
        Me.t8.Name = "t8"
        Me.t8.Size = New System.Drawing.Size(0, 13)
        Me.t8.TabIndex = 291
        '
        't7
        '
        Me.t7.AutoSize = True
        Me.t7.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t7.Location = New System.Drawing.Point(9, 216)
        Me.t7.Name = "t7"
        Me.t7.Size = New System.Drawing.Size(0, 13)
        Me.t7.TabIndex = 290
        '
        't6
        '
        Me.t6.AutoSize = True
        Me.t6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t6.Location = New System.Drawing.Point(9, 200)
        Me.t6.Name = "t6"
        Me.t6.Size = New System.Drawing.Size(0, 13)
        Me.t6.TabIndex = 289
        '
        't5
        '
        Me.t5.AutoSize = True
        Me.t5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t5.Location = New System.Drawing.Point(9, 184)
        Me.t5.Name = "t5"
        Me.t5.Size = New System.Drawing.Size(0, 13)
        Me.t5.TabIndex = 288
        '
        't4
        '
        Me.t4.AutoSize = True
        Me.t4.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t4.Location = New System.Drawing.Point(9, 168)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(0, 13)
        Me.t4.TabIndex = 287
        '
        't3
        '
        Me.t3.AutoSize = True
        Me.t3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.t3.Location = New System.Drawing.Point(9, 152)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(0, 13)
        Me.t3.TabIndex = 286
        '
        'T2
        '
        Me.T2.AutoSize = True
        Me.T2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.T2.Location = New System.Drawing.Point(9, 136)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(0, 13)
        Me.T2.TabIndex = 285
        '
        'T1
        '
        Me.T1.AutoSize = True
        Me.T1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.T1.Location = New System.Drawing.Point(9, 120)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(0, 13)
        Me.T1.TabIndex = 284
        '
        'L12
        '
        Me.L12.AutoSize = True
        Me.L12.Location = New System.Drawing.Point(100, 296)
        Me.L12.Name = "L12"
        Me.L12.Size = New System.Drawing.Size(0, 13)
        Me.L12.TabIndex = 283
        '
        'L11
        '
        Me.L11.AutoSize = True
        Me.L11.Location = New System.Drawing.Point(100, 280)
        Me.L11.Name = "L11"
        Me.L11.Size = New System.Drawing.Size(0, 13)
        Me.L11.TabIndex = 282
        '
        'L10
        '
        Me.L10.AutoSize = True
        Me.L10.Location = New System.Drawing.Point(100, 264)
        Me.L10.Name = "L10"
        Me.L10.Size = New System.Drawing.Size(0, 13)
        Me.L10.TabIndex = 281
        '
        'L9
        '
        Me.L9.AutoSize = True
        Me.L9.Location = New System.Drawing.Point(100, 248)
        Me.L9.Name = "L9"
        Me.L9.Size = New System.Drawing.Size(0, 13)
        Me.L9.TabIndex = 280
        '
        'L8
        '
        Me.L8.AutoSize = True
        Me.L8.Location = New System.Drawing.Point(100, 232)
        Me.L8.Name = "L8"
        Me.L8.Size = New System.Drawing.Size(0, 13)
        Me.L8.TabIndex = 279
        '
        'L7
        '
        Me.L7.AutoSize = True
        Me.L7.Location = New System.Drawing.Point(100, 216)
        Me.L7.Name = "L7"
        Me.L7.Size = New System.Drawing.Size(0, 13)
        Me.L7.TabIndex = 278
        '
        'L6
        '
        Me.L6.AutoSize = True
        Me.L6.Location = New System.Drawing.Point(100, 200)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(0, 13)
        Me.L6.TabIndex = 277
        '
        'L5
        '
        Me.L5.AutoSize = True
        Me.L5.Location = New System.Drawing.Point(100, 184)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(0, 13)
        Me.L5.TabIndex = 276
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(100, 168)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(0, 13)
        Me.L4.TabIndex = 275
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Location = New System.Drawing.Point(100, 152)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(0, 13)
        Me.L3.TabIndex = 274
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(100, 136)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(0, 13)
        Me.L2.TabIndex = 273
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(100, 120)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(0, 13)
        Me.L1.TabIndex = 272
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(99, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(94, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 271
        Me.PictureBox1.TabStop = False
        '
        'frmSearchPersonAll
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ClientSize = New System.Drawing.Size(785, 400)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSearchPersonAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ค้นหาพนักงานจากฐานทั้งหมด"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents L3 As System.Windows.Forms.Label
    Friend WithEvents L4 As System.Windows.Forms.Label
    Friend WithEvents L8 As System.Windows.Forms.Label
    Friend WithEvents L7 As System.Windows.Forms.Label
    Friend WithEvents L6 As System.Windows.Forms.Label
    Friend WithEvents L5 As System.Windows.Forms.Label
    Friend WithEvents L12 As System.Windows.Forms.Label
    Friend WithEvents L11 As System.Windows.Forms.Label
    Friend WithEvents L10 As System.Windows.Forms.Label
    Friend WithEvents L9 As System.Windows.Forms.Label
    Friend WithEvents t12 As System.Windows.Forms.Label
    Friend WithEvents t11 As System.Windows.Forms.Label
    Friend WithEvents t10 As System.Windows.Forms.Label
    Friend WithEvents t9 As System.Windows.Forms.Label
    Friend WithEvents t8 As System.Windows.Forms.Label
    Friend WithEvents t7 As System.Windows.Forms.Label
    Friend WithEvents t6 As System.Windows.Forms.Label
    Friend WithEvents t5 As System.Windows.Forms.Label
    Friend WithEvents t4 As System.Windows.Forms.Label
    Friend WithEvents t3 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents G1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents G2 As System.Windows.Forms.Label
    Friend WithEvents G3 As System.Windows.Forms.Label
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
End Class
