' Imports overtime records from a fixed-width text file that the user picks, and writes them to
' TAP_OTNormal. Each line is parsed into an employee code, a date and start and end times, and the
' code is matched to an active employee. The employee's shift for that day comes from TAM_Work,
' and the shift's times come from TAM_Shift. The code then sets the overtime type to "E" (after
' the shift) or "S" (before it), sometimes by checking the previous day's shift instead. Person
' and TAM_Shift are loaded once and filtered per line through DataViews, while the "Shift" table
' is cleared and refilled for every lookup. Each outcome goes to a text log that opens in Notepad,
' and many go to an "Error" table shown in frmShowExcelandSave.
Option Compare Text


Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole import in one pass on the UI thread. Cancelling the file dialog leaves
    ''' everything untouched.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Holds four tables by name: "Error" (report rows built here), "Person", "TAM_Shift" and
        ' the per-line "Shift" lookup.
        Dim ds As New DataSet
        Dim dataAccess As New Mydata(adoConn, "", "")
        ' Collects the log: one ERROR, WARNING or Pass line per notable input line, then a summary
        ' line. It is written to disk only after the loop.
        Dim sb As New Text.StringBuilder
        ' One row variable, reused for every report row added to the "Error" table.
        Dim dr1 As DataRow
        ' GetTempFileName creates an empty .tmp file. It is removed and only its name is kept. The .txt file
        ' is written once the loop ends.
        Dim targetFile_ As String = IO.Path.GetTempFileName
        IO.File.Delete(targetFile_)
        targetFile_ = IO.Path.ChangeExtension(targetFile_, ".txt")

        ' intpointer is the 1-based line number used in log messages. Counterall counts only blank
        ' lines, so the summary total is intpointer - Counterall.
        Dim intpointer, Counterall, CounterOK, counterError As Integer
        Dim c_date_table As Date
        Dim tmpOt_(2) As Long
        Dim Strshift As String
        Dim Wage_Type As String
        intpointer = 0 : Counterall = 0 : CounterOK = 0 : counterError = 0


        tmpOt_(0) = 0
        tmpOt_(1) = 0
        tmpOt_(2) = 0
        ' The progress bar is reset so a second import starts from zero.
        XtraProgressBar1.BarValue = 0
        With OpenFileDialog1
            .Filter = "Text File|*.txt|All File|*.*"
            .Title = "File OVERTIME"
        End With
        ' Every step below, including the database work, runs only after the user confirms a file.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Try 'dr
                ' Report table. P_ID numbers rows 1, 2, 3 in the order they are added. Data_Error
                ' is 1 for failed lines and 0 for lines that were saved but adjusted.
                Dim dt1 As New DataTable
                dt1.TableName = "Error"
                dt1.Columns.Add(New DataColumn("P_ID", GetType(Long)))
                dt1.Columns(0).AutoIncrement = True
                dt1.Columns(0).AutoIncrementStep = 1
                dt1.Columns(0).AutoIncrementSeed = 1
                dt1.Columns.Add(New DataColumn("PersonID", GetType(Double)))
                dt1.Columns.Add(New DataColumn("PersonCode", GetType(String)))
                dt1.Columns.Add(New DataColumn("Name", GetType(String)))
                dt1.Columns.Add(New DataColumn("WorkDate", GetType(Date)))
                dt1.Columns.Add(New DataColumn("Type_", GetType(String)))
                dt1.Columns.Add(New DataColumn("Shift_", GetType(String)))
                dt1.Columns.Add(New DataColumn("Data_", GetType(String)))
                dt1.Columns.Add(New DataColumn("MeMo_", GetType(String)))
                dt1.Columns.Add(New DataColumn("Data_Error", GetType(Boolean)))
                ' Rows below address this column as "Tel_". A DataColumnCollection name lookup
                ' falls back to a case-insensitive match when there is no exact one.
                dt1.Columns.Add(New DataColumn("TEl_", GetType(String)))
                ds.Tables.Add(dt1)


            Catch ex As Exception

            End Try
            ' Only employees with ResignStatus=1 are candidates. The left join keeps employees
            ' without a detail row; their Tel is null and becomes "" where it is concatenated with
            ' "".
            sqlStr = "SELECT pnt_person.PersonID,PNT_PersonDetail.Tel,PersonCode,FnameE  ,FnameT ,LnameT " & _
                " FROM PNT_Person left join PNT_PersonDetail on PNT_Person.PersonID = PNT_PersonDetail.PersonID " & _
                " Where ResignStatus=1"
            dataAccess.GetDataset(ds, sqlStr, "Person", False)
            ' Filtered by PersonCode for each line; the first match, viewPerson(0), supplies
            ' PersonID, name and phone.
            Dim viewPerson As New DataView(ds.Tables("Person"))

            ' Shift definitions for the logged-in company. TimeIn and TimeOut are later split on
            ' ":" and compared as text with the file's "HH:mm" times, so they are expected in that
            ' form.
            sqlStr = " SELECT     TimeIn, TimeOut, Shift_Code " & _
                "  FROM   TAM_Shift  Where ID_Company=" & LoginTime.ID_Company

            dataAccess.GetDataset(ds, sqlStr, "TAM_Shift", False)
            Dim viewShift As New DataView(ds.Tables("TAM_Shift"))

            XtraProgressBar1.TextBegin = "Read Text File "
            xgp1.Visible = True : xgp2.Visible = True
            ' The first four ? markers (person, date, start, end) feed the duplicate check against
            ' active rows (StatusDel=0). The next thirteen fill the INSERT. The batch returns 0
            ' when a matching row already exists and 1 after inserting. Data_Save, OT_Comment and
            ' Type_OT are fixed in the SQL as getdate(), 'TAS2' and 0.
            Dim sql4 As String = "if exists ( select * from TAP_OTNormal with(nolock) where PersonID=? and OT_Date=? and OT_TimeS =? and OT_TimeE =? and StatusDel=0 ) begin " & vbNewLine & _
                "     select 0 " & vbNewLine & _
                " end " & vbNewLine & _
                " else begin" & vbNewLine & _
                "    INSERT INTO TAP_OTNormal(PersonID,OT_Date,TypeOT,OT_TimeS,OT_TimeE,OT_TotalTime," & vbNewLine & _
                "        TypeOTBreak,OT_Money, Approve, User_Approve,CK_ShiftOrder2,StatusDel,ID_JobOT,Data_Save,OT_Comment,Type_OT )" & vbNewLine & _
                "        VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,getdate(),'TAS2',0)" & vbNewLine & _
                "    select 1" & vbNewLine & _
                " end "

            ' Built once per import: user, a timestamp formatted with the CIEn culture, and a
            ' source tag. It is cut to its first 100 characters.
            Dim OT_Comment As String = LoginTime.L_User & "," & Date.Now.ToString("d/MMM/yy HH:mm", CIEn) & ",ImportWingSpan," & LoginTime.L_User
            If OT_Comment.Length > 100 Then
                OT_Comment = OT_Comment.Substring(0, 100)
            End If
            ' A single command and connection serves every insert in the loop. The Finally below
            ' closes it even if the loop throws.
            Dim mycmd3 As New connExecute("")
            mycmd3.sqlStr = sql4
            mycmd3.cmdConnection()
            Try

            Dim objReader As String()

            ' The whole file is read into memory at once. Count_line is used only to scale the
            ' progress bar.
            objReader = IO.File.ReadAllLines(OpenFileDialog1.FileName)

            Dim Count_line As Integer = objReader.Count

            For Each strLine In objReader

                intpointer = intpointer + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If (intpointer Mod 20) = 0 Then XtraProgressBar1.BarValue = intpointer / Count_line * 100
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ' Lets the form repaint and handle input while the long loop runs.
                Call Application.DoEvents()


                ' Blank or whitespace-only lines are counted separately and never reach parsing or
                ' the report.
                If strLine.Trim = "" Then
                    Counterall = Counterall + 1
                    Continue For
                End If ' skip empty lines


                ' Fixed-width layout: chars 0-4 employee code, 5-7 a three-char field, 8-15 the
                ' date as yyyyMMdd, 16-19 start as HHmm, 20-23 end as HHmm. A line shorter than 24
                ' characters throws here and is logged as an error.
                Try
                    tmpData(1) = strLine.Substring(0, 5)
                    tmpData(2) = strLine.Substring(5, 3)
                    tmpData(3) = strLine.Substring(8, 8)
                    tmpData(4) = strLine.Substring(16, 4).Trim
                    tmpData(5) = strLine.Substring(20, 4).Trim
                    ' An impossible date, such as month 13 or day 32, makes the Date constructor
                    ' throw. The line is then rejected through the Catch below.
                    c_date_table = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))
                    ' The parsed results are discarded; these calls only check that each hour and
                    ' minute pair is plain digits. NumberStyles.None rejects signs and spaces, and
                    ' a trimmed time under four characters fails on Substring. Hour and minute
                    ' ranges are not checked here.
                    Integer.Parse(tmpData(4).Substring(0, 2), System.Globalization.NumberStyles.None)
                    Integer.Parse(tmpData(4).Substring(2, 2), System.Globalization.NumberStyles.None)
                    Integer.Parse(tmpData(5).Substring(0, 2), System.Globalization.NumberStyles.None)
                    Integer.Parse(tmpData(5).Substring(2, 2), System.Globalization.NumberStyles.None)

                Catch ex As Exception
                    ' Parse failures only reach the text log; no row is added to the "Error"
                    ' table.
                    sb.AppendLine("ERROR Line=" & intpointer & " ," & strLine & " , " & ex.Message)
                    counterError = counterError + 1
                    GoTo skip

                End Try


                ' An unknown or resigned employee code gets a report row with PersonID 0 and no
                ' name. The line is skipped.
                viewPerson.RowFilter = "PersonCode='" & tmpData(1) & "'"
                If viewPerson.Count = 0 Then
                    sb.AppendLine("ERROR Line=" & intpointer & " ," & strLine & " , หารหัสพนักงาน  " & tmpData(1) & " ไม่พบ")
                    counterError = counterError + 1
                    dr1 = ds.Tables("Error").NewRow
                    dr1("PersonID") = 0
                    dr1("PersonCode") = tmpData(1)
                    dr1("Name") = ""
                    dr1("Type_") = "ไม่พบรหัสพนักงาน"
                    dr1("Data_") = strLine

                    dr1("Data_Error") = 1
                    dr1("Tel_") = ""

                    dr1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                    ds.Tables("Error").Rows.Add(dr1)
                    GoTo skip
                End If

                ' Rebuilds "HH:mm" from the four digits, for example "1730" to "17:30". 24:00
                ' becomes 00:00, which DateTime accepts and the shift checks below compare
                ' against.
                Dim t_in As String = tmpData(4).Substring(0, 2) & ":" & tmpData(4).Substring(2, 2)
                Dim t_out As String = tmpData(5).Substring(0, 2) & ":" & tmpData(5).Substring(2, 2)
                t_in = Replace(t_in, "24:00", "00:00")
                t_out = Replace(t_out, "24:00", "00:00")

                ' Overtime length as "H:m" without zero padding. For example, 17:30 to 20:00 gives
                ' "2:30", and 18:00 to 18:05 gives "0:5". If the times can't form a DateTime, the
                ' value stays "" and is still saved.
                Dim ot_mi As String = ""

                Try


                    Dim arr1() As String = t_in.Split(":")
                    Dim time1 As New DateTime(2000, 1, 1, CInt(arr1(0)), CInt(arr1(1)), 0)
                    Dim arr2() As String = t_out.Split(":")
                    Dim time2 As New DateTime(2000, 1, 1, CInt(arr2(0)), CInt(arr2(1)), 0)
                    ' An end earlier than the start is taken as crossing midnight. For example,
                    ' 22:00 to 01:15 gives "3:15". Equal times give "0:0".
                    If time2 < time1 Then
                        time2 = time2.AddDays(1.0)
                    End If
                    Dim diff As TimeSpan = time2.Subtract(time1)
                    ot_mi = diff.Hours & ":" & diff.Minutes
                Catch ex As Exception

                End Try
                Try

                    ' Clears the previous line's shift row so Rows(0) below comes from this
                    ' lookup. On the first line the table doesn't exist yet, and the resulting
                    ' exception is swallowed.
                    ds.Tables("Shift").Rows.Clear()
                Catch ex As Exception

                End Try


                ' TAM_Work holds one row per person and month, with a column per day. For day 7
                ' the query reads DS7 as the shift code and CKH7 as the holiday flag. id_work is
                ' kept for the holiday shift update further down.
                sqlStr = " SELECT   TAM_Work.DS" & c_date_table.Day & " as Shift" & _
                                "  ,TAM_Work.CKH" & c_date_table.Day & " as Holiday,id_work" & _
                                "   FROM TAM_Work " & _
                                " Where  PersonID= " & viewPerson(0).Item("PersonID") & " and  Work_Year = " & c_date_table.Year & " and work_Month= " & c_date_table.Month
                dataAccess.GetDataset(ds, sqlStr, "Shift", False)
                ' No TAM_Work row for that person and month goes to the error branch at the end of
                ' the loop.
                If ds.Tables("Shift").Rows.Count > 0 Then
                    Strshift = ""

                    viewShift.RowFilter = "Shift_Code='" & ds.Tables("Shift").Rows(0).Item("Shift") & "'"
                    If viewShift.Count = 0 Then

                        ' An empty or null shift code (null & "" is "") means no shift is
                        ' assigned. A non-empty code that matches no company shift is reported
                        ' separately.
                        If ds.Tables("Shift").Rows(0).Item("Shift") & "" = "" Then

                            sb.AppendLine("ERROR Line=" & intpointer & " ," & strLine & "     " & tmpData(1) & " ไม่มีกะงาน  " & Format(c_date_table, "dd-MMM-yy"))
                            dr1 = ds.Tables("Error").NewRow

                            dr1("PersonID") = 0
                            dr1("PersonCode") = tmpData(1)
                            dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                            dr1("Type_") = "ไม่มีกะงาน"
                            dr1("Data_") = strLine
                            dr1("Data_Error") = 1
                            dr1("Tel_") = viewPerson(0).Item("tel") & ""
                            dr1("Shift_") = ds.Tables("Shift").Rows(0).Item("Shift") & ""
                            dr1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                            ds.Tables("Error").Rows.Add(dr1)


                        Else
                            sb.AppendLine("ERROR Line=" & intpointer & " ," & strLine & " , ไม่พบกะงาน (จากการตั้งค่าบริษัท) " & ds.Tables("Shift").Rows(0).Item("Shift") & "")
                            dr1 = ds.Tables("Error").NewRow
                            dr1("PersonID") = 0
                            dr1("PersonCode") = tmpData(1)
                            dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                            dr1("Type_") = "ไม่พบกะงาน (จากการตั้งค่าบริษัท)"
                            dr1("Data_") = strLine
                            dr1("Data_Error") = 1
                            dr1("Tel_") = viewPerson(0).Item("tel") & ""
                            dr1("Shift_") = ds.Tables("Shift").Rows(0).Item("Shift") & ""

                            dr1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                            ds.Tables("Error").Rows.Add(dr1)
                        End If

                        counterError = counterError + 1
                        GoTo skip

                    Else
                        Dim t_OT_in As String = t_in
                        Dim a() As String
                        Dim c_date_in As Date
                        Dim t_OT_out As String = t_out
                        Dim t_s_OT_in As Date
                        Dim t_s_OT_out As Date

                        Dim w As Date

                        ' All four moments are placed on the file's date: c_date_in is the
                        ' overtime start, t_s_OT_out the overtime end, t_s_OT_in the shift start,
                        ' and w the shift end. The string hour and minute parts are converted
                        ' implicitly by AddHours and AddMinutes.
                        a = t_OT_in.Split(":")
                        c_date_in = c_date_table.AddHours(a(0)).AddMinutes(a(1))
                        a = t_OT_out.Split(":")
                        t_s_OT_out = c_date_table.AddHours(a(0)).AddMinutes(a(1))
                        a = (viewShift(0).Item("TimeIn") & "").Split(":")
                        t_s_OT_in = c_date_table.AddHours(a(0)).AddMinutes(a(1))
                        a = (viewShift(0).Item("Timeout") & "").Split(":")
                        w = c_date_table.AddHours(a(0)).AddMinutes(a(1))

                        If w = c_date_table Then
                        End If
                        ' Overtime starting at or after the shift end by under four whole hours is
                        ' "E"; anything else is "S". diff.Hours drops minutes, so 3h59 counts as
                        ' E. Example with a shift ending at 17:00: a 17:30 start gives E, a 21:00
                        ' start gives S, and a 06:00 start (before the end) gives S.
                        If c_date_in >= w Then
                            Dim diff As TimeSpan = c_date_in.Subtract(w)
                            If diff.Hours < 4 Then
                                Strshift = "E"
                            Else
                                Strshift = "S"
                            End If
                        Else
                            Strshift = "S"
                        End If
                        ' The label comes from the day's CKH holiday flag. It appears in log and
                        ' report text only; it is not saved.
                        Wage_Type = "--วันปกติ--"
                        If ds.Tables("Shift").Rows(0).Item("Holiday") = True Then
                            Wage_Type = "--วันหยุดปกติ--"
                        End If
                        'เอา เวลา ออก มาลบ เรียลอน ถ้าน้อยกว่า 4 ชั่วโมง ให้เป็น นับเป็น เออลี่
                        If Strshift = "E" Then


                            ' E is accepted without further checks only when the overtime start
                            ' text equals the shift's TimeOUT exactly. For example, a start of
                            ' "17:00" after a shift ending at "17:00" goes straight to saving.
                            If t_OT_in = viewShift(0).Item("TimeOUT") Then

                                ' Midnight case. The code looks at the previous day's shift, and
                                ' if that shift also ends at 00:00 and the overtime starts within
                                ' four hours, the record is dated to the previous day. If the
                                ' check fails, the line still falls through to saving with today's
                                ' date.
                                If t_OT_in = "00:00" Then
                                    ' AddDays handles month and year rollover. Because the query
                                    ' uses t_d.Year and t_d.Month, a line on the 1st reads the
                                    ' previous month's TAM_Work row.
                                    Dim t_d As Date = c_date_table.AddDays(-1)
                                    Try
                                        ds.Tables("Shift").Rows.Clear()
                                    Catch ex As Exception

                                    End Try


                                    sqlStr = " SELECT   TAM_Work.DS" & t_d.Day & " as Shift" & _
                                                    "  ,TAM_Work.CKH" & t_d.Day & " as Holiday" & _
                                                    "   FROM TAM_Work " & _
                                                    " Where  PersonID= " & viewPerson(0).Item("PersonID") & " and  Work_Year = " & t_d.Year & " and work_Month= " & t_d.Month
                                    dataAccess.GetDataset(ds, sqlStr, "Shift", False)
                                    If ds.Tables("Shift").Rows.Count > 0 Then


                                        viewShift.RowFilter = "Shift_Code='" & ds.Tables("Shift").Rows(0).Item("Shift") & "'"


                                        If viewShift.Count = 0 Then

                                        Else
                                            If viewShift(0).Item("TimeOUT") = "00:00" Then
                                                a = t_OT_in.Split(":")
                                                c_date_in = t_d.AddHours(a(0)).AddMinutes(a(1))
                                                a = t_OT_out.Split(":")
                                                t_s_OT_out = t_d.AddHours(a(0)).AddMinutes(a(1))
                                                a = (viewShift(0).Item("TimeIn") & "").Split(":")
                                                t_s_OT_in = t_d.AddHours(a(0)).AddMinutes(a(1))
                                                a = (viewShift(0).Item("Timeout") & "").Split(":")
                                                w = t_d.AddHours(a(0)).AddMinutes(a(1))

                                                If c_date_in >= w Then
                                                    Dim diff As TimeSpan = c_date_in.Subtract(w)
                                                    If diff.Hours < 4 Then
                                                        Strshift = "E"
                                                        c_date_table = t_d

                                                        ' Data_Error 0 marks this report row as
                                                        ' informational: the line is saved, but under the
                                                        ' previous day's date.
                                                        sb.AppendLine("Pass Line=" & intpointer & " ," & strLine & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0).Item("Shift") & "  " & viewShift(0).Item("TimeIn") & "-" & viewShift(0).Item("TimeOUT") & Wage_Type & "] โอทีหลัง  " & t_in & "-" & t_out)
                                                        dr1 = ds.Tables("Error").NewRow
                                                        dr1("PersonID") = 0
                                                        dr1("PersonCode") = tmpData(1)
                                                        dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                                                        dr1("Type_") = "ตรวจสอบกะงาน ย้อนวันแล้ว โอทีต่อเนื่องกัน " & Wage_Type
                                                        dr1("Data_") = strLine
                                                        dr1("Data_Error") = 0
                                                        dr1("Tel_") = viewPerson(0).Item("tel") & ""
                                                        dr1("Shift_") = ds.Tables("Shift").Rows(0).Item("Shift") & ""
                                                        dr1("MeMo_") = "[" & ds.Tables("Shift").Rows(0).Item("Shift") & "  " & viewShift(0).Item("TimeIn") & "-" & viewShift(0).Item("TimeOUT") & Wage_Type & "] โอทีหลัง  " & t_in & "-" & t_out
                                                        dr1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                                        ds.Tables("Error").Rows.Add(dr1)

                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If


                            ElseIf ds.Tables("Shift").Rows(0).Item("Holiday") = True Then

                                ' On a holiday the code looks for any company shift whose TimeIn
                                ' and TimeOut exactly equal the overtime times. The first match
                                ' becomes that day's shift in TAM_Work, and the overtime is saved
                                ' as E.
                                viewShift.RowFilter = "TimeIn='" & t_in & "' and  TimeOut='" & t_out & "'"

                                If viewShift.Count > 0 Then
                                    ' The update uses its own short-lived connection, closed in
                                    ' Finally, separate from the insert command.
                                    Dim mycmd1 As New connExecute("")
                                    mycmd1.sqlStr = "update TAM_Work set DS" & c_date_table.Day & "='" & viewShift(0).Item("Shift_Code") & "' where id_work=" & ds.Tables("Shift").Rows(0).Item("id_work")
                                    mycmd1.cmdConnection()
                                    Try
                                        mycmd1.ExecuteNonQuery()
                                    Finally
                                        mycmd1.Close()
                                    End Try

                                    sb.AppendLine("Pass Line=" & intpointer & " ," & strLine & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0).Item("Shift") & "  " & viewShift(0).Item("TimeIn") & "-" & viewShift(0).Item("TimeOUT") & Wage_Type & "] ข้อมูลไม่ตรง แต่เป็นวันหยุดปกติ  จึงหากะใหม่ใช้แทน " & t_in & "-" & t_out)


                                    dr1 = ds.Tables("Error").NewRow
                                    dr1("PersonID") = 0
                                    dr1("PersonCode") = tmpData(1)
                                    dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                                    dr1("Type_") = "ข้อมูลไม่ตรง แต่เป็นวันหยุดปกติ  จึงหากะใหม่ใช้แทน " & Wage_Type
                                    dr1("Data_") = strLine
                                    dr1("Data_Error") = 0
                                    dr1("Shift_") = ds.Tables("Shift").Rows(0).Item("Shift") & ""
                                    dr1("Tel_") = viewPerson(0).Item("tel") & ""
                                    dr1("MeMo_") = "[" & ds.Tables("Shift").Rows(0).Item("Shift") & "  " & viewShift(0).Item("TimeIn") & "-" & viewShift(0).Item("TimeOUT") & Wage_Type & "] โอทีหลัง  " & t_in & "-" & t_out
                                    dr1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                    ds.Tables("Error").Rows.Add(dr1)
                                    GoTo ProcessSave
                                End If

                                ' Holiday with no shift matching the times: reported with
                                ' Data_Error 1 and not saved.
                                counterError = counterError + 1
                                sb.AppendLine("ERROR Line=" & intpointer & " ," & strLine & " --------------------------------------------------------" & "[" & Wage_Type & "] หากะของวันหยุดปกติไม่พบ  " & t_in & "-" & t_out)

                                dr1 = ds.Tables("Error").NewRow
                                dr1("PersonID") = 0
                                dr1("PersonCode") = tmpData(1)
                                dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                                dr1("Type_") = "ข้อมูลไม่ตรง เป็นวันหยุดปกติ  หากะใหม่ก็ไม่พบ " & Wage_Type
                                dr1("Data_") = strLine
                                dr1("Data_Error") = 1
                                dr1("Shift_") = ds.Tables("Shift").Rows(0).Item("Shift") & ""
                                dr1("Tel_") = viewPerson(0).Item("tel") & ""
                                dr1("MeMo_") = " โอทีหลัง  " & t_in & "-" & t_out
                                dr1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                ds.Tables("Error").Rows.Add(dr1)
                                GoTo skip

                            Else
                                ' The overtime falls after the shift but does not start exactly at
                                ' its end, and the day is not a holiday: reported and not saved.
                                counterError = counterError + 1
                                sb.AppendLine("ERROR Line=" & intpointer & " ," & strLine & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0).Item("Shift") & "  " & viewShift(0).Item("TimeIn") & "-" & viewShift(0).Item("TimeOUT") & Wage_Type & "] โอทีหลัง  " & t_in & "-" & t_out)

                                dr1 = ds.Tables("Error").NewRow
                                dr1("PersonID") = 0
                                dr1("PersonCode") = tmpData(1)
                                dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                                dr1("Type_") = "ข้อมูลไม่ตรง " & Wage_Type
                                dr1("Data_") = strLine
                                dr1("Data_Error") = 1
                                dr1("Shift_") = ds.Tables("Shift").Rows(0).Item("Shift") & ""
                                dr1("Tel_") = viewPerson(0).Item("tel") & ""
                                dr1("MeMo_") = "[" & ds.Tables("Shift").Rows(0).Item("Shift") & "  " & viewShift(0).Item("TimeIn") & "-" & viewShift(0).Item("TimeOUT") & Wage_Type & "] โอทีหลัง  " & t_in & "-" & t_out
                                dr1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                ds.Tables("Error").Rows.Add(dr1)
                                GoTo skip
                            End If
                        Else
                            ' S is accepted without further checks only when the overtime ends
                            ' exactly at the shift's TimeIn. For example, 06:00-08:00 before a
                            ' shift starting at "08:00" goes straight to saving.
                            If t_OT_out = viewShift(0).Item("TimeIn") Then

                            Else
                                ' On a normal day, overtime that doesn't touch today's shift start
                                ' may instead continue the previous day's shift. Example:
                                ' yesterday's shift ends at 05:00 and the overtime runs
                                ' 06:00-09:00. The start is 1 hour after that end, so the line
                                ' becomes E dated yesterday. Holidays skip this check and go to
                                ' the error below.
                                If ds.Tables("Shift").Rows(0).Item("Holiday") = False Then
                                    Dim t_d As Date = c_date_table.AddDays(-1)
                                    Try
                                        ds.Tables("Shift").Rows.Clear()
                                    Catch ex As Exception

                                    End Try


                                    sqlStr = " SELECT   TAM_Work.DS" & t_d.Day & " as Shift" & _
                                                    "  ,TAM_Work.CKH" & t_d.Day & " as Holiday" & _
                                                    "   FROM TAM_Work " & _
                                                    " Where  PersonID= " & viewPerson(0).Item("PersonID") & " and  Work_Year = " & t_d.Year & " and work_Month= " & t_d.Month
                                    dataAccess.GetDataset(ds, sqlStr, "Shift", False)
                                    If ds.Tables("Shift").Rows.Count > 0 Then
                                        viewShift.RowFilter = "Shift_Code='" & ds.Tables("Shift").Rows(0).Item("Shift") & "'"

                                        If viewShift.Count = 0 Then

                                        Else


                                            a = t_OT_in.Split(":")
                                            c_date_in = t_d.AddHours(a(0)).AddMinutes(a(1))
                                            a = t_OT_out.Split(":")
                                            t_s_OT_out = t_d.AddHours(a(0)).AddMinutes(a(1))
                                            a = (viewShift(0).Item("TimeIn") & "").Split(":")
                                            t_s_OT_in = t_d.AddHours(a(0)).AddMinutes(a(1))
                                            a = (viewShift(0).Item("Timeout") & "").Split(":")
                                            w = t_d.AddHours(a(0)).AddMinutes(a(1))

                                            ' Both moments sit on the previous date, so the gap is
                                            ' the overtime start minus the previous shift's
                                            ' TimeOut clock time. No day is added for shifts that
                                            ' cross midnight.
                                            If c_date_in >= w Then
                                                If c_date_in.Subtract(w).Hours < 4 Then
                                                    Strshift = "E"
                                                    c_date_table = t_d

                                                    sb.AppendLine("Pass Line=" & intpointer & " ," & strLine & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0).Item("Shift") & "  " & viewShift(0).Item("TimeIn") & "-" & viewShift(0).Item("TimeOUT") & Wage_Type & "] โอทีหลัง  " & t_in & "-" & t_out)
                                                    dr1 = ds.Tables("Error").NewRow
                                                    dr1("PersonID") = 0
                                                    dr1("PersonCode") = tmpData(1)
                                                    dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                                                    dr1("Type_") = "ข้อมูลไม่ตรง  แต่ตรวจสอบกะงานของ ย้อนวันแล้ว ต่อเนื่องกัน " & Wage_Type
                                                    dr1("Data_") = strLine
                                                    dr1("Data_Error") = 0
                                                    dr1("Tel_") = viewPerson(0).Item("tel") & ""
                                                    dr1("Shift_") = ds.Tables("Shift").Rows(0).Item("Shift") & ""
                                                    dr1("MeMo_") = "[" & ds.Tables("Shift").Rows(0).Item("Shift") & "  " & viewShift(0).Item("TimeIn") & "-" & viewShift(0).Item("TimeOUT") & Wage_Type & "] โอทีหลัง  " & t_in & "-" & t_out
                                                    dr1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                                    ds.Tables("Error").Rows.Add(dr1)
                                                    GoTo ProcessSave
                                                End If

                                            End If
                                        End If
                                    End If
                                End If

                                ' Reached on a holiday, or when the previous-day check finds no
                                ' row, no known shift, or no gap under four hours. The line is
                                ' reported and not saved.
                                counterError = counterError + 1
                                sb.AppendLine("ERROR Line=" & intpointer & " ," & strLine & " -------------------------------------------------------" & Wage_Type & " " & t_in & "-" & t_out)


                                dr1 = ds.Tables("Error").NewRow
                                dr1("PersonID") = 0
                                dr1("PersonCode") = tmpData(1)
                                dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                                dr1("Type_") = "ข้อมูลไม่ตรง " & Wage_Type
                                dr1("Data_") = strLine
                                dr1("Data_Error") = 1
                                dr1("Tel_") = viewPerson(0).Item("tel") & ""
                                dr1("Shift_") = ""
                                dr1("MeMo_") = Wage_Type & " โอทีก่อนเริ่มงาน  " & t_in & "-" & t_out
                                dr1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                ds.Tables("Error").Rows.Add(dr1)
                                GoTo skip
                            End If

                        End If

' Reached by falling through (E at the shift end, S right before the shift start, the midnight
' case) or by GoTo from the holiday and previous-day branches. c_date_table and Strshift hold the
' final date and type.
ProcessSave:


                        ' Values are added in the same order as the ? markers in sql4. The first
                        ' four repeat person, date, start and end for the duplicate check.
                        mycmd3.sqlParameter_Value("@p1", "NM", viewPerson(0).Item("PersonID"))
                        mycmd3.sqlParameter_Value("@p2", "D", c_date_table)
                        mycmd3.sqlParameter_Value("@p3", "NV", t_in)
                        mycmd3.sqlParameter_Value("@p4", "NV", t_out)

                        ' INSERT values in column order: PersonID, OT_Date, TypeOT = Strshift,
                        ' OT_TimeS, OT_TimeE, OT_TotalTime = ot_mi, then TypeOTBreak "1", OT_Money
                        ' 0, Approve "A", User_Approve = OT_Comment, CK_ShiftOrder2 "1", StatusDel
                        ' 0 and ID_JobOT null.
                        mycmd3.sqlParameter_Value("@p5", "NM", viewPerson(0).Item("PersonID"))
                        mycmd3.sqlParameter_Value("@p6", "D", c_date_table)
                        mycmd3.sqlParameter_Value("@p7", "NV", Strshift)
                        mycmd3.sqlParameter_Value("@p8", "NV", t_in)
                        mycmd3.sqlParameter_Value("@p9", "NV", t_out)
                        mycmd3.sqlParameter_Value("@p10", "NV", ot_mi)
                        mycmd3.sqlParameter_Value("@p11", "NV", "1")
                        mycmd3.sqlParameter_Value("@p12", "I", 0)
                        mycmd3.sqlParameter_Value("@p13", "NV", "A")
                        mycmd3.sqlParameter_Value("@p14", "NV", OT_Comment)
                        mycmd3.sqlParameter_Value("@p15", "NV", "1")
                        mycmd3.sqlParameter_Value("@p16", "B", 0)
                        mycmd3.sqlParameter_Value("@p17", "NM", DBNull.Value)


                        Try


                            ' A 0 result means an active row with the same person, date, start and
                            ' end already exists. It is still counted as passed and only logged as
                            ' a WARNING, so re-importing a file doesn't double the data.
                            If mycmd3.ExecuteScalar("", Nothing) = 1 Then
                                CounterOK = CounterOK + 1

                            Else
                                CounterOK = CounterOK + 1
                                sb.AppendLine("WARNING Line=" & intpointer & " ," & strLine & ",ข้อมูลซ้ำ อาจจะ import เข้าไปแล้ว")

                            End If

                        Catch ex As Exception
                            ' A database failure rejects only this line. Its report row carries
                            ' the message and stack trace in MeMo_ but leaves WorkDate empty.
                            counterError = counterError + 1
                            sb.AppendLine("ERROR Line=" & intpointer & " ," & strLine & " , " & "" & ex.Message)
                            dr1 = ds.Tables("Error").NewRow
                            dr1("PersonID") = 0
                            dr1("PersonCode") = tmpData(1)
                            dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                            dr1("Type_") = "ข้อมูลไม่ตรง " & Wage_Type
                            dr1("Data_") = strLine
                            dr1("Data_Error") = 1
                            dr1("Tel_") = viewPerson(0).Item("tel") & ""
                            dr1("Shift_") = ""
                            dr1("MeMo_") = "saveerror : " & ex.Message & vbNewLine & ex.StackTrace
                            ds.Tables("Error").Rows.Add(dr1)
                            GoTo skip
                        End Try

                    End If

                Else
                    ' The employee has no TAM_Work row for that year and month.
                    sb.AppendLine("ERROR Line=" & intpointer & " ," & strLine & " , ไม่พบการ กำหนดกะงานของพนักงาน  ")
                    counterError = counterError + 1
                    dr1 = ds.Tables("Error").NewRow
                    dr1("PersonID") = 0
                    dr1("PersonCode") = tmpData(1)
                    dr1("Name") = viewPerson(0).Item("FnameT") & "  " & viewPerson(0).Item("LnameT")
                    dr1("Type_") = "ข้อมูลไม่ตรง "
                    dr1("Data_") = strLine
                    dr1("Data_Error") = 1
                    dr1("Tel_") = viewPerson(0).Item("tel") & ""
                    dr1("Shift_") = ""
                    dr1("MeMo_") = " ไม่พบการ กำหนดกะงานของพนักงาน  "
                    ds.Tables("Error").Rows.Add(dr1)

                End If

skip:
            Next

            Finally
                ' Runs even when an exception escapes the loop, so the insert connection is always
                ' released.
                mycmd3.Close()
            End Try

            sb.AppendLine("===================")
            ' Summary: non-blank lines, passed, failed. For example, 10 lines with 2 blank, 6
            ' saved or duplicate and 2 rejected print 8, 6 and 2. Pass rows in the report are not
            ' failures.
            sb.AppendLine(String.Format("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", intpointer - Counterall, CounterOK, counterError))
            XtraProgressBar1.BarValue = 100
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xgp1.Visible = False : xgp2.Visible = False

            ' Written with Encoding.Default, the system ANSI code page, so the Thai messages show
            ' correctly only where that code page supports them. Notepad opens the file without
            ' waiting, and the file is not deleted afterwards.
            IO.File.WriteAllText(targetFile_, sb.ToString, System.Text.Encoding.Default)
            Process.Start("notepad.exe", targetFile_)
            Dim frm As New frmShowExcelandSave

            frm.ck = 1
            ' A DataTable can belong to only one DataSet, so a renamed copy of the report is
            ' handed to the form instead of the original.
            Dim dtExport As DataTable = ds.Tables("Error").Copy
            dtExport.TableName = "Export"
            frm.ds_table.Tables.Add(dtExport)

            ' Modal: the handler ends only after the report window closes.
            Call frm.ShowDialog()
        End If

    End Sub


End Class
