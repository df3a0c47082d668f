<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRead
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
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents gex As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.mccS_Emp = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.gex = New Janus.Windows.GridEX.GridEX
        Me.Button4 = New System.Windows.Forms.Button
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button3)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.mccS_Emp)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.gex)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(570, 400)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(272, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 40)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "Excel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(18, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 16)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "หมายเหตุ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(19, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 16)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "ชื่อผู้ใช้ระบบ"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(416, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 40)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "ลบ"
        '
        'mccS_Emp
        '
        Me.mccS_Emp.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Emp.ControlStyle.ButtonAppearance = CType(0, Short)
        Me.mccS_Emp.DisplayMember = "UserName"
        Me.mccS_Emp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Emp.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Near
        Me.mccS_Emp.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""Column2""><Ca" & _
            "ption>ชื่อผู้ใช้ระบบ</Caption><DataMember>UserName</DataMember><Key>Column2</Key><" & _
            "Position>0</Position></Column0></Columns><GroupCondition ID="""" /></RootTable><W" & _
            "atermarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableG" & _
            "roups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</Hide" & _
            "Selection><DisplayMember>UserName</DisplayMember><ValueMember>ID_User</ValueMemb" & _
            "er></DropDownLayout>"
        Me.mccS_Emp.Location = New System.Drawing.Point(86, 9)
        Me.mccS_Emp.Name = "mccS_Emp"
        Me.mccS_Emp.Size = New System.Drawing.Size(178, 20)
        Me.mccS_Emp.TabIndex = 24
        Me.mccS_Emp.Value = ""
        Me.mccS_Emp.ValueMember = "ID_User"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(344, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 40)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "บันทึก"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(18, 56)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(536, 80)
        Me.TextBox1.TabIndex = 22
        Me.TextBox1.Text = ""
        '
        'gex
        '
        Me.gex.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gex.BackColor = System.Drawing.Color.Honeydew
        Me.gex.ColumnAutoResize = True
        Me.gex.Cursor = System.Windows.Forms.Cursors.Default
        Me.gex.EditorsControlStyle.ButtonAppearance = CType(0, Short)
        Me.gex.EmptyRows = True
        Me.gex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gex.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gex.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dark
        Me.gex.GroupByBoxVisible = False
        Me.gex.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChangesAndRestoreOldValue
        Me.gex.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><Caption>ชื่อผู้ใช้ระบบ</Caption>" & _
            "<DataMember>ID_User</DataMember><EditType>MultiColumnCombo</EditType><Key>Column1</Key><Position>0</Position>" & _
            "<Width>74</Width><DropDownIndex>0</DropDownIndex></Column0><Column1 ID=""Column2""><Caption>วันที่เพิ่มข้อมูล</Caption>" & _
            "<DataMember>Date_</DataMember><FormatString>dd/MMM/yyyy</FormatString><Key>Column2</Key><Position>1</Position>" & _
            "<Width>70</Width></Column1><Column2 ID=""Column3""><Caption>หมายเหตุ</Caption><DataMember>Note_</DataMember>" & _
            "<Key>Column3</Key><Position>2</Position><Width>277</Width></Column2><Column3 ID=""Column6""><ColumnType>Image</ColumnType>" & _
            "<EditType>NoEdit</EditType><Image><TransparencyData>AAAAAAAAAAAAAAAAAAAAAAAAAAAA////////AAAAAAAAAAD/////////////AAAAAAD///////////////8AAAAA////////////////AAAA//////////////////8AAP//////////////////AAD//////////////////wAA//////////////////8AAP//////////////////AAD//////////////////wAAAP////////////////8AAAD///////////////8AAAAAAP////////////8AAAAAAAD/////////////AAAAAAAAAP//////////AAAAAA==</TransparencyData>" & _
            "<ImageData>Qk02BAAAAAAAADYAAAAoAAAAEAAAABAAAAABACAAAAAAAAAAAADEDgAAxA4AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAL+/v/+/v7//v7+//7+/v/+/v7//v7+//7+/v/+/v7//AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAP8AAAD/KCId/3ZaP/+ab0j/m29H/3pbP/8uJyD/AAAA/wAAAP8AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAALCgr/l3RU//SkX//1mU7/85NH//KPQv/xjUH/8ZZO/6F2Uf8RDw7/AAAAAAAAAAAAAAAAAAAAAAAAAAAJCAj/uo5m//aeVP/0lkr/9KFf//CKPf/uhTj/7oI0/+6BM//ugzb/xYpb/w8ODf8AAAAAAAAAAAAAAAAAAAAAhW1X//egVv/0l0v/9rWB//328P/zp3D/7oAy/+6AMv/ugDL/7X8x/+6CNf+Wclb/AAAA/wAAAAAAAAAAMjIy/+2tdP/1mk7/97yM//79/P/zqXP/++ja/++JQf/ugDL/7oAy/+6AMv/tfzH/7JVU/yAeHf8AAAAAAAAAAHVuaP/3oln/97N8//zp2v/5177/7oAy//a+lv/51Lr/7oAy/+6AMv/ugDL/7oAy/+6DNv9oWEv/AAAAAAAAAACai33/9p1R//OUSP/wiz7/7oI0/+6AMv/vikL//vn2//Syg//vjUj/8I9K/++LRP/tgTT/i29Z/wAAAAAAAAAAm46D//eoZv/0nVn/8ZVQ//CRTf/wlVX/8Zte//nVu//++PT/86t5//KkbP/zpm//8Z9k/4pwXf8AAAAAAAAAAHdzcP/4uYX/9rB4//Sqc//zpnD/86hz//Oqdv/1tor//v38//zo2//0soT/9bSG//W5jv9nYFr/AAAAAAAAAAAzMzP/7sqr//e8jf/2uIn/9bWH//W2iv/1uI3/9bqQ//vn2f//////+trD//bCnf/xzLH/Hh0d/wAAAAAAAAAAAAAAAIN8df/5zan/+Mag//fEn//3xaH/98ek//fJp//51Lv//v39//77+f/52MH/kYd//wAAAAAAAAAAAAAAAAAAAAAICAj/t6yi//rXvP/507f/+dO4//nVu//5177/+dnC//rbxf/63sr/wrWr/wwMDP8AAAAAAAAAAAAAAAAAAAAAAAAAAAoJCf+SjIj/9OLU//vj0f/749L/++XW//vo2v/259z/nZaR/w4ODv8AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAEREQ/+Sj47/vbi1/765tv+Xk5H/SklI/wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA==</ImageData>" & _
            "</Image><Key>Column6</Key><Position>3</Position><Width>24</Width></Column3><Column4 ID=""Column4""><Caption>อ่านข้อความแล้ว</Caption>" & _
            "<ColumnType>CheckBox</ColumnType><DataMember>CkRead</DataMember><EditType>CheckBox</EditType><Key>Column4</Key>" & _
            "<Position>4</Position><Width>87</Width></Column4><Column5 ID=""Column5""><DataMember>ID_Message</DataMember>" & _
            "<Key>Column5</Key><Position>5</Position><Visible>False</Visible></Column5></Columns><GroupCondition ID="""" />" & _
            "</RootTable><DropDowns Collection=""true""><DropDown0><RootTable><Columns Collection=""true""><Column0 ID=""Column1"">" & _
            "<Caption>ชื่อผู้ใช้ระบบ</Caption><DataMember>UserName</DataMember><Key>Column1</Key><Position>0</Position></Column0>" & _
            "</Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><Font>Microsoft Sans Serif, 8.25pt</Font><ControlStyle />" & _
            "<AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible>" & _
            "<HideSelection>Highlight</HideSelection><Key>DropDown1</Key><DisplayMember>UserName</DisplayMember>" & _
            "<ValueMember>ID_User</ValueMember></DropDown0></DropDowns></GridEXLayoutData>"
        Me.gex.Location = New System.Drawing.Point(18, 144)
        Me.gex.Name = "gex"
        Me.gex.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gex.Size = New System.Drawing.Size(536, 240)
        Me.gex.TabIndex = 21
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(488, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(64, 40)
        Me.Button4.TabIndex = 29
        Me.Button4.Text = "ออก"
        '
        'FrmRead
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(570, 400)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmRead"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ข้อความแจ้งเตือน"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
