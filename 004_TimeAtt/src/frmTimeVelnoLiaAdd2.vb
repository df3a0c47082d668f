''' <summary>
''' The employees who attend one training or meeting of TAP_TimeReport (TAP_TimeReportPerson: the
''' session's date and each attendee's employee code). ID_ is the session's date, the first
''' column of the training list.
''' </summary>
Public Class frmTimeVelnoLiaAdd2
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "เพิ่มพนักงานที่เข้าอบรม"
        TableName = "TAP_TimeReportPerson"
        OrderBy = "PersonCode"
        Captions.Add("PersonCode", "รหัสพนักงาน")
        Captions.Add("Note_", "หมายเหตุ")
        Hidden.Add("Date_")
    End Sub

    Public WriteOnly Property ID_() As Object
        Set(ByVal value As Object)
            Dim d As Date = CDate(value)
            ' The date is a value read from the training list, written in ISO form.
            Where = "Date_ = '" & d.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
            Defaults("Date_") = d
        End Set
    End Property
End Class
