<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetHolidayYear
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
    Friend WithEvents gexStatus As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.gexStatus = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.gexStatus)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.YellowGreen
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(248, 352)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XpGradientPanel1.TabIndex = 1
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(88, 312)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 32)
        Me.Button3.TabIndex = 245
        Me.Button3.Text = "ลบ"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(168, 312)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 32)
        Me.Button2.TabIndex = 244
        Me.Button2.Text = "ออก"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(8, 312)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 32)
        Me.Button1.TabIndex = 243
        Me.Button1.Text = "บันทึก"
        '
        'gexStatus
        '
        Me.gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexStatus.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexStatus.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexStatus.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexStatus.EmptyRows = True
        Me.gexStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gexStatus.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexStatus.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexStatus.GroupByBoxVisible = False
        Me.gexStatus.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.RestorePreviousValue
        Me.gexStatus.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Column1"">" & _
            "<Caption>ชื่อวันหยุดประจำปี</Caption><DataMember>NHoliDat</DataMember><Key>Column" & _
            "1</Key><Position>0</Position><Width>219</Width></Column0></Columns><GroupCondit" & _
            "ion ID="""" /></RootTable></GridEXLayoutData>"
        Me.gexStatus.Location = New System.Drawing.Point(8, 8)
        Me.gexStatus.Name = "gexStatus"
        Me.gexStatus.RecordNavigator = True
        Me.gexStatus.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.Size = New System.Drawing.Size(232, 296)
        Me.gexStatus.TabIndex = 1
        '
        'frmSetHolidayYear
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(248, 352)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSetHolidayYear"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งชื่อวันหยุดประจำปี"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
