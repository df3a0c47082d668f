''' <summary>
''' The leave types (TAM_Leave): code, Thai and English names and the settings kept with each.
''' </summary>
Public Class Frm_MLeave
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ประเภทการลา"
        TableName = "TAM_Leave"
        OrderBy = "ID_Leave"
        Hidden.Add("ID_Leave")
        Captions.Add("Leave_Code", "รหัส")
        Captions.Add("Leave_NameT", "ชื่อการลาไทย")
        Captions.Add("Leave_NameE", "ชื่อการลา อังกฤษ")
    End Sub
End Class
