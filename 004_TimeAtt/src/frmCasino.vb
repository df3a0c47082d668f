''' <summary>
''' Leaving before the end of the shift, recorded per employee and day (TAP_CasinoBeforce): the
''' time left early as text and in minutes, with the reason. The employee is picked by code or card.
''' </summary>
Public Class frmCasino
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "บันทึกออกก่อนเวลา"
        TableName = "TAP_CasinoBeforce"
        PersonColumn = "PersonID"
        OrderBy = "Date_"
        Captions.Add("Date_", "วันที่")
        Captions.Add("TotalTime", "เวลาที่ออกก่อน (ชม.:นาที)")
        Captions.Add("TotalMinute", "นาที")
        Captions.Add("Note_", "หมายเหตุ")
        Defaults.Add("Date_", Today)
        Defaults.Add("TotalTime", "00:00")
        Defaults.Add("Note_", "")
    End Sub

    ' The minutes follow the time typed as hours:minutes, e.g. 01:30 is 90.
    Private Sub gexEdit_CellUpdated(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexEdit.CellUpdated
        If e.Column.Key <> "TotalTime" Then Exit Sub
        Dim part() As String = (gexEdit.GetValue("TotalTime") & "").Replace(".", ":").Split(":"c)
        gexEdit.SetValue("TotalMinute", CInt(Val(part(0))) * 60 + If(part.Length > 1, CInt(Val(part(1))), 0))
    End Sub
End Class
