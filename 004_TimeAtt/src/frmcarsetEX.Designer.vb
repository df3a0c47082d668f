Partial Class frmcarsetEX
    Inherits System.Windows.Forms.Form

    Friend WithEvents grdBus As Janus.Windows.GridEX.GridEX
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents grdObmevikBus As Janus.Windows.GridEX.GridEX
    Friend WithEvents G1 As System.Windows.Forms.GroupBox
    Friend WithEvents G2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents R3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CObmevikDate As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
End Class
