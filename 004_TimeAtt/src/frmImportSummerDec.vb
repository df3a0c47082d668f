' Imports a comma-separated text file of per-employee day, hour and minute values into
' TAP_DataTime, all inside one database transaction. Each line's first field is looked up as a
' person code in the logged-in company, and its third field is split into three numbers that are
' written as negatives to Move_Annal_D/H/M. Lines that cannot be matched or have too few fields
' are copied to importError.txt, which is opened in Notepad at the end if it has any content.
Imports System.IO

Public Class frmImportSummerDec

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ds As New DataSet
        Dim Mydata As New Mydata(adoConn, "", "")
        Dim PersonID As Integer
        Dim i As Integer
        Dim amMinute As Double
        Dim T1(40) As Integer

        Dim T5(6) As Integer

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Old_DaTA = ""
            New_DaTA = "" & OpenFileDialog1.FileName
            UpdateLogfile("Import Summer", Old_DaTA, New_DaTA, "")
            Dim aFile As New FileStream(OpenFileDialog1.FileName, FileMode.Open, IO.FileAccess.Read)
            Dim sr As New StreamReader(aFile, System.Text.Encoding.Default)
            ''*-------------------------*สำหรับเรียกไฟล์------------------------------*''
            Dim bFile As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)

            ' FileMode.Create empties the error file, so it lists only this import's unmatched
            ' or incomplete lines.
            Dim sw As New StreamWriter(bFile)
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            Try
            While sr.Peek <> -1

                Dim strLine As String = sr.ReadLine
                Dim strSplit() As String = Split(strLine, ",")
                '*-================*เช็คสิทธิการเข้าถึงข้อมูล*================*''

                Try
                    ' Empties the "ID" table so Rows(0) comes from this line's lookup only; on the
                    ' first line the table does not exist yet and the resulting exception is
                    ' ignored.
                    ds.Tables("ID").Clear()
                    FileSystem.Reset()
                Catch ex As Exception
                End Try

                Try

                    ' Single quotes in the code are doubled so they cannot end the SQL string
                    ' early.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & strSplit(0).Trim().Replace("'", "''") & "' and ResignStatus=1  and  PNT_Person.CompanyID = " & LoginTime.ID_Company
                    Mydata.GetDataset(ds, sqlStr, "ID", False)

                    If ds.Tables("ID").Rows.Count > 0 Then
                        PersonID = ds.Tables("ID").Rows(0).Item("PersoniD")
                    Else
                        sw.WriteLine(strLine)
                        Application.DoEvents()
                        Continue While
                    End If
                Catch ex As Exception
                    ' A failed lookup only shows a message; the line is skipped and not written to
                    ' the error file.
                    MsgBox(strSplit(0).Trim() & "      หารหัสพนักงานนี้ไม่เจอ ในบริษัทนี้ ")
                    Continue While
                End Try


                ' This check runs after the lookup, so a short line reaches the error file either
                ' here or at the unmatched-code branch.
                If strSplit.Length < 3 Then
                    sw.WriteLine(strLine)
                    Continue While
                End If
                ' The leading minus is dropped because the SQL below always adds one; "-2:3:30"
                ' and "2:3:30" both store -2, -3 and -30.
                If strSplit(2).StartsWith("-") Then

                    strSplit(2) = strSplit(2).Substring(1, strSplit(2).Length - 1)

                End If

                Try
                    Dim ss() As String = Nothing
                    ' Accepts ":" or "-" as separators, e.g. "1:4:30" gives 1, 4 and 30; with
                    ' fewer than three parts the catch sets all three to 0.
                    strSplit(2) = strSplit(2).Replace(":", "-")
                    ss = Split(strSplit(2), "-")

                    T1(1) = Val(ss(0) & "")
                    T1(2) = Val(ss(1) & "")
                    T1(3) = Val(ss(2) & "")


                Catch ex As Exception

                    T1(1) = 0
                    T1(2) = 0
                    T1(3) = 0

                End Try
                cmdsqlStr = " "
                cmdsqlStr = " Move_Annal_D=-" & Val(T1(1)) & " , Move_Annal_H=-" & Val(T1(2)) & ", Move_Annal_M=-" & Val(T1(3)) & " "

                ' Updates every row for this PersonID and inserts nothing when no row exists.
                cmdsqlStr = " Update   TAP_DataTime  set  " & cmdsqlStr & "    Where PersonID= " & PersonID

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()


                Application.DoEvents()
            End While

            ' Commits only after the whole file; an exception rolls back every update and exits
            ' before the error file is shown.
            cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MsgBox(ex.Message)
                Exit Sub
            Finally
                ' Closing the writer here flushes the error file before its length is checked
                ' below.
                sw.Close()
                bFile.Close()
                sr.Close()
                aFile.Close()
            End Try
        Else
            Exit Sub
        End If
        Dim strLog As New FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
        If strLog.Exists AndAlso strLog.Length > 0 Then
            Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
        End If

        MsgBox(" โอนข้อมูลเสร็จเรียบร้อย  ")
    End Sub
End Class
