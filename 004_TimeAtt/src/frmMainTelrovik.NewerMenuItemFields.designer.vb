Partial Class frmMainTelrovik
    Inherits System.Windows.Forms.Form

    Friend WithEvents TAR4_15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR5_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR5_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR9_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCheckin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReport6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_4_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR1_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rptMonth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_5_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR5_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TAR5_10 As System.Windows.Forms.ToolStripMenuItem

End Class
