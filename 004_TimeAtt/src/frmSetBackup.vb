Imports System.Data.SqlClient
Public Class frmSetBackup
    ''' <summary>
    ''' Used only by the load handler, which opens and closes it to check that the server can be
    ''' reached.
    ''' </summary>
    Dim connection As New SqlClient.SqlConnection(sqlcon)
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        ' A blank or whitespace-only path stops here, before any statement is built or run.
        If txtBackupPath.Text.Trim = "" Then
            MessageBox.Show("กรุณาใส่ที่เก็บ File", "คำเตือน", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim SaveFile As String
        ' Index 3 is a template whose placeholders are filled once the path is read; the first
        ' three statements are complete already.
        Dim SqlScript() As String = {String.Format("backup log {0} with no_log", TDBName), _
                                     String.Format("backup log {0} with truncate_only", TDBName), _
                                     String.Format("dbcc shrinkdatabase ({0},1)", TDBName), _
                                     "BACKUP DATABASE {0} TO DISK = '{1}'"}
        SaveFile = txtBackupPath.Text.Trim
        ' Doubling single quotes keeps the path inside the quoted literal, so C:\a'b.bak is sent
        ' as 'C:\a''b.bak'.
        SqlScript(3) = String.Format(SqlScript(3), TDBName, SaveFile.Replace("'", "''"))
        Try
            ' Runs the statements in array order. The two log statements may be rejected by the
            ' server and are then passed over; any other statement that throws skips the rest and
            ' no backup is written. The upper bound 3 must match the array length.
            For i As Integer = 0 To 3
                cExecute = New connExecute("")
                cExecute.sqlStr = SqlScript(i)
                cExecute.cmdConnection()
                Try
                    cExecute.ExecuteNonQuery()
                Catch When i < 2
                End Try
            Next
            ' Reached when the loop finishes without an escaping exception, even if both log
            ' statements were passed over.
            MessageBox.Show("Backup ข้อมูลเรียบร้อยแล้ว ", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Closes the object from the failing step before the error is reported.
            If cExecute IsNot Nothing Then cExecute.Close()
            MessageBox.Show("ไม่สามารถ Backup ข้อมูลได้ เนื่องจาก " & ex.Message, "คำเตือน", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub frmSetBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A failure here shows the backup error text at load, but the exception is caught and
            ' the form still opens.
            connection.Open()
            connection.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถ Backup ข้อมูลได้ เนื่องจาก " & ex.Message, "คำเตือน", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    
End Class
