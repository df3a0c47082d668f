<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalDiligent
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
        Me.ccbStart = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label12 = New System.Windows.Forms.Label
        Me.ccbEnd = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.numYear = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.numMonth = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.numPeriod = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.numYear1 = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.numMonth1 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.numPeriod1 = New System.Windows.Forms.NumericUpDown
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btnProcess = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numYear1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMonth1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPeriod1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnProcess)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.numPeriod1)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.numMonth1)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.numYear1)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.numPeriod)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.numMonth)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.numYear)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cboType)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ccbEnd)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.ccbStart)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Size = New System.Drawing.Size(700, 260)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 14)
        Me.Label1.Text = "เลือกช่วงวันที่"
        Me.Label1.Name = "Label1"
        '
        'ccbStart
        '
        Me.ccbStart.Location = New System.Drawing.Point(110, 11)
        Me.ccbStart.Size = New System.Drawing.Size(120, 20)
        Me.ccbStart.Name = "ccbStart"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(240, 14)
        Me.Label12.Text = "ถึง"
        Me.Label12.Name = "Label12"
        '
        'ccbEnd
        '
        Me.ccbEnd.Location = New System.Drawing.Point(265, 11)
        Me.ccbEnd.Size = New System.Drawing.Size(120, 20)
        Me.ccbEnd.Name = "ccbEnd"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 46)
        Me.Label2.Text = "ประเภทพนักงาน"
        Me.Label2.Name = "Label2"
        '
        'cboType
        '
        Me.cboType.Location = New System.Drawing.Point(110, 43)
        Me.cboType.Size = New System.Drawing.Size(150, 21)
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Name = "cboType"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 80)
        Me.Label5.Text = "งวดปัจจุบัน"
        Me.Label5.Name = "Label5"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(110, 80)
        Me.Label9.Text = "ปี"
        Me.Label9.Name = "Label9"
        '
        'numYear
        '
        Me.numYear.Location = New System.Drawing.Point(130, 77)
        Me.numYear.Size = New System.Drawing.Size(70, 20)
        Me.numYear.Minimum = 1900
        Me.numYear.Maximum = 2600
        Me.numYear.Name = "numYear"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(210, 80)
        Me.Label10.Text = "เดือน"
        Me.Label10.Name = "Label10"
        '
        'numMonth
        '
        Me.numMonth.Location = New System.Drawing.Point(250, 77)
        Me.numMonth.Size = New System.Drawing.Size(50, 20)
        Me.numMonth.Minimum = 1
        Me.numMonth.Maximum = 12
        Me.numMonth.Name = "numMonth"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(310, 80)
        Me.Label6.Text = "งวด"
        Me.Label6.Name = "Label6"
        '
        'numPeriod
        '
        Me.numPeriod.Location = New System.Drawing.Point(345, 77)
        Me.numPeriod.Size = New System.Drawing.Size(50, 20)
        Me.numPeriod.Minimum = 0
        Me.numPeriod.Maximum = 9
        Me.numPeriod.Name = "numPeriod"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 112)
        Me.Label4.Text = "งวดก่อนหน้า"
        Me.Label4.Name = "Label4"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(110, 112)
        Me.Label13.Text = "ปี"
        Me.Label13.Name = "Label13"
        '
        'numYear1
        '
        Me.numYear1.Location = New System.Drawing.Point(130, 109)
        Me.numYear1.Size = New System.Drawing.Size(70, 20)
        Me.numYear1.Minimum = 1900
        Me.numYear1.Maximum = 2600
        Me.numYear1.Name = "numYear1"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(210, 112)
        Me.Label14.Text = "เดือน"
        Me.Label14.Name = "Label14"
        '
        'numMonth1
        '
        Me.numMonth1.Location = New System.Drawing.Point(250, 109)
        Me.numMonth1.Size = New System.Drawing.Size(50, 20)
        Me.numMonth1.Minimum = 1
        Me.numMonth1.Maximum = 12
        Me.numMonth1.Name = "numMonth1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(310, 112)
        Me.Label15.Text = "งวด"
        Me.Label15.Name = "Label15"
        '
        'numPeriod1
        '
        Me.numPeriod1.Location = New System.Drawing.Point(345, 109)
        Me.numPeriod1.Size = New System.Drawing.Size(50, 20)
        Me.numPeriod1.Minimum = 0
        Me.numPeriod1.Maximum = 9
        Me.numPeriod1.Name = "numPeriod1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 150)
        Me.ProgressBar1.Size = New System.Drawing.Size(530, 20)
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'btnProcess
        '
        Me.btnProcess.Location = New System.Drawing.Point(340, 200)
        Me.btnProcess.Size = New System.Drawing.Size(100, 26)
        Me.btnProcess.Text = "ประมวลผล"
        Me.btnProcess.Name = "btnProcess"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(450, 200)
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "ออก"
        Me.btnClose.Name = "btnClose"
        '
        'frmCalDiligent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 260)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmCalDiligent"
        Me.Text = "คำนวนเบี้ยขยัน"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numYear1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMonth1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPeriod1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ccbEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents numMonth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents numPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents numYear1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents numMonth1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents numPeriod1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
