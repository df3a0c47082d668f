Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    Friend WithEvents CommandBarButtonItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem215 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem273 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem288 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem434 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem299 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem301 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem335 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem334 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem445 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem459 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem462 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem168 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem202 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem460 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem212 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem181 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem147 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem217 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem227 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem248 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem249 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem253 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem250 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem315 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem269 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem284 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem356 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem468 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem398 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem70 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem413 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem371 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem72 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem87 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem201 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem89 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem91 As System.Windows.Forms.ToolStripMenuItem
End Class
