Partial Class frmckLeaveWEB
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents XpGradientPanel3 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents erpEmailAddresses As System.Windows.Forms.ErrorProvider
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ccbDateE As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccbDateS As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
End Class
