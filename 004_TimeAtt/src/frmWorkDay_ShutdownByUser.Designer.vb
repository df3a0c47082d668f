<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkDay_ShutdownByUser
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
        Me.ccbDate = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.numRate = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.gexShutdown = New Janus.Windows.GridEX.GridEX
        CType(Me.numRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexShutdown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.txtNote)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.numRate)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cboType)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ccbDate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 76)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Text = "วันที่"
        Me.Label1.Name = "Label1"
        '
        'ccbDate
        '
        Me.ccbDate.Location = New System.Drawing.Point(60, 9)
        Me.ccbDate.Size = New System.Drawing.Size(120, 20)
        Me.ccbDate.Name = "ccbDate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(195, 12)
        Me.Label2.Text = "ประเภท"
        Me.Label2.Name = "Label2"
        '
        'cboType
        '
        Me.cboType.Location = New System.Drawing.Point(250, 9)
        Me.cboType.Size = New System.Drawing.Size(60, 21)
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Name = "cboType"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(325, 12)
        Me.Label3.Text = "อัตรา"
        Me.Label3.Name = "Label3"
        '
        'numRate
        '
        Me.numRate.Location = New System.Drawing.Point(370, 9)
        Me.numRate.Size = New System.Drawing.Size(80, 20)
        Me.numRate.Maximum = 100000
        Me.numRate.DecimalPlaces = 2
        Me.numRate.Name = "numRate"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 45)
        Me.Label4.Text = "หมายเหตุ"
        Me.Label4.Name = "Label4"
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(80, 42)
        Me.txtNote.Size = New System.Drawing.Size(370, 20)
        Me.txtNote.Name = "txtNote"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(470, 38)
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.Name = "btnSave"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(570, 38)
        Me.btnDelete.Size = New System.Drawing.Size(90, 26)
        Me.btnDelete.Text = "ลบ"
        Me.btnDelete.Name = "btnDelete"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(470, 9)
        Me.TextBox1.Size = New System.Drawing.Size(190, 20)
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Name = "TextBox1"
        '
        'gexShutdown
        '
        Me.gexShutdown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexShutdown.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexShutdown.Name = "gexShutdown"
        '
        'frmWorkDay_ShutdownByUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 400)
        Me.Controls.Add(Me.gexShutdown)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmWorkDay_ShutdownByUser"
        Me.Text = "วันหยุดเครื่องจักร"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexShutdown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ccbDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents gexShutdown As Janus.Windows.GridEX.GridEX
End Class
