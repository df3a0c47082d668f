Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

End Class
