Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    Friend WithEvents CommandBarButtonItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem192 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem172 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem259 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem388 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem458 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem469 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem271 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem278 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem426 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem427 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem429 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem430 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem431 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem436 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem437 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem289 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem296 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem290 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem297 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem311 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem291 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem310 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem309 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem242 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem292 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem293 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem443 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem461 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem283 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem149 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem171 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem264 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem373 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem372 As System.Windows.Forms.ToolStripMenuItem
End Class
