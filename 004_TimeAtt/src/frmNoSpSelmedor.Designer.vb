<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoSpSelmedor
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
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ccm1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grd_Detail As Janus.Windows.GridEX.GridEX
    Friend WithEvents R3 As System.Windows.Forms.RadioButton
    Friend WithEvents R2 As System.Windows.Forms.RadioButton
    Friend WithEvents R1 As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.R3 = New System.Windows.Forms.RadioButton
        Me.R2 = New System.Windows.Forms.RadioButton
        Me.R1 = New System.Windows.Forms.RadioButton
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ccm1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.grd_Detail = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.R3)
        Me.XpGradientPanel1.Controls.Add(Me.R2)
        Me.XpGradientPanel1.Controls.Add(Me.R1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.ccm1)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.grd_Detail)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(474, 504)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        'R3
        '
        Me.R3.BackColor = System.Drawing.Color.Transparent
        Me.R3.Location = New System.Drawing.Point(120, 92)
        Me.R3.Name = "R3"
        Me.R3.Size = New System.Drawing.Size(248, 24)
        Me.R3.TabIndex = 335
        Me.R3.Text = "1"
        '
        'R2
        '
        Me.R2.BackColor = System.Drawing.Color.Transparent
        Me.R2.Location = New System.Drawing.Point(120, 72)
        Me.R2.Name = "R2"
        Me.R2.Size = New System.Drawing.Size(248, 24)
        Me.R2.TabIndex = 334
        Me.R2.Text = "1"
        '
        'R1
        '
        Me.R1.BackColor = System.Drawing.Color.Transparent
        Me.R1.Location = New System.Drawing.Point(120, 56)
        Me.R1.Name = "R1"
        Me.R1.Size = New System.Drawing.Size(240, 24)
        Me.R1.TabIndex = 333
        Me.R1.Text = "1"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(384, 48)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 32)
        Me.Button2.TabIndex = 332
        Me.Button2.Text = "ลบ"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(384, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 32)
        Me.Button1.TabIndex = 331
        Me.Button1.Text = "บันทึก"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 330
        Me.Label3.Text = "หมายเหตุ"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(120, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(248, 20)
        Me.TextBox1.TabIndex = 329
        Me.TextBox1.Text = ""
        '
        'ccm1
        '
        Me.ccm1.BindableValue = New Date(2005, 7, 29, 0, 0, 0, 0)
        '
        'ccm1.DropDownCalendar
        '
        Me.ccm1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccm1.DropDownCalendar.Name = ""
        Me.ccm1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccm1.DropDownCalendar.TabIndex = 0
        Me.ccm1.DropDownCalendar.Text = "Calendar"
        Me.ccm1.Location = New System.Drawing.Point(120, 8)
        Me.ccm1.Name = "ccm1"
        Me.ccm1.Size = New System.Drawing.Size(120, 20)
        Me.ccm1.TabIndex = 326
        Me.ccm1.Value = New Date(2005, 7, 29, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 325
        Me.Label1.Text = "วันที่ไม่จ่ายเงินพิเศษ"
        '
        'grd_Detail
        '
        Me.grd_Detail.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grd_Detail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.grd_Detail.BackColor = System.Drawing.Color.Honeydew
        Me.grd_Detail.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
        Me.grd_Detail.ColumnAutoResize = True
        Me.grd_Detail.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.XP
        Me.grd_Detail.ControlStyle.ControlColor = System.Drawing.Color.SteelBlue
        Me.grd_Detail.ControlStyle.ControlTextColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.ControlStyle.HoverBaseColor = System.Drawing.Color.Yellow
        Me.grd_Detail.ControlStyle.ScrollBarColor = System.Drawing.Color.LightSteelBlue
        Me.grd_Detail.Cursor = System.Windows.Forms.Cursors.Default
        Me.grd_Detail.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Standard
        Me.grd_Detail.EmptyRows = True
        Me.grd_Detail.FlatBorderColor = System.Drawing.Color.Empty
        Me.grd_Detail.FlatBorderInHeaders = False
        Me.grd_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grd_Detail.GridLineColor = System.Drawing.Color.Goldenrod
        Me.grd_Detail.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.grd_Detail.GroupByBoxVisible = False
        Me.grd_Detail.GroupRowFormatStyle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.grd_Detail.HasEditorsControlStyle = True
        Me.grd_Detail.HeaderFormatStyle.Appearance = Janus.Windows.GridEX.Appearance.Default
        Me.grd_Detail.HeaderFormatStyle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.grd_Detail.HeaderFormatStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.grd_Detail.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DiscardChanges
        Me.grd_Detail.LayoutData = "<GridEXLayoutData><RootTable><ColumnHeaders>True</ColumnHeaders><Columns Collection=""true""><Column0 ID=""Column1"">" & _
            "<AllowGroup>False</AllowGroup><AllowSize>False</AllowSize><AllowSort>False</AllowSort><Bound>False</Bound>" & _
            "<ButtonStyle>DownArrow</ButtonStyle><ColumnType>Image</ColumnType><HeaderAlignment>Center</HeaderAlignment><Image><TransparencyData>" & _
            "AAAAAAAAAAAAAAAAAAAAAAD//////////////wAAAAAA//////////////8AAAAAAP//////////////AAAAAP///////////////wAAAAD///////////////8A//8A" & _
            "//////////////////////////////////////////////////////////////8AAP////////////////8AAAD///////////////8AAAAA////////////////" & _
            "AAAAAP///////////////wAAAAAA//////////////8AAAAAAAAAAP////8AAAAAAAAAAAAAAAD//wAAAAAAAAAAAA==</TransparencyData><ImageData>" & _
            "Qk02BAAAAAAAADYAAAAoAAAAEAAAABAAAAABACAAAAAAAAAAAADEDgAAxA4AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAABHS3n/" & _
            "Q0Rl/wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAd/" & _
            "yg+bf82Ua//AAAq/wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAFUeF/" & _
            "9lIxz/YyEa/2UcEP9Se8H/QoTO/wFIz/8oET3/dSwb/2MiG/91MCj/" & _
            "AAAAAAAAAAAAAAAAAAAAAAAAAP/up5j///fm///w4P//+OP/kHmb/0Ce1v8Aqf//AD3P/5+Prv////j/mU5E/" & _
            "wAAAAAAAAAAAAAAAAAAAAA/BQD//+rZ///o2P//6Nn//+jZ///44P+Vhqj/WcPt/wCm//8ANcf/knOU/0cUBP8" & _
            "AAAAAAAAAAAAAAAAAAAAAkUpA///+9P/Okon/xoV5/8eGe//Hhnv/2pJ+/3JNcv9Zw+v/AKb//wA/z/8DAzj/" & _
            "AAAAAAAAAAAAAAAAAAAAAM2Kf/////r////8/////v////7////+/////v//////kImx/1a95v8Aqf//AkjD/wACOP8" & _
            "AAAAAAAAAAN7Oy//btK7/48XA/8WHf//Hi4P/x4uD/8eLg//Hi4P/xYeA//DHuv+Skr3/RabS/52kmv9dXG7/" & _
            "AAAr/wAAAADp0M3/4sXC/////////////////////////////////////////////////z4NO/+xtMD/" & _
            "X2a+/xgftP/P0dv/6NDN/+nRzv/evrr/0aOd/9Gln//RpZ//0aWf/9Gln//Qopz/4cXC//////9FCwD/" & _
            "AAA6/3l/1v8SHYr/zs7P/+nRzf/hxMH//fz9//n08//59PT/+fT0//n09P/58/L/9/Dv//v49///////UhUO/" & _
            "wAAAAAAAAv/AAAA/wAAAADby8v/2K6q//r49//n0c7/6NTR/+jU0f/o08//8ufl///////9/v7//////4lJQf8" & _
            "AAAAAAAAAAAAAAAAAAAAAAAAAAMyNhv/59fT/4L+8/+HDv//hw7//4MG9/+7f3v/17u7/tVJC/9OBcv/PbV7/" & _
            "AAAAAAAAAAAAAAAAAAAAAAAAAACMSUD/////////////////////////////////2Lay//i2pP//3cr/plFG/" & _
            "wAAAAAAAAAAAAAAAAAAAAAAAAAAKgAA/86Si//Dhn//w4Z//8OGf//Dhn//xoyF/6NCNv/JbmD/cyYd/wAAAP8" & _
            "AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA==" & _
            "</ImageData></Image><Key>Column1</Key><Position>0</Position><Selectable>False</Selectable><Width>30</Width></Column0>" & _
            "<Column1 ID=""Column2""><Caption>วันที่ไม่จ่ายเงินพิเศษ</Caption><DataMember>Date_</DataMember><FormatString>dd/MM/yy</FormatString>" & _
            "<Key>Column2</Key><Position>1</Position><Width>120</Width></Column1><Column2 ID=""Column3""><Caption>เงินพิเศษที่</Caption>" & _
            "<DataMember>SP</DataMember><DefaultGroupFormatString /><Key>Column3</Key><Position>2</Position><Width>106</Width></Column2>" & _
            "<Column3 ID=""Column4""><Caption>หมายเหตุ</Caption><DataMember>Note_</DataMember><Key>Column4</Key><Position>3</Position>" & _
            "<Width>198</Width></Column3></Columns><ColumnSetHeaders>True</ColumnSetHeaders><ColumnSetRowCount>1</ColumnSetRowCount>" & _
            "<GroupCondition ID="""" /><AlternatingRowFormatStyle><BackColor>255, 128, 128</BackColor></AlternatingRowFormatStyle>" & _
            "<GroupRowFormatStyle><BackColor>255, 192, 192</BackColor></GroupRowFormatStyle></RootTable></GridEXLayoutData>"
        Me.grd_Detail.Location = New System.Drawing.Point(8, 120)
        Me.grd_Detail.Name = "grd_Detail"
        Me.grd_Detail.RowFormatStyle.BackColor = System.Drawing.Color.MintCream
        Me.grd_Detail.SelectedFormatStyle.Blend = 0
        Me.grd_Detail.Size = New System.Drawing.Size(458, 376)
        Me.grd_Detail.TabIndex = 324
        Me.grd_Detail.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        '
        'frmNoSpSelmedor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(474, 504)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmNoSpSelmedor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดวันที่ไม่จ่ายเงินพิเศษ"
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.grd_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
