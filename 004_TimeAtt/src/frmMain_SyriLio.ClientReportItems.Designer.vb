Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    Friend WithEvents CommandBarButtonItem405 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem396 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem395 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem385 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MTWorkcenter1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem357 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem352 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem266 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem347 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem58 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem96 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem173 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem73 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem54 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem84 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem64 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem51 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem77 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem104 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem94 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem134 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem42 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem180 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem187 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem216 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem218 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem397 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem432 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem241 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem245 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem246 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem247 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem257 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem265 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem272 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem112 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem313 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem409 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem442 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem453 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem454 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem447 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem448 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem449 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem423 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem428 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem424 As System.Windows.Forms.ToolStripMenuItem

End Class
