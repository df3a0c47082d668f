''' <summary>
''' An employee's special OT days (TAP_OTSpecial): the date and its OT 6, OT shift and food money
''' and special money. Deleted rows are kept with StatusDel set by the web; new rows start live.
''' </summary>
Public Class frmOTSpecial
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "โอทีพิเศษ"
        TableName = "TAP_OTSpecial"
        OrderBy = "Date_OTSpecial desc"
        PersonColumn = "PersonID"
        Hidden.Add("ID_OTSpecial")
        Defaults.Add("StatusDel", False)
        Captions.Add("Date_OTSpecial", "วันที่")
    End Sub
End Class
