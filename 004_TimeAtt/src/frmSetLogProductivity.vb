''' <summary>
''' The productivity items (TAM_Productivity): group, name, order and standard hours.
''' </summary>
Public Class frmSetLogProductivity
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ตั้งค่า Productivity"
        TableName = "TAM_Productivity"
        OrderBy = "Order_G, Order_"
        Hidden.Add("ID_")
        Captions.Add("IDGroup", "กลุ่ม")
        Captions.Add("USO_Name", "ชื่อ")
        Captions.Add("Order_G", "ลำดับกลุ่ม")
        Captions.Add("Order_", "ลำดับ")
        Captions.Add("STDHR", "ชั่วโมงมาตรฐาน")
    End Sub
End Class
