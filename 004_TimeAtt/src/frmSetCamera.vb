''' <summary>
''' The money paid per grade (TAP_TDKCAMERA: CarGrade and Money) that the camera screen looks up.
''' </summary>
Public Class frmSetCamera
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "กำหนดเงินตามเกรด"
        TableName = "TAP_TDKCAMERA"
        Captions.Add("CarGrade", "เกรด")
        Captions.Add("Money", "เงิน")
    End Sub
End Class
