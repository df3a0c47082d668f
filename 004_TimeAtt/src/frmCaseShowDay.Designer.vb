<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaseShowDay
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaseShowDay))
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.OT6E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT5E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT4E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT3E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT2E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT6S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT5S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT4S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT3S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT2S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT1E = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.OT1S = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Button1 = New System.Windows.Forms.Button
        Me.gexTableL = New Janus.Windows.GridEX.GridEX
        Me.Button2 = New System.Windows.Forms.Button
        Me.TimeOut2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.TimeOut1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TimeIn2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.TimeIn1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.L5 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.L4 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.L3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.L2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.L1 = New System.Windows.Forms.Label
        Me.Shift = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Beforce1 = New System.Windows.Forms.TextBox
        Me.Beforce2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Late1 = New System.Windows.Forms.TextBox
        Me.Late2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.BeforceB1 = New System.Windows.Forms.TextBox
        Me.BeforceB2 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.LateB1 = New System.Windows.Forms.TextBox
        Me.LateB2 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.xgp2.SuspendLayout()
        CType(Me.gexTableL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.Controls.Add(Me.Label10)
        Me.xgp2.Controls.Add(Me.BeforceB1)
        Me.xgp2.Controls.Add(Me.BeforceB2)
        Me.xgp2.Controls.Add(Me.Label13)
        Me.xgp2.Controls.Add(Me.Label16)
        Me.xgp2.Controls.Add(Me.Label19)
        Me.xgp2.Controls.Add(Me.LateB1)
        Me.xgp2.Controls.Add(Me.LateB2)
        Me.xgp2.Controls.Add(Me.Label22)
        Me.xgp2.Controls.Add(Me.Label32)
        Me.xgp2.Controls.Add(Me.OT6E)
        Me.xgp2.Controls.Add(Me.OT5E)
        Me.xgp2.Controls.Add(Me.OT4E)
        Me.xgp2.Controls.Add(Me.OT3E)
        Me.xgp2.Controls.Add(Me.OT2E)
        Me.xgp2.Controls.Add(Me.OT6S)
        Me.xgp2.Controls.Add(Me.OT5S)
        Me.xgp2.Controls.Add(Me.OT4S)
        Me.xgp2.Controls.Add(Me.OT3S)
        Me.xgp2.Controls.Add(Me.OT2S)
        Me.xgp2.Controls.Add(Me.OT1E)
        Me.xgp2.Controls.Add(Me.OT1S)
        Me.xgp2.Controls.Add(Me.Button1)
        Me.xgp2.Controls.Add(Me.gexTableL)
        Me.xgp2.Controls.Add(Me.Button2)
        Me.xgp2.Controls.Add(Me.TimeOut2)
        Me.xgp2.Controls.Add(Me.TimeOut1)
        Me.xgp2.Controls.Add(Me.Label29)
        Me.xgp2.Controls.Add(Me.Label30)
        Me.xgp2.Controls.Add(Me.Label31)
        Me.xgp2.Controls.Add(Me.TimeIn2)
        Me.xgp2.Controls.Add(Me.TimeIn1)
        Me.xgp2.Controls.Add(Me.Label26)
        Me.xgp2.Controls.Add(Me.Label27)
        Me.xgp2.Controls.Add(Me.Label28)
        Me.xgp2.Controls.Add(Me.Label23)
        Me.xgp2.Controls.Add(Me.Label24)
        Me.xgp2.Controls.Add(Me.Label25)
        Me.xgp2.Controls.Add(Me.Label20)
        Me.xgp2.Controls.Add(Me.Label21)
        Me.xgp2.Controls.Add(Me.L5)
        Me.xgp2.Controls.Add(Me.Label17)
        Me.xgp2.Controls.Add(Me.Label18)
        Me.xgp2.Controls.Add(Me.L4)
        Me.xgp2.Controls.Add(Me.Label14)
        Me.xgp2.Controls.Add(Me.Label15)
        Me.xgp2.Controls.Add(Me.L3)
        Me.xgp2.Controls.Add(Me.Label11)
        Me.xgp2.Controls.Add(Me.Label12)
        Me.xgp2.Controls.Add(Me.L2)
        Me.xgp2.Controls.Add(Me.Label7)
        Me.xgp2.Controls.Add(Me.Label8)
        Me.xgp2.Controls.Add(Me.L1)
        Me.xgp2.Controls.Add(Me.Shift)
        Me.xgp2.Controls.Add(Me.Label9)
        Me.xgp2.Controls.Add(Me.Label4)
        Me.xgp2.Controls.Add(Me.Beforce1)
        Me.xgp2.Controls.Add(Me.Beforce2)
        Me.xgp2.Controls.Add(Me.Label5)
        Me.xgp2.Controls.Add(Me.Label6)
        Me.xgp2.Controls.Add(Me.Label3)
        Me.xgp2.Controls.Add(Me.Late1)
        Me.xgp2.Controls.Add(Me.Late2)
        Me.xgp2.Controls.Add(Me.Label2)
        Me.xgp2.Controls.Add(Me.Label1)
        Me.xgp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgp2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(0, 0)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(579, 382)
        Me.xgp2.StartColor = System.Drawing.Color.White
        Me.xgp2.TabIndex = 266
        '
        'OT6E
        '
        Me.OT6E.Location = New System.Drawing.Point(440, 258)
        Me.OT6E.Mask = "##:##"
        Me.OT6E.Name = "OT6E"
        Me.OT6E.Size = New System.Drawing.Size(48, 20)
        Me.OT6E.TabIndex = 17
        Me.OT6E.Text = "  :  "
        Me.OT6E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT5E
        '
        Me.OT5E.Location = New System.Drawing.Point(440, 234)
        Me.OT5E.Mask = "##:##"
        Me.OT5E.Name = "OT5E"
        Me.OT5E.Size = New System.Drawing.Size(48, 20)
        Me.OT5E.TabIndex = 15
        Me.OT5E.Text = "  :  "
        Me.OT5E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT4E
        '
        Me.OT4E.Location = New System.Drawing.Point(440, 210)
        Me.OT4E.Mask = "##:##"
        Me.OT4E.Name = "OT4E"
        Me.OT4E.Size = New System.Drawing.Size(48, 20)
        Me.OT4E.TabIndex = 13
        Me.OT4E.Text = "  :  "
        Me.OT4E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT3E
        '
        Me.OT3E.Location = New System.Drawing.Point(440, 186)
        Me.OT3E.Mask = "##:##"
        Me.OT3E.Name = "OT3E"
        Me.OT3E.Size = New System.Drawing.Size(48, 20)
        Me.OT3E.TabIndex = 11
        Me.OT3E.Text = "  :  "
        Me.OT3E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT2E
        '
        Me.OT2E.Location = New System.Drawing.Point(440, 162)
        Me.OT2E.Mask = "##:##"
        Me.OT2E.Name = "OT2E"
        Me.OT2E.Size = New System.Drawing.Size(48, 20)
        Me.OT2E.TabIndex = 9
        Me.OT2E.Text = "  :  "
        Me.OT2E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT6S
        '
        Me.OT6S.Location = New System.Drawing.Point(360, 258)
        Me.OT6S.Mask = "##:##"
        Me.OT6S.Name = "OT6S"
        Me.OT6S.Size = New System.Drawing.Size(48, 20)
        Me.OT6S.TabIndex = 16
        Me.OT6S.Text = "  :  "
        Me.OT6S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT5S
        '
        Me.OT5S.Location = New System.Drawing.Point(360, 234)
        Me.OT5S.Mask = "##:##"
        Me.OT5S.Name = "OT5S"
        Me.OT5S.Size = New System.Drawing.Size(48, 20)
        Me.OT5S.TabIndex = 14
        Me.OT5S.Text = "  :  "
        Me.OT5S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT4S
        '
        Me.OT4S.Location = New System.Drawing.Point(360, 210)
        Me.OT4S.Mask = "##:##"
        Me.OT4S.Name = "OT4S"
        Me.OT4S.Size = New System.Drawing.Size(48, 20)
        Me.OT4S.TabIndex = 12
        Me.OT4S.Text = "  :  "
        Me.OT4S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT3S
        '
        Me.OT3S.Location = New System.Drawing.Point(360, 186)
        Me.OT3S.Mask = "##:##"
        Me.OT3S.Name = "OT3S"
        Me.OT3S.Size = New System.Drawing.Size(48, 20)
        Me.OT3S.TabIndex = 10
        Me.OT3S.Text = "  :  "
        Me.OT3S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT2S
        '
        Me.OT2S.Location = New System.Drawing.Point(360, 162)
        Me.OT2S.Mask = "##:##"
        Me.OT2S.Name = "OT2S"
        Me.OT2S.Size = New System.Drawing.Size(48, 20)
        Me.OT2S.TabIndex = 8
        Me.OT2S.Text = "  :  "
        Me.OT2S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT1E
        '
        Me.OT1E.Location = New System.Drawing.Point(440, 138)
        Me.OT1E.Mask = "##:##"
        Me.OT1E.Name = "OT1E"
        Me.OT1E.Size = New System.Drawing.Size(48, 20)
        Me.OT1E.TabIndex = 7
        Me.OT1E.Text = "  :  "
        Me.OT1E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OT1S
        '
        Me.OT1S.Location = New System.Drawing.Point(360, 138)
        Me.OT1S.Mask = "##:##"
        Me.OT1S.Name = "OT1S"
        Me.OT1S.Size = New System.Drawing.Size(48, 20)
        Me.OT1S.TabIndex = 6
        Me.OT1S.Text = "  :  "
        Me.OT1S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(432, 330)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 40)
        Me.Button1.TabIndex = 434
        Me.Button1.Text = "ออก"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'gexTableL
        '
        Me.gexTableL.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.gexTableL.BorderStyle = CType(5, Janus.Windows.GridEX.BorderStyle)
        Me.gexTableL.ControlStyle.ButtonAppearance = CType(2, Janus.Windows.GridEX.ButtonAppearance)
        Me.gexTableL.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.gexTableL.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.gexTableL.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.gexTableL.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.gexTableL.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column0.Image", CType(resources.GetObject("GridEXLayout1.LayoutReferences"), Object))})
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexTableL.DesignTimeLayout = GridEXLayout1
        Me.gexTableL.EditorsControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        Me.gexTableL.EmptyRows = True
        Me.gexTableL.FlatBorderColor = System.Drawing.Color.Aqua
        Me.gexTableL.FlatBorderInHeaders = False
        Me.gexTableL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTableL.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTableL.GridLines = CType(3, Janus.Windows.GridEX.GridLines)
        Me.gexTableL.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.gexTableL.GroupByBoxVisible = False
        Me.gexTableL.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.gexTableL.HasEditorsControlStyle = True
        Me.gexTableL.HeaderFormatStyle.Appearance = CType(0, Janus.Windows.GridEX.Appearance)
        Me.gexTableL.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gexTableL.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.gexTableL.Location = New System.Drawing.Point(8, 8)
        Me.gexTableL.Name = "gexTableL"
        Me.gexTableL.RowFormatStyle.BackColor = System.Drawing.Color.Azure
        Me.gexTableL.RowFormatStyle.Blend = 0.7!
        Me.gexTableL.RowWithErrorsFormatStyle.ForeColor = System.Drawing.Color.Azure
        Me.gexTableL.SelectedFormatStyle.Blend = 0.0!
        Me.gexTableL.Size = New System.Drawing.Size(248, 362)
        Me.gexTableL.TabIndex = 433
        Me.gexTableL.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(352, 330)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 40)
        Me.Button2.TabIndex = 269
        Me.Button2.Text = "ตกลง"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TimeOut2
        '
        Me.TimeOut2.Location = New System.Drawing.Point(440, 306)
        Me.TimeOut2.Mask = "##:##"
        Me.TimeOut2.Name = "TimeOut2"
        Me.TimeOut2.Size = New System.Drawing.Size(48, 20)
        Me.TimeOut2.TabIndex = 21
        Me.TimeOut2.Text = "  :  "
        Me.TimeOut2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimeOut1
        '
        Me.TimeOut1.Location = New System.Drawing.Point(360, 306)
        Me.TimeOut1.Mask = "##:##"
        Me.TimeOut1.Name = "TimeOut1"
        Me.TimeOut1.Size = New System.Drawing.Size(48, 20)
        Me.TimeOut1.TabIndex = 20
        Me.TimeOut1.Text = "  :  "
        Me.TimeOut1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(496, 306)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 24)
        Me.Label29.TabIndex = 58
        Me.Label29.Text = "ชั่วโมง:นาที"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(408, 306)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 24)
        Me.Label30.TabIndex = 57
        Me.Label30.Text = "ถึง"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(262, 306)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 24)
        Me.Label31.TabIndex = 56
        Me.Label31.Text = "เวลาออก"
        '
        'TimeIn2
        '
        Me.TimeIn2.Location = New System.Drawing.Point(440, 282)
        Me.TimeIn2.Mask = "##:##"
        Me.TimeIn2.Name = "TimeIn2"
        Me.TimeIn2.Size = New System.Drawing.Size(48, 20)
        Me.TimeIn2.TabIndex = 19
        Me.TimeIn2.Text = "  :  "
        Me.TimeIn2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimeIn1
        '
        Me.TimeIn1.Location = New System.Drawing.Point(360, 282)
        Me.TimeIn1.Mask = "##:##"
        Me.TimeIn1.Name = "TimeIn1"
        Me.TimeIn1.Size = New System.Drawing.Size(48, 20)
        Me.TimeIn1.TabIndex = 18
        Me.TimeIn1.Text = "  :  "
        Me.TimeIn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(496, 282)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 24)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "ชั่วโมง:นาที"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(408, 282)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(32, 24)
        Me.Label27.TabIndex = 52
        Me.Label27.Text = "ถึง"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(262, 282)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 24)
        Me.Label28.TabIndex = 51
        Me.Label28.Text = "เวลาเข้า"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(496, 258)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 24)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "ชั่วโมง:นาที"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(408, 258)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 24)
        Me.Label24.TabIndex = 47
        Me.Label24.Text = "ถึง"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(262, 258)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 24)
        Me.Label25.TabIndex = 46
        Me.Label25.Text = "โอที 6"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(496, 234)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 24)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "ชั่วโมง:นาที"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(408, 234)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 24)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "ถึง"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L5
        '
        Me.L5.Location = New System.Drawing.Point(262, 234)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(72, 24)
        Me.L5.TabIndex = 41
        Me.L5.Text = "โอที"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(496, 210)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 24)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "ชั่วโมง:นาที"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(408, 210)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 24)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "ถึง"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L4
        '
        Me.L4.Location = New System.Drawing.Point(262, 210)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(72, 24)
        Me.L4.TabIndex = 36
        Me.L4.Text = "โอที"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(496, 186)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 24)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "ชั่วโมง:นาที"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(408, 186)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 24)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "ถึง"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L3
        '
        Me.L3.Location = New System.Drawing.Point(262, 186)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(72, 24)
        Me.L3.TabIndex = 31
        Me.L3.Text = "โอที"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(496, 162)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 24)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "ชั่วโมง:นาที"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(408, 162)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 24)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "ถึง"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L2
        '
        Me.L2.Location = New System.Drawing.Point(262, 162)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(72, 24)
        Me.L2.TabIndex = 26
        Me.L2.Text = "โอที"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(496, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 24)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "ชั่วโมง:นาที"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(408, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 24)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "ถึง"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L1
        '
        Me.L1.Location = New System.Drawing.Point(262, 138)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(72, 24)
        Me.L1.TabIndex = 14
        Me.L1.Text = "โอที "
        '
        'Shift
        '
        Me.Shift.Location = New System.Drawing.Point(360, 114)
        Me.Shift.Name = "Shift"
        Me.Shift.Size = New System.Drawing.Size(48, 20)
        Me.Shift.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(262, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "กะ"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(496, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 24)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "นาที"
        '
        'Beforce1
        '
        Me.Beforce1.Location = New System.Drawing.Point(360, 33)
        Me.Beforce1.Name = "Beforce1"
        Me.Beforce1.Size = New System.Drawing.Size(48, 20)
        Me.Beforce1.TabIndex = 3
        '
        'Beforce2
        '
        Me.Beforce2.Location = New System.Drawing.Point(440, 33)
        Me.Beforce2.Name = "Beforce2"
        Me.Beforce2.Size = New System.Drawing.Size(48, 20)
        Me.Beforce2.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(408, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 24)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "ถึง"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(262, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 24)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "ออกก่อน ตั้งแต่"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(496, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 24)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "นาที"
        '
        'Late1
        '
        Me.Late1.Location = New System.Drawing.Point(360, 9)
        Me.Late1.Name = "Late1"
        Me.Late1.Size = New System.Drawing.Size(48, 20)
        Me.Late1.TabIndex = 1
        '
        'Late2
        '
        Me.Late2.Location = New System.Drawing.Point(440, 9)
        Me.Late2.Name = "Late2"
        Me.Late2.Size = New System.Drawing.Size(48, 20)
        Me.Late2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(408, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ถึง"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(262, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "สาย ตั้งแต่"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(496, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 24)
        Me.Label10.TabIndex = 444
        Me.Label10.Text = "นาที"
        '
        'BeforceB1
        '
        Me.BeforceB1.Location = New System.Drawing.Point(360, 83)
        Me.BeforceB1.Name = "BeforceB1"
        Me.BeforceB1.Size = New System.Drawing.Size(48, 20)
        Me.BeforceB1.TabIndex = 439
        '
        'BeforceB2
        '
        Me.BeforceB2.Location = New System.Drawing.Point(440, 83)
        Me.BeforceB2.Name = "BeforceB2"
        Me.BeforceB2.Size = New System.Drawing.Size(48, 20)
        Me.BeforceB2.TabIndex = 440
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(408, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 24)
        Me.Label13.TabIndex = 443
        Me.Label13.Text = "ถึง"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(262, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 24)
        Me.Label16.TabIndex = 442
        Me.Label16.Text = "ออกก่อนพัก ตั้งแต่"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(496, 59)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 24)
        Me.Label19.TabIndex = 441
        Me.Label19.Text = "นาที"
        '
        'LateB1
        '
        Me.LateB1.Location = New System.Drawing.Point(360, 59)
        Me.LateB1.Name = "LateB1"
        Me.LateB1.Size = New System.Drawing.Size(48, 20)
        Me.LateB1.TabIndex = 437
        '
        'LateB2
        '
        Me.LateB2.Location = New System.Drawing.Point(440, 59)
        Me.LateB2.Name = "LateB2"
        Me.LateB2.Size = New System.Drawing.Size(48, 20)
        Me.LateB2.TabIndex = 438
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(408, 59)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 24)
        Me.Label22.TabIndex = 436
        Me.Label22.Text = "ถึง"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(262, 59)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 24)
        Me.Label32.TabIndex = 435
        Me.Label32.Text = "สายพัก ตั้งแต่"
        '
        'frmCaseShowDay
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(579, 382)
        Me.Controls.Add(Me.xgp2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmCaseShowDay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดเงื่อนไขการแสดงผล"
        Me.xgp2.ResumeLayout(False)
        Me.xgp2.PerformLayout()
        CType(Me.gexTableL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TimeOut2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents TimeOut1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents TimeIn2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents TimeIn1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Shift As System.Windows.Forms.TextBox
    Friend WithEvents Beforce1 As System.Windows.Forms.TextBox
    Friend WithEvents Beforce2 As System.Windows.Forms.TextBox
    Friend WithEvents Late1 As System.Windows.Forms.TextBox
    Friend WithEvents Late2 As System.Windows.Forms.TextBox
    Friend WithEvents L5 As System.Windows.Forms.Label
    Friend WithEvents L4 As System.Windows.Forms.Label
    Friend WithEvents L3 As System.Windows.Forms.Label
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents gexTableL As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OT1E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT1S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT2S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT3S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT4S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT5S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT6S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT6E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT5E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT4E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents OT3E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BeforceB1 As System.Windows.Forms.TextBox
    Friend WithEvents BeforceB2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LateB1 As System.Windows.Forms.TextBox
    Friend WithEvents LateB2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents OT2E As Janus.Windows.GridEX.EditControls.MaskEdit
End Class
