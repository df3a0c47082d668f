Partial Class FrmShowHD
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents gexTree As Janus.Windows.GridEX.GridEX

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.gexTree = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.gexTree)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.GreenYellow
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(240, 302)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.Yellow
        Me.XpGradientPanel1.TabIndex = 0
        '
        'gexTree
        '
        Me.gexTree.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexTree.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Ivory
        Me.gexTree.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexTree.DataMember = "PNT_Person"
        Me.gexTree.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.gexTree.GridLines = Janus.Windows.GridEX.GridLines.Vertical
        Me.gexTree.GroupByBoxVisible = False
        Me.gexTree.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gexTree.GroupRowFormatStyle.BackColor = System.Drawing.Color.LightBlue
        Me.gexTree.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.gexTree.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><C" & _
            "aption>วันที่</Caption><DataMember>Holiday_Date</DataMember><FormatString>dd/MMM/y" & _
            "yyy</FormatString><Key>Column1</Key><Position>0</Position></Column0><Column1 ID=" & _
            """Column2""><Caption>หมายเหตุ</Caption><DataMember>Holiday_Note</DataMember><Key>" & _
            "Column2</Key><Position>1</Position><Width>114</Width></Column1></Columns><GroupC" & _
            "ondition ID="""" /></RootTable><DropDowns Collection=""true""><DropDown0><RootTab" & _
            "le><Columns Collection=""true""><Column0 ID=""Column1""><DataMember>PositionNameT" & _
            "</DataMember><Key>Column1</Key><Position>0</Position></Column0></Columns><GroupC" & _
            "ondition ID="""" /></RootTable><WatermarkImage /><Font>Microsoft Sans Serif, 8.25" & _
            "pt</Font><ControlStyle /><AllowEdit>False</AllowEdit><ExpandableGroups>False</Ex" & _
            "pandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlig" & _
            "ht</HideSelection><Key>DropDown1</Key><DisplayMember>PositionNameT</DisplayMember" & _
            "><ValueMember>PositionID</ValueMember></DropDown0></DropDowns></GridEXLayoutData>"
        Me.gexTree.Location = New System.Drawing.Point(8, 8)
        Me.gexTree.Name = "gexTree"
        Me.gexTree.NewRowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.RecordNavigator = True
        Me.gexTree.RecordNavigatorText = " | "
        Me.gexTree.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTree.RowFormatStyle.BackColorGradient = System.Drawing.Color.White
        Me.gexTree.Size = New System.Drawing.Size(224, 288)
        Me.gexTree.TabIndex = 3

        '
        'FrmShowHD
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(240, 302)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmShowHD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "วันหยุดประจำปี"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gexTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
