Partial Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label212 As System.Windows.Forms.Label
    Friend WithEvents Label213 As System.Windows.Forms.Label
    Friend WithEvents TxtCUTOTB8_3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB7_3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB6_3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB5_3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB4_3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB3_3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB2_3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB1_3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB8_2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB7_2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB6_2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB5_2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB4_2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB3_2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB2_2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB1_2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB8_1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB7_1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB6_1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB5_1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB4_1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB3_1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB2_1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCUTOTB1_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label215 As System.Windows.Forms.Label
    Friend WithEvents Dec_Late As System.Windows.Forms.TextBox
    Friend WithEvents Label214 As System.Windows.Forms.Label
    Friend WithEvents ck_notCalOTH_HD As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents HCKLate As System.Windows.Forms.CheckBox
    Friend WithEvents HCKElary As System.Windows.Forms.CheckBox
    Friend WithEvents txt_OverLateTimeM As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
