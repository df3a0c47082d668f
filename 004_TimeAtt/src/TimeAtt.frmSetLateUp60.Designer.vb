<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetLateUp60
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
    Friend WithEvents gexShift As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnexit As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.btnexit = New System.Windows.Forms.Button
        Me.gexShift = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexShift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.btnexit)
        Me.XpGradientPanel1.Controls.Add(Me.gexShift)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.PeachPuff
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(600, 430)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 454
        '
        'btnexit
        '
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnexit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnexit.Location = New System.Drawing.Point(496, 384)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(96, 40)
        Me.btnexit.TabIndex = 36
        Me.btnexit.Text = "บันทึก"
        '
        'gexShift
        '
        Me.gexShift.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexShift.BackColor = System.Drawing.Color.Honeydew
        Me.gexShift.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexShift.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexShift.EmptyRows = True
        Me.gexShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gexShift.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexShift.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.None
        Me.gexShift.GroupByBoxVisible = False
        Me.gexShift.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.gexShift.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Column1""" & _
            "><Caption>รหัส</Caption><DataMember>Shift_Code</DataMember><EditType>NoEdit</Edit" & _
            "Type><Key>Column1</Key><Position>0</Position><Width>37</Width></Column0><Column" & _
            "1 ID=""Column2""><Caption>ชื่อกะงาน</Caption><DataMember>Shift_Name</DataMember><E" & _
            "ditType>NoEdit</EditType><Key>Column2</Key><Position>1</Position><Width>87</Widt" & _
            "h></Column1><Column2 ID=""Column3""><Caption>ค่ากะรายวัน</Caption><DataMember>N_ShiftD" & _
            "</DataMember><EditType>NoEdit</EditType><Key>Column3</Key><Position>2</Position>" & _
            "<Width>60</Width></Column2><Column3 ID=""Column7""><Caption>&gt;=60</Caption><Dat" & _
            "aMember>N60_ShiftD</DataMember><Key>Column7</Key><Position>3</Position><Width>34" & _
            "</Width></Column3><Column4 ID=""Column4""><Caption>ค่ากะรายเดือน</Caption><DataMember>N" & _
            "_ShiftM</DataMember><EditType>NoEdit</EditType><Key>Column4</Key><Position>4</Po" & _
            "sition><Width>71</Width></Column4><Column5 ID=""Column8""><Caption>&gt;=60</Caption>" & _
            "<DataMember>N60_ShiftM</DataMember><Key>Column8</Key><Position>5</Position><Wid" & _
            "th>38</Width></Column5><Column6 ID=""Column5""><Caption>ค่าอาหารรายวัน</Caption><Data" & _
            "Member>N_FoodD</DataMember><EditType>NoEdit</EditType><Key>Column5</Key><Positio" & _
            "n>6</Position><Width>79</Width></Column6><Column7 ID=""Column9""><Caption>&gt;=60</" & _
            "Caption><DataMember>N60_FoodD</DataMember><Key>Column9</Key><Position>7</Positio" & _
            "n><Width>36</Width></Column7><Column8 ID=""Column6""><Caption>ค่าอาหารรายเดือน</Capti" & _
            "on><DataMember>N_FoodM</DataMember><EditType>NoEdit</EditType><Key>Column6</Key>" & _
            "<Position>8</Position><Width>79</Width></Column8><Column9 ID=""Column10""><Captio" & _
            "n>&gt;=60</Caption><DataMember>N60_FoodM</DataMember><Key>Column10</Key><Position" & _
            ">9</Position><Width>41</Width></Column9></Columns><GroupCondition ID="""" /></Root" & _
            "Table></GridEXLayoutData>"
        Me.gexShift.Location = New System.Drawing.Point(0, 0)
        Me.gexShift.Name = "gexShift"
        Me.gexShift.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexShift.Size = New System.Drawing.Size(592, 376)
        Me.gexShift.TabIndex = 35
        '
        'frmSetLateUp60
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 430)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSetLateUp60"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่ากะ-ค่าอาหาร กรณี สายเกิน 60 นาที"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gexShift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
