<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents C1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gexStatus As Janus.Windows.GridEX.GridEX
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents CTB45 As System.Windows.Forms.TextBox
    Friend WithEvents CTB44 As System.Windows.Forms.TextBox
    Friend WithEvents CTB43 As System.Windows.Forms.TextBox
    Friend WithEvents CTB42 As System.Windows.Forms.TextBox
    Friend WithEvents CTB41 As System.Windows.Forms.TextBox
    Friend WithEvents CTE45 As System.Windows.Forms.TextBox
    Friend WithEvents CTE44 As System.Windows.Forms.TextBox
    Friend WithEvents CTE43 As System.Windows.Forms.TextBox
    Friend WithEvents CTE42 As System.Windows.Forms.TextBox
    Friend WithEvents CTE41 As System.Windows.Forms.TextBox
    Friend WithEvents CTS45 As System.Windows.Forms.TextBox
    Friend WithEvents CTS44 As System.Windows.Forms.TextBox
    Friend WithEvents CTS43 As System.Windows.Forms.TextBox
    Friend WithEvents CTS42 As System.Windows.Forms.TextBox
    Friend WithEvents CTS41 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents C2 As Janus.Windows.CalendarCombo.CalendarCombo

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.C1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.C2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gexStatus = New Janus.Windows.GridEX.GridEX
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label160 = New System.Windows.Forms.Label
        Me.Label161 = New System.Windows.Forms.Label
        Me.Label162 = New System.Windows.Forms.Label
        Me.Label163 = New System.Windows.Forms.Label
        Me.Label164 = New System.Windows.Forms.Label
        Me.CTB45 = New System.Windows.Forms.TextBox
        Me.CTB44 = New System.Windows.Forms.TextBox
        Me.CTB43 = New System.Windows.Forms.TextBox
        Me.CTB42 = New System.Windows.Forms.TextBox
        Me.CTB41 = New System.Windows.Forms.TextBox
        Me.CTE45 = New System.Windows.Forms.TextBox
        Me.CTE44 = New System.Windows.Forms.TextBox
        Me.CTE43 = New System.Windows.Forms.TextBox
        Me.CTE42 = New System.Windows.Forms.TextBox
        Me.CTE41 = New System.Windows.Forms.TextBox
        Me.CTS45 = New System.Windows.Forms.TextBox
        Me.CTS44 = New System.Windows.Forms.TextBox
        Me.CTS43 = New System.Windows.Forms.TextBox
        Me.CTS42 = New System.Windows.Forms.TextBox
        Me.CTS41 = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(232, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 48)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.PaleGreen
        Me.TextBox1.Location = New System.Drawing.Point(112, 72)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(88, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "TextBox1"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(112, 40)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(88, 20)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Text = "TextBox2"
        '
        'C1
        '
        Me.C1.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.C1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.C1.DropDownCalendar.Name = ""
        Me.C1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.C1.DropDownCalendar.TabIndex = 0
        Me.C1.Location = New System.Drawing.Point(112, 8)
        Me.C1.Name = "C1"
        Me.C1.Size = New System.Drawing.Size(112, 20)
        Me.C1.TabIndex = 3
        Me.C1.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'C2
        '
        Me.C2.BindableValue = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.C2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.C2.DropDownCalendar.Name = ""
        Me.C2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.C2.DropDownCalendar.TabIndex = 0
        Me.C2.Location = New System.Drawing.Point(232, 8)
        Me.C2.Name = "C2"
        Me.C2.Size = New System.Drawing.Size(112, 20)
        Me.C2.TabIndex = 4
        Me.C2.Value = New Date(2004, 11, 1, 0, 0, 0, 0)
        '
        'gexStatus
        '
        Me.gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gexStatus.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexStatus.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.Cursor = System.Windows.Forms.Cursors.Hand
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gexStatus.DesignTimeLayout = GridEXLayout2
        Me.gexStatus.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexStatus.EmptyRows = True
        Me.gexStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gexStatus.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexStatus.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.gexStatus.GroupByBoxVisible = False
        Me.gexStatus.Location = New System.Drawing.Point(115, 129)
        Me.gexStatus.Name = "gexStatus"
        Me.gexStatus.RecordNavigator = True
        Me.gexStatus.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexStatus.Size = New System.Drawing.Size(232, 158)
        Me.gexStatus.TabIndex = 5
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(357, 108)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox17.Controls.Add(Me.Label160)
        Me.GroupBox17.Controls.Add(Me.Label161)
        Me.GroupBox17.Controls.Add(Me.Label162)
        Me.GroupBox17.Controls.Add(Me.Label163)
        Me.GroupBox17.Controls.Add(Me.Label164)
        Me.GroupBox17.Controls.Add(Me.CTB45)
        Me.GroupBox17.Controls.Add(Me.CTB44)
        Me.GroupBox17.Controls.Add(Me.CTB43)
        Me.GroupBox17.Controls.Add(Me.CTB42)
        Me.GroupBox17.Controls.Add(Me.CTB41)
        Me.GroupBox17.Controls.Add(Me.CTE45)
        Me.GroupBox17.Controls.Add(Me.CTE44)
        Me.GroupBox17.Controls.Add(Me.CTE43)
        Me.GroupBox17.Controls.Add(Me.CTE42)
        Me.GroupBox17.Controls.Add(Me.CTE41)
        Me.GroupBox17.Controls.Add(Me.CTS45)
        Me.GroupBox17.Controls.Add(Me.CTS44)
        Me.GroupBox17.Controls.Add(Me.CTS43)
        Me.GroupBox17.Controls.Add(Me.CTS42)
        Me.GroupBox17.Controls.Add(Me.CTS41)
        Me.GroupBox17.Location = New System.Drawing.Point(161, 189)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(152, 148)
        Me.GroupBox17.TabIndex = 16
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "เงินพิเศษ 4"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label160.Location = New System.Drawing.Point(86, 115)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(16, 16)
        Me.Label160.TabIndex = 75
        Me.Label160.Text = "="
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label161.Location = New System.Drawing.Point(86, 91)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(16, 16)
        Me.Label161.TabIndex = 74
        Me.Label161.Text = "="
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label162.Location = New System.Drawing.Point(86, 67)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(16, 16)
        Me.Label162.TabIndex = 73
        Me.Label162.Text = "="
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label163.Location = New System.Drawing.Point(86, 43)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(16, 16)
        Me.Label163.TabIndex = 72
        Me.Label163.Text = "="
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label164.Location = New System.Drawing.Point(86, 19)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(16, 16)
        Me.Label164.TabIndex = 71
        Me.Label164.Text = "="
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CTB45
        '
        Me.CTB45.BackColor = System.Drawing.Color.White
        Me.CTB45.Location = New System.Drawing.Point(110, 115)
        Me.CTB45.Name = "CTB45"
        Me.CTB45.Size = New System.Drawing.Size(32, 20)
        Me.CTB45.TabIndex = 17
        Me.CTB45.Text = "0"
        '
        'CTB44
        '
        Me.CTB44.BackColor = System.Drawing.Color.White
        Me.CTB44.Location = New System.Drawing.Point(110, 91)
        Me.CTB44.Name = "CTB44"
        Me.CTB44.Size = New System.Drawing.Size(32, 20)
        Me.CTB44.TabIndex = 14
        Me.CTB44.Text = "0"
        '
        'CTB43
        '
        Me.CTB43.BackColor = System.Drawing.Color.White
        Me.CTB43.Location = New System.Drawing.Point(110, 67)
        Me.CTB43.Name = "CTB43"
        Me.CTB43.Size = New System.Drawing.Size(32, 20)
        Me.CTB43.TabIndex = 11
        Me.CTB43.Text = "0"
        '
        'CTB42
        '
        Me.CTB42.BackColor = System.Drawing.Color.White
        Me.CTB42.Location = New System.Drawing.Point(110, 43)
        Me.CTB42.Name = "CTB42"
        Me.CTB42.Size = New System.Drawing.Size(32, 20)
        Me.CTB42.TabIndex = 8
        Me.CTB42.Text = "0"
        '
        'CTB41
        '
        Me.CTB41.BackColor = System.Drawing.Color.White
        Me.CTB41.Location = New System.Drawing.Point(110, 19)
        Me.CTB41.Name = "CTB41"
        Me.CTB41.Size = New System.Drawing.Size(32, 20)
        Me.CTB41.TabIndex = 5
        Me.CTB41.Text = "0"
        '
        'CTE45
        '
        Me.CTE45.BackColor = System.Drawing.Color.White
        Me.CTE45.Location = New System.Drawing.Point(46, 115)
        Me.CTE45.Name = "CTE45"
        Me.CTE45.Size = New System.Drawing.Size(32, 20)
        Me.CTE45.TabIndex = 16
        Me.CTE45.Text = "0"
        '
        'CTE44
        '
        Me.CTE44.BackColor = System.Drawing.Color.White
        Me.CTE44.Location = New System.Drawing.Point(46, 91)
        Me.CTE44.Name = "CTE44"
        Me.CTE44.Size = New System.Drawing.Size(32, 20)
        Me.CTE44.TabIndex = 13
        Me.CTE44.Text = "0"
        '
        'CTE43
        '
        Me.CTE43.BackColor = System.Drawing.Color.White
        Me.CTE43.Location = New System.Drawing.Point(46, 67)
        Me.CTE43.Name = "CTE43"
        Me.CTE43.Size = New System.Drawing.Size(32, 20)
        Me.CTE43.TabIndex = 10
        Me.CTE43.Text = "0"
        '
        'CTE42
        '
        Me.CTE42.BackColor = System.Drawing.Color.White
        Me.CTE42.Location = New System.Drawing.Point(46, 43)
        Me.CTE42.Name = "CTE42"
        Me.CTE42.Size = New System.Drawing.Size(32, 20)
        Me.CTE42.TabIndex = 7
        Me.CTE42.Text = "0"
        '
        'CTE41
        '
        Me.CTE41.BackColor = System.Drawing.Color.White
        Me.CTE41.Location = New System.Drawing.Point(46, 19)
        Me.CTE41.Name = "CTE41"
        Me.CTE41.Size = New System.Drawing.Size(32, 20)
        Me.CTE41.TabIndex = 4
        Me.CTE41.Text = "0"
        '
        'CTS45
        '
        Me.CTS45.BackColor = System.Drawing.Color.White
        Me.CTS45.Location = New System.Drawing.Point(6, 115)
        Me.CTS45.Name = "CTS45"
        Me.CTS45.Size = New System.Drawing.Size(32, 20)
        Me.CTS45.TabIndex = 15
        Me.CTS45.Text = "0"
        '
        'CTS44
        '
        Me.CTS44.BackColor = System.Drawing.Color.White
        Me.CTS44.Location = New System.Drawing.Point(6, 91)
        Me.CTS44.Name = "CTS44"
        Me.CTS44.Size = New System.Drawing.Size(32, 20)
        Me.CTS44.TabIndex = 12
        Me.CTS44.Text = "0"
        '
        'CTS43
        '
        Me.CTS43.BackColor = System.Drawing.Color.White
        Me.CTS43.Location = New System.Drawing.Point(6, 67)
        Me.CTS43.Name = "CTS43"
        Me.CTS43.Size = New System.Drawing.Size(32, 20)
        Me.CTS43.TabIndex = 9
        Me.CTS43.Text = "0"
        '
        'CTS42
        '
        Me.CTS42.BackColor = System.Drawing.Color.White
        Me.CTS42.Location = New System.Drawing.Point(6, 43)
        Me.CTS42.Name = "CTS42"
        Me.CTS42.Size = New System.Drawing.Size(32, 20)
        Me.CTS42.TabIndex = 6
        Me.CTS42.Text = "0"
        '
        'CTS41
        '
        Me.CTS41.BackColor = System.Drawing.Color.White
        Me.CTS41.Location = New System.Drawing.Point(6, 19)
        Me.CTS41.Name = "CTS41"
        Me.CTS41.Size = New System.Drawing.Size(32, 20)
        Me.CTS41.TabIndex = 3
        Me.CTS41.Text = "0"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"ได้รับโอที", "ได้รับค่าเดินทาง", "ได้รับโอที/ค่าเดินทาง"})
        Me.ComboBox1.Location = New System.Drawing.Point(112, 359)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(170, 21)
        Me.ComboBox1.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(63, 367)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "การจ่าย"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(418, 224)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(158, 48)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "test word"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 527)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.GroupBox17)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.gexStatus)
        Me.Controls.Add(Me.C2)
        Me.Controls.Add(Me.C1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.gexStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
