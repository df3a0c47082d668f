<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsetShiftbyGroup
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
        Me.numYear = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.numMonth = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboShift1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboShift2 = New System.Windows.Forms.ComboBox
        Me.cboLevel = New System.Windows.Forms.ComboBox
        Me.cboCode = New System.Windows.Forms.ComboBox
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lstPerson = New System.Windows.Forms.CheckedListBox
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.chkAll)
        Me.Panel1.Controls.Add(Me.cboCode)
        Me.Panel1.Controls.Add(Me.cboLevel)
        Me.Panel1.Controls.Add(Me.cboShift2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboShift1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.numMonth)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.numYear)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 76)
        Me.Panel1.Name = "Panel1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 12)
        Me.Label6.Text = "ปี"
        Me.Label6.Name = "Label6"
        '
        'numYear
        '
        Me.numYear.Location = New System.Drawing.Point(40, 9)
        Me.numYear.Size = New System.Drawing.Size(70, 20)
        Me.numYear.Minimum = 1900
        Me.numYear.Maximum = 2600
        Me.numYear.Name = "numYear"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(120, 12)
        Me.Label7.Text = "เดือน"
        Me.Label7.Name = "Label7"
        '
        'numMonth
        '
        Me.numMonth.Location = New System.Drawing.Point(165, 9)
        Me.numMonth.Size = New System.Drawing.Size(50, 20)
        Me.numMonth.Minimum = 1
        Me.numMonth.Maximum = 12
        Me.numMonth.Name = "numMonth"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(230, 12)
        Me.Label1.Text = "กะ 1"
        Me.Label1.Name = "Label1"
        '
        'cboShift1
        '
        Me.cboShift1.Location = New System.Drawing.Point(270, 9)
        Me.cboShift1.Size = New System.Drawing.Size(90, 21)
        Me.cboShift1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShift1.Name = "cboShift1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(375, 12)
        Me.Label2.Text = "กะ 2"
        Me.Label2.Name = "Label2"
        '
        'cboShift2
        '
        Me.cboShift2.Location = New System.Drawing.Point(410, 9)
        Me.cboShift2.Size = New System.Drawing.Size(90, 21)
        Me.cboShift2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShift2.Name = "cboShift2"
        '
        'cboLevel
        '
        Me.cboLevel.Location = New System.Drawing.Point(10, 43)
        Me.cboLevel.Size = New System.Drawing.Size(150, 21)
        Me.cboLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLevel.Name = "cboLevel"
        '
        'cboCode
        '
        Me.cboCode.Location = New System.Drawing.Point(170, 43)
        Me.cboCode.Size = New System.Drawing.Size(200, 21)
        Me.cboCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCode.Name = "cboCode"
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(385, 45)
        Me.chkAll.Text = "ทั้งหมด"
        Me.chkAll.Name = "chkAll"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(520, 7)
        Me.btnSave.Size = New System.Drawing.Size(120, 26)
        Me.btnSave.Text = "ตัวช่วยตั้งกะงาน"
        Me.btnSave.Name = "btnSave"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(650, 7)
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
        'frmsetShiftbyGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 500)
        Me.Controls.Add(Me.lstPerson)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmsetShiftbyGroup"
        Me.Text = "ตัวช่วยตั้งกะงาน"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents numYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents numMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboShift1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboShift2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboLevel As System.Windows.Forms.ComboBox
    Friend WithEvents cboCode As System.Windows.Forms.ComboBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lstPerson As System.Windows.Forms.CheckedListBox
End Class
