''' <summary>
''' Loads the money paid back for unused sick leave from a file into TAP_DataChie, the rows
''' frmSickRefund works out for a year, month and period: the employee's row gets the amount
''' (Money_ and Total_), or is added.
''' Columns: employee code, year, month, period, amount.
''' </summary>
Public Class FrmLoadRefundMic
    Inherits frmImportFile

    Public Sub New()
        MyBase.New()
        Me.Text = "รับข้อมูลคืนเงินวันลาป่วยเข้าระบบ"
        lblNote.Text = "รหัสพนักงาน, ปี, เดือน, งวด, จำนวนเงิน"
    End Sub

    Protected Overrides Function SaveRow(ByVal r As DataRow) As String
        Dim id As Double = FindPerson(r(0) & "")
        If id < 0 Then Return "ไม่พบรหัสพนักงาน " & r(0)
        If r.Table.Columns.Count < 5 Then Return "ข้อมูลไม่ครบ"
        Dim c As New connExecute("")
        Dim n As Integer = c.ExecuteNonQuery("UPDATE TAP_DataChie SET Money_ = @m, Total_ = @m WHERE PersonID = @id AND Year_ = @y AND Month_ = @mo AND Period_ = @p", Params(id, r))
        If n = 0 Then c.ExecuteNonQuery("INSERT INTO TAP_DataChie (PersonID, Year_, Month_, Period_, Money_, Total_) VALUES (@id, @y, @mo, @p, @m, @m)", Params(id, r))
        c.Close()
        Return ""
    End Function

    Private Function Params(ByVal id As Double, ByVal r As DataRow) As SqlParameter()
        Return New SqlParameter() {New SqlParameter("@id", id), New SqlParameter("@y", CInt(Val(r(1) & ""))), New SqlParameter("@mo", CInt(Val(r(2) & ""))), _
            New SqlParameter("@p", CInt(Val(r(3) & ""))), New SqlParameter("@m", Val(r(4) & ""))}
    End Function
End Class
