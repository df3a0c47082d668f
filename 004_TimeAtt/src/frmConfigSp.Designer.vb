<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigSp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
   Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
   Friend WithEvents grd_Detail As Janus.Windows.GridEX.GridEX
   Friend WithEvents Button3 As System.Windows.Forms.Button

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigSp))
      Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
      Me.Button3 = New System.Windows.Forms.Button()
      Me.grd_Detail = New Janus.Windows.GridEX.GridEX()
      Me.XpGradientPanel1.SuspendLayout()
      CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'XpGradientPanel1
      '
      Me.XpGradientPanel1.BackColor = System.Drawing.Color.Transparent
      Me.XpGradientPanel1.Controls.Add(Me.Button3)
      Me.XpGradientPanel1.Controls.Add(Me.grd_Detail)
      Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
      Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
      Me.XpGradientPanel1.Name = "XpGradientPanel1"
      Me.XpGradientPanel1.Size = New System.Drawing.Size(776, 374)
      Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
      Me.XpGradientPanel1.TabIndex = 11
      '
      'Button3
      '
      Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
      Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.Button3.Location = New System.Drawing.Point(688, 336)
      Me.Button3.Name = "Button3"
      Me.Button3.Size = New System.Drawing.Size(80, 32)
      Me.Button3.TabIndex = 325
      Me.Button3.Text = "ออก"
      Me.Button3.UseVisualStyleBackColor = False
      '
      'grd_Detail
      '
      Me.grd_Detail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
      Me.grd_Detail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.grd_Detail.BackColor = System.Drawing.Color.Honeydew
      Me.grd_Detail.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
      Me.grd_Detail.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.FlatBorderless
      Me.grd_Detail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
      Me.grd_Detail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
      Me.grd_Detail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
      Me.grd_Detail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
      Me.grd_Detail.Cursor = System.Windows.Forms.Cursors.Default
      GridEXLayout1.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column0.Image", CType(resources.GetObject("GridEXLayout1.LayoutReferences"), Object))})
      GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
      Me.grd_Detail.DesignTimeLayout = GridEXLayout1
      Me.grd_Detail.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
      Me.grd_Detail.EmptyRows = True
      Me.grd_Detail.FlatBorderColor = System.Drawing.Color.Empty
      Me.grd_Detail.FlatBorderInHeaders = False
      Me.grd_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
      Me.grd_Detail.GridLineColor = System.Drawing.Color.Goldenrod
      Me.grd_Detail.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
      Me.grd_Detail.GroupByBoxVisible = False
      Me.grd_Detail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
      Me.grd_Detail.HasEditorsControlStyle = True
      Me.grd_Detail.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Regular
      Me.grd_Detail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
      Me.grd_Detail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
      Me.grd_Detail.Location = New System.Drawing.Point(8, 8)
      Me.grd_Detail.Name = "grd_Detail"
      Me.grd_Detail.RowFormatStyle.BackColor = System.Drawing.Color.MintCream
      Me.grd_Detail.SelectedFormatStyle.Blend = 0.0!
      Me.grd_Detail.Size = New System.Drawing.Size(760, 320)
      Me.grd_Detail.TabIndex = 324
      Me.grd_Detail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
      '
      'frmConfigSp
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.ClientSize = New System.Drawing.Size(776, 374)
      Me.Controls.Add(Me.XpGradientPanel1)
      Me.Name = "frmConfigSp"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "กำหนดเงินพิเศษ"
      Me.XpGradientPanel1.ResumeLayout(False)
      CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub

End Class
