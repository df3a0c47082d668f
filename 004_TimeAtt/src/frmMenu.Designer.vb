<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
    Friend WithEvents gex As Janus.Windows.GridEX.GridEX

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.gex = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.gex)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(616, 406)
        Me.XpGradientPanel1.TabIndex = 3
        '
        'gex
        '
        Me.gex.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gex.BackColor = System.Drawing.Color.Honeydew
        Me.gex.Cursor = System.Windows.Forms.Cursors.Default
        Me.gex.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gex.EmptyRows = True
        Me.gex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gex.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gex.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gex.GroupByBoxVisible = False
        Me.gex.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.gex.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Column6""><Colu" & _
            "mnType>Image</ColumnType><EditType>NoEdit</EditType><Image><TransparencyData>" & _
            "AAD/////////////////////AAAAAP////////////////////8AAAAA/////////////////////wAAAAD" & _
            "/////////////////////AAAAAP////////////////////8AAAAA/////////////////////wAAAAD" & _
            "/////////////////////AAAAAP////////////////////8AAAAA/////////////////////wAAAAD" & _
            "/////////////////////AAAAAP////////////////////8AAAAA/////////////////////wAAAAD" & _
            "/////////////////////AAAAAP////////////////////8AAAAA/////////////////////wAAAAD" & _
            "/////////////////////AAAAAP///////////////////wAAAAAAAP//////////////////AAAAAAD" & _
            "/////////////////AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA==</TransparencyData><ImageData>" & _
            "Qk12BgAAAAAAADYAAAAoAAAAFAAAABQAAAABACAAAAAAAAAAAADEDgAAxA4AAAAAAAAAAAAAAAAAAAAA" & _
            "AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA" & _
            "AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAP9scHD/tKSk/6yQkP+kkJD/nISE/4B4eP9oaGj/" & _
            "ZGRk/1RUVP9MTEz/SEhI/xQUFP8AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAKykoP/87Oz/" & _
            "7Nzg//T08P/85Pz//Oz8//z8/P////////////z8/P/8/Pz/fHx4/0A4OP8UFBT/AAAAAAAAAAAAAAAA" & _
            "AAAAAAAAAAAQFBT/wKSk//Ts9P/w9PT//Oz8//jw/P/09Pj//Pz8//////////////////////+0rKz/" & _
            "wKSk/ywsLP8AAAAAAAAAAAAAAAAAAAAAAAAAABQUFP/AvMD/8ODs/7i4uP+ysLT/tLS0/8TExP/UyMz/" & _
            "4MzA/9jYzP/Y1Nj/3NTY/6SQkP/83Nz/1KSk/xwUFP8AAAAAAAAAAAAAAAAAAAAAHBwc/9jY2P+oqKj/" & _
            "lJSU/7S4tP+oqKj/eICA/xSIiP8gtLD/ILSw/yCkuP8UdIj/gGRg/9CorP/IpKT/WEhI/wAAAAAAAAAA" & _
            "AAAAAAAAAAAgJCD/5OTk/7CwsP/Y1Nj////////////Q0NT/JMzI/zT8/P80/Pz/MPz8/xzo7P8IpKD/" & _
            "PHh0/8TExP+IjIz/AAAAAAAAAAAAAAAAAAAAACwsLP/o6Oj/tLS0/7i04P/kzPz/6OD4/+S0zP8osMD/" & _
            "IPz8/xjo+P8A1Pz/BMj8/wDk/P9EpLD//////5icnP8AAAAAAAAAAAAAAAAAAAAAMDAw//T09P+oqKj/" & _
            "tJjY/8jE/P/IxPz/5Lzk/zicuP8A1Pz/AMj8/wDI/P8AzPz/AMD8/0SQrP/8+PT/iIyM/wAAAAAAAAAA" & _
            "AAAAAAAAAAA8PDz//v7+/5SYkP98YJz/3KT4/8iY4P/crPj/WGyQ/wDA8P8A0Pz/AMz8/wDM/P8AxPz/" & _
            "RJCs//z8/P90eHj/AAAAAAAAAAAAAAAAAAAAAERERP/8/Pz/tLS0/3RwhP+UZLz/uIDE/5hsoP+EfHj/" & _
            "BJyw/wDQ/P8AyPj/BMj8/wDE/P9InLT//Pz4/2xwcP8AAAAAAAAAAAAAAAAAAAAATExM//j4+P+8vLj/" & _
            "uLyw/4SAjP+AeIT/xLjA/5CwtP8EsNz/ANj8/wDU/P8A2Pz/ALjw/0BwiP/8+PT/aGho/wAAAAAAAAAA" & _
            "AAAAAAAAAABUVFT//Pz8/7S4mP/EuJD/sLCw/7SsrP/QsKj/GKDA/wDE/P8IkKz/DIy0/xCUqP84fJD/" & _
            "kIiE//j4+P9gYGD/AAAAAAAAAAAAAAAAAAAAAGhoaP/8/Pz/qKSI//jUoP/ApHj/1MSg/6SolP8AmMz/" & _
            "QISY/9S0nP+YjIT/5ODg/6ykoP+0tLj/9PT0/1xcXP8AAAAAAAAAAAAAAAAAAAAAcHBs//T4/P+skHj/" & _
            "+MCE//zQnP/84Kj/fKCM/wxsrP/szJz//PjA/6yckP+8vLj/pKSY/7CsoP/09Pj/XFxc/wAAAAAAAAAA" & _
            "AAAAAAAAAAB8fHj/8Pj8/7CIYP/80GD//NBs//zUgP/EoGz/ZGxo//zYnP/81KT/+MCQ/9TElP/87Lj/" & _
            "vKSU//D0+P9gYGD/AAAAAAAAAAAAAAAAAAAAAIaGhP/m7Pb/imAu/8qiIP/Goir/yKBA/8igQP+8nDz/" & _
            "xKBI/8igZP/IpGz/0LR8/8SkaP+ciGj/9Pj4/2xsbP8AAAAAAAAAAAAAAAAAAAAAmJqY//////++wrz/" & _
            "xMi6/8TIvP/O0MT/ztLE/8zOwP/EyLj/xsi4/8bKuP/CxLL/uLqo/9ze1v//////iIiI/wAAAAAAAAAA" & _
            "AAAAAAAAAABsbGz/vL68/8TExP/AwML/wMDC/8LAxP/AwML/uLi8/7i4vP+6uLz/trS4/7CwtP+ysLT/" & _
            "rKyu/6ysrP9kZGT/AAAAAAAAAAAAAAAAAAAAAAgICP8KCgz/AAAA/wAAAP8AAAD/AAAA/wAAAP8AAAD/" & _
            "AAAA/wAAAP8AAAD/AAAA/wAAAP8AAAD/AAAA/wAAAP8AAAAAAAAAAA==</ImageData></Image><Key>" & _
            "Column6</Key><Position>0</Position><Width>30</Width></Column0><Column1 ID=""Column1""><Caption>" & _
            "ภาษาไทย (Thai)</Caption><Key>Column1</Key><Position>1</Position><Width>209</Width></Column1>" & _
            "<Column2 ID=""Column2""><Caption>ภาษาอังกฤษ (Eng)</Caption><Key>Column2</Key><Position>2</Position>" & _
            "<Width>173</Width></Column2><Column3 ID=""Column3""><Caption>Code</Caption><Key>Column3</Key>" & _
            "<Position>3</Position></Column3><Column4 ID=""Column4""><Caption>Frm</Caption><Key>Column4</Key>" & _
            "<Position>4</Position></Column4></Columns><GroupCondition ID="""" /></RootTable><DropDowns Collection=""true"">" & _
            "<DropDown0><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><Caption>ชื่อผู้ใช้ระบบ</Caption>" & _
            "<DataMember>UserName</DataMember><Key>Column1</Key><Position>0</Position></Column0></Columns>" & _
            "<GroupCondition ID="""" /></RootTable><WatermarkImage /><Font>Microsoft Sans Serif, 8.25pt</Font>" & _
            "<ControlStyle /><AllowEdit>False</AllowEdit><ExpandableGroups>False</ExpandableGroups>" & _
            "<GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlight</HideSelection><Key>DropDown1</Key>" & _
            "<DisplayMember>UserName</DisplayMember><ValueMember>ID_User</ValueMember></DropDown0></DropDowns>" & _
            "</GridEXLayoutData>"
        Me.gex.Location = New System.Drawing.Point(8, 8)
        Me.gex.Name = "gex"
        Me.gex.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gex.Size = New System.Drawing.Size(600, 392)
        Me.gex.TabIndex = 22
        '
        'frmMenu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(616, 406)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmMenu"
        Me.Text = "ข้อความหน้าจอการทำงาน"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
