<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTalmevioCutLate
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTalmevioCutLate))
        Me.XpGradientPanel5 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.GridEX_Position = New Janus.Windows.GridEX.GridEX()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.DCB15 = New System.Windows.Forms.TextBox()
        Me.DCB14 = New System.Windows.Forms.TextBox()
        Me.DCB13 = New System.Windows.Forms.TextBox()
        Me.DCB12 = New System.Windows.Forms.TextBox()
        Me.DCB11 = New System.Windows.Forms.TextBox()
        Me.DCE15 = New System.Windows.Forms.TextBox()
        Me.DCE14 = New System.Windows.Forms.TextBox()
        Me.DCE13 = New System.Windows.Forms.TextBox()
        Me.DCE12 = New System.Windows.Forms.TextBox()
        Me.DCE11 = New System.Windows.Forms.TextBox()
        Me.DCT15 = New System.Windows.Forms.TextBox()
        Me.DCT14 = New System.Windows.Forms.TextBox()
        Me.DCT13 = New System.Windows.Forms.TextBox()
        Me.DCT12 = New System.Windows.Forms.TextBox()
        Me.DCT11 = New System.Windows.Forms.TextBox()
        Me.XpGradientPanel5.SuspendLayout()
        CType(Me.GridEX_Position, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel5
        '
        Me.XpGradientPanel5.Controls.Add(Me.Label9)
        Me.XpGradientPanel5.Controls.Add(Me.Label8)
        Me.XpGradientPanel5.Controls.Add(Me.Label7)
        Me.XpGradientPanel5.Controls.Add(Me.Label6)
        Me.XpGradientPanel5.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel5.Controls.Add(Me.Label2)
        Me.XpGradientPanel5.Controls.Add(Me.Label1)
        Me.XpGradientPanel5.Controls.Add(Me.Button1)
        Me.XpGradientPanel5.Controls.Add(Me.btnexit)
        Me.XpGradientPanel5.Controls.Add(Me.GridEX_Position)
        Me.XpGradientPanel5.Controls.Add(Me.GroupBox20)
        Me.XpGradientPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel5.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel5.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel5.Name = "XpGradientPanel5"
        Me.XpGradientPanel5.Size = New System.Drawing.Size(636, 476)
        Me.XpGradientPanel5.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel5.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(440, 245)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 13)
        Me.Label9.TabIndex = 333
        Me.Label9.Text = "ลำดับการหักเงินสาย (บาท)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(440, 312)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 332
        Me.Label8.Text = "3. ช่วงเงินเดือน"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(440, 290)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 331
        Me.Label7.Text = "2. ตำแหน่ง"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(440, 268)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(148, 13)
        Me.Label6.TabIndex = 330
        Me.Label6.Text = "1. ตั้งค่ารายบุคคล (หน้าประวัติ)"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(505, 206)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(48, 20)
        Me.TextBox1.TabIndex = 329
        Me.TextBox1.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(560, 213)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 328
        Me.Label2.Text = "นาที"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(435, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 327
        Me.Label1.Text = "สายรวมเกิน"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(475, 432)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 32)
        Me.Button1.TabIndex = 326
        Me.Button1.Text = "บันทึก"
        '
        'btnexit
        '
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnexit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnexit.Location = New System.Drawing.Point(559, 432)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(68, 32)
        Me.btnexit.TabIndex = 325
        Me.btnexit.Text = "ออก"
        '
        'GridEX_Position
        '
        Me.GridEX_Position.AlternatingColors = True
        Me.GridEX_Position.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridEX_Position.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX_Position.DesignTimeLayout = GridEXLayout1
        Me.GridEX_Position.GroupByBoxVisible = False
        Me.GridEX_Position.Location = New System.Drawing.Point(12, 12)
        Me.GridEX_Position.Name = "GridEX_Position"
        Me.GridEX_Position.RecordNavigator = True
        Me.GridEX_Position.Size = New System.Drawing.Size(414, 455)
        Me.GridEX_Position.TabIndex = 29
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox20.Controls.Add(Me.Label5)
        Me.GroupBox20.Controls.Add(Me.Label4)
        Me.GroupBox20.Controls.Add(Me.Label3)
        Me.GroupBox20.Controls.Add(Me.Label180)
        Me.GroupBox20.Controls.Add(Me.Label181)
        Me.GroupBox20.Controls.Add(Me.Label182)
        Me.GroupBox20.Controls.Add(Me.Label183)
        Me.GroupBox20.Controls.Add(Me.Label184)
        Me.GroupBox20.Controls.Add(Me.DCB15)
        Me.GroupBox20.Controls.Add(Me.DCB14)
        Me.GroupBox20.Controls.Add(Me.DCB13)
        Me.GroupBox20.Controls.Add(Me.DCB12)
        Me.GroupBox20.Controls.Add(Me.DCB11)
        Me.GroupBox20.Controls.Add(Me.DCE15)
        Me.GroupBox20.Controls.Add(Me.DCE14)
        Me.GroupBox20.Controls.Add(Me.DCE13)
        Me.GroupBox20.Controls.Add(Me.DCE12)
        Me.GroupBox20.Controls.Add(Me.DCE11)
        Me.GroupBox20.Controls.Add(Me.DCT15)
        Me.GroupBox20.Controls.Add(Me.DCT14)
        Me.GroupBox20.Controls.Add(Me.DCT13)
        Me.GroupBox20.Controls.Add(Me.DCT12)
        Me.GroupBox20.Controls.Add(Me.DCT11)
        Me.GroupBox20.Location = New System.Drawing.Point(432, 7)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(195, 178)
        Me.GroupBox20.TabIndex = 28
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "ช่วงเงินเดือน หักสาย/ชม"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(148, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 331
        Me.Label5.Text = "บาท/ชม"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(67, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 330
        Me.Label4.Text = "ถึง"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 329
        Me.Label3.Text = "เริ่ม"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label180.Location = New System.Drawing.Point(127, 144)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(16, 16)
        Me.Label180.TabIndex = 75
        Me.Label180.Text = "="
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label181.Location = New System.Drawing.Point(127, 120)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(16, 16)
        Me.Label181.TabIndex = 74
        Me.Label181.Text = "="
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label182.Location = New System.Drawing.Point(127, 96)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(16, 16)
        Me.Label182.TabIndex = 73
        Me.Label182.Text = "="
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label183.Location = New System.Drawing.Point(127, 72)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(16, 16)
        Me.Label183.TabIndex = 72
        Me.Label183.Text = "="
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label184.Location = New System.Drawing.Point(127, 48)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(16, 16)
        Me.Label184.TabIndex = 71
        Me.Label184.Text = "="
        Me.Label184.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DCB15
        '
        Me.DCB15.BackColor = System.Drawing.Color.White
        Me.DCB15.Location = New System.Drawing.Point(151, 144)
        Me.DCB15.Name = "DCB15"
        Me.DCB15.Size = New System.Drawing.Size(32, 20)
        Me.DCB15.TabIndex = 17
        Me.DCB15.Text = "0"
        '
        'DCB14
        '
        Me.DCB14.BackColor = System.Drawing.Color.White
        Me.DCB14.Location = New System.Drawing.Point(151, 120)
        Me.DCB14.Name = "DCB14"
        Me.DCB14.Size = New System.Drawing.Size(32, 20)
        Me.DCB14.TabIndex = 14
        Me.DCB14.Text = "0"
        '
        'DCB13
        '
        Me.DCB13.BackColor = System.Drawing.Color.White
        Me.DCB13.Location = New System.Drawing.Point(151, 96)
        Me.DCB13.Name = "DCB13"
        Me.DCB13.Size = New System.Drawing.Size(32, 20)
        Me.DCB13.TabIndex = 11
        Me.DCB13.Text = "0"
        '
        'DCB12
        '
        Me.DCB12.BackColor = System.Drawing.Color.White
        Me.DCB12.Location = New System.Drawing.Point(151, 72)
        Me.DCB12.Name = "DCB12"
        Me.DCB12.Size = New System.Drawing.Size(32, 20)
        Me.DCB12.TabIndex = 8
        Me.DCB12.Text = "0"
        '
        'DCB11
        '
        Me.DCB11.BackColor = System.Drawing.Color.White
        Me.DCB11.Location = New System.Drawing.Point(151, 48)
        Me.DCB11.Name = "DCB11"
        Me.DCB11.Size = New System.Drawing.Size(32, 20)
        Me.DCB11.TabIndex = 5
        Me.DCB11.Text = "0"
        '
        'DCE15
        '
        Me.DCE15.BackColor = System.Drawing.Color.White
        Me.DCE15.Location = New System.Drawing.Point(69, 144)
        Me.DCE15.Name = "DCE15"
        Me.DCE15.Size = New System.Drawing.Size(52, 20)
        Me.DCE15.TabIndex = 16
        Me.DCE15.Text = "0"
        '
        'DCE14
        '
        Me.DCE14.BackColor = System.Drawing.Color.White
        Me.DCE14.Location = New System.Drawing.Point(69, 120)
        Me.DCE14.Name = "DCE14"
        Me.DCE14.Size = New System.Drawing.Size(52, 20)
        Me.DCE14.TabIndex = 13
        Me.DCE14.Text = "0"
        '
        'DCE13
        '
        Me.DCE13.BackColor = System.Drawing.Color.White
        Me.DCE13.Location = New System.Drawing.Point(69, 96)
        Me.DCE13.Name = "DCE13"
        Me.DCE13.Size = New System.Drawing.Size(52, 20)
        Me.DCE13.TabIndex = 10
        Me.DCE13.Text = "0"
        '
        'DCE12
        '
        Me.DCE12.BackColor = System.Drawing.Color.White
        Me.DCE12.Location = New System.Drawing.Point(69, 72)
        Me.DCE12.Name = "DCE12"
        Me.DCE12.Size = New System.Drawing.Size(52, 20)
        Me.DCE12.TabIndex = 7
        Me.DCE12.Text = "0"
        '
        'DCE11
        '
        Me.DCE11.BackColor = System.Drawing.Color.White
        Me.DCE11.Location = New System.Drawing.Point(69, 48)
        Me.DCE11.Name = "DCE11"
        Me.DCE11.Size = New System.Drawing.Size(52, 20)
        Me.DCE11.TabIndex = 4
        Me.DCE11.Text = "0"
        '
        'DCT15
        '
        Me.DCT15.BackColor = System.Drawing.Color.White
        Me.DCT15.Location = New System.Drawing.Point(6, 144)
        Me.DCT15.Name = "DCT15"
        Me.DCT15.Size = New System.Drawing.Size(52, 20)
        Me.DCT15.TabIndex = 15
        Me.DCT15.Text = "0"
        '
        'DCT14
        '
        Me.DCT14.BackColor = System.Drawing.Color.White
        Me.DCT14.Location = New System.Drawing.Point(6, 120)
        Me.DCT14.Name = "DCT14"
        Me.DCT14.Size = New System.Drawing.Size(52, 20)
        Me.DCT14.TabIndex = 12
        Me.DCT14.Text = "0"
        '
        'DCT13
        '
        Me.DCT13.BackColor = System.Drawing.Color.White
        Me.DCT13.Location = New System.Drawing.Point(6, 96)
        Me.DCT13.Name = "DCT13"
        Me.DCT13.Size = New System.Drawing.Size(52, 20)
        Me.DCT13.TabIndex = 9
        Me.DCT13.Text = "0"
        '
        'DCT12
        '
        Me.DCT12.BackColor = System.Drawing.Color.White
        Me.DCT12.Location = New System.Drawing.Point(6, 72)
        Me.DCT12.Name = "DCT12"
        Me.DCT12.Size = New System.Drawing.Size(52, 20)
        Me.DCT12.TabIndex = 6
        Me.DCT12.Text = "0"
        '
        'DCT11
        '
        Me.DCT11.BackColor = System.Drawing.Color.White
        Me.DCT11.Location = New System.Drawing.Point(6, 48)
        Me.DCT11.Name = "DCT11"
        Me.DCT11.Size = New System.Drawing.Size(52, 20)
        Me.DCT11.TabIndex = 3
        Me.DCT11.Text = "0"
        '
        'frmTalmevioCutLate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 476)
        Me.Controls.Add(Me.XpGradientPanel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTalmevioCutLate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การตั้งค่าการคิดสายส่งระบบเงินเดือน (ต่อเดือน)"
        Me.XpGradientPanel5.ResumeLayout(False)
        Me.XpGradientPanel5.PerformLayout()
        CType(Me.GridEX_Position, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel5 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents Label184 As System.Windows.Forms.Label
    Friend WithEvents DCB15 As System.Windows.Forms.TextBox
    Friend WithEvents DCB14 As System.Windows.Forms.TextBox
    Friend WithEvents DCB13 As System.Windows.Forms.TextBox
    Friend WithEvents DCB12 As System.Windows.Forms.TextBox
    Friend WithEvents DCB11 As System.Windows.Forms.TextBox
    Friend WithEvents DCE15 As System.Windows.Forms.TextBox
    Friend WithEvents DCE14 As System.Windows.Forms.TextBox
    Friend WithEvents DCE13 As System.Windows.Forms.TextBox
    Friend WithEvents DCE12 As System.Windows.Forms.TextBox
    Friend WithEvents DCE11 As System.Windows.Forms.TextBox
    Friend WithEvents DCT15 As System.Windows.Forms.TextBox
    Friend WithEvents DCT14 As System.Windows.Forms.TextBox
    Friend WithEvents DCT13 As System.Windows.Forms.TextBox
    Friend WithEvents DCT12 As System.Windows.Forms.TextBox
    Friend WithEvents DCT11 As System.Windows.Forms.TextBox
    Friend WithEvents GridEX_Position As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
