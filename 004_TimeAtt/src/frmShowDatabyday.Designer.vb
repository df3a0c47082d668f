Partial Class frmShowDatabyday
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mskDay As Janus.Windows.GridEX.EditControls.MaskEdit
    Friend WithEvents P3 As System.Windows.Forms.Button
    Friend WithEvents P2 As System.Windows.Forms.TextBox
    Friend WithEvents P1 As System.Windows.Forms.Label
    Friend WithEvents P5 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents G1 As System.Windows.Forms.GroupBox
    Friend WithEvents G2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents gexLoanDetail As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Rbus3 As System.Windows.Forms.RadioButton
    Friend WithEvents Rbus2 As System.Windows.Forms.RadioButton
    Friend WithEvents Rbus1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents p4 As System.Windows.Forms.Label
End Class
