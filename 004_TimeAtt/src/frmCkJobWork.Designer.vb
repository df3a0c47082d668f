<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCkJobWork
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCkJobWork))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gexMach = New Janus.Windows.GridEX.GridEX
        Me.txtWorkplace = New System.Windows.Forms.TextBox
        Me.txtJobNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gexMach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.MediumAquamarine
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(640, 412)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.ccb2)
        Me.GroupBox1.Controls.Add(Me.ccb1)
        Me.GroupBox1.Controls.Add(Me.gexMach)
        Me.GroupBox1.Controls.Add(Me.txtWorkplace)
        Me.GroupBox1.Controls.Add(Me.txtJobNo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(632, 403)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(491, 28)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(67, 17)
        Me.RadioButton2.TabIndex = 349
        Me.RadioButton2.Text = "ในบริษัท"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(491, 12)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton1.TabIndex = 348
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "นอกบริษัท"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ccb2
        '
        Me.ccb2.BackColor = System.Drawing.Color.White
        Me.ccb2.BindableValue = New Date(2009, 2, 5, 0, 0, 0, 0)
        Me.ccb2.CustomFormat = "dd/MMM/yyyy"
        Me.ccb2.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(15, 35)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(329, 15)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(154, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2009, 2, 5, 0, 0, 0, 0)
        '
        'ccb1
        '
        Me.ccb1.BackColor = System.Drawing.Color.White
        Me.ccb1.BindableValue = New Date(2009, 2, 5, 0, 0, 0, 0)
        Me.ccb1.CustomFormat = "dd/MMM/yyyy"
        Me.ccb1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(15, 35)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Location = New System.Drawing.Point(110, 15)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(154, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2009, 2, 5, 0, 0, 0, 0)
        '
        'gexMach
        '
        Me.gexMach.AlternatingColors = True
        Me.gexMach.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.OldLace
        Me.gexMach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gexMach.DesignTimeLayout = GridEXLayout1
        Me.gexMach.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexMach.EmptyRows = True
        Me.gexMach.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gexMach.GroupByBoxVisible = False
        Me.gexMach.Location = New System.Drawing.Point(12, 51)
        Me.gexMach.Name = "gexMach"
        Me.gexMach.RecordNavigator = True
        Me.gexMach.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexMach.Size = New System.Drawing.Size(614, 346)
        Me.gexMach.TabIndex = 347
        '
        'txtWorkplace
        '
        Me.txtWorkplace.Location = New System.Drawing.Point(513, 264)
        Me.txtWorkplace.Name = "txtWorkplace"
        Me.txtWorkplace.Size = New System.Drawing.Size(21, 20)
        Me.txtWorkplace.TabIndex = 8
        Me.txtWorkplace.Visible = False
        '
        'txtJobNo
        '
        Me.txtJobNo.Location = New System.Drawing.Point(511, 210)
        Me.txtJobNo.Name = "txtJobNo"
        Me.txtJobNo.Size = New System.Drawing.Size(54, 20)
        Me.txtJobNo.TabIndex = 6
        Me.txtJobNo.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(283, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 331
        Me.Label4.Text = "ถึงวันที่"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 331
        Me.Label1.Text = "วันที่ปฎิบัติงาน"
        '
        'frmCkJobWork
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 412)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmCkJobWork"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตรวจสอบ JobWork"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gexMach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gexMach As Janus.Windows.GridEX.GridEX
    Friend WithEvents txtWorkplace As System.Windows.Forms.TextBox
    Friend WithEvents txtJobNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
End Class
