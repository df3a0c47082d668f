''' <summary>
''' The leave taken by type for process type 275: the same yearly figures as frmCkLeaveAll_New.
''' </summary>
Public Class frmCkLeaveAll_NewSTO
    Inherits frmCkLeaveAll_New
End Class
