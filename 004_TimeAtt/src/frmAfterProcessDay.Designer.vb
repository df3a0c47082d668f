<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ButtonBarGroup1 As Janus.Windows.ButtonBar.ButtonBarGroup = New Janus.Windows.ButtonBar.ButtonBarGroup
        ' The days grid's layout is not part of the sources: its columns come from the data and
        ' from the names the code uses.
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tlbMenubar = New Tiger.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel6 = New System.Windows.Forms.StatusBarPanel
        Me.ButtonBar1 = New Janus.Windows.ButtonBar.ButtonBar
        Me.ButtonBarContainerControl1 = New Janus.Windows.ButtonBar.ButtonBarContainerControl
        Me.gexTree = New Janus.Windows.GridEX.GridEX
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.mcc_PersonID = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.lblName = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ccbStart = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label10 = New System.Windows.Forms.Label
        Me.ccbEnd = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.T1 = New System.Windows.Forms.Label
        Me.T2 = New System.Windows.Forms.Label
        Me.T3 = New System.Windows.Forms.Label
        Me.T4 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.CkworkCenter = New System.Windows.Forms.CheckBox
        Me.GXP3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.gxp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.mskDay = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MPTA1 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonBar1.SuspendLayout()
        Me.ButtonBarContainerControl1.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.xgp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbMenubar
        '
        Me.tlbMenubar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13})
        Me.tlbMenubar.ButtonSize = New System.Drawing.Size(50, 36)
        Me.tlbMenubar.DropDownArrows = True
        Me.tlbMenubar.Name = "tlbMenubar"
        Me.tlbMenubar.ShowToolTips = True
        Me.tlbMenubar.TabIndex = 0
        '
        'ToolBarButton1 .. ToolBarButton13: tlbMenubar_ButtonClick tells them apart by Tag
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "1"
        Me.ToolBarButton1.Text = "เพิ่ม"
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "2"
        Me.ToolBarButton2.Text = "แก้ไข"
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Tag = "3"
        Me.ToolBarButton3.Text = "ลบ"
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Tag = "4"
        Me.ToolBarButton4.Text = "บันทึก"
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Tag = "5"
        Me.ToolBarButton5.Text = "ยกเลิก"
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Tag = "6"
        Me.ToolBarButton6.Text = "แรก"
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Tag = "7"
        Me.ToolBarButton7.Text = "ก่อน"
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Tag = "8"
        Me.ToolBarButton8.Text = "ต่อไป"
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Tag = "9"
        Me.ToolBarButton9.Text = "สุดท้าย"
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Tag = "10"
        Me.ToolBarButton10.Text = "ค้นหา"
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Tag = "11"
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Tag = "12"
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Tag = "13"
        Me.ToolBarButton13.Text = "ออก"
        '
        'StatusBar1
        '
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel3, Me.StatusBarPanel5, Me.StatusBarPanel6})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1200, 22)
        Me.StatusBar1.TabIndex = 4
        Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Text = "*คลิกขวาที่ตาราง แสดงเมนู   "
        Me.StatusBarPanel5.Name = "StatusBarPanel5"
        Me.StatusBarPanel6.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel6.Name = "StatusBarPanel6"
        '
        'ButtonBar1
        '
        Me.ButtonBar1.Controls.Add(Me.ButtonBarContainerControl1)
        Me.ButtonBar1.Dock = System.Windows.Forms.DockStyle.Left
        ButtonBarGroup1.Container = True
        ButtonBarGroup1.ContainerControl = Me.ButtonBarContainerControl1
        ButtonBarGroup1.Key = "Group1"
        ButtonBarGroup1.Text = "ประวัติพนักงาน"
        Me.ButtonBar1.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {ButtonBarGroup1})
        Me.ButtonBar1.Name = "ButtonBar1"
        Me.ButtonBar1.Size = New System.Drawing.Size(220, 600)
        Me.ButtonBar1.TabIndex = 1
        '
        'ButtonBarContainerControl1
        '
        Me.ButtonBarContainerControl1.Controls.Add(Me.gexTree)
        Me.ButtonBarContainerControl1.Name = "ButtonBarContainerControl1"
        '
        'gexTree
        '
        Me.gexTree.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexTree.ContextMenu = Me.ContextMenu1
        Me.gexTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexTree.GroupByBoxVisible = False
        Me.gexTree.Name = "gexTree"
        Me.gexTree.RecordNavigator = True
        ' The employee list's first columns: the sex icon FormattingRow sets, the ID, then the code the
        ' code box searches (column 2) and the name; the other columns come from the data.
        Me.gexTree.RootTable.Columns.Add("Icon").Width = 24
        Me.gexTree.RootTable.Columns.Add("PersonID").Visible = False
        Me.gexTree.RootTable.Columns.Add("PersonCode")
        Me.gexTree.RootTable.Columns.Add("NName").Width = 200
        Me.gexTree.TabIndex = 0
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem10, Me.MenuItem11, Me.MenuItem17, Me.MenuItem46, Me.MenuItem47})
        Me.MenuItem1.Text = "ยกเลิก"
        Me.MenuItem2.Text = "ตำแหน่ง"
        Me.MenuItem3.Text = "By CMB1"
        Me.MenuItem4.Text = "By CMB2"
        Me.MenuItem5.Text = "By CMB3"
        Me.MenuItem6.Text = "By CMB4"
        Me.MenuItem7.Text = "By CMB5"
        Me.MenuItem8.Text = "By CMB6"
        Me.MenuItem10.Text = "การ์ด"
        Me.MenuItem11.Text = "ตาราง"
        Me.MenuItem17.Text = "พิมพ์ตาราง"
        Me.MenuItem46.Text = "พนักงานปัจจุบัน"
        Me.MenuItem47.Text = "พนักงานลาออก"
        '
        'Splitter1
        '
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(5, 600)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.PictureBox5)
        Me.XpGradientPanel1.Controls.Add(Me.CkworkCenter)
        Me.XpGradientPanel1.Controls.Add(Me.GXP3)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.mskDay)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSteelBlue
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.mcc_PersonID)
        Me.GroupBox1.Controls.Add(Me.lblName)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.ccbStart)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.ccbEnd)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.T1)
        Me.GroupBox1.Controls.Add(Me.T2)
        Me.GroupBox1.Controls.Add(Me.T3)
        Me.GroupBox1.Controls.Add(Me.T4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(975, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "รหัสพนักงาน"
        '
        'mcc_PersonID
        '
        Me.mcc_PersonID.DisplayMember = "PersonCode"
        Me.mcc_PersonID.Location = New System.Drawing.Point(85, 15)
        Me.mcc_PersonID.Name = "mcc_PersonID"
        Me.mcc_PersonID.Size = New System.Drawing.Size(110, 21)
        Me.mcc_PersonID.TabIndex = 0
        Me.mcc_PersonID.ValueMember = "PersonID"
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Location = New System.Drawing.Point(200, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.ReadOnly = True
        Me.lblName.Size = New System.Drawing.Size(260, 20)
        Me.lblName.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(465, 15)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(160, 20)
        Me.TextBox1.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "วันที่"
        '
        'ccbStart
        '
        Me.ccbStart.Location = New System.Drawing.Point(85, 43)
        Me.ccbStart.Name = "ccbStart"
        Me.ccbStart.Size = New System.Drawing.Size(120, 20)
        Me.ccbStart.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(210, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "ถึง"
        '
        'ccbEnd
        '
        Me.ccbEnd.Location = New System.Drawing.Point(230, 43)
        Me.ccbEnd.Name = "ccbEnd"
        Me.ccbEnd.Size = New System.Drawing.Size(120, 20)
        Me.ccbEnd.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(355, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 24)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "แสดงข้อมูล"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(445, 41)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 24)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "ประมวลผล"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(535, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "การแสดงผล"
        '
        'ComboBox1
        '
        Me.ComboBox1.Items.AddRange(New Object() {"แบบตาราง", "แบบการ์ด", "แบบการ์ดทีละรายการ"})
        Me.ComboBox1.Location = New System.Drawing.Point(610, 43)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox1.TabIndex = 7
        Me.ComboBox1.Text = "แบบตาราง"
        '
        'T1 .. T4: the employee's groups
        '
        Me.T1.AutoSize = True
        Me.T1.Location = New System.Drawing.Point(8, 76)
        Me.T1.Name = "T1"
        Me.T2.AutoSize = True
        Me.T2.Location = New System.Drawing.Point(150, 76)
        Me.T2.Name = "T2"
        Me.T3.AutoSize = True
        Me.T3.Location = New System.Drawing.Point(300, 76)
        Me.T3.Name = "T3"
        Me.T4.AutoSize = True
        Me.T4.Location = New System.Drawing.Point(450, 76)
        Me.T4.Name = "T4"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(635, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 24)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "ประวัติพนักงาน"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(735, 13)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(65, 24)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "เงินเดือน"
        Me.Button4.Visible = False
        '
        'PictureBox1 .. PictureBox4: the icon buttons (their images are not part of the sources)
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(655, 71)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "ข้อมูลก่อนประมวลผล")
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(683, 71)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "กราฟ")
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Location = New System.Drawing.Point(711, 71)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "บันทึกช่วยจำ")
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Location = New System.Drawing.Point(739, 71)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        '
        'PictureBox5: the employee's picture, enlarged while the mouse is over it
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(810, 8)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(66, 67)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'CkworkCenter
        '
        Me.CkworkCenter.AutoSize = True
        Me.CkworkCenter.Location = New System.Drawing.Point(880, 80)
        Me.CkworkCenter.Name = "CkworkCenter"
        Me.CkworkCenter.Text = "Work Center"
        Me.CkworkCenter.Visible = False
        '
        'GXP3: the frame behind the enlarged picture
        '
        Me.GXP3.EndColor = System.Drawing.Color.SteelBlue
        Me.GXP3.Name = "GXP3"
        Me.GXP3.StartColor = System.Drawing.Color.White
        Me.GXP3.Visible = False
        '
        'xgp2, gxp2: shown while the days are saved or processed
        '
        Me.xgp2.Controls.Add(Me.gxp2)
        Me.xgp2.EndColor = System.Drawing.Color.SteelBlue
        Me.xgp2.Location = New System.Drawing.Point(200, 200)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(300, 50)
        Me.xgp2.StartColor = System.Drawing.Color.White
        Me.xgp2.Visible = False
        Me.gxp2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gxp2.EndColor = System.Drawing.Color.LimeGreen
        Me.gxp2.Name = "gxp2"
        Me.gxp2.Size = New System.Drawing.Size(300, 10)
        Me.gxp2.StartColor = System.Drawing.Color.White
        Me.gxp2.Visible = False
        '
        'mskDay: the grid's editor for hours:minutes cells
        '
        Me.mskDay.Mask = "##:##"
        Me.mskDay.Name = "mskDay"
        Me.mskDay.Size = New System.Drawing.Size(56, 20)
        Me.mskDay.Visible = False
        '
        'gexTime
        '
        Me.gexTime.ContextMenu = Me.ContextMenu2
        Me.gexTime.DesignTimeLayout = GridEXLayout1
        Me.gexTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexTime.Name = "gexTime"
        Me.gexTime.RootTable.Columns.Add("WorkDay").ButtonStyle = Janus.Windows.GridEX.ButtonStyle.EllipsisButton
        Me.gexTime.TabIndex = 1
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13, Me.MPTA1, Me.MenuItem14, Me.MenuItem15, Me.MenuItem18, Me.MenuItem27, Me.MenuItem33, Me.MenuItem20, Me.MenuItem50, Me.MenuItem21, Me.MenuItem43, Me.MenuItem44, Me.MenuItem23, Me.MenuItem29, Me.MenuItem32, Me.MenuItem30, Me.MenuItem36, Me.MenuItem51, Me.MenuItem48, Me.MenuItem37, Me.MenuItem39, Me.MenuItem40, Me.MenuItem41, Me.MenuItem42, Me.MenuItem26, Me.MenuItem28, Me.MenuItem38, Me.MenuItem16, Me.MenuItem25, Me.MenuItem31, Me.MenuItem49, Me.MenuItem24, Me.MenuItem12, Me.MenuItem19})
        Me.MenuItem13.Text = "เพิ่มเวลา"
        Me.MPTA1.Text = "ลบข้อมูลวันทำงาน"
        Me.MPTA1.Visible = False
        Me.MenuItem14.Text = "เงินพิเศษ"
        Me.MenuItem15.Text = "ขอโอที"
        Me.MenuItem18.Text = "ขอโอทีพิเศษ"
        Me.MenuItem27.Text = "จ่ายโอทีเพิ่ม"
        Me.MenuItem33.Text = "วันหยุดกิจการ"
        Me.MenuItem20.Text = "บันทึกการลา"
        Me.MenuItem50.Text = "ลาคลอด"
        Me.MenuItem50.Visible = False
        Me.MenuItem21.Text = "ตั้งกะรายบุคคล"
        Me.MenuItem43.Text = "กะตามพนักงาน"
        Me.MenuItem43.Visible = False
        Me.MenuItem44.Text = "โอนย้าย"
        Me.MenuItem23.Text = "ขอสลับวันหยุด"
        Me.MenuItem29.Text = "ขอวันหยุดนักขัตฤกษ์รายบุคคล"
        Me.MenuItem32.Text = "ย้ายกะ"
        Me.MenuItem30.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem34, Me.MenuItem35})
        Me.MenuItem30.Text = "ภารกิจ"
        Me.MenuItem34.Text = "ภารกิจ 1"
        Me.MenuItem35.Text = "ภารกิจ 2"
        Me.MenuItem35.Visible = False
        Me.MenuItem36.Text = "ค่าอาหาร"
        Me.MenuItem51.Text = "ค่าอาหารปรับพิเศษ"
        Me.MenuItem51.Visible = False
        Me.MenuItem48.Text = "รายการพิเศษ"
        Me.MenuItem48.Visible = False
        Me.MenuItem37.Text = "ทักษะ"
        Me.MenuItem39.Text = "ใบงาน"
        Me.MenuItem40.Text = "เปลี่ยนเวลาเข้าออก"
        Me.MenuItem41.Text = "บันทึกเวลาออก"
        Me.MenuItem42.Text = "ขอเงินพิเศษ"
        Me.MenuItem42.Visible = False
        Me.MenuItem26.Text = "ตรวจสอบการแก้ไข"
        Me.MenuItem28.Text = "หักค่าบริการ"
        Me.MenuItem38.Text = "-"
        Me.MenuItem16.Text = "พิมพ์ตาราง"
        Me.MenuItem25.Text = "ส่งออก Excel"
        Me.MenuItem31.Text = "จัดกลุ่ม"
        Me.MenuItem49.Text = "GroupByBoxVisible = True"
        Me.MenuItem24.Text = "ตั้งค่าการแสดงคอลัมน์"
        Me.MenuItem12.Text = "บันทึกรูปแบบตาราง"
        Me.MenuItem19.Text = "ลบรูปแบบตาราง"
        '
        'frmAfterProcessDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 650)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.ButtonBar1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.Controls.Add(Me.StatusBar1)
        Me.Name = "frmAfterProcessDay"
        Me.Text = "ตรวจสอบข้อมูลหลังการประมวลผลวันทำงานแยกตามพนักงาน"
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonBar1.ResumeLayout(False)
        Me.ButtonBarContainerControl1.ResumeLayout(False)
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.xgp2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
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
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ButtonBarContainerControl1 As Janus.Windows.ButtonBar.ButtonBarContainerControl
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
End Class
