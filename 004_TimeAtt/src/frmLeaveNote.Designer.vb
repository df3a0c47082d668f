<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLeaveNote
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
        Me.lblLeave = New System.Windows.Forms.Label
        Me.gexConfig = New Janus.Windows.GridEX.GridEX
        CType(Me.gexConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLeave
        '
        Me.lblLeave.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLeave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblLeave.Name = "lblLeave"
        Me.lblLeave.Size = New System.Drawing.Size(500, 26)
        Me.lblLeave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gexConfig
        '
        Me.gexConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexConfig.Name = "gexConfig"
        '
        'frmLeaveNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 260)
        Me.Controls.Add(Me.gexConfig)
        Me.Controls.Add(Me.lblLeave)
        Me.Name = "frmLeaveNote"
        Me.ShowInTaskbar = False
        Me.Text = "หมายเหตุการลา"
        CType(Me.gexConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblLeave As System.Windows.Forms.Label
    Friend WithEvents gexConfig As Janus.Windows.GridEX.GridEX
End Class
