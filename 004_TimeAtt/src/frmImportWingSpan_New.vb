' Builds a fixed, screen-centred dialog whose gradient panel shows four buttons, while other
' buttons, a group box and two overlay panels holding progress bars start hidden. Two parsers cut
' fixed-width text lines into the shared tmpData array by character offset. Each parser returns
' True to reject a line and False once the fields are stored. The fields are left in tmpData
' rather than returned, so a caller must read one line before parsing the next, and any slot a
' parser skips keeps what an earlier call left.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An upper bound of 40 gives 41 slots, indexes 0 to 40.
    ''' </summary>
    Dim tmpData(40) As String

    ''' <summary>
    ''' InitializeComponent creates every control field, so code added here must come after it or it
    ''' will find those fields still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only dispose the component list when called from Dispose(); when disposing is False
            ' the call comes from the finalizer, where other managed objects may already be gone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is still disposed even if disposing the components
            ' throws.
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
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.xgp1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.XtraProgressBar1 = New GotXtraCC.XtraProgressBar
        Me.ProgressBar_Wait1 = New WindowsApplication2.ProgressBar_Wait
        Me.xgp2 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.XpGradientPanel1.SuspendLayout()
        Me.xgp1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.Controls.Add(Me.xgp1)
        Me.XpGradientPanel1.Controls.Add(Me.xgp2)
        Me.XpGradientPanel1.Controls.Add(Me.Button11)
        Me.XpGradientPanel1.Controls.Add(Me.Button10)
        Me.XpGradientPanel1.Controls.Add(Me.Button9)
        Me.XpGradientPanel1.Controls.Add(Me.Button8)
        Me.XpGradientPanel1.Controls.Add(Me.Button1)
        Me.XpGradientPanel1.Controls.Add(Me.GroupBox1)
        Me.XpGradientPanel1.Controls.Add(Me.Button4)
        Me.XpGradientPanel1.Controls.Add(Me.Button2)
        Me.XpGradientPanel1.Controls.Add(Me.Button7)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.EndColor = System.Drawing.Color.LightSkyBlue
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(592, 154)
        Me.XpGradientPanel1.StartColor = System.Drawing.Color.White
        Me.XpGradientPanel1.TabIndex = 452
        '
        'xgp1
        '
        Me.xgp1.BackColor = System.Drawing.Color.Transparent
        Me.xgp1.Controls.Add(Me.XtraProgressBar1)
        Me.xgp1.Controls.Add(Me.ProgressBar_Wait1)
        Me.xgp1.EndColor = System.Drawing.Color.LavenderBlush
        Me.xgp1.Location = New System.Drawing.Point(105, 9)
        Me.xgp1.Name = "xgp1"
        Me.xgp1.Size = New System.Drawing.Size(376, 112)
        Me.xgp1.StartColor = System.Drawing.Color.White
        Me.xgp1.TabIndex = 452
        Me.xgp1.Visible = False
        '
        'XtraProgressBar1
        '
        Me.XtraProgressBar1.BackColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.XtraProgressBar1.BarColor1 = System.Drawing.Color.White
        Me.XtraProgressBar1.BarColor2 = System.Drawing.Color.HotPink
        Me.XtraProgressBar1.Location = New System.Drawing.Point(16, 40)
        Me.XtraProgressBar1.Name = "XtraProgressBar1"
        Me.XtraProgressBar1.Size = New System.Drawing.Size(336, 32)
        Me.XtraProgressBar1.TabIndex = 0
        Me.XtraProgressBar1.TextBegin = "wait ... "
        '
        'ProgressBar_Wait1
        '
        Me.ProgressBar_Wait1.Location = New System.Drawing.Point(8, 23)
        Me.ProgressBar_Wait1.Name = "ProgressBar_Wait1"
        Me.ProgressBar_Wait1.Size = New System.Drawing.Size(352, 64)
        Me.ProgressBar_Wait1.TabIndex = 1
        Me.ProgressBar_Wait1.Text = "ProgressBar_Wait1"
        '
        'xgp2
        '
        Me.xgp2.BackColor = System.Drawing.Color.Transparent
        Me.xgp2.EndColor = System.Drawing.Color.Black
        Me.xgp2.Gradient = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xgp2.Location = New System.Drawing.Point(118, 28)
        Me.xgp2.Name = "xgp2"
        Me.xgp2.Size = New System.Drawing.Size(374, 112)
        Me.xgp2.StartColor = System.Drawing.Color.Black
        Me.xgp2.TabIndex = 453
        Me.xgp2.Visible = False
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(34, 39)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(104, 44)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "Sched Assign"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(444, 39)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(126, 44)
        Me.Button10.TabIndex = 40
        Me.Button10.Text = "Absent"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(303, 39)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(126, 44)
        Me.Button9.TabIndex = 30
        Me.Button9.Text = "Overtime"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(159, 39)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(126, 44)
        Me.Button8.TabIndex = 20
        Me.Button8.Text = "Reshedule"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(873, 188)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 40)
        Me.Button1.TabIndex = 451
        Me.Button1.Text = "ซ่อนเก่า 1. WorkSched"
        Me.Button1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Location = New System.Drawing.Point(748, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 100)
        Me.GroupBox1.TabIndex = 459
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "กะงาน"
        Me.GroupBox1.Visible = False
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.Location = New System.Drawing.Point(148, 29)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(96, 51)
        Me.Button6.TabIndex = 458
        Me.Button6.Text = "SchedAssign"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Location = New System.Drawing.Point(31, 29)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 53)
        Me.Button5.TabIndex = 457
        Me.Button5.Text = "WorkSched"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Location = New System.Drawing.Point(265, 29)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 53)
        Me.Button3.TabIndex = 455
        Me.Button3.Text = "Reshedule"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(861, 234)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 40)
        Me.Button4.TabIndex = 456
        Me.Button4.Text = "Absent"
        Me.Button4.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(873, 128)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 40)
        Me.Button2.TabIndex = 454
        Me.Button2.Text = "OverTime"
        Me.Button2.Visible = False
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(748, 128)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(96, 40)
        Me.Button7.TabIndex = 460
        Me.Button7.Text = "Clear ""OFF"""
        Me.Button7.Visible = False
        '
        'frmImportWingSpan_New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 154)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmImportWingSpan_New"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "นำข้อมูล การทำงานเข้าระบบจาก TAS  (New 2015)"
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.xgp1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Any Handles clause on these WithEvents fields breaks if a field is renamed.
    ''' </summary>
    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    ''' <summary>
    ''' Button1, Button2, Button4, Button7 and GroupBox1 start hidden at X 748 or beyond, past the
    ''' 592-pixel-wide client area, so showing one needs both Visible and Location changed.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    ''' <summary>
    ''' Returns True when the line is rejected and False when it parsed. A Nothing argument throws
    ''' here, outside the Try, instead of returning True.
    ''' </summary>
    Public Function Convert_SCHEDASSIGN(ByVal txtStr As String) As Boolean
        ' A wrong length rejects the line before any slot is written, so both a 49- and a
        ' 51-character line return True and leave the previous line's values in tmpData.
        If txtStr.Length <> 50 Then Return True
        ' Field offsets end at 42, so the last 8 of the 50 characters are ignored. tmpData must
        ' already hold at least 8 slots; otherwise the exception is caught and the line is
        ' rejected.
        Try
            ' 23 characters = the 15-character id plus the 8-character DATEINS that follows it.
            tmpData(0) = txtStr.Substring(0, 23)    'WORKERNO
            ' Unlike slot 0, the id is trimmed, so "A123" followed by 11 spaces is stored as
            ' "A123".
            tmpData(1) = txtStr.Substring(0, 15)
            tmpData(1) = tmpData(1).Trim
            ' Slot 2 is never written here, so it keeps any value an earlier Convert_Worksched
            ' call stored.
            tmpData(3) = txtStr.Substring(15, 8)    'DATEINS
            tmpData(4) = txtStr.Substring(23, 5)    'SHIFTCODE
            tmpData(5) = txtStr.Substring(28, 3)    'CHANGEDATE
            tmpData(6) = txtStr.Substring(31, 3)    'OFFDAY
            tmpData(7) = txtStr.Substring(34, 8)    'FORCED_DATE
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Convert_Worksched follows the same contract as Convert_SCHEDASSIGN: it returns True on a
    ''' wrong length or a caught exception, and False once slots 0 to 29 are filled.
    ''' </summary>
    Public Function Convert_Worksched(ByVal txtStr As String) As Boolean
        ' Fields end at 147, so the last 3 of the 150 characters are ignored. tmpData needs at
        ' least 30 slots.
        If txtStr.Length <> 150 Then Return True
        Try
            tmpData(0) = txtStr.Substring(0, 23)    'WORKERNO
            tmpData(1) = txtStr.Substring(0, 10)    'COMPANY_CODE
            ' Covers COMPANY_CODE (0-9) plus the TYPEDAYS_CODE (10-14) that follows it.
            tmpData(2) = txtStr.Substring(0, 15)    'EMPLOYEE_ID
            ' Slots 1 and 3 split the same 15 characters held in slot 2, which are the first 15 of
            ' slot 0's 23, and none of them are trimmed.
            tmpData(3) = txtStr.Substring(10, 5)    'TYPEDAYS_CODE 
            tmpData(4) = txtStr.Substring(15, 8)    'DATEFROM
            tmpData(5) = txtStr.Substring(23, 8)    'DATETO
            tmpData(6) = txtStr.Substring(31, 5)    'IN_OUT
            tmpData(7) = txtStr.Substring(36, 1)    'STT
            tmpData(8) = txtStr.Substring(37, 5)    'SHIFT_CODE
            ' From offset 42, fields repeat in 15-character groups of 3, 6 and 6 characters. The
            ' groups start at 42, 57, 72 and so on up to 132, and the last group ends at 146.
            tmpData(9) = txtStr.Substring(42, 3)    'MAUTOIN
            tmpData(10) = txtStr.Substring(45, 6)   'GVANDEM1
            tmpData(11) = txtStr.Substring(51, 6)   'GVANRA1
            tmpData(12) = txtStr.Substring(57, 3)   'MAUTOOUT
            tmpData(13) = txtStr.Substring(60, 6)   'GRAVAO1
            tmpData(14) = txtStr.Substring(66, 6)   'GRARA1 
            tmpData(15) = txtStr.Substring(72, 3)   'MAUTOIN2
            tmpData(16) = txtStr.Substring(75, 6)   'GVANDEM2
            tmpData(17) = txtStr.Substring(81, 6)   'GVANRA2
            tmpData(18) = txtStr.Substring(87, 3)   'MAUTOOUT2
            tmpData(19) = txtStr.Substring(90, 6)   'GRAVAO2
            tmpData(20) = txtStr.Substring(96, 6)   'GRARA2
            tmpData(21) = txtStr.Substring(102, 3)  'MAUTOIN3
            tmpData(22) = txtStr.Substring(105, 6)  'GVANDEM3
            tmpData(23) = txtStr.Substring(111, 6)  'GVANRA3
            tmpData(24) = txtStr.Substring(117, 3)  'MAUTOOUT3
            tmpData(25) = txtStr.Substring(120, 6)  'GRAVAO3
            tmpData(26) = txtStr.Substring(126, 6)  'GRARA3
            tmpData(27) = txtStr.Substring(132, 3)  'MAUTOIN4
            tmpData(28) = txtStr.Substring(135, 6)  'GVANDEM4
            tmpData(29) = txtStr.Substring(141, 6)  'GVANRA4
            ' Reaching here means all 30 slots were rewritten, so no value from an earlier line
            ' survives in slots 0 to 29.
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function
End Class
