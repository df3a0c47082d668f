Partial Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents mccS_Position As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Leave153 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Leave152 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Leave151 As System.Windows.Forms.Label
    Friend WithEvents SP3_DateStart As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Ckpay_HireShift As System.Windows.Forms.CheckBox
End Class
