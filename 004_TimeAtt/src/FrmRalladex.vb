' Two button handlers each read a text file the user picks, line by line, and write to
' importError.txt in the TmpFileTime folder under the startup path. A transaction is opened on
' cExecute before the loop and committed after it. Afterwards Notepad opens that file if it is
' non-empty, and a completion message is shown. cbbDelete looks up each line's first comma field
' as a PersonCode, turns the second field into day, hour and minute counts, and updates
' TAP_dataTime for that person. Button1 runs no database commands and only rewrites fixed
' space-separated tokens into a code, date and time line.
Imports System.IO

Public Class FrmRalladex
    Private Sub cbbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbDelete.Click
        Dim strScanFile As String
        Dim sFileNamePRN, sLine As String
        Dim sFileNameSource As String
        Dim j, intCountLine As Integer
        Dim strLeaveCode As String
        Dim strStartDate, strDateTimeStart, strDateTimeEnd As String
        Dim tmpfrm As String
        Dim dsImport As New DataSet
        Dim DbClass As New Mydata(adoConn, "", "")
        Dim fs As FileStream
        Dim sr As StreamReader
        Dim fw As FileStream
        Dim writer As StreamWriter
        Dim strRemark As String
        Dim PersoniD, i, intHours As Integer
        Dim dblConvServenandEighty(40) As Double
        Dim intDayHourMin(6) As Integer
        Dim sDate As String

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            fs = New FileStream(OpenFileDialog1.FileName, _
                          FileMode.Open, _
                          FileAccess.Read)
            sr = New StreamReader(fs)

            Try
                ' FileMode.Create truncates any earlier error file. If it cannot be created, the
                ' input streams are closed before the exception is rethrown, so the chosen file is
                ' not left open.
                fw = New FileStream(Application.StartupPath & "\TmpFileTime\" & "importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Catch
                sr.Close()
                fs.Close()
                Throw
            End Try
            writer = New StreamWriter(fw)

            cExecute = New connExecute("")
            ' Every update in the loop uses this one transaction, and Commit is reached only after
            ' the whole file has been read.
            cExecute.BeginTransaction()

            Do While sr.Peek > -1
                sLine = sr.ReadLine()
                Dim str() As String = Split(sLine, ",")
                Try
                    ' Clearing the table stops the previous line's row from being taken for this
                    ' line. On the first line the table does not exist yet, and that exception is
                    ' swallowed.
                    dsImport.Tables("ID").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try

                Try
                    ' Single quotes in the code are doubled so the value stays inside the SQL
                    ' literal.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & Replace(str(0).Trim, "'", "''") & "'"
                    DbClass.GetDataset(dsImport, sqlStr, "ID", False)
                    If dsImport.Tables("ID").Rows.Count > 0 Then

                        ' If a code matches several rows, only the first row's PersoniD is used.
                        PersoniD = dsImport.Tables("ID").Rows(0)("PersoniD")
                    Else
                        writer.WriteLine(sLine)
                        ' Jumping to seterror skips the update, and the loop goes on with the next
                        ' line.
                        GoTo seterror
                    End If

                Catch ex As Exception
                    ' A failed lookup shows a message box and skips the line without writing it to
                    ' the error file.
                    MsgBox(str(0).Trim & "      หารหัสพนักงานนี้ไม่เจอ  ")
                    GoTo seterror
                End Try


                ' A line without a comma has no second field and is copied to the error file.
                If str.Length < 2 Then
                    writer.WriteLine(sLine)
                    GoTo seterror
                End If
                ' Example on an 8-hour day: 12.5 becomes 1250, then 12 days and 50 hundredths;
                ' 50/100*480 = 240 minutes, which is 4 h 0 m.
                dblConvServenandEighty(1) = (Val(str(1))) * 100
                ' Val returns 0 for a non-numeric field, so such a line still runs the update,
                ' with 0 days, 0 hours and 0 minutes.
                dblConvServenandEighty(2) = dblConvServenandEighty(1) \ 100
                dblConvServenandEighty(1) = dblConvServenandEighty(1) Mod 100
                ' Int drops fractional minutes; for 0.33, 33/100*480 = 158.4 becomes 158, which is
                ' 2 h 38 m.
                dblConvServenandEighty(1) = Int(dblConvServenandEighty(1) / 100 * (8 * 60))
                dblConvServenandEighty(3) = dblConvServenandEighty(1) \ 60
                dblConvServenandEighty(4) = dblConvServenandEighty(1) Mod 60

                ' The three ? placeholders are filled in order by @p1 to @p3 below.
                cmdsqlStr = " update TAP_dataTime set  Move_Annal_D = ?,Move_Annal_H = ? ,Move_Annal_M=? Where PersoniD = " & PersoniD
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@p1", "I", dblConvServenandEighty(2))
                cExecute.sqlParameter_Value("@p2", "I", dblConvServenandEighty(3))
                cExecute.sqlParameter_Value("@p3", "I", dblConvServenandEighty(4))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()


seterror:
            Loop
            cExecute.Commit()
            writer.Close()
            fw.Close()
            sr.Close()
            fs.Close()

            ' This runs only after an import, so the error file shown lists lines from this run.
            Dim ff As New FileInfo(Application.StartupPath & "\TmpFileTime\" & "importError.txt")
            If ff.Exists AndAlso ff.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\" & "importError.txt")
            End If
            MsgBox(TMsg.โอนข้อมูลเสร็จเรียบร้อย)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strScanFile As String
        Dim sFileNamePRN, sLine As String
        Dim sFileNameSource As String
        Dim j, intCountLine As Integer
        Dim strLeaveCode As String
        Dim strStartDate, strDateTimeStart, strDateTimeEnd As String
        Dim tmpfrm As String
        Dim dsImport As New DataSet
        Dim DbClass As New Mydata(adoConn, "", "")
        Dim fs As FileStream
        Dim sr As StreamReader

        Dim fw As FileStream
        Dim writer As StreamWriter
        Dim strRemark As String
        Dim PersoniD, i, intHours As Integer
        Dim dblConvServenandEighty(40) As Double
        Dim intDayHourMin(6) As Integer
        Dim sDate As String

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            fs = New FileStream(OpenFileDialog1.FileName, _
                          FileMode.Open, _
                          FileAccess.Read)
            sr = New StreamReader(fs)

            fw = New FileStream(Application.StartupPath & "\TmpFileTime\" & "importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            writer = New StreamWriter(fw)

            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            Dim S1 As String
            Dim sSplit(), sDateSplit(), sTimeSplit() As String
            Do While sr.Peek > -1
                sLine = sr.ReadLine()
                ' Splitting on single spaces keeps the empty tokens between repeated spaces, so
                ' indexes 21, 47 and 48 depend on the exact column layout; a line with fewer than
                ' 49 tokens throws.
                S1 = sLine.Split(" ")(47)
                sDateSplit = S1.Split("/")

                S1 = sLine.Split(" ")(48)
                sTimeSplit = S1.Split(":")
                ' Date parts are reordered from 0/1/2 to 2-1-0 and time parts are padded, so a day
                ' of "5" becomes "05" and "8:5" becomes "08:05".
                writer.WriteLine(sLine.Split(" ")(21) & " " & sDateSplit(2) & "-" & Format(Val(sDateSplit(1)), "00") & "-" & Format(Val(sDateSplit(0)), "00") & " " & Format(Val(sTimeSplit(0)), "00") & ":" & Format(Val(sTimeSplit(1)), "00") & "                                              ")
            Loop
            cExecute.Commit()
            writer.Close()
            fw.Close()
            sr.Close()
            fs.Close()
        End If

        ' This check sits outside the dialog If, so after Cancel it can still open an error file
        ' left by an earlier run.
        Dim ff As New FileInfo(Application.StartupPath & "\TmpFileTime\" & "importError.txt")
        If ff.Exists AndAlso ff.Length > 0 Then
            System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\" & "importError.txt")
        End If
        MsgBox(TMsg.โอนข้อมูลเสร็จเรียบร้อย)
    End Sub
End Class
