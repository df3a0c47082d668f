<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigEditTimeweb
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigEditTimeweb))
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gex = New Janus.Windows.GridEX.GridEX()
        Me.ccbStart = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.gex)
        Me.XpGradientPanel1.Controls.Add(Me.ccbStart)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(458, 461)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 273
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 416)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(423, 18)
        Me.Label3.TabIndex = 274
        Me.Label3.Text = "* ถ้าต้องการให้แก้ไขวันที่ย้อนหลังได้ให้บันทึกวันที่ที่ต้องการย้อนหลัง"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 434)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(423, 18)
        Me.Label2.TabIndex = 273
        Me.Label2.Text = "*บรรทัดแรกจะเป็นวันที่ห้่ามแก้ไข การบันทึกจะดูจากการเรียงลำดับการบันทึกหลังสุด"
        '
        'gex
        '
        Me.gex.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gex.BackColor = System.Drawing.Color.Honeydew
        Me.gex.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.gex.DesignTimeLayout = GridEXLayout1
        Me.gex.EmptyRows = True
        Me.gex.GroupByBoxVisible = False
        Me.gex.Location = New System.Drawing.Point(15, 58)
        Me.gex.Name = "gex"
        Me.gex.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gex.Size = New System.Drawing.Size(431, 355)
        Me.gex.TabIndex = 272
        '
        'ccbStart
        '
        Me.ccbStart.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        Me.ccbStart.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbStart.DropDownCalendar.Name = ""
        Me.ccbStart.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbStart.DropDownCalendar.TabIndex = 0
        Me.ccbStart.Location = New System.Drawing.Point(15, 29)
        Me.ccbStart.Name = "ccbStart"
        Me.ccbStart.Size = New System.Drawing.Size(128, 20)
        Me.ccbStart.TabIndex = 268
        Me.ccbStart.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(352, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 40)
        Me.Button2.TabIndex = 271
        Me.Button2.Text = "ออก"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 21)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "วันที่"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(250, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 270
        Me.Button1.Text = "บันทึก"
        '
        'frmConfigEditTimeweb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 461)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmConfigEditTimeweb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดวันที่ห้ามแก้ไขข้อมูลย้อนหลังบน WEB"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gex As Janus.Windows.GridEX.GridEX
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
