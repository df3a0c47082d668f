<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowShiftAll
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
    Friend WithEvents XP1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents SP7 As System.Windows.Forms.RadioButton
    Friend WithEvents SP1 As System.Windows.Forms.RadioButton
    Friend WithEvents SP3 As System.Windows.Forms.RadioButton
    Friend WithEvents SP5 As System.Windows.Forms.RadioButton
    Friend WithEvents SP6 As System.Windows.Forms.RadioButton
    Friend WithEvents SP4 As System.Windows.Forms.RadioButton
    Friend WithEvents SP2 As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XP1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.SP6 = New System.Windows.Forms.RadioButton
        Me.SP4 = New System.Windows.Forms.RadioButton
        Me.SP2 = New System.Windows.Forms.RadioButton
        Me.SP5 = New System.Windows.Forms.RadioButton
        Me.SP3 = New System.Windows.Forms.RadioButton
        Me.SP1 = New System.Windows.Forms.RadioButton
        Me.SP7 = New System.Windows.Forms.RadioButton
        Me.XP1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XP1
        '
        Me.XP1.Controls.Add(Me.SP6)
        Me.XP1.Controls.Add(Me.SP4)
        Me.XP1.Controls.Add(Me.SP2)
        Me.XP1.Controls.Add(Me.SP5)
        Me.XP1.Controls.Add(Me.SP3)
        Me.XP1.Controls.Add(Me.SP1)
        Me.XP1.Controls.Add(Me.SP7)
        Me.XP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XP1.EndColor = System.Drawing.Color.NavajoWhite
        Me.XP1.Location = New System.Drawing.Point(0, 0)
        Me.XP1.Name = "XP1"
        Me.XP1.Size = New System.Drawing.Size(154, 304)
        Me.XP1.StartColor = System.Drawing.Color.Pink
        Me.XP1.TabIndex = 0
        '
        'SP6
        '
        Me.SP6.BackColor = System.Drawing.Color.Transparent
        Me.SP6.Location = New System.Drawing.Point(80, 280)
        Me.SP6.Name = "SP6"
        Me.SP6.Size = New System.Drawing.Size(48, 16)
        Me.SP6.TabIndex = 6
        Me.SP6.UseVisualStyleBackColor = False
        '
        'SP4
        '
        Me.SP4.BackColor = System.Drawing.Color.Transparent
        Me.SP4.Location = New System.Drawing.Point(80, 261)
        Me.SP4.Name = "SP4"
        Me.SP4.Size = New System.Drawing.Size(48, 16)
        Me.SP4.TabIndex = 5
        Me.SP4.UseVisualStyleBackColor = False
        '
        'SP2
        '
        Me.SP2.BackColor = System.Drawing.Color.Transparent
        Me.SP2.Location = New System.Drawing.Point(80, 242)
        Me.SP2.Name = "SP2"
        Me.SP2.Size = New System.Drawing.Size(48, 16)
        Me.SP2.TabIndex = 4
        Me.SP2.UseVisualStyleBackColor = False
        '
        'SP5
        '
        Me.SP5.BackColor = System.Drawing.Color.Transparent
        Me.SP5.Location = New System.Drawing.Point(24, 280)
        Me.SP5.Name = "SP5"
        Me.SP5.Size = New System.Drawing.Size(48, 16)
        Me.SP5.TabIndex = 3
        Me.SP5.UseVisualStyleBackColor = False
        '
        'SP3
        '
        Me.SP3.BackColor = System.Drawing.Color.Transparent
        Me.SP3.Location = New System.Drawing.Point(24, 261)
        Me.SP3.Name = "SP3"
        Me.SP3.Size = New System.Drawing.Size(48, 16)
        Me.SP3.TabIndex = 2
        Me.SP3.UseVisualStyleBackColor = False
        '
        'SP1
        '
        Me.SP1.BackColor = System.Drawing.Color.Transparent
        Me.SP1.Location = New System.Drawing.Point(24, 242)
        Me.SP1.Name = "SP1"
        Me.SP1.Size = New System.Drawing.Size(48, 16)
        Me.SP1.TabIndex = 1
        Me.SP1.UseVisualStyleBackColor = False
        '
        'SP7
        '
        Me.SP7.BackColor = System.Drawing.Color.Transparent
        Me.SP7.Location = New System.Drawing.Point(24, 225)
        Me.SP7.Name = "SP7"
        Me.SP7.Size = New System.Drawing.Size(48, 16)
        Me.SP7.TabIndex = 0
        Me.SP7.Text = "+"
        Me.SP7.UseVisualStyleBackColor = False
        '
        'ShowShiftAll
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(154, 304)
        Me.Controls.Add(Me.XP1)
        Me.Name = "ShowShiftAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "เลือกกะงาน"
        Me.XP1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
