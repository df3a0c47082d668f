Partial Class frmShiftSummer
    Inherits System.Windows.Forms.Form

    Friend WithEvents T12_5 As TextBox
    Friend WithEvents T12_4 As TextBox
    Friend WithEvents T12_3 As TextBox
    Friend WithEvents T12_2 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents T12_1 As TextBox
    Friend WithEvents txt_CutOT12_D2 As TextBox
    Friend WithEvents txt_CutOT12_D1 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents T11_13 As TextBox
    Friend WithEvents T11_12 As TextBox
    Friend WithEvents T11_11 As TextBox
    Friend WithEvents T11_10 As TextBox
    Friend WithEvents T11_9 As TextBox
    Friend WithEvents T11_8 As TextBox
    Friend WithEvents T11_7 As TextBox
    Friend WithEvents T11_6 As TextBox
    Friend WithEvents T11_5 As TextBox
    Friend WithEvents T11_4 As TextBox
    Friend WithEvents T11_3 As TextBox
    Friend WithEvents T11_2 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents T11_1 As TextBox
    Friend WithEvents txt_CutOT11_D2 As TextBox
    Friend WithEvents txt_CutOT11_D1 As TextBox
    Friend WithEvents M1 As Label
End Class
