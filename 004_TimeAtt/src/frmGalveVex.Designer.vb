<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGalveVex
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
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.msk_Time8E = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time8S = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time7E = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time7S = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time6E = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time6S = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time5E = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time5S = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time4E = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time4S = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time3E = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time3S = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time2E = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time2S = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time1E = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.msk_Time1S = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.T8 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.T7 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.T6 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.T5 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.T4 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.T3 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.T2 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.T1 = New Janus.Windows.GridEX.EditControls.MaskEdit()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtShift = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox17.SuspendLayout()
        Me.xgp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox17.Controls.Add(Me.Label6)
        Me.GroupBox17.Controls.Add(Me.Label7)
        Me.GroupBox17.Controls.Add(Me.Label8)
        Me.GroupBox17.Controls.Add(Me.Label9)
        Me.GroupBox17.Controls.Add(Me.Label5)
        Me.GroupBox17.Controls.Add(Me.Label4)
        Me.GroupBox17.Controls.Add(Me.Label3)
        Me.GroupBox17.Controls.Add(Me.Label2)
        Me.GroupBox17.Controls.Add(Me.msk_Time8E)
        Me.GroupBox17.Controls.Add(Me.msk_Time8S)
        Me.GroupBox17.Controls.Add(Me.msk_Time7E)
        Me.GroupBox17.Controls.Add(Me.msk_Time7S)
        Me.GroupBox17.Controls.Add(Me.msk_Time6E)
        Me.GroupBox17.Controls.Add(Me.msk_Time6S)
        Me.GroupBox17.Controls.Add(Me.msk_Time5E)
        Me.GroupBox17.Controls.Add(Me.msk_Time5S)
        Me.GroupBox17.Controls.Add(Me.msk_Time4E)
        Me.GroupBox17.Controls.Add(Me.msk_Time4S)
        Me.GroupBox17.Controls.Add(Me.msk_Time3E)
        Me.GroupBox17.Controls.Add(Me.msk_Time3S)
        Me.GroupBox17.Controls.Add(Me.msk_Time2E)
        Me.GroupBox17.Controls.Add(Me.msk_Time2S)
        Me.GroupBox17.Controls.Add(Me.msk_Time1E)
        Me.GroupBox17.Controls.Add(Me.msk_Time1S)
        Me.GroupBox17.Controls.Add(Me.Label30)
        Me.GroupBox17.Controls.Add(Me.Label31)
        Me.GroupBox17.Controls.Add(Me.Label32)
        Me.GroupBox17.Controls.Add(Me.Label33)
        Me.GroupBox17.Controls.Add(Me.Label34)
        Me.GroupBox17.Controls.Add(Me.Label35)
        Me.GroupBox17.Controls.Add(Me.Label36)
        Me.GroupBox17.Controls.Add(Me.Label37)
        Me.GroupBox17.Location = New System.Drawing.Point(12, 37)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(264, 213)
        Me.GroupBox17.TabIndex = 7
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "การคิดโอที (เหมา)  1 แรง"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(154, 185)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 178
        Me.Label6.Text = "="
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(154, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 177
        Me.Label7.Text = "="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(154, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 176
        Me.Label8.Text = "="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(154, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 175
        Me.Label9.Text = "="
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(154, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 174
        Me.Label5.Text = "="
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(154, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 173
        Me.Label4.Text = "="
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(154, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = "="
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(154, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 171
        Me.Label2.Text = "="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msk_Time8E
        '
        Me.msk_Time8E.BackColor = System.Drawing.Color.White
        Me.msk_Time8E.Location = New System.Drawing.Point(99, 186)
        Me.msk_Time8E.Mask = "##:##"
        Me.msk_Time8E.Name = "msk_Time8E"
        Me.msk_Time8E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time8E.TabIndex = 23
        Me.msk_Time8E.Text = "  :  "
        Me.msk_Time8E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time8S
        '
        Me.msk_Time8S.BackColor = System.Drawing.Color.White
        Me.msk_Time8S.Location = New System.Drawing.Point(51, 186)
        Me.msk_Time8S.Mask = "##:##"
        Me.msk_Time8S.Name = "msk_Time8S"
        Me.msk_Time8S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time8S.TabIndex = 22
        Me.msk_Time8S.Text = "  :  "
        Me.msk_Time8S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time7E
        '
        Me.msk_Time7E.BackColor = System.Drawing.Color.White
        Me.msk_Time7E.Location = New System.Drawing.Point(99, 164)
        Me.msk_Time7E.Mask = "##:##"
        Me.msk_Time7E.Name = "msk_Time7E"
        Me.msk_Time7E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time7E.TabIndex = 20
        Me.msk_Time7E.Text = "  :  "
        Me.msk_Time7E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time7S
        '
        Me.msk_Time7S.BackColor = System.Drawing.Color.White
        Me.msk_Time7S.Location = New System.Drawing.Point(51, 164)
        Me.msk_Time7S.Mask = "##:##"
        Me.msk_Time7S.Name = "msk_Time7S"
        Me.msk_Time7S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time7S.TabIndex = 19
        Me.msk_Time7S.Text = "  :  "
        Me.msk_Time7S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time6E
        '
        Me.msk_Time6E.BackColor = System.Drawing.Color.White
        Me.msk_Time6E.Location = New System.Drawing.Point(99, 140)
        Me.msk_Time6E.Mask = "##:##"
        Me.msk_Time6E.Name = "msk_Time6E"
        Me.msk_Time6E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time6E.TabIndex = 17
        Me.msk_Time6E.Text = "  :  "
        Me.msk_Time6E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time6S
        '
        Me.msk_Time6S.BackColor = System.Drawing.Color.White
        Me.msk_Time6S.Location = New System.Drawing.Point(51, 140)
        Me.msk_Time6S.Mask = "##:##"
        Me.msk_Time6S.Name = "msk_Time6S"
        Me.msk_Time6S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time6S.TabIndex = 16
        Me.msk_Time6S.Text = "  :  "
        Me.msk_Time6S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time5E
        '
        Me.msk_Time5E.BackColor = System.Drawing.Color.White
        Me.msk_Time5E.Location = New System.Drawing.Point(99, 115)
        Me.msk_Time5E.Mask = "##:##"
        Me.msk_Time5E.Name = "msk_Time5E"
        Me.msk_Time5E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time5E.TabIndex = 14
        Me.msk_Time5E.Text = "  :  "
        Me.msk_Time5E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time5S
        '
        Me.msk_Time5S.BackColor = System.Drawing.Color.White
        Me.msk_Time5S.Location = New System.Drawing.Point(51, 115)
        Me.msk_Time5S.Mask = "##:##"
        Me.msk_Time5S.Name = "msk_Time5S"
        Me.msk_Time5S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time5S.TabIndex = 13
        Me.msk_Time5S.Text = "  :  "
        Me.msk_Time5S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time4E
        '
        Me.msk_Time4E.BackColor = System.Drawing.Color.White
        Me.msk_Time4E.Location = New System.Drawing.Point(99, 89)
        Me.msk_Time4E.Mask = "##:##"
        Me.msk_Time4E.Name = "msk_Time4E"
        Me.msk_Time4E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time4E.TabIndex = 11
        Me.msk_Time4E.Text = "  :  "
        Me.msk_Time4E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time4S
        '
        Me.msk_Time4S.BackColor = System.Drawing.Color.White
        Me.msk_Time4S.Location = New System.Drawing.Point(51, 89)
        Me.msk_Time4S.Mask = "##:##"
        Me.msk_Time4S.Name = "msk_Time4S"
        Me.msk_Time4S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time4S.TabIndex = 10
        Me.msk_Time4S.Text = "  :  "
        Me.msk_Time4S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time3E
        '
        Me.msk_Time3E.BackColor = System.Drawing.Color.White
        Me.msk_Time3E.Location = New System.Drawing.Point(99, 66)
        Me.msk_Time3E.Mask = "##:##"
        Me.msk_Time3E.Name = "msk_Time3E"
        Me.msk_Time3E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time3E.TabIndex = 8
        Me.msk_Time3E.Text = "  :  "
        Me.msk_Time3E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time3S
        '
        Me.msk_Time3S.BackColor = System.Drawing.Color.White
        Me.msk_Time3S.Location = New System.Drawing.Point(51, 66)
        Me.msk_Time3S.Mask = "##:##"
        Me.msk_Time3S.Name = "msk_Time3S"
        Me.msk_Time3S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time3S.TabIndex = 7
        Me.msk_Time3S.Text = "  :  "
        Me.msk_Time3S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time2E
        '
        Me.msk_Time2E.BackColor = System.Drawing.Color.White
        Me.msk_Time2E.Location = New System.Drawing.Point(99, 42)
        Me.msk_Time2E.Mask = "##:##"
        Me.msk_Time2E.Name = "msk_Time2E"
        Me.msk_Time2E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time2E.TabIndex = 5
        Me.msk_Time2E.Text = "  :  "
        Me.msk_Time2E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time2S
        '
        Me.msk_Time2S.BackColor = System.Drawing.Color.White
        Me.msk_Time2S.Location = New System.Drawing.Point(51, 42)
        Me.msk_Time2S.Mask = "##:##"
        Me.msk_Time2S.Name = "msk_Time2S"
        Me.msk_Time2S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time2S.TabIndex = 4
        Me.msk_Time2S.Text = "  :  "
        Me.msk_Time2S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time1E
        '
        Me.msk_Time1E.BackColor = System.Drawing.Color.White
        Me.msk_Time1E.Location = New System.Drawing.Point(99, 17)
        Me.msk_Time1E.Mask = "##:##"
        Me.msk_Time1E.Name = "msk_Time1E"
        Me.msk_Time1E.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time1E.TabIndex = 3
        Me.msk_Time1E.Text = "  :  "
        Me.msk_Time1E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msk_Time1S
        '
        Me.msk_Time1S.BackColor = System.Drawing.Color.White
        Me.msk_Time1S.Location = New System.Drawing.Point(51, 17)
        Me.msk_Time1S.Mask = "##:##"
        Me.msk_Time1S.Name = "msk_Time1S"
        Me.msk_Time1S.Size = New System.Drawing.Size(40, 20)
        Me.msk_Time1S.TabIndex = 2
        Me.msk_Time1S.Text = "  :  "
        Me.msk_Time1S.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(35, 184)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(16, 13)
        Me.Label30.TabIndex = 162
        Me.Label30.Text = "8."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(35, 160)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 13)
        Me.Label31.TabIndex = 161
        Me.Label31.Text = "7."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(35, 136)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(16, 13)
        Me.Label32.TabIndex = 160
        Me.Label32.Text = "6."
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(35, 112)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 13)
        Me.Label33.TabIndex = 159
        Me.Label33.Text = "5."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(35, 88)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(16, 13)
        Me.Label34.TabIndex = 158
        Me.Label34.Text = "4."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(35, 64)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 13)
        Me.Label35.TabIndex = 157
        Me.Label35.Text = "3."
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(35, 40)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(16, 13)
        Me.Label36.TabIndex = 156
        Me.Label36.Text = "2."
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(35, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(16, 13)
        Me.Label37.TabIndex = 155
        Me.Label37.Text = "1."
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.Controls.Add(Me.Label10)
        Me.xgp2.Controls.Add(Me.Label11)
        Me.xgp2.Controls.Add(Me.Label12)
        Me.xgp2.Controls.Add(Me.Label13)
        Me.xgp2.Controls.Add(Me.Label14)
        Me.xgp2.Controls.Add(Me.Label15)
        Me.xgp2.Controls.Add(Me.Label16)
        Me.xgp2.Controls.Add(Me.Label17)
        Me.xgp2.Controls.Add(Me.T8)
        Me.xgp2.Controls.Add(Me.T7)
        Me.xgp2.Controls.Add(Me.T6)
        Me.xgp2.Controls.Add(Me.T5)
        Me.xgp2.Controls.Add(Me.T4)
        Me.xgp2.Controls.Add(Me.T3)
        Me.xgp2.Controls.Add(Me.T2)
        Me.xgp2.Controls.Add(Me.T1)
        Me.xgp2.Controls.Add(Me.Button4)
        Me.xgp2.Controls.Add(Me.txtShift)
        Me.xgp2.Controls.Add(Me.Label1)
        Me.xgp2.Controls.Add(Me.GroupBox17)
        Me.xgp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgp2.EndColor = System.Drawing.Color.LightPink
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(0, 0)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(295, 298)
        Me.xgp2.StartColor = System.Drawing.Color.White
        Me.xgp2.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(247, 222)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 194
        Me.Label10.Text = "ชม"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(247, 197)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 193
        Me.Label11.Text = "ชม"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(247, 176)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 192
        Me.Label12.Text = "ชม"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(247, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 13)
        Me.Label13.TabIndex = 191
        Me.Label13.Text = "ชม"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(247, 128)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 13)
        Me.Label14.TabIndex = 190
        Me.Label14.Text = "ชม"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(247, 103)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 13)
        Me.Label15.TabIndex = 189
        Me.Label15.Text = "ชม"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(247, 82)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 13)
        Me.Label16.TabIndex = 188
        Me.Label16.Text = "ชม"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(247, 58)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(21, 13)
        Me.Label17.TabIndex = 187
        Me.Label17.Text = "ชม"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'T8
        '
        Me.T8.BackColor = System.Drawing.Color.White
        Me.T8.Location = New System.Drawing.Point(192, 223)
        Me.T8.Mask = "##:##"
        Me.T8.Name = "T8"
        Me.T8.Size = New System.Drawing.Size(40, 20)
        Me.T8.TabIndex = 24
        Me.T8.Text = "  :  "
        Me.T8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T7
        '
        Me.T7.BackColor = System.Drawing.Color.White
        Me.T7.Location = New System.Drawing.Point(192, 201)
        Me.T7.Mask = "##:##"
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(40, 20)
        Me.T7.TabIndex = 21
        Me.T7.Text = "  :  "
        Me.T7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T6
        '
        Me.T6.BackColor = System.Drawing.Color.White
        Me.T6.Location = New System.Drawing.Point(192, 177)
        Me.T6.Mask = "##:##"
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(40, 20)
        Me.T6.TabIndex = 18
        Me.T6.Text = "  :  "
        Me.T6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T5
        '
        Me.T5.BackColor = System.Drawing.Color.White
        Me.T5.Location = New System.Drawing.Point(192, 152)
        Me.T5.Mask = "##:##"
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(40, 20)
        Me.T5.TabIndex = 15
        Me.T5.Text = "  :  "
        Me.T5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T4
        '
        Me.T4.BackColor = System.Drawing.Color.White
        Me.T4.Location = New System.Drawing.Point(192, 126)
        Me.T4.Mask = "##:##"
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(40, 20)
        Me.T4.TabIndex = 12
        Me.T4.Text = "  :  "
        Me.T4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T3
        '
        Me.T3.BackColor = System.Drawing.Color.White
        Me.T3.Location = New System.Drawing.Point(192, 103)
        Me.T3.Mask = "##:##"
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(40, 20)
        Me.T3.TabIndex = 9
        Me.T3.Text = "  :  "
        Me.T3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T2
        '
        Me.T2.BackColor = System.Drawing.Color.White
        Me.T2.Location = New System.Drawing.Point(192, 79)
        Me.T2.Mask = "##:##"
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(40, 20)
        Me.T2.TabIndex = 6
        Me.T2.Text = "  :  "
        Me.T2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'T1
        '
        Me.T1.BackColor = System.Drawing.Color.White
        Me.T1.Location = New System.Drawing.Point(192, 54)
        Me.T1.Mask = "##:##"
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(40, 20)
        Me.T1.TabIndex = 3
        Me.T1.Text = "  :  "
        Me.T1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(165, 256)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(113, 32)
        Me.Button4.TabIndex = 27
        Me.Button4.Text = "บันทึก"
        '
        'txtShift
        '
        Me.txtShift.Location = New System.Drawing.Point(61, 8)
        Me.txtShift.Name = "txtShift"
        Me.txtShift.Size = New System.Drawing.Size(215, 20)
        Me.txtShift.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "กะงาน"
        '
        'frmGalveVex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(295, 298)
        Me.Controls.Add(Me.xgp2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmGalveVex"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การกำหนดโอทีเหมา"
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.xgp2.ResumeLayout(False)
        Me.xgp2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents msk_Time8E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time8S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time7E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time7S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time6E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time6S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time5E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time5S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time4E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time4S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time3E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time3S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time2E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time2S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time1E As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents msk_Time1S As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents txtShift As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents T8 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents T7 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents T6 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents T5 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents T4 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents T3 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents T2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents T1 As Janus.Windows.GridEX.EditControls.MaskEdit
End Class
