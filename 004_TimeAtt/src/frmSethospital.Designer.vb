<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSethospital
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblNo1 = New System.Windows.Forms.Label
        Me.txtCode1 = New System.Windows.Forms.TextBox
        Me.txtName1 = New System.Windows.Forms.TextBox
        Me.chkCount1 = New System.Windows.Forms.CheckBox
        Me.lblNo2 = New System.Windows.Forms.Label
        Me.txtCode2 = New System.Windows.Forms.TextBox
        Me.txtName2 = New System.Windows.Forms.TextBox
        Me.chkCount2 = New System.Windows.Forms.CheckBox
        Me.lblNo3 = New System.Windows.Forms.Label
        Me.txtCode3 = New System.Windows.Forms.TextBox
        Me.txtName3 = New System.Windows.Forms.TextBox
        Me.chkCount3 = New System.Windows.Forms.CheckBox
        Me.lblNo4 = New System.Windows.Forms.Label
        Me.txtCode4 = New System.Windows.Forms.TextBox
        Me.txtName4 = New System.Windows.Forms.TextBox
        Me.chkCount4 = New System.Windows.Forms.CheckBox
        Me.lblNo5 = New System.Windows.Forms.Label
        Me.txtCode5 = New System.Windows.Forms.TextBox
        Me.txtName5 = New System.Windows.Forms.TextBox
        Me.chkCount5 = New System.Windows.Forms.CheckBox
        Me.lblNo6 = New System.Windows.Forms.Label
        Me.txtCode6 = New System.Windows.Forms.TextBox
        Me.txtName6 = New System.Windows.Forms.TextBox
        Me.chkCount6 = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.chkCount6)
        Me.Panel1.Controls.Add(Me.txtName6)
        Me.Panel1.Controls.Add(Me.txtCode6)
        Me.Panel1.Controls.Add(Me.lblNo6)
        Me.Panel1.Controls.Add(Me.chkCount5)
        Me.Panel1.Controls.Add(Me.txtName5)
        Me.Panel1.Controls.Add(Me.txtCode5)
        Me.Panel1.Controls.Add(Me.lblNo5)
        Me.Panel1.Controls.Add(Me.chkCount4)
        Me.Panel1.Controls.Add(Me.txtName4)
        Me.Panel1.Controls.Add(Me.txtCode4)
        Me.Panel1.Controls.Add(Me.lblNo4)
        Me.Panel1.Controls.Add(Me.chkCount3)
        Me.Panel1.Controls.Add(Me.txtName3)
        Me.Panel1.Controls.Add(Me.txtCode3)
        Me.Panel1.Controls.Add(Me.lblNo3)
        Me.Panel1.Controls.Add(Me.chkCount2)
        Me.Panel1.Controls.Add(Me.txtName2)
        Me.Panel1.Controls.Add(Me.txtCode2)
        Me.Panel1.Controls.Add(Me.lblNo2)
        Me.Panel1.Controls.Add(Me.chkCount1)
        Me.Panel1.Controls.Add(Me.txtName1)
        Me.Panel1.Controls.Add(Me.txtCode1)
        Me.Panel1.Controls.Add(Me.lblNo1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 250)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 10)
        Me.Label1.Text = "รหัส"
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(170, 10)
        Me.Label2.Text = "ชื่อ"
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(420, 10)
        Me.Label3.Text = "นับวัน"
        Me.Label3.Name = "Label3"
        '
        'lblNo1
        '
        Me.lblNo1.AutoSize = True
        Me.lblNo1.Location = New System.Drawing.Point(15, 43)
        Me.lblNo1.Text = "1"
        Me.lblNo1.Name = "lblNo1"
        '
        'txtCode1
        '
        Me.txtCode1.Location = New System.Drawing.Point(40, 40)
        Me.txtCode1.Size = New System.Drawing.Size(110, 20)
        Me.txtCode1.Name = "txtCode1"
        '
        'txtName1
        '
        Me.txtName1.Location = New System.Drawing.Point(170, 40)
        Me.txtName1.Size = New System.Drawing.Size(230, 20)
        Me.txtName1.Name = "txtName1"
        '
        'chkCount1
        '
        Me.chkCount1.AutoSize = True
        Me.chkCount1.Location = New System.Drawing.Point(430, 43)
        Me.chkCount1.Text = ""
        Me.chkCount1.Name = "chkCount1"
        '
        'lblNo2
        '
        Me.lblNo2.AutoSize = True
        Me.lblNo2.Location = New System.Drawing.Point(15, 73)
        Me.lblNo2.Text = "2"
        Me.lblNo2.Name = "lblNo2"
        '
        'txtCode2
        '
        Me.txtCode2.Location = New System.Drawing.Point(40, 70)
        Me.txtCode2.Size = New System.Drawing.Size(110, 20)
        Me.txtCode2.Name = "txtCode2"
        '
        'txtName2
        '
        Me.txtName2.Location = New System.Drawing.Point(170, 70)
        Me.txtName2.Size = New System.Drawing.Size(230, 20)
        Me.txtName2.Name = "txtName2"
        '
        'chkCount2
        '
        Me.chkCount2.AutoSize = True
        Me.chkCount2.Location = New System.Drawing.Point(430, 73)
        Me.chkCount2.Text = ""
        Me.chkCount2.Name = "chkCount2"
        '
        'lblNo3
        '
        Me.lblNo3.AutoSize = True
        Me.lblNo3.Location = New System.Drawing.Point(15, 103)
        Me.lblNo3.Text = "3"
        Me.lblNo3.Name = "lblNo3"
        '
        'txtCode3
        '
        Me.txtCode3.Location = New System.Drawing.Point(40, 100)
        Me.txtCode3.Size = New System.Drawing.Size(110, 20)
        Me.txtCode3.Name = "txtCode3"
        '
        'txtName3
        '
        Me.txtName3.Location = New System.Drawing.Point(170, 100)
        Me.txtName3.Size = New System.Drawing.Size(230, 20)
        Me.txtName3.Name = "txtName3"
        '
        'chkCount3
        '
        Me.chkCount3.AutoSize = True
        Me.chkCount3.Location = New System.Drawing.Point(430, 103)
        Me.chkCount3.Text = ""
        Me.chkCount3.Name = "chkCount3"
        '
        'lblNo4
        '
        Me.lblNo4.AutoSize = True
        Me.lblNo4.Location = New System.Drawing.Point(15, 133)
        Me.lblNo4.Text = "4"
        Me.lblNo4.Name = "lblNo4"
        '
        'txtCode4
        '
        Me.txtCode4.Location = New System.Drawing.Point(40, 130)
        Me.txtCode4.Size = New System.Drawing.Size(110, 20)
        Me.txtCode4.Name = "txtCode4"
        '
        'txtName4
        '
        Me.txtName4.Location = New System.Drawing.Point(170, 130)
        Me.txtName4.Size = New System.Drawing.Size(230, 20)
        Me.txtName4.Name = "txtName4"
        '
        'chkCount4
        '
        Me.chkCount4.AutoSize = True
        Me.chkCount4.Location = New System.Drawing.Point(430, 133)
        Me.chkCount4.Text = ""
        Me.chkCount4.Name = "chkCount4"
        '
        'lblNo5
        '
        Me.lblNo5.AutoSize = True
        Me.lblNo5.Location = New System.Drawing.Point(15, 163)
        Me.lblNo5.Text = "5"
        Me.lblNo5.Name = "lblNo5"
        '
        'txtCode5
        '
        Me.txtCode5.Location = New System.Drawing.Point(40, 160)
        Me.txtCode5.Size = New System.Drawing.Size(110, 20)
        Me.txtCode5.Name = "txtCode5"
        '
        'txtName5
        '
        Me.txtName5.Location = New System.Drawing.Point(170, 160)
        Me.txtName5.Size = New System.Drawing.Size(230, 20)
        Me.txtName5.Name = "txtName5"
        '
        'chkCount5
        '
        Me.chkCount5.AutoSize = True
        Me.chkCount5.Location = New System.Drawing.Point(430, 163)
        Me.chkCount5.Text = ""
        Me.chkCount5.Name = "chkCount5"
        '
        'lblNo6
        '
        Me.lblNo6.AutoSize = True
        Me.lblNo6.Location = New System.Drawing.Point(15, 193)
        Me.lblNo6.Text = "6"
        Me.lblNo6.Name = "lblNo6"
        '
        'txtCode6
        '
        Me.txtCode6.Location = New System.Drawing.Point(40, 190)
        Me.txtCode6.Size = New System.Drawing.Size(110, 20)
        Me.txtCode6.Name = "txtCode6"
        '
        'txtName6
        '
        Me.txtName6.Location = New System.Drawing.Point(170, 190)
        Me.txtName6.Size = New System.Drawing.Size(230, 20)
        Me.txtName6.Name = "txtName6"
        '
        'chkCount6
        '
        Me.chkCount6.AutoSize = True
        Me.chkCount6.Location = New System.Drawing.Point(430, 193)
        Me.chkCount6.Text = ""
        Me.chkCount6.Name = "chkCount6"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(330, 215)
        Me.btnSave.Size = New System.Drawing.Size(90, 26)
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.Name = "btnSave"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(430, 215)
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "ปิด"
        Me.btnClose.Name = "btnClose"
        '
        'frmSethospital
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 260)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmSethospital"
        Me.Text = "การตั้งค่าพิเศษ"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblNo1 As System.Windows.Forms.Label
    Friend WithEvents txtCode1 As System.Windows.Forms.TextBox
    Friend WithEvents txtName1 As System.Windows.Forms.TextBox
    Friend WithEvents chkCount1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNo2 As System.Windows.Forms.Label
    Friend WithEvents txtCode2 As System.Windows.Forms.TextBox
    Friend WithEvents txtName2 As System.Windows.Forms.TextBox
    Friend WithEvents chkCount2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNo3 As System.Windows.Forms.Label
    Friend WithEvents txtCode3 As System.Windows.Forms.TextBox
    Friend WithEvents txtName3 As System.Windows.Forms.TextBox
    Friend WithEvents chkCount3 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNo4 As System.Windows.Forms.Label
    Friend WithEvents txtCode4 As System.Windows.Forms.TextBox
    Friend WithEvents txtName4 As System.Windows.Forms.TextBox
    Friend WithEvents chkCount4 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNo5 As System.Windows.Forms.Label
    Friend WithEvents txtCode5 As System.Windows.Forms.TextBox
    Friend WithEvents txtName5 As System.Windows.Forms.TextBox
    Friend WithEvents chkCount5 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNo6 As System.Windows.Forms.Label
    Friend WithEvents txtCode6 As System.Windows.Forms.TextBox
    Friend WithEvents txtName6 As System.Windows.Forms.TextBox
    Friend WithEvents chkCount6 As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
