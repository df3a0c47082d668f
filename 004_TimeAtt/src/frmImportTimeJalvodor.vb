''' <summary>
''' Brings card scans from a file into TAP_TimeInOut, opened from the time import screen: each
''' line a card, a date and a time (or a date with its time) and the machine number. A scan
''' already there is left as it is, as the time import does.
''' Columns: card, date, time, machine number.
''' </summary>
Public Class frmImportTimeJalvodor
    Inherits frmImportFile

    Public Sub New()
        MyBase.New()
        Me.Text = "นำเข้าข้อมูลเวลา"
        lblNote.Text = "รหัสบัตร, วันที่, เวลา, เครื่อง"
    End Sub

    Protected Overrides Function SaveRow(ByVal r As DataRow) As String
        Dim card As String = (r(0) & "").Trim
        If card = "" Or r.Table.Columns.Count < 2 Then Return "ข้อมูลไม่ครบ"
        Dim text As String = (r(1) & "").Trim
        If r.Table.Columns.Count > 2 AndAlso (r(2) & "").Trim <> "" Then text &= " " & (r(2) & "").Trim.Replace(".", ":")
        Dim t As Date
        If Not Date.TryParse(text, t) Then Return "วันเวลาไม่ถูกต้อง " & text
        Dim machine As String = If(r.Table.Columns.Count > 3, (r(3) & "").Trim, "")
        Dim c As New connExecute("")
        Dim key As SqlParameter() = {New SqlParameter("@c", card), New SqlParameter("@t", t)}
        If CInt(c.ExecuteScalar("SELECT COUNT(*) FROM TAP_TimeInOut WHERE ID_Card = @c AND DateInOut = @t", key)) = 0 Then
            c.ExecuteNonQuery("INSERT INTO TAP_TimeInOut (ID_Card, DateInOut, ID_SInOut, MachineNo, AddMemo, StatusDel, DateI) VALUES (@c, @t, 1, @m, @memo, 0, @d)", _
                New SqlParameter() {New SqlParameter("@c", card), New SqlParameter("@t", t), New SqlParameter("@m", machine), New SqlParameter("@memo", "Import"), New SqlParameter("@d", t.Date)})
        End If
        c.Close()
        Return ""
    End Function
End Class
