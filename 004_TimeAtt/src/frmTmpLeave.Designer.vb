<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTmpLeave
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPersonCode = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.numYear = New System.Windows.Forms.NumericUpDown
        Me.btnShow = New System.Windows.Forms.Button
        Me.lblName = New System.Windows.Forms.Label
        Me.gexWork = New Janus.Windows.GridEX.GridEX
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexWork, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblName)
        Me.Panel1.Controls.Add(Me.btnShow)
        Me.Panel1.Controls.Add(Me.numYear)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtPersonCode)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 44)
        Me.Panel1.Name = "Panel1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 14)
        Me.Label2.Text = "รหัสพนักงาน/บัตรรูด"
        Me.Label2.Name = "Label2"
        '
        'txtPersonCode
        '
        Me.txtPersonCode.Location = New System.Drawing.Point(130, 11)
        Me.txtPersonCode.Size = New System.Drawing.Size(110, 20)
        Me.txtPersonCode.Name = "txtPersonCode"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(255, 14)
        Me.Label10.Text = "ปี"
        Me.Label10.Name = "Label10"
        '
        'numYear
        '
        Me.numYear.Location = New System.Drawing.Point(280, 11)
        Me.numYear.Size = New System.Drawing.Size(80, 20)
        Me.numYear.Minimum = 1900
        Me.numYear.Maximum = 2600
        Me.numYear.Name = "numYear"
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(375, 8)
        Me.btnShow.Size = New System.Drawing.Size(110, 26)
        Me.btnShow.Text = "ประวัติพนักงาน"
        Me.btnShow.Name = "btnShow"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(500, 14)
        Me.lblName.Text = ""
        Me.lblName.Name = "lblName"
        '
        'gexWork
        '
        Me.gexWork.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexWork.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexWork.Name = "gexWork"
        '
        'frmTmpLeave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 480)
        Me.Controls.Add(Me.gexWork)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmTmpLeave"
        Me.Text = "ข้อมูลการทำงาน"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexWork, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPersonCode As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents numYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents gexWork As Janus.Windows.GridEX.GridEX
End Class
