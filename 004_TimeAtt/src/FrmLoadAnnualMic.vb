''' <summary>
''' Loads the money paid back for unused annual leave from a file into TAP_RefundAnnal, the rows
''' frmAnnalRefund works out and pays: an employee's row of the year, month and period not yet
''' paid (Status 0) gets the amount, or is added.
''' Columns: employee code, year, month, period, amount, note.
''' </summary>
Public Class FrmLoadAnnualMic
    Inherits frmImportFile

    Public Sub New()
        MyBase.New()
        Me.Text = "รับข้อมูลคืนเงินพักร้อนเข้าระบบ"
        lblNote.Text = "รหัสพนักงาน, ปี, เดือน, งวด, จำนวนเงิน, หมายเหตุ"
    End Sub

    Protected Overrides Function SaveRow(ByVal r As DataRow) As String
        Dim id As Double = FindPerson(r(0) & "")
        If id < 0 Then Return "ไม่พบรหัสพนักงาน " & r(0)
        If r.Table.Columns.Count < 5 Then Return "ข้อมูลไม่ครบ"
        Dim c As New connExecute("")
        Dim n As Integer = c.ExecuteNonQuery("UPDATE TAP_RefundAnnal SET Money_Refund = @m, Note_ = @n WHERE PersonID = @id AND Year_ = @y AND Month_ = @mo AND Period_ = @p AND Status = 0", Params(id, r))
        If n = 0 Then c.ExecuteNonQuery("INSERT INTO TAP_RefundAnnal (PersonID, Year_, Month_, Period_, Status, Money_Refund, Note_) VALUES (@id, @y, @mo, @p, 0, @m, @n)", Params(id, r))
        c.Close()
        Return ""
    End Function

    Private Function Params(ByVal id As Double, ByVal r As DataRow) As SqlParameter()
        Return New SqlParameter() {New SqlParameter("@id", id), New SqlParameter("@y", CInt(Val(r(1) & ""))), New SqlParameter("@mo", CInt(Val(r(2) & ""))), _
            New SqlParameter("@p", CInt(Val(r(3) & ""))), New SqlParameter("@m", Val(r(4) & "")), New SqlParameter("@n", If(r.Table.Columns.Count > 5, r(5) & "", ""))}
    End Function
End Class
