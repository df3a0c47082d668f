Partial Class YCControl
    Inherits System.Windows.Forms.Control

    'Control overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    'NOTE: The following procedure is required by the Windows Control Designer
    'It can be modified using the Windows Control Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.cbb_show = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbb_month = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DateTimePicker1.CustomFormat = "yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(320, 8)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(64, 20)
        Me.DateTimePicker1.TabIndex = 10
        '
        'cbb_show
        '
        Me.cbb_show.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb_show.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbb_show.Items.AddRange(New Object() {"ปี", "เดือน"})
        Me.cbb_show.Location = New System.Drawing.Point(64, 8)
        Me.cbb_show.Name = "cbb_show"
        Me.cbb_show.Size = New System.Drawing.Size(80, 21)
        Me.cbb_show.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 21)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "แสดงแบบ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(304, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ปี"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(152, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 21)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "เดือน"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbb_month
        '
        Me.cbb_month.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb_month.Enabled = False
        Me.cbb_month.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbb_month.Location = New System.Drawing.Point(192, 8)
        Me.cbb_month.MaxDropDownItems = 12
        Me.cbb_month.Name = "cbb_month"
        Me.cbb_month.Size = New System.Drawing.Size(96, 21)
        Me.cbb_month.TabIndex = 4
        '
        'YCControl
        '
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbb_month)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbb_show)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Name = "YCControl"
        Me.Size = New System.Drawing.Size(496, 264)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cbb_show As System.Windows.Forms.ComboBox
    Public WithEvents cbb_month As System.Windows.Forms.ComboBox

End Class
