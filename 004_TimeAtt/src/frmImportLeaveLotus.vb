Imports System.Data.SqlClient

''' <summary>
''' Transfers leave forms into TAP_LeaveForm from a CSV file laid out as the leave export writes it:
''' a header line naming PersonCode and the form's columns, then one form per line. Columns the
''' table lacks and its own key are left out; a form already held for the employee, leave type and
''' start is not added again. Lines whose code matches no employee are listed.
''' </summary>
Public Class frmImportLeaveLotus
    Dim da As New Mydata(adoConn, "", "")

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ListBox1.Items.Clear()
        Dim lines() As String = IO.File.ReadAllLines(OpenFileDialog1.FileName, System.Text.Encoding.UTF8)
        If lines.Length < 2 Then Exit Sub
        ' Read with its key, so the identity column is known and left out.
        Dim dsKnown As New DataSet
        da.GetDataset(dsKnown, "select top 0 * from TAP_LeaveForm", "TAP_LeaveForm", True)
        Dim known As DataTable = dsKnown.Tables("TAP_LeaveForm")
        Dim head() As String = lines(0).Split(","c)
        Dim c As New connExecute(adoConn)
        Dim count As Integer = 0
        For n As Integer = 1 To lines.Length - 1
            Dim f() As String = lines(n).Split(","c)
            If f(0).Trim = "" Then Continue For
            Dim dt As DataTable = da.GetDataTable("select PersonID from PNT_Person where PersonCode = @code and CompanyID = @c", "Person", _
                New SqlParameter() {New SqlParameter("@code", f(0).Trim), New SqlParameter("@c", LoginTime.ID_Company)})
            If dt.Rows.Count = 0 Then
                ListBox1.Items.Add(f(0).Trim & " : ไม่พบรหัสพนักงาน")
                Continue For
            End If
            Dim cols As String = "PersonID", vals As String = "@p"
            Dim ps As New List(Of SqlParameter)
            ps.Add(New SqlParameter("@p", dt.Rows(0)("PersonID")))
            For k As Integer = 1 To Math.Min(head.Length, f.Length) - 1
                Dim name As String = head(k).Trim
                If Not known.Columns.Contains(name) OrElse name.Equals("PersonID", StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim col As DataColumn = known.Columns(name)
                If col.AutoIncrement OrElse col.ReadOnly Then Continue For
                cols &= ", [" & col.ColumnName & "]"
                vals &= ", @v" & k
                ps.Add(New SqlParameter("@v" & k, Value(f(k).Trim, col.DataType)))
            Next
            Try
                Dim key() As SqlParameter = {New SqlParameter("@p", dt.Rows(0)("PersonID")), _
                    New SqlParameter("@l", Value(Field(head, f, "ID_Leave"), GetType(Integer))), New SqlParameter("@s", Value(Field(head, f, "Leave_DateS"), GetType(Date)))}
                If CInt(c.ExecuteScalar("select count(*) from TAP_LeaveForm where PersonID = @p and ID_Leave = @l and Leave_DateS = @s and StatusDel = 0", key)) > 0 Then Continue For
                c.ExecuteNonQuery("insert into TAP_LeaveForm (" & cols & ") values (" & vals & ")", ps.ToArray())
                count += 1
            Catch ex As Exception
                ListBox1.Items.Add(f(0).Trim & " : " & ex.Message)
            End Try
        Next
        ListBox1.Items.Add(TMsg.เสร็จเรียบร้อย & " " & count)
    End Sub

    Private Shared Function Field(ByVal head() As String, ByVal f() As String, ByVal name As String) As String
        For k As Integer = 0 To Math.Min(head.Length, f.Length) - 1
            If head(k).Trim.Equals(name, StringComparison.OrdinalIgnoreCase) Then Return f(k).Trim
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The text of a cell as the column's type: empty is NULL, dates as the export writes them.
    ''' </summary>
    Private Shared Function Value(ByVal s As String, ByVal t As Type) As Object
        If s = "" Then Return DBNull.Value
        If t Is GetType(Date) Then Return Date.ParseExact(s, New String() {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"}, CIEn, Globalization.DateTimeStyles.None)
        If t Is GetType(Boolean) Then Return s = "1" OrElse s.ToLower = "true"
        If t Is GetType(String) Then Return s
        Return Convert.ChangeType(s, t, CIEn)
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
