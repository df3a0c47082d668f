<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveMemo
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents gex As Janus.Windows.GridEX.GridEX
    Friend WithEvents CalendarCombo1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents mccS_Nmemo As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.CalendarCombo1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.mccS_Nmemo = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.gex = New Janus.Windows.GridEX.GridEX
        Me.XpGradientPanel1.SuspendLayout()
        CType(Me.gex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.PictureBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button5)
        Me.XpGradientPanel1.Controls.Add(Me.Label3)
        Me.XpGradientPanel1.Controls.Add(Me.CalendarCombo1)
        Me.XpGradientPanel1.Controls.Add(Me.Label2)
        Me.XpGradientPanel1.Controls.Add(Me.Label1)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.mccS_Nmemo)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.TextBox1)
        Me.XpGradientPanel1.Controls.Add(Me.gex)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(594, 406)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(94, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 271
        Me.PictureBox1.TabStop = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.Location = New System.Drawing.Point(328, 32)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 21)
        Me.Button5.TabIndex = 238
        Me.Button5.TabStop = False
        Me.Button5.Text = "..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(111, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "วันที่"
        '
        'CalendarCombo1
        '
        Me.CalendarCombo1.BindableValue = New Date(2006, 7, 18, 0, 0, 0, 0)
        Me.CalendarCombo1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo1.DropDownCalendar.Name = ""
        Me.CalendarCombo1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CalendarCombo1.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo1.DropDownCalendar.Text = "Calendar"
        Me.CalendarCombo1.Location = New System.Drawing.Point(160, 8)
        Me.CalendarCombo1.Name = "CalendarCombo1"
        Me.CalendarCombo1.Size = New System.Drawing.Size(160, 20)
        Me.CalendarCombo1.TabIndex = 29
        Me.CalendarCombo1.Value = New Date(2006, 7, 18, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(111, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 16)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "หมายเหตุ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(111, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 16)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "หัวข้อ"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(488, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 40)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "ลบ"
        '
        'mccS_Nmemo
        '
        Me.mccS_Nmemo.BackColor = System.Drawing.SystemColors.Window
        Me.mccS_Nmemo.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.mccS_Nmemo.DisplayMember = "NameMemo"
        Me.mccS_Nmemo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mccS_Nmemo.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mccS_Nmemo.LayoutData = "<DropDownLayout><RootTable><Columns Collection=""true""><Column0 ID=""Column2""><Cap" & _
            "tion>กลุ่มข้อมูล</Caption><DataMember>NameMemo</DataMember><Key>Column2</Key><Positi" & _
            "on>0</Position><Width>160</Width></Column0></Columns><GroupCondition ID="""" /></Ro" & _
            "otTable><WatermarkImage /><AllowEdit>False</AllowEdit><ExpandableGroups>False</Ex" & _
            "pandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelection>Highlig" & _
            "ht</HideSelection><DisplayMember>NameMemo</DisplayMember><ValueMember>SaveMemoID<" & _
            "/ValueMember></DropDownLayout>"
        Me.mccS_Nmemo.Location = New System.Drawing.Point(160, 32)
        Me.mccS_Nmemo.Name = "mccS_Nmemo"
        Me.mccS_Nmemo.Size = New System.Drawing.Size(160, 20)
        Me.mccS_Nmemo.TabIndex = 24
        Me.mccS_Nmemo.Value = ""
        Me.mccS_Nmemo.ValueMember = "SaveMemoID"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(384, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "บันทึก"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(160, 56)
        Me.TextBox1.MaxLength = 250
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(424, 48)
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
        Me.gex.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gex.EmptyRows = True
        Me.gex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.gex.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gex.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gex.GroupByBoxVisible = False
        Me.gex.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DisplayErrorMessage
        Me.gex.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Column6""><Col" & _
            "umnType>Image</ColumnType><EditType>NoEdit</EditType><Image><TransparencyData>" & _
            "AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAD///8AAAAAAAAAAAAA//////////////8AAAAAAAAAAP////////////////8AAAAAAAAA" & _
            "//////////////////8AAAAAAAD//////////////////wAAAAAAAP///////////////////wAAAAAA/////////////////////wAAAAAA" & _
            "/////////////////////wAAAAD//////////////////////wAAAAD///////////////////8AAAAAAP//////////////////AAAAAAAA" & _
            "//////////////////8AAAAAAAAA////////////////////AAAAAAD///////////////////8AAAAAAAD///////////////8AAAAAAAAAAP" & _
            "////////////8AAAAAAAAAAAAAAP///////wAAAAAAAAAAAAAAAAAA/////wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA==" & _
            "</TransparencyData><ImageData>" & _
            "Qk12BgAAAAAAADYAAAAoAAAAFAAAABQAAAABACAAAAAAAAAAAADEDgAAxA4AAAAAAAAAAAAAAAAAAAAAAAAAAAAAbAAAAP//AADkLgAAAAAAAP/zAADbeQAAYwAAAGIAAAB3CgAAfhIAAHoMAAB+EgAAfhIAAAAA" & _
            "AAAAAAAAAAAAAAAAAAAAAAAAAAAAAH4SAABpAAAAVAQAAFIGAACZLwD/mDEC/4EWAP90BwD/cgYAAHUIAACJHgAAAAAAAHUKAAB+EgAAdgkAAH4SAAAAAAAAAAAAAAAAAAAAAAAAcgUAAIwfAACEFwAAeRQA" & _
            "AMBZAP/RYwD/x10A/7ROAv+cNgP/hhwC/3UJAQB1CAAAeA0AAIofAABtAAAAfBAAAIYYAAB+EgAAAAAAAAAAAACBHAAAqVIAAL9/AgCjOQD/wFkC/6JkOP+yVg3/xVEA/89bAP/MXQD/uE8A/5kyA/97EgL/" & _
            "cgYBAHQHAAB/EwAAAAAAAHcDAAAAAAAAfhIAAHwNAABaAAAAWBEJALtMAP+bVBz/e+v9/5vj5f+MrKn/loFq/6VjMv+2Uwf/xVEA/8NQAP+qPgD/iyAA/3QIAABzBwAAdQMAAAAAAAB2CQAAslYAALVTAACN" & _
            "IQL/z14A/4RPJ/8Uzfz/hP3//6j///+d////k/n//43Y3v+NpJ3/mm5N/65WFP/BWQD/tFED/5MuA/9sHgAAfhIAAHcLAABmJgAAbi8AAKU9AP/XbgD/okQK/wCr5v8A0v//P+f//37///+b////pf///6b/" & _
            "//+i////lO3x/3p4av/VUAD/xUUA/7FMAAB7DwAAlCYAAI4eAAB4CgD/vVYA/9FsAP/CWAD/j1Aj/35gPf9bY1v/Rn+M/0CuyP9B2vj/SfD//1Hy//8/5///RW9+/3BYZABxWWwAsEgAAH4SAABsLAAAnGEA" & _
            "AJ00AP/NZwD/x2EA/+J9AP//kwD/934A/+1vAP/YXAD/tUwA/4RNJ/9Ha3L/EZjB/wC59P8AhNP/AM7/AADE+gCjOwAAfxEAAGIAAABdAAAAs0wA/9BrAP/KZAD/9o8A//+aAP//qCX//6op//6gDv/8lQD/" & _
            "+YMA/+xpAP/NUwD/l1oj/2NVTP9sYz3/ajMQAJMpAACZOAAAtV8AAJElAP/GXwD/ymQA/9hyAP//mgD//rxs//3Giv/+wn///8WG///Ce///vmj//7dM//+nHv//jAD/+YgA/9BbAP+gLQD/nDYAAD0GAABP" & _
            "JQAAtk4A/+eBAP/EXwH/7IMA//6uNf/9vGz//5YF//6XAP/+nhL//qct//6wSv/+vGz//Mqe//+wJP/mgAD/iiME/1sAAQBvBwAAdwwAAHADAP/WbwD/95IA/8tlAP/8lAD//r5v//6hGP/+lQD//5kA//+X" & _
            "AP/+lQD//5MA//2UAP//y4D/5osb/3oNAf9XAAYAcAkAAIIUAACUKQAAiB0A/995AP/zjgD/3nQA//+rKv/9uWX//5QA//+ZAf//mAD//5kA//+ZA//+lAD//rhW//enN/+QGwD/dx4HAHkqAACCFQAAfhIA" & _
            "AKQ8AACMIgD/3ncA//OOAP/wiAH//r1m//2hGv/+lAD//5gA//+ZAf/+mgP//pQA//2nMf//wl3/ukoA/2kgDQBeDQAAhxwAAH8SAAB+EgAAozoAAJEmAP/KZAD/5oAA//yXA//+wHf//qs4//2aDv/9lwH/" & _
            "/ZUA//6SAP/9nRb//8dx/+F6CP9tCwT/eCkEAH4aAACiQwAAfhIAAAAAAACJHgAAhBoA/71WAP/zjQD//58A//+gEv//tkb//7lK//+8UP//t0r//7JJ///CcP/6oB//mCgA/4k6BwCNNwAAfQkAAIIWAAAA" & _
            "AAAAAAAAAFcBAABfBAAApDwA/7xTAP+lOwD/qDwA/60/AP+/UwD/0GkD/+KBEP/vlSP/+JoL/8dbAP+EPgEAhT0AAJIiAAB3CwAAAAAAAAAAAAAAAAAAgh0AAIUWAABRAAAAAAAAACAAAAAAAA8AJwAVAEEA" & _
            "BwBnAAAAfA4A/5QkAP+nOgD/jCIBAK5PAACsUgAAjyMAAH4SAAAAAAAAAAAAAAAAAAB3DwAAfBAAAHYJAAAAAAAANgAAAAwAAAA6AAAANAAAAFoAAAB+EQAAqz4AANVqAACtQwAA2IkAAMVxAACEGAAAAAAA" & _
            "AAAAAAAAAAAAAAAAAA==</ImageData></Image><Key>Column6</Key><Position>0</Position><Width>29</Width></Column0><Column1 ID=""Column1""><Caption>" & _
            "กลุ่มข้อมูล</Caption><DataMember>SaveMemoID</DataMember><EditType>MultiColumnComb" & _
            "o</EditType><Key>Column1</Key><Position>1</Position><Width>145</Width><DropDownI" & _
            "ndex>0</DropDownIndex></Column1><Column2 ID=""Column2""><Caption>วันที่เพิ่มข้อมูล" & _
            "</Caption><DataMember>Date_Save</DataMember><DefaultGroupFormatString>dd/MMM/yyyy" & _
            "</DefaultGroupFormatString><FormatString>dd/MMM/yyyy</FormatString><Key>Column2</" & _
            "Key><Position>2</Position><Width>89</Width></Column2><Column3 ID=""Column3""><Capt" & _
            "ion>หมายเหตุ</Caption><DataMember>Note_</DataMember><Key>Column3</Key><Position>3</" & _
            "Position><Width>309</Width></Column3><Column4 ID=""Column5""><DataMember>DataMemoI" & _
            "D</DataMember><Key>Column5</Key><Position>4</Position><Visible>False</Visible></C" & _
            "olumn4></Columns><GroupCondition ID="""" /></RootTable><DropDowns Collection=""true" & _
            """><DropDown0><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><Dat" & _
            "aMember>NameMemo</DataMember><Key>Column1</Key><Position>0</Position></Column0></" & _
            "Columns><GroupCondition ID="""" /></RootTable><WatermarkImage /><Font>Microsoft Sans " & _
            "Serif, 8.25pt</Font><ControlStyle /><AllowEdit>False</AllowEdit><ExpandableGroups" & _
            ">False</ExpandableGroups><GroupByBoxVisible>False</GroupByBoxVisible><HideSelectio" & _
            "n>Highlight</HideSelection><Key>DropDown1</Key><DisplayMember>NameMemo</DisplayMe" & _
            "mber><ValueMember>SaveMemoID</ValueMember></DropDown0></DropDowns></GridEXLayoutD" & _
            "ata>"
        Me.gex.Location = New System.Drawing.Point(8, 112)
        Me.gex.Name = "gex"
        Me.gex.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gex.Size = New System.Drawing.Size(576, 288)
        Me.gex.TabIndex = 21
        '
        'frmSaveMemo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(594, 406)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSaveMemo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เพิ่มข้อมูล  -  "
        Me.XpGradientPanel1.ResumeLayout(False)
        CType(Me.gex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
