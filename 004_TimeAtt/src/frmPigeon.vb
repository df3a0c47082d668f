''' <summary>
''' An employee's work by product (TAP_WorkPigeon): per day the product group and item, the start,
''' end and total time; the day process fills in the rate and the pay columns. The employee is
''' picked by code or card.
''' </summary>
Public Class frmPigeon
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "บันทึกการทำงาน ตามสินค้า"
        TableName = "TAP_WorkPigeon"
        PersonColumn = "PersonID"
        OrderBy = "work_Date, Work_TimeS"
        Captions.Add("work_Date", "วันที่")
        Captions.Add("TAM_GroupProduct1ID", "กลุ่มสินค้า")
        Captions.Add("TAM_GroupProduct2ID", "สินค้า")
        Captions.Add("Work_TimeS", "เวลาเริ่ม")
        Captions.Add("Work_TimeE", "เวลาสิ้นสุด")
        Captions.Add("Work_TimeTotal", "รวมเวลา")
        Defaults.Add("work_Date", Today)
    End Sub
End Class
