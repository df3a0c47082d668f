Imports System.Data.SqlClient

''' <summary>
''' The computers connected to a database now: host, program, login and since when, from the
''' server's list of sessions, with their number.
''' </summary>
Public Class frmCkComputerConnecDataBase
    Dim da As New Mydata(adoConn, "", "")
    Dim DBName As String = ""

    Public Sub CkCount(ByVal DataBaseName As String)
        DBName = DataBaseName
        Try
            Dim dt As DataTable = da.GetDataTable("select hostname, program_name, loginame, login_time from master.dbo.sysprocesses " & _
                " where dbid = db_id(@db) and rtrim(hostname) <> '' order by hostname", "Computer", New SqlParameter() {New SqlParameter("@db", DataBaseName)})
            gexComputer.DataSource = dt
            gexComputer.RetrieveStructure()
            Dim hosts As New List(Of String)
            For Each r As DataRow In dt.Rows
                If Not hosts.Contains((r("hostname") & "").Trim) Then hosts.Add((r("hostname") & "").Trim)
            Next
            lblCount.Text = DataBaseName & " : " & hosts.Count
        Catch ex As Exception
            lblCount.Text = ex.Message
        End Try
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        CkCount(DBName)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
