<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsetUp_Lang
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
    Friend WithEvents ImgView As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents img As System.Windows.Forms.ImageList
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
    Friend WithEvents ButtonBar1 As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents ButtonBarContainerControl1 As Janus.Windows.ButtonBar.ButtonBarContainerControl
    Friend WithEvents gexTree As Janus.Windows.GridEX.GridEX
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents grd_Detail As Janus.Windows.GridEX.GridEX
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImportLangToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ButtonBarGroup1 As Janus.Windows.ButtonBar.ButtonBarGroup = New Janus.Windows.ButtonBar.ButtonBarGroup()
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsetUp_Lang))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.ButtonBarContainerControl1 = New Janus.Windows.ButtonBar.ButtonBarContainerControl()
        Me.gexTree = New Janus.Windows.GridEX.GridEX()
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grd_Detail = New Janus.Windows.GridEX.GridEX()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ButtonBar1 = New Janus.Windows.ButtonBar.ButtonBar()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImportLangToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonBarContainerControl1.SuspendLayout()
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonBar1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonBarContainerControl1
        '
        Me.ButtonBarContainerControl1.Controls.Add(Me.gexTree)
        Me.ButtonBarContainerControl1.Location = New System.Drawing.Point(2, 24)
        Me.ButtonBarContainerControl1.Name = "ButtonBarContainerControl1"
        Me.ButtonBarContainerControl1.Size = New System.Drawing.Size(276, 621)
        Me.ButtonBarContainerControl1.TabIndex = 3
        '
        'gexTree
        '
        Me.gexTree.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexTree.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Ivory
        Me.gexTree.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.ContextMenuStrip = Me.ContextMenuStrip1
        Me.gexTree.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.gexTree.DesignTimeLayout = GridEXLayout3
        Me.gexTree.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTree.ExternalImageList = Me.img
        Me.gexTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.gexTree.GridLines = Janus.Windows.GridEX.GridLines.Vertical
        Me.gexTree.GroupByBoxVisible = False
        Me.gexTree.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gexTree.GroupRowFormatStyle.BackColor = System.Drawing.Color.LightBlue
        Me.gexTree.Location = New System.Drawing.Point(16, 80)
        Me.gexTree.Name = "gexTree"
        Me.gexTree.RecordNavigator = True
        Me.gexTree.RecordNavigatorText = " | "
        Me.gexTree.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.RowFormatStyle.BackColorGradient = System.Drawing.Color.White
        Me.gexTree.Size = New System.Drawing.Size(223, 264)
        Me.gexTree.TabIndex = 1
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
        Me.tlbMenubar.Size = New System.Drawing.Size(1267, 53)
        Me.tlbMenubar.StartColor = System.Drawing.Color.White
        Me.tlbMenubar.TabIndex = 20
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
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Splitter1)
        Me.XpGradientPanel1.Controls.Add(Me.ButtonBar1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 53)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1267, 647)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 33
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.grd_Detail)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(288, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(979, 647)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        '
        'grd_Detail
        '
        Me.grd_Detail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grd_Detail.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grd_Detail.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.[Single]
        Me.grd_Detail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grd_Detail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grd_Detail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grd_Detail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column0.Image", CType(resources.GetObject("GridEXLayout1.LayoutReferences"), Object))})
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.grd_Detail.DesignTimeLayout = GridEXLayout1
        Me.grd_Detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_Detail.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.grd_Detail.EmptyRows = True
        Me.grd_Detail.FlatBorderColor = System.Drawing.Color.Empty
        Me.grd_Detail.FlatBorderInHeaders = False
        Me.grd_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grd_Detail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grd_Detail.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Light
        Me.grd_Detail.GroupByBoxVisible = False
        Me.grd_Detail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grd_Detail.HasEditorsControlStyle = True
        Me.grd_Detail.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Flat
        Me.grd_Detail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grd_Detail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.Location = New System.Drawing.Point(3, 16)
        Me.grd_Detail.Name = "grd_Detail"
        Me.grd_Detail.RowFormatStyle.BackColor = System.Drawing.Color.MintCream
        Me.grd_Detail.SelectedFormatStyle.Blend = 0.0!
        Me.grd_Detail.Size = New System.Drawing.Size(973, 628)
        Me.grd_Detail.TabIndex = 324
        Me.grd_Detail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Azure
        Me.Splitter1.Location = New System.Drawing.Point(280, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 647)
        Me.Splitter1.TabIndex = 22
        Me.Splitter1.TabStop = False
        '
        'ButtonBar1
        '
        Me.ButtonBar1.Controls.Add(Me.ButtonBarContainerControl1)
        Me.ButtonBar1.Dock = System.Windows.Forms.DockStyle.Left
        ButtonBarGroup1.Container = True
        ButtonBarGroup1.ContainerControl = Me.ButtonBarContainerControl1
        ButtonBarGroup1.Key = "Group1"
        ButtonBarGroup1.Text = "หน้าจอการทำงาน"
        Me.ButtonBar1.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {ButtonBarGroup1})
        Me.ButtonBar1.Location = New System.Drawing.Point(0, 0)
        Me.ButtonBar1.Name = "ButtonBar1"
        Me.ButtonBar1.Size = New System.Drawing.Size(280, 647)
        Me.ButtonBar1.TabIndex = 21
        Me.ButtonBar1.Text = "ButtonBar1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportLangToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(140, 26)
        '
        'ImportLangToolStripMenuItem
        '
        Me.ImportLangToolStripMenuItem.Name = "ImportLangToolStripMenuItem"
        Me.ImportLangToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ImportLangToolStripMenuItem.Text = "Import Lang"
        '
        'frmsetUp_Lang
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1267, 700)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmsetUp_Lang"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การตั้งค่าภาษา"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ButtonBarContainerControl1.ResumeLayout(False)
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonBar1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
