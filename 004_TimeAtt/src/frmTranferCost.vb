''' <summary>
''' An employee's cost transfers (TAP_TranferCost) for process type 176: the date, the times from
''' and to (TS, TE as hh:mm) and the kind (TypeCost R or F) the day process charges to another cost.
''' </summary>
Public Class frmTranferCost
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "โอนค่าใช้จ่าย"
        TableName = "TAP_TranferCost"
        OrderBy = "DateS desc"
        PersonColumn = "PersonID"
        Captions.Add("DateS", "วันที่")
        Captions.Add("TS", "ตั้งแต่")
        Captions.Add("TE", "ถึง")
        Captions.Add("TypeCost", "ประเภท")
    End Sub
End Class
