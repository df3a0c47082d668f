' Imports absence records from a fixed-width text file into TAP_LeaveForm and repairs OFF days in
' the tam_work monthly shift rows. Every rejected line or odd record goes to importError.txt under
' TmpFileTime, which opens in Notepad at the end. Button4_Click reads each line and has
' Convert_Absent split it into the shared tmpData array. It then checks the line against active
' PNT_Person rows and existing leave forms, and runs one prepared INSERT for each good line.
' Button7_Click scans DS1 to DS31 day by day, comparing each OFF day with the day before it.
' Option Compare Text makes every string "=" here case-insensitive, so "a" matches "A" and "off"
' matches "OFF".
Option Compare Text

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports System.IO

Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counters: nok counts every line read, nook counts blank lines, cknook counts inserted rows
    ''' and num_bad counts rejected lines. All lines share one prepared INSERT, whose connection
    ''' opens once before the loop and closes in the Finally.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim l_FormCode, ii, l_Wtype, kk, j As Integer
        Dim objds As New DataSet
        Dim objWPC As Mydata
        objWPC = New Mydata(adoConn, "", "")

        Dim l_Data As String

        Dim nok, nook, cknook, num_bad As Integer
        Dim kw As Long() = {0, 0, 0}

        nok = 0
        nook = 0
        cknook = 0
        num_bad = 0
        XtraProgressBar1.BarValue = 0
        ''*** open file

        With OpenFileDialog1
            .Filter = "Text File|*.txt|All File|*.*"
            .Title = "File ABSENCECODE"
        End With
        ' Nothing is read, logged or inserted when the dialog is cancelled.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            Try
                objds.Tables("Person").Clear()
            Catch ex As Exception

            End Try

            ' Only persons with ResignStatus=1 are loaded, so a code in the file that belongs to
            ' any other person is reported as not found.
            sqlStr = "SELECT PersonID,PersonCode, FnameE " & _
                    " FROM PNT_Person " & _
                    " Where  ResignStatus=1"

            objWPC.GetDataset(objds, sqlStr, "Person", False)
            ' The view is refiltered by PersonCode for each line instead of querying the database
            ' for each line.
            Dim ds = New DataView(objds.Tables("Person"))

            ''*** start read text file
            Dim swFile As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            ' FileMode.Create starts the log afresh on every run, so errors from a previous run
            ' are replaced. The Finally closes it even if reading or inserting throws.
            Dim sw As New StreamWriter(swFile)
            Dim objCon As connExecute = Nothing
            Try
            XtraProgressBar1.TextBegin = "Read Text File "
            xgp1.Visible = True
            xgp2.Visible = True
            Dim lines() As String = System.IO.File.ReadAllLines(OpenFileDialog1.FileName)
            Dim count As Integer = lines.Count
            Dim tmpTime(2), tmpleave(2) As String
            objCon = New connExecute("")
            ' Only the ten question marks change from line to line. StatusDel, Approve,
            ' Leave_Memo, Shift_Order and Doc_Sick are fixed in the statement, so every imported
            ' form gets the same values for those columns.
            cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID, ID_Leave, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, " & _
                            "Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Type_Money,StatusDel,Approve,Leave_Memo, Shift_Order,Doc_Sick )" & _
                            " VALUES(?,?,?,?,?,?,?,?,?,?,0,'A','TAS',1,0 )"
            objCon.sqlStr = cmdsqlStr
            objCon.cmdConnection()

            For Each line1 As String In lines
                nok = nok + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If nok Mod 20 = 0 Then
                        XtraProgressBar1.BarValue = CInt(nok / count * 100)
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                Application.DoEvents()

                ' Blank lines are neither logged nor counted as failures; they only raise nook.
                If line1.Trim <> "" Then
                    ' An empty return means the line parsed; any other text is the reason it
                    ' failed and is added to the log entry. Convert_Absent overwrites tmpData for
                    ' each line, so everything below reads the current line's fields.
                    l_Data = Convert_Absent(line1)
                    If l_Data <> "" Then
                        sw.WriteLine("ERROR : Line " & nok & " " & line1 & " ," & l_Data)
                        num_bad = num_bad + 1
                        GoTo cknext
                    End If

                    Try
                        ds.RowFilter = "PersonCode='" & tmpData(1) & "'"
                        If ds.Count > 0 Then

                            Dim ckname As String = ""
                            Try
                                ' If FnameE is null or shorter than three characters, Substring
                                ' throws and ckname stays empty. The line is then rejected as a
                                ' name mismatch, because tmpData(2) always holds three characters.
                                ckname = ds(0).Item("FnameE").Substring(0, 3).ToUpper
                            Catch ex As Exception

                            End Try

                            ' The three-letter name field must equal the first three letters of
                            ' the English first name, so a code that matches but carries a
                            ' different name is rejected.
                            If tmpData(2) = ckname Then
                                ' Only these nine codes pass; any other code is logged as an
                                ' unmatched leave code. Because of this check the Select Case
                                ' below always assigns l_Wtype, even though l_Wtype is not reset
                                ' between lines.
                                If tmpData(6) = "11" Or tmpData(6) = "21" Or tmpData(6) = "41" Or tmpData(6) = "43" Or tmpData(6) = "52" _
                                Or tmpData(6) = "71" Or tmpData(6) = "72" Or tmpData(6) = "81" Or tmpData(6) = "91" Then
                                    ' The first eight characters of tmpData(3) are read as
                                    ' yyyyMMdd, so "20140315" gives 15 March 2014. Start and end
                                    ' date are both this day, so each line records a one-day form.
                                    ' An invalid date makes the constructor throw, and the outer
                                    ' Catch logs it.
                                    Dim ck_date As New DateTime(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), _
                                                           Val(tmpData(3).Substring(6, 2)))

                                    Dim w_date As Date = ck_date
                                    ''*** true 
                                    Try
                                        ' Clearing before each lookup keeps rows from an earlier
                                        ' line from counting as a duplicate. On the first lookup
                                        ' the table does not exist yet, so Tables returns Nothing
                                        ' and the empty Catch absorbs the error.
                                        objds.Tables("ckleave").Clear()
                                    Catch ex As Exception

                                    End Try

                                    ' Only leave types A, F and S run a duplicate check and set
                                    ' l_FormCode, tmpleave and tmpTime. For any other letter these
                                    ' stay at 0 and empty, cleared here for each line, and no
                                    ' duplicate check runs.
                                    l_FormCode = 0
                                    ReDim tmpTime(2), tmpleave(2)
                                    ' Type A maps to form code 1 and counts as one day. The line
                                    ' is rejected if a form of type 1 for this person already
                                    ' covers the date and is neither deleted nor marked N.
                                    If tmpData(5) = "A" Then ''*** ลาป่วยบางคน
                                        sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & ds(0).Item("PersonID") & " and (Leave_DateS<= '" & ConvertDate(ck_date) & "' and Leave_DateE >='" & ConvertDate(ck_date) & "')" & _
                                                              " and  Leave_type=1" & _
                                                              " and StatusDel=0 and Approve<>'N'  "
                                        objWPC.GetDataset(objds, sqlStr, "ckleave", False)
                                        If objds.Tables("ckleave").Rows.Count > 0 Then
                                            num_bad = num_bad + 1
                                            sw.WriteLine("ERROR Line : " & nok & "," & line1 & " ,-- มีข้อมูลซ้ำ")
                                            GoTo cknext
                                        End If
                                        l_FormCode = 1
                                        tmpleave(0) = 1
                                        tmpTime(1) = "00:00"
                                        tmpTime(2) = "00:00"
                                        tmpleave(1) = "00:00"
                                    End If

                                    ' Type F maps to form code 3 with a day total of 0. Unlike
                                    ' type A, a duplicate here is only a form of this type that
                                    ' starts on exactly this date.
                                    If tmpData(5) = "F" Then ''*** ลาคลอด
                                        sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & ds(0).Item("PersonID") & _
                                                " and  Leave_DateS = '" & ConvertDate(ck_date) & "' " & _
                                                " and   Leave_type=3" & _
                                                " and StatusDel=0 and Approve<>'N'"
                                        objWPC.GetDataset(objds, sqlStr, "ckleave", False)
                                        If objds.Tables("ckleave").Rows.Count > 0 Then
                                            num_bad = num_bad + 1
                                            sw.WriteLine("ERROR Line : " & nok & "," & line1 & " ,-- มีข้อมูลซ้ำ")
                                            GoTo cknext
                                        End If
                                        l_FormCode = 3
                                        tmpleave(0) = 0

                                        tmpTime(1) = "00:00"
                                        tmpTime(2) = "00:00"
                                        tmpleave(1) = "00:00"
                                    End If

                                    ' Type S maps to form code 4 and, like type F, counts as a
                                    ' duplicate only if an existing form starts on the same date.
                                    If tmpData(5) = "S" Then ''*** ลาสามี
                                        sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & ds(0).Item("PersonID") & _
                                                " and  Leave_DateS = '" & ConvertDate(ck_date) & "' " & _
                                                " and     Leave_type=4" & _
                                                " and StatusDel=0 and Approve<>'N'"
                                        objWPC.GetDataset(objds, sqlStr, "ckleave", False)
                                        If objds.Tables("ckleave").Rows.Count > 0 Then
                                            num_bad = num_bad + 1
                                            sw.WriteLine("ERROR Line : " & nok & "," & line1 & " ,-- มีข้อมูลซ้ำ")
                                            GoTo cknext
                                        End If
                                        l_FormCode = 4
                                        tmpleave(0) = 0
                                        tmpTime(1) = "00:00"
                                        tmpTime(2) = "00:00"
                                        tmpleave(1) = "00:00"
                                    End If

                                    ' The file's two-digit code becomes the value stored in
                                    ' ID_Leave, while l_FormCode, set from the letter, goes to
                                    ' Leave_type.
                                    Select Case tmpData(6)
                                        Case "11" '' ขาดงาน
                                            l_Wtype = 2 ''*** สำหรับ Wing span
                                        Case "21" '' มาสาย
                                            l_Wtype = 1 ''*** สำหรับ Wing span
                                        Case "41" '' ลาวันหยูด
                                            l_Wtype = 8 ''*** สำหรับ Wing span
                                        Case "43" '' สิทธิพักผ่อน
                                            l_Wtype = 9 ''*** สำหรับ Wing span
                                        Case "52" '' กิจ
                                            l_Wtype = 7 ''*** สำหรับ Wing span
                                        Case "71" '' สำหรับ Wing span ป่วย
                                            l_Wtype = 4 ''*** สำหรับ Wing span
                                        Case "72" '' ลาคลอด
                                            l_Wtype = 6 ''*** สำหรับ Wing span
                                        Case "81" '' ลาบวช
                                            l_Wtype = 3 ''*** สำหรับ Wing span
                                        Case "91" '' ลาทหาร
                                            l_Wtype = 5 ''*** สำหรับ Wing span
                                    End Select

                                    ' Parameters are added in the same order as the ten
                                    ' placeholders in the INSERT. Example: "00123ABC20140315" +
                                    ' "1A71008" + seven spaces gives code 71, so ID_Leave is 4.
                                    ' Letter A gives Leave_type 1 and a total of 1. Both dates are
                                    ' 15 March 2014, the times are 00:00 and Type_Money is 1.
                                    Try
                                        objCon.sqlParameter_Value("@p1", "NM", ds(0).Item("PersonID"))
                                        objCon.sqlParameter_Value("@p2", "NM", l_Wtype)
                                        objCon.sqlParameter_Value("@p3", "I", l_FormCode)
                                        objCon.sqlParameter_Value("@p4", "D", ck_date)
                                        objCon.sqlParameter_Value("@p5", "D", w_date)
                                        objCon.sqlParameter_Value("@p6", "I", Val(tmpleave(0)))
                                        objCon.sqlParameter_Value("@p7", "NV", tmpTime(1))
                                        objCon.sqlParameter_Value("@p8", "NV", tmpTime(2))
                                        objCon.sqlParameter_Value("@p9", "NV", tmpleave(1))
                                        ' Code 52 is the only code stored with Type_Money 0.
                                        If tmpData(6) = "52" Then
                                            objCon.sqlParameter_Value("@p10", "B", 0)
                                        Else
                                            objCon.sqlParameter_Value("@p10", "B", 1)
                                        End If
                                        ' If this insert fails, the Catch below logs the line and
                                        ' the loop goes on with the next line.
                                        objCon.ExecuteNonQuery()
                                        cknook = cknook + 1
                                    Catch ex As Exception '' catch error
                                        num_bad = num_bad + 1
                                        sw.WriteLine("ERROR Line : " & nok & "," & line1 & " ,--" & ex.Message)
                                        GoTo cknext
                                    End Try
                                Else '' ''ต้อง end

                                    num_bad = num_bad + 1
                                    sw.WriteLine("ERROR Line : " & nok & "," & line1 & " ,--รหัสการลาไม่ตรง")
                                    GoTo cknext
                                End If
                            Else
                                num_bad = num_bad + 1
                                sw.WriteLine("ERROR Line : " & nok & "," & line1 & " ,--ชื่อพนักงานไม่ตรง")
                                GoTo cknext

                            End If
                        Else
                            num_bad = num_bad + 1
                            sw.WriteLine("ERROR Line : " & nok & "," & line1 & " ,--ไม่พบรหัส " & tmpData(1))
                            GoTo cknext

                        End If
                    Catch ex As Exception
                        ' Any other error on a line, such as a bad date, ends up here, and only
                        ' that line is rejected.
                        num_bad = num_bad + 1
                        sw.WriteLine("ERROR Line : " & nok & "," & line1 & " ,--" & ex.Message)
                        GoTo cknext
                    End Try
                Else
                    ''' ''''ตรวจสอบอีกครั้ง
                    nook = nook + 1

                End If
' Every rejection jumps here after exactly one num_bad increment and one log entry, so num_bad
' equals the number of ERROR entries in the log.
cknext:

            Next

            sw.WriteLine("===================")
            ' The first figure counts only non-blank lines. Example: 120 lines, 5 of them blank,
            ' with 110 inserted and 5 rejected, print 115, 110 and 5.
            sw.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", nok - nook, cknook, num_bad)
            Finally
                ' objCon is still Nothing if ReadAllLines throws before the connection is created,
                ' hence the check.
                If objCon IsNot Nothing Then objCon.Close()
                sw.Close()
                swFile.Close()
            End Try
            XtraProgressBar1.BarValue = 100
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xgp1.Visible = False
            xgp2.Visible = False


            ' Notepad opens the log so the user sees the rejected lines and the summary.
            System.Diagnostics.Process.Start("notepad.exe", swFile.Name)

        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when the line is well formed and a message otherwise. Along the way
    ''' it fills tmpData(1) to tmpData(8) for the caller.
    ''' </summary>
    Function Convert_Absent(ByVal txtStr As String) As String
        ' The length test comes first so the fixed Substring calls below cannot run past the end
        ' of the line.
        If txtStr.Length <> 30 Then
            Return "Data lenght not equal 30"

        End If
        Try
            tmpData(1) = txtStr.Substring(0, 5) '' Personal ID
            tmpData(2) = txtStr.Substring(5, 3) '' Name 
            ' Button4_Click uses only the first eight characters of this field, as the date.
            tmpData(3) = txtStr.Substring(8, 15) '' DateTime
            tmpData(4) = txtStr.Substring(16, 1)  '' Date type
            tmpData(5) = txtStr.Substring(17, 1)  '' Leve type
            tmpData(6) = txtStr.Substring(18, 2)  '' DataCode
            tmpData(7) = txtStr.Substring(20, 3)  '' Duration
            tmpData(8) = txtStr.Substring(23, 7)  '' Filler 
            ' Indices 23 to 29 must all be spaces; anything else rejects the line.
            If Len(tmpData(8)) = 7 And Trim(tmpData(8)) = "" Then
            Else
                Return " Filler code error "
            End If
            Return ""
        Catch ex As Exception
            ' Any exception text becomes the failure reason instead of being thrown to the caller.
            Return ex.Message

        End Try

    End Function

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
    ''' <summary>
    ''' ตรวจสอบว่าก่อนจะเป็นวันหยุดที่ลาวันนี้ ต้องเป็นวันหยุดทั้งหมดคือ เช่นวันจันทร์ลา วันอาทิตย์ เสาร์ ต้องหยุดด้วยถ้าไม่หยุด ถือว่าผิดปกติ
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Reads each tam_work row from 2014 on that has an OFF shift, one day column at a time. An
        ' OFF day whose previous day is not OFF takes that previous day's shift and gets its ckh
        ' flag set. An OFF day preceded by another OFF, or a day 1 with no previous-month row, is
        ' only logged with the person code and date.
        Dim sqlk As Mydata = New Mydata(adoConn, "", "")
        Dim tam_work, sqlk1 As Mydata
        Dim objds As New DataSet
        tam_work = New Mydata(adoConn, "", "")

        Dim objds1 As New DataSet
        Dim sqlStr As String = "SELECT PersonID,PersonCode,FnameE" & _
                " FROM PNT_Person" & _
                " Where ResignStatus=1"

        tam_work.GetDataset(objds1, sqlStr, "Person", False)
        ' Persons are looked up here only to print their code in the log. Rows for persons outside
        ' the active list are still changed but never logged.
        Dim ds = New DataView(objds1.Tables("Person"))

        Dim swFile As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As New StreamWriter(swFile)
        Try

        ' Day 1 is handled on its own because its previous day lies in the previous month's row.
        sqlStr = "select id_work,work_year,work_month,personid, DS1,ckh1 from tam_work where work_year>=2014 and DS1 = 'OFF'"

        Try
            objds.Tables("tam_work").Clear()
        Catch ex As Exception

        End Try

        sqlk.GetDataset(objds, sqlStr, "tam_work", False)
        For Each r As DataRow In objds.Tables(0).Rows
            Dim d1 As New DateTime(r.Item("work_year"), r.Item("work_month"), 1)
            ' Example: work_year 2015 and work_month 3 give 28 February 2015, so the query reads
            ' DS28 of the February 2015 row. January 2014 reads DS31 of December 2013.
            d1 = d1.AddDays(-1)

            sqlStr = "select id_work, work_year,work_month,personid, DS" & d1.Day & " as before" & " from tam_work where work_year=" & d1.Year _
                        & " and work_month = " & d1.Month & " and personid=" & r.Item("personid")

            Try
                objds1.Tables("before").Clear()
            Catch ex As Exception

            End Try

            tam_work.GetDataset(objds1, sqlStr, "before", False)
            If objds1.Tables("before").Rows.Count > 0 Then
                ' Concatenating "" turns a DBNull column into an empty string, so the comparison
                ' does not fail on a null shift.
                If objds1.Tables("before").Rows(0).Item("before") & "" = "OFF" Then
                    ds.RowFilter = "personid=" & r.Item("personid")
                    If ds.Count > 0 Then
                        sw.WriteLine("ข้อมูลผิดปกติ : " & ds(0).Item("personcode") & " วันที่=" & d1 & "  มีข้อมูลกะงาน  OFF กรุณาเข้าไปแก้ไขด้วยตัวเอง  ")
                    End If
                Else
                    ' Only the row in memory changes here; UpdateNoTry receives all of these edits
                    ' after the loop.
                    r.Item("ds1") = objds1.Tables("before").Rows(0).Item("before") & ""
                    r.Item("ckh1") = True
                End If
            Else
                ds.RowFilter = "personid=" & r.Item("personid")
                If ds.Count > 0 Then
                    sw.WriteLine("ข้อมูลผิดปกติ : " & ds(0).Item("personcode") & " วันที่=" & d1 & " ไม่มีข้อมูลกะงาน  กรุณาเข้าไปแก้ไขด้วยตัวเอง  ")
                End If
            End If
        Next
        sqlk.UpdateNoTry(objds, "tam_work")

        ' Days run in ascending order, and each day's edits go to UpdateNoTry before the next
        ' day's query. A filled-in day can therefore become the source for the next one. For W,
        ' OFF, OFF on days 1 to 3, day 2 takes W, and day 3 then reads W from day 2 once the
        ' update has reached the table.
        For i = 2 To 31

            ' Each pass selects only rows with DS{i} = OFF and fetches just the columns it may
            ' read or change. For example, i = 5 fetches DS4, DS5 and ckh5.
            sqlStr = "select id_work,work_year,work_month,personid, " & _
                      " DS" & i - 1 & ", DS" & i & ", ckh" & i & " from tam_work where work_year>=2014 and DS" & i & " = 'OFF'"

            ' Each day gets a new DataSet, because each day's query returns a different set of
            ' columns.
            objds = New DataSet
            Try
                objds.Tables("tam_work").Clear()
            Catch ex As Exception

            End Try

            sqlk.GetDataset(objds, sqlStr, "tam_work", False)
            For Each r As DataRow In objds.Tables(0).Rows
                If r.Item("DS" & i - 1) & "" = "OFF" Then

                    ds.RowFilter = "personid=" & r.Item("personid")
                    If ds.Count > 0 Then
                        ' The log line rebuilds the date from the row's year and month, with day
                        ' i.
                        Dim d1 As New DateTime(r.Item("work_year"), r.Item("work_month"), i)
                        sw.WriteLine("ข้อมูลผิดปกติ : " & ds(0).Item("personcode") & " วันที่=" & d1 & "  มีข้อมูลกะงาน  OFF กรุณาเข้าไปแก้ไขด้วยตัวเอง  ")
                    End If

                Else
                    r.Item("DS" & i) = r.Item("DS" & i - 1) & ""
                    r.Item("ckh" & i) = True
                End If
            Next
            sqlk.UpdateNoTry(objds, "tam_work")
        Next
        ' The message appears only after all 31 day columns are processed. The Finally then closes
        ' the log, and Notepad opens it.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            sw.Close()
            swFile.Close()
        End Try
        System.Diagnostics.Process.Start("notepad.exe", swFile.Name)
    End Sub

End Class
