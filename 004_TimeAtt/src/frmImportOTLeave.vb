' Imports a comma-separated text file of per-person values into the time-attendance data and
' records a result for each line. The button handler reads each line and looks up the person's ID
' by code, restricted to rows with ResignStatus=1 and ChkDeletePerson=1. It then writes the line's
' two values into TAP_DataTime in a transaction of its own. Lines that fail are logged and
' skipped, and the load handler only sets captions.
Imports System.Data.OleDb
Imports System.io

Public Class frmImportOTLeave
   
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DaTA As New DataSet
        Dim Mydata As New Mydata(ModulClass.adoConn, "", "")

        ' Holds one split line: index 0 is the person code, 1 goes to Year_OTSum and 2 to
        ' OTSum_Year; a line with fewer fields throws inside the Try blocks and is logged as
        ' Error.
        Dim XYZ As String()

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Directory.CreateDirectory(Application.StartupPath & "\TmpFileTime")
            Dim File1 As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim FileImportReader As New StreamReader(File1, System.Text.Encoding.Default)

            ' FileMode.Create truncates the log on every run, and FileShare.Read lets it be read
            ' while still open.
            Dim File2 As New FileStream(Application.StartupPath & "\TmpFileTime\importSpError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim FileReportLogError As New StreamWriter(File2)

            Dim Val_ERR As String
            Dim ID_PIT As Integer
            Old_DaTA = ""
            New_DaTA = "โอนโอทีสะสมเข้าระบบ"
            ' One audit entry is written per import, before any line is processed.
            UpdateLogfile("Import LeaveOT", Old_DaTA, New_DaTA, "")

            Do While FileImportReader.Peek > -1
                Val_ERR = ""
                Val_ERR = FileImportReader.ReadLine
                XYZ = Split(Val_ERR, ",")


                Try
                    ' Clearing stops a previous line's ID from being reused; on the first line the
                    ' table does not exist yet and the exception is ignored.
                    DaTA.Tables("ID").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try
                Try

                    ' Quotes are doubled so the code stays inside the SQL literal; only the first
                    ' matching row is used.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & XYZ(0).Trim.Replace("'", "''") & "'  and   ResignStatus=1  and ChkDeletePerson=1 "
                    Mydata.GetDataset(DaTA, sqlStr, "ID", False)
                    If DaTA.Tables("ID").Rows.Count > 0 Then
                        ID_PIT = DaTA.Tables("ID").Rows(0)!PersoniD
                    Else
                        FileReportLogError.WriteLine("ไม่พบรหัสพนักงาน= " & Val_ERR)
                        ' Jumps to the end of the loop body, skipping the update.
                        GoTo AA
                    End If
                Catch ex As Exception
                    FileReportLogError.WriteLine("Error = " & Val_ERR)
                    GoTo AA
                End Try

                Try
                    cExecute = New connExecute("")
                    ' Each line commits separately, so earlier successful lines stay updated even
                    ' if later ones fail.
                    cExecute.BeginTransaction()
                   
                    cmdsqlStr = "update TAP_DataTime set Year_OTSum='" & XYZ(1).Trim.Replace("'", "''") & "' , OTSum_Year='" & XYZ(2).Trim.Replace("'", "''") & "'   Where PersonID=" & ID_PIT
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                    FileReportLogError.WriteLine("Pass = " & Val_ERR)

                Catch ex As Exception
                    FileReportLogError.WriteLine("Error = " & Val_ERR)
                End Try

AA:



            Loop

            FileReportLogError.Close()
            File2.Close()
            FileImportReader.Close()
            File1.Close()
            MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim fsInfo As New FileInfo(Application.StartupPath & "\TmpFileTime\importSpError.txt")
            ' Pass lines are logged too, so Notepad opens whenever at least one line was read.
            If fsInfo.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importSpError.txt")
            End If
        End If

    End Sub

    Private Sub frmImportOTLeave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        If LoginTime.Lang = "E" Then
            Me.Text = "Import Leave Accumulated"
            Label1.Text = "Person Code,Year,Hour:Minute"
        End If


        ' Runs after the language check, so process type 213 replaces the English title as well.
        If LoginTime.TypeProcess = 213 Then
            Me.Text = "Import " & LoginTime.Leave(21) & " เข้าระบบ "
        End If

    End Sub
End Class
