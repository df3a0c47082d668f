<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRequest_Special1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRequest_Special1))
        Me.XpGradientPanel3 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.gexStatus = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel3.SuspendLayout()
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel3
        '
        Me.XpGradientPanel3.Controls.Add(Me.Button3)
        Me.XpGradientPanel3.Controls.Add(Me.Button2)
        Me.XpGradientPanel3.Controls.Add(Me.Button4)
        Me.XpGradientPanel3.Controls.Add(Me.gexStatus)
        Me.XpGradientPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel3.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel3.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel3.Name = "XpGradientPanel3"
        Me.XpGradientPanel3.Size = New System.Drawing.Size(584, 484)
        Me.XpGradientPanel3.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel3.TabIndex = 4
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(9, 440)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 32)
        Me.Button3.TabIndex = 245
        Me.Button3.Text = "ลบ"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(499, 440)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 32)
        Me.Button2.TabIndex = 244
        Me.Button2.Text = "ปิด"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(421, 440)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 32)
        Me.Button4.TabIndex = 243
        Me.Button4.Text = "บันทึก"
        '
        'gexStatus
        '
        Me.gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gexStatus.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexStatus.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexStatus.DesignTimeLayout = GridEXLayout1
        Me.gexStatus.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexStatus.EmptyRows = True
        Me.gexStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexStatus.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexStatus.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexStatus.GroupByBoxVisible = False
        Me.gexStatus.Location = New System.Drawing.Point(3, 3)
        Me.gexStatus.Name = "gexStatus"
        Me.gexStatus.RecordNavigator = True
        Me.gexStatus.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.Size = New System.Drawing.Size(568, 431)
        Me.gexStatus.TabIndex = 1
        '
        'frmRequest_Special1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 484)
        Me.Controls.Add(Me.XpGradientPanel3)
        Me.Name = "frmRequest_Special1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ค่าความร้อน"
        Me.XpGradientPanel3.ResumeLayout(False)
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents gexStatus As Janus.Windows.GridEX.GridEX
End Class
