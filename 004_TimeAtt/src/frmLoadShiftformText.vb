Imports System.Data.SqlClient

''' <summary>
''' Reads a month's shift table from a text (CSV) file into TAM_Work: line 1 the year (yyyy), line 2
''' the month (mm), then one line per employee: the code and the shift of each day in order. A shift
''' written with a leading * is that day's shift on a holiday (CKH). Each employee's month is
''' replaced; codes that match no employee are listed.
''' </summary>
Public Class frmLoadShiftformText
    ''' <summary>
    ''' Set to 1 by the process type 257 menu; the sources show no different handling for it.
    ''' </summary>
    Public Case_ As Integer
    Dim da As New Mydata(adoConn, "", "")

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ListBox1.Items.Clear()
        Dim lines() As String = IO.File.ReadAllLines(OpenFileDialog1.FileName, System.Text.Encoding.Default)
        If lines.Length < 3 Then Exit Sub
        Dim year As Integer = CInt(Val(lines(0).Split(","c)(0)))
        Dim month As Integer = CInt(Val(lines(1).Split(","c)(0)))
        If year < 1900 Or month < 1 Or month > 12 Then
            ListBox1.Items.Add("ปี/เดือน ไม่ถูกต้อง")
            Exit Sub
        End If
        Dim days As Integer = Date.DaysInMonth(year, month)
        Dim c As New connExecute(adoConn)
        Dim count As Integer = 0
        For n As Integer = 2 To lines.Length - 1
            Dim f() As String = lines(n).Split(","c)
            Dim code As String = f(0).Trim
            If code = "" Then Continue For
            Dim dt As DataTable = da.GetDataTable("select PersonID from PNT_Person where PersonCode = @code and CompanyID = @c", "Person", _
                New SqlParameter() {New SqlParameter("@code", code), New SqlParameter("@c", LoginTime.ID_Company)})
            If dt.Rows.Count = 0 Then
                ListBox1.Items.Add(code & " : ไม่พบรหัสพนักงาน")
                Continue For
            End If
            Dim ps As New List(Of SqlParameter)
            ps.Add(New SqlParameter("@y", year))
            ps.Add(New SqlParameter("@m", month))
            ps.Add(New SqlParameter("@p", dt.Rows(0)("PersonID")))
            Dim cols As String = "", vals As String = ""
            For d As Integer = 1 To days
                Dim s As String = If(d < f.Length, f(d).Trim, "")
                Dim holiday As Boolean = s.StartsWith("*")
                cols &= ", DS" & d & ", CKH" & d
                vals &= ", @ds" & d & ", @ckh" & d
                ps.Add(New SqlParameter("@ds" & d, s.TrimStart("*"c)))
                ps.Add(New SqlParameter("@ckh" & d, holiday))
            Next
            Try
                c.ExecuteNonQuery("delete from TAM_Work where Work_Year = @y and work_Month = @m and PersonID = @p", _
                    New SqlParameter() {New SqlParameter("@y", year), New SqlParameter("@m", month), New SqlParameter("@p", dt.Rows(0)("PersonID"))})
                c.ExecuteNonQuery("insert into TAM_Work (Work_Year, work_Month, PersonID" & cols & ") values (@y, @m, @p" & vals & ")", ps.ToArray())
                count += 1
            Catch ex As Exception
                ListBox1.Items.Add(code & " : " & ex.Message)
            End Try
        Next
        ListBox1.Items.Add(TMsg.เสร็จเรียบร้อย & " " & count)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
