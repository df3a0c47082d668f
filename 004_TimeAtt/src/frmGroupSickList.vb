''' <summary>
''' The sick-leave groups (TAM_GroupSick1: code, name, in use) the sick-leave export sorts by.
''' </summary>
Public Class frmGroupSickList
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "กลุ่มการลาป่วย"
        TableName = "TAM_GroupSick1"
        OrderBy = "Code_"
        Hidden.Add("TAM_GroupSick1ID")
        Captions.Add("Code_", "รหัส")
        Captions.Add("Name_", "ชื่อ")
        Captions.Add("Status", "ใช้งาน")
    End Sub
End Class
