''' <summary>
''' The log-work settings screen of program type 240: the same monthly hours and OT setting per
''' employee as frmSetLogWork keeps.
''' </summary>
Public Class frmSetLogWorkVit
    Inherits frmSetLogWork
End Class
