<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpointRoyal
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmpointRoyal))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.gexLeave = New Janus.Windows.GridEX.GridEX
        Me.Button1 = New System.Windows.Forms.Button
        Me.L3 = New System.Windows.Forms.TextBox
        Me.L2 = New System.Windows.Forms.TextBox
        Me.L1 = New System.Windows.Forms.TextBox
        Me.L4 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnexit = New System.Windows.Forms.Button
        Me.L6 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexLeave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.L6)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.gexLeave)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.L3)
        Me.XpGradientPanel1.Controls.Add(Me.L2)
        Me.XpGradientPanel1.Controls.Add(Me.L1)
        Me.XpGradientPanel1.Controls.Add(Me.L4)
        Me.XpGradientPanel1.Controls.Add(Me.Label5)
        Me.XpGradientPanel1.Controls.Add(Me.Label4)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.btnexit)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(578, 464)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 325
        '
        'gexLeave
        '
        Me.gexLeave.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexLeave.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexLeave.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.gexLeave.DesignTimeLayout = GridEXLayout4
        Me.gexLeave.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexLeave.EmptyRows = True
        Me.gexLeave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexLeave.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexLeave.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexLeave.GroupByBoxVisible = False
        Me.gexLeave.Location = New System.Drawing.Point(8, 8)
        Me.gexLeave.Name = "gexLeave"
        Me.gexLeave.RecordNavigator = True
        Me.gexLeave.Size = New System.Drawing.Size(354, 444)
        Me.gexLeave.TabIndex = 335
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(480, 416)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 40)
        Me.Button1.TabIndex = 334
        Me.Button1.Text = "ออก"
        '
        'L3
        '
        Me.L3.Location = New System.Drawing.Point(528, 90)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(40, 20)
        Me.L3.TabIndex = 333
        '
        'L2
        '
        Me.L2.Location = New System.Drawing.Point(528, 66)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(40, 20)
        Me.L2.TabIndex = 332
        '
        'L1
        '
        Me.L1.Location = New System.Drawing.Point(528, 42)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(40, 20)
        Me.L1.TabIndex = 331
        '
        'L4
        '
        Me.L4.Location = New System.Drawing.Point(528, 146)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(40, 20)
        Me.L4.TabIndex = 329
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(380, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 328
        Me.Label5.Text = "ออกก่อน ต่อ ครั้ง"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(380, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 327
        Me.Label4.Text = "สาย ต่อ ครั้ง"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(380, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 326
        Me.Label3.Text = "ขาดงานต่อ วัน"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(380, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 324
        Me.Label1.Text = "ใบเตือนความผิดทางวินัย"
        '
        'btnexit
        '
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnexit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnexit.Location = New System.Drawing.Point(384, 416)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(88, 40)
        Me.btnexit.TabIndex = 6
        Me.btnexit.Text = "บันทึก"
        '
        'L6
        '
        Me.L6.Location = New System.Drawing.Point(526, 16)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(40, 20)
        Me.L6.TabIndex = 338
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(380, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 337
        Me.Label2.Text = "พักร้อน % หัก/วัน"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(384, 172)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(184, 40)
        Me.Button4.TabIndex = 339
        Me.Button4.Text = "ตั้งค่า ใบเตือน"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'frmpointRoyal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(578, 464)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpointRoyal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "% การคำนวน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        CType(Me.gexLeave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents L4 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents L3 As System.Windows.Forms.TextBox
    Friend WithEvents L2 As System.Windows.Forms.TextBox
    Friend WithEvents gexLeave As Janus.Windows.GridEX.GridEX
    Friend WithEvents L6 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents L1 As System.Windows.Forms.TextBox
End Class
