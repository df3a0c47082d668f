Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Friend WithEvents CommandBarButtonItem185 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem186 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem178 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem176 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem177 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem179 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem41 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem62 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem93 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem68 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem79 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem102 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem106 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem127 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem141 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem255 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem294 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem341 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem376 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem57 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem105 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem158 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem154 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem238 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem260 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem261 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem285 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem333 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem355 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem368 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem411 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem412 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem414 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem473 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem121 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem74 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem140 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem162 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem132 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandBarButtonItem144 As System.Windows.Forms.ToolStripMenuItem
#End Region 
End Class
