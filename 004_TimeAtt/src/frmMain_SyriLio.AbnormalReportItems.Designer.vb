Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    Friend WithEvents CommandBarButtonItem232 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem410 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem59 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem191 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem312 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem226 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem153 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem205 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem61 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem63 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem66 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem110 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem123 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem164 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem165 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem199 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem148 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem224 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem225 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem231 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem416 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem417 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem418 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem451 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem97 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem318 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem223 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem320 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem325 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem326 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem321 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem322 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem323 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem324 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem336 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem174 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem175 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem182 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem183 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem184 As System.Windows.Forms.ToolStripMenuItem
End Class
