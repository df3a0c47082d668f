''' <summary>
''' All controls and grid layout are created in the designer partial class.
''' </summary>
Public Class frmAddpersonSys

End Class
