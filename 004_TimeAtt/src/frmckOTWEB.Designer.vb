<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmckOTWEB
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
        Me.chkAllApp = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.chkAllApp)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 40)
        Me.Panel1.Name = "Panel1"
        '
        'chkAllApp
        '
        Me.chkAllApp.AutoSize = True
        Me.chkAllApp.Location = New System.Drawing.Point(10, 12)
        Me.chkAllApp.Text = "อนุมัติทั้งหมด"
        Me.chkAllApp.Name = "chkAllApp"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(700, 7)
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.Name = "btnSave"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(800, 7)
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "ปิด"
        Me.btnClose.Name = "btnClose"
        '
        'gexTime
        '
        Me.gexTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexTime.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexTime.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexTime.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexTime.Name = "gexTime"
        '
        'frmckOTWEB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 480)
        Me.Controls.Add(Me.gexTime)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmckOTWEB"
        Me.Text = "อนุมัติโอทีจากเว็บ"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkAllApp As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
End Class
