<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsetElnozo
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

    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Fu2 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Fu1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Fu2 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Fu1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox14.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox14.Controls.Add(Me.Fu2)
        Me.GroupBox14.Controls.Add(Me.Fu1)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(248, 104)
        Me.GroupBox14.TabIndex = 450
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "ประวัติวินัย"
        '
        'Fu2
        '
        Me.Fu2.BackColor = System.Drawing.SystemColors.Window
        Me.Fu2.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.Fu2.DisplayMember = "BehaveDetailT"
        Me.Fu2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Fu2.ImageVerticalAlignment = CType(1, Janus.Windows.GridEX.ImageVerticalAlignment)
        Me.Fu2.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""BehaveDetail" & _
            "T""><Caption>ประวัติวินัย</Caption><DataMember>BehaveDetailT</DataMember>" & _
            "<Key>BehaveDetailT</Key><Position>0</Position><Width>300</Width></Column0></Col" & _
            "umns><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</All" & _
            "owEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupB" & _
            "yBoxVisible><HideSelection>Highlight</HideSelection><DisplayMember>BehaveDetailT" & _
            "</DisplayMember><ValueMember>BehaveDetailID</ValueMember></DropDownLayout>"
        Me.Fu2.Location = New System.Drawing.Point(16, 72)
        Me.Fu2.Name = "Fu2"
        Me.Fu2.Size = New System.Drawing.Size(216, 20)
        Me.Fu2.TabIndex = 31
        Me.Fu2.Value = ""
        Me.Fu2.ValueMember = "BehaveDetailID"
        '
        'Fu1
        '
        Me.Fu1.BackColor = System.Drawing.SystemColors.Window
        Me.Fu1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.Fu1.DisplayMember = "BehaveDetailT"
        Me.Fu1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Fu1.ImageVerticalAlignment = CType(1, Janus.Windows.GridEX.ImageVerticalAlignment)
        Me.Fu1.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""BehaveDetail" & _
            "T""><Caption>ประวัติวินัย</Caption><DataMember>BehaveDetailT</DataMember>" & _
            "<Key>BehaveDetailT</Key><Position>0</Position><Width>300</Width></Column0></Col" & _
            "umns><GroupCondition ID="""" /></RootTable><WatermarkImage /><AllowEdit>False</All" & _
            "owEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupB" & _
            "yBoxVisible><HideSelection>Highlight</HideSelection><DisplayMember>BehaveDetailT" & _
            "</DisplayMember><ValueMember>BehaveDetailID</ValueMember></DropDownLayout>"
        Me.Fu1.Location = New System.Drawing.Point(16, 32)
        Me.Fu1.Name = "Fu1"
        Me.Fu1.Size = New System.Drawing.Size(216, 20)
        Me.Fu1.TabIndex = 30
        Me.Fu1.Value = ""
        Me.Fu1.ValueMember = "BehaveDetailID"
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox14)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.PeachPuff
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(280, 182)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 451
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(160, 120)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 451
        Me.Button1.Text = "บันทึก"
        '
        'frmsetElnozo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(280, 182)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmsetElnozo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่า วินัย"
        Me.GroupBox14.ResumeLayout(False)
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
