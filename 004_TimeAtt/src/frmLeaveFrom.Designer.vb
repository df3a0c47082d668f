<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLeaveFrom
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPersonCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ccbStart = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label3 = New System.Windows.Forms.Label
        Me.ccbEnd = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.btnShow = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.gexLeave = New Janus.Windows.GridEX.GridEX
        CType(Me.gexLeave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnShow)
        Me.Panel1.Controls.Add(Me.ccbEnd)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ccbStart)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtPersonCode)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 40)
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 13)
        Me.Label1.Text = "รหัสพนักงาน"
        Me.Label1.Name = "Label1"
        '
        'txtPersonCode
        '
        Me.txtPersonCode.Location = New System.Drawing.Point(90, 10)
        Me.txtPersonCode.Size = New System.Drawing.Size(100, 20)
        Me.txtPersonCode.Name = "txtPersonCode"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 13)
        Me.Label2.Text = "วันที่"
        Me.Label2.Name = "Label2"
        '
        'ccbStart
        '
        Me.ccbStart.Location = New System.Drawing.Point(240, 10)
        Me.ccbStart.Size = New System.Drawing.Size(120, 20)
        Me.ccbStart.Name = "ccbStart"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(370, 13)
        Me.Label3.Text = "ถึง"
        Me.Label3.Name = "Label3"
        '
        'ccbEnd
        '
        Me.ccbEnd.Location = New System.Drawing.Point(395, 10)
        Me.ccbEnd.Size = New System.Drawing.Size(120, 20)
        Me.ccbEnd.Name = "ccbEnd"
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(530, 7)
        Me.btnShow.Size = New System.Drawing.Size(90, 26)
        Me.btnShow.Text = "แสดงข้อมูล"
        Me.btnShow.Name = "btnShow"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(625, 7)
        Me.btnPrint.Size = New System.Drawing.Size(90, 26)
        Me.btnPrint.Text = "พิมพ์"
        Me.btnPrint.Name = "btnPrint"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(720, 7)
        Me.btnClose.Size = New System.Drawing.Size(90, 26)
        Me.btnClose.Text = "ปิด"
        Me.btnClose.Name = "btnClose"
        '
        'gexLeave
        '
        Me.gexLeave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gexLeave.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gexLeave.Name = "gexLeave"
        '
        'frmLeaveFrom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.gexLeave)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmLeaveFrom"
        Me.Text = "พิมพ์ใบลา"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gexLeave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPersonCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ccbStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ccbEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gexLeave As Janus.Windows.GridEX.GridEX
End Class
