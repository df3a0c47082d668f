<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetTranFCompany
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetTranFCompany))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.mcc_Company = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox13.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.Label39)
        Me.GroupBox13.Controls.Add(Me.Label38)
        Me.GroupBox13.Controls.Add(Me.MultiColumnCombo1)
        Me.GroupBox13.Controls.Add(Me.mcc_Company)
        Me.GroupBox13.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(364, 67)
        Me.GroupBox13.TabIndex = 31
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "โอนข้อมูล"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 38)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 13)
        Me.Label39.TabIndex = 111
        Me.Label39.Text = "ไป"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(25, 13)
        Me.Label38.TabIndex = 110
        Me.Label38.Text = "จาก"
        '
        'MultiColumnCombo1
        '
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.MultiColumnCombo1.DesignTimeLayout = GridEXLayout1
        Me.MultiColumnCombo1.DisplayMember = "Company_NameT"
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(79, 38)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(268, 20)
        Me.MultiColumnCombo1.TabIndex = 4
        Me.MultiColumnCombo1.ValueMember = "ID_Company"
        '
        'mcc_Company
        '
        Me.mcc_Company.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Company.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.mcc_Company.DesignTimeLayout = GridEXLayout2
        Me.mcc_Company.DisplayMember = "Company_NameT"
        Me.mcc_Company.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Company.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mcc_Company.Location = New System.Drawing.Point(79, 12)
        Me.mcc_Company.Name = "mcc_Company"
        Me.mcc_Company.Size = New System.Drawing.Size(268, 20)
        Me.mcc_Company.TabIndex = 3
        Me.mcc_Company.ValueMember = "ID_Company"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.PapayaWhip
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(257, 77)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 41)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "ตกลง"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'frmSetTranFCompany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LavenderBlush
        Me.ClientSize = New System.Drawing.Size(386, 130)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSetTranFCompany"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่า"
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_Company As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
