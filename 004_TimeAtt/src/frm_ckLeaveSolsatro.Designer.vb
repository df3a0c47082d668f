<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ckLeaveSolsatro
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
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ckLeaveSolsatro))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ccbEnd = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label10 = New System.Windows.Forms.Label
        Me.ccbStart = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.ccbEnd)
        Me.XpGradientPanel1.Controls.Add(Me.Label10)
        Me.XpGradientPanel1.Controls.Add(Me.ccbStart)
        Me.XpGradientPanel1.Controls.Add(Me.Label9)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.Pink
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(765, 335)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(665, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 277
        Me.Button1.Text = "ออก"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(336, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 276
        Me.Button2.Text = "!"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ccbEnd
        '
        Me.ccbEnd.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbEnd.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbEnd.DropDownCalendar.Name = ""
        Me.ccbEnd.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbEnd.DropDownCalendar.TabIndex = 0
        Me.ccbEnd.Location = New System.Drawing.Point(210, 11)
        Me.ccbEnd.Name = "ccbEnd"
        Me.ccbEnd.Size = New System.Drawing.Size(120, 20)
        Me.ccbEnd.TabIndex = 275
        Me.ccbEnd.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(170, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 20)
        Me.Label10.TabIndex = 274
        Me.Label10.Text = "ถึง"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccbStart
        '
        Me.ccbStart.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        '
        '
        Me.ccbStart.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbStart.DropDownCalendar.Name = ""
        Me.ccbStart.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbStart.DropDownCalendar.TabIndex = 0
        Me.ccbStart.Location = New System.Drawing.Point(42, 11)
        Me.ccbStart.Name = "ccbStart"
        Me.ccbStart.Size = New System.Drawing.Size(120, 20)
        Me.ccbStart.TabIndex = 273
        Me.ccbStart.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(2, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 20)
        Me.Label9.TabIndex = 272
        Me.Label9.Text = "วันที่"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(366, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(88, 24)
        Me.Button3.TabIndex = 271
        Me.Button3.Text = "ส่งออก Excel"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gexTime.DesignTimeLayout = GridEXLayout2
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = CType(2, Janus.Windows.GridEX.GridLineStyle)
        Me.gexTime.Location = New System.Drawing.Point(3, 37)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.RecordNavigator = True
        Me.gexTime.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTime.RowFormatStyle.Blend = 0.7!
        Me.gexTime.Size = New System.Drawing.Size(759, 295)
        Me.gexTime.TabIndex = 265
        '
        'frm_ckLeaveSolsatro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 335)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_ckLeaveSolsatro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "หน้าจอตรวจสอบ การขอลา เต็มวัน แล้วมีการบันทึกเวลา"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ccbEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
