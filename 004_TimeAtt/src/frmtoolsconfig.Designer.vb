<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtoolsconfig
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents imltool As System.Windows.Forms.ImageList
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtoolsconfig))
        Me.imltool = New System.Windows.Forms.ImageList(Me.components)
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imltool
        '
        Me.imltool.ImageStream = CType(resources.GetObject("imltool.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imltool.TransparentColor = System.Drawing.Color.Transparent
        Me.imltool.Images.SetKeyName(0, "")
        Me.imltool.Images.SetKeyName(1, "")
        Me.imltool.Images.SetKeyName(2, "")
        Me.imltool.Images.SetKeyName(3, "")
        Me.imltool.Images.SetKeyName(4, "")
        Me.imltool.Images.SetKeyName(5, "")
        Me.imltool.Images.SetKeyName(6, "")
        Me.imltool.Images.SetKeyName(7, "")
        Me.imltool.Images.SetKeyName(8, "")
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(128, 512)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(120, 504)
        Me.GroupBox1.TabIndex = 264
        Me.GroupBox1.TabStop = False
        '
        'Button2
        '
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.ImageIndex = 1
        Me.Button2.ImageList = Me.imltool
        Me.Button2.Location = New System.Drawing.Point(8, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(108, 50)
        Me.Button2.TabIndex = 257
        Me.Button2.Text = "ตั้งค่าบริษัท"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button9
        '
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button9.Location = New System.Drawing.Point(6, 336)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(108, 48)
        Me.Button9.TabIndex = 264
        Me.Button9.Text = "ตั้งค่าสำหรับ web"
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button6
        '
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button6.ImageIndex = 3
        Me.Button6.ImageList = Me.imltool
        Me.Button6.Location = New System.Drawing.Point(6, 282)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(108, 48)
        Me.Button6.TabIndex = 261
        Me.Button6.Text = "ตั้งงวดการจ่ายเงิน"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button7
        '
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button7.ImageIndex = 2
        Me.Button7.ImageList = Me.imltool
        Me.Button7.Location = New System.Drawing.Point(6, 228)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(108, 48)
        Me.Button7.TabIndex = 263
        Me.Button7.Text = "ตั้งวันหยุดประจำปี"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button3
        '
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.ImageIndex = 4
        Me.Button3.ImageList = Me.imltool
        Me.Button3.Location = New System.Drawing.Point(8, 66)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(108, 48)
        Me.Button3.TabIndex = 258
        Me.Button3.Text = "ตั้งกะงาน"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button8
        '
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button8.Location = New System.Drawing.Point(6, 390)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(108, 54)
        Me.Button8.TabIndex = 263
        Me.Button8.Text = "การตั้งค่าพิเศษ"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.ImageIndex = 0
        Me.Button1.ImageList = Me.imltool
        Me.Button1.Location = New System.Drawing.Point(6, 450)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(108, 48)
        Me.Button1.TabIndex = 262
        Me.Button1.Text = "ออก"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button5
        '
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.ImageIndex = 5
        Me.Button5.ImageList = Me.imltool
        Me.Button5.Location = New System.Drawing.Point(6, 174)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(108, 48)
        Me.Button5.TabIndex = 260
        Me.Button5.Text = "ตั้งระดับการลา"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button4
        '
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.ImageIndex = 8
        Me.Button4.ImageList = Me.imltool
        Me.Button4.Location = New System.Drawing.Point(6, 120)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(108, 48)
        Me.Button4.TabIndex = 259
        Me.Button4.Text = "ตั้งการปัดเศษ"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'frmtoolsconfig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(128, 512)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmtoolsconfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
