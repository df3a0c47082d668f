''' <summary>
''' The weights of the time part of the evaluation (EVM_timeink): leave, sick, late and absence
''' counts and the points they take off, which the evaluation report reads when it scores time.
''' </summary>
Public Class FormInktime
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ตั้งค่าคะแนนเวลา"
        TableName = "EVM_timeink"
    End Sub
End Class
