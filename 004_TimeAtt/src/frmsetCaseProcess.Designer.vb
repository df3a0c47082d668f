<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsetCaseProcess
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
		End If
        MyBase.Dispose(disposing)
	End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mccTypeProcessOpenspace As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccTypeProcessCyber As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccTypeProcessTigerE As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsetCaseProcess))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.mccTypeProcessOpenspace = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccTypeProcessCyber = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mccTypeProcessTigerE = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button3 = New System.Windows.Forms.Button
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox21)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox20)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox19)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox18)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox17)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox16)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox15)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox14)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox13)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox12)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox11)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox10)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox9)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox8)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox7)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox2)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox6)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox5)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox4)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox3)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox2)
        Me.XpGradientPanel1.Controls.Add(Me.CheckBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightCoral
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1244, 419)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.mccTypeProcessOpenspace)
        Me.GroupBox1.Controls.Add(Me.mccTypeProcessCyber)
        Me.GroupBox1.Controls.Add(Me.mccTypeProcessTigerE)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Location = New System.Drawing.Point(871, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(361, 160)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "รูปแบบประมวลผล"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Openspace"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Cyber"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Tiger E"
        '
        'mccTypeProcessOpenspace
        '
        Me.mccTypeProcessOpenspace.BackColor = System.Drawing.Color.White
        Me.mccTypeProcessOpenspace.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccTypeProcessOpenspace.DesignTimeLayout = GridEXLayout1
        Me.mccTypeProcessOpenspace.DisplayMember = "P_Name"
        Me.mccTypeProcessOpenspace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccTypeProcessOpenspace.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccTypeProcessOpenspace.Location = New System.Drawing.Point(74, 71)
        Me.mccTypeProcessOpenspace.Name = "mccTypeProcessOpenspace"
        Me.mccTypeProcessOpenspace.Size = New System.Drawing.Size(281, 20)
        Me.mccTypeProcessOpenspace.TabIndex = 26
        Me.mccTypeProcessOpenspace.ValueMember = "ID"
        '
        'mccTypeProcessCyber
        '
        Me.mccTypeProcessCyber.BackColor = System.Drawing.Color.White
        Me.mccTypeProcessCyber.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mccTypeProcessCyber.DesignTimeLayout = GridEXLayout2
        Me.mccTypeProcessCyber.DisplayMember = "P_Name"
        Me.mccTypeProcessCyber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccTypeProcessCyber.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccTypeProcessCyber.Location = New System.Drawing.Point(74, 45)
        Me.mccTypeProcessCyber.Name = "mccTypeProcessCyber"
        Me.mccTypeProcessCyber.Size = New System.Drawing.Size(281, 20)
        Me.mccTypeProcessCyber.TabIndex = 25
        Me.mccTypeProcessCyber.ValueMember = "ID"
        '
        'mccTypeProcessTigerE
        '
        Me.mccTypeProcessTigerE.BackColor = System.Drawing.Color.White
        Me.mccTypeProcessTigerE.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mccTypeProcessTigerE.DesignTimeLayout = GridEXLayout3
        Me.mccTypeProcessTigerE.DisplayMember = "P_Name"
        Me.mccTypeProcessTigerE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccTypeProcessTigerE.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccTypeProcessTigerE.Location = New System.Drawing.Point(74, 19)
        Me.mccTypeProcessTigerE.Name = "mccTypeProcessTigerE"
        Me.mccTypeProcessTigerE.Size = New System.Drawing.Size(281, 20)
        Me.mccTypeProcessTigerE.TabIndex = 24
        Me.mccTypeProcessTigerE.ValueMember = "ID"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(227, 102)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(128, 40)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "บันทึก"
        '
        'CheckBox21
        '
        Me.CheckBox21.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox21.ForeColor = System.Drawing.Color.Blue
        Me.CheckBox21.Location = New System.Drawing.Point(630, 122)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(246, 32)
        Me.CheckBox21.TabIndex = 25
        Me.CheckBox21.Text = "เปิดการลาสะสมวันหยุด (กรณีไม่ใช่ชุดโรงแรม)"
        Me.CheckBox21.UseVisualStyleBackColor = False
        '
        'CheckBox20
        '
        Me.CheckBox20.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox20.ForeColor = System.Drawing.Color.Red
        Me.CheckBox20.Location = New System.Drawing.Point(630, 84)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(208, 32)
        Me.CheckBox20.TabIndex = 24
        Me.CheckBox20.Text = "เปิดการใช้งาน รูดบัตร 6 ครั้ง"
        Me.CheckBox20.UseVisualStyleBackColor = False
        '
        'CheckBox19
        '
        Me.CheckBox19.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox19.ForeColor = System.Drawing.Color.DarkBlue
        Me.CheckBox19.Location = New System.Drawing.Point(630, 46)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(235, 32)
        Me.CheckBox19.TabIndex = 23
        Me.CheckBox19.Text = "การลาลำดับที่ 4 (วันหยุดประจำปี) สะสม (สำหรับของ โรงแรม กรณี ชุด Syrilio)"
        Me.CheckBox19.UseVisualStyleBackColor = False
        '
        'CheckBox18
        '
        Me.CheckBox18.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox18.ForeColor = System.Drawing.Color.Blue
        Me.CheckBox18.Location = New System.Drawing.Point(630, 8)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(235, 32)
        Me.CheckBox18.TabIndex = 22
        Me.CheckBox18.Text = "การหาเวลาเข้าพักออกพัก ใช้เวลา Time-Timeout (แบบเดิม)"
        Me.CheckBox18.UseVisualStyleBackColor = False
        '
        'CheckBox17
        '
        Me.CheckBox17.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox17.ForeColor = System.Drawing.Color.Blue
        Me.CheckBox17.Location = New System.Drawing.Point(416, 263)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(300, 32)
        Me.CheckBox17.TabIndex = 21
        Me.CheckBox17.Text = "Case ปกติ กะ2เป็น + สำหรับคิดโอที"
        Me.CheckBox17.UseVisualStyleBackColor = False
        '
        'CheckBox16
        '
        Me.CheckBox16.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox16.Location = New System.Drawing.Point(166, 0)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(242, 64)
        Me.CheckBox16.TabIndex = 20
        Me.CheckBox16.Text = "เวลาต่อกะชนกันไม่ต้องรูดบัตร (ให้ใช้กับ กรณีที่ไม่ใช่โรงพยาบาลแต่ต้องการให้ทำงา" & _
            "นต่อกะได้)"
        Me.CheckBox16.UseVisualStyleBackColor = False
        '
        'CheckBox15
        '
        Me.CheckBox15.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox15.Location = New System.Drawing.Point(16, 233)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(208, 32)
        Me.CheckBox15.TabIndex = 19
        Me.CheckBox15.Text = "เปิดการใช้เงินเพิ่มเติม 10 รายการ"
        Me.CheckBox15.UseVisualStyleBackColor = False
        '
        'CheckBox14
        '
        Me.CheckBox14.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox14.Location = New System.Drawing.Point(416, 233)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(300, 32)
        Me.CheckBox14.TabIndex = 18
        Me.CheckBox14.Text = "กำหนดวันหยุดงานชั่วคราว (Shutdown)"
        Me.CheckBox14.UseVisualStyleBackColor = False
        '
        'CheckBox13
        '
        Me.CheckBox13.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox13.Location = New System.Drawing.Point(16, 200)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(208, 32)
        Me.CheckBox13.TabIndex = 17
        Me.CheckBox13.Text = "เปิดการลาสะสมวันหยุด"
        Me.CheckBox13.UseVisualStyleBackColor = False
        '
        'CheckBox12
        '
        Me.CheckBox12.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox12.Location = New System.Drawing.Point(416, 200)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(208, 32)
        Me.CheckBox12.TabIndex = 16
        Me.CheckBox12.Text = "เปิดการการใช้การตรวจสอบโอทีก่อนเวลาเกินเวลเริ่มรูด"
        Me.CheckBox12.UseVisualStyleBackColor = False
        '
        'CheckBox11
        '
        Me.CheckBox11.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox11.Location = New System.Drawing.Point(416, 168)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(208, 32)
        Me.CheckBox11.TabIndex = 15
        Me.CheckBox11.Text = "เปิดการการใช้งานนับชั่วโมงตามกะงาน"
        Me.CheckBox11.UseVisualStyleBackColor = False
        '
        'CheckBox10
        '
        Me.CheckBox10.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox10.Enabled = False
        Me.CheckBox10.Location = New System.Drawing.Point(416, 136)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(208, 32)
        Me.CheckBox10.TabIndex = 14
        Me.CheckBox10.Text = "เปิด โรงแรม ค่า Service / ลาแทนโอที "
        Me.CheckBox10.UseVisualStyleBackColor = False
        '
        'CheckBox9
        '
        Me.CheckBox9.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox9.Location = New System.Drawing.Point(416, 72)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(208, 32)
        Me.CheckBox9.TabIndex = 13
        Me.CheckBox9.Text = "เปิด เมนู ตัดพักร้อนอัตโนมัต"
        Me.CheckBox9.UseVisualStyleBackColor = False
        '
        'CheckBox8
        '
        Me.CheckBox8.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox8.Location = New System.Drawing.Point(416, 40)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(208, 32)
        Me.CheckBox8.TabIndex = 12
        Me.CheckBox8.Text = "เปิด เมนู การคิดโอทีอัตโนมัตต่อกะ"
        Me.CheckBox8.UseVisualStyleBackColor = False
        '
        'CheckBox7
        '
        Me.CheckBox7.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox7.Location = New System.Drawing.Point(416, 8)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(160, 32)
        Me.CheckBox7.TabIndex = 11
        Me.CheckBox7.Text = "เปิด เมนู การเลือนการสาย"
        Me.CheckBox7.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(200, 352)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "ค่าที่ได้"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(304, 352)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(88, 20)
        Me.TextBox2.TabIndex = 9
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(448, 344)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(128, 40)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "คำนวน"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(584, 344)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 40)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "บันทึก"
        '
        'CheckBox6
        '
        Me.CheckBox6.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox6.Location = New System.Drawing.Point(16, 168)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(392, 32)
        Me.CheckBox6.TabIndex = 6
        Me.CheckBox6.Text = "เปิด เมนู การเลือกไม่จ่ายโอที บางวัน "
        Me.CheckBox6.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(8, 392)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(712, 20)
        Me.TextBox1.TabIndex = 5
        '
        'CheckBox5
        '
        Me.CheckBox5.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox5.Location = New System.Drawing.Point(16, 136)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(392, 32)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "เปิด ปิดเมนูการทำงาน ของ การทำโอที วันลา ว่าจ่ายไม่ จ่ายโรงแรม "
        Me.CheckBox5.UseVisualStyleBackColor = False
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox4.Location = New System.Drawing.Point(16, 104)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(392, 32)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "เปิดการทำงาน ให้คิดโอทีข้ามวันหลังเที่ยงคืน ในกรณีวันหยุดปกติ และ นักขัตฤ "
        Me.CheckBox4.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Location = New System.Drawing.Point(16, 72)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(392, 32)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "แสดงการใช้งาน โอทีอัตโนมัติ"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Location = New System.Drawing.Point(16, 40)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(392, 32)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "เปิดเมนุ Lock"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(16, 8)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(144, 32)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "เป็น ของโรงพยาบาล"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(71, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "** ไม่ได้ใช้ใส่ 0 **"
        '
        'frmsetCaseProcess
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1244, 419)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmsetCaseProcess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SET UP Process / กำหนดการประมวลผล"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
