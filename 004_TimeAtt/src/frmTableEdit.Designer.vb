<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTableEdit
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
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblPersonCode = New System.Windows.Forms.Label
        Me.txtPersonCode = New System.Windows.Forms.TextBox
        Me.lblPerson = New System.Windows.Forms.Label
        Me.gexEdit = New Janus.Windows.GridEX.GridEX
        CType(Me.gexEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblPerson)
        Me.Panel1.Controls.Add(Me.txtPersonCode)
        Me.Panel1.Controls.Add(Me.lblPersonCode)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 40)
        Me.Panel1.Name = "Panel1"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(10, 7)
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.Name = "btnSave"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(110, 7)
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "ปิด"
        Me.btnClose.Name = "btnClose"
        '
        'lblPersonCode
        '
        Me.lblPersonCode.AutoSize = True
        Me.lblPersonCode.Location = New System.Drawing.Point(220, 13)
        Me.lblPersonCode.Text = "รหัสพนักงาน/บัตรรูด"
        Me.lblPersonCode.Visible = False
        Me.lblPersonCode.Name = "lblPersonCode"
        '
        'txtPersonCode
        '
        Me.txtPersonCode.Location = New System.Drawing.Point(340, 10)
        Me.txtPersonCode.Size = New System.Drawing.Size(110, 20)
        Me.txtPersonCode.Visible = False
        Me.txtPersonCode.Name = "txtPersonCode"
        '
        'lblPerson
        '
        Me.lblPerson.AutoSize = True
        Me.lblPerson.Location = New System.Drawing.Point(460, 13)
        Me.lblPerson.Text = ""
        Me.lblPerson.Name = "lblPerson"
        '
        'gexEdit
        '
        Me.gexEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexEdit.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexEdit.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexEdit.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexEdit.Name = "gexEdit"
        '
        'frmTableEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 450)
        Me.Controls.Add(Me.gexEdit)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmTableEdit"
        Me.Text = ""
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gexEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Protected Friend WithEvents btnSave As System.Windows.Forms.Button
    Protected Friend WithEvents btnClose As System.Windows.Forms.Button
    Protected Friend WithEvents lblPersonCode As System.Windows.Forms.Label
    Protected Friend WithEvents txtPersonCode As System.Windows.Forms.TextBox
    Protected Friend WithEvents lblPerson As System.Windows.Forms.Label
    Protected Friend WithEvents gexEdit As Janus.Windows.GridEX.GridEX
End Class
