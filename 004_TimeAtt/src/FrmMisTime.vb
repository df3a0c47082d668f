Imports System.Data.SqlClient
''' <summary>
''' Checks the trainings and meetings of a day (TAP_TimeReport) against the time records: each
''' attendee (TAP_TimeReportPerson) with the first and last card scan (TAP_TimeInOut) between the
''' session's start and end, and "ไม่พบเวลา" when the attendee has none.
''' </summary>
Public Class FrmMisTime
    Dim da As New Mydata(adoConn, "", "")
    Dim ds As New DataSet

    Private Sub FrmMisTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbDate.Value = Today
        LoadData()
    End Sub

    Public Sub LoadData()
        Dim d As Date = ccbDate.Value.Date
        Dim p As SqlParameter() = {New SqlParameter("@d", d)}
        Dim rep As DataTable = da.GetDataTable("SELECT TAP_TimeReport.Date_, TAP_TimeReport.TimeS, TAP_TimeReport.TimeE, TAP_TimeReport.Note_, TAP_TimeReportPerson.PersonCode, PNT_Person.PersonCardID, PNT_Person.NName " & _
            "FROM TAP_TimeReport INNER JOIN TAP_TimeReportPerson ON TAP_TimeReport.Date_ = TAP_TimeReportPerson.Date_ " & _
            "LEFT OUTER JOIN PNT_Person ON TAP_TimeReportPerson.PersonCode = PNT_Person.PersonCode " & _
            "WHERE TAP_TimeReport.Date_ = @d ORDER BY TAP_TimeReport.TimeS, TAP_TimeReportPerson.PersonCode", "Rep", p)
        Dim scans As DataTable = da.GetDataTable("SELECT ID_Card, DateInOut FROM TAP_TimeInOut WHERE DateInOut >= @s AND DateInOut < @e AND (StatusDel = 0 OR StatusDel IS NULL)", "Scan", _
            New SqlParameter() {New SqlParameter("@s", d), New SqlParameter("@e", d.AddDays(1))})
        rep.Columns.Add("TimeIn", GetType(String))
        rep.Columns.Add("TimeOut", GetType(String))
        For Each r As DataRow In rep.Rows
            Dim ts As Date = d.Add(ToSpan(r("TimeS") & ""))
            Dim te As Date = If((r("TimeE") & "").Trim = "", d.AddDays(1), d.Add(ToSpan(r("TimeE") & "")))
            Dim first As Date = Date.MaxValue, last As Date = Date.MinValue
            For Each s As DataRow In scans.Rows
                Dim t As Date = s("DateInOut")
                If (s("ID_Card") & "").Trim = (r("PersonCardID") & "").Trim And t >= ts And t <= te Then
                    If t < first Then first = t
                    If t > last Then last = t
                End If
            Next
            If first = Date.MaxValue Then
                r("TimeIn") = "ไม่พบเวลา"
            Else
                r("TimeIn") = first.ToString("HH:mm")
                r("TimeOut") = last.ToString("HH:mm")
            End If
        Next
        If ds.Tables.Contains("Rep") Then ds.Tables.Remove("Rep")
        ds.Tables.Add(rep)
        gexTime.SetDataBinding(ds, "Rep")
        gexTime.RetrieveStructure()
    End Sub

    ' "08:30", "8.30" or "0830" as a time of day.
    Private Function ToSpan(ByVal s As String) As TimeSpan
        s = s.Trim.Replace(".", ":")
        If Not s.Contains(":") And s.Length >= 3 Then s = s.Substring(0, s.Length - 2) & ":" & s.Substring(s.Length - 2)
        Dim t As TimeSpan
        If TimeSpan.TryParse(s, t) Then Return t
        Return TimeSpan.Zero
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadData()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New frmVelnoLiaAdd
        f.ShowDialog()
        LoadData()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New frmTimeVelnoLiaAdd2
        f.ShowDialog()
        LoadData()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
