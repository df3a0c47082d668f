Partial Class FrmSenTopayroll
     Inherits System.Windows.Forms.Form

   Friend WithEvents mccMonth1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
   Friend WithEvents ccmYear1 As Janus.Windows.CalendarCombo.CalendarCombo
   Friend WithEvents ccmPeriod1 As System.Windows.Forms.ComboBox
   Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
   Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
   Friend WithEvents ckTypeClr As System.Windows.Forms.RadioButton
   Friend WithEvents ckTypeAdd As System.Windows.Forms.RadioButton
End Class
