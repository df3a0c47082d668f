<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOTbyUser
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

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents mcc_Job As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents MccTAM_TypeOTExIN As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents txtOTMoney As System.Windows.Forms.TextBox
    Friend WithEvents rdOT3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdOT2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdOT1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mkeOT_TimeTotal As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT_TimeE As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mcc_TypeOT As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ccbDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mkeOT_TimeS As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ccbEDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtOT_comment As System.Windows.Forms.TextBox
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents MultiColumnCombo2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents mcc_JobType As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label9 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOTbyUser))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.mcc_JobType = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.MultiColumnCombo2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button4 = New System.Windows.Forms.Button
        Me.txtOT_comment = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ccbEDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.mcc_Job = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.MccTAM_TypeOTExIN = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.txtOTMoney = New System.Windows.Forms.TextBox
        Me.rdOT3 = New System.Windows.Forms.RadioButton
        Me.rdOT2 = New System.Windows.Forms.RadioButton
        Me.rdOT1 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.mkeOT_TimeTotal = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mkeOT_TimeE = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mcc_TypeOT = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label6 = New System.Windows.Forms.Label
        Me.ccbDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label7 = New System.Windows.Forms.Label
        Me.mkeOT_TimeS = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.XpGradientPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.MultiColumnCombo2)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.mcc_JobType)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.MultiColumnCombo1)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.txtOT_comment)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.ccbEDate)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.mcc_Job)
        Me.GroupBox2.Controls.Add(Me.MccTAM_TypeOTExIN)
        Me.GroupBox2.Controls.Add(Me.txtOTMoney)
        Me.GroupBox2.Controls.Add(Me.rdOT3)
        Me.GroupBox2.Controls.Add(Me.rdOT2)
        Me.GroupBox2.Controls.Add(Me.rdOT1)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.mkeOT_TimeTotal)
        Me.GroupBox2.Controls.Add(Me.mkeOT_TimeE)
        Me.GroupBox2.Controls.Add(Me.mcc_TypeOT)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ccbDate)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.mkeOT_TimeS)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(498, 183)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 179)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 20)
        Me.Label10.TabIndex = 371
        Me.Label10.Text = "ประเภทงาน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.Location = New System.Drawing.Point(325, 178)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(24, 21)
        Me.Button7.TabIndex = 370
        Me.Button7.Text = "..."
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'mcc_JobType
        '
        Me.mcc_JobType.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_JobType.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mcc_JobType.DesignTimeLayout = GridEXLayout2
        Me.mcc_JobType.DisplayMember = "Job_typeName"
        Me.mcc_JobType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_JobType.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_JobType.Location = New System.Drawing.Point(72, 179)
        Me.mcc_JobType.Name = "mcc_JobType"
        Me.mcc_JobType.Size = New System.Drawing.Size(247, 20)
        Me.mcc_JobType.TabIndex = 369
        Me.mcc_JobType.ValueMember = "ID_JotypeOT"
        Me.mcc_JobType.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(357, 152)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(29, 22)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 368
        Me.PictureBox4.TabStop = False
        '
        'MultiColumnCombo2
        '
        Me.MultiColumnCombo2.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.MultiColumnCombo2.DesignTimeLayout = GridEXLayout1
        Me.MultiColumnCombo2.DisplayMember = "Cmb2NameT"
        Me.MultiColumnCombo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo2.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.MultiColumnCombo2.Location = New System.Drawing.Point(325, 104)
        Me.MultiColumnCombo2.Name = "MultiColumnCombo2"
        Me.MultiColumnCombo2.Size = New System.Drawing.Size(25, 20)
        Me.MultiColumnCombo2.TabIndex = 241
        Me.MultiColumnCombo2.ValueMember = "Cmb2ID"
        Me.MultiColumnCombo2.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"ได้รับโอที", "ได้รับค่าเดินทาง", "ได้รับโอที/ค่าเดินทาง"})
        Me.ComboBox1.Location = New System.Drawing.Point(122, 104)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(136, 21)
        Me.ComboBox1.TabIndex = 252
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(224, 82)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(179, 17)
        Me.CheckBox2.TabIndex = 251
        Me.CheckBox2.Text = "จ่ายเงิน(หลังเลิกงาน ก่อนทำโอที) "
        Me.CheckBox2.Visible = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.Location = New System.Drawing.Point(194, 80)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(24, 21)
        Me.Button6.TabIndex = 250
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = False
        '
        'MultiColumnCombo1
        '
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.MultiColumnCombo1.DesignTimeLayout = GridEXLayout3
        Me.MultiColumnCombo1.DisplayMember = ""
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(172, 81)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(19, 20)
        Me.MultiColumnCombo1.TabIndex = 249
        Me.MultiColumnCombo1.ValueMember = ""
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(325, 152)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 21)
        Me.Button4.TabIndex = 248
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = False
        '
        'txtOT_comment
        '
        Me.txtOT_comment.Location = New System.Drawing.Point(72, 153)
        Me.txtOT_comment.Name = "txtOT_comment"
        Me.txtOT_comment.Size = New System.Drawing.Size(246, 20)
        Me.txtOT_comment.TabIndex = 247
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(9, 151)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 20)
        Me.Label9.TabIndex = 246
        Me.Label9.Text = "หมายเหตุ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(309, 81)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(40, 20)
        Me.TextBox4.TabIndex = 245
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(267, 104)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(64, 16)
        Me.CheckBox1.TabIndex = 26
        Me.CheckBox1.Text = "วันหยุด"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(267, 81)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(40, 20)
        Me.TextBox3.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(221, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 20)
        Me.Label3.TabIndex = 244
        Me.Label3.Text = "กะงาน"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 243
        Me.Label2.Text = "วันที่  d,d,.."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(72, 59)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(288, 20)
        Me.TextBox2.TabIndex = 242
        '
        'ccbEDate
        '
        Me.ccbEDate.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.ccbEDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbEDate.DropDownCalendar.Name = ""
        Me.ccbEDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbEDate.DropDownCalendar.TabIndex = 0
        Me.ccbEDate.Location = New System.Drawing.Point(224, 36)
        Me.ccbEDate.Name = "ccbEDate"
        Me.ccbEDate.Size = New System.Drawing.Size(136, 20)
        Me.ccbEDate.TabIndex = 241
        Me.ccbEDate.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 20)
        Me.Label8.TabIndex = 240
        Me.Label8.Text = "ชื่องาน"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.Location = New System.Drawing.Point(325, 126)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 21)
        Me.Button5.TabIndex = 239
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = False
        '
        'mcc_Job
        '
        Me.mcc_Job.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Job.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.mcc_Job.DesignTimeLayout = GridEXLayout4
        Me.mcc_Job.DisplayMember = "Job_Name"
        Me.mcc_Job.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Job.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_Job.Location = New System.Drawing.Point(72, 128)
        Me.mcc_Job.Name = "mcc_Job"
        Me.mcc_Job.Size = New System.Drawing.Size(247, 20)
        Me.mcc_Job.TabIndex = 28
        Me.mcc_Job.ValueMember = "ID_JobOT"
        '
        'MccTAM_TypeOTExIN
        '
        Me.MccTAM_TypeOTExIN.BackColor = System.Drawing.SystemColors.Window
        Me.MccTAM_TypeOTExIN.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout5.LayoutString = resources.GetString("GridEXLayout5.LayoutString")
        Me.MccTAM_TypeOTExIN.DesignTimeLayout = GridEXLayout5
        Me.MccTAM_TypeOTExIN.DisplayMember = "P_Name"
        Me.MccTAM_TypeOTExIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MccTAM_TypeOTExIN.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.MccTAM_TypeOTExIN.Location = New System.Drawing.Point(224, 13)
        Me.MccTAM_TypeOTExIN.Name = "MccTAM_TypeOTExIN"
        Me.MccTAM_TypeOTExIN.Size = New System.Drawing.Size(136, 20)
        Me.MccTAM_TypeOTExIN.TabIndex = 21
        Me.MccTAM_TypeOTExIN.ValueMember = "ID"
        Me.MccTAM_TypeOTExIN.Visible = False
        '
        'txtOTMoney
        '
        Me.txtOTMoney.Location = New System.Drawing.Point(452, 107)
        Me.txtOTMoney.Name = "txtOTMoney"
        Me.txtOTMoney.Size = New System.Drawing.Size(40, 20)
        Me.txtOTMoney.TabIndex = 40
        '
        'rdOT3
        '
        Me.rdOT3.Location = New System.Drawing.Point(356, 107)
        Me.rdOT3.Name = "rdOT3"
        Me.rdOT3.Size = New System.Drawing.Size(128, 24)
        Me.rdOT3.TabIndex = 39
        Me.rdOT3.Text = "เหมาจ่าย"
        '
        'rdOT2
        '
        Me.rdOT2.Location = New System.Drawing.Point(355, 85)
        Me.rdOT2.Name = "rdOT2"
        Me.rdOT2.Size = New System.Drawing.Size(152, 24)
        Me.rdOT2.TabIndex = 38
        Me.rdOT2.Text = "จ่ายตามตั้งค่าแต่ละคน"
        '
        'rdOT1
        '
        Me.rdOT1.Checked = True
        Me.rdOT1.Location = New System.Drawing.Point(356, 128)
        Me.rdOT1.Name = "rdOT1"
        Me.rdOT1.Size = New System.Drawing.Size(136, 24)
        Me.rdOT1.TabIndex = 37
        Me.rdOT1.TabStop = True
        Me.rdOT1.Text = "จ่ายตามแรง"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 20)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "รวมเวลา"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mkeOT_TimeTotal
        '
        Me.mkeOT_TimeTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mkeOT_TimeTotal.Location = New System.Drawing.Point(72, 104)
        Me.mkeOT_TimeTotal.Mask = "##:##"
        Me.mkeOT_TimeTotal.Name = "mkeOT_TimeTotal"
        Me.mkeOT_TimeTotal.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT_TimeTotal.TabIndex = 27
        Me.mkeOT_TimeTotal.Text = "  :  "
        Me.mkeOT_TimeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT_TimeE
        '
        Me.mkeOT_TimeE.Location = New System.Drawing.Point(122, 81)
        Me.mkeOT_TimeE.Mask = "##:##"
        Me.mkeOT_TimeE.Name = "mkeOT_TimeE"
        Me.mkeOT_TimeE.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT_TimeE.TabIndex = 24
        Me.mkeOT_TimeE.Text = "  :  "
        Me.mkeOT_TimeE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mcc_TypeOT
        '
        Me.mcc_TypeOT.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_TypeOT.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout6.LayoutString = resources.GetString("GridEXLayout6.LayoutString")
        Me.mcc_TypeOT.DesignTimeLayout = GridEXLayout6
        Me.mcc_TypeOT.DisplayMember = "P_Name"
        Me.mcc_TypeOT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_TypeOT.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_TypeOT.Location = New System.Drawing.Point(72, 13)
        Me.mcc_TypeOT.Name = "mcc_TypeOT"
        Me.mcc_TypeOT.Size = New System.Drawing.Size(136, 20)
        Me.mcc_TypeOT.TabIndex = 20
        Me.mcc_TypeOT.ValueMember = "P_Type"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 20)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "วันที่"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccbDate
        '
        Me.ccbDate.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.ccbDate.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDate.DropDownCalendar.Name = ""
        Me.ccbDate.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDate.DropDownCalendar.TabIndex = 0
        Me.ccbDate.Location = New System.Drawing.Point(72, 36)
        Me.ccbDate.Name = "ccbDate"
        Me.ccbDate.Size = New System.Drawing.Size(136, 20)
        Me.ccbDate.TabIndex = 22
        Me.ccbDate.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "เวลา"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mkeOT_TimeS
        '
        Me.mkeOT_TimeS.Location = New System.Drawing.Point(72, 81)
        Me.mkeOT_TimeS.Mask = "##:##"
        Me.mkeOT_TimeS.Name = "mkeOT_TimeS"
        Me.mkeOT_TimeS.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT_TimeS.TabIndex = 23
        Me.mkeOT_TimeS.Text = "  :  "
        Me.mkeOT_TimeS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 20)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "ประเภทโอที"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Location = New System.Drawing.Point(364, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(100, 53)
        Me.GroupBox4.TabIndex = 241
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(8, 28)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(72, 24)
        Me.RadioButton2.TabIndex = 41
        Me.RadioButton2.Text = "กะ/เวร 2"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 8)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 24)
        Me.RadioButton1.TabIndex = 40
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "กะ/เวร 1"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.txtEmp)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(845, 603)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 14
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(202, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 21)
        Me.Button3.TabIndex = 240
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(232, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(360, 20)
        Me.TextBox1.TabIndex = 44
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(512, 156)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 40)
        Me.Button2.TabIndex = 43
        Me.Button2.Text = "ลบ"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(512, 108)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 40)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "บันทึก"
        '
        'txtEmp
        '
        Me.txtEmp.Location = New System.Drawing.Point(80, 5)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.Size = New System.Drawing.Size(120, 20)
        Me.txtEmp.TabIndex = 41
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "รหัส"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout7.LayoutString = resources.GetString("GridEXLayout7.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout7
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.Location = New System.Drawing.Point(8, 212)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.RecordNavigator = True
        Me.gexTime.Size = New System.Drawing.Size(827, 383)
        Me.gexTime.TabIndex = 20
        '
        'frmOTbyUser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(845, 603)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmOTbyUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ขอโอที"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.XpGradientPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
