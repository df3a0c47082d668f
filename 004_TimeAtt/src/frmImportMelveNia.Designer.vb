<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportMelveNia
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.xgp2 = New System.Windows.Forms.GroupBox
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.xgp1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.XpGradientPanel2.SuspendLayout()
        Me.xgp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.xgp2)
        Me.XpGradientPanel2.Controls.Add(Me.xgp1)
        Me.XpGradientPanel2.Controls.Add(Me.Label3)
        Me.XpGradientPanel2.Controls.Add(Me.Label2)
        Me.XpGradientPanel2.Controls.Add(Me.Label1)
        Me.XpGradientPanel2.Controls.Add(Me.Button3)
        Me.XpGradientPanel2.Controls.Add(Me.Button4)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(300, 108)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 329
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Pink
        Me.xgp2.Controls.Add(Me.XtraProgressBar1)
        Me.xgp2.Location = New System.Drawing.Point(6, 9)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(273, 70)
        Me.xgp2.TabIndex = 179
        Me.xgp2.TabStop = False
        Me.xgp2.Visible = False
        '
        'XtraProgressBar1
        '
        Me.XtraProgressBar1.Location = New System.Drawing.Point(14, 19)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(245, 34)
        Me.XtraProgressBar1.TabIndex = 175
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.xgp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.xgp1.Location = New System.Drawing.Point(14, 25)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(278, 68)
        Me.xgp1.TabIndex = 178
        Me.xgp1.TabStop = False
        Me.xgp1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(59, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 182
        Me.Label3.Text = "รหัส,วันที่เริ่ม,วันที่สิ้นสุด"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(59, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 13)
        Me.Label2.TabIndex = 181
        Me.Label2.Text = "AAA,2012-01-01,2012-01-15"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(35, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 180
        Me.Label1.Text = "รูปแบบ Excel"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(45, 61)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(94, 39)
        Me.Button3.TabIndex = 29
        Me.Button3.Text = "เลือกไฟล์"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(145, 61)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(94, 39)
        Me.Button4.TabIndex = 24
        Me.Button4.Text = "ออก"
        '
        'frmImportMelveNia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 108)
        Me.Controls.Add(Me.XpGradientPanel2)
        Me.Name = "frmImportMelveNia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "โอนพนักงานที่ได้รับค่าทักษะ"
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.XpGradientPanel2.PerformLayout()
        Me.xgp2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents xgp2 As System.Windows.Forms.GroupBox
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents xgp1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
