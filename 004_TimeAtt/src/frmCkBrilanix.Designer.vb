<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCkBrilanix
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCkBrilanix))
        Me.XpGradientPanel2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ccbEnd = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccbStart = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel2
        '
        Me.XpGradientPanel2.Controls.Add(Me.Button3)
        Me.XpGradientPanel2.Controls.Add(Me.Button2)
        Me.XpGradientPanel2.Controls.Add(Me.ccbEnd)
        Me.XpGradientPanel2.Controls.Add(Me.ccbStart)
        Me.XpGradientPanel2.Controls.Add(Me.Label9)
        Me.XpGradientPanel2.Controls.Add(Me.Button1)
        Me.XpGradientPanel2.Controls.Add(Me.RadioButton2)
        Me.XpGradientPanel2.Controls.Add(Me.RadioButton1)
        Me.XpGradientPanel2.Controls.Add(Me.GridEX1)
        Me.XpGradientPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel2.EndColor = System.Drawing.Color.YellowGreen
        Me.XpGradientPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel2.Name = "XpGradientPanel2"
        Me.XpGradientPanel2.Size = New System.Drawing.Size(773, 398)
        Me.XpGradientPanel2.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel2.TabIndex = 2
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(600, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(115, 21)
        Me.Button3.TabIndex = 270
        Me.Button3.Text = "ลบข้อมูล"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(448, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(146, 21)
        Me.Button2.TabIndex = 269
        Me.Button2.Text = "ตัดข้อมูลซ้ำ (บริษัทปัจจุบัน)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ccbEnd
        '
        Me.ccbEnd.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        Me.ccbEnd.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbEnd.DropDownCalendar.Name = ""
        Me.ccbEnd.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbEnd.DropDownCalendar.TabIndex = 0
        Me.ccbEnd.Location = New System.Drawing.Point(331, 5)
        Me.ccbEnd.Name = "ccbEnd"
        Me.ccbEnd.Size = New System.Drawing.Size(112, 20)
        Me.ccbEnd.TabIndex = 268
        Me.ccbEnd.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'ccbStart
        '
        Me.ccbStart.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        Me.ccbStart.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbStart.DropDownCalendar.Name = ""
        Me.ccbStart.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbStart.DropDownCalendar.TabIndex = 0
        Me.ccbStart.Location = New System.Drawing.Point(213, 5)
        Me.ccbStart.Name = "ccbStart"
        Me.ccbStart.Size = New System.Drawing.Size(112, 20)
        Me.ccbStart.TabIndex = 267
        Me.ccbStart.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(178, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 20)
        Me.Label9.TabIndex = 266
        Me.Label9.Text = "วันที่"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(721, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(46, 21)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Excel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(73, 6)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(85, 17)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "รหัสพนักงาน"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Location = New System.Drawing.Point(8, 6)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(53, 17)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.Text = "บริษัท"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'GridEX1
        '
        Me.GridEX1.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(3, 28)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(767, 367)
        Me.GridEX1.TabIndex = 1
        '
        'frmCkBrilanix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 398)
        Me.Controls.Add(Me.XpGradientPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCkBrilanix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตรวจสอบ"
        Me.XpGradientPanel2.ResumeLayout(False)
        Me.XpGradientPanel2.PerformLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ccbEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
