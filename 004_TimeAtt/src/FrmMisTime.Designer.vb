<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMisTime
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
        Me.ccbDate = New System.Windows.Forms.DateTimePicker
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        Me.Panel1.Controls.Add(Me.ccbDate)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(760, 40)
        Me.Panel1.Name = "Panel1"
        Me.ccbDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.ccbDate.Location = New System.Drawing.Point(10, 10)
        Me.ccbDate.Size = New System.Drawing.Size(100, 20)
        Me.ccbDate.Name = "ccbDate"
        Me.Button1.Location = New System.Drawing.Point(120, 7)
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.Text = "ตรวจสอบ"
        Me.Button1.Name = "Button1"
        Me.Button2.Location = New System.Drawing.Point(220, 7)
        Me.Button2.Size = New System.Drawing.Size(110, 26)
        Me.Button2.Text = "หัวข้อการอบรม"
        Me.Button2.Name = "Button2"
        Me.Button3.Location = New System.Drawing.Point(340, 7)
        Me.Button3.Size = New System.Drawing.Size(110, 26)
        Me.Button3.Text = "ผู้เข้าร่วม"
        Me.Button3.Name = "Button3"
        Me.Button4.Location = New System.Drawing.Point(460, 7)
        Me.Button4.Size = New System.Drawing.Size(90, 26)
        Me.Button4.Text = "ปิด"
        Me.Button4.Name = "Button4"
        Me.gexTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexTime.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexTime.Name = "gexTime"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 450)
        Me.Controls.Add(Me.gexTime)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmMisTime"
        Me.Text = "ตรวจสอบรายงานการประชุม/อบรม"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ccbDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
End Class
