<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCkLeaveAll_New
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
        Me.txtPersonCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.numYear = New System.Windows.Forms.NumericUpDown
        Me.btnShow = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.gexLeave = New Janus.Windows.GridEX.GridEX
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexLeave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnShow)
        Me.Panel1.Controls.Add(Me.numYear)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtPersonCode)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 40)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 13)
        Me.Label1.Text = "รหัสพนักงาน"
        Me.Label1.Name = "Label1"
        '
        'txtPersonCode
        '
        Me.txtPersonCode.Location = New System.Drawing.Point(90, 10)
        Me.txtPersonCode.Size = New System.Drawing.Size(100, 20)
        Me.txtPersonCode.Name = "txtPersonCode"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 13)
        Me.Label2.Text = "ปี"
        Me.Label2.Name = "Label2"
        '
        'numYear
        '
        Me.numYear.Location = New System.Drawing.Point(225, 10)
        Me.numYear.Size = New System.Drawing.Size(70, 20)
        Me.numYear.Minimum = 1900
        Me.numYear.Maximum = 2600
        Me.numYear.Name = "numYear"
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(310, 7)
        Me.btnShow.Size = New System.Drawing.Size(90, 26)
        Me.btnShow.Text = "แสดงข้อมูล"
        Me.btnShow.Name = "btnShow"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(405, 7)
        Me.btnPrint.Size = New System.Drawing.Size(90, 26)
        Me.btnPrint.Text = "พิมพ์"
        Me.btnPrint.Name = "btnPrint"
        '
        'gexLeave
        '
        Me.gexLeave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexLeave.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexLeave.Name = "gexLeave"
        '
        'frmCkLeaveAll_New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.gexLeave)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmCkLeaveAll_New"
        Me.Text = "ตรวจสอบสิทธิการลาคงเหลือ/ใช้ไป"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexLeave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPersonCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents gexLeave As Janus.Windows.GridEX.GridEX
End Class
