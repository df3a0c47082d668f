<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalSummerProrate_Sup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalSummerProrate_Sup))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cS = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cE = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.cS)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.cE)
        Me.XpGradientPanel1.Controls.Add(Me.Button6)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.GridEX1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1032, 493)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 452
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(134, 447)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(226, 13)
        Me.Label3.TabIndex = 464
        Me.Label3.Text = "พนักงาน ครบทดลองงานในเดือน และ เดือน 12"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(458, 446)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 463
        Me.Label2.Text = "ช่วงวันที่เริ่มงาน"
        '
        'cS
        '
        Me.cS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cS.BindableValue = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        '
        '
        Me.cS.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.cS.DropDownCalendar.Name = ""
        Me.cS.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.cS.DropDownCalendar.TabIndex = 0
        Me.cS.Enabled = False
        Me.cS.Location = New System.Drawing.Point(461, 463)
        Me.cS.Name = "cS"
        Me.cS.Size = New System.Drawing.Size(120, 20)
        Me.cS.TabIndex = 462
        Me.cS.Value = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(134, 470)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 461
        Me.Label1.Text = "ช่วงวันที่ครบอายุงาน"
        '
        'cE
        '
        Me.cE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cE.BindableValue = New Date(2005, 6, 21, 0, 0, 0, 0)
        '
        '
        '
        Me.cE.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.cE.DropDownCalendar.Name = ""
        Me.cE.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.cE.DropDownCalendar.TabIndex = 0
        Me.cE.Location = New System.Drawing.Point(587, 463)
        Me.cE.Name = "cE"
        Me.cE.Size = New System.Drawing.Size(120, 20)
        Me.cE.TabIndex = 460
        Me.cE.Value = New Date(2005, 6, 21, 0, 0, 0, 0)
        Me.cE.Visible = False
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(12, 446)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(103, 40)
        Me.Button6.TabIndex = 458
        Me.Button6.Text = "Export Excel"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(822, 446)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 40)
        Me.Button4.TabIndex = 456
        Me.Button4.Text = "โอนสิทธิ์พักร้อน"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(924, 446)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 40)
        Me.Button3.TabIndex = 455
        Me.Button3.Text = "ออก"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(718, 446)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 40)
        Me.Button2.TabIndex = 454
        Me.Button2.Text = "คำนวน"
        '
        'GridEX1
        '
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.GridEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.BorderStyle = CType(5, Janus.Windows.GridEX.BorderStyle)
        Me.GridEX1.ColumnAutoResize = True
        Me.GridEX1.ControlStyle.ButtonAppearance = CType(2, Janus.Windows.GridEX.ButtonAppearance)
        Me.GridEX1.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.GridEX1.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.GridEX1.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.GridEX1.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = CType(0, Janus.Windows.GridEX.ButtonAppearance)
        Me.GridEX1.EmptyRows = True
        Me.GridEX1.FlatBorderColor = System.Drawing.Color.Aqua
        Me.GridEX1.FlatBorderInHeaders = False
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.GridEX1.GridLines = CType(3, Janus.Windows.GridEX.GridLines)
        Me.GridEX1.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GridEX1.HasEditorsControlStyle = True
        Me.GridEX1.HeaderFormatStyle.Appearance = CType(0, Janus.Windows.GridEX.Appearance)
        Me.GridEX1.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.GridEX1.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GridEX1.Location = New System.Drawing.Point(12, 12)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.RowFormatStyle.BackColor = System.Drawing.Color.Azure
        Me.GridEX1.RowFormatStyle.Blend = 0.7!
        Me.GridEX1.RowWithErrorsFormatStyle.ForeColor = System.Drawing.Color.Azure
        Me.GridEX1.SelectedFormatStyle.Blend = 0!
        Me.GridEX1.Size = New System.Drawing.Size(1008, 426)
        Me.GridEX1.TabIndex = 453
        Me.GridEX1.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'frmCalSummerProrate_Sup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1032, 493)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCalSummerProrate_Sup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การคำนวณพักร้อนประจำเดือน (พนักงานเริ่มงานในปี )"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents cE As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cS As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
