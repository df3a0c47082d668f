Partial Class frmJob
    Inherits System.Windows.Forms.Form

End Class
