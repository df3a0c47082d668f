<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCostByDay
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCostByDay))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.ccbEnd = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.ccbStart = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.grd_Detail = New Janus.Windows.GridEX.GridEX()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.ccbEnd)
        Me.XpGradientPanel1.Controls.Add(Me.ccbStart)
        Me.XpGradientPanel1.Controls.Add(Me.grd_Detail)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(746, 451)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        'ccbEnd
        '
        Me.ccbEnd.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        Me.ccbEnd.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbEnd.DropDownCalendar.Name = ""
        Me.ccbEnd.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbEnd.DropDownCalendar.TabIndex = 0
        Me.ccbEnd.Location = New System.Drawing.Point(130, 12)
        Me.ccbEnd.Name = "ccbEnd"
        Me.ccbEnd.Size = New System.Drawing.Size(112, 20)
        Me.ccbEnd.TabIndex = 338
        Me.ccbEnd.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'ccbStart
        '
        Me.ccbStart.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        Me.ccbStart.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbStart.DropDownCalendar.Name = ""
        Me.ccbStart.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbStart.DropDownCalendar.TabIndex = 0
        Me.ccbStart.Location = New System.Drawing.Point(12, 12)
        Me.ccbStart.Name = "ccbStart"
        Me.ccbStart.Size = New System.Drawing.Size(112, 20)
        Me.ccbStart.TabIndex = 337
        Me.ccbStart.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'grd_Detail
        '
        Me.grd_Detail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grd_Detail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grd_Detail.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.BorderStyle = CType(5, Janus.Windows.GridEX.BorderStyle)
        Me.grd_Detail.ControlStyle.ButtonAppearance = CType(2, Janus.Windows.GridEX.ButtonAppearance)
        Me.grd_Detail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grd_Detail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grd_Detail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grd_Detail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.grd_Detail.DesignTimeLayout = GridEXLayout1
        Me.grd_Detail.EditorsControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        Me.grd_Detail.EmptyRows = True
        Me.grd_Detail.FlatBorderColor = System.Drawing.Color.Empty
        Me.grd_Detail.FlatBorderInHeaders = False
        Me.grd_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grd_Detail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grd_Detail.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.grd_Detail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grd_Detail.HasEditorsControlStyle = True
        Me.grd_Detail.HeaderFormatStyle.Appearance = CType(0, Janus.Windows.GridEX.Appearance)
        Me.grd_Detail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grd_Detail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.Location = New System.Drawing.Point(12, 38)
        Me.grd_Detail.Name = "grd_Detail"
        Me.grd_Detail.RowFormatStyle.BackColor = System.Drawing.Color.MintCream
        Me.grd_Detail.SelectedFormatStyle.Blend = 0.0!
        Me.grd_Detail.Size = New System.Drawing.Size(722, 410)
        Me.grd_Detail.TabIndex = 334
        Me.grd_Detail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'frmCostByDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 451)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCostByDay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตรวจสอบ การยืมคนไปทำงาน"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents grd_Detail As Janus.Windows.GridEX.GridEX
    Friend WithEvents ccbEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
End Class
