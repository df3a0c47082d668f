<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetCompanyS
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
    Friend WithEvents GRuT As System.Windows.Forms.GroupBox
    Friend WithEvents txtBaseOTSpecial1 As System.Windows.Forms.TextBox
    Friend WithEvents ckBaseOTSpecial1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBaseOTSpecial2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtBaseOTSpecial2 As System.Windows.Forms.TextBox
    Friend WithEvents ckBaseOTSpecial3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtBaseOTSpecial3 As System.Windows.Forms.TextBox
    Friend WithEvents ckBaseOTOutSpecial1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBaseOTOutSpecial2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBaseOTOutSpecial3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents grd_Detail As Janus.Windows.GridEX.GridEX
    Friend WithEvents ckNotPayleaveHD1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckNotPayleaveHD2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckNotPayleaveHD3 As System.Windows.Forms.CheckBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetCompanyS))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.GRuT = New System.Windows.Forms.GroupBox()
        Me.ckNotPayleaveHD3 = New System.Windows.Forms.CheckBox()
        Me.ckNotPayleaveHD2 = New System.Windows.Forms.CheckBox()
        Me.ckNotPayleaveHD1 = New System.Windows.Forms.CheckBox()
        Me.ckBaseOTOutSpecial3 = New System.Windows.Forms.CheckBox()
        Me.ckBaseOTSpecial3 = New System.Windows.Forms.CheckBox()
        Me.txtBaseOTSpecial3 = New System.Windows.Forms.TextBox()
        Me.ckBaseOTOutSpecial2 = New System.Windows.Forms.CheckBox()
        Me.ckBaseOTSpecial2 = New System.Windows.Forms.CheckBox()
        Me.txtBaseOTSpecial2 = New System.Windows.Forms.TextBox()
        Me.ckBaseOTOutSpecial1 = New System.Windows.Forms.CheckBox()
        Me.ckBaseOTSpecial1 = New System.Windows.Forms.CheckBox()
        Me.txtBaseOTSpecial1 = New System.Windows.Forms.TextBox()
        Me.grd_Detail = New Janus.Windows.GridEX.GridEX()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.XpGradientPanel1.SuspendLayout()
        Me.GRuT.SuspendLayout()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GRuT)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(618, 342)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'GRuT
        '
        Me.GRuT.BackColor = System.Drawing.Color.Transparent
        Me.GRuT.Controls.Add(Me.ckNotPayleaveHD3)
        Me.GRuT.Controls.Add(Me.ckNotPayleaveHD2)
        Me.GRuT.Controls.Add(Me.ckNotPayleaveHD1)
        Me.GRuT.Controls.Add(Me.ckBaseOTOutSpecial3)
        Me.GRuT.Controls.Add(Me.ckBaseOTSpecial3)
        Me.GRuT.Controls.Add(Me.txtBaseOTSpecial3)
        Me.GRuT.Controls.Add(Me.ckBaseOTOutSpecial2)
        Me.GRuT.Controls.Add(Me.ckBaseOTSpecial2)
        Me.GRuT.Controls.Add(Me.txtBaseOTSpecial2)
        Me.GRuT.Controls.Add(Me.ckBaseOTOutSpecial1)
        Me.GRuT.Controls.Add(Me.ckBaseOTSpecial1)
        Me.GRuT.Controls.Add(Me.txtBaseOTSpecial1)
        Me.GRuT.Controls.Add(Me.grd_Detail)
        Me.GRuT.Location = New System.Drawing.Point(8, 16)
        Me.GRuT.Name = "GRuT"
        Me.GRuT.Size = New System.Drawing.Size(600, 272)
        Me.GRuT.TabIndex = 0
        Me.GRuT.TabStop = False
        Me.GRuT.Text = "ตั้งค่าพิเศษบริษัทตัวอย่าง"
        '
        'ckNotPayleaveHD3
        '
        Me.ckNotPayleaveHD3.Location = New System.Drawing.Point(384, 72)
        Me.ckNotPayleaveHD3.Name = "ckNotPayleaveHD3"
        Me.ckNotPayleaveHD3.Size = New System.Drawing.Size(210, 24)
        Me.ckNotPayleaveHD3.TabIndex = 328
        Me.ckNotPayleaveHD3.Text = "ไม่จ่ายเงินในวันหยุดประจำปีถ้ามีลาต่อเนื่อง"
        '
        'ckNotPayleaveHD2
        '
        Me.ckNotPayleaveHD2.Location = New System.Drawing.Point(384, 48)
        Me.ckNotPayleaveHD2.Name = "ckNotPayleaveHD2"
        Me.ckNotPayleaveHD2.Size = New System.Drawing.Size(210, 24)
        Me.ckNotPayleaveHD2.TabIndex = 327
        Me.ckNotPayleaveHD2.Text = "ไม่จ่ายเงินในวันหยุดประจำปีถ้ามีลาต่อเนื่อง"
        '
        'ckNotPayleaveHD1
        '
        Me.ckNotPayleaveHD1.Location = New System.Drawing.Point(384, 24)
        Me.ckNotPayleaveHD1.Name = "ckNotPayleaveHD1"
        Me.ckNotPayleaveHD1.Size = New System.Drawing.Size(210, 24)
        Me.ckNotPayleaveHD1.TabIndex = 326
        Me.ckNotPayleaveHD1.Text = "ไม่จ่ายเงินในวันหยุดประจำปีถ้ามีลาต่อเนื่อง"
        '
        'ckBaseOTOutSpecial3
        '
        Me.ckBaseOTOutSpecial3.Location = New System.Drawing.Point(240, 72)
        Me.ckBaseOTOutSpecial3.Name = "ckBaseOTOutSpecial3"
        Me.ckBaseOTOutSpecial3.Size = New System.Drawing.Size(152, 24)
        Me.ckBaseOTOutSpecial3.TabIndex = 8
        Me.ckBaseOTOutSpecial3.Text = "โอทีนอกงานไม่คิดฐานโอที"
        '
        'ckBaseOTSpecial3
        '
        Me.ckBaseOTSpecial3.Location = New System.Drawing.Point(160, 72)
        Me.ckBaseOTSpecial3.Name = "ckBaseOTSpecial3"
        Me.ckBaseOTSpecial3.Size = New System.Drawing.Size(80, 24)
        Me.ckBaseOTSpecial3.TabIndex = 7
        Me.ckBaseOTSpecial3.Text = "คิดฐานโอที"
        '
        'txtBaseOTSpecial3
        '
        Me.txtBaseOTSpecial3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBaseOTSpecial3.Location = New System.Drawing.Point(8, 72)
        Me.txtBaseOTSpecial3.Name = "txtBaseOTSpecial3"
        Me.txtBaseOTSpecial3.Size = New System.Drawing.Size(144, 20)
        Me.txtBaseOTSpecial3.TabIndex = 6
        '
        'ckBaseOTOutSpecial2
        '
        Me.ckBaseOTOutSpecial2.Location = New System.Drawing.Point(240, 48)
        Me.ckBaseOTOutSpecial2.Name = "ckBaseOTOutSpecial2"
        Me.ckBaseOTOutSpecial2.Size = New System.Drawing.Size(152, 24)
        Me.ckBaseOTOutSpecial2.TabIndex = 5
        Me.ckBaseOTOutSpecial2.Text = "โอทีนอกงานไม่คิดฐานโอที"
        '
        'ckBaseOTSpecial2
        '
        Me.ckBaseOTSpecial2.Location = New System.Drawing.Point(160, 48)
        Me.ckBaseOTSpecial2.Name = "ckBaseOTSpecial2"
        Me.ckBaseOTSpecial2.Size = New System.Drawing.Size(80, 24)
        Me.ckBaseOTSpecial2.TabIndex = 4
        Me.ckBaseOTSpecial2.Text = "คิดฐานโอที"
        '
        'txtBaseOTSpecial2
        '
        Me.txtBaseOTSpecial2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBaseOTSpecial2.Location = New System.Drawing.Point(8, 48)
        Me.txtBaseOTSpecial2.Name = "txtBaseOTSpecial2"
        Me.txtBaseOTSpecial2.Size = New System.Drawing.Size(144, 20)
        Me.txtBaseOTSpecial2.TabIndex = 3
        '
        'ckBaseOTOutSpecial1
        '
        Me.ckBaseOTOutSpecial1.Location = New System.Drawing.Point(240, 24)
        Me.ckBaseOTOutSpecial1.Name = "ckBaseOTOutSpecial1"
        Me.ckBaseOTOutSpecial1.Size = New System.Drawing.Size(152, 24)
        Me.ckBaseOTOutSpecial1.TabIndex = 2
        Me.ckBaseOTOutSpecial1.Text = "โอทีนอกงานไม่คิดฐานโอที"
        '
        'ckBaseOTSpecial1
        '
        Me.ckBaseOTSpecial1.Location = New System.Drawing.Point(160, 24)
        Me.ckBaseOTSpecial1.Name = "ckBaseOTSpecial1"
        Me.ckBaseOTSpecial1.Size = New System.Drawing.Size(80, 24)
        Me.ckBaseOTSpecial1.TabIndex = 1
        Me.ckBaseOTSpecial1.Text = "คิดฐานโอที"
        '
        'txtBaseOTSpecial1
        '
        Me.txtBaseOTSpecial1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBaseOTSpecial1.Location = New System.Drawing.Point(8, 24)
        Me.txtBaseOTSpecial1.Name = "txtBaseOTSpecial1"
        Me.txtBaseOTSpecial1.Size = New System.Drawing.Size(144, 20)
        Me.txtBaseOTSpecial1.TabIndex = 0
        '
        'grd_Detail
        '
        Me.grd_Detail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grd_Detail.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.grd_Detail.ColumnAutoResize = True
        Me.grd_Detail.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.grd_Detail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grd_Detail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grd_Detail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grd_Detail.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.grd_Detail.DesignTimeLayout = GridEXLayout1
        Me.grd_Detail.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.[Default]
        Me.grd_Detail.EmptyRows = True
        Me.grd_Detail.FlatBorderColor = System.Drawing.Color.Empty
        Me.grd_Detail.FlatBorderInHeaders = False
        Me.grd_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grd_Detail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grd_Detail.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.grd_Detail.GroupByBoxVisible = False
        Me.grd_Detail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grd_Detail.HasEditorsControlStyle = True
        Me.grd_Detail.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.[Default]
        Me.grd_Detail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grd_Detail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.Location = New System.Drawing.Point(8, 96)
        Me.grd_Detail.Name = "grd_Detail"
        Me.grd_Detail.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.SelectedFormatStyle.Blend = 0!
        Me.grd_Detail.Size = New System.Drawing.Size(586, 168)
        Me.grd_Detail.TabIndex = 325
        Me.grd_Detail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(496, 296)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 40)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "ออก"
        '
        'frmSetCompanyS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(618, 342)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSetCompanyS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าพิเศษ เฉพาะที่"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GRuT.ResumeLayout(False)
        Me.GRuT.PerformLayout()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
