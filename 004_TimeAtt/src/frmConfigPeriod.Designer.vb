<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigPeriod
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.numYear = New System.Windows.Forms.NumericUpDown
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.gexPeriod = New Janus.Windows.GridEX.GridEX
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.numYear)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 44)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 14)
        Me.Label1.Text = "ปี"
        Me.Label1.Name = "Label1"
        '
        'numYear
        '
        Me.numYear.Location = New System.Drawing.Point(40, 11)
        Me.numYear.Size = New System.Drawing.Size(80, 20)
        Me.numYear.Minimum = 1900
        Me.numYear.Maximum = 2600
        Me.numYear.Name = "numYear"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(140, 8)
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.Name = "btnSave"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(240, 8)
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "ปิด"
        Me.btnClose.Name = "btnClose"
        '
        'gexPeriod
        '
        Me.gexPeriod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexPeriod.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexPeriod.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexPeriod.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexPeriod.Name = "gexPeriod"
        '
        'frmConfigPeriod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.Controls.Add(Me.gexPeriod)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmConfigPeriod"
        Me.Text = "ตั้งค่างวดการจ่ายเงิน"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gexPeriod As Janus.Windows.GridEX.GridEX
End Class
