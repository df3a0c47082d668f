Imports System.Data.SqlClient

''' <summary>
''' Writes the leave forms (TAP_LeaveForm, not deleted) starting within the dates chosen to a CSV
''' file: a header line with PersonCode and the form's columns, then one line per form, in UTF-8.
''' The leave transfer screen (frmImportLeaveLotus) reads the same layout.
''' </summary>
Public Class frmExportV
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmExportV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbStart.Value = New Date(Now.Year, Now.Month, 1)
        ccbEnd.Value = Now.Date
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim dt As DataTable = da.GetDataTable("select PNT_Person.PersonCode, TAP_LeaveForm.* from TAP_LeaveForm inner join PNT_Person on TAP_LeaveForm.PersonID = PNT_Person.PersonID " & _
            " where PNT_Person.CompanyID = @c and TAP_LeaveForm.StatusDel = 0 and TAP_LeaveForm.Leave_DateS >= @s and TAP_LeaveForm.Leave_DateS < @e " & _
            " order by PNT_Person.PersonCode, TAP_LeaveForm.Leave_DateS", "Leave", _
            New SqlParameter() {New SqlParameter("@c", LoginTime.ID_Company), New SqlParameter("@s", ccbStart.Value.Date), New SqlParameter("@e", ccbEnd.Value.Date.AddDays(1))})
        Using w As New IO.StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.UTF8)
            Dim cells As New List(Of String)
            For Each c As DataColumn In dt.Columns
                cells.Add(c.ColumnName)
            Next
            w.WriteLine(String.Join(",", cells))
            For Each r As DataRow In dt.Rows
                cells.Clear()
                For Each c As DataColumn In dt.Columns
                    cells.Add(Cell(r(c)))
                Next
                w.WriteLine(String.Join(",", cells))
            Next
        End Using
        ListBox1.Items.Add(SaveFileDialog1.FileName & " : " & dt.Rows.Count)
    End Sub

    ''' <summary>
    ''' Dates are written as yyyy-MM-dd HH:mm:ss; commas and line breaks in text become spaces.
    ''' </summary>
    Friend Shared Function Cell(ByVal v As Object) As String
        If IsDBNull(v) OrElse v Is Nothing Then Return ""
        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CIEn)
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        Return Convert.ToString(v, CIEn).Replace(",", " ").Replace(vbCr, " ").Replace(vbLf, " ")
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
