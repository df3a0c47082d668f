<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServiceDe
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents lblName As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtShiftD As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtShiftB As System.Windows.Forms.TextBox
    Friend WithEvents CmdoldY As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gexTime As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.lblName = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtShiftD = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtShiftB = New System.Windows.Forms.TextBox
        Me.CmdoldY = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gexTime = New Janus.Windows.GridEX.GridEX
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.PictureBox1)
        Me.XpGradientPanel1.Controls.Add(Me.lblName)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.gexTime)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.OliveDrab
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(570, 382)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.Silver
        Me.XpGradientPanel1.TabIndex = 245
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Location = New System.Drawing.Point(120, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(352, 20)
        Me.lblName.TabIndex = 268
        Me.lblName.Text = ""
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(480, 63)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 40)
        Me.Button2.TabIndex = 246
        Me.Button2.Text = "ลบ"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(480, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 40)
        Me.Button1.TabIndex = 245
        Me.Button1.Text = "บันทึก"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtShiftD)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtShiftB)
        Me.GroupBox2.Controls.Add(Me.CmdoldY)
        Me.GroupBox2.Location = New System.Drawing.Point(120, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 72)
        Me.GroupBox2.TabIndex = 244
        Me.GroupBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 24)
        Me.Label1.TabIndex = 275
        Me.Label1.Text = "วัน"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(152, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 24)
        Me.Label9.TabIndex = 273
        Me.Label9.Text = "หมายเหตุ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtShiftD
        '
        Me.txtShiftD.Location = New System.Drawing.Point(208, 40)
        Me.txtShiftD.Name = "txtShiftD"
        Me.txtShiftD.Size = New System.Drawing.Size(136, 20)
        Me.txtShiftD.TabIndex = 2
        Me.txtShiftD.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 24)
        Me.Label6.TabIndex = 271
        Me.Label6.Text = "เงินหักค่า Service"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtShiftB
        '
        Me.txtShiftB.Location = New System.Drawing.Point(96, 40)
        Me.txtShiftB.Name = "txtShiftB"
        Me.txtShiftB.Size = New System.Drawing.Size(48, 20)
        Me.txtShiftB.TabIndex = 1
        Me.txtShiftB.Text = ""
        '
        'CmdoldY
        '
        Me.CmdoldY.BindableValue = New Date(2004, 12, 13, 0, 0, 0, 0)
        Me.CmdoldY.CustomFormat = "yyyy"
        '
        '
        '
        Me.CmdoldY.DropDownCalendar.Location = New System.Drawing.Point(15, 35)
        Me.CmdoldY.DropDownCalendar.Name = ""
        Me.CmdoldY.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.CmdoldY.DropDownCalendar.TabIndex = 0
        Me.CmdoldY.DropDownCalendar.Text = "Calendar"
        Me.CmdoldY.Location = New System.Drawing.Point(96, 16)
        Me.CmdoldY.Name = "CmdoldY"
        Me.CmdoldY.Size = New System.Drawing.Size(112, 20)
        Me.CmdoldY.TabIndex = 0
        Me.CmdoldY.Value = New Date(2004, 12, 13, 0, 0, 0, 0)
        '
        'gexTime
        '
        Me.gexTime.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.gexTime.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTime.EmptyRows = True
        Me.gexTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gexTime.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTime.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTime.GroupByBoxVisible = False
        Me.gexTime.InvalidValueAction = Janus.Windows.GridEX.InvalidValueAction.DisplaySuggestion
        Me.gexTime.LayoutData = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Column1""><Image><TransparencyData>" & _
        "AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA//8AAAAA////////AAAAAAD/////////AP//////////AAAA////////////////////////AP//////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////AAD///////////////////////8AAAD/////////////////////AAAAAAD//////////////////wAAAAAAAAD///////////////8AAAAAAAAAAAD/////////////AAAAAAAAAAAAAAAA/////////wAAAAAAAAAAAAAAAAAAAP///wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA==" & _
        "</TransparencyData><ImageData>" & _
        "Qk12BgAAAAAAADYAAAAoAAAAFAAAABQAAAABACAAAAAAAAAAAADEDgAAxA4AAAAAAAAAAAAA////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AAAAAP8AAAD/AAAA/////wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AAAAAP8AAA7/AABk/wAAwf8AAIr/AAAP/wAAAP////8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AAAAAP8AAA7/AAB2/wAA3f8AAP//AAD3/wAA+/8AAMT/AAA0/wAAAP////8A////AP///wD///8A////AP///wD///8A////AP///wAAAAD/AABL/wAA0f8AAP//AAD//wAA9/8AAPX/AADt/wAA9/8AAOj/AABZ/wAAAP////8A////AP///wD///8A////AP///wD///8AAAAA/wAAg/8AAP//AAD//wAA+/8AAPz/AAD+/wAA/v8AAPn/AADw/wAA8P8AAPP/AABm/wAAAP////8A////AP///wD///8A////AAAAAP8AAJf/AAD//wAA/f8AAPz/AAD//wAA//8AAP3/AAD+/wAA/v8AAPr/AADx/wAA6/8AAPT/AABe/wAAAP////8A////AP///wAAAAD/AAB2/woK//8TFPr/Fhf+/xMU//8KCv7/AQH+/wAA/v8AAP3/AAD+/wAA/v8AAPj/AADu/wAA6P8AAOj/AAA1/wAAAP////8AAAAA/wEBJP8WF/X/Kyz8/zY4/f87Pf//Nzj+/yss//8YGf//BAT//wAA/v8AAP3/AAD//wAA/P8AAPP/AADo/wAA7/8AALT/AAAG/////wAAAAD/Dg56/zQ2//9HSvn/V1r+/11g/v9XWv//SUv//zM1//8YGf7/AQH//wAA/v8AAP7/AAD+/wAA9/8AAO3/AADi/wAA7P8AAEX/AAAA/wAAAP8fIKz/S03+/2Jm+v93ev//f4P//3h7//9kZ///SUv//yss//8LC/7/AAD+/wAA/f8AAP//AAD6/wAA8P8AAOP/AADu/wAAf/8AAAD/AAAA/ycoq/9ZXP3/dXn6/5OY/v+jqP//lJn//3d7/v9YWv//Njj+/xMU/v8AAP7/AAD+/wAA/v8AAPr/AADy/wAA5f8AAOz/AACY/wAAAP8AAAD/HR51/19i//97f/n/n6X+/7e9/v+hpf7/foL+/1xf/v86PP//Fhf+/wAA/f8AAP3/AAD+/wAA+/8AAPL/AADl/wAA8P8AAIP/AAAA/wAAAP8FBRf/TVDm/3p+//+Ok/r/naL7/4+T+/91efz/WFv//zU3//8TE///AAD7/wAA/f8AAP//AAD6/wAA8P8AAOT/AADx/wAARv8AAAD/////AAAAAP8QEDX/UlTT/3d7//+AhP//eX3//2Rn//87PdX/Dw9V/wYG0/8AAP//AAD//wAA/P8AAPf/AADw/wAA//8AAJ3/AAAD/////wD///8A////AAAAAP8EBBH/IiRf/zQ1iv8zNZL/ICFs/wUFG/////8AAAAj/wAAo/8AAPD/AAD//wAA//8AAOX/AACP/wAAC/////8A////AP///wD///8A////AP///wD///8AAAAA/wAAAP////8A////AP///wD///8AAAAA/wAAKv8AAEb/AABE/wAAKP8AAAD/////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AP///wD///8A////AA==" & _
        "</ImageData></Image><Key>Column1</Key><Position>0</Position><Width>26</Width></Column0><Column1 ID=""Column2""><Caption>วั" & _
        "นที่</Caption><DataMember>Date_Deduc</DataMember><FormatString>dd/MMM/yyyy</Forma" & _
        "tString><Key>Column2</Key><Position>1</Position><Width>106</Width></Column1><Colu" & _
        "mn2 ID=""Column3""><Caption>จำนวนเงิน</Caption><DataMember>Money_Deduc</DataMember" & _
        "><Key>Column3</Key><Position>2</Position><Width>91</Width></Column2><Column3 ID=" & _
        """Column4""><Caption>หมายเหตุ</Caption><DataMember>Memo_</DataMember><Key>Column" & _
        "4</Key><Position>3</Position><Width>308</Width></Column3></Columns><GroupConditio" & _
        "n ID="""" /></RootTable></GridEXLayoutData>"
        Me.gexTime.Location = New System.Drawing.Point(10, 112)
        Me.gexTime.Name = "gexTime"
        Me.gexTime.Size = New System.Drawing.Size(552, 264)
        Me.gexTime.TabIndex = 243
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(10, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(94, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 269
        Me.PictureBox1.TabStop = False
        '
        'frmServiceDe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(570, 382)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmServiceDe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รายการหักค่า Service"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.gexTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
