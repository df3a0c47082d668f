Partial Public Class Test
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ButtonBar1 As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents CalendarCombo1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ExplorerBar1 As Janus.Windows.ExplorerBar.ExplorerBar
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents IntegerUpDown1 As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents MaskEdit1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Calendar1 As Janus.Windows.Schedule.Calendar
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.Button1 = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Button2 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ButtonBar1 = New Janus.Windows.ButtonBar.ButtonBar
        Me.CalendarCombo1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ExplorerBar1 = New Janus.Windows.ExplorerBar.ExplorerBar
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument
        Me.IntegerUpDown1 = New Janus.Windows.GridEX.EditControls.IntegerUpDown
        Me.MaskEdit1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.MultiColumnCombo1 = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Calendar1 = New Janus.Windows.Schedule.Calendar
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Calendar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(16, 96)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(280, 232)
        Me.DataGrid1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(200, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 64)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "ทดสอบ"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(40, 24)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(216, 20)
        Me.DateTimePicker1.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(384, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(136, 56)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Button2"
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(376, 120)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(264, 199)
        Me.ListBox1.TabIndex = 4
        '
        'ButtonBar1
        '
        Me.ButtonBar1.Location = New System.Drawing.Point(24, 80)
        Me.ButtonBar1.Name = "ButtonBar1"
        Me.ButtonBar1.OwnerDrawnArea = Janus.Windows.ButtonBar.OwnerDrawnArea.None
        Me.ButtonBar1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBar1.TabIndex = 5
        Me.ButtonBar1.Text = "ButtonBar1"
        Me.ButtonBar1.ThemedAreas = Janus.Windows.ButtonBar.ThemedArea.All
        '
        'CalendarCombo1
        '
        Me.CalendarCombo1.BindableValue = New Date(2006, 8, 8, 0, 0, 0, 0)
        Me.CalendarCombo1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo1.DropDownCalendar.Name = ""
        Me.CalendarCombo1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo1.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo1.DropDownCalendar.Text = "Calendar"
        Me.CalendarCombo1.Location = New System.Drawing.Point(160, 80)
        Me.CalendarCombo1.Name = "CalendarCombo1"
        Me.CalendarCombo1.Size = New System.Drawing.Size(75, 20)
        Me.CalendarCombo1.TabIndex = 6
        '
        'ExplorerBar1
        '
        Me.ExplorerBar1.ItemsFormatStyle.Blend = 0.55!
        Me.ExplorerBar1.Location = New System.Drawing.Point(312, 128)
        Me.ExplorerBar1.Name = "ExplorerBar1"
        Me.ExplorerBar1.Size = New System.Drawing.Size(8, 8)
        Me.ExplorerBar1.TabIndex = 7
        Me.ExplorerBar1.Text = "ExplorerBar1"
        '
        'GridEX1
        '
        Me.GridEX1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GridEX1.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.UseDefaultValue
        Me.GridEX1.Location = New System.Drawing.Point(304, 160)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(400, 376)
        Me.GridEX1.TabIndex = 8
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.CardColumnsPerPage = 2
        Me.GridEXPrintDocument1.ExpandFarColumn = True
        Me.GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.ExpandCurrentColumn
        Me.GridEXPrintDocument1.GridEX = Nothing
        Me.GridEXPrintDocument1.PageFooterCenter = ""
        Me.GridEXPrintDocument1.PageFooterLeft = ""
        Me.GridEXPrintDocument1.PageFooterRight = ""
        Me.GridEXPrintDocument1.PageHeaderCenter = ""
        Me.GridEXPrintDocument1.PageHeaderLeft = ""
        Me.GridEXPrintDocument1.PageHeaderRight = ""
        Me.GridEXPrintDocument1.PrintBackgroundImage = False
        Me.GridEXPrintDocument1.PrintCollapsedRows = True
        Me.GridEXPrintDocument1.PrintHierarchical = False
        '
        'IntegerUpDown1
        '
        Me.IntegerUpDown1.BackColor = System.Drawing.SystemColors.Window
        Me.IntegerUpDown1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IntegerUpDown1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.IntegerUpDown1.Increment = 1
        Me.IntegerUpDown1.Location = New System.Drawing.Point(136, 56)
        Me.IntegerUpDown1.Name = "IntegerUpDown1"
        Me.IntegerUpDown1.Size = New System.Drawing.Size(8, 20)
        Me.IntegerUpDown1.TabIndex = 9
        '
        'MaskEdit1
        '
        Me.MaskEdit1.Location = New System.Drawing.Point(40, 64)
        Me.MaskEdit1.Name = "MaskEdit1"
        Me.MaskEdit1.TabIndex = 10
        Me.MaskEdit1.Text = "MaskEdit1"
        '
        'MultiColumnCombo1
        '
        Me.MultiColumnCombo1.BackColor = System.Drawing.SystemColors.Window
        Me.MultiColumnCombo1.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.MultiColumnCombo1.DisplayMember = ""
        Me.MultiColumnCombo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MultiColumnCombo1.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.MultiColumnCombo1.LayoutData = "<DropDownLayout><RootTable><GroupCondition ID="""" /></RootTable><WatermarkImage /" & _
        "><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupBy" & _
        "BoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection></Dr" & _
        "opDownLayout>"
        Me.MultiColumnCombo1.Location = New System.Drawing.Point(168, 56)
        Me.MultiColumnCombo1.Name = "MultiColumnCombo1"
        Me.MultiColumnCombo1.Size = New System.Drawing.Size(8, 20)
        Me.MultiColumnCombo1.TabIndex = 11
        Me.MultiColumnCombo1.Value = ""
        Me.MultiColumnCombo1.ValueMember = ""
        '
        'Calendar1
        '
        Me.Calendar1.CurrentDate = New Date(2006, 8, 8, 0, 0, 0, 0)
        Me.Calendar1.FirstMonth = New Date(2006, 8, 1, 0, 0, 0, 0)
        Me.Calendar1.Location = New System.Drawing.Point(312, 88)
        Me.Calendar1.Name = "Calendar1"
        Me.Calendar1.SelectedDates = New System.DateTime(-1) {}
        Me.Calendar1.Size = New System.Drawing.Size(150, 134)
        Me.Calendar1.TabIndex = 12
        Me.Calendar1.Text = "Calendar"
        '
        'Test
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(696, 342)
        Me.Controls.Add(Me.Calendar1)
        Me.Controls.Add(Me.MultiColumnCombo1)
        Me.Controls.Add(Me.MaskEdit1)
        Me.Controls.Add(Me.IntegerUpDown1)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.ExplorerBar1)
        Me.Controls.Add(Me.CalendarCombo1)
        Me.Controls.Add(Me.ButtonBar1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGrid1)
        Me.Name = "Test"
        Me.Text = "Test"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Calendar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
