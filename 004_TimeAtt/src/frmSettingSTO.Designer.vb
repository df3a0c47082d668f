<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingSTO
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingSTO))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.gDe = New Janus.Windows.GridEX.GridEX()
        Me.gIn = New Janus.Windows.GridEX.GridEX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.XpGradientPanel3.SuspendLayout()
        CType(Me.gDe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.gDe)
        Me.XpGradientPanel3.Controls.Add(Me.gIn)
        Me.XpGradientPanel3.Controls.Add(Me.Label2)
        Me.XpGradientPanel3.Controls.Add(Me.Label1)
        Me.XpGradientPanel3.Controls.Add(Me.Button2)
        Me.XpGradientPanel3.Controls.Add(Me.Button4)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel3.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(1021, 508)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 5
        '
        'gDe
        '
        Me.gDe.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gDe.BackColor = System.Drawing.Color.Honeydew
        Me.gDe.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gDe.DesignTimeLayout = GridEXLayout1
        Me.gDe.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gDe.EmptyRows = True
        Me.gDe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gDe.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gDe.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gDe.GroupByBoxVisible = False
        Me.gDe.Location = New System.Drawing.Point(518, 35)
        Me.gDe.Name = "gDe"
        Me.gDe.RecordNavigator = True
        Me.gDe.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gDe.Size = New System.Drawing.Size(491, 426)
        Me.gDe.TabIndex = 248
        '
        'gIn
        '
        Me.gIn.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gIn.BackColor = System.Drawing.Color.Honeydew
        Me.gIn.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gIn.DesignTimeLayout = GridEXLayout2
        Me.gIn.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gIn.EmptyRows = True
        Me.gIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gIn.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gIn.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gIn.GroupByBoxVisible = False
        Me.gIn.Location = New System.Drawing.Point(13, 35)
        Me.gIn.Name = "gIn"
        Me.gIn.RecordNavigator = True
        Me.gIn.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gIn.Size = New System.Drawing.Size(483, 426)
        Me.gIn.TabIndex = 247
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(532, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 246
        Me.Label2.Text = "รายหัก"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(10, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 245
        Me.Label1.Text = "รายได้"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(937, 464)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 32)
        Me.Button2.TabIndex = 244
        Me.Button2.Text = "ปิด"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(859, 464)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 32)
        Me.Button4.TabIndex = 243
        Me.Button4.Text = "บันทึก"
        '
        'frmSettingSTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1021, 508)
        Me.Controls.Add(Me.XpGradientPanel3)
        Me.Name = "frmSettingSTO"
        Me.Text = "ตั้งค่า"
        Me.XpGradientPanel3.ResumeLayout(False)
        Me.XpGradientPanel3.PerformLayout()
        CType(Me.gDe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gIn As Janus.Windows.GridEX.GridEX
    Friend WithEvents gDe As Janus.Windows.GridEX.GridEX
End Class
