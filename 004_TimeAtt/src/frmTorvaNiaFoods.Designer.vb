<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTorvaNiaFoods
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtInRound2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtIn4 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtIn3 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtIn2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtIn1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtInRound8 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtInRound6 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtInRound4 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtInRound7 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtInRound5 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtInRound3 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtInRound1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtOut4 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtOut3 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtOut2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtOut1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtOutRound8 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtOutRound6 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtOutRound4 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtOutRound2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.txtOutRound7 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtOutRound5 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtOutRound3 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtOutRound1 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.S2 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.S1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.S3 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.S4 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.XpGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(379, 154)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 40)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "บันทึก"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtInRound2)
        Me.GroupBox1.Controls.Add(Me.txtIn4)
        Me.GroupBox1.Controls.Add(Me.txtIn3)
        Me.GroupBox1.Controls.Add(Me.txtIn2)
        Me.GroupBox1.Controls.Add(Me.txtIn1)
        Me.GroupBox1.Controls.Add(Me.txtInRound8)
        Me.GroupBox1.Controls.Add(Me.txtInRound6)
        Me.GroupBox1.Controls.Add(Me.txtInRound4)
        Me.GroupBox1.Controls.Add(Me.txtInRound7)
        Me.GroupBox1.Controls.Add(Me.txtInRound5)
        Me.GroupBox1.Controls.Add(Me.txtInRound3)
        Me.GroupBox1.Controls.Add(Me.txtInRound1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(257, 133)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "เวลาเข้า"
        '
        'txtInRound2
        '
        Me.txtInRound2.Location = New System.Drawing.Point(102, 31)
        Me.txtInRound2.Name = "txtInRound2"
        Me.txtInRound2.Size = New System.Drawing.Size(48, 20)
        Me.txtInRound2.TabIndex = 2
        Me.txtInRound2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIn4
        '
        Me.txtIn4.Location = New System.Drawing.Point(193, 102)
        Me.txtIn4.Name = "txtIn4"
        Me.txtIn4.Size = New System.Drawing.Size(48, 20)
        Me.txtIn4.TabIndex = 12
        Me.txtIn4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIn3
        '
        Me.txtIn3.Location = New System.Drawing.Point(193, 78)
        Me.txtIn3.Name = "txtIn3"
        Me.txtIn3.Size = New System.Drawing.Size(48, 20)
        Me.txtIn3.TabIndex = 9
        Me.txtIn3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIn2
        '
        Me.txtIn2.Location = New System.Drawing.Point(193, 55)
        Me.txtIn2.Name = "txtIn2"
        Me.txtIn2.Size = New System.Drawing.Size(48, 20)
        Me.txtIn2.TabIndex = 6
        Me.txtIn2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIn1
        '
        Me.txtIn1.Location = New System.Drawing.Point(193, 31)
        Me.txtIn1.Name = "txtIn1"
        Me.txtIn1.Size = New System.Drawing.Size(48, 20)
        Me.txtIn1.TabIndex = 3
        Me.txtIn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInRound8
        '
        Me.txtInRound8.Location = New System.Drawing.Point(102, 102)
        Me.txtInRound8.Name = "txtInRound8"
        Me.txtInRound8.Size = New System.Drawing.Size(48, 20)
        Me.txtInRound8.TabIndex = 11
        Me.txtInRound8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInRound6
        '
        Me.txtInRound6.Location = New System.Drawing.Point(102, 78)
        Me.txtInRound6.Name = "txtInRound6"
        Me.txtInRound6.Size = New System.Drawing.Size(48, 20)
        Me.txtInRound6.TabIndex = 8
        Me.txtInRound6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInRound4
        '
        Me.txtInRound4.Location = New System.Drawing.Point(102, 55)
        Me.txtInRound4.Name = "txtInRound4"
        Me.txtInRound4.Size = New System.Drawing.Size(48, 20)
        Me.txtInRound4.TabIndex = 5
        Me.txtInRound4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInRound7
        '
        Me.txtInRound7.Location = New System.Drawing.Point(29, 102)
        Me.txtInRound7.Name = "txtInRound7"
        Me.txtInRound7.Size = New System.Drawing.Size(48, 20)
        Me.txtInRound7.TabIndex = 10
        Me.txtInRound7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInRound5
        '
        Me.txtInRound5.Location = New System.Drawing.Point(29, 78)
        Me.txtInRound5.Name = "txtInRound5"
        Me.txtInRound5.Size = New System.Drawing.Size(48, 20)
        Me.txtInRound5.TabIndex = 7
        Me.txtInRound5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInRound3
        '
        Me.txtInRound3.Location = New System.Drawing.Point(29, 55)
        Me.txtInRound3.Name = "txtInRound3"
        Me.txtInRound3.Size = New System.Drawing.Size(48, 20)
        Me.txtInRound3.TabIndex = 4
        Me.txtInRound3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInRound1
        '
        Me.txtInRound1.Location = New System.Drawing.Point(29, 31)
        Me.txtInRound1.Name = "txtInRound1"
        Me.txtInRound1.Size = New System.Drawing.Size(48, 20)
        Me.txtInRound1.TabIndex = 1
        Me.txtInRound1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(83, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 21)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "-"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(83, 77)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 21)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "-"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(83, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 21)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "-"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(83, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 21)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "-"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(156, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 21)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "="
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(156, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 21)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(156, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 21)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(156, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 21)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtOut4)
        Me.GroupBox2.Controls.Add(Me.txtOut3)
        Me.GroupBox2.Controls.Add(Me.txtOut2)
        Me.GroupBox2.Controls.Add(Me.txtOut1)
        Me.GroupBox2.Controls.Add(Me.txtOutRound8)
        Me.GroupBox2.Controls.Add(Me.txtOutRound6)
        Me.GroupBox2.Controls.Add(Me.txtOutRound4)
        Me.GroupBox2.Controls.Add(Me.txtOutRound2)
        Me.GroupBox2.Controls.Add(Me.txtOutRound7)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtOutRound5)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtOutRound3)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtOutRound1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(300, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(246, 133)
        Me.GroupBox2.TabIndex = 44
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เวลาออก"
        '
        'txtOut4
        '
        Me.txtOut4.Location = New System.Drawing.Point(180, 102)
        Me.txtOut4.Name = "txtOut4"
        Me.txtOut4.Size = New System.Drawing.Size(48, 20)
        Me.txtOut4.TabIndex = 24
        Me.txtOut4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOut3
        '
        Me.txtOut3.Location = New System.Drawing.Point(180, 78)
        Me.txtOut3.Name = "txtOut3"
        Me.txtOut3.Size = New System.Drawing.Size(48, 20)
        Me.txtOut3.TabIndex = 21
        Me.txtOut3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOut2
        '
        Me.txtOut2.Location = New System.Drawing.Point(180, 55)
        Me.txtOut2.Name = "txtOut2"
        Me.txtOut2.Size = New System.Drawing.Size(48, 20)
        Me.txtOut2.TabIndex = 18
        Me.txtOut2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOut1
        '
        Me.txtOut1.Location = New System.Drawing.Point(180, 31)
        Me.txtOut1.Name = "txtOut1"
        Me.txtOut1.Size = New System.Drawing.Size(48, 20)
        Me.txtOut1.TabIndex = 15
        Me.txtOut1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutRound8
        '
        Me.txtOutRound8.Location = New System.Drawing.Point(101, 102)
        Me.txtOutRound8.Name = "txtOutRound8"
        Me.txtOutRound8.Size = New System.Drawing.Size(48, 20)
        Me.txtOutRound8.TabIndex = 23
        Me.txtOutRound8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutRound6
        '
        Me.txtOutRound6.Location = New System.Drawing.Point(101, 78)
        Me.txtOutRound6.Name = "txtOutRound6"
        Me.txtOutRound6.Size = New System.Drawing.Size(48, 20)
        Me.txtOutRound6.TabIndex = 20
        Me.txtOutRound6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutRound4
        '
        Me.txtOutRound4.Location = New System.Drawing.Point(101, 55)
        Me.txtOutRound4.Name = "txtOutRound4"
        Me.txtOutRound4.Size = New System.Drawing.Size(48, 20)
        Me.txtOutRound4.TabIndex = 17
        Me.txtOutRound4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutRound2
        '
        Me.txtOutRound2.Location = New System.Drawing.Point(101, 31)
        Me.txtOutRound2.Name = "txtOutRound2"
        Me.txtOutRound2.Size = New System.Drawing.Size(48, 20)
        Me.txtOutRound2.TabIndex = 14
        Me.txtOutRound2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutRound7
        '
        Me.txtOutRound7.Location = New System.Drawing.Point(25, 102)
        Me.txtOutRound7.Name = "txtOutRound7"
        Me.txtOutRound7.Size = New System.Drawing.Size(48, 20)
        Me.txtOutRound7.TabIndex = 22
        Me.txtOutRound7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(79, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 21)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "-"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOutRound5
        '
        Me.txtOutRound5.Location = New System.Drawing.Point(25, 78)
        Me.txtOutRound5.Name = "txtOutRound5"
        Me.txtOutRound5.Size = New System.Drawing.Size(48, 20)
        Me.txtOutRound5.TabIndex = 18
        Me.txtOutRound5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(79, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 21)
        Me.Label14.TabIndex = 50
        Me.Label14.Text = "-"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOutRound3
        '
        Me.txtOutRound3.Location = New System.Drawing.Point(25, 55)
        Me.txtOutRound3.Name = "txtOutRound3"
        Me.txtOutRound3.Size = New System.Drawing.Size(48, 20)
        Me.txtOutRound3.TabIndex = 16
        Me.txtOutRound3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(79, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 21)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "-"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOutRound1
        '
        Me.txtOutRound1.Location = New System.Drawing.Point(25, 31)
        Me.txtOutRound1.Name = "txtOutRound1"
        Me.txtOutRound1.Size = New System.Drawing.Size(48, 20)
        Me.txtOutRound1.TabIndex = 13
        Me.txtOutRound1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(154, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 21)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "="
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(79, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 21)
        Me.Label16.TabIndex = 47
        Me.Label16.Text = "-"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(154, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 21)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "="
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(154, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 21)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "="
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(154, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 21)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(467, 154)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 40)
        Me.Button2.TabIndex = 45
        Me.Button2.Text = "ปิด"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.S2)
        Me.GroupBox3.Controls.Add(Me.S1)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Location = New System.Drawing.Point(18, 304)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(209, 133)
        Me.GroupBox3.TabIndex = 47
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ปัดเศษ"
        Me.GroupBox3.Visible = False
        '
        'S2
        '
        Me.S2.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.S2.CustomFormat = "dd/MMM/yyyy hh:mm"
        Me.S2.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'S2.DropDownCalendar
        '
        Me.S2.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.S2.DropDownCalendar.Name = ""
        Me.S2.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.S2.DropDownCalendar.TabIndex = 0
        Me.S2.Location = New System.Drawing.Point(29, 52)
        Me.S2.Name = "S2"
        Me.S2.Size = New System.Drawing.Size(172, 20)
        Me.S2.TabIndex = 47
        Me.S2.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'S1
        '
        Me.S1.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.S1.CustomFormat = "dd/MMM/yyyy hh:mm"
        Me.S1.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'S1.DropDownCalendar
        '
        Me.S1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.S1.DropDownCalendar.Name = ""
        Me.S1.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.S1.DropDownCalendar.TabIndex = 0
        Me.S1.Location = New System.Drawing.Point(29, 26)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(172, 20)
        Me.S1.TabIndex = 28
        Me.S1.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(87, 80)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(114, 40)
        Me.Button3.TabIndex = 46
        Me.Button3.Text = "บันทึกเวลาเข้าออก"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(230, 330)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 13)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "ปัดเศษเวลาเข้า"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(230, 356)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 13)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "ปัดเศษเวลาออก"
        Me.Label18.Visible = False
        '
        'S3
        '
        Me.S3.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.S3.CustomFormat = "dd/MMM/yyyy hh:mm"
        Me.S3.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'S3.DropDownCalendar
        '
        Me.S3.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.S3.DropDownCalendar.Name = ""
        Me.S3.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.S3.DropDownCalendar.TabIndex = 0
        Me.S3.Location = New System.Drawing.Point(325, 323)
        Me.S3.Name = "S3"
        Me.S3.Size = New System.Drawing.Size(172, 20)
        Me.S3.TabIndex = 50
        Me.S3.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.S3.Visible = False
        '
        'S4
        '
        Me.S4.BindableValue = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.S4.CustomFormat = "dd/MMM/yyyy hh:mm"
        Me.S4.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'S4.DropDownCalendar
        '
        Me.S4.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.S4.DropDownCalendar.Name = ""
        Me.S4.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.S4.DropDownCalendar.TabIndex = 0
        Me.S4.Location = New System.Drawing.Point(325, 349)
        Me.S4.Name = "S4"
        Me.S4.Size = New System.Drawing.Size(172, 20)
        Me.S4.TabIndex = 51
        Me.S4.Value = New Date(2004, 4, 9, 0, 0, 0, 0)
        Me.S4.Visible = False
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.S4)
        Me.XpGradientPanel1.Controls.Add(Me.S3)
        Me.XpGradientPanel1.Controls.Add(Me.Label18)
        Me.XpGradientPanel1.Controls.Add(Me.Label17)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox3)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox2)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(562, 202)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 16
        '
        'frmTorvaNiaFoods
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 202)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTorvaNiaFoods"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าปัดเศษนาทีรายวัน (เวลาเข้า-ออก)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.XpGradientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtInRound2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtIn4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtIn3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtIn2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtIn1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtInRound8 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtInRound6 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtInRound4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtInRound7 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtInRound5 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtInRound3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtInRound1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOut4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtOut3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtOut2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtOut1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtOutRound8 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtOutRound6 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtOutRound4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtOutRound2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents txtOutRound7 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtOutRound5 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtOutRound3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtOutRound1 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents S2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents S1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents S3 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents S4 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
End Class
