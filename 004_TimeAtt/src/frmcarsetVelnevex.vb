''' <summary>
''' The employee bus arrangement of the Velnevex process type. Its screen is the common bus
''' arrangement (frmcarset); the type only picks this class in the main window.
''' </summary>
Public Class frmcarsetVelnevex
    Inherits frmcarset
End Class
