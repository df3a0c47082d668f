<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestTree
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.numLevel = New System.Windows.Forms.NumericUpDown
        Me.rdoColumn = New System.Windows.Forms.RadioButton
        Me.rdoRow = New System.Windows.Forms.RadioButton
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.numLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnExport)
        Me.Panel1.Controls.Add(Me.btnLoad)
        Me.Panel1.Controls.Add(Me.rdoRow)
        Me.Panel1.Controls.Add(Me.rdoColumn)
        Me.Panel1.Controls.Add(Me.numLevel)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(700, 44)
        Me.Panel1.Name = "Panel1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 14)
        Me.Label2.Text = "จำนวนชั้น"
        Me.Label2.Name = "Label2"
        '
        'numLevel
        '
        Me.numLevel.Location = New System.Drawing.Point(75, 11)
        Me.numLevel.Size = New System.Drawing.Size(50, 20)
        Me.numLevel.Minimum = 1
        Me.numLevel.Maximum = 6
        Me.numLevel.Name = "numLevel"
        '
        'rdoColumn
        '
        Me.rdoColumn.AutoSize = True
        Me.rdoColumn.Location = New System.Drawing.Point(140, 12)
        Me.rdoColumn.Text = "แนวตั้ง"
        Me.rdoColumn.Checked = True
        Me.rdoColumn.Name = "rdoColumn"
        '
        'rdoRow
        '
        Me.rdoRow.AutoSize = True
        Me.rdoRow.Location = New System.Drawing.Point(220, 12)
        Me.rdoRow.Text = "แนวนอน"
        Me.rdoRow.Name = "rdoRow"
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(310, 8)
        Me.btnLoad.Size = New System.Drawing.Size(90, 26)
        Me.btnLoad.Text = "ดึงข้อมูล"
        Me.btnLoad.Name = "btnLoad"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(410, 8)
        Me.btnExport.Size = New System.Drawing.Size(100, 26)
        Me.btnExport.Text = "ส่งออก Excel"
        Me.btnExport.Name = "btnExport"
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Name = "TreeView1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Excel (*.xlsx)|*.xlsx"
        '
        'frmTestTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 500)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmTestTree"
        Me.Text = "โครงสร้างองค์กร"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoColumn As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRow As System.Windows.Forms.RadioButton
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
