<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportZENNERO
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportZENNERO))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgView = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.tlbMenubar = New Tiger.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.G1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cR2 = New System.Windows.Forms.RadioButton()
        Me.cR1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.R2 = New System.Windows.Forms.RadioButton()
        Me.R1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Mcctype1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.gexLoanDetail = New Janus.Windows.GridEX.GridEX()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.G2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar()
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait()
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TS = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.TE = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gexTime = New Janus.Windows.GridEX.GridEX()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX()
        Me.XpGradientPanel1.SuspendLayout()
        Me.G1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.gexLoanDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xgp1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ยกเลิก"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "ตำแหน่ง"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "By CMB1"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "By CMB2"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "By CMB3"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "By CMB4"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "By CMB5"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 7
        Me.MenuItem8.Text = "By CMB6"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 8
        Me.MenuItem9.Text = "Show Table"
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "")
        Me.img.Images.SetKeyName(1, "")
        Me.img.Images.SetKeyName(2, "")
        Me.img.Images.SetKeyName(3, "")
        Me.img.Images.SetKeyName(4, "")
        Me.img.Images.SetKeyName(5, "")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        '
        'ImgView
        '
        Me.ImgView.ImageStream = CType(resources.GetObject("ImgView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgView.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgView.Images.SetKeyName(0, "")
        Me.ImgView.Images.SetKeyName(1, "")
        Me.ImgView.Images.SetKeyName(2, "")
        Me.ImgView.Images.SetKeyName(3, "")
        Me.ImgView.Images.SetKeyName(4, "")
        Me.ImgView.Images.SetKeyName(5, "")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        '
        'tlbMenubar
        '
        Me.tlbMenubar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13})
        Me.tlbMenubar.ButtonSize = New System.Drawing.Size(36, 49)
        Me.tlbMenubar.DisFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tlbMenubar.DisFontColor = System.Drawing.Color.Red
        Me.tlbMenubar.DropDownArrows = True
        Me.tlbMenubar.EndColor = System.Drawing.Color.LightSkyBlue
        Me.tlbMenubar.FontColor = System.Drawing.Color.Black
        Me.tlbMenubar.Form = Nothing
        Me.tlbMenubar.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.tlbMenubar.ImageList = Me.ImageList1
        Me.tlbMenubar.Location = New System.Drawing.Point(0, 0)
        Me.tlbMenubar.Name = "tlbMenubar"
        Me.tlbMenubar.OverBorderColor = System.Drawing.Color.RosyBrown
        Me.tlbMenubar.OverBorderCurve = CType(15, Byte)
        Me.tlbMenubar.OverBorderSize = CType(1, Byte)
        Me.tlbMenubar.OverEndColor = System.Drawing.Color.DarkGreen
        Me.tlbMenubar.OverFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tlbMenubar.OverFontColor = System.Drawing.Color.Red
        Me.tlbMenubar.OverGradient = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.tlbMenubar.OverStartColor = System.Drawing.Color.White
        Me.tlbMenubar.SepEndColor = System.Drawing.Color.DarkBlue
        Me.tlbMenubar.SepSize = CType(3, Byte)
        Me.tlbMenubar.SepStartColor = System.Drawing.Color.White
        Me.tlbMenubar.ShowToolTips = True
        Me.tlbMenubar.Size = New System.Drawing.Size(1318, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 21
        Me.tlbMenubar.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "1"
        Me.ToolBarButton1.Text = " เพิ่ม"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "2"
        Me.ToolBarButton2.Text = "แก้ไข"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Tag = "3"
        Me.ToolBarButton3.Text = "   ลบ"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Tag = "4"
        Me.ToolBarButton4.Text = "บันทึก"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Tag = "5"
        Me.ToolBarButton5.Text = "ยกเลิก"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 5
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Tag = "6"
        Me.ToolBarButton6.Text = "  แรก"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 6
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Tag = "7"
        Me.ToolBarButton7.Text = "  ก่อน"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 7
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Tag = "8"
        Me.ToolBarButton8.Text = " ต่อไป"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 8
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Tag = "9"
        Me.ToolBarButton9.Text = "สุดท้าย"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 9
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Tag = "10"
        Me.ToolBarButton10.Text = " ค้นหา"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Tag = "11"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Tag = "12"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.ImageIndex = 12
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Tag = "13"
        Me.ToolBarButton13.Text = "   ออก"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button7)
        Me.XpGradientPanel1.Controls.Add(Me.G1)
        Me.XpGradientPanel1.Controls.Add(Me.G2)
        Me.XpGradientPanel1.Controls.Add(Me.PictureBox1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Label4)
        Me.XpGradientPanel1.Controls.Add(Me.TS)
        Me.XpGradientPanel1.Controls.Add(Me.TE)
        Me.XpGradientPanel1.Controls.Add(Me.TabControl1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1318, 545)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 34
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.Location = New System.Drawing.Point(1208, 6)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(98, 31)
        Me.Button7.TabIndex = 384
        Me.Button7.Text = "กำหนดชื่อโรค"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'G1
        '
        Me.G1.BackColor = System.Drawing.Color.Transparent
        Me.G1.Controls.Add(Me.GroupBox2)
        Me.G1.Controls.Add(Me.GroupBox1)
        Me.G1.Controls.Add(Me.GroupBox5)
        Me.G1.Controls.Add(Me.CheckBox10)
        Me.G1.Controls.Add(Me.Button6)
        Me.G1.Controls.Add(Me.gexLoanDetail)
        Me.G1.Controls.Add(Me.Button5)
        Me.G1.Controls.Add(Me.Button4)
        Me.G1.Location = New System.Drawing.Point(371, 47)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(471, 384)
        Me.G1.TabIndex = 381
        Me.G1.TabStop = False
        Me.G1.Text = "ขอบเขต"
        Me.G1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cR2)
        Me.GroupBox2.Controls.Add(Me.cR1)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(11, 335)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(450, 34)
        Me.GroupBox2.TabIndex = 467
        Me.GroupBox2.TabStop = False
        '
        'cR2
        '
        Me.cR2.AutoSize = True
        Me.cR2.Location = New System.Drawing.Point(238, 11)
        Me.cR2.Name = "cR2"
        Me.cR2.Size = New System.Drawing.Size(155, 17)
        Me.cR2.TabIndex = 1
        Me.cR2.TabStop = True
        Me.cR2.Text = "ไม่ได้เจ็บป่วยจากการทำงาน"
        Me.cR2.UseVisualStyleBackColor = True
        '
        'cR1
        '
        Me.cR1.AutoSize = True
        Me.cR1.Location = New System.Drawing.Point(41, 11)
        Me.cR1.Name = "cR1"
        Me.cR1.Size = New System.Drawing.Size(129, 17)
        Me.cR1.TabIndex = 0
        Me.cR1.TabStop = True
        Me.cR1.Text = "เจ็บป่วยจากการทำงาน"
        Me.cR1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.R2)
        Me.GroupBox1.Controls.Add(Me.R1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(11, 300)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(450, 34)
        Me.GroupBox1.TabIndex = 466
        Me.GroupBox1.TabStop = False
        '
        'R2
        '
        Me.R2.AutoSize = True
        Me.R2.Location = New System.Drawing.Point(238, 11)
        Me.R2.Name = "R2"
        Me.R2.Size = New System.Drawing.Size(155, 17)
        Me.R2.TabIndex = 1
        Me.R2.TabStop = True
        Me.R2.Text = "ไม่ได้สัมผัสกับผู้ป่วยโดยตรง"
        Me.R2.UseVisualStyleBackColor = True
        '
        'R1
        '
        Me.R1.AutoSize = True
        Me.R1.Location = New System.Drawing.Point(41, 11)
        Me.R1.Name = "R1"
        Me.R1.Size = New System.Drawing.Size(129, 17)
        Me.R1.TabIndex = 0
        Me.R1.TabStop = True
        Me.R1.Text = "สัมผัสกับผู้ป่วยโดยตรง"
        Me.R1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Mcctype1)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(12, 242)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(450, 56)
        Me.GroupBox5.TabIndex = 465
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "สาเหตุการลาป่วย"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(35, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(25, 13)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "โรค"
        '
        'Mcctype1
        '
        Me.Mcctype1.BackColor = System.Drawing.SystemColors.Window
        Me.Mcctype1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.Mcctype1.DesignTimeLayout = GridEXLayout1
        Me.Mcctype1.DisplayMember = "Name_"
        Me.Mcctype1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Mcctype1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.Mcctype1.Location = New System.Drawing.Point(69, 17)
        Me.Mcctype1.Name = "Mcctype1"
        Me.Mcctype1.Size = New System.Drawing.Size(370, 20)
        Me.Mcctype1.TabIndex = 8
        Me.Mcctype1.ValueMember = "TAM_GroupSick1ID"
        '
        'CheckBox10
        '
        Me.CheckBox10.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox10.Location = New System.Drawing.Point(87, 210)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(191, 29)
        Me.CheckBox10.TabIndex = 464
        Me.CheckBox10.Text = "แสดงพนักงานที่ลาออกไปแล้ว"
        Me.CheckBox10.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(9, 205)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(74, 31)
        Me.Button6.TabIndex = 422
        Me.Button6.Text = "ลบเงื่อนไข"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'gexLoanDetail
        '
        Me.gexLoanDetail.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexLoanDetail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexLoanDetail.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
        Me.gexLoanDetail.ColumnAutoResize = True
        Me.gexLoanDetail.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gexLoanDetail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexLoanDetail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexLoanDetail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexLoanDetail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexLoanDetail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gexLoanDetail.DesignTimeLayout = GridEXLayout2
        Me.gexLoanDetail.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexLoanDetail.EmptyRows = True
        Me.gexLoanDetail.FlatBorderColor = System.Drawing.Color.Aqua
        Me.gexLoanDetail.FlatBorderInHeaders = False
        Me.gexLoanDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexLoanDetail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexLoanDetail.GridLines = Janus.Windows.GridEX.GridLines.Vertical
        Me.gexLoanDetail.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dot
        Me.gexLoanDetail.GroupByBoxVisible = False
        Me.gexLoanDetail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexLoanDetail.HasEditorsControlStyle = True
        Me.gexLoanDetail.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Invisible
        Me.gexLoanDetail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexLoanDetail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexLoanDetail.Location = New System.Drawing.Point(9, 16)
        Me.gexLoanDetail.Name = "gexLoanDetail"
        Me.gexLoanDetail.RowFormatStyle.BackColor = System.Drawing.Color.Azure
        Me.gexLoanDetail.RowFormatStyle.Blend = 0.7!
        Me.gexLoanDetail.RowWithErrorsFormatStyle.ForeColor = System.Drawing.Color.Azure
        Me.gexLoanDetail.SelectedFormatStyle.Blend = 0.0!
        Me.gexLoanDetail.Size = New System.Drawing.Size(453, 185)
        Me.gexLoanDetail.TabIndex = 421
        Me.gexLoanDetail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(302, 205)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(74, 31)
        Me.Button5.TabIndex = 130
        Me.Button5.Text = "แสดงข้อมูล"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(388, 205)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(74, 31)
        Me.Button4.TabIndex = 129
        Me.Button4.Text = "ยกเลิก"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'G2
        '
        Me.G2.BackColor = System.Drawing.Color.Transparent
        Me.G2.EndColor = System.Drawing.Color.Black
        Me.G2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.G2.Location = New System.Drawing.Point(397, 66)
        Me.G2.Name = "G2"
        Me.G2.Size = New System.Drawing.Size(466, 392)
        Me.G2.StartColor = System.Drawing.Color.Black
        Me.G2.TabIndex = 382
        Me.G2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(371, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 380
        Me.PictureBox1.TabStop = False
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(441, 258)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(368, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 127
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
        Me.xgp2.Location = New System.Drawing.Point(465, 277)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(360, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 128
        Me.xgp2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(405, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 31)
        Me.Button1.TabIndex = 125
        Me.Button1.Text = "แสดงข้อมูล"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(13, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "เลือกวันที่"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TS
        '
        Me.TS.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.TS.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.TS.DropDownCalendar.Name = ""
        Me.TS.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.TS.DropDownCalendar.TabIndex = 0
        Me.TS.Location = New System.Drawing.Point(71, 16)
        Me.TS.Name = "TS"
        Me.TS.Size = New System.Drawing.Size(144, 20)
        Me.TS.TabIndex = 0
        Me.TS.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'TE
        '
        Me.TE.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        Me.TE.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.TE.DropDownCalendar.Name = ""
        Me.TE.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.TE.DropDownCalendar.TabIndex = 0
        Me.TE.Location = New System.Drawing.Point(221, 16)
        Me.TE.Name = "TE"
        Me.TE.Size = New System.Drawing.Size(144, 20)
        Me.TE.TabIndex = 1
        Me.TE.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(4, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1307, 497)
        Me.TabControl1.TabIndex = 383
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gexTime)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1299, 471)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "แบบรายบุคคล"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout3
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dot
        Me.gexTime.Location = New System.Drawing.Point(5, 9)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.RecordNavigator = True
        Me.gexTime.Size = New System.Drawing.Size(1215, 456)
        Me.gexTime.TabIndex = 127
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1222, 9)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 31)
        Me.Button3.TabIndex = 130
        Me.Button3.Text = "Export"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.GridEX1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1299, 471)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ภาพรวมโรงพยาบาล"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1224, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 31)
        Me.Button2.TabIndex = 131
        Me.Button2.Text = "Export"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GridEX1
        '
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GridEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout4
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX1.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dot
        Me.GridEX1.Location = New System.Drawing.Point(5, 9)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(1215, 456)
        Me.GridEX1.TabIndex = 128
        '
        'frmExportZENNERO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1318, 598)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmExportZENNERO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export To Excel"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.G1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.gexLoanDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xgp1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents tlbMenubar As Tiger.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TS As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents TE As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents G1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents gexLoanDetail As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents G2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Mcctype1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents R2 As System.Windows.Forms.RadioButton
    Friend WithEvents R1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cR2 As System.Windows.Forms.RadioButton
    Friend WithEvents cR1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button7 As System.Windows.Forms.Button
End Class
