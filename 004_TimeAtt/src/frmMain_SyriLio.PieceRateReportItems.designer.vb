Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    Friend WithEvents CommandBarButtonItem46 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem47 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem48 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem49 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem88 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem188 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem189 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem274 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem275 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem279 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem282 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem316 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem317 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem302 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem303 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem307 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem306 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem308 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem304 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem305 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem159 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem160 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem161 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem204 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem197 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem198 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem221 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem222 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem207 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem208 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem209 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem210 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem155 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem156 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem126 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem190 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem211 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem471 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem472 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
