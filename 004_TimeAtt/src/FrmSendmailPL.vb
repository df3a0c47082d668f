''' <summary>
''' The evaluation mail-out for the PL company code. PL sends the same notices as every code
''' without a form of its own, so it is the full mail-out screen (FrmSendmailRB) with all its
''' options shown.
''' </summary>
Public Class FrmSendmailPL
    Inherits FrmSendmailRB
End Class
