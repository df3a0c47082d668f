Imports System.Data.SqlClient

''' <summary>
''' Transfers a year's accumulated leave figures (TAP_LeaveHistory) from a text (CSV) file: the
''' first line names the columns, PersonCode first and then TAP_LeaveHistory's own (C_Late,
''' LeaveI1, LeaveD1 ...); each further line is one employee. The employee's row of that year is
''' replaced. Delete removes the whole year.
''' </summary>
Public Class frmImportLeaveHistory
    Dim da As New Mydata(adoConn, "", "")

    Private Function Year_() As Integer
        Dim y As Integer = CInt(Val(txtYear.Text))
        If y < 1900 Or y > 2600 Then
            MessageBox.Show(Label2.Text, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return 0
        End If
        Return y
    End Function

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim y As Integer = Year_()
        If y = 0 OrElse OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ListBox1.Items.Clear()
        Dim lines() As String = IO.File.ReadAllLines(OpenFileDialog1.FileName, System.Text.Encoding.Default)
        If lines.Length < 2 Then Exit Sub
        ' Only names that are columns of TAP_LeaveHistory are taken from the header.
        Dim known As DataTable = da.GetDataTable("select top 0 * from TAP_LeaveHistory", "TAP_LeaveHistory")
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
            Dim cols As String = "PersonID, Year_", vals As String = "@p, @y"
            Dim ps As New List(Of SqlParameter)
            ps.Add(New SqlParameter("@p", dt.Rows(0)("PersonID")))
            ps.Add(New SqlParameter("@y", y.ToString()))
            For k As Integer = 1 To Math.Min(head.Length, f.Length) - 1
                Dim col As String = head(k).Trim
                If Not known.Columns.Contains(col) OrElse col.Equals("PersonID", StringComparison.OrdinalIgnoreCase) OrElse col.Equals("Year_", StringComparison.OrdinalIgnoreCase) Then Continue For
                cols &= ", [" & known.Columns(col).ColumnName & "]"
                vals &= ", @v" & k
                ps.Add(New SqlParameter("@v" & k, Val(f(k))))
            Next
            Try
                c.ExecuteNonQuery("delete from TAP_LeaveHistory where PersonID = @p and Year_ = @y", _
                    New SqlParameter() {New SqlParameter("@p", dt.Rows(0)("PersonID")), New SqlParameter("@y", y.ToString())})
                c.ExecuteNonQuery("insert into TAP_LeaveHistory (" & cols & ") values (" & vals & ")", ps.ToArray())
                count += 1
            Catch ex As Exception
                ListBox1.Items.Add(f(0).Trim & " : " & ex.Message)
            End Try
        Next
        ListBox1.Items.Add("โอนข้อมูลเสร็จเรียบร้อย " & count)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim y As Integer = Year_()
        If y = 0 Then Exit Sub
        If MessageBox.Show("ต้องการลบข้อมูลหรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim n As Integer = New connExecute(adoConn).ExecuteNonQuery("delete from TAP_LeaveHistory where Year_ = @y and PersonID in (select PersonID from PNT_Person where CompanyID = @c)", _
            New SqlParameter() {New SqlParameter("@y", y.ToString()), New SqlParameter("@c", LoginTime.ID_Company)})
        ListBox1.Items.Add(Label5.Text & " " & y & " : " & n)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
