Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    Friend WithEvents CommandBarButtonItem92 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem103 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem113 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem116 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem120 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem124 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem130 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem138 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem394 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem151 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem157 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem111 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem194 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem195 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem233 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem239 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem240 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem243 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem244 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem251 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem267 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem332 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem339 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem403 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem438 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem441 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem444 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem457 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem399 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem400 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem142 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem143 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents CommandBarButtonItem230 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem346 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem455 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem465 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem470 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem456 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem452 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem446 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem422 As System.Windows.Forms.ToolStripMenuItem

End Class
