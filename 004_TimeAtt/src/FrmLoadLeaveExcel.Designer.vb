<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLoadLeaveExcel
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
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
   Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLoadLeaveExcel))
      Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
      Me.TextBox2 = New System.Windows.Forms.TextBox
      Me.Button2 = New System.Windows.Forms.Button
      Me.TextBox3 = New System.Windows.Forms.TextBox
      Me.TextBox1 = New System.Windows.Forms.TextBox
      Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
      Me.CheckBox1 = New System.Windows.Forms.CheckBox
      Me.XpGradientPanel1.SuspendLayout()
      Me.SuspendLayout()
      '
      'XpGradientPanel1
      '
      Me.XpGradientPanel1.Controls.Add(Me.CheckBox1)
      Me.XpGradientPanel1.Controls.Add(Me.TextBox2)
      Me.XpGradientPanel1.Controls.Add(Me.Button2)
      Me.XpGradientPanel1.Controls.Add(Me.TextBox3)
      Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
      Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
      Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
      Me.XpGradientPanel1.Name = "XpGradientPanel1"
      Me.XpGradientPanel1.Size = New System.Drawing.Size(458, 195)
      Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
      Me.XpGradientPanel1.TabIndex = 2
      '
      'TextBox2
      '
      Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.TextBox2.Location = New System.Drawing.Point(8, 102)
      Me.TextBox2.Name = "TextBox2"
      Me.TextBox2.Size = New System.Drawing.Size(432, 20)
      Me.TextBox2.TabIndex = 284
      Me.TextBox2.Text = "000009,1xxxx,01,2008-10-21,JJJ02,1,2008-10-21,2008-10-21,1,00:00,00:00,00:00,1"
      '
      'Button2
      '
      Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
      Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
      Me.Button2.Location = New System.Drawing.Point(264, 128)
      Me.Button2.Name = "Button2"
      Me.Button2.Size = New System.Drawing.Size(176, 56)
      Me.Button2.TabIndex = 283
      Me.Button2.Text = "รับข้อมูลเข้า"
      Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      '
      'TextBox3
      '
      Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.TextBox3.Location = New System.Drawing.Point(8, 32)
      Me.TextBox3.Multiline = True
      Me.TextBox3.Name = "TextBox3"
      Me.TextBox3.Size = New System.Drawing.Size(432, 64)
      Me.TextBox3.TabIndex = 282
      Me.TextBox3.Text = resources.GetString("TextBox3.Text")
      '
      'TextBox1
      '
      Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.TextBox1.Location = New System.Drawing.Point(8, 8)
      Me.TextBox1.Name = "TextBox1"
      Me.TextBox1.Size = New System.Drawing.Size(432, 20)
      Me.TextBox1.TabIndex = 281
      Me.TextBox1.Text = "รูปแบบ Text.CSV "
      '
      'CheckBox1
      '
      Me.CheckBox1.AutoSize = True
      Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
      Me.CheckBox1.Location = New System.Drawing.Point(8, 139)
      Me.CheckBox1.Name = "CheckBox1"
      Me.CheckBox1.Size = New System.Drawing.Size(173, 17)
      Me.CheckBox1.TabIndex = 285
      Me.CheckBox1.Text = "โอนซ้ำข้อมูลที่มีการลบไปแล้วได้"
      Me.CheckBox1.UseVisualStyleBackColor = False
      '
      'FrmLoadLeaveExcel
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.ClientSize = New System.Drawing.Size(458, 195)
      Me.Controls.Add(Me.XpGradientPanel1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.Name = "FrmLoadLeaveExcel"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "รับข้อมูลใบลาเข้าระบบ"
      Me.XpGradientPanel1.ResumeLayout(False)
      Me.XpGradientPanel1.PerformLayout()
      Me.ResumeLayout(False)

   End Sub

End Class
