<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObnedor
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

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCutLate8_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate7_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate6_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate5_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate4_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate3_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate2_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate1_P3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate8_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate7_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate6_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate5_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate4_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate3_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate2_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate1_P2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate8_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate7_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate6_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate5_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate4_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate3_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate2_P1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCutLate1_P1 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents gexStatus As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.gexStatus = New Janus.Windows.GridEX.GridEX
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtCutLate8_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate7_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate6_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate5_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate4_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate3_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate2_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate1_P3 = New System.Windows.Forms.TextBox
        Me.txtCutLate8_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate7_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate6_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate5_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate4_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate3_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate2_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate1_P2 = New System.Windows.Forms.TextBox
        Me.txtCutLate8_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate7_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate6_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate5_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate4_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate3_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate2_P1 = New System.Windows.Forms.TextBox
        Me.txtCutLate1_P1 = New System.Windows.Forms.TextBox
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.gexStatus)
        Me.XpGradientPanel1.Controls.Add(Me.RadioButton3)
        Me.XpGradientPanel1.Controls.Add(Me.RadioButton2)
        Me.XpGradientPanel1.Controls.Add(Me.RadioButton1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.PeachPuff
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(450, 344)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 452
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(263, 286)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(160, 32)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "ออก"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(263, 246)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 32)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "เพิ่ม"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(351, 246)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 32)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "ลบ"
        '
        'gexStatus
        '
        Me.gexStatus.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexStatus.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexStatus.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexStatus.EmptyRows = True
        Me.gexStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gexStatus.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexStatus.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexStatus.GroupByBoxVisible = False
        Me.gexStatus.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.gexStatus.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Shift""><Caption>กะงานที่จ่ายเบี้ยเลี้ยง</Caption><DataMember>Shift</DataMember><Key>Shift</Key><Position>0</Position><Width>147</Width></Column0><Column1 ID=""IDCompany""><DataMember>IDCompany</DataMember><Key>IDCompany</Key><Position>1</Position><Visible>False</Visible></Column1></Columns><GroupCondition ID="""" /></RootTable></GridEXLayoutData>"
        Me.gexStatus.Location = New System.Drawing.Point(263, 19)
        Me.gexStatus.Name = "gexStatus"
        Me.gexStatus.RecordNavigator = True
        Me.gexStatus.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.Size = New System.Drawing.Size(160, 219)
        Me.gexStatus.TabIndex = 9
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton3.Location = New System.Drawing.Point(23, 294)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(128, 24)
        Me.RadioButton3.TabIndex = 8
        Me.RadioButton3.Text = "เลือกช่อง พิเศษ 3"
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Location = New System.Drawing.Point(23, 270)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(128, 24)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.Text = "เลือกช่อง พิเศษ 2"
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(23, 246)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(128, 24)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "เลือกช่อง พิเศษ 1"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.txtCutLate8_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate7_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate6_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate5_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate4_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate3_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate2_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate1_P3)
        Me.GroupBox5.Controls.Add(Me.txtCutLate8_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate7_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate6_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate5_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate4_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate3_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate2_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate1_P2)
        Me.GroupBox5.Controls.Add(Me.txtCutLate8_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate7_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate6_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate5_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate4_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate3_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate2_P1)
        Me.GroupBox5.Controls.Add(Me.txtCutLate1_P1)
        Me.GroupBox5.Location = New System.Drawing.Point(23, 14)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(232, 224)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "การปัดเศษเวลาชั่วโมงการทำงานเพื่อคิดเบี้ยเลี้ยง"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label42.Location = New System.Drawing.Point(96, 192)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(13, 18)
        Me.Label42.TabIndex = 116
        Me.Label42.Text = "="
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label43.Location = New System.Drawing.Point(96, 168)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(13, 18)
        Me.Label43.TabIndex = 115
        Me.Label43.Text = "="
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label44.Location = New System.Drawing.Point(96, 144)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(13, 18)
        Me.Label44.TabIndex = 114
        Me.Label44.Text = "="
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label45.Location = New System.Drawing.Point(96, 120)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(13, 18)
        Me.Label45.TabIndex = 113
        Me.Label45.Text = "="
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label46.Location = New System.Drawing.Point(96, 96)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(13, 18)
        Me.Label46.TabIndex = 112
        Me.Label46.Text = "="
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label47.Location = New System.Drawing.Point(96, 72)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(13, 18)
        Me.Label47.TabIndex = 111
        Me.Label47.Text = "="
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label48.Location = New System.Drawing.Point(96, 48)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(13, 18)
        Me.Label48.TabIndex = 110
        Me.Label48.Text = "="
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label49.Location = New System.Drawing.Point(96, 24)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(13, 18)
        Me.Label49.TabIndex = 109
        Me.Label49.Text = "="
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(160, 192)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 16)
        Me.Label26.TabIndex = 108
        Me.Label26.Text = "นาที"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(160, 168)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 16)
        Me.Label27.TabIndex = 107
        Me.Label27.Text = "นาที"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(160, 144)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 16)
        Me.Label28.TabIndex = 106
        Me.Label28.Text = "นาที"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(160, 120)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(22, 16)
        Me.Label29.TabIndex = 105
        Me.Label29.Text = "นาที"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(160, 96)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(22, 16)
        Me.Label30.TabIndex = 104
        Me.Label30.Text = "นาที"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(160, 72)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(22, 16)
        Me.Label31.TabIndex = 103
        Me.Label31.Text = "นาที"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(160, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(22, 16)
        Me.Label32.TabIndex = 102
        Me.Label32.Text = "นาที"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(160, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(22, 16)
        Me.Label33.TabIndex = 101
        Me.Label33.Text = "นาที"
        '
        'txtCutLate8_P3
        '
        Me.txtCutLate8_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate8_P3.Location = New System.Drawing.Point(120, 192)
        Me.txtCutLate8_P3.Name = "txtCutLate8_P3"
        Me.txtCutLate8_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate8_P3.TabIndex = 26
        Me.txtCutLate8_P3.Text = "0"
        '
        'txtCutLate7_P3
        '
        Me.txtCutLate7_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate7_P3.Location = New System.Drawing.Point(120, 168)
        Me.txtCutLate7_P3.Name = "txtCutLate7_P3"
        Me.txtCutLate7_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate7_P3.TabIndex = 23
        Me.txtCutLate7_P3.Text = "0"
        '
        'txtCutLate6_P3
        '
        Me.txtCutLate6_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate6_P3.Location = New System.Drawing.Point(120, 144)
        Me.txtCutLate6_P3.Name = "txtCutLate6_P3"
        Me.txtCutLate6_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate6_P3.TabIndex = 20
        Me.txtCutLate6_P3.Text = "0"
        '
        'txtCutLate5_P3
        '
        Me.txtCutLate5_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate5_P3.Location = New System.Drawing.Point(120, 120)
        Me.txtCutLate5_P3.Name = "txtCutLate5_P3"
        Me.txtCutLate5_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate5_P3.TabIndex = 17
        Me.txtCutLate5_P3.Text = "0"
        '
        'txtCutLate4_P3
        '
        Me.txtCutLate4_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate4_P3.Location = New System.Drawing.Point(120, 96)
        Me.txtCutLate4_P3.Name = "txtCutLate4_P3"
        Me.txtCutLate4_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate4_P3.TabIndex = 14
        Me.txtCutLate4_P3.Text = "0"
        '
        'txtCutLate3_P3
        '
        Me.txtCutLate3_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate3_P3.Location = New System.Drawing.Point(120, 72)
        Me.txtCutLate3_P3.Name = "txtCutLate3_P3"
        Me.txtCutLate3_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate3_P3.TabIndex = 11
        Me.txtCutLate3_P3.Text = "0"
        '
        'txtCutLate2_P3
        '
        Me.txtCutLate2_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate2_P3.Location = New System.Drawing.Point(120, 48)
        Me.txtCutLate2_P3.Name = "txtCutLate2_P3"
        Me.txtCutLate2_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate2_P3.TabIndex = 8
        Me.txtCutLate2_P3.Text = "0"
        '
        'txtCutLate1_P3
        '
        Me.txtCutLate1_P3.BackColor = System.Drawing.Color.White
        Me.txtCutLate1_P3.Location = New System.Drawing.Point(120, 24)
        Me.txtCutLate1_P3.Name = "txtCutLate1_P3"
        Me.txtCutLate1_P3.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate1_P3.TabIndex = 5
        Me.txtCutLate1_P3.Text = "0"
        '
        'txtCutLate8_P2
        '
        Me.txtCutLate8_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate8_P2.Location = New System.Drawing.Point(56, 192)
        Me.txtCutLate8_P2.Name = "txtCutLate8_P2"
        Me.txtCutLate8_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate8_P2.TabIndex = 25
        Me.txtCutLate8_P2.Text = "0"
        '
        'txtCutLate7_P2
        '
        Me.txtCutLate7_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate7_P2.Location = New System.Drawing.Point(56, 168)
        Me.txtCutLate7_P2.Name = "txtCutLate7_P2"
        Me.txtCutLate7_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate7_P2.TabIndex = 22
        Me.txtCutLate7_P2.Text = "0"
        '
        'txtCutLate6_P2
        '
        Me.txtCutLate6_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate6_P2.Location = New System.Drawing.Point(56, 144)
        Me.txtCutLate6_P2.Name = "txtCutLate6_P2"
        Me.txtCutLate6_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate6_P2.TabIndex = 19
        Me.txtCutLate6_P2.Text = "0"
        '
        'txtCutLate5_P2
        '
        Me.txtCutLate5_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate5_P2.Location = New System.Drawing.Point(56, 120)
        Me.txtCutLate5_P2.Name = "txtCutLate5_P2"
        Me.txtCutLate5_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate5_P2.TabIndex = 16
        Me.txtCutLate5_P2.Text = "0"
        '
        'txtCutLate4_P2
        '
        Me.txtCutLate4_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate4_P2.Location = New System.Drawing.Point(56, 96)
        Me.txtCutLate4_P2.Name = "txtCutLate4_P2"
        Me.txtCutLate4_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate4_P2.TabIndex = 13
        Me.txtCutLate4_P2.Text = "0"
        '
        'txtCutLate3_P2
        '
        Me.txtCutLate3_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate3_P2.Location = New System.Drawing.Point(56, 72)
        Me.txtCutLate3_P2.Name = "txtCutLate3_P2"
        Me.txtCutLate3_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate3_P2.TabIndex = 10
        Me.txtCutLate3_P2.Text = "0"
        '
        'txtCutLate2_P2
        '
        Me.txtCutLate2_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate2_P2.Location = New System.Drawing.Point(56, 48)
        Me.txtCutLate2_P2.Name = "txtCutLate2_P2"
        Me.txtCutLate2_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate2_P2.TabIndex = 7
        Me.txtCutLate2_P2.Text = "0"
        '
        'txtCutLate1_P2
        '
        Me.txtCutLate1_P2.BackColor = System.Drawing.Color.White
        Me.txtCutLate1_P2.Location = New System.Drawing.Point(56, 24)
        Me.txtCutLate1_P2.Name = "txtCutLate1_P2"
        Me.txtCutLate1_P2.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate1_P2.TabIndex = 4
        Me.txtCutLate1_P2.Text = "0"
        '
        'txtCutLate8_P1
        '
        Me.txtCutLate8_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate8_P1.Location = New System.Drawing.Point(16, 192)
        Me.txtCutLate8_P1.Name = "txtCutLate8_P1"
        Me.txtCutLate8_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate8_P1.TabIndex = 24
        Me.txtCutLate8_P1.Text = "0"
        '
        'txtCutLate7_P1
        '
        Me.txtCutLate7_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate7_P1.Location = New System.Drawing.Point(16, 168)
        Me.txtCutLate7_P1.Name = "txtCutLate7_P1"
        Me.txtCutLate7_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate7_P1.TabIndex = 21
        Me.txtCutLate7_P1.Text = "0"
        '
        'txtCutLate6_P1
        '
        Me.txtCutLate6_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate6_P1.Location = New System.Drawing.Point(16, 144)
        Me.txtCutLate6_P1.Name = "txtCutLate6_P1"
        Me.txtCutLate6_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate6_P1.TabIndex = 18
        Me.txtCutLate6_P1.Text = "0"
        '
        'txtCutLate5_P1
        '
        Me.txtCutLate5_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate5_P1.Location = New System.Drawing.Point(16, 120)
        Me.txtCutLate5_P1.Name = "txtCutLate5_P1"
        Me.txtCutLate5_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate5_P1.TabIndex = 15
        Me.txtCutLate5_P1.Text = "0"
        '
        'txtCutLate4_P1
        '
        Me.txtCutLate4_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate4_P1.Location = New System.Drawing.Point(16, 96)
        Me.txtCutLate4_P1.Name = "txtCutLate4_P1"
        Me.txtCutLate4_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate4_P1.TabIndex = 12
        Me.txtCutLate4_P1.Text = "0"
        '
        'txtCutLate3_P1
        '
        Me.txtCutLate3_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate3_P1.Location = New System.Drawing.Point(16, 72)
        Me.txtCutLate3_P1.Name = "txtCutLate3_P1"
        Me.txtCutLate3_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate3_P1.TabIndex = 9
        Me.txtCutLate3_P1.Text = "0"
        '
        'txtCutLate2_P1
        '
        Me.txtCutLate2_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate2_P1.Location = New System.Drawing.Point(16, 48)
        Me.txtCutLate2_P1.Name = "txtCutLate2_P1"
        Me.txtCutLate2_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate2_P1.TabIndex = 6
        Me.txtCutLate2_P1.Text = "0"
        '
        'txtCutLate1_P1
        '
        Me.txtCutLate1_P1.BackColor = System.Drawing.Color.White
        Me.txtCutLate1_P1.Location = New System.Drawing.Point(16, 24)
        Me.txtCutLate1_P1.Name = "txtCutLate1_P1"
        Me.txtCutLate1_P1.Size = New System.Drawing.Size(32, 20)
        Me.txtCutLate1_P1.TabIndex = 3
        Me.txtCutLate1_P1.Text = "0"
        '
        'frmObnedor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(450, 344)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmObnedor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าเงินเบี้ยเลี้ยง"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
