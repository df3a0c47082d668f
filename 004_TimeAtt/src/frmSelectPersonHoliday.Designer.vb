<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPersonHoliday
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
        Me.cboPlate = New System.Windows.Forms.ComboBox
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.gexHoliday = New Janus.Windows.GridEX.GridEX
        Me.lstPerson = New System.Windows.Forms.CheckedListBox
        CType(Me.gexHoliday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.chkAll)
        Me.Panel1.Controls.Add(Me.cboPlate)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 44)
        Me.Panel1.Name = "Panel1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 14)
        Me.Label2.Text = "รูปแบบวันหยุดประจำปี"
        Me.Label2.Name = "Label2"
        '
        'cboPlate
        '
        Me.cboPlate.Location = New System.Drawing.Point(140, 11)
        Me.cboPlate.Size = New System.Drawing.Size(200, 21)
        Me.cboPlate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlate.Name = "cboPlate"
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(355, 13)
        Me.chkAll.Text = "ทั้งหมด"
        Me.chkAll.Name = "chkAll"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(450, 8)
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.Name = "btnSave"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(550, 8)
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "ปิด"
        Me.btnClose.Name = "btnClose"
        '
        'gexHoliday
        '
        Me.gexHoliday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexHoliday.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexHoliday.Name = "gexHoliday"
        '
        'lstPerson
        '
        Me.lstPerson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPerson.CheckOnClick = True
        Me.lstPerson.IntegralHeight = False
        Me.lstPerson.Name = "lstPerson"
        '
        'frmSelectPersonHoliday
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 480)
        Me.Controls.Add(Me.lstPerson)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmSelectPersonHoliday"
        Me.Text = "รูปแบบวันหยุดประจำปีของพนักงาน"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gexHoliday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboPlate As System.Windows.Forms.ComboBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gexHoliday As Janus.Windows.GridEX.GridEX
    Friend WithEvents lstPerson As System.Windows.Forms.CheckedListBox
End Class
