<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConditionJALTELIX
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nubBenifit1Case1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nubBenifit1Case2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nubBenifit1Case3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nubBenifit2Case3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nubBenifit2Case2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nubBenifit2Case1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nubBenifit2Case3 = New System.Windows.Forms.NumericUpDown
        Me.nubBenifit2Case2 = New System.Windows.Forms.NumericUpDown
        Me.nubBenifit2Case1 = New System.Windows.Forms.NumericUpDown
        Me.nubBenifit1Case3 = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nubBenifit1Case2 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.nubBenifit1Case1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nubBenifit2Case3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nubBenifit2Case2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nubBenifit2Case1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nubBenifit1Case3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nubBenifit1Case2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nubBenifit1Case1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(337, 226)
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnClose)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.nubBenifit2Case3)
        Me.GroupBox1.Controls.Add(Me.nubBenifit2Case2)
        Me.GroupBox1.Controls.Add(Me.nubBenifit2Case1)
        Me.GroupBox1.Controls.Add(Me.nubBenifit1Case3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nubBenifit1Case2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nubBenifit1Case1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(315, 200)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "กำหนดเงื่อนไข"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(165, 150)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(65, 35)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "ปิด"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(95, 150)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(65, 35)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "บันทึก"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(235, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "บาท"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(235, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "บาท"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(235, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 20)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "บาท"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(95, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 20)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "เงินพิเศษ 1"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(165, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "เงินพิเศษ 2"
        '
        'nubBenifit2Case3
        '
        Me.nubBenifit2Case3.DecimalPlaces = 2
        Me.nubBenifit2Case3.Location = New System.Drawing.Point(165, 115)
        Me.nubBenifit2Case3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nubBenifit2Case3.Name = "nubBenifit2Case3"
        Me.nubBenifit2Case3.Size = New System.Drawing.Size(65, 20)
        Me.nubBenifit2Case3.TabIndex = 8
        Me.nubBenifit2Case3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nubBenifit2Case2
        '
        Me.nubBenifit2Case2.DecimalPlaces = 2
        Me.nubBenifit2Case2.Location = New System.Drawing.Point(165, 90)
        Me.nubBenifit2Case2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nubBenifit2Case2.Name = "nubBenifit2Case2"
        Me.nubBenifit2Case2.Size = New System.Drawing.Size(65, 20)
        Me.nubBenifit2Case2.TabIndex = 7
        Me.nubBenifit2Case2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nubBenifit2Case1
        '
        Me.nubBenifit2Case1.DecimalPlaces = 2
        Me.nubBenifit2Case1.Location = New System.Drawing.Point(165, 65)
        Me.nubBenifit2Case1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nubBenifit2Case1.Name = "nubBenifit2Case1"
        Me.nubBenifit2Case1.Size = New System.Drawing.Size(65, 20)
        Me.nubBenifit2Case1.TabIndex = 6
        Me.nubBenifit2Case1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nubBenifit1Case3
        '
        Me.nubBenifit1Case3.DecimalPlaces = 2
        Me.nubBenifit1Case3.Location = New System.Drawing.Point(95, 115)
        Me.nubBenifit1Case3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nubBenifit1Case3.Name = "nubBenifit1Case3"
        Me.nubBenifit1Case3.Size = New System.Drawing.Size(65, 20)
        Me.nubBenifit1Case3.TabIndex = 5
        Me.nubBenifit1Case3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "กะเช้าอย่างเดียว"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nubBenifit1Case2
        '
        Me.nubBenifit1Case2.DecimalPlaces = 2
        Me.nubBenifit1Case2.Location = New System.Drawing.Point(95, 90)
        Me.nubBenifit1Case2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nubBenifit1Case2.Name = "nubBenifit1Case2"
        Me.nubBenifit1Case2.Size = New System.Drawing.Size(65, 20)
        Me.nubBenifit1Case2.TabIndex = 3
        Me.nubBenifit1Case2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "กะเช้า"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nubBenifit1Case1
        '
        Me.nubBenifit1Case1.DecimalPlaces = 2
        Me.nubBenifit1Case1.Location = New System.Drawing.Point(95, 65)
        Me.nubBenifit1Case1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nubBenifit1Case1.Name = "nubBenifit1Case1"
        Me.nubBenifit1Case1.Size = New System.Drawing.Size(65, 20)
        Me.nubBenifit1Case1.TabIndex = 1
        Me.nubBenifit1Case1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "กะดึก"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmConditionJALTELIX
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(337, 226)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmConditionJALTELIX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าเงินพิเศษ"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nubBenifit2Case3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nubBenifit2Case2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nubBenifit2Case1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nubBenifit1Case3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nubBenifit1Case2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nubBenifit1Case1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
