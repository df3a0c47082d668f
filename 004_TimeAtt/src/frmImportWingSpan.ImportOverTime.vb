' Imports a text file of overtime lines into TAP_OTNormal, checking each line against the employee
' list, the monthly work schedule in TAM_Work and the company shift definitions in TAM_Shift.
' Button2_Click loads persons and shifts into one shared DataSet, prepares a single parameterized
' check-then-insert command, then walks the file line by line. For each line it decides whether
' the overtime block falls after the shift (E) or before it (S), and sometimes moves it to the
' previous day's shift. Every rejected or adjusted line is written to a log file and added to an
' in-memory Error table, and both are shown to the user after the run. Option Compare Text makes
' the = comparisons of strings in this file, such as shift times and the S/E flag,
' case-insensitive.
Option Compare Text

Imports System.IO

Partial Public Class frmImportWingSpan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import on the UI thread and does nothing unless a file is chosen. A bad line
    ''' never stops the loop: it is logged and skipped. Only an unexpected exception outside the
    ''' per-line handling ends the run, and it closes the command and the log before being rethrown.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim da As String
        Dim ds As New DataSet
        Dim dr_ As DataRow, dectmp As String
        ' gC runs the read queries below, each filling a named table in ds. It is built on adoConn
        ' and reused for every lookup.
        Dim gC As New Mydata(adoConn, "", "")

        ' importAll counts every line read, including blank ones, and also serves as the line
        ' number in log messages. The summary subtracts rowEmpty from it.
        Dim importAll As Integer = 0
        Dim rowEmpty As Integer = 0
        Dim rowImportOK As Integer = 0
        Dim rowImportError As Integer = 0

        Dim DSDel(2) As Long

        DSDel(0) = 0
        DSDel(1) = 0
        DSDel(2) = 0


        ' Resets the bar so a second run starts from zero.
        XtraProgressBar1.BarValue = 0

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        OpenFileDialog1.Title = "File OVERTIME"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' เอาข้อมูลออก
            Try
                ' Collects one row per rejected line, and also one per line accepted only after an
                ' adjustment. After the run it is copied and shown to the user.
                Dim dt_Error As New DataTable
                dt_Error.TableName = "Error"

                dt_Error.Columns.Add(New DataColumn("P_ID", GetType(Int64)))
                ' P_ID numbers the rows 1, 2, 3 in the order they are added, so the displayed
                ' table keeps the file order.
                dt_Error.Columns(0).AutoIncrement = True
                dt_Error.Columns(0).AutoIncrementStep = 1
                dt_Error.Columns(0).AutoIncrementSeed = 1
                dt_Error.Columns.Add(New DataColumn("PersonID", GetType(Double)))
                dt_Error.Columns.Add(New DataColumn("PersonCode", GetType(String)))
                dt_Error.Columns.Add(New DataColumn("Name", GetType(String)))
                dt_Error.Columns.Add(New DataColumn("WorkDate", GetType(DateTime)))
                dt_Error.Columns.Add(New DataColumn("Type_", GetType(String)))
                dt_Error.Columns.Add(New DataColumn("Shift_", GetType(String)))
                dt_Error.Columns.Add(New DataColumn("Data_", GetType(String)))
                dt_Error.Columns.Add(New DataColumn("MeMo_", GetType(String)))
                ' Data_Error is 1 for a rejected line and 0 for a line that was accepted after a
                ' correction.
                dt_Error.Columns.Add(New DataColumn("Data_Error", GetType(Boolean)))
                ' Rows below assign Tel_, which reaches this TEl_ column because DataRow
                ' column-name lookup falls back to a case-insensitive match.
                dt_Error.Columns.Add(New DataColumn("TEl_", GetType(String)))
                ds.Tables.Add(dt_Error)
            Catch ex As Exception
            End Try

            'ข้อมูลคนงาน
            '---------------------------

            sqlStr = "SELECT pnt_person.PersonID,PNT_PersonDetail.Tel,PersonCode,FnameE  ,FnameT ,LnameT  FROM PNT_Person left join PNT_PersonDetail on PNT_Person.PersonID = PNT_PersonDetail.PersonID  Where ResignStatus=1"

            ' Loads only persons with ResignStatus=1, joined to their detail row for the phone
            ' number. The left join keeps persons without a detail row; their Tel is null and
            ' becomes empty text through the & "" used later.
            gC.GetDataset(ds, sqlStr, "Person", False)
            ' dtv_Person is re-filtered for each line, so after the Count check dtv_Person(0) is
            ' the person of the current line.
            Dim dtv_Person As DataView = New DataView(ds.Tables("Person"))
            '---------------
            sqlStr = " SELECT     TimeIn, TimeOut, Shift_Code   FROM   TAM_Shift  Where ID_Company=" & LoginTime.ID_Company
            ' Loads the company's shift definitions once. TimeIn and TimeOut are handled below as
            ' text split on ':'.
            gC.GetDataset(ds, sqlStr, "TAM_Shift", False)
            ' dtv_Shift is one shared view. Its RowFilter is reassigned for each line, by the
            ' previous-day lookups and by the holiday lookup, so each read of dtv_Shift(0) refers
            ' to the filter set most recently.
            Dim dtv_Shift As DataView = New DataView(ds.Tables("TAM_Shift"))
            '-----------------
            'การเก็บก  ่อน
            Dim fs As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            ' The log under TmpFileTime in the program folder is recreated on every run
            ' (FileMode.Create), which discards the previous log. FileShare.Read lets it be viewed
            ' while the import writes to it.
            Dim sr As New System.IO.StreamWriter(fs)

            XtraProgressBar1.TextBegin = "Read Text File "

            ' The progress controls are visible only during the import and are hidden again after
            ' the summary message.
            xgp1.Visible = True
            xgp2.Visible = True
            Dim s As String
            '  2----B99992----500310----20140510----S----------------040000--------235959

            Dim Excutecmd As connExecute


            '-----------------------------

            s = "if exists ( select * from TAP_OTNormal with(nolock) where PersonID=? and OT_Date=? and OT_TimeS =? and OT_TimeE =? and StatusDel=0 ) begin " & vbCrLf & _
                 "     select 0 " & vbCrLf & _
                " end " & vbCrLf & _
                " else begin" & vbCrLf & _
               "    INSERT INTO TAP_OTNormal(PersonID,OT_Date,TypeOT,OT_TimeS,OT_TimeE,OT_TotalTime," & vbCrLf & _
               "        TypeOTBreak,OT_Money, Approve, User_Approve,CK_ShiftOrder2,StatusDel,ID_JobOT,Data_Save,OT_Comment,Type_OT )" & vbCrLf & _
               "        VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,getdate(),'TAS',0)" & vbCrLf & _
               "    select 1" & vbCrLf & _
               " end "

            ' Stamp stored as User_Approve (@p14) on each inserted row: the user, the run time and
            ' the import name. It is built once, so every row of one run carries the same stamp.
            Dim tmpComment As String = LoginTime.L_User & "," & Date.Now.ToString("d/MMM/yy HH:mm", CIEn) & ",ImportWingSpan," & LoginTime.L_User

            ' Keeps at most the first 100 characters, so a long user name shortens the stamp
            ' instead of lengthening it.
            If tmpComment.Length > 100 Then tmpComment = tmpComment.Substring(0, 100)

            Excutecmd = New connExecute("")

            ' The statement looks for an undeleted row with the same person, date, start and end.
            ' It returns 0 if one exists; otherwise it inserts and returns 1. Its ? markers are
            ' positional: four for the check and thirteen for the insert. Data_Save, OT_Comment
            ' and Type_OT are fixed in the text.
            Excutecmd.sqlStr = s
            ' Opened once and reused for every line. It is closed after the loop, or in the Catch
            ' below.
            Excutecmd.cmdConnection()

            Try
            ' The whole file is read into memory first, so the line count is known for the
            ' progress percentage.
            Dim arrText() As String = File.ReadAllLines(OpenFileDialog1.FileName)
            Dim allRow As Integer = arrText.Count

            For Each tmpLine As String In arrText
                importAll += 1

                ' Once the bar reaches its maximum it is pinned to 100.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then

                    If importAll Mod 20 = 0 Then
                        XtraProgressBar1.BarValue = importAll / allRow * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If

                ' Lets the form repaint and handle events between lines, since the loop runs on
                ' the UI thread.
                Application.DoEvents()
                ' Whitespace-only lines count as empty and are left out of the summary total.
                If tmpLine.Trim = "" Then
                    rowEmpty += 1

                Else

                    ' A non-empty result from Convert_OVerTime is treated as this line's error
                    ' message. Only an empty result lets the line go on to use tmpData.
                    dectmp = Convert_OVerTime(tmpLine)
                    If dectmp.Trim <> "" Then
                        sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & " , " & dectmp)
                        rowImportError += 1

                    Else

                        ' tmpData(1) is used as the person code. It is matched only against the
                        ' persons loaded above.
                        dtv_Person.RowFilter = "PersonCode='" & tmpData(1) & "'"

                        If dtv_Person.Count = 0 Then
                            ' ไม่พบข้อมู                                 ลพนักงาน

                            sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & " , " & "หารหัสพนักงาน  " & tmpData(1) & " ไม่พบ")
                            rowImportError += 1


                            ' add Error
                            dr_ = ds.Tables("Error").NewRow()
                            ' PersonID is 0 in every Error row, so rows are told apart by
                            ' PersonCode and Data_.
                            dr_.Item("PersonID") = 0
                            dr_.Item("PersonCode") = tmpData(1)
                            dr_.Item("Name") = ""
                            dr_.Item("Type_") = "ไม่พบรหัสพนักงาน"
                            dr_.Item("Data_") = tmpLine
                            dr_.Item("Data_Error") = 1
                            dr_.Item("Tel_") = ""
                            ' tmpData(3) is read as yyyyMMdd; for example, "20140510" gives 10 May
                            ' 2014. The date is formatted as text and converted back when stored
                            ' in the DateTime column.
                            dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                            ds.Tables("Error").Rows.Add(dr_)

                        Else
                            ' From here on tmpdatedata is the date the overtime is booked on. The
                            ' previous-day checks below may move it back one day.
                            Dim tmpdatedata As Date = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))
                            ' The first four characters of the start and end fields become HH:mm,
                            ' for example "040000" gives "04:00".
                            Dim stime As String = tmpData(5).Substring(0, 2) & ":" & tmpData(5).Substring(2, 2)
                            Dim etime As String = tmpData(6).Substring(0, 2) & ":" & tmpData(6).Substring(2, 2)

                            ' Without this, 24:00 would never equal a shift time of 00:00, and
                            ' AddHours(24) below would land on the next day.
                            stime = Replace(stime, "24:00", "00:00")
                            etime = Replace(etime, "24:00", "00:00")

                            ' The total-time field gives whole hours in its first two characters
                            ' and a half-hour flag in the third. "035" becomes "03:30" and "030"
                            ' becomes "03:00"; any other third character rejects the line.
                            Dim typeTime As String = tmpData(7).Substring(0, 2)

                            Select Case tmpData(7).Substring(2, 1)
                                Case "0"
                                    typeTime &= ":00"
                                Case "5"
                                    typeTime &= ":30"
                                Case Else
                                    ' This rejection can use dtv_Person(0) because the person was
                                    ' found above.
                                    rowImportError += 1

                                    sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & " , " & "รวมเวลาผิด")


                                    dr_ = ds.Tables("Error").NewRow()
                                    dr_.Item("PersonID") = 0
                                    dr_.Item("PersonCode") = tmpData(1)
                                    dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                    dr_.Item("Type_") = "รวมเวลาผิด"
                                    dr_.Item("Data_") = tmpLine
                                    dr_.Item("Data_Error") = 1
                                    dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                    dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                    ds.Tables("Error").Rows.Add(dr_)
                                    ' Continue For skips the insert. The same pattern ends every
                                    ' rejected case below.
                                    Continue For

                            End Select

                            '----------------ตรวจสอบวันที่และกะงาน
                            'ข้อมูลกะงาน

                            Try
                                ' Empties the Shift table before each reload, so only this query's
                                ' rows are read. On the first line the table does not exist yet,
                                ' ds.Tables returns Nothing, and the resulting exception is
                                ' ignored.
                                ds.Tables("Shift").Rows.Clear()
                            Catch ex As Exception

                            End Try


                            ' The schedule row holds one column per day of the month, so the day
                            ' number picks the columns. For 10 May 2014, DS10 gives the shift code
                            ' and CKH10 the holiday flag, from that person's row for 2014 and
                            ' month 5. id_work is kept for the holiday update below.
                            sqlStr = " SELECT   TAM_Work.DS" & tmpdatedata.Day & " as Shift " & " ,TAM_Work.CKH" & tmpdatedata.Day & " as Holiday" & ",id_work  " & _
                                " FROM TAM_Work  Where  PersonID= " & dtv_Person(0)("PersonID") & " and  Work_Year = " & tmpdatedata.Year & _
                                " and work_Month= " & tmpdatedata.Month

                            gC.GetDataset(ds, sqlStr, "Shift", False)
                            ' Only the first schedule row is used, and its shift code is then
                            ' looked up among the company shifts.
                            If ds.Tables("Shift").Rows.Count > 0 Then
                                dtv_Shift.RowFilter = "Shift_Code='" & ds.Tables("Shift").Rows(0)("Shift") & "" & "'"
                            Else
                                ' No schedule row for that person and month rejects the line.
                                sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & " , " & "ไม่พบการ กำหนดกะงานของพนักงาน  ")
                                rowImportError += 1

                                dr_ = ds.Tables("Error").NewRow()
                                dr_.Item("PersonID") = 0
                                dr_.Item("PersonCode") = tmpData(1)
                                dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                dr_.Item("Type_") = "ข้อมูลไม่ตรง "
                                dr_.Item("Data_") = tmpLine
                                dr_.Item("Data_Error") = 1
                                dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                dr_.Item("Shift_") = ""
                                dr_("MeMo_") = " ไม่พบการ กำหนดกะงานของพนักงาน  "
                                ds.Tables("Error").Rows.Add(dr_)
                                Continue For
                            End If


                            ' The day has a schedule row, but its shift code is not among the
                            ' company shifts. An empty code is reported as having no shift, any
                            ' other code as a shift missing from the company setup; both are
                            ' rejected.
                            If dtv_Shift.Count = 0 Then

                                If ds.Tables("Shift").Rows(0)("Shift") & "" = "" Then
                                    sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & "     " & tmpData(1) & " ไม่มีกะงาน  " & Format(tmpdatedata, "dd-MMM-yy"))
                                    dr_ = ds.Tables("Error").NewRow()
                                    dr_.Item("PersonID") = 0
                                    dr_.Item("PersonCode") = tmpData(1)
                                    dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                    dr_.Item("Type_") = "ไม่มีกะงาน"
                                    dr_.Item("Data_") = tmpLine
                                    dr_.Item("Data_Error") = 1
                                    dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                    dr_.Item("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                    dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                    ds.Tables("Error").Rows.Add(dr_)

                                Else
                                    sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & " , " & "ไม่พบกะงาน (จากการตั้งค่าบริษัท) " & ds.Tables("Shift").Rows(0)("Shift") & "")

                                    dr_ = ds.Tables("Error").NewRow()
                                    dr_.Item("PersonID") = 0
                                    dr_.Item("PersonCode") = tmpData(1)
                                    dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                    dr_.Item("Type_") = "ไม่พบกะงาน (จากการตั้งค่าบริษัท)"
                                    dr_.Item("Data_") = tmpLine
                                    dr_.Item("Data_Error") = 1
                                    dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                    dr_.Item("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                    dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                    ds.Tables("Error").Rows.Add(dr_)


                                End If
                                ' Counted once here for both branches above.
                                rowImportError += 1
                                Continue For

                            End If

                            '----------
                            ' start time 

                            Dim s_stime As Date = tmpdatedata.AddHours(stime.Split(":")(0)).AddMinutes(stime.Split(":")(1))
                            ' All four times are placed on the booking date by adding the hours
                            ' and minutes parsed from the HH:mm text. A shift ending at midnight
                            ' gets its end at the start of that date, since TimeOut "00:00" adds
                            ' nothing.
                            Dim e_etime As Date = tmpdatedata.AddHours(etime.Split(":")(0)).AddMinutes(etime.Split(":")(1))
                            Dim s_shiftStart As Date = tmpdatedata.AddHours((dtv_Shift(0)("TimeIn") & "").Split(":")(0)).AddMinutes((dtv_Shift(0)("TimeIn") & "").Split(":")(1))
                            Dim e_Shiftend As Date = tmpdatedata.AddHours((dtv_Shift(0)("Timeout") & "").Split(":")(0)).AddMinutes((dtv_Shift(0)("Timeout") & "").Split(":")(1))

                            ' Classifies the block as after-work (E) if it starts at or after the
                            ' shift end with a gap under 4 hours, and as S otherwise. For a
                            ' 08:00-17:00 shift: 17:00-20:00 is E, 22:00-23:00 is S (gap 5 h), and
                            ' 06:00-08:00 is S.
                            If s_stime >= e_Shiftend Then

                                Dim fTime As TimeSpan = s_stime.Subtract(e_Shiftend)

                                ' TimeSpan.Hours is only the hours component, so a gap of 3 h 59
                                ' min still counts as under 4.
                                If fTime.Hours < 4 Then
                                    tmpData(4) = "E"
                                Else
                                    tmpData(4) = "S"

                                End If

                            Else
                                tmpData(4) = "S"
                            End If

                            ' da is a day-type label appended to log lines and to the Type_ and
                            ' MeMo_ texts. It switches to the holiday label when the schedule
                            ' marks the day as a holiday.
                            da = "--วันปกติ--"

                            If ds.Tables("Shift").Rows(0)("Holiday") = True Then
                                da = "--วันหยุดปกติ--"
                            End If


                            ' For after-work blocks, a start exactly at the shift end is accepted;
                            ' if that end is midnight, the block may move to the previous day. Any
                            ' other start is accepted only on a scheduled holiday that has a
                            ' company shift with matching times.
                            If tmpData(4) = "E" Then

                                ' Compares the HH:mm text with the shift's TimeOut text, so both
                                ' must use the same format.
                                If stime = dtv_Shift(0)("TimeOUT") Then

                                    ' A shift ending 00:00 has its end at the start of this date,
                                    ' so a block starting 00:00 continues the previous day's
                                    ' shift. The previous day's schedule is checked before the
                                    ' block is moved.
                                    If stime = "00:00" Then
                                        ' ย้อนวัน
                                        Dim Ydate As Date = tmpdatedata.AddDays(-1)

                                        Try
                                            ds.Tables("Shift").Rows.Clear()
                                        Catch ex As Exception

                                        End Try


                                        ' Same day-column lookup for the previous day, which may
                                        ' fall in the previous month or year. For example, 1 Jan
                                        ' 2015 reads DS31 and CKH31 of December 2014. id_work is
                                        ' not selected here.
                                        sqlStr = " SELECT   TAM_Work.DS" & Ydate.Day & " as Shift " & " ,TAM_Work.CKH" & Ydate.Day & " as Holiday  " & _
                                            " FROM TAM_Work  Where  PersonID= " & dtv_Person(0)("PersonID") & " and  Work_Year = " & Ydate.Year & _
                                            " and work_Month= " & Ydate.Month

                                        gC.GetDataset(ds, sqlStr, "Shift", False)

                                        ' This reload replaces the Shift table and the dtv_Shift
                                        ' filter, so the Holiday and shift values used later for
                                        ' this line come from the previous day.
                                        If ds.Tables("Shift").Rows.Count > 0 Then
                                            dtv_Shift.RowFilter = "Shift_Code='" & ds.Tables("Shift").Rows(0)("Shift") & "" & "'"

                                            If dtv_Shift.Count > 0 Then
                                                ' Only a previous-day shift that also ends at 00:00
                                                ' moves the block. If any check here fails, the line
                                                ' keeps its own date and type E and is still
                                                ' inserted.
                                                If dtv_Shift(0)("TimeOUT") = "00:00" Then
                                                    ' Example: a block 00:00-02:00 dated 10 May after a
                                                    ' 16:00-00:00 shift on 9 May. The start is 9 May
                                                    ' 00:00, equal to the shift end, so the gap is 0
                                                    ' hours and the block is booked on 9 May.
                                                    s_stime = Ydate.AddHours(stime.Split(":")(0)).AddMinutes(stime.Split(":")(1))
                                                    e_etime = Ydate.AddHours(etime.Split(":")(0)).AddMinutes(etime.Split(":")(1))

                                                    s_shiftStart = Ydate.AddHours((dtv_Shift(0)("TimeIn") & "").Split(":")(0)).AddMinutes((dtv_Shift(0)("TimeIn") & "").Split(":")(1))
                                                    e_Shiftend = Ydate.AddHours((dtv_Shift(0)("Timeout") & "").Split(":")(0)).AddMinutes((dtv_Shift(0)("Timeout") & "").Split(":")(1))

                                                    If s_stime >= e_Shiftend Then

                                                        Dim fTime As TimeSpan = s_stime.Subtract(e_Shiftend)

                                                        If fTime.Hours < 4 Then
                                                            tmpData(4) = "E"
                                                            tmpdatedata = Ydate
                                                            sr.WriteLine("Pass Line=" & importAll & " ," & tmpLine & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & dtv_Shift(0)("TimeIn") & "-" & dtv_Shift(0)("TimeOUT") & da & "] โอทีหลัง  " & stime & "-" & etime)

                                                            dr_ = ds.Tables("Error").NewRow()
                                                            dr_.Item("PersonID") = 0
                                                            dr_.Item("PersonCode") = tmpData(1)
                                                            dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                                            dr_.Item("Type_") = "ตรวจสอบกะงาน ย้อนวันแล้ว โอทีต่อเนื่องกัน " & da
                                                            dr_.Item("Data_") = tmpLine
                                                            ' Listed for the user as an adjusted line, not
                                                            ' counted as an error.
                                                            dr_.Item("Data_Error") = 0
                                                            dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                                            dr_.Item("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                                            dr_("MeMo_") = "[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & dtv_Shift(0)("TimeIn") & "-" & dtv_Shift(0)("TimeOUT") & da & "] โอทีหลัง  " & stime & "-" & etime
                                                            dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                                            ds.Tables("Error").Rows.Add(dr_)

                                                        End If

                                                    End If

                                                Else
                                                    ' ย้อนวัน ไม่ตรง 00:00
                                                End If
                                            End If
                                        End If

                                    End If

                                Else

                                    ' On a holiday, an after-work block that does not start at the
                                    ' scheduled shift end is matched to a company shift with
                                    ' exactly the same TimeIn and TimeOut.
                                    If ds.Tables("Shift").Rows(0)("Holiday") = True Then
                                        ' This filter replaces the shift-code filter. For example,
                                        ' a block 08:00-17:00 finds a shift defined as
                                        ' 08:00-17:00.
                                        dtv_Shift.RowFilter = "TimeIn='" & stime & "' and  TimeOut='" & etime & "'"

                                        If dtv_Shift.Count > 0 Then
                                            Dim ExcuteUpdate As connExecute = New connExecute("")
                                            ' Writes the matched shift code into that day's DS
                                            ' column of the schedule row found above (id_work).
                                            ' The overtime row itself is inserted afterwards.
                                            ExcuteUpdate.sqlStr = "update TAM_Work set DS" & tmpdatedata.Day & "='" & dtv_Shift(0)("Shift_Code") & "' where id_work=" & ds.Tables("Shift").Rows(0)("id_work")

                                            ExcuteUpdate.cmdConnection()
                                            Try
                                                ' Uses its own connection, which is closed even if
                                                ' the update fails.
                                                ExcuteUpdate.ExecuteNonQuery()
                                            Finally
                                                ExcuteUpdate.Close()
                                            End Try

                                            sr.WriteLine("Pass Line=" & importAll & " ," & tmpLine & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & dtv_Shift(0)("TimeIn") & "-" & dtv_Shift(0)("TimeOUT") & da & "] ข้อมูลไม่ตรง แต่เป็นวันหยุดปกติ  จึงหากะใหม่ใช้แทน " & stime & "-" & etime)

                                            dr_ = ds.Tables("Error").NewRow()
                                            dr_.Item("PersonID") = 0
                                            dr_.Item("PersonCode") = tmpData(1)
                                            dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                            dr_.Item("Type_") = "ข้อมูลไม่ตรง แต่เป็นวันหยุดปกติ  จึงหากะใหม่ใช้แทน " & da
                                            dr_.Item("Data_") = tmpLine
                                            dr_.Item("Data_Error") = 0
                                            dr_.Item("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                            dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                            dr_("MeMo_") = "[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & dtv_Shift(0)("TimeIn") & "-" & dtv_Shift(0)("TimeOUT") & da & "] โอทีหลัง  " & stime & "-" & etime
                                            dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                            ds.Tables("Error").Rows.Add(dr_)
                                        Else
                                            ' No matching company shift on a holiday rejects the
                                            ' line.
                                            rowImportError += 1
                                            sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & " --------------------------------------------------------[" & da & "] หากะของวันหยุดปกติไม่พบ  " & stime & "-" & etime)


                                            dr_ = ds.Tables("Error").NewRow()
                                            dr_.Item("PersonID") = 0
                                            dr_.Item("PersonCode") = tmpData(1)
                                            dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                            dr_.Item("Type_") = "ข้อมูลไม่ตรง เป็นวันหยุดปกติ  หากะใหม่ก็ไม่พบ " & da
                                            dr_.Item("Data_") = tmpLine
                                            dr_.Item("Data_Error") = 1
                                            dr_.Item("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                            dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                            dr_("MeMo_") = " โอทีหลัง  " & stime & "-" & etime
                                            dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                            ds.Tables("Error").Rows.Add(dr_)

                                            Continue For

                                        End If

                                    Else
                                        ' On a working day, an after-work block that does not
                                        ' start at the shift end is rejected.
                                        rowImportError += 1

                                        ' ไม่ใช่วันหยุดปกติ
                                        sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & dtv_Shift(0)("TimeIn") & "-" & dtv_Shift(0)("TimeOUT") & da & "] โอทีหลัง  " & stime & "-" & etime)

                                        dr_ = ds.Tables("Error").NewRow()
                                        dr_.Item("PersonID") = 0
                                        dr_.Item("PersonCode") = tmpData(1)
                                        dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                        dr_.Item("Type_") = "ข้อมูลไม่ตรง " & da
                                        dr_.Item("Data_") = tmpLine
                                        dr_.Item("Data_Error") = 1
                                        dr_.Item("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                        dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                        dr_("MeMo_") = "[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & dtv_Shift(0)("TimeIn") & "-" & dtv_Shift(0)("TimeOUT") & da & "] โอทีหลัง  " & stime & "-" & etime
                                        dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                        ds.Tables("Error").Rows.Add(dr_)

                                        Continue For
                                        '---------------------------
                                    End If

                                End If

                            Else

                                ' กะเก่าตรงกะใหม่  
                                ' case ชุตหลังเป็น 00:00
                                '  case ชุตหลังเป็น 16:00
                                If etime = dtv_Shift(0)("TimeIn") Then
                                    ' case ชุดหลังตรงกะตอน เริ่มงานเลย
                                Else
                                    ' Before-work blocks that end exactly at the shift start are
                                    ' inserted unchanged (the empty branch above). Otherwise, on a
                                    ' working day, the block is accepted only as after-work
                                    ' overtime of the previous day's shift, starting less than 4
                                    ' hours after it ends. prevDayPass records that outcome.
                                    Dim prevDayPass As Boolean = False

                                    ' Holidays skip the previous-day check, so on a holiday a
                                    ' before-work block that does not end at the shift start is
                                    ' rejected.
                                    If ds.Tables("Shift").Rows(0)("Holiday") = False Then

                                        Dim Ydate As Date = tmpdatedata.AddDays(-1)
                                        Try
                                            ds.Tables("Shift").Rows.Clear()
                                        Catch ex As Exception

                                        End Try

                                        sqlStr = " SELECT   TAM_Work.DS" & Ydate.Day & " as Shift " & " ,TAM_Work.CKH" & Ydate.Day & " as Holiday  " & _
                                            " FROM TAM_Work  Where  PersonID= " & dtv_Person(0)("PersonID") & " and  Work_Year = " & Ydate.Year & _
                                            " and work_Month= " & Ydate.Month

                                        ' Replaces the Shift table with the previous day's
                                        ' schedule, as in the after-work path.
                                        gC.GetDataset(ds, sqlStr, "Shift", False)

                                        If ds.Tables("Shift").Rows.Count > 0 Then
                                            dtv_Shift.RowFilter = "Shift_Code='" & ds.Tables("Shift").Rows(0)("Shift") & "" & "'"

                                            If dtv_Shift.Count > 0 Then
                                                ' Example: 10 May has an 08:00-17:00 shift and the
                                                ' block is 00:00-02:00, which makes it S there. On 9
                                                ' May, with a 16:00-00:00 shift, both the shift end
                                                ' and the start fall on 9 May 00:00. The gap is 0,
                                                ' so the block becomes E on 9 May.
                                                s_stime = Ydate.AddHours(stime.Split(":")(0)).AddMinutes(stime.Split(":")(1))
                                                e_etime = Ydate.AddHours(etime.Split(":")(0)).AddMinutes(etime.Split(":")(1))

                                                s_shiftStart = Ydate.AddHours((dtv_Shift(0)("TimeIn") & "").Split(":")(0)).AddMinutes((dtv_Shift(0)("TimeIn") & "").Split(":")(1))
                                                e_Shiftend = Ydate.AddHours((dtv_Shift(0)("Timeout") & "").Split(":")(0)).AddMinutes((dtv_Shift(0)("Timeout") & "").Split(":")(1))

                                                If s_stime >= e_Shiftend Then


                                                    ' As above, only the hours component of the gap is
                                                    ' compared with 4.
                                                    If s_stime.Subtract(e_Shiftend).Hours < 4 Then
                                                        tmpData(4) = "E"
                                                        ' The insert below then uses the previous day as
                                                        ' OT_Date.
                                                        tmpdatedata = Ydate
                                                        sr.WriteLine("Pass Line=" & importAll & " ," & tmpLine & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & dtv_Shift(0)("TimeIn") & "-" & dtv_Shift(0)("TimeOUT") & da & "] โอทีหลัง  " & stime & "-" & etime)

                                                        dr_ = ds.Tables("Error").NewRow()
                                                        dr_.Item("PersonID") = 0
                                                        dr_.Item("PersonCode") = tmpData(1)
                                                        dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                                        dr_.Item("Type_") = "ข้อมูลไม่ตรง  แต่ตรวจสอบกะงานของ ย้อนวันแล้ว ต่อเนื่องกัน " & da
                                                        dr_.Item("Data_") = tmpLine
                                                        dr_.Item("Data_Error") = 0
                                                        dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                                        dr_.Item("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                                        dr_("MeMo_") = "[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & dtv_Shift(0)("TimeIn") & "-" & dtv_Shift(0)("TimeOUT") & da & "] โอทีหลัง  " & stime & "-" & etime
                                                        dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                                        ds.Tables("Error").Rows.Add(dr_)
                                                        prevDayPass = True

                                                    End If

                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Any failed step of the previous-day check ends here and
                                    ' rejects the line.
                                    If Not prevDayPass Then
                                        rowImportError += 1

                                        sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & " -------------------------------------------------------" & da & " " & stime & "-" & etime)

                                        dr_ = ds.Tables("Error").NewRow()
                                        dr_.Item("PersonID") = 0
                                        dr_.Item("PersonCode") = tmpData(1)
                                        dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                        dr_.Item("Type_") = "ข้อมูลไม่ตรง " & da
                                        dr_.Item("Data_") = tmpLine
                                        dr_.Item("Data_Error") = 1
                                        dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                        dr_.Item("Shift_") = ""
                                        dr_("MeMo_") = da & " โอทีก่อนเริ่มงาน  " & stime & "-" & etime
                                        dr_("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                        ds.Tables("Error").Rows.Add(dr_)

                                        Continue For
                                    End If
                                End If

                            End If
                            ' ตรวจสอบ ก่อนเริ่ม

                            Excutecmd.sqlParameter_Value("@p1", "NM", dtv_Person(0)("PersonID"))
                            ' Bound in the order of the ? markers: @p1-@p4 feed the duplicate
                            ' check, and @p5-@p17 feed the insert columns PersonID through
                            ' ID_JobOT. The person and date are bound twice because each marker
                            ' takes its own value.
                            Excutecmd.sqlParameter_Value("@p2", "D", tmpdatedata)
                            Excutecmd.sqlParameter_Value("@p3", "NV", stime)
                            Excutecmd.sqlParameter_Value("@p4", "NV", etime)
                            Excutecmd.sqlParameter_Value("@p5", "NM", dtv_Person(0)("PersonID"))
                            Excutecmd.sqlParameter_Value("@p6", "D", tmpdatedata)
                            ' The S or E decided above becomes TypeOT.
                            Excutecmd.sqlParameter_Value("@p7", "NV", tmpData(4)) 'S

                            Excutecmd.sqlParameter_Value("@p8", "NV", stime)
                            Excutecmd.sqlParameter_Value("@p9", "NV", etime)
                            ' OT_TotalTime comes from the file's total-time field, not from end
                            ' minus start.
                            Excutecmd.sqlParameter_Value("@p10", "NV", typeTime)
                            Excutecmd.sqlParameter_Value("@p11", "NV", "1")
                            Excutecmd.sqlParameter_Value("@p12", "I", 0)
                            Excutecmd.sqlParameter_Value("@p13", "NV", "A")
                            Excutecmd.sqlParameter_Value("@p14", "NV", tmpComment)
                            Excutecmd.sqlParameter_Value("@p15", "NV", "1")
                            ' StatusDel is bound as 0, matching the StatusDel=0 condition in the
                            ' duplicate check.
                            Excutecmd.sqlParameter_Value("@p16", "B", 0)
                            Excutecmd.sqlParameter_Value("@p17", "NM", DBNull.Value)

                            Try
                                ' 1 means the row was inserted. 0 means an undeleted row with the
                                ' same person, date, start and end already exists.
                                If CDbl(Excutecmd.ExecuteScalar("", Nothing)) = 1 Then
                                    rowImportOK += 1

                                    If tmpData(4) = "S" Then
                                        tmpData(4) = "โอทีก่อนเริ่มงาน"
                                    Else
                                        tmpData(4) = "โอทีหลัง"
                                    End If

                                Else
                                    ' saveFalse
                                    rowImportOK += 1
                                    ' Duplicates are logged as a warning but still counted as
                                    ' passed. Re-importing the same file therefore adds no rows
                                    ' and no errors.
                                    sr.WriteLine("WARNING Line=" & importAll & " ," & tmpLine & ",ข้อมูลซ้ำ อาจจะ import เข้าไปแล้ว")
                                End If

                            Catch ex As Exception

                                ' A database failure rejects only this line; the loop goes on with
                                ' the next one.
                                rowImportError += 1
                                sr.WriteLine("ERROR Line=" & importAll & " ," & tmpLine & " , " & ex.Message)

                                dr_ = ds.Tables("Error").NewRow()
                                dr_.Item("PersonID") = 0
                                dr_.Item("PersonCode") = tmpData(1)
                                dr_.Item("Name") = dtv_Person(0)("FnameT") & "  " & dtv_Person(0)("LnameT")
                                dr_.Item("Type_") = "ข้อมูลไม่ตรง " & da
                                dr_.Item("Data_") = tmpLine
                                dr_.Item("Data_Error") = 1
                                dr_.Item("Tel_") = dtv_Person(0)("tel") & ""
                                dr_.Item("Shift_") = ""
                                dr_("MeMo_") = "saveerror : " & ex.Message & vbCrLf & ex.StackTrace
                                ds.Tables("Error").Rows.Add(dr_)
                                Continue For

                            End Try
                        End If
                    End If
                End If
            Next
            Catch
                ' Releases the command connection and the log before rethrowing, so the log keeps
                ' the lines written so far.
                Excutecmd.Close()
                sr.Close()
                fs.Close()
                Throw
            End Try


            ' Closed only after the whole file has been processed, since every line reuses it.
            Excutecmd.Close()

            '----------------------------
            sr.WriteLine("===================")
            ' The total leaves out empty lines. For example, a file of 205 lines with 5 blank ones
            ' shows a total of 200.
            sr.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", (importAll - rowEmpty), rowImportOK, rowImportError)
            sr.Close()
            fs.Close()

            XtraProgressBar1.BarValue = 100
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            xgp1.Visible = False
            xgp2.Visible = False

            ' fs.Name still returns the path after the stream is closed, so the finished log opens
            ' in Notepad.
            System.Diagnostics.Process.Start("notepad.exe", fs.Name)


            Dim frmShow As New frmShowExcelandSave
            frmShow.ck = 1
            ' A copy is passed on because a DataTable can belong to only one DataSet, and ds still
            ' owns Error.
            Dim DTExport As DataTable = ds.Tables("Error").Copy
            DTExport.TableName = "Export"

            frmShow.ds_table.Tables.Add(DTExport)


            ' Shown modally, so the handler returns only after the user closes the result form.
            frmShow.ShowDialog()
            ' --------------------------------------------------------
        End If
    End Sub

End Class
