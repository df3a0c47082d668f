<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProfitSharing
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

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProfitSharing))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.BtnShow = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grd_Detail = New Janus.Windows.GridEX.GridEX()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.G3 = New System.Windows.Forms.GroupBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.G4 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar()
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait()
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CP3 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CP2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.CP1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.grdProfit_Sharing = New Janus.Windows.GridEX.GridEX()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.XpGradientPanel2.SuspendLayout()
        Me.G3.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdProfit_Sharing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.BtnShow)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.grd_Detail)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1042, 446)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(715, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(98, 47)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "ลบ ข้อมูล Profit Sharing"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.mccMonth)
        Me.GroupBox2.Controls.Add(Me.ccmYear)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(308, 54)
        Me.GroupBox2.TabIndex = 56
        Me.GroupBox2.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(127, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "เดือน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 13)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "ปี"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout1
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = CType(1, Janus.Windows.GridEX.ImageVerticalAlignment)
        Me.mccMonth.Location = New System.Drawing.Point(175, 16)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(112, 20)
        Me.mccMonth.TabIndex = 33
        Me.mccMonth.ValueMember = "ID"
        '
        'ccmYear
        '
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = CType(4, Janus.Windows.CalendarCombo.DateFormat)
        '
        '
        '
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.Location = New System.Drawing.Point(55, 16)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(64, 20)
        Me.ccmYear.TabIndex = 32
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'BtnShow
        '
        Me.BtnShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnShow.Location = New System.Drawing.Point(318, 9)
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.Size = New System.Drawing.Size(98, 47)
        Me.BtnShow.TabIndex = 30
        Me.BtnShow.Text = "Import Profit Sharing"
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(819, 9)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(98, 47)
        Me.Button3.TabIndex = 40
        Me.Button3.Text = "Excel"
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(923, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 47)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "ปิด"
        '
        'grd_Detail
        '
        Me.grd_Detail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grd_Detail.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.grd_Detail.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.BorderStyle = CType(5, Janus.Windows.GridEX.BorderStyle)
        Me.grd_Detail.ControlStyle.ButtonAppearance = CType(2, Janus.Windows.GridEX.ButtonAppearance)
        Me.grd_Detail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grd_Detail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grd_Detail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grd_Detail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.grd_Detail.DesignTimeLayout = GridEXLayout2
        Me.grd_Detail.EditorsControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        Me.grd_Detail.EmptyRows = True
        Me.grd_Detail.FlatBorderColor = System.Drawing.Color.Empty
        Me.grd_Detail.FlatBorderInHeaders = False
        Me.grd_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grd_Detail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grd_Detail.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.grd_Detail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grd_Detail.HeaderFormatStyle.Appearance = CType(0, Janus.Windows.GridEX.Appearance)
        Me.grd_Detail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grd_Detail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.Location = New System.Drawing.Point(7, 61)
        Me.grd_Detail.Name = "grd_Detail"
        Me.grd_Detail.RecordNavigator = True
        Me.grd_Detail.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.SelectedFormatStyle.Blend = 0!
        Me.grd_Detail.Size = New System.Drawing.Size(1025, 378)
        Me.grd_Detail.TabIndex = 50
        Me.grd_Detail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1056, 478)
        Me.TabControl1.TabIndex = 58
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.XpGradientPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1048, 452)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Import"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.XpGradientPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1048, 452)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ประมวลผล"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.Button9)
        Me.XpGradientPanel2.Controls.Add(Me.G3)
        Me.XpGradientPanel2.Controls.Add(Me.G4)
        Me.XpGradientPanel2.Controls.Add(Me.xgp1)
        Me.XpGradientPanel2.Controls.Add(Me.xgp2)
        Me.XpGradientPanel2.Controls.Add(Me.Button4)
        Me.XpGradientPanel2.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel2.Controls.Add(Me.Button5)
        Me.XpGradientPanel2.Controls.Add(Me.Button6)
        Me.XpGradientPanel2.Controls.Add(Me.grdProfit_Sharing)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(3, 3)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(1042, 446)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 1
        '
        'Button9
        '
        Me.Button9.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Location = New System.Drawing.Point(927, 9)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(105, 47)
        Me.Button9.TabIndex = 62
        Me.Button9.Text = "ปิด"
        '
        'G3
        '
        Me.G3.BackColor = System.Drawing.Color.LavenderBlush
        Me.G3.Controls.Add(Me.Button8)
        Me.G3.Controls.Add(Me.Button7)
        Me.G3.Controls.Add(Me.ccb2)
        Me.G3.Controls.Add(Me.ccb1)
        Me.G3.Controls.Add(Me.Label12)
        Me.G3.Location = New System.Drawing.Point(241, 57)
        Me.G3.Name = "G3"
        Me.G3.Size = New System.Drawing.Size(359, 102)
        Me.G3.TabIndex = 60
        Me.G3.TabStop = False
        Me.G3.Text = "เลือกช่วงวันที่"
        Me.G3.Visible = False
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.Location = New System.Drawing.Point(333, 0)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(25, 26)
        Me.Button8.TabIndex = 41
        Me.Button8.Text = "X"
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(192, 42)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(136, 47)
        Me.Button7.TabIndex = 40
        Me.Button7.Text = "คำนวณ Profit Sharing"
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb2.CustomFormat = "dd/MM/yyyy"
        Me.ccb2.DateFormat = CType(4, Janus.Windows.CalendarCombo.DateFormat)
        '
        '
        '
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(192, 17)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(136, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.ccb1.CustomFormat = "dd/MM/yyyy"
        Me.ccb1.DateFormat = CType(4, Janus.Windows.CalendarCombo.DateFormat)
        '
        '
        '
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Location = New System.Drawing.Point(8, 17)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(144, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(158, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "ถึง"
        '
        'G4
        '
        Me.G4.BackColor = System.Drawing.Color.Transparent
        Me.G4.EndColor = System.Drawing.Color.Black
        Me.G4.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.G4.Location = New System.Drawing.Point(260, 73)
        Me.G4.Name = "G4"
        Me.G4.Size = New System.Drawing.Size(362, 107)
        Me.G4.StartColor = System.Drawing.Color.Black
        Me.G4.TabIndex = 61
        Me.G4.Visible = False
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(323, 221)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(372, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 58
        Me.xgp1.Visible = False
        '
        'XtraProgressBar1
        '
        Me.XtraProgressBar1.BackColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.XtraProgressBar1.BarColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BarColor2 = System.Drawing.Color.HotPink
        Me.XtraProgressBar1.Location = New System.Drawing.Point(16, 40)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(336, 32)
        Me.XtraProgressBar1.TabIndex = 0
        '
        'ProgressBar_Wait1
        '
        Me.ProgressBar_Wait1.Location = New System.Drawing.Point(8, 23)
        Me.ProgressBar_Wait1.Name = "ProgressBar_Wait1"
        Me.ProgressBar_Wait1.Size = New System.Drawing.Size(352, 64)
        Me.ProgressBar_Wait1.TabIndex = 1
        Me.ProgressBar_Wait1.Text = "ProgressBar_Wait1"
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.EndColor = System.Drawing.Color.Black
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(347, 245)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(372, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 59
        Me.xgp2.Visible = False
        '
        'Button4
        '
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(646, 9)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(156, 47)
        Me.Button4.TabIndex = 57
        Me.Button4.Text = "ส่งเข้าระบบเงินเดือน"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CP3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CP2)
        Me.GroupBox1.Controls.Add(Me.CP1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(370, 54)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        '
        'CP3
        '
        Me.CP3.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.CP3.Location = New System.Drawing.Point(269, 16)
        Me.CP3.Name = "CP3"
        Me.CP3.Size = New System.Drawing.Size(72, 21)
        Me.CP3.TabIndex = 38
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "ปี/เดือน/งวด"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CP2
        '
        Me.CP2.BackColor = System.Drawing.SystemColors.Window
        Me.CP2.ControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.CP2.DesignTimeLayout = GridEXLayout3
        Me.CP2.DisplayMember = "M_Name"
        Me.CP2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CP2.ImageVerticalAlignment = CType(1, Janus.Windows.GridEX.ImageVerticalAlignment)
        Me.CP2.Location = New System.Drawing.Point(162, 16)
        Me.CP2.Name = "CP2"
        Me.CP2.Size = New System.Drawing.Size(101, 20)
        Me.CP2.TabIndex = 33
        Me.CP2.ValueMember = "ID"
        '
        'CP1
        '
        Me.CP1.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CP1.CustomFormat = "yyyy"
        Me.CP1.DateFormat = CType(4, Janus.Windows.CalendarCombo.DateFormat)
        '
        '
        '
        Me.CP1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CP1.DropDownCalendar.Name = ""
        Me.CP1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CP1.DropDownCalendar.TabIndex = 0
        Me.CP1.Location = New System.Drawing.Point(92, 16)
        Me.CP1.Name = "CP1"
        Me.CP1.ShowDropDown = False
        Me.CP1.ShowUpDown = True
        Me.CP1.Size = New System.Drawing.Size(64, 20)
        Me.CP1.TabIndex = 32
        Me.CP1.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(383, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(112, 47)
        Me.Button5.TabIndex = 30
        Me.Button5.Text = "คำนวณ"
        '
        'Button6
        '
        Me.Button6.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(808, 9)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(113, 47)
        Me.Button6.TabIndex = 40
        Me.Button6.Text = "Excel"
        '
        'grdProfit_Sharing
        '
        Me.grdProfit_Sharing.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grdProfit_Sharing.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.grdProfit_Sharing.BackColor = System.Drawing.Color.Honeydew
        Me.grdProfit_Sharing.BorderStyle = CType(5, Janus.Windows.GridEX.BorderStyle)
        Me.grdProfit_Sharing.ControlStyle.ButtonAppearance = CType(2, Janus.Windows.GridEX.ButtonAppearance)
        Me.grdProfit_Sharing.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grdProfit_Sharing.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grdProfit_Sharing.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grdProfit_Sharing.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grdProfit_Sharing.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.grdProfit_Sharing.DesignTimeLayout = GridEXLayout4
        Me.grdProfit_Sharing.EditorsControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        Me.grdProfit_Sharing.EmptyRows = True
        Me.grdProfit_Sharing.FlatBorderColor = System.Drawing.Color.Empty
        Me.grdProfit_Sharing.FlatBorderInHeaders = False
        Me.grdProfit_Sharing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdProfit_Sharing.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grdProfit_Sharing.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.grdProfit_Sharing.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grdProfit_Sharing.HeaderFormatStyle.Appearance = CType(0, Janus.Windows.GridEX.Appearance)
        Me.grdProfit_Sharing.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grdProfit_Sharing.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grdProfit_Sharing.Location = New System.Drawing.Point(7, 61)
        Me.grdProfit_Sharing.Name = "grdProfit_Sharing"
        Me.grdProfit_Sharing.RecordNavigator = True
        Me.grdProfit_Sharing.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.grdProfit_Sharing.SelectedFormatStyle.Blend = 0!
        Me.grdProfit_Sharing.Size = New System.Drawing.Size(1025, 378)
        Me.grdProfit_Sharing.TabIndex = 50
        Me.grdProfit_Sharing.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'frmProfitSharing
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1056, 478)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmProfitSharing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ExportExcel_เบี้ยขยัน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.G3.ResumeLayout(False)
        Me.G3.PerformLayout()
        Me.xgp1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdProfit_Sharing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents grd_Detail As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CP2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents CP1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents grdProfit_Sharing As Janus.Windows.GridEX.GridEX
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CP3 As System.Windows.Forms.ComboBox
    Friend WithEvents G3 As System.Windows.Forms.GroupBox
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents G4 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents BtnShow As System.Windows.Forms.Button
End Class
