''' <summary>
''' The month's shift helper opened from the department menu: the same filling of TAM_Work as by
''' group, the list narrowed by the grouping picked.
''' </summary>
Public Class frmsetShiftbyDep
    Inherits frmsetShiftbyGroup

    Public Sub New()
        MyBase.New()
        Me.Text = "ตัวช่วยตั้งกะงานตามแผนก"
    End Sub
End Class
