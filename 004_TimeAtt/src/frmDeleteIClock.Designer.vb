<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteIClock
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
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents C1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents C2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.C1 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.C2 = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1
        '
        Me.C1.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'C1.DropDownCalendar
        '
        Me.C1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.C1.DropDownCalendar.Name = ""
        Me.C1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.C1.DropDownCalendar.TabIndex = 0
        Me.C1.Location = New System.Drawing.Point(78, 17)
        Me.C1.Name = "C1"
        Me.C1.Size = New System.Drawing.Size(107, 20)
        Me.C1.TabIndex = 34
        Me.C1.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'C2
        '
        Me.C2.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'C2.DropDownCalendar
        '
        Me.C2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.C2.DropDownCalendar.Name = ""
        Me.C2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.C2.DropDownCalendar.TabIndex = 0
        Me.C2.Location = New System.Drawing.Point(194, 17)
        Me.C2.Name = "C2"
        Me.C2.Size = New System.Drawing.Size(110, 20)
        Me.C2.TabIndex = 35
        Me.C2.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.DataGrid1)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.C1)
        Me.XpGradientPanel1.Controls.Add(Me.C2)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.Crimson
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(564, 428)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 36
        '
        'DataGrid1
        '
        Me.DataGrid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(3, 54)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(553, 368)
        Me.DataGrid1.TabIndex = 43
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(311, 11)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(78, 36)
        Me.Button3.TabIndex = 42
        Me.Button3.Text = "แสดงข้อมูล"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(478, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 36)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = "ออก"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "ระหว่างวันที่"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(394, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 36)
        Me.Button1.TabIndex = 36
        Me.Button1.Text = "ลบข้อมูล"
        '
        'frmDeleteIClock
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(564, 428)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmDeleteIClock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delete Data from iClock"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
