''' <summary>
''' The company's shift money by level (TAM_ShiftClass): for each level and shift, the daily and the
''' monthly rate the day process pays.
''' </summary>
Public Class frmShiftClass
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ค่ากะ ตามระดับ"
        TableName = "TAM_ShiftClass"
        OrderBy = "ID_Class, ShiftCode"
        CompanyColumn = "ID_Company"
        Captions.Add("ID_Class", "ค่ากะ ตามระดับ")
        Captions.Add("ShiftCode", "กะงาน")
        Captions.Add("ShiftBahtD", "เงินค่ากะ รายวัน")
        Captions.Add("ShiftBahtM", "เงินค่ากะ รายเดือน")
    End Sub
End Class
