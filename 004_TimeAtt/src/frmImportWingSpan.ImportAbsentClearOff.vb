' Imports a fixed-width absence file into TAP_LeaveForm, and separately replaces OFF shift days in
' tam_work with the shift of the day before. Button4_Click reads the file line by line and calls
' Convert_Absent on each line. Convert_Absent splits the line into the shared tmpData array, so it
' must run before any tmpData field is read for that line. Button4_Click then checks the employee,
' the leave code and existing leave rows before inserting one row. Both handlers write problems to
' TmpFileTime\importError.txt and open it in Notepad. Option Compare Text makes every string
' comparison here case-insensitive, so "a" matches "A" and "som" matches "SOM".
Option Compare Text

Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.DirectoryServices
Imports System.Data.OleDb
Imports System.Data.Common
Imports Microsoft.Office.Interop

Partial Public Class frmImportWingSpan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates each line in turn and keeps three counters. pass counts inserted rows, nopass
    ''' counts rejected lines and sa counts blank lines. Every rejection writes the line number, the
    ''' raw line and a reason to the log, then jumps to NextR1 so that the next line is processed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim DsPerson As New DataSet
        Dim MyData As New Mydata(adoConn, "", "")
        Dim countIR As Integer
        Dim sa As Integer
        Dim r As Integer
        Dim tmpTypeMoneyLeave, TypeAbsent As Integer
        r = 0
        sa = 0
        Dim pass As Integer = 0
        Dim nopass As Integer = 0
        Dim tmpStr As String
        Dim tmpCheck() As Long = {0, 0, 0}
        Dim tmpout() As String

        Dim strInputLine As String
        Dim fs As FileStream
        Dim sw As StreamWriter
        XtraProgressBar1.BarValue = 0
        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        OpenFileDialog1.Title = "File ABSENCECODE"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Try
                ' A new DataSet has no Person table yet, so this Clear fails and the error is
                ' ignored.
                DsPerson.Tables("Person").Clear()
            Catch ex As Exception
            End Try
            ' Only persons with ResignStatus=1 are loaded, so a code belonging to anyone else is
            ' reported as not found.
            sqlStr = "SELECT PersonID,PersonCode, FnameE  FROM PNT_Person Where  ResignStatus=1"
            MyData.GetDataset(DsPerson, sqlStr, "Person", False)
            Dim DvPerson As New DataView(DsPerson.Tables("Person"))

            ' FileMode.Create truncates the previous log. FileShare.Read lets the log be read
            ' while it is still open for writing.
            fs = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)

            sw = New StreamWriter(fs)
            XtraProgressBar1.TextBegin = "Read Text File "
            xgp1.Visible = True
            xgp2.Visible = True


            Dim tmpfile() As String
            Dim TmpOutLeave() As String
            ' If the input file cannot be read, the log is closed before the exception is
            ' rethrown, so the file handle is not left open.
            Try
                tmpfile = File.ReadAllLines(OpenFileDialog1.FileName)
            Catch
                sw.Close()
                fs.Close()
                Throw
            End Try

            countIR = tmpfile.Count
            ReDim tmpout(2)
            ReDim TmpOutLeave(2)

            ' One command is prepared once and reused for every line. Only its parameter values
            ' change between inserts.
            Dim p As New connExecute("")
            ' Ten ? markers take PersonID through Type_Money. StatusDel, Approve, Leave_Memo,
            ' Shift_Order and Doc_Sick are fixed literals in every row.
            cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID, ID_Leave, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Type_Money,StatusDel,Approve,Leave_Memo, Shift_Order,Doc_Sick ) VALUES(?,?,?,?,?,?,?,?,?,?,0,'A','TAS',1,0 )"
            p.sqlStr = cmdsqlStr
            p.cmdConnection()

            For Each strInputLine In tmpfile
                r = r + 1
                ' The bar is updated only every 20 lines. For example, with 200 lines the bar
                ' shows 20 at r=40.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If r Mod 20 = 0 Then
                        XtraProgressBar1.BarValue = (r / countIR) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ' Lets the form repaint during a long import.
                Application.DoEvents()

                If strInputLine.Trim <> "" Then
                    ' An empty result means the line is valid and tmpData now holds its fields.
                    ' Any other result is the reason the line was rejected.
                    tmpStr = Convert_Absent(strInputLine)
                    If tmpStr <> "" Then
                        sw.WriteLine("ERROR : Line " & r & " " & strInputLine & " ," & tmpStr)
                        nopass = nopass + 1
                    Else
                        Try
                            ' Filters the active-person view to the five-character code taken from
                            ' the line.
                            DvPerson.RowFilter = "PersonCode='" + tmpData(1) + "'"
                            If DvPerson.Count > 0 Then
                                Dim tmpFnameE As String = ""

                                Try
                                    ' If FnameE is shorter than three characters, Substring throws
                                    ' and tmpFnameE stays empty, so the name check below fails.
                                    ' For example, "Alexander" gives "ALE".
                                    tmpFnameE = DvPerson(0)("FnameE").Substring(0, 3).ToUpper
                                Catch ex As Exception
                                End Try

                                If tmpData(2) = tmpFnameE Then
                                    ' Only these nine leave codes are imported. Any other code is
                                    ' logged at the Else branch.
                                    If tmpData(6) = "11" Or tmpData(6) = "21" Or tmpData(6) = "41" Or tmpData(6) = "43" Or tmpData(6) = "52" Or tmpData(6) = "71" Or tmpData(6) = "72" Or tmpData(6) = "81" Or tmpData(6) = "91" Then

                                        Dim tmpDate, tmpDate2 As Date
                                        ' Reads the first eight characters of the date field as
                                        ' yyyyMMdd. For example, "20240315" becomes 15 March 2024.
                                        ' Start and end dates are always the same day.
                                        tmpDate = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))
                                        tmpDate2 = tmpDate
                                        Try
                                            DsPerson.Tables("ckleave").Clear()
                                        Catch ex As Exception
                                        End Try
                                        ' Only A, F and S set these; any other letter is saved with
                                        ' them at 0 and empty, not with the previous line's values.
                                        TypeAbsent = 0
                                        ReDim tmpout(2), TmpOutLeave(2)
                                        If tmpData(5) = "A" Then
                                            ' For type A, any existing type-1 leave whose date
                                            ' range covers this day counts as a duplicate. Rows
                                            ' with StatusDel other than 0 or with Approve 'N' are
                                            ' not counted.
                                            sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & DvPerson(0)("PersonID") & " and (Leave_DateS<= '" & M_Num.ConvertDate(tmpDate) & "' and Leave_DateE >='" & M_Num.ConvertDate(tmpDate) & "') and  Leave_type=1 and StatusDel=0 and Approve<>'N'  "
                                            MyData.GetDataset(DsPerson, sqlStr, "ckleave", False)
                                            If DsPerson.Tables("ckleave").Rows.Count > 0 Then
                                                nopass = nopass + 1
                                                sw.WriteLine("ERROR Line : " & r & "," & strInputLine & " ,-- มีข้อมูลซ้ำ")
                                                GoTo NextR1
                                            End If
                                            TypeAbsent = 1
                                            TmpOutLeave(0) = 1
                                            tmpout(1) = "00:00"
                                            tmpout(2) = "00:00"
                                            TmpOutLeave(1) = "00:00"
                                        End If

                                        If tmpData(5) = "F" Then
                                            ' Types F and S check for duplicates only on an equal
                                            ' Leave_DateS, using Leave_type 3 and 4 respectively.
                                            sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & DvPerson(0)("PersonID") & " and  Leave_DateS = '" & M_Num.ConvertDate(tmpDate) & "'  and   Leave_type=3 and StatusDel=0 and Approve<>'N'"
                                            MyData.GetDataset(DsPerson, sqlStr, "ckleave", False)
                                            If DsPerson.Tables("ckleave").Rows.Count > 0 Then
                                                nopass = nopass + 1
                                                sw.WriteLine("ERROR Line : " & r & "," & strInputLine & " ,-- มีข้อมูลซ้ำ")
                                                GoTo NextR1
                                            End If
                                            TypeAbsent = 3
                                            ' F and S store Leave_DateTotal 0, while A stores 1.
                                            TmpOutLeave(0) = 0
                                            tmpout(1) = "00:00"
                                            tmpout(2) = "00:00"
                                            TmpOutLeave(1) = "00:00"
                                        End If

                                        If tmpData(5) = "S" Then
                                            sqlStr = "Select * From TAP_LeaveForm Where PersonID=" & DvPerson(0)("PersonID") & " and  Leave_DateS = '" & M_Num.ConvertDate(tmpDate) & "'  and     Leave_type=4 and StatusDel=0 and Approve<>'N'"
                                            MyData.GetDataset(DsPerson, sqlStr, "ckleave", False)
                                            If DsPerson.Tables("ckleave").Rows.Count > 0 Then
                                                nopass = nopass + 1
                                                sw.WriteLine("ERROR Line : " & r & "," & strInputLine & " ,-- มีข้อมูลซ้ำ")
                                                GoTo NextR1
                                            End If

                                            TypeAbsent = 4
                                            TmpOutLeave(0) = 0
                                            tmpout(1) = "00:00"
                                            tmpout(2) = "00:00"
                                            TmpOutLeave(1) = "00:00"
                                        End If


                                        ' Maps the two-digit code to the value stored in ID_Leave.
                                        ' For example, "21" gives 1 and "91" gives 5.
                                        Select Case tmpData(6)
                                            Case "11" ''  ลาไม่หักเงิน
                                                tmpTypeMoneyLeave = 2
                                            Case "21" '' ลาหักเงิน
                                                tmpTypeMoneyLeave = 1
                                            Case "41" ''มาสาย
                                                tmpTypeMoneyLeave = 8
                                            Case "43" ''เข้างานสาย
                                                tmpTypeMoneyLeave = 9
                                            Case "52" ''ลาฌาปนกิจยกเว้น
                                                tmpTypeMoneyLeave = 7
                                            Case "71" ''ขาดงาน
                                                tmpTypeMoneyLeave = 4
                                            Case "72"
                                                tmpTypeMoneyLeave = 6
                                            Case "81" ''อื่นๆ
                                                tmpTypeMoneyLeave = 3
                                            Case "91" ''โอที
                                                tmpTypeMoneyLeave = 5
                                        End Select

                                        Try
                                            ' The values are given in the same column order as the
                                            ' ? markers in the INSERT.
                                            p.sqlParameter_Value("@p1", "NM", DvPerson(0)("PersonID"))
                                            p.sqlParameter_Value("@p2", "NM", tmpTypeMoneyLeave)
                                            p.sqlParameter_Value("@p3", "I", TypeAbsent)
                                            p.sqlParameter_Value("@p4", "D", tmpDate)
                                            p.sqlParameter_Value("@p5", "D", tmpDate2)
                                            ' Val turns the stored string back into a number. An
                                            ' empty entry becomes 0.
                                            p.sqlParameter_Value("@p6", "I", Val(TmpOutLeave(0)))
                                            p.sqlParameter_Value("@p7", "NV", tmpout(1))
                                            p.sqlParameter_Value("@p8", "NV", tmpout(2))
                                            p.sqlParameter_Value("@p9", "NV", TmpOutLeave(1))
                                            ' Code 52 is stored with Type_Money 0, and every other
                                            ' accepted code with 1.
                                            If tmpData(6) = "52" Then
                                                p.sqlParameter_Value("@p10", "B", 0)
                                            Else
                                                p.sqlParameter_Value("@p10", "B", 1)

                                            End If

                                            p.ExecuteNonQuery()
                                            pass = pass + 1
                                        Catch ex As Exception
                                            ' A failed insert only rejects this line. The loop
                                            ' continues with the next one.
                                            nopass = nopass + 1
                                            sw.WriteLine("ERROR Line : " & r & "," & strInputLine & " ,--" & ex.Message)
                                            GoTo NextR1
                                        End Try
                                    Else
                                        nopass = nopass + 1
                                        sw.WriteLine("ERROR Line : " & r & "," & strInputLine & " ,--รหัสการลาไม่ตรง")
                                        GoTo NextR1
                                    End If

                                Else
                                    nopass = nopass + 1
                                    sw.WriteLine("ERROR Line : " & r & "," & strInputLine & " ,--ชื่อพนักงานไม่ตรง")
                                    GoTo NextR1
                                End If

                            Else
                                nopass = nopass + 1
                                sw.WriteLine("ERROR Line : " & r & "," & strInputLine & " ,--ไม่พบรหัส " & tmpData(1))
                                GoTo NextR1
                            End If
                        Catch ex As Exception
                            nopass = nopass + 1
                            sw.WriteLine("ERROR Line : " & r & "," & strInputLine & " ,--" & ex.Message)
                            GoTo NextR1
                        End Try
                    End If

                Else
                    sa = sa + 1
                End If

' Target of every GoTo in the loop, so a rejected line skips the rest of the checks.
NextR1:
            Next
            p.Close()
            sw.WriteLine("===================")
            ' The total excludes blank lines. For example, 100 lines with 5 blank ones gives a
            ' total of 95.
            sw.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", r - sa, pass, nopass)
            sw.Close()
            fs.Close()
            XtraProgressBar1.BarValue = 100
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xgp1.Visible = False
            xgp2.Visible = False
            ' fs.Name still returns the log path after the stream is closed.
            System.Diagnostics.Process.Start("notepad.exe", fs.Name)

        End If

    End Sub


    ''' <summary>
    ''' Returns "" for a valid line, or otherwise a message that the caller writes to the log. It
    ''' fills tmpData(1) to tmpData(8) by fixed character offsets.
    ''' </summary>
    Function Convert_Absent(txtStr As String) As String
        '-----------Check Lenght
        If txtStr.Length <> 30 Then
            Convert_Absent = "Data lenght not equal 30"
            Exit Function
        End If
        Try
            tmpData(1) = txtStr.Substring(0, 5) '' รหัส
            tmpData(2) = txtStr.Substring(5, 3) '' ชื่อ
            tmpData(3) = txtStr.Substring(8, 15) '' วันที่
            tmpData(4) = txtStr.Substring(16, 1)
            tmpData(5) = txtStr.Substring(17, 1) '' รหัสประเภท F , A , S ,T
            tmpData(6) = txtStr.Substring(18, 2) '' ประเภทการลา
            tmpData(7) = txtStr.Substring(20, 3) ''จำนวน
            tmpData(8) = txtStr.Substring(23, 7) ''filler

            ' The last seven characters must all be spaces. Anything else in them rejects the
            ' line.
            If Len(tmpData(8)) = 7 And Trim(tmpData(8)) = "" Then
            Else
                Convert_Absent = " Filler code error "
                Exit Function
            End If
            Convert_Absent = ""
        Catch ex As Exception
            ' Any unexpected failure is returned as a rejection message instead of being thrown to
            ' the import loop.
            Convert_Absent = ex.Message

        End Try

    End Function

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    ''' <summary>
    ''' Replaces OFF entries in tam_work rows from 2014 onward with the shift of the previous day.
    ''' If the previous day is also OFF, or has no record, the case is logged for a manual fix and
    ''' left unchanged. Day 1 looks back to the previous month's row, and days 2 to 31 look back
    ''' within the same row.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim MyData As New Mydata(adoConn, "", "")
        Dim DsData2 As New DataSet
        Dim MyData2 As New Mydata(adoConn, "", "")
        Dim DsData As New DataSet
        Dim str As String = "SELECT PersonID,PersonCode,FnameE FROM PNT_Person Where ResignStatus=1"
        MyData2.GetDataset(DsData, str, "Person", False)
        Dim DvPerson As New DataView(DsData.Tables("Person"))
        Dim fs As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As New StreamWriter(fs)
        ' Finally closes the log even if a query or update throws. Notepad is opened only when no
        ' error escapes.
        Try
        '==== Month
        str = ("select id_work,work_year,work_month,personid, DS1,ckh1 from tam_work where work_year>=2014 and DS1 = 'OFF'")
        Try
            DsData2.Tables("tam_work").Clear()
        Catch ex As Exception

        End Try
        MyData.GetDataset(DsData2, str, "tam_work", False)
        Dim dtBefore As Date
        For Each r As DataRow In DsData2.Tables(0).Rows
            ' The previous day is the first of the month minus one day. For example, March 2015
            ' gives 28 February 2015, so column DS28 is read.
            dtBefore = New Date(r("work_year"), r("work_month"), 1)
            dtBefore = dtBefore.AddDays(-1)
            str = "select id_work, work_year,work_month,personid, DS" & dtBefore.Day & " as before from tam_work where work_year=" & dtBefore.Year & " and work_month = " & dtBefore.Month & " and personid=" & r("personid")

            Try
                DsData.Tables("before").Clear()
            Catch ex As Exception
            End Try
            MyData2.GetDataset(DsData, str, "before", False)
            If DsData.Tables("before").Rows.Count > 0 Then
                If DsData.Tables("before").Rows(0)("before") & "" = "OFF" Then
                    DvPerson.RowFilter = "personid=" & r("personid")
                    If DvPerson.Count > 0 Then
                        sw.WriteLine("ข้อมูลผิดปกติ : " & DvPerson(0)("personcode") & " วันที่=" & dtBefore & "  มีข้อมูลกะงาน  OFF กรุณาเข้าไปแก้ไขด้วยตัวเอง  ")
                    End If
                Else
                    ' Copies that day's shift into DS1 and sets ckh1 to mark the day as filled.
                    r("ds1") = DsData.Tables("before").Rows(0)("before") & ""
                    r("ckh1") = True
                End If
            Else
                DvPerson.RowFilter = "personid=" & r("personid")
                If DvPerson.Count > 0 Then
                    sw.WriteLine("ข้อมูลผิดปกติ : " & DvPerson(0)("personcode") & " วันที่=" & dtBefore & " ไม่มีข้อมูลกะงาน  กรุณาเข้าไปแก้ไขด้วยตัวเอง  ")
                End If
            End If

        Next
        ' These edits must be saved before the day-2 pass, which queries DS1 again and compares
        ' against it.
        MyData.UpdateNoTry(DsData2, "tam_work")
        ' Days are processed in ascending order, and each day is saved before the next is queried.
        ' As a result, a run of OFF days is filled forward. If DS1 becomes X, then DS2 OFF also
        ' becomes X, and so on.
        For i As Integer = 2 To 31
            str = "select id_work,work_year,work_month,personid, " & _
                " DS" & (i - 1) & ", DS" & i & ", ckh" & i & "" & _
                " from tam_work where work_year>=2014 and DS" & i & " = 'OFF'"

            ' A fresh DataSet gives each day's query a table whose columns match that day's
            ' select.
            DsData2 = New DataSet
            Try
                DsData2.Tables("tam_work").Clear()
            Catch ex As Exception
            End Try
            MyData.GetDataset(DsData2, str, "tam_work", False)
            For Each r As DataRow In DsData2.Tables(0).Rows

                ' A previous day that is still OFF was either logged or could not be filled, so
                ' this day is logged too instead of copying OFF.
                If r("DS" & (i - 1)) & "" = "OFF" Then
                    DvPerson.RowFilter = "personid=" & r("personid")
                    If DvPerson.Count > 0 Then
                        Dim d As New Date(r("work_year"), r("work_month"), i)

                        sw.WriteLine("ข้อมูลผิดปกติ : " & DvPerson(0)("personcode") & " วันที่=" & d & "  มีข้อมูลกะงาน  OFF กรุณาเข้าไปแก้ไขด้วยตัวเอง  ")

                    End If
                Else
                    r("DS" & i) = r("DS" & (i - 1)) & ""
                    r("ckh" & i) = True
                End If
            Next

            ' Saves the filled day so that the next iteration sees it as the previous day.
            MyData.UpdateNoTry(DsData2, "tam_work")
        Next
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            sw.Close()
            fs.Close()
        End Try
        System.Diagnostics.Process.Start("notepad.exe", fs.Name)
    End Sub
End Class
