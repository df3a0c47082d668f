<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShiftDetail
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTemplate = New System.Windows.Forms.Label
        Me.gexDetail = New Janus.Windows.GridEX.GridEX
        CType(Me.gexDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTemplate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 30)
        Me.Panel1.Name = "Panel1"
        '
        'lblTemplate
        '
        Me.lblTemplate.AutoSize = True
        Me.lblTemplate.Location = New System.Drawing.Point(10, 8)
        Me.lblTemplate.Text = ""
        Me.lblTemplate.Name = "lblTemplate"
        '
        'gexDetail
        '
        Me.gexDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexDetail.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexDetail.Name = "gexDetail"
        '
        'frmShiftDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 420)
        Me.Controls.Add(Me.gexDetail)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmShiftDetail"
        Me.Text = "รายละเอียดกะงาน"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gexDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTemplate As System.Windows.Forms.Label
    Friend WithEvents gexDetail As Janus.Windows.GridEX.GridEX
End Class
