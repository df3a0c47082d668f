Partial Class frmMainE_Plus
    Inherits System.Windows.Forms.Form


    Friend WithEvents AppearanceControl1 As TigerMenu.AppearanceControl
    Friend WithEvents CustomizableMenuStrip1 As TigerMenu.CustomizableMenuStrip
    Friend WithEvents TA1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_3_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_3_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_5_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_5_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_5_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_5_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_6_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_6_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_6_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA1_6_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA2_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_4_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_4_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA4_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA5_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA5_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA5_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA5_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA5_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA5_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA5_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TA5_8 As System.Windows.Forms.ToolStripMenuItem

End Class
