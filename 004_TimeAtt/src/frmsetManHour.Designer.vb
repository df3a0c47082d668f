<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsetManHour
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents L1 As System.Windows.Forms.TextBox
    Friend WithEvents L2 As System.Windows.Forms.TextBox
    Friend WithEvents L3 As System.Windows.Forms.TextBox
    Friend WithEvents L4 As System.Windows.Forms.TextBox
    Friend WithEvents L5 As System.Windows.Forms.TextBox
    Friend WithEvents L6 As System.Windows.Forms.TextBox
    Friend WithEvents L7 As System.Windows.Forms.TextBox
    Friend WithEvents L8 As System.Windows.Forms.TextBox
    Friend WithEvents L9 As System.Windows.Forms.TextBox
    Friend WithEvents L10 As System.Windows.Forms.TextBox
    Friend WithEvents T1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.TextBox
    Friend WithEvents T3 As System.Windows.Forms.TextBox
    Friend WithEvents T4 As System.Windows.Forms.TextBox
    Friend WithEvents T5 As System.Windows.Forms.TextBox
    Friend WithEvents T6 As System.Windows.Forms.TextBox
    Friend WithEvents T7 As System.Windows.Forms.TextBox
    Friend WithEvents T8 As System.Windows.Forms.TextBox
    Friend WithEvents T9 As System.Windows.Forms.TextBox
    Friend WithEvents T10 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.T10 = New System.Windows.Forms.TextBox
        Me.T9 = New System.Windows.Forms.TextBox
        Me.T8 = New System.Windows.Forms.TextBox
        Me.T7 = New System.Windows.Forms.TextBox
        Me.T6 = New System.Windows.Forms.TextBox
        Me.T5 = New System.Windows.Forms.TextBox
        Me.T4 = New System.Windows.Forms.TextBox
        Me.T3 = New System.Windows.Forms.TextBox
        Me.T2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.T1 = New System.Windows.Forms.TextBox
        Me.L10 = New System.Windows.Forms.TextBox
        Me.L9 = New System.Windows.Forms.TextBox
        Me.L8 = New System.Windows.Forms.TextBox
        Me.L7 = New System.Windows.Forms.TextBox
        Me.L6 = New System.Windows.Forms.TextBox
        Me.L5 = New System.Windows.Forms.TextBox
        Me.L4 = New System.Windows.Forms.TextBox
        Me.L3 = New System.Windows.Forms.TextBox
        Me.L2 = New System.Windows.Forms.TextBox
        Me.L1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.XpGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label5)
        Me.XpGradientPanel1.Controls.Add(Me.Label4)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.T10)
        Me.XpGradientPanel1.Controls.Add(Me.T9)
        Me.XpGradientPanel1.Controls.Add(Me.T8)
        Me.XpGradientPanel1.Controls.Add(Me.T7)
        Me.XpGradientPanel1.Controls.Add(Me.T6)
        Me.XpGradientPanel1.Controls.Add(Me.T5)
        Me.XpGradientPanel1.Controls.Add(Me.T4)
        Me.XpGradientPanel1.Controls.Add(Me.T3)
        Me.XpGradientPanel1.Controls.Add(Me.T2)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.T1)
        Me.XpGradientPanel1.Controls.Add(Me.L10)
        Me.XpGradientPanel1.Controls.Add(Me.L9)
        Me.XpGradientPanel1.Controls.Add(Me.L8)
        Me.XpGradientPanel1.Controls.Add(Me.L7)
        Me.XpGradientPanel1.Controls.Add(Me.L6)
        Me.XpGradientPanel1.Controls.Add(Me.L5)
        Me.XpGradientPanel1.Controls.Add(Me.L4)
        Me.XpGradientPanel1.Controls.Add(Me.L3)
        Me.XpGradientPanel1.Controls.Add(Me.L2)
        Me.XpGradientPanel1.Controls.Add(Me.L1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(618, 385)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(5, 284)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(601, 24)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "EX: ต้องการลาพักร้อน  ให้ใส่ช่อง ค่าการลา  I1+D1  , กรณี ต้องการลา 2 ชนิดหรือมากกว่า สา" & _
            "มรถ + ต่อกันไปได้เลย"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(8, 333)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(326, 24)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "I=ลาไม่หักเงิน , D=ลาหักเงิน   และตามด้วยเลขลา "
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(424, 333)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 40)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "บันทึก"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(518, 333)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 40)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "ออก"
        '
        'T10
        '
        Me.T10.Location = New System.Drawing.Point(152, 248)
        Me.T10.Name = "T10"
        Me.T10.Size = New System.Drawing.Size(454, 20)
        Me.T10.TabIndex = 21
        '
        'T9
        '
        Me.T9.Location = New System.Drawing.Point(152, 224)
        Me.T9.Name = "T9"
        Me.T9.Size = New System.Drawing.Size(454, 20)
        Me.T9.TabIndex = 20
        '
        'T8
        '
        Me.T8.Location = New System.Drawing.Point(152, 200)
        Me.T8.Name = "T8"
        Me.T8.Size = New System.Drawing.Size(454, 20)
        Me.T8.TabIndex = 19
        '
        'T7
        '
        Me.T7.Location = New System.Drawing.Point(152, 176)
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(454, 20)
        Me.T7.TabIndex = 18
        '
        'T6
        '
        Me.T6.Location = New System.Drawing.Point(152, 152)
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(454, 20)
        Me.T6.TabIndex = 17
        '
        'T5
        '
        Me.T5.Location = New System.Drawing.Point(152, 128)
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(454, 20)
        Me.T5.TabIndex = 16
        '
        'T4
        '
        Me.T4.Location = New System.Drawing.Point(152, 104)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(454, 20)
        Me.T4.TabIndex = 15
        '
        'T3
        '
        Me.T3.Location = New System.Drawing.Point(152, 80)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(454, 20)
        Me.T3.TabIndex = 14
        '
        'T2
        '
        Me.T2.Location = New System.Drawing.Point(152, 56)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(454, 20)
        Me.T2.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(152, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 24)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "ค่าการลา"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 24)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "ชื่อการลา"
        '
        'T1
        '
        Me.T1.Location = New System.Drawing.Point(152, 32)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(454, 20)
        Me.T1.TabIndex = 10
        '
        'L10
        '
        Me.L10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L10.Location = New System.Drawing.Point(8, 248)
        Me.L10.Name = "L10"
        Me.L10.Size = New System.Drawing.Size(136, 20)
        Me.L10.TabIndex = 9
        '
        'L9
        '
        Me.L9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L9.Location = New System.Drawing.Point(8, 224)
        Me.L9.Name = "L9"
        Me.L9.Size = New System.Drawing.Size(136, 20)
        Me.L9.TabIndex = 8
        '
        'L8
        '
        Me.L8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L8.Location = New System.Drawing.Point(8, 200)
        Me.L8.Name = "L8"
        Me.L8.Size = New System.Drawing.Size(136, 20)
        Me.L8.TabIndex = 7
        '
        'L7
        '
        Me.L7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L7.Location = New System.Drawing.Point(8, 176)
        Me.L7.Name = "L7"
        Me.L7.Size = New System.Drawing.Size(136, 20)
        Me.L7.TabIndex = 6
        '
        'L6
        '
        Me.L6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L6.Location = New System.Drawing.Point(8, 152)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(136, 20)
        Me.L6.TabIndex = 5
        '
        'L5
        '
        Me.L5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L5.Location = New System.Drawing.Point(8, 128)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(136, 20)
        Me.L5.TabIndex = 4
        '
        'L4
        '
        Me.L4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L4.Location = New System.Drawing.Point(8, 104)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(136, 20)
        Me.L4.TabIndex = 3
        '
        'L3
        '
        Me.L3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L3.Location = New System.Drawing.Point(8, 80)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(136, 20)
        Me.L3.TabIndex = 2
        '
        'L2
        '
        Me.L2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L2.Location = New System.Drawing.Point(8, 56)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(136, 20)
        Me.L2.TabIndex = 1
        '
        'L1
        '
        Me.L1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L1.Location = New System.Drawing.Point(8, 32)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(136, 20)
        Me.L1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(5, 306)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(601, 24)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "EX:    I9+D9  + I12 + D12     หมายถึง ลาลำดับที่  9 และ ลำดับที่ 12 รวมกัน" & _
            ""
        '
        'frmsetManHour
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(618, 385)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmsetManHour"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่ารายงาน ManHour"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
