<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShiftbyuser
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
        Me.Label6 = New System.Windows.Forms.Label
        Me.ccbStart = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label7 = New System.Windows.Forms.Label
        Me.ccbEnd = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboShift1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboShift2 = New System.Windows.Forms.ComboBox
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lstPerson = New System.Windows.Forms.CheckedListBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.chkAll)
        Me.Panel1.Controls.Add(Me.cboShift2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboShift1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ccbEnd)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.ccbStart)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 76)
        Me.Panel1.Name = "Panel1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 12)
        Me.Label6.Text = "วันที่"
        Me.Label6.Name = "Label6"
        '
        'ccbStart
        '
        Me.ccbStart.Location = New System.Drawing.Point(50, 9)
        Me.ccbStart.Size = New System.Drawing.Size(120, 20)
        Me.ccbStart.Name = "ccbStart"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(180, 12)
        Me.Label7.Text = "ถึง"
        Me.Label7.Name = "Label7"
        '
        'ccbEnd
        '
        Me.ccbEnd.Location = New System.Drawing.Point(205, 9)
        Me.ccbEnd.Size = New System.Drawing.Size(120, 20)
        Me.ccbEnd.Name = "ccbEnd"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(340, 12)
        Me.Label1.Text = "กะ 1"
        Me.Label1.Name = "Label1"
        '
        'cboShift1
        '
        Me.cboShift1.Location = New System.Drawing.Point(375, 9)
        Me.cboShift1.Size = New System.Drawing.Size(90, 21)
        Me.cboShift1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShift1.Name = "cboShift1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(480, 12)
        Me.Label2.Text = "กะ 2"
        Me.Label2.Name = "Label2"
        '
        'cboShift2
        '
        Me.cboShift2.Location = New System.Drawing.Point(515, 9)
        Me.cboShift2.Size = New System.Drawing.Size(90, 21)
        Me.cboShift2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShift2.Name = "cboShift2"
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(10, 45)
        Me.chkAll.Text = "ทั้งหมด"
        Me.chkAll.Name = "chkAll"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(520, 40)
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.Name = "btnSave"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(620, 40)
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "ปิด"
        Me.btnClose.Name = "btnClose"
        '
        'lstPerson
        '
        Me.lstPerson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPerson.CheckOnClick = True
        Me.lstPerson.IntegralHeight = False
        Me.lstPerson.Name = "lstPerson"
        '
        'FrmShiftbyuser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 500)
        Me.Controls.Add(Me.lstPerson)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmShiftbyuser"
        Me.Text = "ตั้งกะงานช่วงวันที่"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ccbEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboShift1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboShift2 As System.Windows.Forms.ComboBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lstPerson As System.Windows.Forms.CheckedListBox
End Class
