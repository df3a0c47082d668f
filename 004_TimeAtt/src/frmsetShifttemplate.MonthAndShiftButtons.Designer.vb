Partial Class frmsetShifttemplate
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
End Class
