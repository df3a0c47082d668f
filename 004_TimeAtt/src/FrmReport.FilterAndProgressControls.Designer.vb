Partial Class FrmReport
    Inherits System.Windows.Forms.Form

    Friend WithEvents RL2 As System.Windows.Forms.RadioButton
    Friend WithEvents RL4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents LL4 As System.Windows.Forms.Label
    Friend WithEvents LL7 As System.Windows.Forms.Label
    Friend WithEvents LL2 As System.Windows.Forms.Label
    Friend WithEvents LL6 As System.Windows.Forms.Label
    Friend WithEvents LL3 As System.Windows.Forms.Label
    Friend WithEvents LL1 As System.Windows.Forms.Label
    Friend WithEvents LL5 As System.Windows.Forms.Label
    Friend WithEvents CKH7 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH6 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH5 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH4 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH3 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH2 As System.Windows.Forms.CheckBox
    Friend WithEvents CKH1 As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents st4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents CO3 As System.Windows.Forms.CheckBox
    Friend WithEvents CO2 As System.Windows.Forms.CheckBox
    Friend WithEvents CO1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblNum As System.Windows.Forms.TextBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents ckPdpa As System.Windows.Forms.CheckBox
    Friend WithEvents Mcctype1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents xgp1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents XtraProgressBar1 As GotXtraCC.XtraProgressBar
    Friend WithEvents ProgressBar_Wait1 As WindowsApplication2.ProgressBar_Wait
    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
End Class
