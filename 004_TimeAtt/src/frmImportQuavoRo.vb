''' <summary>
''' Brings the project work records into the system (โอนข้อมูลการบันทึกโครงการเข้าระบบ): each line
''' of the file is an employee's work on a day, written to TAP_WorkProject (replacing the same
''' employee, day and entry number) for the day process to price.
''' Columns: employee code, date, entry number, department id (CMID), hours, OT1, OT2, OT3, note.
''' </summary>
Public Class frmImportQuavoRo
    Inherits frmImportFile

    Public Sub New()
        MyBase.New()
        Me.Text = "โอนข้อมูลการบันทึกโครงการเข้าระบบ"
        lblNote.Text = "รหัสพนักงาน, วันที่, ลำดับ, หน่วยงาน (CMID), ชั่วโมง, OT1, OT2, OT3, หมายเหตุ"
    End Sub

    Protected Overrides Function SaveRow(ByVal r As DataRow) As String
        Dim id As Double = FindPerson(r(0) & "")
        If id < 0 Then Return "ไม่พบรหัสพนักงาน " & r(0)
        Dim d As Date
        If Not Date.TryParse(Cell(r, 1), d) Then Return "วันที่ไม่ถูกต้อง " & Cell(r, 1)
        Dim no As Integer = Math.Max(1, CInt(Val(Cell(r, 2))))
        Dim key As SqlParameter() = {New SqlParameter("@id", id), New SqlParameter("@d", d.Date), New SqlParameter("@no", no)}
        Dim c As New connExecute("")
        c.BeginTransaction()
        Try
            c.ExecuteNonQuery("DELETE FROM TAP_WorkProject WHERE PersonID = @id AND WorkDate_ = @d AND No_ = @no", key)
            c.ExecuteNonQuery("INSERT INTO TAP_WorkProject (PersonID, WorkDate_, No_, CMID, WorkH, OT1, OT2, OT3, Note_, User_) VALUES (@id, @d, @no, @cm, @h, @o1, @o2, @o3, @n, @u)", _
                New SqlParameter() {New SqlParameter("@id", id), New SqlParameter("@d", d.Date), New SqlParameter("@no", no), New SqlParameter("@cm", Val(Cell(r, 3))), _
                New SqlParameter("@h", Cell(r, 4)), New SqlParameter("@o1", Cell(r, 5)), New SqlParameter("@o2", Cell(r, 6)), New SqlParameter("@o3", Cell(r, 7)), _
                New SqlParameter("@n", Cell(r, 8)), New SqlParameter("@u", LoginTime.L_User)})
            c.Commit()
        Catch ex As Exception
            c.Rollback()
            Return ex.Message
        End Try
        Return ""
    End Function

    Private Function Cell(ByVal r As DataRow, ByVal i As Integer) As String
        If i >= r.Table.Columns.Count Then Return ""
        Return r(i) & ""
    End Function
End Class
