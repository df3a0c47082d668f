<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailBody_RB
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtSubjectOut = New System.Windows.Forms.TextBox()
        Me.txtOut = New System.Windows.Forms.TextBox()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.btnOut1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtSubjectIn = New System.Windows.Forms.TextBox()
        Me.txtIn = New System.Windows.Forms.TextBox()
        Me.btnIN1 = New System.Windows.Forms.Button()
        Me.btnIN2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtSubjectLate = New System.Windows.Forms.TextBox()
        Me.btnLate1 = New System.Windows.Forms.Button()
        Me.btnLate2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLate = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtSubjectAbsence = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAbsence = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(921, 432)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtSubjectOut)
        Me.TabPage1.Controls.Add(Me.txtOut)
        Me.TabPage1.Controls.Add(Me.btnOut2)
        Me.TabPage1.Controls.Add(Me.btnOut1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(913, 406)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ไม่บันทึกเวลาออก"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtSubjectOut
        '
        Me.txtSubjectOut.Location = New System.Drawing.Point(67, 8)
        Me.txtSubjectOut.Name = "txtSubjectOut"
        Me.txtSubjectOut.Size = New System.Drawing.Size(220, 20)
        Me.txtSubjectOut.TabIndex = 498
        '
        'txtOut
        '
        Me.txtOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtOut.Location = New System.Drawing.Point(11, 34)
        Me.txtOut.Multiline = True
        Me.txtOut.Name = "txtOut"
        Me.txtOut.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtOut.Size = New System.Drawing.Size(899, 364)
        Me.txtOut.TabIndex = 494
        '
        'btnOut2
        '
        Me.btnOut2.Location = New System.Drawing.Point(393, 6)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(94, 23)
        Me.btnOut2.TabIndex = 493
        Me.btnOut2.Text = "Preview"
        Me.btnOut2.UseVisualStyleBackColor = True
        '
        'btnOut1
        '
        Me.btnOut1.Location = New System.Drawing.Point(299, 6)
        Me.btnOut1.Name = "btnOut1"
        Me.btnOut1.Size = New System.Drawing.Size(87, 23)
        Me.btnOut1.TabIndex = 492
        Me.btnOut1.Text = "ใช้ค่าเริ่มต้น"
        Me.btnOut1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.CausesValidation = False
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 16)
        Me.Label5.TabIndex = 491
        Me.Label5.Text = "Subject"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtSubjectIn)
        Me.TabPage2.Controls.Add(Me.txtIn)
        Me.TabPage2.Controls.Add(Me.btnIN1)
        Me.TabPage2.Controls.Add(Me.btnIN2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(913, 406)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ไม่บันทึกเวลาเข้า"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtSubjectIn
        '
        Me.txtSubjectIn.Location = New System.Drawing.Point(67, 8)
        Me.txtSubjectIn.Name = "txtSubjectIn"
        Me.txtSubjectIn.Size = New System.Drawing.Size(220, 20)
        Me.txtSubjectIn.TabIndex = 497
        '
        'txtIn
        '
        Me.txtIn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtIn.Location = New System.Drawing.Point(11, 34)
        Me.txtIn.Multiline = True
        Me.txtIn.Name = "txtIn"
        Me.txtIn.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtIn.Size = New System.Drawing.Size(899, 364)
        Me.txtIn.TabIndex = 496
        '
        'btnIN1
        '
        Me.btnIN1.Location = New System.Drawing.Point(298, 6)
        Me.btnIN1.Name = "btnIN1"
        Me.btnIN1.Size = New System.Drawing.Size(89, 23)
        Me.btnIN1.TabIndex = 495
        Me.btnIN1.Text = "ใช้ค่าเริ่มต้น"
        Me.btnIN1.UseVisualStyleBackColor = True
        '
        'btnIN2
        '
        Me.btnIN2.Location = New System.Drawing.Point(394, 6)
        Me.btnIN2.Name = "btnIN2"
        Me.btnIN2.Size = New System.Drawing.Size(96, 23)
        Me.btnIN2.TabIndex = 494
        Me.btnIN2.Text = "Preview"
        Me.btnIN2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.CausesValidation = False
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 16)
        Me.Label1.TabIndex = 492
        Me.Label1.Text = "Subject"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(705, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 28)
        Me.Button1.TabIndex = 495
        Me.Button1.Text = "บันทึก"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(811, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 28)
        Me.Button2.TabIndex = 496
        Me.Button2.Text = "ออก"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtLate)
        Me.TabPage3.Controls.Add(Me.txtSubjectLate)
        Me.TabPage3.Controls.Add(Me.btnLate1)
        Me.TabPage3.Controls.Add(Me.btnLate2)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(913, 406)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "มาสาย"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtSubjectLate
        '
        Me.txtSubjectLate.Location = New System.Drawing.Point(67, 8)
        Me.txtSubjectLate.Name = "txtSubjectLate"
        Me.txtSubjectLate.Size = New System.Drawing.Size(220, 20)
        Me.txtSubjectLate.TabIndex = 501
        '
        'btnLate1
        '
        Me.btnLate1.Location = New System.Drawing.Point(298, 6)
        Me.btnLate1.Name = "btnLate1"
        Me.btnLate1.Size = New System.Drawing.Size(89, 23)
        Me.btnLate1.TabIndex = 500
        Me.btnLate1.Text = "ใช้ค่าเริ่มต้น"
        Me.btnLate1.UseVisualStyleBackColor = True
        '
        'btnLate2
        '
        Me.btnLate2.Location = New System.Drawing.Point(394, 6)
        Me.btnLate2.Name = "btnLate2"
        Me.btnLate2.Size = New System.Drawing.Size(96, 23)
        Me.btnLate2.TabIndex = 499
        Me.btnLate2.Text = "Preview"
        Me.btnLate2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.CausesValidation = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 16)
        Me.Label2.TabIndex = 498
        Me.Label2.Text = "Subject"
        '
        'txtLate
        '
        Me.txtLate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtLate.Location = New System.Drawing.Point(11, 34)
        Me.txtLate.Multiline = True
        Me.txtLate.Name = "txtLate"
        Me.txtLate.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtLate.Size = New System.Drawing.Size(899, 364)
        Me.txtLate.TabIndex = 502
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txtAbsence)
        Me.TabPage4.Controls.Add(Me.txtSubjectAbsence)
        Me.TabPage4.Controls.Add(Me.Button3)
        Me.TabPage4.Controls.Add(Me.Button4)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(913, 406)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ขาดงาน"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txtSubjectAbsence
        '
        Me.txtSubjectAbsence.Location = New System.Drawing.Point(67, 8)
        Me.txtSubjectAbsence.Name = "txtSubjectAbsence"
        Me.txtSubjectAbsence.Size = New System.Drawing.Size(220, 20)
        Me.txtSubjectAbsence.TabIndex = 505
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(298, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(89, 23)
        Me.Button3.TabIndex = 504
        Me.Button3.Text = "ใช้ค่าเริ่มต้น"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(394, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 23)
        Me.Button4.TabIndex = 503
        Me.Button4.Text = "Preview"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.CausesValidation = False
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 502
        Me.Label3.Text = "Subject"
        '
        'txtAbsence
        '
        Me.txtAbsence.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAbsence.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtAbsence.Location = New System.Drawing.Point(11, 34)
        Me.txtAbsence.Multiline = True
        Me.txtAbsence.Name = "txtAbsence"
        Me.txtAbsence.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtAbsence.Size = New System.Drawing.Size(899, 364)
        Me.txtAbsence.TabIndex = 506
        '
        'frmEmailBody_RB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(921, 432)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmEmailBody_RB"
        Me.Text = "แก้ไขข้อความ"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnOut1 As System.Windows.Forms.Button
    Friend WithEvents btnOut2 As System.Windows.Forms.Button
    Friend WithEvents txtOut As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnIN1 As System.Windows.Forms.Button
    Friend WithEvents btnIN2 As System.Windows.Forms.Button
    Friend WithEvents txtIn As System.Windows.Forms.TextBox
    Friend WithEvents txtSubjectIn As System.Windows.Forms.TextBox
    Friend WithEvents txtSubjectOut As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtSubjectLate As System.Windows.Forms.TextBox
    Friend WithEvents btnLate1 As System.Windows.Forms.Button
    Friend WithEvents btnLate2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLate As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents txtAbsence As System.Windows.Forms.TextBox
    Friend WithEvents txtSubjectAbsence As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
