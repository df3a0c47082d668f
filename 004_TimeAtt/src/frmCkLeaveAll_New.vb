Imports System.Data.SqlClient

''' <summary>
''' The leave each employee has taken in a year, by leave type: the processed days' leave with and
''' without deduction (TAM_TimeDay LeaveI n + LeaveD n) for every leave slot the company names, of
''' one employee or everyone in the user's range.
''' </summary>
Public Class frmCkLeaveAll_New
    Dim da As New Mydata(adoConn, "", "")

    Private Sub frmCkLeaveAll_New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        numYear.Value = Now.Year
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Dim sums As String = ""
        Dim caps As New Dictionary(Of String, String)
        For n As Integer = 1 To 21
            Dim name As String = Trim(LoginTime.Leave(n) & "")
            If name = "" Or name = "-" Then Continue For
            sums &= ", sum(isnull(TAM_TimeDay.LeaveI" & n & ", 0) + isnull(TAM_TimeDay.LeaveD" & n & ", 0)) as Leave" & n
            caps.Add("Leave" & n, name)
        Next
        Dim sql As String = "select PNT_Person.PersonCode, min(PNT_Person.FnameT + ' ' + PNT_Person.LnameT) as Name" & sums & _
            " from TAM_TimeDay inner join PNT_Person on TAM_TimeDay.PersonID = PNT_Person.PersonID " & LoginTime.L_Wh & _
            " and year(TAM_TimeDay.WorkDay) = @y "
        Dim ps As New List(Of SqlParameter)
        ps.Add(New SqlParameter("@y", CInt(numYear.Value)))
        If txtPersonCode.Text.Trim <> "" Then
            sql &= " and PNT_Person.PersonCode = @code "
            ps.Add(New SqlParameter("@code", txtPersonCode.Text.Trim))
        End If
        gexLeave.DataSource = da.GetDataTable(sql & " group by PNT_Person.PersonCode order by PNT_Person.PersonCode", "Leave", ps.ToArray())
        gexLeave.RetrieveStructure()
        gexLeave.RootTable.Columns("PersonCode").Caption = "รหัสพนักงาน"
        gexLeave.RootTable.Columns("Name").Caption = "ชื่อ-สกุล"
        For Each c As KeyValuePair(Of String, String) In caps
            gexLeave.RootTable.Columns(c.Key).Caption = c.Value
        Next
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim f As New frmPrintGrex
        f.HStr_ = Me.Text & "  " & numYear.Value
        f.Ojb = gexLeave
        f.ShowDialog()
    End Sub
End Class
