''' <summary>
''' An employee's work by project and department (ข้อมูลการทำงาน ตามหน่วยงาน, TAP_WorkProject):
''' per day and entry number the department (CMID), hours, late, OT and note; the day process
''' works out the money columns. The employee is picked by code or card.
''' </summary>
Public Class frminputProject
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ข้อมูลการทำงาน ตามหน่วยงาน"
        TableName = "TAP_WorkProject"
        PersonColumn = "PersonID"
        OrderBy = "WorkDate_, No_"
        Captions.Add("WorkDate_", "วันที่")
        Captions.Add("No_", "ลำดับ")
        Captions.Add("CMID", "หน่วยงาน")
        Captions.Add("WorkH", "ชั่วโมงทำงาน")
        Captions.Add("Note_", "หมายเหตุ")
        Defaults.Add("WorkDate_", Today)
        Defaults.Add("No_", 1)
    End Sub
End Class
