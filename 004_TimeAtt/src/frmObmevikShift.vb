''' <summary>
''' An employee's shift changes (TAP_ObmevikShift): the date, the former and the new shift, which
''' shift of the day (Shiftorder) and a note; the day process uses the new shift on that date.
''' </summary>
Public Class frmObmevikShift
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "เปลี่ยนกะงาน"
        TableName = "TAP_ObmevikShift"
        OrderBy = "Date_ObmevikShift desc"
        PersonColumn = "PersonID"
        Defaults.Add("Status_Del", False)
        Hidden.Add("ID_ObmevikShift")
        Captions.Add("Date_ObmevikShift", "วันที่เปลี่ยน")
        Captions.Add("Old_Shift", "กะงานเดิม")
        Captions.Add("New_Shift", "กะงานใหม่")
        Captions.Add("Memo_Shift", "หมายเหตุ")
        Captions.Add("Shiftorder", "กะ")
    End Sub
End Class
