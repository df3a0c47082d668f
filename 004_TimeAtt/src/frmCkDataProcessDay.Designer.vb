<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCkDataProcessDay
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
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents gexTime1 As Janus.Windows.GridEX.GridEX

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCkDataProcessDay))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.gexTime1 = New Janus.Windows.GridEX.GridEX()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexTime1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.DeepSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(1183, 460)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 266
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(1066, 423)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 34)
        Me.Button3.TabIndex = 333
        Me.Button3.Text = "Excel"
        '
        'gexTime1
        '
        Me.gexTime1.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexTime1.ColumnAutoResize = True
        Me.gexTime1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexTime1.DesignTimeLayout = GridEXLayout1
        Me.gexTime1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime1.EmptyRows = True
        Me.gexTime1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime1.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime1.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexTime1.GroupByBoxVisible = False
        Me.gexTime1.Location = New System.Drawing.Point(8, 8)
        Me.gexTime1.Name = "gexTime1"
        Me.gexTime1.RecordNavigator = True
        Me.gexTime1.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTime1.RowFormatStyle.Blend = CType(0.7!, Single)
        Me.gexTime1.Size = New System.Drawing.Size(1167, 409)
        Me.gexTime1.TabIndex = 268
        '
        'frmCkDataProcessDay
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1183, 460)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCkDataProcessDay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCkDataProcessDay"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gexTime1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
