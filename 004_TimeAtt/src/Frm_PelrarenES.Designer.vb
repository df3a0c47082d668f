<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_PelrarenES
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.BeforeVocation_DayTo2 = New System.Windows.Forms.TextBox
        Me.BeforeVocation_DayTo1 = New System.Windows.Forms.TextBox
        Me.BeforeVocation_DayFrom2 = New System.Windows.Forms.TextBox
        Me.BeforeVocation_DayFrom1 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.LeaveMilitary_DayTo2 = New System.Windows.Forms.TextBox
        Me.LeaveMilitary_DayTo1 = New System.Windows.Forms.TextBox
        Me.LeaveMilitary_DayFrom2 = New System.Windows.Forms.TextBox
        Me.LeaveMilitary_DayFrom1 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.LeaveBirth_DayTo2 = New System.Windows.Forms.TextBox
        Me.LeaveBirth_DayTo1 = New System.Windows.Forms.TextBox
        Me.LeaveBirth_DayFrom2 = New System.Windows.Forms.TextBox
        Me.LeaveBirth_DayFrom1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox5)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(782, 219)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 121)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(285, 61)
        Me.GroupBox1.TabIndex = 164
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "  ลากิจ ไม่ได้รับค่าจ้าง  (ลาลำดับ ที่ 3)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(27, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 270
        Me.Label4.Text = "5 >>> 6 >>> HR"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.Label9)
        Me.GroupBox13.Controls.Add(Me.Label1)
        Me.GroupBox13.Controls.Add(Me.Label11)
        Me.GroupBox13.Controls.Add(Me.Label3)
        Me.GroupBox13.Controls.Add(Me.Label112)
        Me.GroupBox13.Controls.Add(Me.Label113)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayTo2)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayTo1)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayFrom2)
        Me.GroupBox13.Controls.Add(Me.BeforeVocation_DayFrom1)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(285, 112)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "พักร้อน (ลำดับลา 1)  "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(131, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 270
        Me.Label9.Text = "1 >>> 2 >>> HR"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(131, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "1 >>> HR"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(71, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 13)
        Me.Label11.TabIndex = 253
        Me.Label11.Text = "ถึง"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 159
        Me.Label3.Text = "จาก"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label112.Location = New System.Drawing.Point(46, 65)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(16, 16)
        Me.Label112.TabIndex = 150
        Me.Label112.Text = "="
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label113.Location = New System.Drawing.Point(46, 41)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(16, 16)
        Me.Label113.TabIndex = 149
        Me.Label113.Text = "="
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BeforeVocation_DayTo2
        '
        Me.BeforeVocation_DayTo2.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayTo2.Location = New System.Drawing.Point(70, 65)
        Me.BeforeVocation_DayTo2.Name = "BeforeVocation_DayTo2"
        Me.BeforeVocation_DayTo2.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_DayTo2.TabIndex = 9
        Me.BeforeVocation_DayTo2.Text = "0"
        '
        'BeforeVocation_DayTo1
        '
        Me.BeforeVocation_DayTo1.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayTo1.Location = New System.Drawing.Point(70, 41)
        Me.BeforeVocation_DayTo1.Name = "BeforeVocation_DayTo1"
        Me.BeforeVocation_DayTo1.Size = New System.Drawing.Size(40, 20)
        Me.BeforeVocation_DayTo1.TabIndex = 6
        Me.BeforeVocation_DayTo1.Text = "0"
        '
        'BeforeVocation_DayFrom2
        '
        Me.BeforeVocation_DayFrom2.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayFrom2.Location = New System.Drawing.Point(6, 65)
        Me.BeforeVocation_DayFrom2.Name = "BeforeVocation_DayFrom2"
        Me.BeforeVocation_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.BeforeVocation_DayFrom2.TabIndex = 7
        Me.BeforeVocation_DayFrom2.Text = "0"
        '
        'BeforeVocation_DayFrom1
        '
        Me.BeforeVocation_DayFrom1.BackColor = System.Drawing.Color.White
        Me.BeforeVocation_DayFrom1.Location = New System.Drawing.Point(6, 41)
        Me.BeforeVocation_DayFrom1.Name = "BeforeVocation_DayFrom1"
        Me.BeforeVocation_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.BeforeVocation_DayFrom1.TabIndex = 4
        Me.BeforeVocation_DayFrom1.Text = "0"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.Label62)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayTo2)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayTo1)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayFrom2)
        Me.GroupBox5.Controls.Add(Me.LeaveMilitary_DayFrom1)
        Me.GroupBox5.Location = New System.Drawing.Point(538, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(231, 112)
        Me.GroupBox5.TabIndex = 163
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "การลาอื่นๆ "
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(98, 79)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(83, 13)
        Me.Label61.TabIndex = 270
        Me.Label61.Text = "1 >>> 2 >>> HR"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Location = New System.Drawing.Point(98, 55)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(53, 13)
        Me.Label62.TabIndex = 269
        Me.Label62.Text = "1 >>> HR"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(66, 34)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(19, 13)
        Me.Label63.TabIndex = 268
        Me.Label63.Text = "ถึง"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(8, 34)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(25, 13)
        Me.Label64.TabIndex = 267
        Me.Label64.Text = "จาก"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label66.Location = New System.Drawing.Point(46, 76)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(16, 16)
        Me.Label66.TabIndex = 265
        Me.Label66.Text = "="
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label67.Location = New System.Drawing.Point(46, 52)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(16, 16)
        Me.Label67.TabIndex = 264
        Me.Label67.Text = "="
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveMilitary_DayTo2
        '
        Me.LeaveMilitary_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayTo2.Location = New System.Drawing.Point(65, 76)
        Me.LeaveMilitary_DayTo2.Name = "LeaveMilitary_DayTo2"
        Me.LeaveMilitary_DayTo2.Size = New System.Drawing.Size(30, 20)
        Me.LeaveMilitary_DayTo2.TabIndex = 261
        Me.LeaveMilitary_DayTo2.Text = "0"
        '
        'LeaveMilitary_DayTo1
        '
        Me.LeaveMilitary_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayTo1.Location = New System.Drawing.Point(65, 52)
        Me.LeaveMilitary_DayTo1.Name = "LeaveMilitary_DayTo1"
        Me.LeaveMilitary_DayTo1.Size = New System.Drawing.Size(30, 20)
        Me.LeaveMilitary_DayTo1.TabIndex = 259
        Me.LeaveMilitary_DayTo1.Text = "0"
        '
        'LeaveMilitary_DayFrom2
        '
        Me.LeaveMilitary_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayFrom2.Location = New System.Drawing.Point(11, 76)
        Me.LeaveMilitary_DayFrom2.Name = "LeaveMilitary_DayFrom2"
        Me.LeaveMilitary_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMilitary_DayFrom2.TabIndex = 260
        Me.LeaveMilitary_DayFrom2.Text = "0"
        '
        'LeaveMilitary_DayFrom1
        '
        Me.LeaveMilitary_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveMilitary_DayFrom1.Location = New System.Drawing.Point(11, 52)
        Me.LeaveMilitary_DayFrom1.Name = "LeaveMilitary_DayFrom1"
        Me.LeaveMilitary_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveMilitary_DayFrom1.TabIndex = 258
        Me.LeaveMilitary_DayFrom1.Text = "0"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayTo2)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayTo1)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayFrom2)
        Me.GroupBox3.Controls.Add(Me.LeaveBirth_DayFrom1)
        Me.GroupBox3.Location = New System.Drawing.Point(300, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(223, 112)
        Me.GroupBox3.TabIndex = 161
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ป่วย (ลำดับลา 2)  "
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(101, 78)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 13)
        Me.Label42.TabIndex = 270
        Me.Label42.Text = "1 >>> 2 >>> HR"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(101, 54)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 13)
        Me.Label43.TabIndex = 269
        Me.Label43.Text = "1 >>> HR"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(65, 32)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(19, 13)
        Me.Label44.TabIndex = 268
        Me.Label44.Text = "ถึง"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(8, 32)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(25, 13)
        Me.Label45.TabIndex = 267
        Me.Label45.Text = "จาก"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label47.Location = New System.Drawing.Point(46, 75)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(16, 16)
        Me.Label47.TabIndex = 265
        Me.Label47.Text = "="
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label48.Location = New System.Drawing.Point(46, 51)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(16, 16)
        Me.Label48.TabIndex = 264
        Me.Label48.Text = "="
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LeaveBirth_DayTo2
        '
        Me.LeaveBirth_DayTo2.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayTo2.Location = New System.Drawing.Point(64, 75)
        Me.LeaveBirth_DayTo2.Name = "LeaveBirth_DayTo2"
        Me.LeaveBirth_DayTo2.Size = New System.Drawing.Size(31, 20)
        Me.LeaveBirth_DayTo2.TabIndex = 261
        Me.LeaveBirth_DayTo2.Text = "0"
        '
        'LeaveBirth_DayTo1
        '
        Me.LeaveBirth_DayTo1.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayTo1.Location = New System.Drawing.Point(64, 51)
        Me.LeaveBirth_DayTo1.Name = "LeaveBirth_DayTo1"
        Me.LeaveBirth_DayTo1.Size = New System.Drawing.Size(31, 20)
        Me.LeaveBirth_DayTo1.TabIndex = 259
        Me.LeaveBirth_DayTo1.Text = "0"
        '
        'LeaveBirth_DayFrom2
        '
        Me.LeaveBirth_DayFrom2.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayFrom2.Location = New System.Drawing.Point(11, 75)
        Me.LeaveBirth_DayFrom2.Name = "LeaveBirth_DayFrom2"
        Me.LeaveBirth_DayFrom2.Size = New System.Drawing.Size(32, 20)
        Me.LeaveBirth_DayFrom2.TabIndex = 260
        Me.LeaveBirth_DayFrom2.Text = "0"
        '
        'LeaveBirth_DayFrom1
        '
        Me.LeaveBirth_DayFrom1.BackColor = System.Drawing.Color.White
        Me.LeaveBirth_DayFrom1.Location = New System.Drawing.Point(11, 51)
        Me.LeaveBirth_DayFrom1.Name = "LeaveBirth_DayFrom1"
        Me.LeaveBirth_DayFrom1.Size = New System.Drawing.Size(32, 20)
        Me.LeaveBirth_DayFrom1.TabIndex = 258
        Me.LeaveBirth_DayFrom1.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 158
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(586, 157)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 40)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "บันทึก"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(681, 157)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 40)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "ออก"
        '
        'Frm_PelrarenES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 219)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Frm_PelrarenES"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การตั้งค่าการลา"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents BeforeVocation_DayTo2 As System.Windows.Forms.TextBox
    Friend WithEvents BeforeVocation_DayTo1 As System.Windows.Forms.TextBox
    Friend WithEvents BeforeVocation_DayFrom2 As System.Windows.Forms.TextBox
    Friend WithEvents BeforeVocation_DayFrom1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents LeaveMilitary_DayTo2 As System.Windows.Forms.TextBox
    Friend WithEvents LeaveMilitary_DayTo1 As System.Windows.Forms.TextBox
    Friend WithEvents LeaveMilitary_DayFrom2 As System.Windows.Forms.TextBox
    Friend WithEvents LeaveMilitary_DayFrom1 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents LeaveBirth_DayTo2 As System.Windows.Forms.TextBox
    Friend WithEvents LeaveBirth_DayTo1 As System.Windows.Forms.TextBox
    Friend WithEvents LeaveBirth_DayFrom2 As System.Windows.Forms.TextBox
    Friend WithEvents LeaveBirth_DayFrom1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
