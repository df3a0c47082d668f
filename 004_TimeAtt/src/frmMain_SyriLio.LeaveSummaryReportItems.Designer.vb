Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents CommandBarButtonItem82 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem65 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem52 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem390 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem53 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem95 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem125 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem129 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem415 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem330 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem213 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem214 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem228 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem234 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem258 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem329 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem342 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem392 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem76 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem67 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem108 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem109 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem367 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem107 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem235 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem256 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem281 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem466 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem298 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem337 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem193 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem344 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem401 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem135 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem136 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem146 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem206 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem43 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem44 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem131 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem45 As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
