<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportLock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportLock))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.c2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.c1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.cry1 = New AxCrystal.AxCrystalReport
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.c2)
        Me.XpGradientPanel1.Controls.Add(Me.c1)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.cry1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(276, 116)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 428
        Me.Label1.Text = "ช่วงวันที่"
        '
        'c2
        '
        Me.c2.BindableValue = (New Date(2004, 12, 2, 0, 0, 0, 0))
        Me.c2.CustomFormat = "dd/MMM/yyyy"
        Me.c2.DateFormat = Janus.Windows.CalendarCombo.DateFormat.CustomFormat
        '
        'c2.DropDownCalendar
        '
        Me.c2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.c2.DropDownCalendar.Name = ""
        Me.c2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.c2.DropDownCalendar.TabIndex = 0
        Me.c2.Location = New System.Drawing.Point(127, 26)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(114, 20)
        Me.c2.TabIndex = 427
        Me.c2.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'c1
        '
        Me.c1.BindableValue = (New Date(2004, 12, 2, 0, 0, 0, 0))
        Me.c1.CustomFormat = "dd/MMM/yyyy"
        Me.c1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.CustomFormat
        '
        'c1.DropDownCalendar
        '
        Me.c1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.c1.DropDownCalendar.Name = ""
        Me.c1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.c1.DropDownCalendar.TabIndex = 0
        Me.c1.Location = New System.Drawing.Point(12, 26)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(109, 20)
        Me.c1.TabIndex = 426
        Me.c1.Value = New Date(2004, 12, 2, 0, 0, 0, 0)
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(145, 63)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(88, 40)
        Me.Button4.TabIndex = 425
        Me.Button4.Text = "ออก"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(51, 63)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(88, 40)
        Me.Button3.TabIndex = 424
        Me.Button3.Text = "พิมพ์"
        '
        'cry1
        '
        Me.cry1.Enabled = True
        Me.cry1.Location = New System.Drawing.Point(72, 75)
        Me.cry1.Name = "cry1"
        Me.cry1.OcxState = CType(resources.GetObject("cry1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.cry1.Size = New System.Drawing.Size(28, 28)
        Me.cry1.TabIndex = 422
        '
        'frmReportLock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(276, 116)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmReportLock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รายงานผู้ประมวลผลส่งระบบเงินเดือน"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        CType(Me.cry1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Public WithEvents cry1 As AxCrystal.AxCrystalReport
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents c1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c2 As Janus.Windows.CalendarCombo.CalendarCombo
End Class
