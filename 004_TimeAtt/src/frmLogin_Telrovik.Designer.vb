<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin_Telrovik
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtId_emp As System.Windows.Forms.TextBox
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents mcc_Company As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ZKFPEngX1 As AxZKFPEngXControl.AxZKFPEngX

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtId_emp = New System.Windows.Forms.TextBox
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.mcc_Company = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ZKFPEngX1 = New AxZKFPEngXControl.AxZKFPEngX
        CType(Me.ZKFPEngX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Text = "User"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Text = "Password"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Text = "Company"
        '
        'txtId_emp
        '
        Me.txtId_emp.Location = New System.Drawing.Point(110, 17)
        Me.txtId_emp.Name = "txtId_emp"
        Me.txtId_emp.Size = New System.Drawing.Size(220, 20)
        Me.txtId_emp.TabIndex = 0
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(110, 47)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = "*"c
        Me.txtPass.Size = New System.Drawing.Size(220, 20)
        Me.txtPass.TabIndex = 1
        '
        'mcc_Company
        '
        Me.mcc_Company.Location = New System.Drawing.Point(110, 77)
        Me.mcc_Company.Name = "mcc_Company"
        Me.mcc_Company.Size = New System.Drawing.Size(220, 20)
        Me.mcc_Company.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(174, 112)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(255, 112)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'ZKFPEngX1
        '
        Me.ZKFPEngX1.Location = New System.Drawing.Point(0, 0)
        Me.ZKFPEngX1.Name = "ZKFPEngX1"
        Me.ZKFPEngX1.Size = New System.Drawing.Size(1, 1)
        Me.ZKFPEngX1.Visible = False
        '
        'frmLogin_Telrovik
        '
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(350, 152)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtId_emp)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.mcc_Company)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.ZKFPEngX1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin_Telrovik"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        CType(Me.ZKFPEngX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
