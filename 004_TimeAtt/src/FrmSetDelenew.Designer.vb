<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetDelenew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents M3 As System.Windows.Forms.TextBox
    Friend WithEvents M2 As System.Windows.Forms.TextBox
    Friend WithEvents M1 As System.Windows.Forms.TextBox
    Friend WithEvents D3 As System.Windows.Forms.TextBox
    Friend WithEvents D2 As System.Windows.Forms.TextBox
    Friend WithEvents D1 As System.Windows.Forms.TextBox
    Friend WithEvents L3 As System.Windows.Forms.TextBox
    Friend WithEvents L2 As System.Windows.Forms.TextBox
    Friend WithEvents L1 As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.M3 = New System.Windows.Forms.TextBox
        Me.M2 = New System.Windows.Forms.TextBox
        Me.M1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.D3 = New System.Windows.Forms.TextBox
        Me.D2 = New System.Windows.Forms.TextBox
        Me.D1 = New System.Windows.Forms.TextBox
        Me.L3 = New System.Windows.Forms.TextBox
        Me.L2 = New System.Windows.Forms.TextBox
        Me.L1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox13)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(296, 262)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 16)
        Me.Label2.TabIndex = 158
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(80, 208)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 40)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "บันทึก"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.TextBox4)
        Me.GroupBox13.Controls.Add(Me.TextBox5)
        Me.GroupBox13.Controls.Add(Me.M3)
        Me.GroupBox13.Controls.Add(Me.M2)
        Me.GroupBox13.Controls.Add(Me.M1)
        Me.GroupBox13.Controls.Add(Me.Label12)
        Me.GroupBox13.Controls.Add(Me.Label11)
        Me.GroupBox13.Controls.Add(Me.Label3)
        Me.GroupBox13.Controls.Add(Me.Label1)
        Me.GroupBox13.Controls.Add(Me.Label111)
        Me.GroupBox13.Controls.Add(Me.Label112)
        Me.GroupBox13.Controls.Add(Me.Label113)
        Me.GroupBox13.Controls.Add(Me.D3)
        Me.GroupBox13.Controls.Add(Me.D2)
        Me.GroupBox13.Controls.Add(Me.D1)
        Me.GroupBox13.Controls.Add(Me.L3)
        Me.GroupBox13.Controls.Add(Me.L2)
        Me.GroupBox13.Controls.Add(Me.L1)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(272, 160)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Location = New System.Drawing.Point(208, 48)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(40, 20)
        Me.TextBox4.TabIndex = 259
        Me.TextBox4.Text = "0"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TextBox5.Location = New System.Drawing.Point(152, 48)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(40, 20)
        Me.TextBox5.TabIndex = 258
        Me.TextBox5.Text = "0"
        '
        'M3
        '
        Me.M3.BackColor = System.Drawing.Color.White
        Me.M3.Location = New System.Drawing.Point(208, 128)
        Me.M3.Name = "M3"
        Me.M3.Size = New System.Drawing.Size(40, 20)
        Me.M3.TabIndex = 257
        Me.M3.Text = "0"
        '
        'M2
        '
        Me.M2.BackColor = System.Drawing.Color.White
        Me.M2.Location = New System.Drawing.Point(208, 104)
        Me.M2.Name = "M2"
        Me.M2.Size = New System.Drawing.Size(40, 20)
        Me.M2.TabIndex = 256
        Me.M2.Text = "0"
        '
        'M1
        '
        Me.M1.BackColor = System.Drawing.Color.White
        Me.M1.Location = New System.Drawing.Point(208, 80)
        Me.M1.Name = "M1"
        Me.M1.Size = New System.Drawing.Size(40, 20)
        Me.M1.TabIndex = 255
        Me.M1.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(208, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 254
        Me.Label12.Text = "รายเดือน"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(152, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 16)
        Me.Label11.TabIndex = 253
        Me.Label11.Text = "รายวัน"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 16)
        Me.Label3.TabIndex = 159
        Me.Label3.Text = "จ่ายเงิน"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 16)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "สาย+ออกก่อน มากกว่า="
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label111.Location = New System.Drawing.Point(128, 128)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(13, 18)
        Me.Label111.TabIndex = 151
        Me.Label111.Text = "="
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label112.Location = New System.Drawing.Point(128, 104)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(13, 18)
        Me.Label112.TabIndex = 150
        Me.Label112.Text = "="
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label113.Location = New System.Drawing.Point(128, 80)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(13, 18)
        Me.Label113.TabIndex = 149
        Me.Label113.Text = "="
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'D3
        '
        Me.D3.BackColor = System.Drawing.Color.White
        Me.D3.Location = New System.Drawing.Point(152, 128)
        Me.D3.Name = "D3"
        Me.D3.Size = New System.Drawing.Size(40, 20)
        Me.D3.TabIndex = 12
        Me.D3.Text = "0"
        '
        'D2
        '
        Me.D2.BackColor = System.Drawing.Color.White
        Me.D2.Location = New System.Drawing.Point(152, 104)
        Me.D2.Name = "D2"
        Me.D2.Size = New System.Drawing.Size(40, 20)
        Me.D2.TabIndex = 9
        Me.D2.Text = "0"
        '
        'D1
        '
        Me.D1.BackColor = System.Drawing.Color.White
        Me.D1.Location = New System.Drawing.Point(152, 80)
        Me.D1.Name = "D1"
        Me.D1.Size = New System.Drawing.Size(40, 20)
        Me.D1.TabIndex = 6
        Me.D1.Text = "0"
        '
        'L3
        '
        Me.L3.BackColor = System.Drawing.Color.White
        Me.L3.Location = New System.Drawing.Point(88, 128)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(32, 20)
        Me.L3.TabIndex = 10
        Me.L3.Text = "0"
        '
        'L2
        '
        Me.L2.BackColor = System.Drawing.Color.White
        Me.L2.Location = New System.Drawing.Point(88, 104)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(32, 20)
        Me.L2.TabIndex = 7
        Me.L2.Text = "0"
        '
        'L1
        '
        Me.L1.BackColor = System.Drawing.Color.White
        Me.L1.Location = New System.Drawing.Point(88, 80)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(32, 20)
        Me.L1.TabIndex = 4
        Me.L1.Text = "0"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(192, 208)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 40)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "ออก"
        '
        'FrmSetDelenew
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(296, 262)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "FrmSetDelenew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ค่ากะ(เบี้ยเลี้ยงรถข่าว)"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
