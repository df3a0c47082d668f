<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrinTCost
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrinTCost))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.cry1 = New AxCrystal.AxCrystalReport
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.R5 = New System.Windows.Forms.RadioButton
        Me.R4 = New System.Windows.Forms.RadioButton
        Me.R3 = New System.Windows.Forms.RadioButton
        Me.R2 = New System.Windows.Forms.RadioButton
        Me.R1 = New System.Windows.Forms.RadioButton
        Me.C2 = New System.Windows.Forms.CheckBox
        Me.C1 = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.mccS_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Mcc_Product = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.mcc_Group = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.R6 = New System.Windows.Forms.RadioButton
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xgp2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cry1
        '
        Me.cry1.Enabled = True
        Me.cry1.Location = New System.Drawing.Point(166, 95)
        Me.cry1.Name = "cry1"
        Me.cry1.OcxState = CType(resources.GetObject("cry1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.cry1.Size = New System.Drawing.Size(28, 28)
        Me.cry1.TabIndex = 440
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.Controls.Add(Me.R6)
        Me.xgp2.Controls.Add(Me.CheckBox3)
        Me.xgp2.Controls.Add(Me.R5)
        Me.xgp2.Controls.Add(Me.R4)
        Me.xgp2.Controls.Add(Me.R3)
        Me.xgp2.Controls.Add(Me.R2)
        Me.xgp2.Controls.Add(Me.R1)
        Me.xgp2.Controls.Add(Me.C2)
        Me.xgp2.Controls.Add(Me.C1)
        Me.xgp2.Controls.Add(Me.GroupBox4)
        Me.xgp2.Controls.Add(Me.GroupBox3)
        Me.xgp2.Controls.Add(Me.GroupBox2)
        Me.xgp2.Controls.Add(Me.GroupBox1)
        Me.xgp2.Controls.Add(Me.Button5)
        Me.xgp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgp2.EndColor = System.Drawing.Color.LightCyan
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(0, 0)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(379, 313)
        Me.xgp2.StartColor = System.Drawing.Color.White
        Me.xgp2.TabIndex = 441
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(296, 225)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(71, 17)
        Me.CheckBox3.TabIndex = 457
        Me.CheckBox3.Text = "แสดง D/I"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'R5
        '
        Me.R5.AutoSize = True
        Me.R5.Location = New System.Drawing.Point(284, 199)
        Me.R5.Name = "R5"
        Me.R5.Size = New System.Drawing.Size(74, 17)
        Me.R5.TabIndex = 456
        Me.R5.TabStop = True
        Me.R5.Text = "Emp. AVG"
        Me.R5.UseVisualStyleBackColor = True
        '
        'R4
        '
        Me.R4.AutoSize = True
        Me.R4.Location = New System.Drawing.Point(205, 224)
        Me.R4.Name = "R4"
        Me.R4.Size = New System.Drawing.Size(82, 17)
        Me.R4.TabIndex = 455
        Me.R4.TabStop = True
        Me.R4.Text = "รวมค่าเฉลี่ย"
        Me.R4.UseVisualStyleBackColor = True
        '
        'R3
        '
        Me.R3.AutoSize = True
        Me.R3.Location = New System.Drawing.Point(284, 175)
        Me.R3.Name = "R3"
        Me.R3.Size = New System.Drawing.Size(49, 17)
        Me.R3.TabIndex = 454
        Me.R3.TabStop = True
        Me.R3.Text = "Emp."
        Me.R3.UseVisualStyleBackColor = True
        '
        'R2
        '
        Me.R2.AutoSize = True
        Me.R2.Location = New System.Drawing.Point(205, 198)
        Me.R2.Name = "R2"
        Me.R2.Size = New System.Drawing.Size(54, 17)
        Me.R2.TabIndex = 453
        Me.R2.TabStop = True
        Me.R2.Text = "type 2"
        Me.R2.UseVisualStyleBackColor = True
        '
        'R1
        '
        Me.R1.AutoSize = True
        Me.R1.Checked = True
        Me.R1.Location = New System.Drawing.Point(205, 175)
        Me.R1.Name = "R1"
        Me.R1.Size = New System.Drawing.Size(54, 17)
        Me.R1.TabIndex = 452
        Me.R1.TabStop = True
        Me.R1.Text = "type 1"
        Me.R1.UseVisualStyleBackColor = True
        '
        'C2
        '
        Me.C2.AutoSize = True
        Me.C2.Location = New System.Drawing.Point(205, 152)
        Me.C2.Name = "C2"
        Me.C2.Size = New System.Drawing.Size(100, 17)
        Me.C2.TabIndex = 451
        Me.C2.Text = "รายละเอียด Job"
        Me.C2.UseVisualStyleBackColor = True
        '
        'C1
        '
        Me.C1.AutoSize = True
        Me.C1.Location = New System.Drawing.Point(205, 129)
        Me.C1.Name = "C1"
        Me.C1.Size = New System.Drawing.Size(80, 17)
        Me.C1.TabIndex = 450
        Me.C1.Text = "รายละเอียด"
        Me.C1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.mccS_Emp)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 180)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(187, 50)
        Me.GroupBox4.TabIndex = 449
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Person Code"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mccS_Emp.DesignTimeLayout = GridEXLayout1
        Me.mccS_Emp.DisplayMember = "PersonCode"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccS_Emp.Location = New System.Drawing.Point(18, 18)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(144, 20)
        Me.mccS_Emp.TabIndex = 448
        Me.mccS_Emp.ValueMember = "PersonID"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Mcc_Product)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(349, 55)
        Me.GroupBox3.TabIndex = 447
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Job"
        '
        'Mcc_Product
        '
        Me.Mcc_Product.BackColor = System.Drawing.SystemColors.Window
        Me.Mcc_Product.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.Mcc_Product.DesignTimeLayout = GridEXLayout2
        Me.Mcc_Product.DisplayMember = "P_Name"
        Me.Mcc_Product.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Mcc_Product.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.Mcc_Product.Location = New System.Drawing.Point(5, 19)
        Me.Mcc_Product.Name = "Mcc_Product"
        Me.Mcc_Product.Size = New System.Drawing.Size(338, 20)
        Me.Mcc_Product.TabIndex = 449
        Me.Mcc_Product.ValueMember = "TAM_GroupProduct2ID"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.mcc_Group)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 50)
        Me.GroupBox2.TabIndex = 446
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Section"
        '
        'mcc_Group
        '
        Me.mcc_Group.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_Group.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout3.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.mcc_Group.DesignTimeLayout = GridEXLayout3
        Me.mcc_Group.DisplayMember = "P_Name"
        Me.mcc_Group.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_Group.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_Group.Location = New System.Drawing.Point(6, 19)
        Me.mcc_Group.Name = "mcc_Group"
        Me.mcc_Group.Size = New System.Drawing.Size(338, 20)
        Me.mcc_Group.TabIndex = 448
        Me.mcc_Group.ValueMember = "TAM_GroupProduct1ID"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(187, 50)
        Me.GroupBox1.TabIndex = 445
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Type"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(96, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(54, 17)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Direct"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(11, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(66, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "In Direct"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(257, 266)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(98, 35)
        Me.Button5.TabIndex = 442
        Me.Button5.Text = "พิมพ์"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'R6
        '
        Me.R6.AutoSize = True
        Me.R6.Location = New System.Drawing.Point(12, 236)
        Me.R6.Name = "R6"
        Me.R6.Size = New System.Drawing.Size(84, 17)
        Me.R6.TabIndex = 458
        Me.R6.TabStop = True
        Me.R6.Text = "Non-product"
        Me.R6.UseVisualStyleBackColor = True
        '
        'frmPrinTCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 313)
        Me.Controls.Add(Me.xgp2)
        Me.Controls.Add(Me.cry1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmPrinTCost"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "พิมพ์รายงาน"
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xgp2.ResumeLayout(False)
        Me.xgp2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cry1 As AxCrystal.AxCrystalReport
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Mcc_Product As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mcc_Group As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents C1 As System.Windows.Forms.CheckBox
    Friend WithEvents C2 As System.Windows.Forms.CheckBox
    Friend WithEvents R1 As System.Windows.Forms.RadioButton
    Friend WithEvents R2 As System.Windows.Forms.RadioButton
    Friend WithEvents R3 As System.Windows.Forms.RadioButton
    Friend WithEvents R4 As System.Windows.Forms.RadioButton
    Friend WithEvents R5 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents R6 As System.Windows.Forms.RadioButton
End Class
