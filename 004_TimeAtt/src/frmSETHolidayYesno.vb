''' <summary>
''' An employee's requests to take or not to take annual holidays (TAP_HolidayYear_Emp, the rows
''' the day processing reads): the employee is picked by code or card, each row is a date, the
''' holiday's name and Type_Holiday, '' to take the holiday and 'N' not to take it.
''' </summary>
Public Class frmSETHolidayYesno
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "การบันทึก ขอใช้ / ไม่ใช้วันหยุดประจำปี"
        TableName = "TAP_HolidayYear_Emp"
        PersonColumn = "PersonID"
        Where = "CKDel = 0"
        OrderBy = "DateH_ desc"
        Captions.Add("DateH_", "วันที่")
        Captions.Add("Note_", "วันหยุด")
        Captions.Add("Type_Holiday", "ไม่ใช้วันหยุด (N)")
        Hidden.Add("CKDel")
        Hidden.Add("UserAddDatd")
        Defaults.Add("CKDel", False)
        Defaults.Add("Type_Holiday", "")
        Defaults.Add("UserAddDatd", LoginTime.L_User)
    End Sub
End Class
