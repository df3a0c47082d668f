' Imports spare-card records from a comma-separated text file chosen by the user into
' TAP_SpareCard, one line at a time. Each line's person code is looked up in PNT_Person for its
' PersonID, its two hyphenated dates are parsed, and a row is inserted only when no identical row
' already exists. Lines that fail the lookup, fail to parse or are duplicates are written to an
' error log, which is opened in Notepad afterwards if it is not empty.
Imports System.IO
Imports System.Text

Public Class frmImportSpareCard

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim mydt As New DataSet()
        Dim rdPerson As New Mydata(adoConn, "", "")
        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim objfile As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim ReadTxt As New StreamReader(objfile, Encoding.Default)
            Dim objErrInsert As FileStream = Nothing
            Try
                ' FileMode.Create truncates the log, so it holds only this run's failures; if it
                ' cannot be created, the input reader is closed and the exception is rethrown.
                objErrInsert = New FileStream(Application.StartupPath & "\TmpFileTime\importSpError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Catch
                ReadTxt.Close()
                Throw
            End Try
            Dim WriteErrTxt As New StreamWriter(objErrInsert)
            ' Fields per line: 0 person code, 1 card ID, 2 start date, 3 end date, 4 memo.
            Do While ReadTxt.Peek() > -1
                Dim ReadLine As String = ""
                ReadLine = ReadTxt.ReadLine()
                Dim ary_ReadLine() As String = Split(ReadLine, ",")
                Dim pfDateS As Date
                Dim pfDateE As Date
                Dim TmpStr() As String
                Dim ID As Integer
                Try
                    ' Discards rows left from the previous line's lookup so Rows(0) belongs to
                    ' this line; on the first pass the table does not exist yet and the exception
                    ' is ignored.
                    mydt.Tables("ID").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try
                Try
                    ' Single quotes are doubled so a code containing an apostrophe stays inside
                    ' the SQL literal; only persons with ResignStatus=1 and ChkDeletePerson=1
                    ' match.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & Replace(ary_ReadLine(0).Trim, "'", "''") & "'  and   ResignStatus=1  and ChkDeletePerson=1 "
                    rdPerson.GetDataset(mydt, sqlStr, "ID", False)
                    If mydt.Tables("ID").Rows.Count > 0 Then
                        ID = CInt(mydt.Tables("ID").Rows(0)("PersoniD"))
                    Else
                        WriteErrTxt.WriteLine("ไม่พบรหัสพนักงาน= " & ReadLine)
                        ' Jumps to the end of the loop body, skipping the insert and moving on to
                        ' the next line.
                        GoTo ERR_Line
                    End If
                Catch ex As Exception
                    WriteErrTxt.WriteLine("Error = " & ReadLine)
                    GoTo ERR_Line
                End Try
                Try
                    TmpStr = Split(ary_ReadLine(2), "-")
                    ' Each date field is read as year-month-day, so a value like 2023-5-7 builds a
                    ' date with year 2023, month 5 and day 7; a line with fewer than five fields,
                    ' or a bad date, throws here or at the memo and is logged below.
                    pfDateS = New Date(CInt(TmpStr(0)), CInt(TmpStr(1)), CInt(TmpStr(2)))
                    TmpStr = Split(ary_ReadLine(3), "-")
                    pfDateE = New Date(CInt(TmpStr(0)), CInt(TmpStr(1)), CInt(TmpStr(2)))
                    sqlStr = "SELECT * FROM  TAP_SpareCard Where PersonID= " & ID _
                    & "  and PersonCardID='" & Replace(ary_ReadLine(1).Trim, "'", "''") & "'  and Spare_DateS='" _
                    & ConvertDate(pfDateS) & "' and  Spare_DateE='" & ConvertDate(pfDateE) & "' "
                    If mydt.Tables.Contains("ckleave") Then mydt.Tables("ckleave").Clear()
                    rdPerson.GetDataset(mydt, sqlStr, "ckleave", False)
                    ' A row with the same person, card and both dates counts as a duplicate and is
                    ' logged instead of inserted.
                    If mydt.Tables("ckleave").Rows.Count <= 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO TAP_SpareCard(PersonID, PersonCardID, Spare_Memo, Spare_DateS, Spare_DateE,StatusDel,UserChange) VALUES(?,?,?,?,?,0,?)"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", ID)
                        cExecute.sqlParameter_Value("@p2", "NV", ary_ReadLine(1).Trim)
                        cExecute.sqlParameter_Value("@p3", "NV", ary_ReadLine(4) & "")
                        cExecute.sqlParameter_Value("@p4", "D", pfDateS)
                        cExecute.sqlParameter_Value("@p5", "D", pfDateE)
                        cExecute.sqlParameter_Value("@p6", "NV", LoginTime.L_User & "," & Now())

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        ' Each record commits on its own, so rows inserted for earlier lines stay
                        ' even if a later line fails.
                        cExecute.Commit()
                    Else
                        WriteErrTxt.WriteLine("มีข้อมูลแล้ว= " & ReadLine)
                    End If
                Catch ex As Exception
                    WriteErrTxt.WriteLine("Error = " & ReadLine)
                End Try
ERR_Line:
            Loop
            WriteErrTxt.Close()
            objErrInsert.Close()
            ReadTxt.Close()
            objfile.Close()
            MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim chk_errTxtInsert As New FileInfo(Application.StartupPath & "\TmpFileTime\importSpError.txt")
            ' The log is closed above, so its length reflects every logged line; a non-zero length
            ' means at least one line was rejected.
            If chk_errTxtInsert.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importSpError.txt")
            End If
        End If
    End Sub
End Class
