' Picks file paths for backup and restore, restores the connected database, and shrinks it.
' Restore is handed to hrbackup.exe, which gets the connection string and a RESTORE statement, and
' then this whole application exits. Shrink runs three statements in a fixed order over one
' connExecute.
Imports System.IO

Public Class frmDBBackupRestore
    ' The connected database, quoted as in Button1_Click, and its connection string, for the restore.
    Dim strDbName As String = "[" & Replace(TDBName, "]", "]]") & "]"
    Dim strCon As String = sqlcon
    ''' <summary>
    ''' When Lang is "E", Button2's caption becomes English; any other value keeps the designer
    ''' caption.
    ''' </summary>
    Sub TorE()
        If (Lang = "E") Then
            Button2.Text = "Close"
        End If
    End Sub

    Private Sub frmDBBackupRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TorE()
    End Sub
    Private Sub btnSaveFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveFilePath.Click
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.Filter = "bak|*.bak"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' An existing file is refused with a warning, and txtBackupPath keeps its previous
            ' value.
            If File.Exists(SaveFileDialog1.FileName) Then
                MessageBox.Show("ห้ามทับไฟล์เดิม", "คำเตือน", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                txtBackupPath.Text = SaveFileDialog1.FileName
            End If
        End If
    End Sub

    Private Sub btnRestoreFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreFilePath.Click
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.Filter = "bak|*.bak"
        OpenFileDialog1.Multiselect = False
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtRestorePath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        ' An empty or blank path stops here, before any process is started.
        If txtRestorePath.Text.Trim = "" Then
            MessageBox.Show("กรุณาใส่ที่เก็บ File", "คำเตือน", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim strSQL As String = "RESTORE DATABASE {0} FROM DISK = '{1}'"
        ' Single quotes in the path are doubled so it stays one SQL string literal, e.g.
        ' C:\a'b.bak becomes 'C:\a''b.bak'.
        strSQL = String.Format(strSQL, strDbName, Replace(txtRestorePath.Text.Trim, "'", "''"))
        Dim objStartInfo As ProcessStartInfo

        objStartInfo = New ProcessStartInfo(Application.StartupPath & "\hrbackup.exe")
        ' Both parts travel as a single argument, with "?" between the connection string and the
        ' statement.
        objStartInfo.Arguments = strCon + "?" + strSQL
        System.Diagnostics.Process.Start(objStartInfo)
        ' The application ends right after launching, without waiting for the restore to finish.
        System.Environment.Exit(0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show("คุณต้องการที่จะทำการกระชับฐานข้อมูลใช่หรือไม่", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
            Exit Sub
        End If
        ' Each "]" is doubled inside the brackets, e.g. a]b becomes [a]]b].
        Dim strQuotedDbName As String = "[" & Replace(TDBName, "]", "]]") & "]"
        Dim s(3) As String
        s(0) = String.Format("backup log {0} with no_log", strQuotedDbName)
        s(1) = String.Format("backup log {0} with truncate_only", strQuotedDbName)
        s(2) = String.Format("dbcc shrinkdatabase ({0},1)", strQuotedDbName)
        ' The statements run in order: log backup with no_log, then truncate_only, then a shrink
        ' to 1 percent free space. A failure skips the remaining statements and goes to Catch.
        Try
            cExecute = New connExecute("")
            cmdsqlStr = s(0)
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            cmdsqlStr = s(1)
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            cmdsqlStr = s(2)
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            cExecute.Close()
            MessageBox.Show("กระชับฐานข้อมูลเรียบร้อยแล้ว ", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The connection is closed on failure too, and the error text is shown to the user.
            If cExecute IsNot Nothing Then cExecute.Close()
            MessageBox.Show("ไม่สามารถ กระชับฐานข้อมูลได้ เนื่องจาก " & ex.Message, "คำเตือน", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
