''' <summary>
''' The web settings screen of the Plus edition (program type 3 with web): the same company mail
''' and web settings of TAM_SETUPCompany that frmSetConfigEmail_com keeps.
''' </summary>
Public Class frmSetConfigPlus
    Inherits frmSetConfigEmail_com
End Class
