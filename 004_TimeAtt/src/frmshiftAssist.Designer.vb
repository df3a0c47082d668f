<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmshiftAssist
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

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ccm_Week1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccm_Week2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents txt_Week1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week5 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week6 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week7 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CKH7 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH6 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH5 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH4 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH3 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH2 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_2Shift4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Shift3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Shift2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Shift1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_2ObmevikShift As System.Windows.Forms.TextBox
    Friend WithEvents txt_2SetHoliday As System.Windows.Forms.TextBox
    Friend WithEvents ccm_Obmevik1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccm_Obmevik2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents txt_2Holiday2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Holiday1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Holiday4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Holiday3 As System.Windows.Forms.TextBox
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents CM2 As System.Windows.Forms.ContextMenu
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel4 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cmb_Ess1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmb_Ess2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents H_2 As System.Windows.Forms.TextBox
    Friend WithEvents H_1 As System.Windows.Forms.TextBox
    Friend WithEvents T_s2 As System.Windows.Forms.TextBox
    Friend WithEvents T_s1 As System.Windows.Forms.TextBox
    Friend WithEvents T_s21 As System.Windows.Forms.TextBox
    Friend WithEvents T_s22 As System.Windows.Forms.TextBox
    Friend WithEvents H_21 As System.Windows.Forms.TextBox
    Friend WithEvents H_22 As System.Windows.Forms.TextBox
    Friend WithEvents H_24 As System.Windows.Forms.TextBox
    Friend WithEvents H_23 As System.Windows.Forms.TextBox
    Friend WithEvents T_s24 As System.Windows.Forms.TextBox
    Friend WithEvents H_4 As System.Windows.Forms.TextBox
    Friend WithEvents H_3 As System.Windows.Forms.TextBox
    Friend WithEvents T_s4 As System.Windows.Forms.TextBox
    Friend WithEvents T_s3 As System.Windows.Forms.TextBox
    Friend WithEvents T_s23 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week4B As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week2B As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week1B As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week3B As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week5B As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week6B As System.Windows.Forms.TextBox
    Friend WithEvents txt_Week7B As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Holiday1B As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Shift1B As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Holiday3B As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Shift3B As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Holiday4B As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Shift4B As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Holiday2B As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel5 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LoopCount As System.Windows.Forms.TextBox
    Friend WithEvents loopSH1 As System.Windows.Forms.TextBox
    Friend WithEvents ckholiday7 As System.Windows.Forms.CheckBox
    Friend WithEvents ckholiday6 As System.Windows.Forms.CheckBox
    Friend WithEvents ckholiday5 As System.Windows.Forms.CheckBox
    Friend WithEvents ckholiday4 As System.Windows.Forms.CheckBox
    Friend WithEvents ckholiday3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckholiday2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckholiday1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ccm_Loop1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ccm_Loop2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents loopSH2 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents loopSH3 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents loopSH4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_2Shift2B As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmshiftAssist))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_Week4B = New System.Windows.Forms.TextBox()
        Me.CM2 = New System.Windows.Forms.ContextMenu()
        Me.txt_Week2B = New System.Windows.Forms.TextBox()
        Me.txt_Week1B = New System.Windows.Forms.TextBox()
        Me.txt_Week3B = New System.Windows.Forms.TextBox()
        Me.txt_Week5B = New System.Windows.Forms.TextBox()
        Me.txt_Week6B = New System.Windows.Forms.TextBox()
        Me.txt_Week7B = New System.Windows.Forms.TextBox()
        Me.txt_Week4 = New System.Windows.Forms.TextBox()
        Me.txt_Week2 = New System.Windows.Forms.TextBox()
        Me.txt_Week1 = New System.Windows.Forms.TextBox()
        Me.CKH7 = New System.Windows.Forms.CheckBox()
        Me.CKH6 = New System.Windows.Forms.CheckBox()
        Me.CKH5 = New System.Windows.Forms.CheckBox()
        Me.CKH4 = New System.Windows.Forms.CheckBox()
        Me.CKH3 = New System.Windows.Forms.CheckBox()
        Me.CKH2 = New System.Windows.Forms.CheckBox()
        Me.CKH1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_Week3 = New System.Windows.Forms.TextBox()
        Me.txt_Week5 = New System.Windows.Forms.TextBox()
        Me.txt_Week6 = New System.Windows.Forms.TextBox()
        Me.txt_Week7 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ccm_Week1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ccm_Week2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_2Holiday4B = New System.Windows.Forms.TextBox()
        Me.txt_2Shift4B = New System.Windows.Forms.TextBox()
        Me.txt_2Holiday2B = New System.Windows.Forms.TextBox()
        Me.txt_2Shift2B = New System.Windows.Forms.TextBox()
        Me.txt_2Holiday3B = New System.Windows.Forms.TextBox()
        Me.txt_2Shift3B = New System.Windows.Forms.TextBox()
        Me.txt_2Holiday1B = New System.Windows.Forms.TextBox()
        Me.txt_2Shift1B = New System.Windows.Forms.TextBox()
        Me.txt_2Holiday4 = New System.Windows.Forms.TextBox()
        Me.txt_2Holiday3 = New System.Windows.Forms.TextBox()
        Me.txt_2Holiday2 = New System.Windows.Forms.TextBox()
        Me.txt_2Holiday1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_2SetHoliday = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_2Shift4 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_2Shift3 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_2Shift2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_2Shift1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_2ObmevikShift = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ccm_Obmevik1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ccm_Obmevik2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.XpGradientPanel4 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.H_24 = New System.Windows.Forms.TextBox()
        Me.H_23 = New System.Windows.Forms.TextBox()
        Me.T_s24 = New System.Windows.Forms.TextBox()
        Me.H_4 = New System.Windows.Forms.TextBox()
        Me.H_3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.T_s4 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.T_s3 = New System.Windows.Forms.TextBox()
        Me.T_s23 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.H_22 = New System.Windows.Forms.TextBox()
        Me.H_21 = New System.Windows.Forms.TextBox()
        Me.T_s22 = New System.Windows.Forms.TextBox()
        Me.H_2 = New System.Windows.Forms.TextBox()
        Me.H_1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.T_s2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.T_s1 = New System.Windows.Forms.TextBox()
        Me.T_s21 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmb_Ess1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmb_Ess2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.XpGradientPanel5 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LoopCount = New System.Windows.Forms.TextBox()
        Me.loopSH1 = New System.Windows.Forms.TextBox()
        Me.ckholiday7 = New System.Windows.Forms.CheckBox()
        Me.ckholiday6 = New System.Windows.Forms.CheckBox()
        Me.ckholiday5 = New System.Windows.Forms.CheckBox()
        Me.ckholiday4 = New System.Windows.Forms.CheckBox()
        Me.ckholiday3 = New System.Windows.Forms.CheckBox()
        Me.ckholiday2 = New System.Windows.Forms.CheckBox()
        Me.ckholiday1 = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ccm_Loop1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ccm_Loop2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.loopSH2 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.loopSH3 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.loopSH4 = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.XpGradientPanel4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.XpGradientPanel5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(4, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(404, 243)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage1.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(396, 217)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "สัปดาห์"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel2.Controls.Add(Me.Button1)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(396, 217)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txt_Week4B)
        Me.GroupBox1.Controls.Add(Me.txt_Week2B)
        Me.GroupBox1.Controls.Add(Me.txt_Week1B)
        Me.GroupBox1.Controls.Add(Me.txt_Week3B)
        Me.GroupBox1.Controls.Add(Me.txt_Week5B)
        Me.GroupBox1.Controls.Add(Me.txt_Week6B)
        Me.GroupBox1.Controls.Add(Me.txt_Week7B)
        Me.GroupBox1.Controls.Add(Me.txt_Week4)
        Me.GroupBox1.Controls.Add(Me.txt_Week2)
        Me.GroupBox1.Controls.Add(Me.txt_Week1)
        Me.GroupBox1.Controls.Add(Me.CKH7)
        Me.GroupBox1.Controls.Add(Me.CKH6)
        Me.GroupBox1.Controls.Add(Me.CKH5)
        Me.GroupBox1.Controls.Add(Me.CKH4)
        Me.GroupBox1.Controls.Add(Me.CKH3)
        Me.GroupBox1.Controls.Add(Me.CKH2)
        Me.GroupBox1.Controls.Add(Me.CKH1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_Week3)
        Me.GroupBox1.Controls.Add(Me.txt_Week5)
        Me.GroupBox1.Controls.Add(Me.txt_Week6)
        Me.GroupBox1.Controls.Add(Me.txt_Week7)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 136)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'txt_Week4B
        '
        Me.txt_Week4B.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_Week4B.ContextMenu = Me.CM2
        Me.txt_Week4B.Location = New System.Drawing.Point(127, 62)
        Me.txt_Week4B.Name = "txt_Week4B"
        Me.txt_Week4B.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week4B.TabIndex = 30
        '
        'txt_Week2B
        '
        Me.txt_Week2B.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_Week2B.ContextMenu = Me.CM2
        Me.txt_Week2B.Location = New System.Drawing.Point(51, 62)
        Me.txt_Week2B.Name = "txt_Week2B"
        Me.txt_Week2B.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week2B.TabIndex = 27
        '
        'txt_Week1B
        '
        Me.txt_Week1B.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_Week1B.ContextMenu = Me.CM2
        Me.txt_Week1B.Location = New System.Drawing.Point(16, 62)
        Me.txt_Week1B.Name = "txt_Week1B"
        Me.txt_Week1B.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week1B.TabIndex = 25
        '
        'txt_Week3B
        '
        Me.txt_Week3B.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_Week3B.ContextMenu = Me.CM2
        Me.txt_Week3B.Location = New System.Drawing.Point(89, 62)
        Me.txt_Week3B.Name = "txt_Week3B"
        Me.txt_Week3B.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week3B.TabIndex = 26
        '
        'txt_Week5B
        '
        Me.txt_Week5B.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_Week5B.ContextMenu = Me.CM2
        Me.txt_Week5B.Location = New System.Drawing.Point(166, 62)
        Me.txt_Week5B.Name = "txt_Week5B"
        Me.txt_Week5B.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week5B.TabIndex = 31
        '
        'txt_Week6B
        '
        Me.txt_Week6B.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_Week6B.ContextMenu = Me.CM2
        Me.txt_Week6B.Location = New System.Drawing.Point(205, 62)
        Me.txt_Week6B.Name = "txt_Week6B"
        Me.txt_Week6B.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week6B.TabIndex = 28
        '
        'txt_Week7B
        '
        Me.txt_Week7B.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt_Week7B.ContextMenu = Me.CM2
        Me.txt_Week7B.Location = New System.Drawing.Point(243, 62)
        Me.txt_Week7B.Name = "txt_Week7B"
        Me.txt_Week7B.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week7B.TabIndex = 29
        '
        'txt_Week4
        '
        Me.txt_Week4.ContextMenu = Me.CM2
        Me.txt_Week4.Location = New System.Drawing.Point(127, 40)
        Me.txt_Week4.Name = "txt_Week4"
        Me.txt_Week4.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week4.TabIndex = 24
        '
        'txt_Week2
        '
        Me.txt_Week2.ContextMenu = Me.CM2
        Me.txt_Week2.Location = New System.Drawing.Point(51, 40)
        Me.txt_Week2.Name = "txt_Week2"
        Me.txt_Week2.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week2.TabIndex = 23
        '
        'txt_Week1
        '
        Me.txt_Week1.ContextMenu = Me.CM2
        Me.txt_Week1.Location = New System.Drawing.Point(16, 40)
        Me.txt_Week1.Name = "txt_Week1"
        Me.txt_Week1.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week1.TabIndex = 22
        '
        'CKH7
        '
        Me.CKH7.Location = New System.Drawing.Point(245, 80)
        Me.CKH7.Name = "CKH7"
        Me.CKH7.Size = New System.Drawing.Size(20, 24)
        Me.CKH7.TabIndex = 21
        '
        'CKH6
        '
        Me.CKH6.Location = New System.Drawing.Point(205, 80)
        Me.CKH6.Name = "CKH6"
        Me.CKH6.Size = New System.Drawing.Size(32, 24)
        Me.CKH6.TabIndex = 20
        '
        'CKH5
        '
        Me.CKH5.Location = New System.Drawing.Point(166, 80)
        Me.CKH5.Name = "CKH5"
        Me.CKH5.Size = New System.Drawing.Size(32, 24)
        Me.CKH5.TabIndex = 19
        '
        'CKH4
        '
        Me.CKH4.Location = New System.Drawing.Point(128, 80)
        Me.CKH4.Name = "CKH4"
        Me.CKH4.Size = New System.Drawing.Size(32, 24)
        Me.CKH4.TabIndex = 18
        '
        'CKH3
        '
        Me.CKH3.Location = New System.Drawing.Point(90, 80)
        Me.CKH3.Name = "CKH3"
        Me.CKH3.Size = New System.Drawing.Size(32, 24)
        Me.CKH3.TabIndex = 17
        '
        'CKH2
        '
        Me.CKH2.Location = New System.Drawing.Point(52, 80)
        Me.CKH2.Name = "CKH2"
        Me.CKH2.Size = New System.Drawing.Size(32, 24)
        Me.CKH2.TabIndex = 16
        '
        'CKH1
        '
        Me.CKH1.Location = New System.Drawing.Point(16, 80)
        Me.CKH1.Name = "CKH1"
        Me.CKH1.Size = New System.Drawing.Size(32, 24)
        Me.CKH1.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(136, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "พุธ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(252, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "เสาร์"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(55, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "จันทร์"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(215, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "ศุกร์"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(95, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "อังคาร"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "อาทิตย์"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(166, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "พฤหัสบดี"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Week3
        '
        Me.txt_Week3.ContextMenu = Me.CM2
        Me.txt_Week3.Location = New System.Drawing.Point(89, 40)
        Me.txt_Week3.Name = "txt_Week3"
        Me.txt_Week3.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week3.TabIndex = 23
        '
        'txt_Week5
        '
        Me.txt_Week5.ContextMenu = Me.CM2
        Me.txt_Week5.Location = New System.Drawing.Point(166, 40)
        Me.txt_Week5.Name = "txt_Week5"
        Me.txt_Week5.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week5.TabIndex = 24
        '
        'txt_Week6
        '
        Me.txt_Week6.ContextMenu = Me.CM2
        Me.txt_Week6.Location = New System.Drawing.Point(205, 40)
        Me.txt_Week6.Name = "txt_Week6"
        Me.txt_Week6.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week6.TabIndex = 24
        '
        'txt_Week7
        '
        Me.txt_Week7.ContextMenu = Me.CM2
        Me.txt_Week7.Location = New System.Drawing.Point(243, 40)
        Me.txt_Week7.Name = "txt_Week7"
        Me.txt_Week7.Size = New System.Drawing.Size(32, 20)
        Me.txt_Week7.TabIndex = 24
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ccm_Week1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ccm_Week2)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(295, 62)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "กำหนดเขตข้อมูล"
        '
        'ccm_Week1
        '
        Me.ccm_Week1.BindableValue = New Date(2004, 10, 14, 0, 0, 0, 0)
        Me.ccm_Week1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccm_Week1.DropDownCalendar.Name = ""
        Me.ccm_Week1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccm_Week1.DropDownCalendar.TabIndex = 0
        Me.ccm_Week1.Location = New System.Drawing.Point(56, 24)
        Me.ccm_Week1.Name = "ccm_Week1"
        Me.ccm_Week1.Size = New System.Drawing.Size(112, 20)
        Me.ccm_Week1.TabIndex = 12
        Me.ccm_Week1.Value = New Date(2004, 10, 14, 0, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "เริ่ม"
        '
        'ccm_Week2
        '
        Me.ccm_Week2.BindableValue = New Date(2004, 10, 14, 0, 0, 0, 0)
        Me.ccm_Week2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccm_Week2.DropDownCalendar.Name = ""
        Me.ccm_Week2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccm_Week2.DropDownCalendar.TabIndex = 0
        Me.ccm_Week2.Location = New System.Drawing.Point(175, 24)
        Me.ccm_Week2.Name = "ccm_Week2"
        Me.ccm_Week2.Size = New System.Drawing.Size(112, 20)
        Me.ccm_Week2.TabIndex = 13
        Me.ccm_Week2.Value = New Date(2004, 10, 14, 0, 0, 0, 0)
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(307, 176)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 32)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "ตั้งกะ"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage2.Controls.Add(Me.XpGradientPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(396, 217)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "เปลี่ยนตามช่วงวัน"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel3.Controls.Add(Me.GroupBox4)
        Me.XpGradientPanel3.Controls.Add(Me.Button2)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel3.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(396, 217)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 20
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.txt_2Holiday4B)
        Me.GroupBox3.Controls.Add(Me.txt_2Shift4B)
        Me.GroupBox3.Controls.Add(Me.txt_2Holiday2B)
        Me.GroupBox3.Controls.Add(Me.txt_2Shift2B)
        Me.GroupBox3.Controls.Add(Me.txt_2Holiday3B)
        Me.GroupBox3.Controls.Add(Me.txt_2Shift3B)
        Me.GroupBox3.Controls.Add(Me.txt_2Holiday1B)
        Me.GroupBox3.Controls.Add(Me.txt_2Shift1B)
        Me.GroupBox3.Controls.Add(Me.txt_2Holiday4)
        Me.GroupBox3.Controls.Add(Me.txt_2Holiday3)
        Me.GroupBox3.Controls.Add(Me.txt_2Holiday2)
        Me.GroupBox3.Controls.Add(Me.txt_2Holiday1)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txt_2SetHoliday)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txt_2Shift4)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txt_2Shift3)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txt_2Shift2)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txt_2Shift1)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txt_2ObmevikShift)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 136)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'txt_2Holiday4B
        '
        Me.txt_2Holiday4B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_2Holiday4B.ContextMenu = Me.CM2
        Me.txt_2Holiday4B.Location = New System.Drawing.Point(227, 112)
        Me.txt_2Holiday4B.Name = "txt_2Holiday4B"
        Me.txt_2Holiday4B.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Holiday4B.TabIndex = 29
        '
        'txt_2Shift4B
        '
        Me.txt_2Shift4B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_2Shift4B.ContextMenu = Me.CM2
        Me.txt_2Shift4B.Location = New System.Drawing.Point(192, 112)
        Me.txt_2Shift4B.Name = "txt_2Shift4B"
        Me.txt_2Shift4B.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Shift4B.TabIndex = 28
        '
        'txt_2Holiday2B
        '
        Me.txt_2Holiday2B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_2Holiday2B.ContextMenu = Me.CM2
        Me.txt_2Holiday2B.Location = New System.Drawing.Point(106, 112)
        Me.txt_2Holiday2B.Name = "txt_2Holiday2B"
        Me.txt_2Holiday2B.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Holiday2B.TabIndex = 27
        '
        'txt_2Shift2B
        '
        Me.txt_2Shift2B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_2Shift2B.ContextMenu = Me.CM2
        Me.txt_2Shift2B.Location = New System.Drawing.Point(72, 112)
        Me.txt_2Shift2B.Name = "txt_2Shift2B"
        Me.txt_2Shift2B.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Shift2B.TabIndex = 26
        '
        'txt_2Holiday3B
        '
        Me.txt_2Holiday3B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_2Holiday3B.ContextMenu = Me.CM2
        Me.txt_2Holiday3B.Location = New System.Drawing.Point(227, 64)
        Me.txt_2Holiday3B.Name = "txt_2Holiday3B"
        Me.txt_2Holiday3B.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Holiday3B.TabIndex = 25
        '
        'txt_2Shift3B
        '
        Me.txt_2Shift3B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_2Shift3B.ContextMenu = Me.CM2
        Me.txt_2Shift3B.Location = New System.Drawing.Point(192, 64)
        Me.txt_2Shift3B.Name = "txt_2Shift3B"
        Me.txt_2Shift3B.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Shift3B.TabIndex = 24
        '
        'txt_2Holiday1B
        '
        Me.txt_2Holiday1B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_2Holiday1B.ContextMenu = Me.CM2
        Me.txt_2Holiday1B.Location = New System.Drawing.Point(106, 64)
        Me.txt_2Holiday1B.Name = "txt_2Holiday1B"
        Me.txt_2Holiday1B.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Holiday1B.TabIndex = 23
        '
        'txt_2Shift1B
        '
        Me.txt_2Shift1B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_2Shift1B.ContextMenu = Me.CM2
        Me.txt_2Shift1B.Location = New System.Drawing.Point(72, 64)
        Me.txt_2Shift1B.Name = "txt_2Shift1B"
        Me.txt_2Shift1B.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Shift1B.TabIndex = 22
        '
        'txt_2Holiday4
        '
        Me.txt_2Holiday4.BackColor = System.Drawing.Color.PapayaWhip
        Me.txt_2Holiday4.ContextMenu = Me.CM2
        Me.txt_2Holiday4.Location = New System.Drawing.Point(227, 88)
        Me.txt_2Holiday4.Name = "txt_2Holiday4"
        Me.txt_2Holiday4.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Holiday4.TabIndex = 21
        '
        'txt_2Holiday3
        '
        Me.txt_2Holiday3.BackColor = System.Drawing.Color.PapayaWhip
        Me.txt_2Holiday3.ContextMenu = Me.CM2
        Me.txt_2Holiday3.Location = New System.Drawing.Point(227, 40)
        Me.txt_2Holiday3.Name = "txt_2Holiday3"
        Me.txt_2Holiday3.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Holiday3.TabIndex = 20
        '
        'txt_2Holiday2
        '
        Me.txt_2Holiday2.BackColor = System.Drawing.Color.PapayaWhip
        Me.txt_2Holiday2.ContextMenu = Me.CM2
        Me.txt_2Holiday2.Location = New System.Drawing.Point(106, 88)
        Me.txt_2Holiday2.Name = "txt_2Holiday2"
        Me.txt_2Holiday2.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Holiday2.TabIndex = 19
        '
        'txt_2Holiday1
        '
        Me.txt_2Holiday1.BackColor = System.Drawing.Color.PapayaWhip
        Me.txt_2Holiday1.ContextMenu = Me.CM2
        Me.txt_2Holiday1.Location = New System.Drawing.Point(106, 40)
        Me.txt_2Holiday1.Name = "txt_2Holiday1"
        Me.txt_2Holiday1.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Holiday1.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(232, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "วัน"
        '
        'txt_2SetHoliday
        '
        Me.txt_2SetHoliday.Location = New System.Drawing.Point(192, 16)
        Me.txt_2SetHoliday.Name = "txt_2SetHoliday"
        Me.txt_2SetHoliday.Size = New System.Drawing.Size(32, 20)
        Me.txt_2SetHoliday.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(144, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 13)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "วันหยุด"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(144, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "กะที่ 4."
        '
        'txt_2Shift4
        '
        Me.txt_2Shift4.ContextMenu = Me.CM2
        Me.txt_2Shift4.Location = New System.Drawing.Point(192, 88)
        Me.txt_2Shift4.Name = "txt_2Shift4"
        Me.txt_2Shift4.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Shift4.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(144, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "กะที่ 3."
        '
        'txt_2Shift3
        '
        Me.txt_2Shift3.ContextMenu = Me.CM2
        Me.txt_2Shift3.Location = New System.Drawing.Point(192, 40)
        Me.txt_2Shift3.Name = "txt_2Shift3"
        Me.txt_2Shift3.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Shift3.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "กะที่ 2."
        '
        'txt_2Shift2
        '
        Me.txt_2Shift2.ContextMenu = Me.CM2
        Me.txt_2Shift2.Location = New System.Drawing.Point(72, 88)
        Me.txt_2Shift2.Name = "txt_2Shift2"
        Me.txt_2Shift2.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Shift2.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "กะที่ 1."
        '
        'txt_2Shift1
        '
        Me.txt_2Shift1.ContextMenu = Me.CM2
        Me.txt_2Shift1.Location = New System.Drawing.Point(72, 40)
        Me.txt_2Shift1.Name = "txt_2Shift1"
        Me.txt_2Shift1.Size = New System.Drawing.Size(32, 20)
        Me.txt_2Shift1.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(112, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "วัน"
        '
        'txt_2ObmevikShift
        '
        Me.txt_2ObmevikShift.Location = New System.Drawing.Point(72, 16)
        Me.txt_2ObmevikShift.Name = "txt_2ObmevikShift"
        Me.txt_2ObmevikShift.Size = New System.Drawing.Size(32, 20)
        Me.txt_2ObmevikShift.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "เปลี่ยนกะทุก"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ccm_Obmevik1)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.ccm_Obmevik2)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(295, 62)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "กำหนดเขตข้อมูล"
        '
        'ccm_Obmevik1
        '
        Me.ccm_Obmevik1.BindableValue = New Date(2004, 10, 14, 0, 0, 0, 0)
        Me.ccm_Obmevik1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccm_Obmevik1.DropDownCalendar.Name = ""
        Me.ccm_Obmevik1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccm_Obmevik1.DropDownCalendar.TabIndex = 0
        Me.ccm_Obmevik1.Location = New System.Drawing.Point(56, 24)
        Me.ccm_Obmevik1.Name = "ccm_Obmevik1"
        Me.ccm_Obmevik1.Size = New System.Drawing.Size(112, 20)
        Me.ccm_Obmevik1.TabIndex = 12
        Me.ccm_Obmevik1.Value = New Date(2004, 10, 14, 0, 0, 0, 0)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "เริ่ม"
        '
        'ccm_Obmevik2
        '
        Me.ccm_Obmevik2.BindableValue = New Date(2004, 10, 14, 0, 0, 0, 0)
        Me.ccm_Obmevik2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccm_Obmevik2.DropDownCalendar.Name = ""
        Me.ccm_Obmevik2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccm_Obmevik2.DropDownCalendar.TabIndex = 0
        Me.ccm_Obmevik2.Location = New System.Drawing.Point(175, 24)
        Me.ccm_Obmevik2.Name = "ccm_Obmevik2"
        Me.ccm_Obmevik2.Size = New System.Drawing.Size(112, 20)
        Me.ccm_Obmevik2.TabIndex = 13
        Me.ccm_Obmevik2.Value = New Date(2004, 10, 14, 0, 0, 0, 0)
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(307, 176)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(77, 32)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "ตั้งกะ"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.XpGradientPanel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(396, 217)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ช่วงวันไม่ต่อเนื่อง"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'XpGradientPanel4
        '
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel4.Controls.Add(Me.GroupBox6)
        Me.XpGradientPanel4.Controls.Add(Me.Button3)
        Me.XpGradientPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel4.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel4.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel4.Name = "XpGradientPanel4"
        Me.XpGradientPanel4.Size = New System.Drawing.Size(396, 217)
        Me.XpGradientPanel4.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel4.TabIndex = 21
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.H_24)
        Me.GroupBox5.Controls.Add(Me.H_23)
        Me.GroupBox5.Controls.Add(Me.T_s24)
        Me.GroupBox5.Controls.Add(Me.H_4)
        Me.GroupBox5.Controls.Add(Me.H_3)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.T_s4)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.T_s3)
        Me.GroupBox5.Controls.Add(Me.T_s23)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.H_22)
        Me.GroupBox5.Controls.Add(Me.H_21)
        Me.GroupBox5.Controls.Add(Me.T_s22)
        Me.GroupBox5.Controls.Add(Me.H_2)
        Me.GroupBox5.Controls.Add(Me.H_1)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.T_s2)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.T_s1)
        Me.GroupBox5.Controls.Add(Me.T_s21)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(360, 96)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'H_24
        '
        Me.H_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.H_24.Location = New System.Drawing.Point(320, 56)
        Me.H_24.Name = "H_24"
        Me.H_24.Size = New System.Drawing.Size(32, 20)
        Me.H_24.TabIndex = 36
        '
        'H_23
        '
        Me.H_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.H_23.Location = New System.Drawing.Point(320, 32)
        Me.H_23.Name = "H_23"
        Me.H_23.Size = New System.Drawing.Size(32, 20)
        Me.H_23.TabIndex = 35
        '
        'T_s24
        '
        Me.T_s24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T_s24.Location = New System.Drawing.Point(256, 56)
        Me.T_s24.Name = "T_s24"
        Me.T_s24.Size = New System.Drawing.Size(32, 20)
        Me.T_s24.TabIndex = 34
        '
        'H_4
        '
        Me.H_4.BackColor = System.Drawing.Color.PapayaWhip
        Me.H_4.ContextMenu = Me.CM2
        Me.H_4.Location = New System.Drawing.Point(288, 56)
        Me.H_4.Name = "H_4"
        Me.H_4.Size = New System.Drawing.Size(32, 20)
        Me.H_4.TabIndex = 33
        '
        'H_3
        '
        Me.H_3.BackColor = System.Drawing.Color.PapayaWhip
        Me.H_3.ContextMenu = Me.CM2
        Me.H_3.Location = New System.Drawing.Point(288, 32)
        Me.H_3.Name = "H_3"
        Me.H_3.Size = New System.Drawing.Size(32, 20)
        Me.H_3.TabIndex = 32
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(312, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "วันหยุด"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(184, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "กะที่ 4."
        '
        'T_s4
        '
        Me.T_s4.ContextMenu = Me.CM2
        Me.T_s4.Location = New System.Drawing.Point(224, 56)
        Me.T_s4.Name = "T_s4"
        Me.T_s4.Size = New System.Drawing.Size(32, 20)
        Me.T_s4.TabIndex = 29
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(184, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 13)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "กะที่ 3."
        '
        'T_s3
        '
        Me.T_s3.ContextMenu = Me.CM2
        Me.T_s3.Location = New System.Drawing.Point(224, 32)
        Me.T_s3.Name = "T_s3"
        Me.T_s3.Size = New System.Drawing.Size(32, 20)
        Me.T_s3.TabIndex = 27
        '
        'T_s23
        '
        Me.T_s23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T_s23.Location = New System.Drawing.Point(256, 32)
        Me.T_s23.Name = "T_s23"
        Me.T_s23.Size = New System.Drawing.Size(32, 20)
        Me.T_s23.TabIndex = 26
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(248, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 13)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "วันทำงาน"
        '
        'H_22
        '
        Me.H_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.H_22.Location = New System.Drawing.Point(145, 56)
        Me.H_22.Name = "H_22"
        Me.H_22.Size = New System.Drawing.Size(32, 20)
        Me.H_22.TabIndex = 24
        '
        'H_21
        '
        Me.H_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.H_21.Location = New System.Drawing.Point(145, 32)
        Me.H_21.Name = "H_21"
        Me.H_21.Size = New System.Drawing.Size(32, 20)
        Me.H_21.TabIndex = 23
        '
        'T_s22
        '
        Me.T_s22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T_s22.Location = New System.Drawing.Point(80, 56)
        Me.T_s22.Name = "T_s22"
        Me.T_s22.Size = New System.Drawing.Size(32, 20)
        Me.T_s22.TabIndex = 22
        '
        'H_2
        '
        Me.H_2.BackColor = System.Drawing.Color.PapayaWhip
        Me.H_2.ContextMenu = Me.CM2
        Me.H_2.Location = New System.Drawing.Point(112, 56)
        Me.H_2.Name = "H_2"
        Me.H_2.Size = New System.Drawing.Size(32, 20)
        Me.H_2.TabIndex = 19
        '
        'H_1
        '
        Me.H_1.BackColor = System.Drawing.Color.PapayaWhip
        Me.H_1.ContextMenu = Me.CM2
        Me.H_1.Location = New System.Drawing.Point(112, 32)
        Me.H_1.Name = "H_1"
        Me.H_1.Size = New System.Drawing.Size(32, 20)
        Me.H_1.TabIndex = 18
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(136, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 13)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "วันหยุด"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "กะที่ 2."
        '
        'T_s2
        '
        Me.T_s2.ContextMenu = Me.CM2
        Me.T_s2.Location = New System.Drawing.Point(48, 56)
        Me.T_s2.Name = "T_s2"
        Me.T_s2.Size = New System.Drawing.Size(32, 20)
        Me.T_s2.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 13)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "กะที่ 1."
        '
        'T_s1
        '
        Me.T_s1.ContextMenu = Me.CM2
        Me.T_s1.Location = New System.Drawing.Point(48, 32)
        Me.T_s1.Name = "T_s1"
        Me.T_s1.Size = New System.Drawing.Size(32, 20)
        Me.T_s1.TabIndex = 7
        '
        'T_s21
        '
        Me.T_s21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T_s21.Location = New System.Drawing.Point(80, 32)
        Me.T_s21.Name = "T_s21"
        Me.T_s21.Size = New System.Drawing.Size(32, 20)
        Me.T_s21.TabIndex = 2
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(72, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "วันทำงาน"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.cmb_Ess1)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.cmb_Ess2)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(295, 62)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "กำหนดเขตข้อมูล"
        '
        'cmb_Ess1
        '
        Me.cmb_Ess1.BindableValue = New Date(2004, 10, 14, 0, 0, 0, 0)
        Me.cmb_Ess1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.cmb_Ess1.DropDownCalendar.Name = ""
        Me.cmb_Ess1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.cmb_Ess1.DropDownCalendar.TabIndex = 0
        Me.cmb_Ess1.Location = New System.Drawing.Point(56, 24)
        Me.cmb_Ess1.Name = "cmb_Ess1"
        Me.cmb_Ess1.Size = New System.Drawing.Size(112, 20)
        Me.cmb_Ess1.TabIndex = 12
        Me.cmb_Ess1.Value = New Date(2004, 10, 14, 0, 0, 0, 0)
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(16, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(25, 13)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "เริ่ม"
        '
        'cmb_Ess2
        '
        Me.cmb_Ess2.BindableValue = New Date(2004, 10, 14, 0, 0, 0, 0)
        Me.cmb_Ess2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.cmb_Ess2.DropDownCalendar.Name = ""
        Me.cmb_Ess2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.cmb_Ess2.DropDownCalendar.TabIndex = 0
        Me.cmb_Ess2.Location = New System.Drawing.Point(175, 24)
        Me.cmb_Ess2.Name = "cmb_Ess2"
        Me.cmb_Ess2.Size = New System.Drawing.Size(112, 20)
        Me.cmb_Ess2.TabIndex = 13
        Me.cmb_Ess2.Value = New Date(2004, 10, 14, 0, 0, 0, 0)
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(307, 176)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(77, 32)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "ตั้งกะ"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.TabControl1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(418, 256)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.XpGradientPanel5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(396, 217)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "กะงานวน วันหยุดประจำ"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'XpGradientPanel5
        '
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox7)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox8)
        Me.XpGradientPanel5.Controls.Add(Me.Button4)
        Me.XpGradientPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel5.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel5.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel5.Name = "XpGradientPanel5"
        Me.XpGradientPanel5.Size = New System.Drawing.Size(390, 211)
        Me.XpGradientPanel5.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel5.TabIndex = 19
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.Label40)
        Me.GroupBox7.Controls.Add(Me.loopSH4)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.loopSH3)
        Me.GroupBox7.Controls.Add(Me.Label39)
        Me.GroupBox7.Controls.Add(Me.loopSH2)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.Label36)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.LoopCount)
        Me.GroupBox7.Controls.Add(Me.loopSH1)
        Me.GroupBox7.Controls.Add(Me.ckholiday7)
        Me.GroupBox7.Controls.Add(Me.ckholiday6)
        Me.GroupBox7.Controls.Add(Me.ckholiday5)
        Me.GroupBox7.Controls.Add(Me.ckholiday4)
        Me.GroupBox7.Controls.Add(Me.ckholiday3)
        Me.GroupBox7.Controls.Add(Me.ckholiday2)
        Me.GroupBox7.Controls.Add(Me.ckholiday1)
        Me.GroupBox7.Controls.Add(Me.Label27)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(376, 130)
        Me.GroupBox7.TabIndex = 15
        Me.GroupBox7.TabStop = False
        '
        'LoopCount
        '
        Me.LoopCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LoopCount.ContextMenu = Me.CM2
        Me.LoopCount.Location = New System.Drawing.Point(111, 57)
        Me.LoopCount.Name = "LoopCount"
        Me.LoopCount.Size = New System.Drawing.Size(32, 20)
        Me.LoopCount.TabIndex = 25
        '
        'loopSH1
        '
        Me.loopSH1.ContextMenu = Me.CM2
        Me.loopSH1.Location = New System.Drawing.Point(108, 102)
        Me.loopSH1.Name = "loopSH1"
        Me.loopSH1.Size = New System.Drawing.Size(32, 20)
        Me.loopSH1.TabIndex = 22
        '
        'ckholiday7
        '
        Me.ckholiday7.Location = New System.Drawing.Point(329, 32)
        Me.ckholiday7.Name = "ckholiday7"
        Me.ckholiday7.Size = New System.Drawing.Size(20, 24)
        Me.ckholiday7.TabIndex = 21
        '
        'ckholiday6
        '
        Me.ckholiday6.Location = New System.Drawing.Point(289, 32)
        Me.ckholiday6.Name = "ckholiday6"
        Me.ckholiday6.Size = New System.Drawing.Size(32, 24)
        Me.ckholiday6.TabIndex = 20
        '
        'ckholiday5
        '
        Me.ckholiday5.Location = New System.Drawing.Point(250, 32)
        Me.ckholiday5.Name = "ckholiday5"
        Me.ckholiday5.Size = New System.Drawing.Size(32, 24)
        Me.ckholiday5.TabIndex = 19
        '
        'ckholiday4
        '
        Me.ckholiday4.Location = New System.Drawing.Point(212, 32)
        Me.ckholiday4.Name = "ckholiday4"
        Me.ckholiday4.Size = New System.Drawing.Size(32, 24)
        Me.ckholiday4.TabIndex = 18
        '
        'ckholiday3
        '
        Me.ckholiday3.Location = New System.Drawing.Point(174, 32)
        Me.ckholiday3.Name = "ckholiday3"
        Me.ckholiday3.Size = New System.Drawing.Size(32, 24)
        Me.ckholiday3.TabIndex = 17
        '
        'ckholiday2
        '
        Me.ckholiday2.Location = New System.Drawing.Point(136, 32)
        Me.ckholiday2.Name = "ckholiday2"
        Me.ckholiday2.Size = New System.Drawing.Size(32, 24)
        Me.ckholiday2.TabIndex = 16
        '
        'ckholiday1
        '
        Me.ckholiday1.Location = New System.Drawing.Point(100, 32)
        Me.ckholiday1.Name = "ckholiday1"
        Me.ckholiday1.Size = New System.Drawing.Size(32, 24)
        Me.ckholiday1.TabIndex = 15
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(219, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "พุธ"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(335, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "เสาร์"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(138, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 13)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "จันทร์"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(298, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(28, 13)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "ศุกร์"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(178, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(36, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "อังคาร"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(94, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(39, 13)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "อาทิตย์"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(249, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 13)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "พฤหัสบดี"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.ccm_Loop1)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.ccm_Loop2)
        Me.GroupBox8.Location = New System.Drawing.Point(5, 141)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(295, 62)
        Me.GroupBox8.TabIndex = 16
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "กำหนดเขตข้อมูล"
        '
        'ccm_Loop1
        '
        Me.ccm_Loop1.BindableValue = New Date(2004, 10, 14, 0, 0, 0, 0)
        Me.ccm_Loop1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccm_Loop1.DropDownCalendar.Name = ""
        Me.ccm_Loop1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccm_Loop1.DropDownCalendar.TabIndex = 0
        Me.ccm_Loop1.Location = New System.Drawing.Point(56, 24)
        Me.ccm_Loop1.Name = "ccm_Loop1"
        Me.ccm_Loop1.Size = New System.Drawing.Size(112, 20)
        Me.ccm_Loop1.TabIndex = 12
        Me.ccm_Loop1.Value = New Date(2004, 10, 14, 0, 0, 0, 0)
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(16, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(25, 13)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "เริ่ม"
        '
        'ccm_Loop2
        '
        Me.ccm_Loop2.BindableValue = New Date(2004, 10, 14, 0, 0, 0, 0)
        Me.ccm_Loop2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccm_Loop2.DropDownCalendar.Name = ""
        Me.ccm_Loop2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccm_Loop2.DropDownCalendar.TabIndex = 0
        Me.ccm_Loop2.Location = New System.Drawing.Point(175, 24)
        Me.ccm_Loop2.Name = "ccm_Loop2"
        Me.ccm_Loop2.Size = New System.Drawing.Size(112, 20)
        Me.ccm_Loop2.TabIndex = 13
        Me.ccm_Loop2.Value = New Date(2004, 10, 14, 0, 0, 0, 0)
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(304, 173)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(77, 32)
        Me.Button4.TabIndex = 17
        Me.Button4.Text = "ตั้งกะ"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(5, 32)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(71, 13)
        Me.Label35.TabIndex = 32
        Me.Label35.Text = "วันหยุดประจำ"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(106, 83)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(35, 13)
        Me.Label36.TabIndex = 33
        Me.Label36.Text = "กะที่ 1"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 64)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(99, 13)
        Me.Label37.TabIndex = 34
        Me.Label37.Text = "จำนวนวันเปลี่ยนกะ"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(152, 83)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 13)
        Me.Label39.TabIndex = 37
        Me.Label39.Text = "กะที่ 2"
        '
        'loopSH2
        '
        Me.loopSH2.ContextMenu = Me.CM2
        Me.loopSH2.Location = New System.Drawing.Point(155, 102)
        Me.loopSH2.Name = "loopSH2"
        Me.loopSH2.Size = New System.Drawing.Size(32, 20)
        Me.loopSH2.TabIndex = 35
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(203, 83)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 13)
        Me.Label38.TabIndex = 39
        Me.Label38.Text = "กะที่ 3"
        '
        'loopSH3
        '
        Me.loopSH3.ContextMenu = Me.CM2
        Me.loopSH3.Location = New System.Drawing.Point(206, 102)
        Me.loopSH3.Name = "loopSH3"
        Me.loopSH3.Size = New System.Drawing.Size(32, 20)
        Me.loopSH3.TabIndex = 38
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(250, 83)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(35, 13)
        Me.Label40.TabIndex = 41
        Me.Label40.Text = "กะที่ 4"
        '
        'loopSH4
        '
        Me.loopSH4.ContextMenu = Me.CM2
        Me.loopSH4.Location = New System.Drawing.Point(253, 102)
        Me.loopSH4.Name = "loopSH4"
        Me.loopSH4.Size = New System.Drawing.Size(32, 20)
        Me.loopSH4.TabIndex = 40
        '
        'frmshiftAssist
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(418, 256)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmshiftAssist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตัวช่วยตั้งกะงาน"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.XpGradientPanel4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.XpGradientPanel5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
