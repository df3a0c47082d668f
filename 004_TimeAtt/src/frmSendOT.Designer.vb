<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendOT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendOT))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.ccmPeriod = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.Label2 = New System.Windows.Forms.Label
        Me.mccMonth = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.ccmYear = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Label12)
        Me.XpGradientPanel1.Controls.Add(Me.ccmPeriod)
        Me.XpGradientPanel1.Controls.Add(Me.Label10)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.mccMonth)
        Me.XpGradientPanel1.Controls.Add(Me.ccmYear)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(734, 519)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 39
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(645, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 36)
        Me.Button1.TabIndex = 268
        Me.Button1.Text = "โอนข้อมูล"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(286, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 16)
        Me.Label12.TabIndex = 267
        Me.Label12.Text = "งวด"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccmPeriod
        '
        Me.ccmPeriod.Location = New System.Drawing.Point(334, 12)
        Me.ccmPeriod.Name = "ccmPeriod"
        Me.ccmPeriod.Size = New System.Drawing.Size(72, 21)
        Me.ccmPeriod.TabIndex = 266
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(115, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 265
        Me.Label10.Text = "เดือน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout3.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout1
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.Location = New System.Drawing.Point(8, 44)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.RecordNavigator = True
        Me.gexTime.RowFormatStyle.BackColor = System.Drawing.Color.MintCream
        Me.gexTime.RowFormatStyle.Blend = 0.7!
        Me.gexTime.Size = New System.Drawing.Size(718, 466)
        Me.gexTime.TabIndex = 264
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 264
        Me.Label2.Text = "ปี"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mccMonth
        '
        Me.mccMonth.BackColor = System.Drawing.SystemColors.Window
        Me.mccMonth.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.mccMonth.DesignTimeLayout = GridEXLayout2
        Me.mccMonth.DisplayMember = "M_Name"
        Me.mccMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccMonth.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Center
        Me.mccMonth.Location = New System.Drawing.Point(163, 12)
        Me.mccMonth.Name = "mccMonth"
        Me.mccMonth.Size = New System.Drawing.Size(112, 20)
        Me.mccMonth.TabIndex = 263
        Me.mccMonth.ValueMember = "ID"
        '
        'ccmYear
        '
        Me.ccmYear.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.ccmYear.CustomFormat = "yyyy"
        Me.ccmYear.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.ccmYear.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccmYear.DropDownCalendar.Name = ""
        Me.ccmYear.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccmYear.DropDownCalendar.TabIndex = 0
        Me.ccmYear.Location = New System.Drawing.Point(43, 12)
        Me.ccmYear.Name = "ccmYear"
        Me.ccmYear.ShowDropDown = False
        Me.ccmYear.ShowUpDown = True
        Me.ccmYear.Size = New System.Drawing.Size(64, 20)
        Me.ccmYear.TabIndex = 262
        Me.ccmYear.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'frmSendOT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 519)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmSendOT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "โอนเงินโอทีเข้ารายการได้"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ccmPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
