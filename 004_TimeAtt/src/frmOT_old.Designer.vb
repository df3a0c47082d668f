<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOT_old
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNNmemo As System.Windows.Forms.TextBox
    Friend WithEvents mkeOT6 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT5 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeOT1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmdoldY As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmdOldM As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtShiftB As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtShiftD As System.Windows.Forms.TextBox
    Friend WithEvents txtSp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSp3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSp4 As System.Windows.Forms.TextBox
    Friend WithEvents Ls1 As System.Windows.Forms.Label
    Friend WithEvents LS2 As System.Windows.Forms.Label
    Friend WithEvents Food_P As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblSp1 As System.Windows.Forms.Label
    Friend WithEvents txtSp1 As System.Windows.Forms.TextBox
    Friend WithEvents T1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents T5 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents T4 As System.Windows.Forms.TextBox
    Friend WithEvents T3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents T7 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents T6 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LS3 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOT_old))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gexTime = New Janus.Windows.GridEX.GridEX()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtSp1 = New System.Windows.Forms.TextBox()
        Me.ccmPeriod = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.cmdOldM = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.CmdoldY = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.txtSp2 = New System.Windows.Forms.TextBox()
        Me.Ls1 = New System.Windows.Forms.Label()
        Me.txtSp3 = New System.Windows.Forms.TextBox()
        Me.LS2 = New System.Windows.Forms.Label()
        Me.lblSp1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtSp4 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LS3 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.T7 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.T6 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.T5 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.T4 = New System.Windows.Forms.TextBox()
        Me.T3 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.T2 = New System.Windows.Forms.TextBox()
        Me.T1 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.Food_P = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNNmemo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtShiftD = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtShiftB = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.mkeOT6 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.mkeOT5 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.mkeOT4 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.mkeOT3 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.mkeOT2 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.mkeOT1 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout1
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.Location = New System.Drawing.Point(6, 184)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.Size = New System.Drawing.Size(1033, 336)
        Me.gexTime.TabIndex = 243
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.lblName)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.MediumSeaGreen
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1051, 530)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.Silver
        Me.XpGradientPanel1.TabIndex = 244
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtSp1)
        Me.GroupBox1.Controls.Add(Me.ccmPeriod)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label69)
        Me.GroupBox1.Controls.Add(Me.Label68)
        Me.GroupBox1.Controls.Add(Me.cmdOldM)
        Me.GroupBox1.Controls.Add(Me.CmdoldY)
        Me.GroupBox1.Controls.Add(Me.txtSp2)
        Me.GroupBox1.Controls.Add(Me.Ls1)
        Me.GroupBox1.Controls.Add(Me.txtSp3)
        Me.GroupBox1.Controls.Add(Me.LS2)
        Me.GroupBox1.Controls.Add(Me.lblSp1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txtSp4)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.LS3)
        Me.GroupBox1.Location = New System.Drawing.Point(542, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(311, 155)
        Me.GroupBox1.TabIndex = 269
        Me.GroupBox1.TabStop = False
        '
        'txtSp1
        '
        Me.txtSp1.Location = New System.Drawing.Point(88, 19)
        Me.txtSp1.Name = "txtSp1"
        Me.txtSp1.Size = New System.Drawing.Size(64, 20)
        Me.txtSp1.TabIndex = 18
        '
        'ccmPeriod
        '
        Me.ccmPeriod.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ccmPeriod.Location = New System.Drawing.Point(202, 68)
        Me.ccmPeriod.Name = "ccmPeriod"
        Me.ccmPeriod.Size = New System.Drawing.Size(88, 21)
        Me.ccmPeriod.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(155, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "งวด"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(155, 20)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(24, 16)
        Me.Label69.TabIndex = 247
        Me.Label69.Text = "ปี"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(155, 44)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(40, 16)
        Me.Label68.TabIndex = 250
        Me.Label68.Text = "เดือน"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOldM
        '
        Me.cmdOldM.BackColor = System.Drawing.SystemColors.Window
        Me.cmdOldM.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.cmdOldM.DesignTimeLayout = GridEXLayout2
        Me.cmdOldM.DisplayMember = "M_Name"
        Me.cmdOldM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdOldM.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.cmdOldM.Location = New System.Drawing.Point(202, 44)
        Me.cmdOldM.Name = "cmdOldM"
        Me.cmdOldM.Size = New System.Drawing.Size(88, 20)
        Me.cmdOldM.TabIndex = 23
        Me.cmdOldM.ValueMember = "ID"
        '
        'CmdoldY
        '
        Me.CmdoldY.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CmdoldY.CustomFormat = "yyyy"
        Me.CmdoldY.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Year
        Me.CmdoldY.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CmdoldY.DropDownCalendar.Name = ""
        Me.CmdoldY.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CmdoldY.DropDownCalendar.TabIndex = 0
        Me.CmdoldY.Location = New System.Drawing.Point(202, 20)
        Me.CmdoldY.Name = "CmdoldY"
        Me.CmdoldY.ShowDropDown = False
        Me.CmdoldY.ShowUpDown = True
        Me.CmdoldY.Size = New System.Drawing.Size(88, 20)
        Me.CmdoldY.TabIndex = 22
        Me.CmdoldY.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'txtSp2
        '
        Me.txtSp2.Location = New System.Drawing.Point(88, 43)
        Me.txtSp2.Name = "txtSp2"
        Me.txtSp2.Size = New System.Drawing.Size(64, 20)
        Me.txtSp2.TabIndex = 19
        '
        'Ls1
        '
        Me.Ls1.AutoSize = True
        Me.Ls1.Location = New System.Drawing.Point(8, 46)
        Me.Ls1.Name = "Ls1"
        Me.Ls1.Size = New System.Drawing.Size(31, 13)
        Me.Ls1.TabIndex = 275
        Me.Ls1.Text = "ค่ากะ"
        Me.Ls1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSp3
        '
        Me.txtSp3.Location = New System.Drawing.Point(88, 67)
        Me.txtSp3.Name = "txtSp3"
        Me.txtSp3.Size = New System.Drawing.Size(64, 20)
        Me.txtSp3.TabIndex = 20
        '
        'LS2
        '
        Me.LS2.AutoSize = True
        Me.LS2.Location = New System.Drawing.Point(8, 70)
        Me.LS2.Name = "LS2"
        Me.LS2.Size = New System.Drawing.Size(31, 13)
        Me.LS2.TabIndex = 277
        Me.LS2.Text = "ค่ากะ"
        Me.LS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSp1
        '
        Me.lblSp1.AutoSize = True
        Me.lblSp1.Location = New System.Drawing.Point(8, 22)
        Me.lblSp1.Name = "lblSp1"
        Me.lblSp1.Size = New System.Drawing.Size(63, 13)
        Me.lblSp1.TabIndex = 283
        Me.lblSp1.Text = "เงินพิเศษ 1"
        Me.lblSp1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(88, 115)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 33)
        Me.Button1.TabIndex = 245
        Me.Button1.Text = "บันทึก"
        '
        'txtSp4
        '
        Me.txtSp4.Location = New System.Drawing.Point(88, 91)
        Me.txtSp4.Name = "txtSp4"
        Me.txtSp4.Size = New System.Drawing.Size(64, 20)
        Me.txtSp4.TabIndex = 21
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(202, 116)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 32)
        Me.Button2.TabIndex = 246
        Me.Button2.Text = "ลบ"
        '
        'LS3
        '
        Me.LS3.AutoSize = True
        Me.LS3.Location = New System.Drawing.Point(8, 94)
        Me.LS3.Name = "LS3"
        Me.LS3.Size = New System.Drawing.Size(31, 13)
        Me.LS3.TabIndex = 279
        Me.LS3.Text = "ค่ากะ"
        Me.LS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Location = New System.Drawing.Point(6, 3)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(448, 20)
        Me.lblName.TabIndex = 268
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.T7)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.T6)
        Me.GroupBox2.Controls.Add(Me.T5)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.T4)
        Me.GroupBox2.Controls.Add(Me.T3)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.T2)
        Me.GroupBox2.Controls.Add(Me.T1)
        Me.GroupBox2.Controls.Add(Me.Food_P)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtNNmemo)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtShiftD)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtShiftB)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.mkeOT6)
        Me.GroupBox2.Controls.Add(Me.mkeOT5)
        Me.GroupBox2.Controls.Add(Me.mkeOT4)
        Me.GroupBox2.Controls.Add(Me.mkeOT3)
        Me.GroupBox2.Controls.Add(Me.mkeOT2)
        Me.GroupBox2.Controls.Add(Me.mkeOT1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(530, 155)
        Me.GroupBox2.TabIndex = 244
        Me.GroupBox2.TabStop = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(393, 111)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 17)
        Me.Label15.TabIndex = 295
        Me.Label15.Text = "ออกก่อน"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label15.Visible = False
        '
        'T7
        '
        Me.T7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T7.Location = New System.Drawing.Point(393, 129)
        Me.T7.Mask = "##:##"
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(48, 20)
        Me.T7.TabIndex = 17
        Me.T7.Text = "  :  "
        Me.T7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.T7.Visible = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(344, 111)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 17)
        Me.Label14.TabIndex = 293
        Me.Label14.Text = "สาย"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label14.Visible = False
        '
        'T6
        '
        Me.T6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T6.Location = New System.Drawing.Point(344, 129)
        Me.T6.Mask = "##:##"
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(48, 20)
        Me.T6.TabIndex = 16
        Me.T6.Text = "  :  "
        Me.T6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.T6.Visible = False
        '
        'T5
        '
        Me.T5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T5.Location = New System.Drawing.Point(438, 88)
        Me.T5.Mask = "##:##"
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(48, 20)
        Me.T5.TabIndex = 14
        Me.T5.Text = "  :  "
        Me.T5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.T5.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(395, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(123, 13)
        Me.Label13.TabIndex = 289
        Me.Label13.Text = "การชดเชย   วัน/ชม:นาที"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label13.Visible = False
        '
        'T4
        '
        Me.T4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T4.Location = New System.Drawing.Point(393, 88)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(43, 20)
        Me.T4.TabIndex = 13
        Me.T4.Visible = False
        '
        'T3
        '
        Me.T3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T3.Location = New System.Drawing.Point(344, 88)
        Me.T3.Mask = "##:##"
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(48, 20)
        Me.T3.TabIndex = 12
        Me.T3.Text = "  :  "
        Me.T3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.T3.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(296, 63)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 13)
        Me.Label11.TabIndex = 286
        Me.Label11.Text = "การลา  วัน/ชม:นาที"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label11.Visible = False
        '
        'T2
        '
        Me.T2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.T2.Location = New System.Drawing.Point(299, 88)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(43, 20)
        Me.T2.TabIndex = 11
        Me.T2.Visible = False
        '
        'T1
        '
        Me.T1.Location = New System.Drawing.Point(242, 88)
        Me.T1.Mask = "##:##"
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(48, 20)
        Me.T1.TabIndex = 10
        Me.T1.Text = "  :  "
        Me.T1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.T1.Visible = False
        '
        'Food_P
        '
        Me.Food_P.Location = New System.Drawing.Point(136, 88)
        Me.Food_P.Name = "Food_P"
        Me.Food_P.Size = New System.Drawing.Size(43, 20)
        Me.Food_P.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(135, 63)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 17)
        Me.Label10.TabIndex = 281
        Me.Label10.Text = "ค่าอาหาร"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtNNmemo
        '
        Me.txtNNmemo.Location = New System.Drawing.Point(24, 129)
        Me.txtNNmemo.Name = "txtNNmemo"
        Me.txtNNmemo.Size = New System.Drawing.Size(311, 20)
        Me.txtNNmemo.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(194, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 273
        Me.Label9.Text = "จำนวนวัน/ชม:นาที"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtShiftD
        '
        Me.txtShiftD.Location = New System.Drawing.Point(197, 88)
        Me.txtShiftD.Name = "txtShiftD"
        Me.txtShiftD.Size = New System.Drawing.Size(43, 20)
        Me.txtShiftD.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(77, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 17)
        Me.Label6.TabIndex = 271
        Me.Label6.Text = "ค่ากะ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtShiftB
        '
        Me.txtShiftB.Location = New System.Drawing.Point(80, 88)
        Me.txtShiftB.Name = "txtShiftB"
        Me.txtShiftB.Size = New System.Drawing.Size(43, 20)
        Me.txtShiftB.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(21, 111)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 25)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "หมายเหตุ"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mkeOT6
        '
        Me.mkeOT6.Location = New System.Drawing.Point(24, 88)
        Me.mkeOT6.Mask = "##:##"
        Me.mkeOT6.Name = "mkeOT6"
        Me.mkeOT6.Size = New System.Drawing.Size(40, 20)
        Me.mkeOT6.TabIndex = 6
        Me.mkeOT6.Text = "  :  "
        Me.mkeOT6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT5
        '
        Me.mkeOT5.Location = New System.Drawing.Point(248, 40)
        Me.mkeOT5.Mask = "###:##"
        Me.mkeOT5.Name = "mkeOT5"
        Me.mkeOT5.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT5.TabIndex = 5
        Me.mkeOT5.Text = "   :  "
        Me.mkeOT5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT4
        '
        Me.mkeOT4.Location = New System.Drawing.Point(192, 40)
        Me.mkeOT4.Mask = "###:##"
        Me.mkeOT4.Name = "mkeOT4"
        Me.mkeOT4.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT4.TabIndex = 4
        Me.mkeOT4.Text = "   :  "
        Me.mkeOT4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT3
        '
        Me.mkeOT3.Location = New System.Drawing.Point(136, 40)
        Me.mkeOT3.Mask = "###:##"
        Me.mkeOT3.Name = "mkeOT3"
        Me.mkeOT3.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT3.TabIndex = 3
        Me.mkeOT3.Text = "   :  "
        Me.mkeOT3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT2
        '
        Me.mkeOT2.Location = New System.Drawing.Point(80, 40)
        Me.mkeOT2.Mask = "###:##"
        Me.mkeOT2.Name = "mkeOT2"
        Me.mkeOT2.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT2.TabIndex = 2
        Me.mkeOT2.Text = "   :  "
        Me.mkeOT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeOT1
        '
        Me.mkeOT1.Location = New System.Drawing.Point(24, 40)
        Me.mkeOT1.Mask = "###:##"
        Me.mkeOT1.Name = "mkeOT1"
        Me.mkeOT1.Size = New System.Drawing.Size(48, 20)
        Me.mkeOT1.TabIndex = 1
        Me.mkeOT1.Text = "   :  "
        Me.mkeOT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 17)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "โอที 6"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(256, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "โอที 5"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "โอที 4"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(144, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "โอที 3"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(80, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "โอที 2"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "โอที 1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmOT_old
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1051, 530)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmOT_old"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  "
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
