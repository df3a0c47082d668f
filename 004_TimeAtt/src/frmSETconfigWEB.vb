''' <summary>
''' The web settings (TAM_ConFigWeB): the date before which OT entered on the web may no longer be edited.
''' </summary>
Public Class frmSETconfigWEB
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ตั้งค่าเว็บ"
        TableName = "TAM_ConFigWeB"
        OrderBy = "ID_"
        Captions.Add("Date_LockEditOTWEB", "วันที่ปิดการแก้ไขโอทีบนเว็บ")
    End Sub
End Class
