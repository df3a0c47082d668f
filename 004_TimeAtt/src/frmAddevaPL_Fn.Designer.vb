Partial Class frmAddevaPL_Fn
    Inherits System.Windows.Forms.Form

    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents erpEmailAddresses As System.Windows.Forms.ErrorProvider
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents เลอกทงหมดToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ไมเลอกทงหมดToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
