<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJobDRAVOFEN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJobDRAVOFEN))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Time_3 = New System.Windows.Forms.TextBox
        Me.Company_3 = New System.Windows.Forms.ComboBox
        Me.Doc_3 = New System.Windows.Forms.TextBox
        Me.Time_2 = New System.Windows.Forms.TextBox
        Me.Company_2 = New System.Windows.Forms.ComboBox
        Me.Doc_2 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Time_1 = New System.Windows.Forms.TextBox
        Me.Company_1 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Doc_1 = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.mcc_job3 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mcc_job2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button4 = New System.Windows.Forms.Button
        Me.mcc_job1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.txt_Job3BathOT = New System.Windows.Forms.TextBox
        Me.txt_Job2BathOT = New System.Windows.Forms.TextBox
        Me.txt_Job1BathOT = New System.Windows.Forms.TextBox
        Me.txt_Job3ratesOT = New System.Windows.Forms.TextBox
        Me.txt_Job2ratesOT = New System.Windows.Forms.TextBox
        Me.txt_Job1ratesOT = New System.Windows.Forms.TextBox
        Me.txt_Job3Bath = New System.Windows.Forms.TextBox
        Me.txt_Job2Bath = New System.Windows.Forms.TextBox
        Me.txt_Job1Bath = New System.Windows.Forms.TextBox
        Me.txt_Job3Percent = New System.Windows.Forms.TextBox
        Me.txt_Job2Percent = New System.Windows.Forms.TextBox
        Me.txt_Job1Percent = New System.Windows.Forms.TextBox
        Me.txt_Job3rates = New System.Windows.Forms.TextBox
        Me.txt_Job2rates = New System.Windows.Forms.TextBox
        Me.txt_Job1rates = New System.Windows.Forms.TextBox
        Me.txt_Job3OT = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_Job2OT = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_Job1OT = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ccbDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.AntiqueWhite
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(253, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(319, 20)
        Me.TextBox1.TabIndex = 44
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(1164, 70)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 32)
        Me.Button2.TabIndex = 33
        Me.Button2.Text = "ลบ"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(1164, 35)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 32)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "บันทึก"
        '
        'txtEmp
        '
        Me.txtEmp.Location = New System.Drawing.Point(91, 17)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.Size = New System.Drawing.Size(124, 20)
        Me.txtEmp.TabIndex = 0
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1020, 426)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.AutoScroll = True
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Time_3)
        Me.GroupBox1.Controls.Add(Me.Company_3)
        Me.GroupBox1.Controls.Add(Me.Doc_3)
        Me.GroupBox1.Controls.Add(Me.Time_2)
        Me.GroupBox1.Controls.Add(Me.Company_2)
        Me.GroupBox1.Controls.Add(Me.Doc_2)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Time_1)
        Me.GroupBox1.Controls.Add(Me.Company_1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Doc_1)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.mcc_job3)
        Me.GroupBox1.Controls.Add(Me.mcc_job2)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.mcc_job1)
        Me.GroupBox1.Controls.Add(Me.txt_Job3BathOT)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.txt_Job2BathOT)
        Me.GroupBox1.Controls.Add(Me.txt_Job1BathOT)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txt_Job3ratesOT)
        Me.GroupBox1.Controls.Add(Me.txt_Job2ratesOT)
        Me.GroupBox1.Controls.Add(Me.txt_Job1ratesOT)
        Me.GroupBox1.Controls.Add(Me.txt_Job3Bath)
        Me.GroupBox1.Controls.Add(Me.txt_Job2Bath)
        Me.GroupBox1.Controls.Add(Me.txt_Job1Bath)
        Me.GroupBox1.Controls.Add(Me.txt_Job3Percent)
        Me.GroupBox1.Controls.Add(Me.txt_Job2Percent)
        Me.GroupBox1.Controls.Add(Me.txt_Job1Percent)
        Me.GroupBox1.Controls.Add(Me.txt_Job3rates)
        Me.GroupBox1.Controls.Add(Me.txt_Job2rates)
        Me.GroupBox1.Controls.Add(Me.txt_Job1rates)
        Me.GroupBox1.Controls.Add(Me.txt_Job3OT)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_Job2OT)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txt_Job1OT)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.ccbDate)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtEmp)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1014, 153)
        Me.GroupBox1.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(1209, 9)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(35, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 367
        Me.PictureBox2.TabStop = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.Location = New System.Drawing.Point(266, 89)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(24, 21)
        Me.Button6.TabIndex = 360
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Time_3
        '
        Me.Time_3.Location = New System.Drawing.Point(597, 114)
        Me.Time_3.Name = "Time_3"
        Me.Time_3.Size = New System.Drawing.Size(171, 20)
        Me.Time_3.TabIndex = 25
        '
        'Company_3
        '
        Me.Company_3.FormattingEnabled = True
        Me.Company_3.Location = New System.Drawing.Point(417, 114)
        Me.Company_3.Name = "Company_3"
        Me.Company_3.Size = New System.Drawing.Size(177, 21)
        Me.Company_3.TabIndex = 24
        '
        'Doc_3
        '
        Me.Doc_3.Location = New System.Drawing.Point(291, 114)
        Me.Doc_3.Name = "Doc_3"
        Me.Doc_3.Size = New System.Drawing.Size(124, 20)
        Me.Doc_3.TabIndex = 23
        '
        'Time_2
        '
        Me.Time_2.Location = New System.Drawing.Point(597, 89)
        Me.Time_2.Name = "Time_2"
        Me.Time_2.Size = New System.Drawing.Size(171, 20)
        Me.Time_2.TabIndex = 15
        '
        'Company_2
        '
        Me.Company_2.FormattingEnabled = True
        Me.Company_2.Location = New System.Drawing.Point(417, 89)
        Me.Company_2.Name = "Company_2"
        Me.Company_2.Size = New System.Drawing.Size(177, 21)
        Me.Company_2.TabIndex = 14
        '
        'Doc_2
        '
        Me.Doc_2.Location = New System.Drawing.Point(291, 89)
        Me.Doc_2.Name = "Doc_2"
        Me.Doc_2.Size = New System.Drawing.Size(124, 20)
        Me.Doc_2.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(594, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(174, 20)
        Me.Label14.TabIndex = 353
        Me.Label14.Text = "เวลา"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Time_1
        '
        Me.Time_1.Location = New System.Drawing.Point(597, 66)
        Me.Time_1.Name = "Time_1"
        Me.Time_1.Size = New System.Drawing.Size(171, 20)
        Me.Time_1.TabIndex = 5
        '
        'Company_1
        '
        Me.Company_1.FormattingEnabled = True
        Me.Company_1.Location = New System.Drawing.Point(417, 66)
        Me.Company_1.Name = "Company_1"
        Me.Company_1.Size = New System.Drawing.Size(177, 21)
        Me.Company_1.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(448, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(124, 20)
        Me.Label13.TabIndex = 350
        Me.Label13.Text = "ชื่อลูกค้า"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(296, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 20)
        Me.Label12.TabIndex = 348
        Me.Label12.Text = "ใบปฏิบัติงาน"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Doc_1
        '
        Me.Doc_1.Location = New System.Drawing.Point(291, 66)
        Me.Doc_1.Name = "Doc_1"
        Me.Doc_1.Size = New System.Drawing.Size(124, 20)
        Me.Doc_1.TabIndex = 3
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(1164, 103)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 32)
        Me.Button5.TabIndex = 346
        Me.Button5.Text = "ออก"
        '
        'mcc_job3
        '
        Me.mcc_job3.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_job3.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mcc_job3.DesignTimeLayout = GridEXLayout1
        Me.mcc_job3.DisplayMember = "JobName"
        Me.mcc_job3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_job3.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mcc_job3.Location = New System.Drawing.Point(90, 114)
        Me.mcc_job3.Name = "mcc_job3"
        Me.mcc_job3.Size = New System.Drawing.Size(176, 20)
        Me.mcc_job3.TabIndex = 22
        Me.mcc_job3.ValueMember = "JobCode"
        '
        'mcc_job2
        '
        Me.mcc_job2.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_job2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mcc_job2.DesignTimeLayout = GridEXLayout2
        Me.mcc_job2.DisplayMember = "JobName"
        Me.mcc_job2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_job2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mcc_job2.Location = New System.Drawing.Point(90, 89)
        Me.mcc_job2.Name = "mcc_job2"
        Me.mcc_job2.Size = New System.Drawing.Size(176, 20)
        Me.mcc_job2.TabIndex = 12
        Me.mcc_job2.ValueMember = "JobCode"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(266, 66)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 21)
        Me.Button4.TabIndex = 345
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = False
        '
        'mcc_job1
        '
        Me.mcc_job1.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_job1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mcc_job1.DesignTimeLayout = GridEXLayout3
        Me.mcc_job1.DisplayMember = "JobName"
        Me.mcc_job1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_job1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mcc_job1.Location = New System.Drawing.Point(90, 66)
        Me.mcc_job1.Name = "mcc_job1"
        Me.mcc_job1.Size = New System.Drawing.Size(176, 20)
        Me.mcc_job1.TabIndex = 2
        Me.mcc_job1.ValueMember = "JobCode"
        '
        'txt_Job3BathOT
        '
        Me.txt_Job3BathOT.BackColor = System.Drawing.Color.Bisque
        Me.txt_Job3BathOT.Location = New System.Drawing.Point(1099, 114)
        Me.txt_Job3BathOT.Name = "txt_Job3BathOT"
        Me.txt_Job3BathOT.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job3BathOT.TabIndex = 31
        '
        'txt_Job2BathOT
        '
        Me.txt_Job2BathOT.BackColor = System.Drawing.Color.Bisque
        Me.txt_Job2BathOT.Location = New System.Drawing.Point(1099, 89)
        Me.txt_Job2BathOT.Name = "txt_Job2BathOT"
        Me.txt_Job2BathOT.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job2BathOT.TabIndex = 21
        '
        'txt_Job1BathOT
        '
        Me.txt_Job1BathOT.BackColor = System.Drawing.Color.Bisque
        Me.txt_Job1BathOT.Location = New System.Drawing.Point(1099, 66)
        Me.txt_Job1BathOT.Name = "txt_Job1BathOT"
        Me.txt_Job1BathOT.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job1BathOT.TabIndex = 11
        '
        'txt_Job3ratesOT
        '
        Me.txt_Job3ratesOT.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txt_Job3ratesOT.Location = New System.Drawing.Point(1034, 114)
        Me.txt_Job3ratesOT.Name = "txt_Job3ratesOT"
        Me.txt_Job3ratesOT.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job3ratesOT.TabIndex = 30
        '
        'txt_Job2ratesOT
        '
        Me.txt_Job2ratesOT.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txt_Job2ratesOT.Location = New System.Drawing.Point(1034, 89)
        Me.txt_Job2ratesOT.Name = "txt_Job2ratesOT"
        Me.txt_Job2ratesOT.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job2ratesOT.TabIndex = 20
        '
        'txt_Job1ratesOT
        '
        Me.txt_Job1ratesOT.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txt_Job1ratesOT.Location = New System.Drawing.Point(1034, 66)
        Me.txt_Job1ratesOT.Name = "txt_Job1ratesOT"
        Me.txt_Job1ratesOT.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job1ratesOT.TabIndex = 10
        '
        'txt_Job3Bath
        '
        Me.txt_Job3Bath.BackColor = System.Drawing.Color.Bisque
        Me.txt_Job3Bath.Location = New System.Drawing.Point(904, 114)
        Me.txt_Job3Bath.Name = "txt_Job3Bath"
        Me.txt_Job3Bath.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job3Bath.TabIndex = 28
        '
        'txt_Job2Bath
        '
        Me.txt_Job2Bath.BackColor = System.Drawing.Color.Bisque
        Me.txt_Job2Bath.Location = New System.Drawing.Point(904, 89)
        Me.txt_Job2Bath.Name = "txt_Job2Bath"
        Me.txt_Job2Bath.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job2Bath.TabIndex = 18
        '
        'txt_Job1Bath
        '
        Me.txt_Job1Bath.BackColor = System.Drawing.Color.Bisque
        Me.txt_Job1Bath.Location = New System.Drawing.Point(904, 66)
        Me.txt_Job1Bath.Name = "txt_Job1Bath"
        Me.txt_Job1Bath.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job1Bath.TabIndex = 8
        '
        'txt_Job3Percent
        '
        Me.txt_Job3Percent.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txt_Job3Percent.Location = New System.Drawing.Point(839, 114)
        Me.txt_Job3Percent.Name = "txt_Job3Percent"
        Me.txt_Job3Percent.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job3Percent.TabIndex = 27
        '
        'txt_Job2Percent
        '
        Me.txt_Job2Percent.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txt_Job2Percent.Location = New System.Drawing.Point(839, 89)
        Me.txt_Job2Percent.Name = "txt_Job2Percent"
        Me.txt_Job2Percent.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job2Percent.TabIndex = 17
        '
        'txt_Job1Percent
        '
        Me.txt_Job1Percent.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txt_Job1Percent.Location = New System.Drawing.Point(839, 66)
        Me.txt_Job1Percent.Name = "txt_Job1Percent"
        Me.txt_Job1Percent.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job1Percent.TabIndex = 7
        '
        'txt_Job3rates
        '
        Me.txt_Job3rates.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txt_Job3rates.Location = New System.Drawing.Point(774, 114)
        Me.txt_Job3rates.Name = "txt_Job3rates"
        Me.txt_Job3rates.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job3rates.TabIndex = 26
        '
        'txt_Job2rates
        '
        Me.txt_Job2rates.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txt_Job2rates.Location = New System.Drawing.Point(774, 89)
        Me.txt_Job2rates.Name = "txt_Job2rates"
        Me.txt_Job2rates.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job2rates.TabIndex = 16
        '
        'txt_Job1rates
        '
        Me.txt_Job1rates.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txt_Job1rates.Location = New System.Drawing.Point(774, 66)
        Me.txt_Job1rates.Name = "txt_Job1rates"
        Me.txt_Job1rates.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job1rates.TabIndex = 6
        '
        'txt_Job3OT
        '
        Me.txt_Job3OT.Location = New System.Drawing.Point(969, 114)
        Me.txt_Job3OT.Mask = "##:##"
        Me.txt_Job3OT.Name = "txt_Job3OT"
        Me.txt_Job3OT.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job3OT.TabIndex = 29
        Me.txt_Job3OT.Text = "  :  "
        Me.txt_Job3OT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(13, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 20)
        Me.Label2.TabIndex = 241
        Me.Label2.Text = "วันที่"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Job2OT
        '
        Me.txt_Job2OT.Location = New System.Drawing.Point(969, 89)
        Me.txt_Job2OT.Mask = "##:##"
        Me.txt_Job2OT.Name = "txt_Job2OT"
        Me.txt_Job2OT.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job2OT.TabIndex = 19
        Me.txt_Job2OT.Text = "  :  "
        Me.txt_Job2OT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(1099, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 20)
        Me.Label11.TabIndex = 256
        Me.Label11.Text = "เงินที่ได้"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Job1OT
        '
        Me.txt_Job1OT.Location = New System.Drawing.Point(969, 66)
        Me.txt_Job1OT.Mask = "##:##"
        Me.txt_Job1OT.Name = "txt_Job1OT"
        Me.txt_Job1OT.Size = New System.Drawing.Size(62, 20)
        Me.txt_Job1OT.TabIndex = 9
        Me.txt_Job1OT.Text = "  :  "
        Me.txt_Job1OT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(13, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 20)
        Me.Label3.TabIndex = 242
        Me.Label3.Text = "Job1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(1034, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 20)
        Me.Label10.TabIndex = 255
        Me.Label10.Text = "อัตรา"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(13, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 20)
        Me.Label4.TabIndex = 243
        Me.Label4.Text = "Job2"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(969, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 20)
        Me.Label9.TabIndex = 254
        Me.Label9.Text = "OT (ชม.)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ccbDate
        '
        Me.ccbDate.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.ccbDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDate.DropDownCalendar.Name = ""
        Me.ccbDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDate.DropDownCalendar.TabIndex = 0
        Me.ccbDate.Location = New System.Drawing.Point(91, 41)
        Me.ccbDate.Name = "ccbDate"
        Me.ccbDate.Size = New System.Drawing.Size(124, 20)
        Me.ccbDate.TabIndex = 244
        Me.ccbDate.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(904, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 20)
        Me.Label8.TabIndex = 253
        Me.Label8.Text = "เงินที่ได้"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(13, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 20)
        Me.Label5.TabIndex = 247
        Me.Label5.Text = "Job3"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(839, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 20)
        Me.Label7.TabIndex = 252
        Me.Label7.Text = "Job (%)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(774, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 20)
        Me.Label6.TabIndex = 251
        Me.Label6.Text = "อัตรา"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(13, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 20)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "รหัสพนักงาน"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(220, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 21)
        Me.Button3.TabIndex = 240
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = False
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout4
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.Location = New System.Drawing.Point(3, 162)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.RecordNavigator = True
        Me.gexTime.Size = New System.Drawing.Size(1014, 261)
        Me.gexTime.TabIndex = 20
        '
        'frmJobDRAVOFEN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1020, 426)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmJobDRAVOFEN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เพิ่มข้อมูล"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ccbDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents txt_Job1OT As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txt_Job2OT As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_Job3OT As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.Panel
    Friend WithEvents txt_Job3Bath As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job2Bath As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job1Bath As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job3Percent As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job2Percent As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job1Percent As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job3rates As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job2rates As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job1rates As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job3ratesOT As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job2ratesOT As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job1ratesOT As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job3BathOT As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job2BathOT As System.Windows.Forms.TextBox
    Friend WithEvents txt_Job1BathOT As System.Windows.Forms.TextBox
    Friend WithEvents mcc_job1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents mcc_job3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_job2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Doc_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Company_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Time_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Time_3 As System.Windows.Forms.TextBox
    Friend WithEvents Company_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Doc_3 As System.Windows.Forms.TextBox
    Friend WithEvents Time_2 As System.Windows.Forms.TextBox
    Friend WithEvents Company_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Doc_2 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
