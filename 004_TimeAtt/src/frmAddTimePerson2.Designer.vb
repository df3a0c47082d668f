<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddTimePerson2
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddTimePerson2))
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.mcc_StatusInout = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.mkeTime2 = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.mkeTime = New Janus.Windows.GridEX.EditControls.MaskEdit
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.gexTimeCard = New Janus.Windows.GridEX.GridEX
        Me.ccbDateTime = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.XpGradientPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gexTimeCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.DarkSeaGreen
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(422, 418)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNote)
        Me.GroupBox1.Controls.Add(Me.mcc_StatusInout)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.mkeTime2)
        Me.GroupBox1.Controls.Add(Me.mkeTime)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.gexTimeCard)
        Me.GroupBox1.Controls.Add(Me.ccbDateTime)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(404, 412)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(166, 87)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(226, 20)
        Me.txtNote.TabIndex = 276
        '
        'mcc_StatusInout
        '
        Me.mcc_StatusInout.BackColor = System.Drawing.SystemColors.Window
        Me.mcc_StatusInout.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.mcc_StatusInout.DesignTimeLayout = GridEXLayout1
        Me.mcc_StatusInout.DisplayMember = "DetailT"
        Me.mcc_StatusInout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mcc_StatusInout.ImageVerticalAlignment = Janus.Windows.GridEX.ImageVerticalAlignment.Far
        Me.mcc_StatusInout.Location = New System.Drawing.Point(166, 64)
        Me.mcc_StatusInout.Name = "mcc_StatusInout"
        Me.mcc_StatusInout.Size = New System.Drawing.Size(226, 20)
        Me.mcc_StatusInout.TabIndex = 274
        Me.mcc_StatusInout.ValueMember = "ID_SInout"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(111, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 20)
        Me.Label2.TabIndex = 275
        Me.Label2.Text = "เวลา"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(111, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 20)
        Me.Label4.TabIndex = 273
        Me.Label4.Text = "สถานะ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mkeTime2
        '
        Me.mkeTime2.Location = New System.Drawing.Point(220, 38)
        Me.mkeTime2.Mask = "##:##"
        Me.mkeTime2.Name = "mkeTime2"
        Me.mkeTime2.Size = New System.Drawing.Size(48, 20)
        Me.mkeTime2.TabIndex = 272
        Me.mkeTime2.Text = "  :  "
        Me.mkeTime2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mkeTime
        '
        Me.mkeTime.Location = New System.Drawing.Point(166, 38)
        Me.mkeTime.Mask = "##:##"
        Me.mkeTime.Name = "mkeTime"
        Me.mkeTime.Size = New System.Drawing.Size(48, 20)
        Me.mkeTime.TabIndex = 271
        Me.mkeTime.Text = "  :  "
        Me.mkeTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(11, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(94, 96)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 270
        Me.PictureBox1.TabStop = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(166, 113)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 40)
        Me.Button3.TabIndex = 20
        Me.Button3.Text = "บันทึก"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(320, 113)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 40)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "ปิด"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(244, 113)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 40)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "ลบ"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'gexTimeCard
        '
        Me.gexTimeCard.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gexTimeCard.Cursor = System.Windows.Forms.Cursors.Default
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.gexTimeCard.DesignTimeLayout = GridEXLayout2
        Me.gexTimeCard.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gexTimeCard.EmptyRows = True
        Me.gexTimeCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.gexTimeCard.GridLineColor = System.Drawing.Color.Goldenrod
        Me.gexTimeCard.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Dotted
        Me.gexTimeCard.GroupByBoxVisible = False
        Me.gexTimeCard.Location = New System.Drawing.Point(8, 159)
        Me.gexTimeCard.Name = "gexTimeCard"
        Me.gexTimeCard.RowFormatStyle.BackColor = System.Drawing.Color.Honeydew
        Me.gexTimeCard.RowFormatStyle.Blend = 0.7!
        Me.gexTimeCard.Size = New System.Drawing.Size(384, 247)
        Me.gexTimeCard.TabIndex = 17
        '
        'ccbDateTime
        '
        Me.ccbDateTime.BindableValue = New Date(2004, 4, 5, 0, 0, 0, 0)
        Me.ccbDateTime.CustomFormat = "dd/MM/yyyy"
        Me.ccbDateTime.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ccbDateTime.DropDownCalendar.Name = ""
        Me.ccbDateTime.DropDownCalendar.Size = New System.Drawing.Size(166, 169)
        Me.ccbDateTime.DropDownCalendar.TabIndex = 0
        Me.ccbDateTime.Location = New System.Drawing.Point(166, 12)
        Me.ccbDateTime.Name = "ccbDateTime"
        Me.ccbDateTime.Size = New System.Drawing.Size(120, 20)
        Me.ccbDateTime.TabIndex = 16
        Me.ccbDateTime.Value = New Date(2004, 4, 5, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(111, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "วันที่"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(111, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 20)
        Me.Label3.TabIndex = 277
        Me.Label3.Text = "หมายเหตุ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAddTimePerson2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 418)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Name = "frmAddTimePerson2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เพิ่มข้อมูลดิบ"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gexTimeCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents gexTimeCard As Janus.Windows.GridEX.GridEX
    Friend WithEvents ccbDateTime As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mkeTime2 As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents mkeTime As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mcc_StatusInout As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
