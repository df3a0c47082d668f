<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShowAnalyLeave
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(318, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 65)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ccb2)
        Me.GroupBox2.Controls.Add(Me.ccb1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(290, 64)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เลือกช่วงวันที่"
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(146, 19)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(128, 20)
        Me.ccb2.TabIndex = 1
        Me.ccb2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Location = New System.Drawing.Point(12, 19)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(128, 20)
        Me.ccb1.TabIndex = 0
        Me.ccb1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'FrmShowAnalyLeave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 89)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "FrmShowAnalyLeave"
        Me.Text = "FrmShowAnalyLeave"
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
End Class
