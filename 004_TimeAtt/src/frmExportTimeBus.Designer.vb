<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportTimeBus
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
        Me.ccb2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button3 = New System.Windows.Forms.Button
        Me.ccb1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ccb2
        '
        Me.ccb2.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        Me.ccb2.CustomFormat = "dd/MM/yyyy"
        Me.ccb2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb2.DropDownCalendar.Name = ""
        Me.ccb2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb2.DropDownCalendar.TabIndex = 0
        Me.ccb2.Location = New System.Drawing.Point(242, 24)
        Me.ccb2.Name = "ccb2"
        Me.ccb2.Size = New System.Drawing.Size(136, 20)
        Me.ccb2.TabIndex = 276
        Me.ccb2.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(242, 60)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(136, 55)
        Me.Button3.TabIndex = 275
        Me.Button3.Text = "แสดง"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'ccb1
        '
        Me.ccb1.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        Me.ccb1.CustomFormat = "dd/MM/yyyy"
        Me.ccb1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccb1.DropDownCalendar.Name = ""
        Me.ccb1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccb1.DropDownCalendar.TabIndex = 0
        Me.ccb1.Location = New System.Drawing.Point(84, 24)
        Me.ccb1.Name = "ccb1"
        Me.ccb1.Size = New System.Drawing.Size(152, 20)
        Me.ccb1.TabIndex = 273
        Me.ccb1.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(44, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 20)
        Me.Label1.TabIndex = 272
        Me.Label1.Text = "วันที่"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmExportTimeBus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(423, 127)
        Me.Controls.Add(Me.ccb2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ccb1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmExportTimeBus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตรวจสอบการเพิ่มเวลา รถรับส่งพนักงาน"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
