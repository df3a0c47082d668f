Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    Friend WithEvents CommandBarButtonItem421 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem420 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem406 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem407 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem408 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem419 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem386 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem387 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem362 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem363 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem364 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem358 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem359 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem360 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem361 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem381 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem382 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem383 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem384 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem374 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem353 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem354 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem236 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem237 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem348 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem349 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem350 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem369 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem370 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem38 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem375 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem39 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem343 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem71 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem101 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem114 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem118 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem119 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem139 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem169 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem170 As System.Windows.Forms.ToolStripMenuItem
End Class
