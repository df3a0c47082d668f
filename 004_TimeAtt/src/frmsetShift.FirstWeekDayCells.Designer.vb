Partial Class frmsetShift
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtDB14 As System.Windows.Forms.TextBox
    Friend WithEvents gb6 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH6 As System.Windows.Forms.CheckBox
    Friend WithEvents tx6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB6 As System.Windows.Forms.TextBox
    Friend WithEvents gb5 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH5 As System.Windows.Forms.CheckBox
    Friend WithEvents tx5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB5 As System.Windows.Forms.TextBox
    Friend WithEvents gb4 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH4 As System.Windows.Forms.CheckBox
    Friend WithEvents tx4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB4 As System.Windows.Forms.TextBox
    Friend WithEvents gb3 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH3 As System.Windows.Forms.CheckBox
    Friend WithEvents tx3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB3 As System.Windows.Forms.TextBox
    Friend WithEvents gb2 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH2 As System.Windows.Forms.CheckBox
    Friend WithEvents tx2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB2 As System.Windows.Forms.TextBox
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH1 As System.Windows.Forms.CheckBox
    Friend WithEvents tx1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gb7 As System.Windows.Forms.GroupBox
    Friend WithEvents ckH7 As System.Windows.Forms.CheckBox
    Friend WithEvents tx7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDS7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDB7 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button18 As System.Windows.Forms.Button
End Class
