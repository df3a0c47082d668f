' Imports leave records from a comma-separated text file into TAP_LeaveForm, one record per line,
' and writes every rejected line with a reason to an error file. The form's load handler caches
' the TAM_Leave table into ds_Table, and CkIDLeave uses that cache to turn the leave code on each
' line into an ID_Leave. For each line, Button2_Click finds the employee, checks for an identical
' existing leave, and under the Welbezo process type also checks for overlapping leaves. Only then
' does it insert the row in its own transaction. After the run, the error file opens in Notepad if
' it is not empty.
Imports System.Data.SqlClient
Imports System.IO

Public Class FrmLoadLeaveExcel
   ''' <summary>
   ''' Holds three tables: "TAM_Leave" (loaded once at form load) and the per-line "ID" and
   ''' "ckleave" results, which are cleared and refilled for every imported line.
   ''' </summary>
   Dim ds_Table As New DataSet()
    ''' <summary>
    ''' Data adapter on the shared adoConn connection, used for every lookup query in this form.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Only switches the captions to English when Lang is "E"; otherwise the designer captions stay
    ''' as they are.
    ''' </summary>
    Sub TorE()
        If Lang = "E" Then
            Me.Text = "Import Leave"
            TextBox1.Text = "Format Text.CSV"
            Button2.Text = "Import File"
            ' The field order described here matches the indexes read in Button2_Click: sarr(0)
            ' through sarr(12), with sarr(12) as the money-deduction flag.
            TextBox3.Text = "Line 2 : Emp.Code,Document no,Leave Type,Save Date yyyy-mm-dd,Note ,ประเภทลา เต็มวัน=1 ช่วงเวลา=2  ครึ่งวันแรก = 3 ครึ่งวันหลัง = 4,วันที่เริ่มลา yyyy-mm-dd,วันที่สิ้นสุดลา yyyy-mm-dd,รวมจำนวนวัน,เวลาเริ่มลา HH:MM,เวลาสิ้นสุดการลา HH:MM,รวมเวลา HH:MM,หักเงิน=0 ไม่หัก=1"
        End If
   End Sub

    ''' <summary>
    ''' Reads the chosen file line by line and writes every skipped line to importError.txt. Each
    ''' line is expected to be split on commas, with no quoting, so a comma inside the note field
    ''' shifts every later column.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DateParts() As String
        Dim iDLeave, intPerson As Integer
        Dim dDateS, dDateE As DateTime
            Dim ch(2) As String
            Dim F, F2 As FileStream
            Dim R As StreamReader
            Dim dtb As New DataSet
            Dim DTime(2), sstt As String
            ' One timestamp per run, appended to Createby, so all rows inserted by one import
            ' share the same tag.
            sstt = Format(Now, "ddMMyyHH:mm") & ""
            OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                F = New FileStream(OpenFileDialog1.FileName, FileMode.Open, IO.FileAccess.Read)
                R = New StreamReader(F, System.Text.Encoding.Default)
                Try
                    ' FileMode.Create truncates any error file left by an earlier run. If it
                    ' cannot be created, the input file is closed before the exception is
                    ' rethrown.
                    F2 = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", IO.FileMode.Create, IO.FileAccess.Write, FileShare.Read)
                Catch
                    R.Close()
                    F.Close()
                    Throw
                End Try
                Dim W As New System.IO.StreamWriter(F2, System.Text.Encoding.Default)
                Dim sline, sarr() As String

                Do While Not (R.Peek = -1)
                    sline = R.ReadLine
                    sarr = Split(sline, ",")

                    Try
                        ' On the first line the "ID" table does not exist yet, so Tables("ID") is
                        ' Nothing and the empty Catch absorbs the failure. Later lines clear the
                        ' previous line's result so Rows(0) is never stale.
                        ds_Table.Tables("ID").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    Try
                        ' Only employees with Resignstatus=1 and chkDeletePerson=1 are matched. A
                        ' missing or failing lookup logs the line and jumps to skiprow without
                        ' touching the database.
                        sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & sarr(0).Trim.Replace("'", "''") & "' and  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  "
                        da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                        If ds_Table.Tables("ID").Rows.Count > 0 Then
                            intPerson = ds_Table.Tables("ID").Rows(0)("PersoniD")
                        Else
                            W.WriteLine(sline + "+++++++++++  ไม่พบรหัสพนักงาน ")
                            GoTo skiprow
                        End If
                    Catch ex As Exception
                        W.WriteLine(sline + "+++++++++++  Error + +++  " + ex.Message + " +++  " + sqlStr)
                        GoTo skiprow
                    End Try
                    Try
                        ds_Table.Tables("ckleave").Clear()
                        Reset()
                    Catch ex As Exception
                    End Try
                    Try

                        ' A return value of 0 means the leave code has no match in the cached
                        ' TAM_Leave table.
                        iDLeave = CkIDLeave(sarr(2))

                        If iDLeave = 0 Then
                            W.WriteLine(sline & "+++++++++++  ชนิดการลาไม่ถูกต้อง ++++  ")
                            GoTo skiprow
                        End If
                        ' Dates must be yyyy-mm-dd with numeric parts; anything else throws in the
                        ' DateTime constructor and is logged by the outer Catch.
                        ch(2) = sarr(5)
                        DateParts = Split(sarr(6), "-")
                        dDateS = New DateTime(DateParts(0), DateParts(1), DateParts(2))
                        DateParts = Split(sarr(7), "-")
                        dDateE = New DateTime(DateParts(0), DateParts(1), DateParts(2))
                        ch(0) = sarr(8)
                        DTime(1) = sarr(9)
                        DTime(2) = sarr(10)
                        ch(1) = sarr(11)
                        ' DateParts now holds the save date, used for @p11.
                        DateParts = Split(sarr(3), "-")

                        ' When checked, soft-deleted rows (StatusDel other than 0) do not count as
                        ' duplicates, so a deleted leave can be imported again.
                        If CheckBox1.Checked = True Then

                            sqlStr = "SELECT * FROM  TAP_LeaveForm Where  StatusDel=0 and PersonID= " & intPerson & "  and ID_Leave=" & iDLeave & "  and Leave_DateS='" & ConvertDate(dDateS) & "' and  Leave_DateE='" & ConvertDate(dDateE) & "'and  Leave_TimeS='" & DTime(1).Replace("'", "''") & "' and  Leave_TimeE ='" & DTime(2).Replace("'", "''") & "'  and Leave_type= " & CDbl(ch(2))
                        Else
                            sqlStr = "SELECT * FROM  TAP_LeaveForm Where  PersonID= " & intPerson & "  and ID_Leave=" & iDLeave & "  and Leave_DateS='" & ConvertDate(dDateS) & "' and  Leave_DateE='" & ConvertDate(dDateE) & "'and  Leave_TimeS='" & DTime(1).Replace("'", "''") & "' and  Leave_TimeE ='" & DTime(2).Replace("'", "''") & "' and Leave_type= " & CDbl(ch(2))
                        End If
                        da_Table.GetDataset(ds_Table, sqlStr, "ckleave", False)
                        ' The exact-duplicate test needs person, leave ID, both dates, both times
                        ' and Leave_type to all be equal; any difference falls through to the
                        ' overlap check or the insert.
                        If ds_Table.Tables("ckleave").Rows.Count <= 0 Then
                            If LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then
                                Try
                                    dtb.Tables("tmp").Clear()
                                Catch ex As Exception
                                End Try
                                Dim ck As Boolean = False
                                Dim type As Integer = Val(ch(2))
                                Try
                                    ' Selects live, not-rejected leaves of the employee that
                                    ' either cover the whole new range, or start or end inside it.
                                    ' The end bound gets 23:59:59 so leaves on the last day are
                                    ' included.
                                    Dim strsql As String = "select Leave_type,Leave_DateS, Leave_DateE,Leave_TimeS, Leave_TimeE from TAP_LeaveForm with(nolock) where statusdel=0 and Approve<>'N' and personid=" & intPerson & " and ( (Leave_DateS <= '" & ConvertDate(dDateS) & "' and Leave_DateE >= '" & ConvertDate(dDateE) & " 23:59:59')  or (Leave_DateS BETWEEN '" & ConvertDate(dDateS) & "' AND '" & ConvertDate(dDateE) & " 23:59:59') OR (Leave_DateE BETWEEN '" & ConvertDate(dDateS) & "' AND '" & ConvertDate(dDateE) & " 23:59:59')  ) "
                                    da_Table.GetDataset(dtb, strsql, "tmp", False)
                                    If dtb.Tables("tmp").Rows.Count > 0 Then
                                        ' A new full-day leave (type 1) is rejected whenever any
                                        ' overlapping leave was found, whatever its type.
                                        If type = 1 Then
                                            ck = True
                                        Else

                                            For Each dr As DataRow In dtb.Tables("tmp").Rows
                                                Dim tmp As Double = Val("" & dr("Leave_type"))
                                                ' An existing full-day leave blocks any new leave in
                                                ' the range.
                                                If tmp = 1 Then
                                                    ck = True
                                                    Exit For
                                                End If

                                                If tmp = 2 Then 'เช็ค เฉพาะรายชั่วโมง
                                                    If type = 2 Then
                                                        ' Two hourly leaves sharing the same start time or
                                                        ' the same end time are a conflict even before the
                                                        ' interval test below.
                                                        If DTime(1) = dr("Leave_TimeS") OrElse DTime(2) = dr("Leave_TimeE") Then
                                                            ck = True
                                                            Exit For
                                                        End If

                                                    End If

                                                    ' This interval test runs for every new type once
                                                    ' the existing row is hourly. A time that does not
                                                    ' parse is swallowed by the empty Catch, so that row
                                                    ' then counts as no conflict.
                                                    Try
                                                        Dim dtstart As DateTime = New DateTime(dDateS.Year, dDateS.Month, dDateS.Day, CInt(DTime(1).Trim.Split(":")(0)), CInt(DTime(1).Trim.Split(":")(1)), 0)
                                                        Dim fcdtstart As Object = dtstart
                                                        Dim dtend As DateTime = New DateTime(dDateE.Year, dDateE.Month, dDateE.Day, CInt(DTime(2).Trim.Split(":")(0)), CInt(DTime(2).Trim.Split(":")(1)), 0)
                                                        Dim fcdtend As Object = dtend
                                                        ' End earlier than start means the period crosses
                                                        ' midnight, for example 22:00 to 06:00, so the end
                                                        ' moves to the next day.
                                                        If fcdtstart > fcdtend Then
                                                            fcdtend = fcdtend.AddDays(1)
                                                        End If

                                                        Dim dtstart2 As DateTime = New DateTime(dDateS.Year, dDateS.Month, dDateS.Day, CInt(dr("Leave_TimeS").trim.Split(":")(0)), CInt(dr("Leave_TimeS").trim.Split(":")(1)), 0)
                                                        Dim fcdtstart2 As Object = dtstart2
                                                        Dim dtend2 As DateTime = New DateTime(dDateE.Year, dDateE.Month, dDateE.Day, CInt(dr("Leave_TimeE").trim.Split(":")(0)), CInt(dr("Leave_TimeE").trim.Split(":")(1)), 0)
                                                        Dim fcdtend2 As Object = dtend2

                                                        If fcdtstart2 > fcdtend2 Then
                                                            fcdtend2 = fcdtend2.AddDays(1)
                                                        End If

                                                        ' Worked case: new 09:00-12:00 against existing
                                                        ' 11:00-13:00. The first two tests fail, but the
                                                        ' third holds because 12:00 > 11:00 and 12:00 <=
                                                        ' 13:00, so the line is rejected.
                                                        If fcdtstart <= fcdtstart2 AndAlso fcdtend >= fcdtend2 Then
                                                            ck = True
                                                            Exit For
                                                        End If

                                                        If fcdtstart >= fcdtstart2 AndAlso fcdtstart < fcdtend2 Then
                                                            ck = True
                                                            Exit For
                                                        End If

                                                        If fcdtend > fcdtstart2 AndAlso fcdtend <= fcdtend2 Then
                                                            ck = True
                                                            Exit For
                                                        End If


                                                        ' Every case matched here already satisfies the
                                                        ' previous test.
                                                        If fcdtend > fcdtstart2 AndAlso fcdtend < fcdtend2 Then
                                                            ck = True
                                                            Exit For
                                                        End If

                                                    Catch ex As Exception
                                                    End Try

                                                End If

                                                If tmp = 3 Then
                                                    If type = 3 Then
                                                        Dim t1 As String = "" & dr("Leave_Type")
                                                        If t1 = "3" OrElse t1 = "2" Then
                                                            ck = True
                                                            Exit For
                                                        End If
                                                    End If
                                                End If

                                                If tmp = 4 Then
                                                    Dim t1 As String = "" & dr("Leave_Type")
                                                    If type = 4 Then
                                                        If t1 = "4" OrElse t1 = "2" Then
                                                            ck = True
                                                            Exit For
                                                        End If
                                                    End If
                                                End If


                                            Next
                                        End If
                                    End If


                                Catch ex As Exception
                                    ' A failed overlap query logs the error and skips the line, so
                                    ' nothing is inserted for it.
                                    W.WriteLine(sline & "+++++++++++  Error ++++  " & ex.Message)
                                    GoTo skiprow
                                End Try

                                ' An overlap found is logged with the same message as an exact
                                ' duplicate.
                                If ck Then
                                    W.WriteLine(sline & "+++++++++++  มีข้อมูลอยู่แล้ว ++++  ")
                                    Continue Do
                                End If
                            End If

                            ' Each line is committed separately, so lines before a failing one
                            ' stay inserted.
                            cExecute = New connExecute("")
                            cExecute.BeginTransaction()
                            ' Type_Money is put into the SQL text as Val(sarr(12)), which turns
                            ' non-numeric text into 0. StatusDel is always inserted as 0.
                            cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID, ID_Leave, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Type_Money,StatusDel, Document_No, Data_Save, Leave_Memo, Approve, Shift_Order, Doc_Sick ,Createby) VALUES(?,?,?,?,?,?,?,?,?," & Val(sarr(12)) & ",0,?,?,?,?,?,?,?)"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            ' @p1 to @p16 follow the "?" placeholders in the column list in order,
                            ' so a change to the columns needs the same change to the order of
                            ' these calls.
                            cExecute.sqlParameter_Value("@p1", "NM", intPerson)
                            cExecute.sqlParameter_Value("@p2", "NM", iDLeave)
                            cExecute.sqlParameter_Value("@p3", "I", Val(ch(2)))
                            cExecute.sqlParameter_Value("@p4", "D", dDateS)
                            cExecute.sqlParameter_Value("@p5", "D", dDateE)
                            cExecute.sqlParameter_Value("@p6", "I", Val(ch(0)))
                            cExecute.sqlParameter_Value("@p7", "NV", DTime(1))
                            cExecute.sqlParameter_Value("@p8", "NV", DTime(2))
                            cExecute.sqlParameter_Value("@p9", "NV", ch(1))
                            cExecute.sqlParameter_Value("@p10", "NV", sarr(1))
                            ' Builds the save date from sarr(3); a malformed value throws here and
                            ' the line is logged without inserting.
                            cExecute.sqlParameter_Value("@p11", "D", New DateTime(DateParts(0), DateParts(1), DateParts(2)))
                            cExecute.sqlParameter_Value("@p12", "NV", sarr(4))
                            ' Rows are inserted with Approve "A", Shift_Order 1 and Doc_Sick 0,
                            ' whatever the file contains.
                            cExecute.sqlParameter_Value("@p13", "NV", "A")
                            cExecute.sqlParameter_Value("@p14", "B", 1)
                            cExecute.sqlParameter_Value("@p15", "B", 0)
                            cExecute.sqlParameter_Value("@p16", "NV", "Import-" & LoginTime.L_User & "-" & sstt)
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Else
                            W.WriteLine(sline & "+++++++++++  มีข้อมูลอยู่แล้ว ++++  ")
                        End If


                    Catch ex As Exception
                        ' Unexpected failures, such as a line with fewer than 13 fields, log only
                        ' the raw line with no reason.
                        W.WriteLine(sline)

                    End Try
skiprow:
                Loop

                ' The writer is closed before its FileStream so buffered text reaches the file
                ' before its length is read below.
                W.Close()
                F2.Close()
                R.Close()
                F.Close()
                MsgBox(TMsg.โอนข้อมูลเสร็จเรียบร้อย)
                Dim objFileInfo As New IO.FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
                ' Notepad opens only when at least one line was logged.
                If objFileInfo.Length > 0 Then
                    System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
                End If
            Else
                Exit Sub
            End If

    End Sub


    ''' <summary>
    ''' Pads the numeric value of the code to two digits before filtering, so "3" and "03" both
    ''' match Leave_Code "03". Text that is not numeric becomes "00".
    ''' </summary>
    Public Function CkIDLeave(ByVal C As String) As Integer
        Dim dv As New DataView(ds_Table.Tables("TAM_Leave"))
        dv.RowFilter = "Leave_Code='" & Format(Val(C), "00") & "'"
        If dv.Count > 0 Then
            Return dv(0)("ID_Leave")
        Else
            Return 0
        End If
    End Function

    Private Sub FrmLoadLeaveExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TorE()

        ' Must run before any import, because CkIDLeave reads only this cached table.
        sqlStr = "SELECT * FROM   TAM_Leave"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Leave", False)

    End Sub

End Class
