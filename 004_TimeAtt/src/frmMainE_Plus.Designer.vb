Partial Class frmMainE_Plus
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainE_Plus))
        Me.AppearanceControl1 = New TigerMenu.AppearanceControl
        Me.CustomizableMenuStrip1 = New TigerMenu.CustomizableMenuStrip
        Me.TA1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_3_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_3_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_5_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_5_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_5_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_5_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_6_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_6_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_6_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_6_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_6_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA1_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA2_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR1_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR1_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR1_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR_ZaltaDex = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TAR2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_11 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR2_12 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MNMileria = New System.Windows.Forms.ToolStripMenuItem
        Me.MN_LandaVel = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_11 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_12 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_13 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_14 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR4_15 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR3_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR3_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR5_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR5_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR5_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR5_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR5_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR5_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR5_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR5_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TAR6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR6_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR6_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR6_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR6_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR6_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TAR7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR8_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR8_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR8_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR8_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR9 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR9_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR9_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR9_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR9_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR9_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR10 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR10_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR10_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR10_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR10_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR10_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR10_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR10_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR10_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR11 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR12 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR13 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR14 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR15_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.TAR16 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_4_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_4_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_4_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_4_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_17 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_18 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_11 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TA4_13 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_14 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_15 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA4_16 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5_8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TA5_9 = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomizableMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AppearanceControl1
        '
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.CheckedAppearance.intBackground = -16273
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.CheckedAppearance.intBorderHighlight = -13410648
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.CheckedAppearance.intGradientBegin = -8294
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.CheckedAppearance.intGradientEnd = -22964
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.CheckedAppearance.intGradientMiddle = -15500
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.CheckedAppearance.intHighlight = -3878683
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.CheckedAppearance.intPressedBackground = -98242
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.CheckedAppearance.intSelectedBackground = -98242
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.PressedAppearance.Border = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.PressedAppearance.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.PressedAppearance.intBorder = -16777088
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.PressedAppearance.intBorderHighlight = -13410648
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.PressedAppearance.intGradientBegin = -98242
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.PressedAppearance.intGradientEnd = -4128769
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.PressedAppearance.intGradientMiddle = -20115
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.PressedAppearance.intHighlight = -6771246
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.SelectedAppearance.Border = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.SelectedAppearance.BorderHighlight = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.SelectedAppearance.intBorder = -16777088
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.SelectedAppearance.intBorderHighlight = -16777088
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.SelectedAppearance.intGradientBegin = -34
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.SelectedAppearance.intGradientEnd = -13432
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.SelectedAppearance.intGradientMiddle = -7764
        Me.AppearanceControl1.CustomAppearance.ButtonAppearance.SelectedAppearance.intHighlight = -3878683
        Me.AppearanceControl1.CustomAppearance.GripAppearance.Dark = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.GripAppearance.intDark = -5247250
        Me.AppearanceControl1.CustomAppearance.GripAppearance.intLight = -1
        Me.AppearanceControl1.CustomAppearance.GripAppearance.Light = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ImageMarginAppearance.Normal.GradientBegin = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ImageMarginAppearance.Normal.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ImageMarginAppearance.Normal.GradientMiddle = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ImageMarginAppearance.Normal.intGradientBegin = -1
        Me.AppearanceControl1.CustomAppearance.ImageMarginAppearance.Normal.intGradientEnd = -1
        Me.AppearanceControl1.CustomAppearance.ImageMarginAppearance.Normal.intGradientMiddle = -5247250
        Me.AppearanceControl1.CustomAppearance.ImageMarginAppearance.Revealed.intGradientBegin = -3416586
        Me.AppearanceControl1.CustomAppearance.ImageMarginAppearance.Revealed.intGradientEnd = -9266217
        Me.AppearanceControl1.CustomAppearance.ImageMarginAppearance.Revealed.intGradientMiddle = -6175239
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.Border = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.intBorder = -14774017
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.intPressedGradientBegin = -16728065
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.intPressedGradientEnd = -16728065
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.intPressedGradientMiddle = -16192
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.intSelected = -16728065
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.intSelectedGradientBegin = -1
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.intSelectedGradientEnd = -5247250
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.PressedGradientBegin = System.Drawing.Color.DeepSkyBlue
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.PressedGradientEnd = System.Drawing.Color.DeepSkyBlue
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.PressedGradientMiddle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.Selected = System.Drawing.Color.DeepSkyBlue
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.SelectedGradientBegin = System.Drawing.Color.White
        Me.AppearanceControl1.CustomAppearance.MenuItemAppearance.SelectedGradientEnd = System.Drawing.Color.PaleTurquoise
        Me.AppearanceControl1.CustomAppearance.MenuStripAppearance.Border = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.MenuStripAppearance.GradientBegin = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.MenuStripAppearance.GradientEnd = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.MenuStripAppearance.intBorder = -1
        Me.AppearanceControl1.CustomAppearance.MenuStripAppearance.intGradientBegin = -1
        Me.AppearanceControl1.CustomAppearance.MenuStripAppearance.intGradientEnd = -16728065
        Me.AppearanceControl1.CustomAppearance.OverflowButtonAppearance.intGradientBegin = -8408582
        Me.AppearanceControl1.CustomAppearance.OverflowButtonAppearance.intGradientEnd = -16763503
        Me.AppearanceControl1.CustomAppearance.OverflowButtonAppearance.intGradientMiddle = -11370544
        Me.AppearanceControl1.CustomAppearance.RaftingContainerAppearance.intGradientBegin = -6373643
        Me.AppearanceControl1.CustomAppearance.RaftingContainerAppearance.intGradientEnd = -3876102
        Me.AppearanceControl1.CustomAppearance.SeparatorAppearance.intDark = -9794357
        Me.AppearanceControl1.CustomAppearance.SeparatorAppearance.intLight = -919041
        Me.AppearanceControl1.CustomAppearance.StatusStripAppearance.intGradientBegin = -6373643
        Me.AppearanceControl1.CustomAppearance.StatusStripAppearance.intGradientEnd = -3876102
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.Border = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.ContentPanelGradientBegin = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.DropDownBackground = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.intBorder = -1
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.intContentPanelGradientBegin = -65536
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.intContentPanelGradientEnd = -3876102
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.intDropDownBackground = -2031617
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.intGradientBegin = -1839105
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.intGradientEnd = -8674080
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.intGradientMiddle = -3415556
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.intPanelGradientBegin = -6373643
        Me.AppearanceControl1.CustomAppearance.ToolStripAppearance.intPanelGradientEnd = -3876102
        Me.AppearanceControl1.Preset = TigerMenu.AppearanceControl.enumPresetStyles.Custom
        Me.AppearanceControl1.Renderer.RoundedEdges = True
        '
        'CustomizableMenuStrip1
        '
        Me.CustomizableMenuStrip1.Appearance = Me.AppearanceControl1
        Me.CustomizableMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TA1, Me.TA2, Me.TA3, Me.TA4, Me.TA5})
        Me.CustomizableMenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.CustomizableMenuStrip1.Name = "CustomizableMenuStrip1"
        Me.CustomizableMenuStrip1.Size = New System.Drawing.Size(790, 24)
        Me.CustomizableMenuStrip1.TabIndex = 3
        Me.CustomizableMenuStrip1.Text = "CustomizableMenuStrip1"
        '
        'TA1
        '
        Me.TA1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TA1_1, Me.TA1_2, Me.TA1_3, Me.TA1_4, Me.TA1_5, Me.TA1_6, Me.TA1_7, Me.TA1_9})
        Me.TA1.Name = "TA1"
        Me.TA1.Size = New System.Drawing.Size(91, 20)
        Me.TA1.Text = "ข้อมูลการทำงาน"
        '
        'TA1_1
        '
        Me.TA1_1.Image = CType(resources.GetObject("TA1_1.Image"), System.Drawing.Image)
        Me.TA1_1.Name = "TA1_1"
        Me.TA1_1.Size = New System.Drawing.Size(258, 22)
        Me.TA1_1.Text = "ข้อมูลทะเบียนประวัติ"
        '
        'TA1_2
        '
        Me.TA1_2.Image = CType(resources.GetObject("TA1_2.Image"), System.Drawing.Image)
        Me.TA1_2.Name = "TA1_2"
        Me.TA1_2.Size = New System.Drawing.Size(258, 22)
        Me.TA1_2.Text = "ค้นหาประวัติพนักงานจากฐานทั้งหมด"
        '
        'TA1_3
        '
        Me.TA1_3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TA1_3_1, Me.TA1_3_2})
        Me.TA1_3.Image = CType(resources.GetObject("TA1_3.Image"), System.Drawing.Image)
        Me.TA1_3.Name = "TA1_3"
        Me.TA1_3.Size = New System.Drawing.Size(258, 22)
        Me.TA1_3.Text = "บันทึกการลาสะสม"
        '
        'TA1_3_1
        '
        Me.TA1_3_1.Image = CType(resources.GetObject("TA1_3_1.Image"), System.Drawing.Image)
        Me.TA1_3_1.Name = "TA1_3_1"
        Me.TA1_3_1.Size = New System.Drawing.Size(270, 22)
        Me.TA1_3_1.Text = "ข้อมูลการลาสะสม"
        '
        'TA1_3_2
        '
        Me.TA1_3_2.Image = CType(resources.GetObject("TA1_3_2.Image"), System.Drawing.Image)
        Me.TA1_3_2.Name = "TA1_3_2"
        Me.TA1_3_2.Size = New System.Drawing.Size(270, 22)
        Me.TA1_3_2.Text = "การโอนข้อมูลการลาสะสม Text File เข้าระบบ"
        '
        'TA1_4
        '
        Me.TA1_4.Image = CType(resources.GetObject("TA1_4.Image"), System.Drawing.Image)
        Me.TA1_4.Name = "TA1_4"
        Me.TA1_4.Size = New System.Drawing.Size(258, 22)
        Me.TA1_4.Text = "บันทึกใบลา"
        '
        'TA1_5
        '
        Me.TA1_5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TA1_5_1, Me.TA1_5_2, Me.TA1_5_3, Me.TA1_5_4})
        Me.TA1_5.Image = CType(resources.GetObject("TA1_5.Image"), System.Drawing.Image)
        Me.TA1_5.Name = "TA1_5"
        Me.TA1_5.Size = New System.Drawing.Size(258, 22)
        Me.TA1_5.Text = "บันทึกการขอโอที"
        '
        'TA1_5_1
        '
        Me.TA1_5_1.Image = CType(resources.GetObject("TA1_5_1.Image"), System.Drawing.Image)
        Me.TA1_5_1.Name = "TA1_5_1"
        Me.TA1_5_1.Size = New System.Drawing.Size(296, 22)
        Me.TA1_5_1.Text = "การขอโอทีแบบปกติ"
        '
        'TA1_5_2
        '
        Me.TA1_5_2.Image = CType(resources.GetObject("TA1_5_2.Image"), System.Drawing.Image)
        Me.TA1_5_2.Name = "TA1_5_2"
        Me.TA1_5_2.Size = New System.Drawing.Size(296, 22)
        Me.TA1_5_2.Text = "การขอโอทีแบบพิเศษ"
        '
        'TA1_5_3
        '
        Me.TA1_5_3.Image = CType(resources.GetObject("TA1_5_3.Image"), System.Drawing.Image)
        Me.TA1_5_3.Name = "TA1_5_3"
        Me.TA1_5_3.Size = New System.Drawing.Size(296, 22)
        Me.TA1_5_3.Text = "การขอโอทีแบบอัตโนมัติ"
        '
        'TA1_5_4
        '
        Me.TA1_5_4.Image = CType(resources.GetObject("TA1_5_4.Image"), System.Drawing.Image)
        Me.TA1_5_4.Name = "TA1_5_4"
        Me.TA1_5_4.Size = New System.Drawing.Size(296, 22)
        Me.TA1_5_4.Text = "รับโอทีต่องวดเข้าระบบ จาก Text File (โอทีตกเบิก)"
        '
        'TA1_6
        '
        Me.TA1_6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TA1_6_1, Me.TA1_6_2, Me.TA1_6_3, Me.TA1_6_4, Me.TA1_6_5})
        Me.TA1_6.Image = CType(resources.GetObject("TA1_6.Image"), System.Drawing.Image)
        Me.TA1_6.Name = "TA1_6"
        Me.TA1_6.Size = New System.Drawing.Size(258, 22)
        Me.TA1_6.Text = "บันทึกการตั้งกะงาน"
        '
        'TA1_6_1
        '
        Me.TA1_6_1.Image = CType(resources.GetObject("TA1_6_1.Image"), System.Drawing.Image)
        Me.TA1_6_1.Name = "TA1_6_1"
        Me.TA1_6_1.Size = New System.Drawing.Size(263, 22)
        Me.TA1_6_1.Text = "การตั้งกะงานแต่ละคน"
        '
        'TA1_6_2
        '
        Me.TA1_6_2.Image = CType(resources.GetObject("TA1_6_2.Image"), System.Drawing.Image)
        Me.TA1_6_2.Name = "TA1_6_2"
        Me.TA1_6_2.Size = New System.Drawing.Size(263, 22)
        Me.TA1_6_2.Text = "การเปลี่ยนกะงาน"
        '
        'TA1_6_3
        '
        Me.TA1_6_3.Image = CType(resources.GetObject("TA1_6_3.Image"), System.Drawing.Image)
        Me.TA1_6_3.Name = "TA1_6_3"
        Me.TA1_6_3.Size = New System.Drawing.Size(263, 22)
        Me.TA1_6_3.Text = "การตั้งแม่แบบกะงาน"
        '
        'TA1_6_4
        '
        Me.TA1_6_4.Image = CType(resources.GetObject("TA1_6_4.Image"), System.Drawing.Image)
        Me.TA1_6_4.Name = "TA1_6_4"
        Me.TA1_6_4.Size = New System.Drawing.Size(263, 22)
        Me.TA1_6_4.Text = "ตัวช่วยตั้งกะแม่แบบ"
        '
        'TA1_6_5
        '
        Me.TA1_6_5.Image = CType(resources.GetObject("TA1_6_5.Image"), System.Drawing.Image)
        Me.TA1_6_5.Name = "TA1_6_5"
        Me.TA1_6_5.Size = New System.Drawing.Size(263, 22)
        Me.TA1_6_5.Text = "นำข้อข้อมูลตารางกะงานเข้าระบบ Text File"
        '
        'TA1_7
        '
        Me.TA1_7.Image = CType(resources.GetObject("TA1_7.Image"), System.Drawing.Image)
        Me.TA1_7.Name = "TA1_7"
        Me.TA1_7.Size = New System.Drawing.Size(258, 22)
        Me.TA1_7.Text = "บันทึกพนักงานที่ไม่จ่ายเงินวันหยุดประจำปี"
        '
        'TA1_9
        '
        Me.TA1_9.Image = CType(resources.GetObject("TA1_9.Image"), System.Drawing.Image)
        Me.TA1_9.Name = "TA1_9"
        Me.TA1_9.Size = New System.Drawing.Size(258, 22)
        Me.TA1_9.Text = "ออก"
        '
        'TA2
        '
        Me.TA2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TA2_1, Me.TA2_2, Me.TA2_3, Me.TA2_4, Me.TA2_5, Me.TA2_6, Me.TA2_7, Me.TA2_8, Me.TA2_9, Me.TA2_10})
        Me.TA2.Name = "TA2"
        Me.TA2.Size = New System.Drawing.Size(83, 20)
        Me.TA2.Text = "การประมวลผล"
        '
        'TA2_1
        '
        Me.TA2_1.Image = CType(resources.GetObject("TA2_1.Image"), System.Drawing.Image)
        Me.TA2_1.Name = "TA2_1"
        Me.TA2_1.Size = New System.Drawing.Size(342, 22)
        Me.TA2_1.Text = "รับข้อมูลจากเครื่องบันทึกเวลา"
        '
        'TA2_2
        '
        Me.TA2_2.Image = CType(resources.GetObject("TA2_2.Image"), System.Drawing.Image)
        Me.TA2_2.Name = "TA2_2"
        Me.TA2_2.Size = New System.Drawing.Size(342, 22)
        Me.TA2_2.Text = "ตรวจสอบข้อมูลดิบ"
        '
        'TA2_3
        '
        Me.TA2_3.Image = CType(resources.GetObject("TA2_3.Image"), System.Drawing.Image)
        Me.TA2_3.Name = "TA2_3"
        Me.TA2_3.Size = New System.Drawing.Size(342, 22)
        Me.TA2_3.Text = "เพิ่มข้อมูลเวลา (กลุ่ม)"
        '
        'TA2_4
        '
        Me.TA2_4.Image = CType(resources.GetObject("TA2_4.Image"), System.Drawing.Image)
        Me.TA2_4.Name = "TA2_4"
        Me.TA2_4.Size = New System.Drawing.Size(342, 22)
        Me.TA2_4.Text = "การประมวลผลวันทำงาน"
        '
        'TA2_5
        '
        Me.TA2_5.Image = CType(resources.GetObject("TA2_5.Image"), System.Drawing.Image)
        Me.TA2_5.Name = "TA2_5"
        Me.TA2_5.Size = New System.Drawing.Size(342, 22)
        Me.TA2_5.Text = "ตรวจสอบข้อมูลหลังการประมวลผลวันทำงานแยกตามพนักงาน"
        '
        'TA2_6
        '
        Me.TA2_6.Image = CType(resources.GetObject("TA2_6.Image"), System.Drawing.Image)
        Me.TA2_6.Name = "TA2_6"
        Me.TA2_6.Size = New System.Drawing.Size(342, 22)
        Me.TA2_6.Text = "ตรวจสอบใบลา"
        '
        'TA2_7
        '
        Me.TA2_7.Image = CType(resources.GetObject("TA2_7.Image"), System.Drawing.Image)
        Me.TA2_7.Name = "TA2_7"
        Me.TA2_7.Size = New System.Drawing.Size(342, 22)
        Me.TA2_7.Text = "การประมวลผลวันทำงานส่งระบบเงินเดือน"
        '
        'TA2_8
        '
        Me.TA2_8.Image = CType(resources.GetObject("TA2_8.Image"), System.Drawing.Image)
        Me.TA2_8.Name = "TA2_8"
        Me.TA2_8.Size = New System.Drawing.Size(342, 22)
        Me.TA2_8.Text = "ตรวจสอบข้อมูลหลังการประมวลผลวันทำงานส่งระบบเงินเดือน"
        '
        'TA2_9
        '
        Me.TA2_9.Image = CType(resources.GetObject("TA2_9.Image"), System.Drawing.Image)
        Me.TA2_9.Name = "TA2_9"
        Me.TA2_9.Size = New System.Drawing.Size(342, 22)
        Me.TA2_9.Text = "ประมวลผลส่งระบบเงินเดือน"
        Me.TA2_9.Visible = False
        '
        'TA2_10
        '
        Me.TA2_10.Image = CType(resources.GetObject("TA2_10.Image"), System.Drawing.Image)
        Me.TA2_10.Name = "TA2_10"
        Me.TA2_10.Size = New System.Drawing.Size(342, 22)
        Me.TA2_10.Text = "Export ใบลา CSV"
        Me.TA2_10.Visible = False
        '
        'TA3
        '
        Me.TA3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR1, Me.ToolStripSeparator1, Me.TAR2, Me.TAR4, Me.TAR3, Me.TAR5, Me.ToolStripSeparator3, Me.TAR6, Me.ToolStripSeparator2, Me.TAR7, Me.TAR8, Me.TAR9, Me.TAR10, Me.TAR11, Me.TAR12, Me.TAR13, Me.TAR14, Me.TAR15, Me.TAR16})
        Me.TA3.Name = "TA3"
        Me.TA3.Size = New System.Drawing.Size(52, 20)
        Me.TA3.Text = "รายงาน"
        '
        'TAR1
        '
        Me.TAR1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR1_1, Me.TAR1_2, Me.TAR1_3, Me.TAR_ZaltaDex})
        Me.TAR1.Image = CType(resources.GetObject("TAR1.Image"), System.Drawing.Image)
        Me.TAR1.Name = "TAR1"
        Me.TAR1.Size = New System.Drawing.Size(256, 22)
        Me.TAR1.Text = "รายงานข้อมูลดิบ"
        '
        'TAR1_1
        '
        Me.TAR1_1.Image = CType(resources.GetObject("TAR1_1.Image"), System.Drawing.Image)
        Me.TAR1_1.Name = "TAR1_1"
        Me.TAR1_1.Size = New System.Drawing.Size(301, 22)
        Me.TAR1_1.Text = "รายงานข้อมูลดิบ"
        '
        'TAR1_2
        '
        Me.TAR1_2.Image = CType(resources.GetObject("TAR1_2.Image"), System.Drawing.Image)
        Me.TAR1_2.Name = "TAR1_2"
        Me.TAR1_2.Size = New System.Drawing.Size(301, 22)
        Me.TAR1_2.Text = "รายงานข้อมูลดิบ แสดงวันที่ทุกวัน ที่ไม่ได้รูดบัตร/วัน"
        '
        'TAR1_3
        '
        Me.TAR1_3.Image = CType(resources.GetObject("TAR1_3.Image"), System.Drawing.Image)
        Me.TAR1_3.Name = "TAR1_3"
        Me.TAR1_3.Size = New System.Drawing.Size(301, 22)
        Me.TAR1_3.Text = "รายงานตรวจสอบการเพิ่มเวลา"
        '
        'TAR_ZaltaDex
        '
        Me.TAR_ZaltaDex.Image = CType(resources.GetObject("TAR_ZaltaDex.Image"), System.Drawing.Image)
        Me.TAR_ZaltaDex.Name = "TAR_ZaltaDex"
        Me.TAR_ZaltaDex.Size = New System.Drawing.Size(301, 22)
        Me.TAR_ZaltaDex.Text = "รายงานข้อมูลดิบครั้งแรก-สุดท้าย/วัน  (เข้า-ออก)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(253, 6)
        '
        'TAR2
        '
        Me.TAR2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR2_1, Me.TAR2_2, Me.TAR2_3, Me.TAR2_4, Me.TAR2_5, Me.TAR2_6, Me.TAR2_7, Me.TAR2_8, Me.TAR2_9, Me.TAR2_10, Me.TAR2_11, Me.TAR2_12})
        Me.TAR2.Image = CType(resources.GetObject("TAR2.Image"), System.Drawing.Image)
        Me.TAR2.Name = "TAR2"
        Me.TAR2.Size = New System.Drawing.Size(256, 22)
        Me.TAR2.Text = "รายงานผิดปกติ"
        '
        'TAR2_1
        '
        Me.TAR2_1.Image = CType(resources.GetObject("TAR2_1.Image"), System.Drawing.Image)
        Me.TAR2_1.Name = "TAR2_1"
        Me.TAR2_1.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_1.Text = "รายงานขาดงานติดต่อกัน"
        '
        'TAR2_2
        '
        Me.TAR2_2.Image = CType(resources.GetObject("TAR2_2.Image"), System.Drawing.Image)
        Me.TAR2_2.Name = "TAR2_2"
        Me.TAR2_2.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_2.Text = "รายงานการขาดงาน"
        '
        'TAR2_3
        '
        Me.TAR2_3.Image = CType(resources.GetObject("TAR2_3.Image"), System.Drawing.Image)
        Me.TAR2_3.Name = "TAR2_3"
        Me.TAR2_3.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_3.Text = "รายงานการขาดงาน (เฉพาะที่ไม่ได้รูดบัตรทั้งเข้าและออก)"
        '
        'TAR2_4
        '
        Me.TAR2_4.Image = CType(resources.GetObject("TAR2_4.Image"), System.Drawing.Image)
        Me.TAR2_4.Name = "TAR2_4"
        Me.TAR2_4.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_4.Text = "รายงานการขาดงาน / ออกก่อน"
        '
        'TAR2_5
        '
        Me.TAR2_5.Image = CType(resources.GetObject("TAR2_5.Image"), System.Drawing.Image)
        Me.TAR2_5.Name = "TAR2_5"
        Me.TAR2_5.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_5.Text = "รายงานสรุปผลการมาทำงาน"
        '
        'TAR2_6
        '
        Me.TAR2_6.Image = CType(resources.GetObject("TAR2_6.Image"), System.Drawing.Image)
        Me.TAR2_6.Name = "TAR2_6"
        Me.TAR2_6.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_6.Text = "รายงานมาสาย / ออกก่อน"
        '
        'TAR2_7
        '
        Me.TAR2_7.Image = CType(resources.GetObject("TAR2_7.Image"), System.Drawing.Image)
        Me.TAR2_7.Name = "TAR2_7"
        Me.TAR2_7.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_7.Text = "รายงานการลางาน"
        '
        'TAR2_8
        '
        Me.TAR2_8.Image = CType(resources.GetObject("TAR2_8.Image"), System.Drawing.Image)
        Me.TAR2_8.Name = "TAR2_8"
        Me.TAR2_8.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_8.Text = "รายงานรวมผิดปกติ"
        '
        'TAR2_9
        '
        Me.TAR2_9.Image = CType(resources.GetObject("TAR2_9.Image"), System.Drawing.Image)
        Me.TAR2_9.Name = "TAR2_9"
        Me.TAR2_9.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_9.Text = "รายงานผิดปกติ (การบันทึกเวลาผิดปกติ)"
        Me.TAR2_9.Visible = False
        '
        'TAR2_10
        '
        Me.TAR2_10.Image = CType(resources.GetObject("TAR2_10.Image"), System.Drawing.Image)
        Me.TAR2_10.Name = "TAR2_10"
        Me.TAR2_10.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_10.Text = "รายงานผิดปกติ (พักเกินเวลา)"
        Me.TAR2_10.Visible = False
        '
        'TAR2_11
        '
        Me.TAR2_11.Image = CType(resources.GetObject("TAR2_11.Image"), System.Drawing.Image)
        Me.TAR2_11.Name = "TAR2_11"
        Me.TAR2_11.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_11.Text = "รายงานผิดปกติ (พักน้อยกว่าเวลา)"
        Me.TAR2_11.Visible = False
        '
        'TAR2_12
        '
        Me.TAR2_12.Image = My.Resources.Resources._1352949949_Report
        Me.TAR2_12.Name = "TAR2_12"
        Me.TAR2_12.Size = New System.Drawing.Size(322, 22)
        Me.TAR2_12.Text = "รายงานรวมผิดปกติ (เลือกรายการ)"
        '
        'TAR4
        '
        Me.TAR4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR4_1, Me.TAR4_2, Me.TAR4_3, Me.MNMileria, Me.MN_LandaVel, Me.TAR4_4, Me.TAR4_5, Me.TAR4_6, Me.TAR4_7, Me.TAR4_8, Me.TAR4_9, Me.TAR4_10, Me.TAR4_11, Me.TAR4_12, Me.TAR4_13, Me.TAR4_14, Me.TAR4_15})
        Me.TAR4.Image = CType(resources.GetObject("TAR4.Image"), System.Drawing.Image)
        Me.TAR4.Name = "TAR4"
        Me.TAR4.Size = New System.Drawing.Size(256, 22)
        Me.TAR4.Text = "รายงานข้อมูลหลังการประมวลผลวันทำงาน"
        '
        'TAR4_1
        '
        Me.TAR4_1.Image = CType(resources.GetObject("TAR4_1.Image"), System.Drawing.Image)
        Me.TAR4_1.Name = "TAR4_1"
        Me.TAR4_1.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_1.Text = "รายงานแยกตามพนักงาน"
        '
        'TAR4_2
        '
        Me.TAR4_2.Image = CType(resources.GetObject("TAR4_2.Image"), System.Drawing.Image)
        Me.TAR4_2.Name = "TAR4_2"
        Me.TAR4_2.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_2.Text = "รายงานแยกตามวัน"
        '
        'TAR4_3
        '
        Me.TAR4_3.Image = CType(resources.GetObject("TAR4_3.Image"), System.Drawing.Image)
        Me.TAR4_3.Name = "TAR4_3"
        Me.TAR4_3.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_3.Text = "รายงานสรุปชั่วโมงการทำงานและโอที"
        '
        'MNMileria
        '
        Me.MNMileria.Image = CType(resources.GetObject("MNMileria.Image"), System.Drawing.Image)
        Me.MNMileria.Name = "MNMileria"
        Me.MNMileria.Size = New System.Drawing.Size(405, 22)
        Me.MNMileria.Text = "Working Record"
        '
        'MN_LandaVel
        '
        Me.MN_LandaVel.Image = CType(resources.GetObject("MN_LandaVel.Image"), System.Drawing.Image)
        Me.MN_LandaVel.Name = "MN_LandaVel"
        Me.MN_LandaVel.Size = New System.Drawing.Size(405, 22)
        Me.MN_LandaVel.Text = "Time Work Check Sheet"
        '
        'TAR4_4
        '
        Me.TAR4_4.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_4.Name = "TAR4_4"
        Me.TAR4_4.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_4.Text = "Daily Attendance Statistic"
        Me.TAR4_4.Visible = False
        '
        'TAR4_5
        '
        Me.TAR4_5.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_5.Name = "TAR4_5"
        Me.TAR4_5.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_5.Text = "Daily Attendance, Late Arrival"
        Me.TAR4_5.Visible = False
        '
        'TAR4_6
        '
        Me.TAR4_6.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_6.Name = "TAR4_6"
        Me.TAR4_6.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_6.Text = "Daily Attendance, Early  Departure"
        Me.TAR4_6.Visible = False
        '
        'TAR4_7
        '
        Me.TAR4_7.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_7.Name = "TAR4_7"
        Me.TAR4_7.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_7.Text = "Daily Attendance Absent"
        Me.TAR4_7.Visible = False
        '
        'TAR4_8
        '
        Me.TAR4_8.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_8.Name = "TAR4_8"
        Me.TAR4_8.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_8.Text = "Daily Attendance Not Punch"
        Me.TAR4_8.Visible = False
        '
        'TAR4_9
        '
        Me.TAR4_9.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_9.Name = "TAR4_9"
        Me.TAR4_9.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_9.Text = "Daily Attendance  Punch on Day Off"
        Me.TAR4_9.Visible = False
        '
        'TAR4_10
        '
        Me.TAR4_10.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_10.Name = "TAR4_10"
        Me.TAR4_10.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_10.Text = "Daily Attendance  Punch on Leave"
        Me.TAR4_10.Visible = False
        '
        'TAR4_11
        '
        Me.TAR4_11.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_11.Name = "TAR4_11"
        Me.TAR4_11.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_11.Text = "Daily Leave Report"
        Me.TAR4_11.Visible = False
        '
        'TAR4_12
        '
        Me.TAR4_12.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_12.Name = "TAR4_12"
        Me.TAR4_12.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_12.Text = "Daily Attendance,Late ,Early,Absent,Not Punch,Overtime,Leave"
        Me.TAR4_12.Visible = False
        '
        'TAR4_13
        '
        Me.TAR4_13.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_13.Name = "TAR4_13"
        Me.TAR4_13.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_13.Text = "Working Shift Table with Comment"
        Me.TAR4_13.Visible = False
        '
        'TAR4_14
        '
        Me.TAR4_14.Image = My.Resources.Resources._1352949949_Report
        Me.TAR4_14.Name = "TAR4_14"
        Me.TAR4_14.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_14.Text = "Attendance statistic For Payroll,All Statistics,Period"
        Me.TAR4_14.Visible = False
        '
        'TAR4_15
        '
        Me.TAR4_15.Image = CType(resources.GetObject("TAR4_15.Image"), System.Drawing.Image)
        Me.TAR4_15.Name = "TAR4_15"
        Me.TAR4_15.Size = New System.Drawing.Size(405, 22)
        Me.TAR4_15.Text = "รายงานแยกตามพนักงาน (Modify)"
        Me.TAR4_15.Visible = False
        '
        'TAR3
        '
        Me.TAR3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR3_1, Me.TAR3_2})
        Me.TAR3.Image = CType(resources.GetObject("TAR3.Image"), System.Drawing.Image)
        Me.TAR3.Name = "TAR3"
        Me.TAR3.Size = New System.Drawing.Size(256, 22)
        Me.TAR3.Text = "รายงานการมาปฏิบัติงาน"
        '
        'TAR3_1
        '
        Me.TAR3_1.Image = CType(resources.GetObject("TAR3_1.Image"), System.Drawing.Image)
        Me.TAR3_1.Name = "TAR3_1"
        Me.TAR3_1.Size = New System.Drawing.Size(223, 22)
        Me.TAR3_1.Text = "สรุปจำนวนพนักงานต่อวัน"
        '
        'TAR3_2
        '
        Me.TAR3_2.Image = CType(resources.GetObject("TAR3_2.Image"), System.Drawing.Image)
        Me.TAR3_2.Name = "TAR3_2"
        Me.TAR3_2.Size = New System.Drawing.Size(223, 22)
        Me.TAR3_2.Text = "สรุป % การมาทำงานของพนักงาน"
        '
        'TAR5
        '
        Me.TAR5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR5_1, Me.TAR5_2, Me.TAR5_3, Me.TAR5_4, Me.TAR5_5, Me.TAR5_6, Me.TAR5_7, Me.TAR5_8})
        Me.TAR5.Image = CType(resources.GetObject("TAR5.Image"), System.Drawing.Image)
        Me.TAR5.Name = "TAR5"
        Me.TAR5.Size = New System.Drawing.Size(256, 22)
        Me.TAR5.Text = "รายงานการทำโอที"
        '
        'TAR5_1
        '
        Me.TAR5_1.Image = CType(resources.GetObject("TAR5_1.Image"), System.Drawing.Image)
        Me.TAR5_1.Name = "TAR5_1"
        Me.TAR5_1.Size = New System.Drawing.Size(259, 22)
        Me.TAR5_1.Text = "รายงานการทำโอทีแยกตามวันทำงาน"
        '
        'TAR5_2
        '
        Me.TAR5_2.Image = CType(resources.GetObject("TAR5_2.Image"), System.Drawing.Image)
        Me.TAR5_2.Name = "TAR5_2"
        Me.TAR5_2.Size = New System.Drawing.Size(259, 22)
        Me.TAR5_2.Text = "รายงานการทำโอทีแยกตามพนักงาน"
        '
        'TAR5_3
        '
        Me.TAR5_3.Image = CType(resources.GetObject("TAR5_3.Image"), System.Drawing.Image)
        Me.TAR5_3.Name = "TAR5_3"
        Me.TAR5_3.Size = New System.Drawing.Size(259, 22)
        Me.TAR5_3.Text = "รายงานการทำโอทีแยกตามพนักงานใบสรุป"
        '
        'TAR5_4
        '
        Me.TAR5_4.Image = CType(resources.GetObject("TAR5_4.Image"), System.Drawing.Image)
        Me.TAR5_4.Name = "TAR5_4"
        Me.TAR5_4.Size = New System.Drawing.Size(259, 22)
        Me.TAR5_4.Text = "รายงานตรวจสอบโอทีปกติ"
        '
        'TAR5_5
        '
        Me.TAR5_5.Image = CType(resources.GetObject("TAR5_5.Image"), System.Drawing.Image)
        Me.TAR5_5.Name = "TAR5_5"
        Me.TAR5_5.Size = New System.Drawing.Size(259, 22)
        Me.TAR5_5.Text = "รายงานสรุปค่าแรงพนักงาน"
        '
        'TAR5_6
        '
        Me.TAR5_6.Image = CType(resources.GetObject("TAR5_6.Image"), System.Drawing.Image)
        Me.TAR5_6.Name = "TAR5_6"
        Me.TAR5_6.Size = New System.Drawing.Size(259, 22)
        Me.TAR5_6.Text = "รายงานสรุปชั่วโมงการมาทำงาน และโอที"
        '
        'TAR5_7
        '
        Me.TAR5_7.Image = CType(resources.GetObject("TAR5_7.Image"), System.Drawing.Image)
        Me.TAR5_7.Name = "TAR5_7"
        Me.TAR5_7.Size = New System.Drawing.Size(259, 22)
        Me.TAR5_7.Text = "รายงานโอทีตกเบิก"
        '
        'TAR5_8
        '
        Me.TAR5_8.Image = My.Resources.Resources._1352949949_Report
        Me.TAR5_8.Name = "TAR5_8"
        Me.TAR5_8.Size = New System.Drawing.Size(259, 22)
        Me.TAR5_8.Text = "รายงานการนับครั้งโอที/ลา/ขาดงาน"
        Me.TAR5_8.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(253, 6)
        '
        'TAR6
        '
        Me.TAR6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR6_1, Me.TAR6_2, Me.TAR6_3, Me.TAR6_4, Me.TAR6_5})
        Me.TAR6.Image = CType(resources.GetObject("TAR6.Image"), System.Drawing.Image)
        Me.TAR6.Name = "TAR6"
        Me.TAR6.Size = New System.Drawing.Size(256, 22)
        Me.TAR6.Text = "รายงานสรุปส่งระบบเงินเดือน"
        '
        'TAR6_1
        '
        Me.TAR6_1.Image = CType(resources.GetObject("TAR6_1.Image"), System.Drawing.Image)
        Me.TAR6_1.Name = "TAR6_1"
        Me.TAR6_1.Size = New System.Drawing.Size(282, 22)
        Me.TAR6_1.Text = "รายงานสรุปยอดส่งเงินเดือน ตามพนักงาน"
        '
        'TAR6_2
        '
        Me.TAR6_2.Image = CType(resources.GetObject("TAR6_2.Image"), System.Drawing.Image)
        Me.TAR6_2.Name = "TAR6_2"
        Me.TAR6_2.Size = New System.Drawing.Size(282, 22)
        Me.TAR6_2.Text = "รายงานสรุปยอดส่งเงินเดือน ตามเดือน แบบที่ 1"
        '
        'TAR6_3
        '
        Me.TAR6_3.Image = CType(resources.GetObject("TAR6_3.Image"), System.Drawing.Image)
        Me.TAR6_3.Name = "TAR6_3"
        Me.TAR6_3.Size = New System.Drawing.Size(282, 22)
        Me.TAR6_3.Text = "รายงานสรุปยอดส่งเงินเดือน ตามเดือน แบบที่ 2"
        '
        'TAR6_4
        '
        Me.TAR6_4.Image = CType(resources.GetObject("TAR6_4.Image"), System.Drawing.Image)
        Me.TAR6_4.Name = "TAR6_4"
        Me.TAR6_4.Size = New System.Drawing.Size(282, 22)
        Me.TAR6_4.Text = "รายงานส่งระบบเงินเดือน เฉพาะรายการได้กับโอที"
        '
        'TAR6_5
        '
        Me.TAR6_5.Image = My.Resources.Resources.Modify2
        Me.TAR6_5.Name = "TAR6_5"
        Me.TAR6_5.Size = New System.Drawing.Size(282, 22)
        Me.TAR6_5.Text = "รายงานสรุปยอดส่งเงินเดือน"
        Me.TAR6_5.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(253, 6)
        '
        'TAR7
        '
        Me.TAR7.Image = CType(resources.GetObject("TAR7.Image"), System.Drawing.Image)
        Me.TAR7.Name = "TAR7"
        Me.TAR7.Size = New System.Drawing.Size(256, 22)
        Me.TAR7.Text = "รายงานใบคำร้องขอโอที"
        '
        'TAR8
        '
        Me.TAR8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR8_1, Me.TAR8_2, Me.TAR8_3, Me.TAR8_4})
        Me.TAR8.Image = CType(resources.GetObject("TAR8.Image"), System.Drawing.Image)
        Me.TAR8.Name = "TAR8"
        Me.TAR8.Size = New System.Drawing.Size(256, 22)
        Me.TAR8.Text = "รายงานการบันทึกการขอโอที"
        '
        'TAR8_1
        '
        Me.TAR8_1.Image = CType(resources.GetObject("TAR8_1.Image"), System.Drawing.Image)
        Me.TAR8_1.Name = "TAR8_1"
        Me.TAR8_1.Size = New System.Drawing.Size(216, 22)
        Me.TAR8_1.Text = "การขอโอทีปกติ"
        '
        'TAR8_2
        '
        Me.TAR8_2.Image = CType(resources.GetObject("TAR8_2.Image"), System.Drawing.Image)
        Me.TAR8_2.Name = "TAR8_2"
        Me.TAR8_2.Size = New System.Drawing.Size(216, 22)
        Me.TAR8_2.Text = "การขอโอทีพิเศษ"
        '
        'TAR8_3
        '
        Me.TAR8_3.Image = CType(resources.GetObject("TAR8_3.Image"), System.Drawing.Image)
        Me.TAR8_3.Name = "TAR8_3"
        Me.TAR8_3.Size = New System.Drawing.Size(216, 22)
        Me.TAR8_3.Text = "การขอโอทีอัตโนมัติ"
        '
        'TAR8_4
        '
        Me.TAR8_4.Image = CType(resources.GetObject("TAR8_4.Image"), System.Drawing.Image)
        Me.TAR8_4.Name = "TAR8_4"
        Me.TAR8_4.Size = New System.Drawing.Size(216, 22)
        Me.TAR8_4.Text = "ตรวจสอบการขอโอทีปกติ (web)"
        '
        'TAR9
        '
        Me.TAR9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR9_1, Me.TAR9_2, Me.TAR9_3, Me.TAR9_4, Me.TAR9_5})
        Me.TAR9.Image = CType(resources.GetObject("TAR9.Image"), System.Drawing.Image)
        Me.TAR9.Name = "TAR9"
        Me.TAR9.Size = New System.Drawing.Size(256, 22)
        Me.TAR9.Text = "รายงานการตั้งกะ"
        '
        'TAR9_1
        '
        Me.TAR9_1.Image = CType(resources.GetObject("TAR9_1.Image"), System.Drawing.Image)
        Me.TAR9_1.Name = "TAR9_1"
        Me.TAR9_1.Size = New System.Drawing.Size(194, 22)
        Me.TAR9_1.Text = "รายงานแยกตามเดือน"
        '
        'TAR9_2
        '
        Me.TAR9_2.Image = CType(resources.GetObject("TAR9_2.Image"), System.Drawing.Image)
        Me.TAR9_2.Name = "TAR9_2"
        Me.TAR9_2.Size = New System.Drawing.Size(194, 22)
        Me.TAR9_2.Text = "รายงานแยกตามพนักงาน"
        '
        'TAR9_3
        '
        Me.TAR9_3.Image = CType(resources.GetObject("TAR9_3.Image"), System.Drawing.Image)
        Me.TAR9_3.Name = "TAR9_3"
        Me.TAR9_3.Size = New System.Drawing.Size(194, 22)
        Me.TAR9_3.Text = "รายงานการขอเปลี่ยนกะงาน"
        '
        'TAR9_4
        '
        Me.TAR9_4.Image = CType(resources.GetObject("TAR9_4.Image"), System.Drawing.Image)
        Me.TAR9_4.Name = "TAR9_4"
        Me.TAR9_4.Size = New System.Drawing.Size(194, 22)
        Me.TAR9_4.Text = "รายงานกะแม่แบบ"
        '
        'TAR9_5
        '
        Me.TAR9_5.Image = My.Resources.Resources._1352949949_Report
        Me.TAR9_5.Name = "TAR9_5"
        Me.TAR9_5.Size = New System.Drawing.Size(194, 22)
        Me.TAR9_5.Text = "รายงานสลับเปลี่ยนวันหยุด"
        Me.TAR9_5.Visible = False
        '
        'TAR10
        '
        Me.TAR10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR10_1, Me.TAR10_2, Me.TAR10_3, Me.TAR10_4, Me.TAR10_5, Me.TAR10_6, Me.TAR10_7, Me.TAR10_8})
        Me.TAR10.Image = CType(resources.GetObject("TAR10.Image"), System.Drawing.Image)
        Me.TAR10.Name = "TAR10"
        Me.TAR10.Size = New System.Drawing.Size(256, 22)
        Me.TAR10.Text = "รายงานการลางาน"
        '
        'TAR10_1
        '
        Me.TAR10_1.Image = CType(resources.GetObject("TAR10_1.Image"), System.Drawing.Image)
        Me.TAR10_1.Name = "TAR10_1"
        Me.TAR10_1.Size = New System.Drawing.Size(237, 22)
        Me.TAR10_1.Text = "สรุปใบลา"
        '
        'TAR10_2
        '
        Me.TAR10_2.Image = CType(resources.GetObject("TAR10_2.Image"), System.Drawing.Image)
        Me.TAR10_2.Name = "TAR10_2"
        Me.TAR10_2.Size = New System.Drawing.Size(237, 22)
        Me.TAR10_2.Text = "รายงานตรวจสอบใบลางาน (web)"
        '
        'TAR10_3
        '
        Me.TAR10_3.Image = CType(resources.GetObject("TAR10_3.Image"), System.Drawing.Image)
        Me.TAR10_3.Name = "TAR10_3"
        Me.TAR10_3.Size = New System.Drawing.Size(237, 22)
        Me.TAR10_3.Text = "พิมพ์ใบลา"
        '
        'TAR10_4
        '
        Me.TAR10_4.Image = CType(resources.GetObject("TAR10_4.Image"), System.Drawing.Image)
        Me.TAR10_4.Name = "TAR10_4"
        Me.TAR10_4.Size = New System.Drawing.Size(237, 22)
        Me.TAR10_4.Text = "รายงานพักร้อน"
        '
        'TAR10_5
        '
        Me.TAR10_5.Image = CType(resources.GetObject("TAR10_5.Image"), System.Drawing.Image)
        Me.TAR10_5.Name = "TAR10_5"
        Me.TAR10_5.Size = New System.Drawing.Size(237, 22)
        Me.TAR10_5.Text = "รายงานสิทธิ์การลางานคงเหลือ/ใช้ไป"
        '
        'TAR10_6
        '
        Me.TAR10_6.Image = CType(resources.GetObject("TAR10_6.Image"), System.Drawing.Image)
        Me.TAR10_6.Name = "TAR10_6"
        Me.TAR10_6.Size = New System.Drawing.Size(237, 22)
        Me.TAR10_6.Text = "รายงานการลาประเภทต่างๆ"
        '
        'TAR10_7
        '
        Me.TAR10_7.Image = My.Resources.Resources._1352949949_Report
        Me.TAR10_7.Name = "TAR10_7"
        Me.TAR10_7.Size = New System.Drawing.Size(237, 22)
        Me.TAR10_7.Text = "ตรวจสอบสิทธิ์การลาคงเหลือใช้ไป"
        Me.TAR10_7.Visible = False
        '
        'TAR10_8
        '
        Me.TAR10_8.Image = My.Resources.Resources._1352949949_Report
        Me.TAR10_8.Name = "TAR10_8"
        Me.TAR10_8.Size = New System.Drawing.Size(237, 22)
        Me.TAR10_8.Text = "รายงานตรวจสอบโอทีสะสมเป็นวันหยุด"
        '
        'TAR11
        '
        Me.TAR11.Image = CType(resources.GetObject("TAR11.Image"), System.Drawing.Image)
        Me.TAR11.Name = "TAR11"
        Me.TAR11.Size = New System.Drawing.Size(256, 22)
        Me.TAR11.Text = "รายงานการลาสะสม"
        '
        'TAR12
        '
        Me.TAR12.Image = CType(resources.GetObject("TAR12.Image"), System.Drawing.Image)
        Me.TAR12.Name = "TAR12"
        Me.TAR12.Size = New System.Drawing.Size(256, 22)
        Me.TAR12.Text = "รายงาน ManHour"
        '
        'TAR13
        '
        Me.TAR13.Image = CType(resources.GetObject("TAR13.Image"), System.Drawing.Image)
        Me.TAR13.Name = "TAR13"
        Me.TAR13.Size = New System.Drawing.Size(256, 22)
        Me.TAR13.Text = "รายงานเบี้ยขยัน"
        '
        'TAR14
        '
        Me.TAR14.Image = CType(resources.GetObject("TAR14.Image"), System.Drawing.Image)
        Me.TAR14.Name = "TAR14"
        Me.TAR14.Size = New System.Drawing.Size(256, 22)
        Me.TAR14.Text = "รายงานการโอนสิทธิ์พักร้อน"
        '
        'TAR15
        '
        Me.TAR15.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TAR15_1, Me.TAR15_2, Me.TAR15_3, Me.TAR15_4, Me.TAR15_5, Me.TAR15_6, Me.TAR15_7, Me.TAR15_8, Me.TAR15_9, Me.TAR15_10})
        Me.TAR15.Image = CType(resources.GetObject("TAR15.Image"), System.Drawing.Image)
        Me.TAR15.Name = "TAR15"
        Me.TAR15.Size = New System.Drawing.Size(256, 22)
        Me.TAR15.Text = "รายงานการตั้งค่า"
        '
        'TAR15_1
        '
        Me.TAR15_1.Image = CType(resources.GetObject("TAR15_1.Image"), System.Drawing.Image)
        Me.TAR15_1.Name = "TAR15_1"
        Me.TAR15_1.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_1.Text = "รายงานการตั้งค่าบริษัท"
        '
        'TAR15_2
        '
        Me.TAR15_2.Image = CType(resources.GetObject("TAR15_2.Image"), System.Drawing.Image)
        Me.TAR15_2.Name = "TAR15_2"
        Me.TAR15_2.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_2.Text = "รายงานการตั้งค่ากะงาน แบบที่ 1"
        '
        'TAR15_3
        '
        Me.TAR15_3.Image = CType(resources.GetObject("TAR15_3.Image"), System.Drawing.Image)
        Me.TAR15_3.Name = "TAR15_3"
        Me.TAR15_3.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_3.Text = "รายงานการตั้งค่ากะงาน แบบที่ 2"
        '
        'TAR15_4
        '
        Me.TAR15_4.Image = CType(resources.GetObject("TAR15_4.Image"), System.Drawing.Image)
        Me.TAR15_4.Name = "TAR15_4"
        Me.TAR15_4.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_4.Text = "รายงานการตั้งค่าการปัดเวลา"
        '
        'TAR15_5
        '
        Me.TAR15_5.Image = CType(resources.GetObject("TAR15_5.Image"), System.Drawing.Image)
        Me.TAR15_5.Name = "TAR15_5"
        Me.TAR15_5.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_5.Text = "รายงานการตั้งค่าการลา"
        '
        'TAR15_6
        '
        Me.TAR15_6.Image = CType(resources.GetObject("TAR15_6.Image"), System.Drawing.Image)
        Me.TAR15_6.Name = "TAR15_6"
        Me.TAR15_6.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_6.Text = "รายงานการตั้งวันหยุดประจำปี"
        '
        'TAR15_7
        '
        Me.TAR15_7.Image = CType(resources.GetObject("TAR15_7.Image"), System.Drawing.Image)
        Me.TAR15_7.Name = "TAR15_7"
        Me.TAR15_7.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_7.Text = "รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน"
        '
        'TAR15_8
        '
        Me.TAR15_8.Image = CType(resources.GetObject("TAR15_8.Image"), System.Drawing.Image)
        Me.TAR15_8.Name = "TAR15_8"
        Me.TAR15_8.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_8.Text = "รายงานชื่อการลา"
        '
        'TAR15_9
        '
        Me.TAR15_9.Image = CType(resources.GetObject("TAR15_9.Image"), System.Drawing.Image)
        Me.TAR15_9.Name = "TAR15_9"
        Me.TAR15_9.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_9.Text = "รายงานการตั้งค่าเรื่องบันทึกเวลา"
        '
        'TAR15_10
        '
        Me.TAR15_10.Image = CType(resources.GetObject("TAR15_10.Image"), System.Drawing.Image)
        Me.TAR15_10.Name = "TAR15_10"
        Me.TAR15_10.Size = New System.Drawing.Size(289, 22)
        Me.TAR15_10.Text = "รายงานการตั้งค่าประวัติพนักงาน"
        '
        'TAR16
        '
        Me.TAR16.Image = CType(resources.GetObject("TAR16.Image"), System.Drawing.Image)
        Me.TAR16.Name = "TAR16"
        Me.TAR16.Size = New System.Drawing.Size(256, 22)
        Me.TAR16.Text = "ATTENDANCE OVER TIME REOPRT"
        Me.TAR16.Visible = False
        '
        'TA4
        '
        Me.TA4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TA4_1, Me.TA4_2, Me.TA4_3, Me.TA4_4, Me.TA4_5, Me.TA4_6, Me.TA4_7, Me.TA4_8, Me.TA4_9, Me.TA4_17, Me.TA4_18, Me.TA4_10, Me.TA4_11, Me.TA4_12, Me.TA4_13, Me.TA4_14, Me.TA4_15, Me.TA4_16})
        Me.TA4.Name = "TA4"
        Me.TA4.Size = New System.Drawing.Size(58, 20)
        Me.TA4.Text = "เครื่องมือ"
        '
        'TA4_1
        '
        Me.TA4_1.Image = CType(resources.GetObject("TA4_1.Image"), System.Drawing.Image)
        Me.TA4_1.Name = "TA4_1"
        Me.TA4_1.Size = New System.Drawing.Size(245, 22)
        Me.TA4_1.Text = "เปลี่ยนรหัสผ่าน"
        '
        'TA4_2
        '
        Me.TA4_2.Image = CType(resources.GetObject("TA4_2.Image"), System.Drawing.Image)
        Me.TA4_2.Name = "TA4_2"
        Me.TA4_2.Size = New System.Drawing.Size(245, 22)
        Me.TA4_2.Text = "คำนวนเบี้ยขยัน"
        '
        'TA4_3
        '
        Me.TA4_3.Image = CType(resources.GetObject("TA4_3.Image"), System.Drawing.Image)
        Me.TA4_3.Name = "TA4_3"
        Me.TA4_3.Size = New System.Drawing.Size(245, 22)
        Me.TA4_3.Text = "ตัวช่วยตั้งค่า"
        '
        'TA4_4
        '
        Me.TA4_4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TA4_4_1, Me.TA4_4_2, Me.TA4_4_3, Me.TA4_4_4})
        Me.TA4_4.Image = CType(resources.GetObject("TA4_4.Image"), System.Drawing.Image)
        Me.TA4_4.Name = "TA4_4"
        Me.TA4_4.Size = New System.Drawing.Size(245, 22)
        Me.TA4_4.Text = "การโอนสิทธิ์พักร้อน"
        '
        'TA4_4_1
        '
        Me.TA4_4_1.Image = CType(resources.GetObject("TA4_4_1.Image"), System.Drawing.Image)
        Me.TA4_4_1.Name = "TA4_4_1"
        Me.TA4_4_1.Size = New System.Drawing.Size(199, 22)
        Me.TA4_4_1.Text = "ประจำปี"
        '
        'TA4_4_2
        '
        Me.TA4_4_2.Image = CType(resources.GetObject("TA4_4_2.Image"), System.Drawing.Image)
        Me.TA4_4_2.Name = "TA4_4_2"
        Me.TA4_4_2.Size = New System.Drawing.Size(199, 22)
        Me.TA4_4_2.Text = "การนำสิทธิ์พักร้อนเข้าระบบ"
        '
        'TA4_4_3
        '
        Me.TA4_4_3.Image = CType(resources.GetObject("TA4_4_3.Image"), System.Drawing.Image)
        Me.TA4_4_3.Name = "TA4_4_3"
        Me.TA4_4_3.Size = New System.Drawing.Size(199, 22)
        Me.TA4_4_3.Text = "การกำหนดพักร้อนตามระดับ"
        Me.TA4_4_3.Visible = False
        '
        'TA4_4_4
        '
        Me.TA4_4_4.Image = CType(resources.GetObject("TA4_4_4.Image"), System.Drawing.Image)
        Me.TA4_4_4.Name = "TA4_4_4"
        Me.TA4_4_4.Size = New System.Drawing.Size(199, 22)
        Me.TA4_4_4.Text = "ตัดพักร้อนสะสม"
        Me.TA4_4_4.Visible = False
        '
        'TA4_5
        '
        Me.TA4_5.Image = CType(resources.GetObject("TA4_5.Image"), System.Drawing.Image)
        Me.TA4_5.Name = "TA4_5"
        Me.TA4_5.Size = New System.Drawing.Size(245, 22)
        Me.TA4_5.Text = "ส่งออก Excel (XML)"
        '
        'TA4_6
        '
        Me.TA4_6.Image = CType(resources.GetObject("TA4_6.Image"), System.Drawing.Image)
        Me.TA4_6.Name = "TA4_6"
        Me.TA4_6.Size = New System.Drawing.Size(245, 22)
        Me.TA4_6.Text = "การลบข้อมูลจากระบบ"
        '
        'TA4_7
        '
        Me.TA4_7.Image = CType(resources.GetObject("TA4_7.Image"), System.Drawing.Image)
        Me.TA4_7.Name = "TA4_7"
        Me.TA4_7.Size = New System.Drawing.Size(245, 22)
        Me.TA4_7.Text = "ส่งวันทำงานไประบบเงินเดือน XML File"
        '
        'TA4_8
        '
        Me.TA4_8.Image = CType(resources.GetObject("TA4_8.Image"), System.Drawing.Image)
        Me.TA4_8.Name = "TA4_8"
        Me.TA4_8.Size = New System.Drawing.Size(245, 22)
        Me.TA4_8.Text = "อนุมัติใบลาจาก Web"
        '
        'TA4_9
        '
        Me.TA4_9.Image = CType(resources.GetObject("TA4_9.Image"), System.Drawing.Image)
        Me.TA4_9.Name = "TA4_9"
        Me.TA4_9.Size = New System.Drawing.Size(245, 22)
        Me.TA4_9.Text = "อนุมัติ การขอโอทีจาก Web"
        '
        'TA4_17
        '
        Me.TA4_17.Image = CType(resources.GetObject("TA4_17.Image"), System.Drawing.Image)
        Me.TA4_17.Name = "TA4_17"
        Me.TA4_17.Size = New System.Drawing.Size(245, 22)
        Me.TA4_17.Text = "อนุมัติการลงเวลา web"
        '
        'TA4_18
        '
        Me.TA4_18.Image = CType(resources.GetObject("TA4_18.Image"), System.Drawing.Image)
        Me.TA4_18.Name = "TA4_18"
        Me.TA4_18.Size = New System.Drawing.Size(245, 22)
        Me.TA4_18.Text = "อนุมัติ การขอโอทีพิเศษจาก Web"
        Me.TA4_18.Visible = False
        '
        'TA4_10
        '
        Me.TA4_10.Name = "TA4_10"
        Me.TA4_10.Size = New System.Drawing.Size(245, 22)
        Me.TA4_10.Text = "โอนข้อมูลใบลา"
        '
        'TA4_11
        '
        Me.TA4_11.Name = "TA4_11"
        Me.TA4_11.Size = New System.Drawing.Size(245, 22)
        Me.TA4_11.Text = "Export data"
        '
        'TA4_12
        '
        Me.TA4_12.Image = CType(resources.GetObject("TA4_12.Image"), System.Drawing.Image)
        Me.TA4_12.Name = "TA4_12"
        Me.TA4_12.Size = New System.Drawing.Size(245, 22)
        Me.TA4_12.Text = "การประเมิลผล "
        Me.TA4_12.Visible = False
        '
        'TA4_13
        '
        Me.TA4_13.Image = CType(resources.GetObject("TA4_13.Image"), System.Drawing.Image)
        Me.TA4_13.Name = "TA4_13"
        Me.TA4_13.Size = New System.Drawing.Size(245, 22)
        Me.TA4_13.Text = "คำนวณเงิน ค่าเซอร์วิส"
        Me.TA4_13.Visible = False
        '
        'TA4_14
        '
        Me.TA4_14.Image = CType(resources.GetObject("TA4_14.Image"), System.Drawing.Image)
        Me.TA4_14.Name = "TA4_14"
        Me.TA4_14.Size = New System.Drawing.Size(245, 22)
        Me.TA4_14.Text = "โอนโอทีสะสม/วันหยุดประจำปีสะสม"
        Me.TA4_14.Visible = False
        '
        'TA4_15
        '
        Me.TA4_15.Image = My.Resources.Resources.Folder___Documents_f16
        Me.TA4_15.Name = "TA4_15"
        Me.TA4_15.Size = New System.Drawing.Size(245, 22)
        Me.TA4_15.Text = "อนุมัติการขอเปลี่ยนวันหยุด"
        Me.TA4_15.Visible = False
        '
        'TA4_16
        '
        Me.TA4_16.Image = CType(resources.GetObject("TA4_16.Image"), System.Drawing.Image)
        Me.TA4_16.Name = "TA4_16"
        Me.TA4_16.Size = New System.Drawing.Size(245, 22)
        Me.TA4_16.Text = "การตั้งค่าสำหรับเครื่องผู้ใช้งาน"
        '
        'TA5
        '
        Me.TA5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TA5_1, Me.TA5_2, Me.TA5_3, Me.TA5_5, Me.TA5_6, Me.TA5_4, Me.TA5_7, Me.TA5_8, Me.TA5_9})
        Me.TA5.Name = "TA5"
        Me.TA5.Size = New System.Drawing.Size(74, 20)
        Me.TA5.Text = "การติดตั้งค่า"
        '
        'TA5_1
        '
        Me.TA5_1.Image = CType(resources.GetObject("TA5_1.Image"), System.Drawing.Image)
        Me.TA5_1.Name = "TA5_1"
        Me.TA5_1.Size = New System.Drawing.Size(229, 22)
        Me.TA5_1.Text = "ตั้งค่าบริษัท"
        '
        'TA5_2
        '
        Me.TA5_2.Image = CType(resources.GetObject("TA5_2.Image"), System.Drawing.Image)
        Me.TA5_2.Name = "TA5_2"
        Me.TA5_2.Size = New System.Drawing.Size(229, 22)
        Me.TA5_2.Text = "ตั้งชื่อการลา"
        '
        'TA5_3
        '
        Me.TA5_3.Image = CType(resources.GetObject("TA5_3.Image"), System.Drawing.Image)
        Me.TA5_3.Name = "TA5_3"
        Me.TA5_3.Size = New System.Drawing.Size(229, 22)
        Me.TA5_3.Text = "ตั้งค่าสถานะการลงเวลา"
        '
        'TA5_5
        '
        Me.TA5_5.Image = CType(resources.GetObject("TA5_5.Image"), System.Drawing.Image)
        Me.TA5_5.Name = "TA5_5"
        Me.TA5_5.Size = New System.Drawing.Size(229, 22)
        Me.TA5_5.Text = "ตัวช่วยตั้งค่าบริษัท"
        '
        'TA5_6
        '
        Me.TA5_6.Image = CType(resources.GetObject("TA5_6.Image"), System.Drawing.Image)
        Me.TA5_6.Name = "TA5_6"
        Me.TA5_6.Size = New System.Drawing.Size(229, 22)
        Me.TA5_6.Text = "ตั้งค่ารายงาน ISO"
        '
        'TA5_4
        '
        Me.TA5_4.Image = CType(resources.GetObject("TA5_4.Image"), System.Drawing.Image)
        Me.TA5_4.Name = "TA5_4"
        Me.TA5_4.Size = New System.Drawing.Size(229, 22)
        Me.TA5_4.Text = "การคิดแต้มสะสม"
        '
        'TA5_7
        '
        Me.TA5_7.Image = CType(resources.GetObject("TA5_7.Image"), System.Drawing.Image)
        Me.TA5_7.Name = "TA5_7"
        Me.TA5_7.Size = New System.Drawing.Size(229, 22)
        Me.TA5_7.Text = "กำหนดวันที่ห้ามประมวลผลย้อนหลัง"
        '
        'TA5_8
        '
        Me.TA5_8.Image = CType(resources.GetObject("TA5_8.Image"), System.Drawing.Image)
        Me.TA5_8.Name = "TA5_8"
        Me.TA5_8.Size = New System.Drawing.Size(229, 22)
        Me.TA5_8.Text = "ตรวจสอบการใช้งานระบบ"
        '
        'TA5_9
        '
        Me.TA5_9.Image = CType(resources.GetObject("TA5_9.Image"), System.Drawing.Image)
        Me.TA5_9.Name = "TA5_9"
        Me.TA5_9.Size = New System.Drawing.Size(229, 22)
        Me.TA5_9.Text = "เกี่ยวกับโปรแกรม"
        '
        'frmMainE_Plus
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(790, 534)
        Me.Controls.Add(Me.CustomizableMenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmMainE_Plus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ระบบเวลา"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.CustomizableMenuStrip1.ResumeLayout(False)
        Me.CustomizableMenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
