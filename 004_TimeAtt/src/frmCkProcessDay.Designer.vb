<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCkProcessDay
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
        Me.lblPerson = New System.Windows.Forms.Label
        Me.gexResult = New Janus.Windows.GridEX.GridEX
        CType(Me.gexResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblPerson)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 30)
        Me.Panel1.Name = "Panel1"
        '
        'lblPerson
        '
        Me.lblPerson.AutoSize = True
        Me.lblPerson.Location = New System.Drawing.Point(10, 8)
        Me.lblPerson.Text = ""
        Me.lblPerson.Name = "lblPerson"
        '
        'gexResult
        '
        Me.gexResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexResult.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexResult.Name = "gexResult"
        '
        'frmCkProcessDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 520)
        Me.Controls.Add(Me.gexResult)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmCkProcessDay"
        Me.Text = "ตรวจสอบการประมวลผลรายวัน"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gexResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblPerson As System.Windows.Forms.Label
    Friend WithEvents gexResult As Janus.Windows.GridEX.GridEX
End Class
