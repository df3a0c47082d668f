' Imports a user-chosen overtime text file into TAP_OTNormal, one record per usable line, after
' matching each line to an active employee and to that employee's scheduled shift for the day. The
' handler first loads employees and company shifts into one DataSet. For each line it gets the
' fields from Convert_OVerTime through tmpData and classifies the overtime as before-work "S" or
' after-work "E". It may move the record to the previous day or swap in a holiday shift, then
' saves it through one command that checks for a duplicate before inserting. Every outcome goes to
' importError.txt, and problems and correction notes are collected in an "Error" table, which is
' shown in Notepad and in frmShowExcelandSave at the end. Option Compare Text makes this file's
' string comparisons, such as shift times and the "E"/"S" checks, case-insensitive.
Option Compare Text

Imports System.IO

Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import on the UI thread, and only when the file dialog returns OK. nCount
    ''' counts every line read, nSave counts lines inserted or found as duplicates, nSaveError
    ''' counts blank lines and nError counts lines that were rejected.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim TextHoliday As String
        Dim R1 As DataRow
        Dim ds As New DataSet
        Dim Ds_Person As DataView
        Dim dbData As New Mydata(adoConn, "", "")
        Dim nCount As Integer = 0
        Dim nSave As Integer = 0
        Dim nSaveError As Integer = 0
        Dim nError As Integer = 0
        Dim arrFileName() As Long = {0, 0, 0}

        XtraProgressBar1.BarValue = 0

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        OpenFileDialog1.Title = "File OVERTIME"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' The "Error" table gets one row per rejected line, with Data_Error 1, and one
                ' note row per line saved after a correction, with Data_Error 0. P_ID numbers the
                ' rows 1, 2, 3 in the order they are added, and PersonID is always written as 0.
                Dim dtTable As New DataTable()
                dtTable.TableName = "Error"
                dtTable.Columns.Add(New DataColumn("P_ID", GetType(Long)))
                dtTable.Columns(0).AutoIncrement = True
                dtTable.Columns(0).AutoIncrementStep = 1
                dtTable.Columns(0).AutoIncrementSeed = 1

                dtTable.Columns.Add(New DataColumn("PersonID", GetType(Double)))
                dtTable.Columns.Add(New DataColumn("PersonCode", GetType(String)))
                dtTable.Columns.Add(New DataColumn("Name", GetType(String)))
                dtTable.Columns.Add(New DataColumn("WorkDate", GetType(Date)))
                dtTable.Columns.Add(New DataColumn("Type_", GetType(String)))
                dtTable.Columns.Add(New DataColumn("Shift_", GetType(String)))
                dtTable.Columns.Add(New DataColumn("Data_", GetType(String)))
                dtTable.Columns.Add(New DataColumn("MeMo_", GetType(String)))
                dtTable.Columns.Add(New DataColumn("Data_Error", GetType(Boolean)))
                dtTable.Columns.Add(New DataColumn("TEl_", GetType(String)))

                ds.Tables.Add(dtTable)

            Catch ex As Exception

            End Try


            ' Only employees with ResignStatus=1 are loaded. The left join keeps employees that
            ' have no detail row; their Tel comes back as DBNull, which the later & ""
            ' concatenations turn into empty text.
            sqlStr = "SELECT pnt_person.PersonID,PNT_PersonDetail.Tel,PersonCode,FnameE  ,FnameT ,LnameT  FROM PNT_Person left join PNT_PersonDetail on PNT_Person.PersonID = PNT_PersonDetail.PersonID  Where ResignStatus=1"
            dbData.GetDataset(ds, sqlStr, "Person", False)
            ' Ds_Person is re-filtered by PersonCode for each line, so Ds_Person(0) is the matched
            ' employee for the rest of that iteration.
            Ds_Person = New DataView(ds.Tables("Person"))

            ' These are the company's shift definitions. TimeIn and TimeOut are handled as "HH:mm"
            ' text: they are split on ":" to build times and compared as strings with the file's
            ' start and end times.
            sqlStr = " SELECT     TimeIn, TimeOut, Shift_Code   FROM   TAM_Shift  Where ID_Company=" & LoginTime.ID_Company
            dbData.GetDataset(ds, sqlStr, "TAM_Shift", False)
            Dim ds_Shift As DataView
            ' ds_Shift is a single view whose RowFilter is reassigned several times per line: by
            ' today's shift code, by the previous day's code, or by exact TimeIn/TimeOut.
            ' ds_Shift(0) therefore always reflects the most recent filter.
            ds_Shift = New DataView(ds.Tables("TAM_Shift"))

            ' The log is overwritten on each import because of FileMode.Create, and FileShare.Read
            ' lets it be read while still open. The TmpFileTime folder must already exist under
            ' the startup path, or FileStream throws before any line is read.
            Dim fsFile As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", IO.FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim swFile As New StreamWriter(fsFile)
            Try

            XtraProgressBar1.TextBegin = "Read Text File "
            xgp1.Visible = True
            xgp2.Visible = True

            'Save================================================================
            Dim sSQL As String
            ' The batch returns a single value: 0 when an undeleted record with the same person,
            ' date, start and end already exists, and 1 after inserting a new one. The
            ' placeholders are positional: the first four ? belong to the duplicate check and the
            ' next thirteen map to the insert columns in order. Data_Save, OT_Comment and Type_OT
            ' are filled in the SQL itself.
            sSQL = "if exists ( select * from TAP_OTNormal with(nolock) where PersonID=? and OT_Date=? and OT_TimeS =? and OT_TimeE =? and StatusDel=0 ) begin " & vbCrLf
            sSQL &= "     select 0 " & vbCrLf
            sSQL &= " end " & vbCrLf
            sSQL &= " else begin" & vbCrLf
            sSQL &= "    INSERT INTO TAP_OTNormal(PersonID,OT_Date,TypeOT,OT_TimeS,OT_TimeE,OT_TotalTime," & vbCrLf
            sSQL &= "        TypeOTBreak,OT_Money, Approve, User_Approve,CK_ShiftOrder2,StatusDel,ID_JobOT,Data_Save,OT_Comment,Type_OT )" & vbCrLf
            sSQL &= "        VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,getdate(),'TAS',0)" & vbCrLf
            sSQL &= "    select 1" & vbCrLf
            sSQL &= " end "

            ' This audit text is stored in User_Approve. It holds the user, a timestamp formatted
            ' with CIEn, the literal ImportWingSpan and the user again, and is cut to at most 100
            ' characters.
            Dim TmpComment As String = LoginTime.L_User & "," & Date.Now.ToString("d/MMM/yy HH:mm", CIEn) & ",ImportWingSpan," & LoginTime.L_User
            If TmpComment.Length > 100 Then
                TmpComment = TmpComment.Substring(0, 100)
            End If

            ' One command is prepared before the loop, given new parameter values for every line
            ' that reaches SaveOT, and closed in the inner Finally.
            Dim cmdSQL2 As New connExecute("")
            cmdSQL2.sqlStr = sSQL
            cmdSQL2.cmdConnection()
            Try

            '=============================================================

            Dim allLines As String() = IO.File.ReadAllLines(OpenFileDialog1.FileName)
            Dim TotalLine As Integer = allLines.Count
            For Each lnTime As String In allLines
                nCount += 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If nCount Mod 20 = 0 Then
                        XtraProgressBar1.BarValue = (nCount / TotalLine) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ' DoEvents lets the form repaint and show progress during the long synchronous
                ' loop.
                Application.DoEvents()
                ' Whitespace-only lines count toward nSaveError rather than nError, and are
                ' subtracted from the total in the summary line.
                If lnTime.Trim = "" Then
                    nSaveError = nSaveError + 1
                    Continue For
                End If

                ' A non-empty result rejects the line. Otherwise the code below reads the parsed
                ' fields from tmpData: index 1 is the employee code, 3 is the date as yyyyMMdd, 5
                ' and 6 are the start and end as HHmm, and 7 is the total duration.
                Dim tmpError As String = Convert_OVerTime(lnTime)
                If tmpError.Trim <> "" Then
                    swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & " , " & tmpError)
                    nError += 1
                    Continue For
                End If

                ' The employee code is placed inside quotes in the filter. A line whose code
                ' matches no active employee is logged and gets an error row with no name or
                ' phone.
                Ds_Person.RowFilter = "PersonCode='" & tmpData(1) & "'"
                If Ds_Person.Count = 0 Then
                    swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & " , หารหัสพนักงาน  " & tmpData(1) & " ไม่พบ")
                    nError += 1

                    R1 = ds.Tables("Error").NewRow
                    R1("PersonID") = 0
                    R1("PersonCode") = tmpData(1)
                    R1("Name") = ""
                    R1("Type_") = "ไม่พบรหัสพนักงาน"
                    R1("Data_") = lnTime
                    R1("Data_Error") = 1
                    R1("Tel_") = ""
                    ' The date text is split by position: the first four characters give the year,
                    ' the next two the month and the last two the day.
                    R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                    ds.Tables("Error").Rows.Add(R1)

                    Continue For
                End If

                ' Tmpdate is midnight of the line's date. Every start, end and shift time below is
                ' added to it, and it may be moved back one day before saving.
                Dim Tmpdate As Date = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))

                ' Converts HHmm to HH:mm; for example, "1730" becomes "17:30".
                Dim strTimeS As String = tmpData(5).Substring(0, 2) & ":" & tmpData(5).Substring(2, 2)
                Dim strTimeE As String = tmpData(6).Substring(0, 2) & ":" & tmpData(6).Substring(2, 2)

                ' 24:00 is rewritten as 00:00. An end of 24:00 therefore lands at the start of the
                ' line's own date, and matches shift times stored as "00:00".
                strTimeS = Replace(strTimeS, "24:00", "00:00")
                strTimeE = Replace(strTimeE, "24:00", "00:00")

                ' The first two characters are hours and the third must be 0 or 5, for a whole or
                ' half hour: "025" becomes "02:30" and "080" becomes "08:00". Any other third
                ' character rejects the line.
                Dim strTotalTime As String = tmpData(7).Substring(0, 2)
                Select Case tmpData(7).Substring(2, 1)
                    Case "0"
                        strTotalTime &= ":00"
                    Case "5"
                        strTotalTime &= ":30"
                    Case Else
                        nError += 1
                        swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & " , รวมเวลาผิด")

                        R1 = ds.Tables("Error").NewRow
                        R1("PersonID") = 0
                        R1("PersonCode") = tmpData(1)
                        R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                        R1("Type_") = "รวมเวลาผิด"

                        R1("Data_") = lnTime
                        R1("Data_Error") = 1
                        R1("Tel_") = Ds_Person(0)("tel") & ""

                        R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                        ds.Tables("Error").Rows.Add(R1)


                        Continue For

                End Select

                '=============================================================
                Try
                    ' Before the first lookup ds has no "Shift" table, so the indexer returns
                    ' Nothing and the resulting exception is swallowed. On later lines, clearing
                    ' removes the previous lookup's rows so Rows(0) is not read from an earlier
                    ' line.
                    ds.Tables("Shift").Rows.Clear()
                Catch ex As Exception

                End Try
                ' TAM_Work keeps one row per employee per month, with per-day columns DS<day> for
                ' the shift code and CKH<day> for the holiday flag. The day number chooses the
                ' column; for example, the 7th reads DS7 and CKH7. id_work identifies the row for
                ' the later holiday update.
                sqlStr = " SELECT   TAM_Work.DS" & Tmpdate.Day & " as Shift  ,TAM_Work.CKH" & Tmpdate.Day & " as Holiday,id_work   FROM TAM_Work  Where  PersonID= " & Ds_Person(0)("PersonID") & " and  Work_Year = " & Tmpdate.Year & " and work_Month= " & Tmpdate.Month
                dbData.GetDataset(ds, sqlStr, "Shift", False)
                ' If the person has no TAM_Work row for that month, the line is rejected in the
                ' final Else.
                If ds.Tables("Shift").Rows.Count > 0 Then
                    ds_Shift.RowFilter = "Shift_Code='" & ds.Tables("Shift").Rows(0)("Shift") & "" & "'"

                    If ds_Shift.Count = 0 Then

                        ' Separates an empty shift code for the day from a code that is missing in
                        ' the company's shift list. Both cases are counted once, after the If.
                        If ds.Tables("Shift").Rows(0)("Shift") & "" = "" Then
                            swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & "     " & tmpData(1) & " ไม่มีกะงาน  " & Format(Tmpdate, "dd-MMM-yy"))

                            R1 = ds.Tables("Error").NewRow
                            R1("PersonID") = 0
                            R1("PersonCode") = tmpData(1)
                            R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                            R1("Type_") = "ไม่มีกะงาน"

                            R1("Data_") = lnTime
                            R1("Data_Error") = 1
                            R1("Tel_") = Ds_Person(0)("tel") & ""
                            R1("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                            R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                            ds.Tables("Error").Rows.Add(R1)

                        Else
                            swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & " , ไม่พบกะงาน (จากการตั้งค่าบริษัท) " & ds.Tables("Shift").Rows(0)("Shift") & "")

                            R1 = ds.Tables("Error").NewRow
                            R1("PersonID") = 0
                            R1("PersonCode") = tmpData(1)
                            R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                            R1("Type_") = "ไม่พบกะงาน (จากการตั้งค่าบริษัท)"

                            R1("Data_") = lnTime
                            R1("Data_Error") = 1
                            R1("Tel_") = Ds_Person(0)("tel") & ""
                            R1("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                            R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                            ds.Tables("Error").Rows.Add(R1)
                        End If

                        nError += 1
                        Continue For
                    End If

                    '========================================
                    Dim sTimeS() As String = strTimeS.Split(":")
                    ' The hour and minute strings are converted implicitly. For example, "17:30"
                    ' added to Tmpdate gives 17:30 on the line's date.
                    Dim DtimeS As Date = Tmpdate.AddHours(sTimeS(0)).AddMinutes(sTimeS(1))

                    Dim sTimeE() As String = strTimeE.Split(":")
                    Dim DtimeE As Date = Tmpdate.AddHours(sTimeE(0)).AddMinutes(sTimeE(1))

                    ' The shift's TimeIn and TimeOut are placed on the same date. A shift ending
                    ' at 00:00 therefore gets an end time at the start of that day, not the next.
                    Dim sTimeS2() As String = (ds_Shift(0)("TimeIn") & "").Split(":")
                    Dim DtimeS2 As Date = Tmpdate.AddHours(sTimeS2(0)).AddMinutes(sTimeS2(1))

                    Dim sTimeE2() As String = (ds_Shift(0)("Timeout") & "").Split(":")
                    Dim DtimeE2 As Date = Tmpdate.AddHours(sTimeE2(0)).AddMinutes(sTimeE2(1))

                    ' A start at or after the shift end, and less than 4 hours after it, is "E"
                    ' (after work); anything else is "S" (before work). With a 08:00-17:00 shift,
                    ' a 17:00 start gives a gap of 0 and E, 21:30 gives 4h30 whose Hours is 4 and
                    ' S, and 06:00 is before the end and gives S.
                    If DtimeS >= DtimeE2 Then
                        Dim tsData As TimeSpan = DtimeS.Subtract(DtimeE2)
                        If tsData.Hours < 4 Then
                            tmpData(4) = "E"
                        Else
                            tmpData(4) = "S"
                        End If
                    Else
                        tmpData(4) = "S"
                    End If


                    ' The holiday flag comes from the day's CKH column and only labels the log and
                    ' error text here. Later branches test the flag again to choose how a mismatch
                    ' is handled.
                    TextHoliday = "--วันปกติ--"
                    If ds.Tables("Shift").Rows(0)("Holiday") = True Then
                        TextHoliday = "--วันหยุดปกติ--"
                    End If

                    If tmpData(4) = "E" Then

                        ' After-work overtime that starts exactly at shift end is accepted. Only a
                        ' 00:00 start triggers the previous-day check, because a 00:00 time was
                        ' placed at the start of the line's date.
                        If strTimeS = ds_Shift(0)("TimeOUT") Then

                            If strTimeS = "00:00" Then
                                ' This query on the previous day does not fetch id_work. It
                                ' replaces the Shift table and the ds_Shift filter for the rest of
                                ' this line.
                                Dim Tmpdate3 As Date = Tmpdate.AddDays(-1)


                                Try
                                    ds.Tables("Shift").Rows.Clear()
                                Catch ex As Exception

                                End Try
                                sqlStr = " SELECT   TAM_Work.DS" & Tmpdate3.Day & " as Shift  ,TAM_Work.CKH" & Tmpdate3.Day & " as Holiday   FROM TAM_Work  Where  PersonID= " & Ds_Person(0)("PersonID") & " and  Work_Year = " & Tmpdate3.Year & " and work_Month= " & Tmpdate3.Month
                                dbData.GetDataset(ds, sqlStr, "Shift", False)
                                If ds.Tables("Shift").Rows.Count > 0 Then
                                    ds_Shift.RowFilter = "Shift_Code='" & ds.Tables("Shift").Rows(0)("Shift") & "" & "'"
                                    If ds_Shift.Count = 0 Then

                                    Else
                                        ' The record moves back a day only when the previous day's
                                        ' shift also ends at 00:00. For example, with shifts of
                                        ' 16:00-00:00 and a line of 00:00-02:00, both the start
                                        ' and the shift end fall at the previous day's 00:00, so
                                        ' the gap is 0, the type is E and Tmpdate becomes the
                                        ' previous day. Any other outcome saves on the line's own
                                        ' date.
                                        If ds_Shift(0)("TimeOUT") = "00:00" Then
                                            sTimeS = strTimeS.Split(":")
                                            DtimeS = Tmpdate3.AddHours(sTimeS(0)).AddMinutes(sTimeS(1))

                                            sTimeE = strTimeE.Split(":")
                                            DtimeE = Tmpdate3.AddHours(sTimeE(0)).AddMinutes(sTimeE(1))

                                            sTimeS2 = (ds_Shift(0)("TimeIn") & "").Split(":")
                                            DtimeS2 = Tmpdate3.AddHours(sTimeS2(0)).AddMinutes(sTimeS2(1))

                                            sTimeE2 = (ds_Shift(0)("Timeout") & "").Split(":")
                                            DtimeE2 = Tmpdate3.AddHours(sTimeE2(0)).AddMinutes(sTimeE2(1))

                                            If DtimeS >= DtimeE2 Then
                                                Dim tsData As TimeSpan = DtimeS.Subtract(DtimeE2)
                                                If tsData.Hours < 4 Then
                                                    tmpData(4) = "E"
                                                    Tmpdate = Tmpdate3
                                                    swFile.WriteLine("Pass Line=" & nCount & " ," & lnTime & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & ds_Shift(0)("TimeIn") & "-" & ds_Shift(0)("TimeOUT") & TextHoliday & "] โอทีหลัง  " & strTimeS & "-" & strTimeE)

                                                    ' This note row has Data_Error 0 because the line is
                                                    ' still saved. Its WorkDate keeps the file's date
                                                    ' rather than the moved date.
                                                    R1 = ds.Tables("Error").NewRow
                                                    R1("PersonID") = 0
                                                    R1("PersonCode") = tmpData(1)
                                                    R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                                                    R1("Type_") = "ตรวจสอบกะงาน ย้อนวันแล้ว โอทีต่อเนื่องกัน " & TextHoliday
                                                    R1("Data_") = lnTime
                                                    R1("Data_Error") = 0
                                                    R1("Tel_") = Ds_Person(0)("tel") & ""
                                                    R1("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                                    R1("MeMo_") = "[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & ds_Shift(0)("TimeIn") & "-" & ds_Shift(0)("TimeOUT") & TextHoliday & "] โอทีหลัง  " & strTimeS & "-" & strTimeE
                                                    R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")

                                                    ds.Tables("Error").Rows.Add(R1)
                                                Else

                                                End If


                                            Else
                                            End If
                                        Else

                                        End If

                                    End If

                                Else
                                End If

                            End If


                        Else
                            ' After-work overtime that does not start at shift end is accepted
                            ' only on a holiday, and only if a company shift has exactly the
                            ' overtime's start and end as its TimeIn and TimeOut. On a normal day
                            ' it is rejected.
                            If ds.Tables("Shift").Rows(0)("Holiday") = True Then

                                ' This filter replaces the shift-code filter, so ds_Shift(0)
                                ' becomes the substitute shift.
                                ds_Shift.RowFilter = "TimeIn='" & strTimeS & "' and  TimeOut='" & strTimeE & "'"
                                If ds_Shift.Count > 0 Then

                                    Dim udCmd2 As New connExecute("")
                                    ' Writes the substitute shift code into this day's DS column.
                                    ' The month row comes from the first query's id_work, since
                                    ' the Shift table is not reloaded on this path. This command
                                    ' uses its own connection, closed in Finally, and the line
                                    ' then goes on to be saved as E.
                                    udCmd2.sqlStr = "update TAM_Work set DS" & Tmpdate.Day & "='" & ds_Shift(0)("Shift_Code") & "' where id_work=" & ds.Tables("Shift").Rows(0)("id_work")
                                    udCmd2.cmdConnection()
                                    Try
                                        udCmd2.ExecuteNonQuery()
                                    Finally
                                        udCmd2.Close()
                                    End Try


                                    ' The log shows the original shift code from the Shift table
                                    ' next to the substitute shift's times.
                                    swFile.WriteLine("Pass Line=" & nCount & " ," & lnTime & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & ds_Shift(0)("TimeIn") & "-" & ds_Shift(0)("TimeOUT") & TextHoliday & "] ข้อมูลไม่ตรง แต่เป็นวันหยุดปกติ  จึงหากะใหม่ใช้แทน " & strTimeS & "-" & strTimeE)

                                    R1 = ds.Tables("Error").NewRow
                                    R1("PersonID") = 0
                                    R1("PersonCode") = tmpData(1)
                                    R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                                    R1("Type_") = "ข้อมูลไม่ตรง แต่เป็นวันหยุดปกติ  จึงหากะใหม่ใช้แทน " & TextHoliday
                                    R1("Data_") = lnTime
                                    R1("Data_Error") = 0
                                    R1("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                    R1("Tel_") = Ds_Person(0)("tel") & ""
                                    R1("MeMo_") = "[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & ds_Shift(0)("TimeIn") & "-" & ds_Shift(0)("TimeOUT") & TextHoliday & "] โอทีหลัง  " & strTimeS & "-" & strTimeE
                                    R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                    ds.Tables("Error").Rows.Add(R1)


                                Else

                                    nError += 1
                                    swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & " --------------------------------------------------------[" & TextHoliday & "] หากะของวันหยุดปกติไม่พบ  " & strTimeS & "-" & strTimeE)

                                    R1 = ds.Tables("Error").NewRow
                                    R1("PersonID") = 0
                                    R1("PersonCode") = tmpData(1)
                                    R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                                    R1("Type_") = "ข้อมูลไม่ตรง เป็นวันหยุดปกติ  หากะใหม่ก็ไม่พบ " & TextHoliday
                                    R1("Data_") = lnTime
                                    R1("Data_Error") = 1
                                    R1("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                    R1("Tel_") = Ds_Person(0)("tel") & ""
                                    R1("MeMo_") = " โอทีหลัง  " & strTimeS & "-" & strTimeE
                                    R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                    ds.Tables("Error").Rows.Add(R1)

                                    Continue For
                                End If

                                '================================================

                            Else
                                ' A normal day whose after-work overtime does not start at shift
                                ' end is rejected.
                                nError += 1
                                swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & ds_Shift(0)("TimeIn") & "-" & ds_Shift(0)("TimeOUT") & TextHoliday & "] โอทีหลัง  " & strTimeS & "-" & strTimeE)

                                R1 = ds.Tables("Error").NewRow
                                R1("PersonID") = 0
                                R1("PersonCode") = tmpData(1)
                                R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                                R1("Type_") = "ข้อมูลไม่ตรง " & TextHoliday
                                R1("Data_") = lnTime
                                R1("Data_Error") = 1
                                R1("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                R1("Tel_") = Ds_Person(0)("tel") & ""
                                R1("MeMo_") = "[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & ds_Shift(0)("TimeIn") & "-" & ds_Shift(0)("TimeOUT") & TextHoliday & "] โอทีหลัง  " & strTimeS & "-" & strTimeE
                                R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")
                                ds.Tables("Error").Rows.Add(R1)

                                Continue For
                            End If

                        End If

                    Else

                        ' Before-work overtime that ends exactly at shift start is accepted as S
                        ' on the line's own date.
                        If strTimeE = ds_Shift(0)("TimeIn") Then

                        Else

                            ' Otherwise, on a normal day only, the line is tested as after-work
                            ' overtime of the previous day's shift. Holidays go straight to the
                            ' error block.
                            If ds.Tables("Shift").Rows(0)("Holiday") = False Then
                                Dim Tmpdate3 As Date = Tmpdate.AddDays(-1)
                                Try
                                    ds.Tables("Shift").Rows.Clear()
                                Catch ex As Exception

                                End Try
                                sqlStr = " SELECT   TAM_Work.DS" & Tmpdate3.Day & " as Shift  ,TAM_Work.CKH" & Tmpdate3.Day & " as Holiday   FROM TAM_Work  Where  PersonID= " & Ds_Person(0)("PersonID") & " and  Work_Year = " & Tmpdate3.Year & " and work_Month= " & Tmpdate3.Month
                                dbData.GetDataset(ds, sqlStr, "Shift", False)
                                If ds.Tables("Shift").Rows.Count > 0 Then
                                    ds_Shift.RowFilter = "Shift_Code='" & ds.Tables("Shift").Rows(0)("Shift") & "" & "'"
                                    If ds_Shift.Count = 0 Then

                                    Else
                                        sTimeS = strTimeS.Split(":")
                                        DtimeS = Tmpdate3.AddHours(sTimeS(0)).AddMinutes(sTimeS(1))

                                        sTimeE = strTimeE.Split(":")
                                        DtimeE = Tmpdate3.AddHours(sTimeE(0)).AddMinutes(sTimeE(1))

                                        sTimeS2 = (ds_Shift(0)("TimeIn") & "").Split(":")
                                        DtimeS2 = Tmpdate3.AddHours(sTimeS2(0)).AddMinutes(sTimeS2(1))

                                        sTimeE2 = (ds_Shift(0)("Timeout") & "").Split(":")
                                        DtimeE2 = Tmpdate3.AddHours(sTimeE2(0)).AddMinutes(sTimeE2(1))

                                        ' For example, take today's shift 08:00-17:00, the
                                        ' previous day's shift 16:00-00:00 and a line of
                                        ' 00:00-02:00. Today, 00:00 is before 17:00, so the line
                                        ' is S, and its 02:00 end differs from 08:00. On the
                                        ' previous day, the start and that shift's end are both at
                                        ' 00:00, so the gap is 0: the line becomes E and moves
                                        ' back a day. Had the previous day's shift been
                                        ' 08:00-17:00, the start would fall before its end and the
                                        ' line would be rejected.
                                        If DtimeS >= DtimeE2 Then
                                            If DtimeS.Subtract(DtimeE2).Hours < 4 Then
                                                tmpData(4) = "E"
                                                Tmpdate = Tmpdate3
                                                swFile.WriteLine("Pass Line=" & nCount & " ," & lnTime & " -------------------------------------------------------" & "-[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & ds_Shift(0)("TimeIn") & "-" & ds_Shift(0)("TimeOUT") & TextHoliday & "] โอทีหลัง  " & strTimeS & "-" & strTimeE)

                                                R1 = ds.Tables("Error").NewRow
                                                R1("PersonID") = 0
                                                R1("PersonCode") = tmpData(1)
                                                R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                                                R1("Type_") = "ข้อมูลไม่ตรง  แต่ตรวจสอบกะงานของ ย้อนวันแล้ว ต่อเนื่องกัน " & TextHoliday
                                                R1("Data_") = lnTime
                                                R1("Data_Error") = 0
                                                R1("Tel_") = Ds_Person(0)("tel") & ""
                                                R1("Shift_") = ds.Tables("Shift").Rows(0)("Shift") & ""
                                                R1("MeMo_") = "[" & ds.Tables("Shift").Rows(0)("Shift") & "  " & ds_Shift(0)("TimeIn") & "-" & ds_Shift(0)("TimeOUT") & TextHoliday & "] โอทีหลัง  " & strTimeS & "-" & strTimeE
                                                R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")

                                                ds.Tables("Error").Rows.Add(R1)

                                                ' Jumps over the error block to the save.
                                                GoTo SaveOT
                                            End If

                                        End If
                                    End If
                                End If
                            End If

                            ' Reached on holidays, when the previous day has no TAM_Work row or an
                            ' unknown shift code, or when the start is before the previous shift's
                            ' end or 4 or more hours after it.
                            nError += 1
                            swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & " -------------------------------------------------------" & TextHoliday & " " & strTimeS & "-" & strTimeE)

                            R1 = ds.Tables("Error").NewRow
                            R1("PersonID") = 0
                            R1("PersonCode") = tmpData(1)
                            R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                            R1("Type_") = "ข้อมูลไม่ตรง " & TextHoliday
                            R1("Data_") = lnTime
                            R1("Data_Error") = 1
                            R1("Tel_") = Ds_Person(0)("tel") & ""
                            R1("Shift_") = ""
                            R1("MeMo_") = TextHoliday & " โอทีก่อนเริ่มงาน  " & strTimeS & "-" & strTimeE
                            R1("WorkDate") = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2))).ToString("dd/MMM/yyyy")

                            ds.Tables("Error").Rows.Add(R1)
                            Continue For
                        End If
                    End If

                    '=============================================================
SaveOT:
                    ' Call order must match the placeholders. p1-p4 feed the duplicate check.
                    ' p5-p17 feed the insert in order: person, date, TypeOT, start, end, total,
                    ' TypeOTBreak "1", OT_Money 0, Approve "A", User_Approve audit text,
                    ' CK_ShiftOrder2 "1", StatusDel 0, ID_JobOT null. Reordering either side alone
                    ' puts values into the wrong columns.
                    cmdSQL2.sqlParameter_Value("@p1", "NM", Ds_Person(0)("PersonID"))
                    cmdSQL2.sqlParameter_Value("@p2", "D", Tmpdate)
                    cmdSQL2.sqlParameter_Value("@p3", "NV", strTimeS)
                    cmdSQL2.sqlParameter_Value("@p4", "NV", strTimeE)

                    cmdSQL2.sqlParameter_Value("@p5", "NM", Ds_Person(0)("PersonID"))
                    cmdSQL2.sqlParameter_Value("@p6", "D", Tmpdate)
                    cmdSQL2.sqlParameter_Value("@p7", "NV", tmpData(4))
                    cmdSQL2.sqlParameter_Value("@p8", "NV", strTimeS)
                    cmdSQL2.sqlParameter_Value("@p9", "NV", strTimeE)

                    cmdSQL2.sqlParameter_Value("@p10", "NV", strTotalTime) 'TotalTime
                    cmdSQL2.sqlParameter_Value("@p11", "NV", "1")

                    cmdSQL2.sqlParameter_Value("@p12", "I", 0)
                    cmdSQL2.sqlParameter_Value("@p13", "NV", "A") ' Approve
                    cmdSQL2.sqlParameter_Value("@p14", "NV", TmpComment)
                    cmdSQL2.sqlParameter_Value("@p15", "NV", "1")
                    cmdSQL2.sqlParameter_Value("@p16", "B", 0)
                    cmdSQL2.sqlParameter_Value("@p17", "NM", DBNull.Value)
                    '================================================

                    Try

                        ' 1 means a record was inserted. Any other result, such as the 0 from the
                        ' duplicate check, is logged as a warning but still counted in nSave, so
                        ' re-importing the same file reports those lines as passed without adding
                        ' records.
                        If cmdSQL2.ExecuteScalar("", Nothing) = 1 Then

                            nSave += 1
                            '========================================
                            If tmpData(4) = "S" Then
                                ' After a successful insert the type code is replaced by a
                                ' readable before-work or after-work label. The shown code does
                                ' not read it again.
                                tmpData(4) = "โอทีก่อนเริ่มงาน"
                            Else
                                tmpData(4) = "โอทีหลัง"
                            End If
                            '========================================
                        Else
                            nSave += 1
                            swFile.WriteLine("WARNING Line=" & nCount & " ," & lnTime & ",ข้อมูลซ้ำ อาจจะ import เข้าไปแล้ว")

                        End If

                    Catch ex As Exception
                        ' A database failure rejects only this line: it is counted, its message
                        ' and stack trace go into MeMo_, and the loop continues.
                        nError += 1
                        swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & " , " & ex.Message)

                        R1 = ds.Tables("Error").NewRow
                        R1("PersonID") = 0
                        R1("PersonCode") = tmpData(1)
                        R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                        R1("Type_") = "ข้อมูลไม่ตรง " & TextHoliday
                        R1("Data_") = lnTime
                        R1("Data_Error") = 1
                        R1("Tel_") = Ds_Person(0)("tel") & ""
                        R1("Shift_") = ""
                        R1("MeMo_") = "saveerror : " & ex.Message & vbCrLf & ex.StackTrace

                        ds.Tables("Error").Rows.Add(R1)

                        Continue For
                    End Try

                Else
                    ' The person has no TAM_Work row for the line's month.
                    swFile.WriteLine("ERROR Line=" & nCount & " ," & lnTime & " , ไม่พบการ กำหนดกะงานของพนักงาน  ")
                    nError += 1

                    R1 = ds.Tables("Error").NewRow
                    R1("PersonID") = 0
                    R1("PersonCode") = tmpData(1)
                    R1("Name") = Ds_Person(0)("FnameT") & "  " & Ds_Person(0)("LnameT")
                    R1("Type_") = "ข้อมูลไม่ตรง "
                    R1("Data_") = lnTime
                    R1("Data_Error") = 1
                    R1("Tel_") = Ds_Person(0)("tel") & ""
                    R1("Shift_") = ""
                    R1("MeMo_") = " ไม่พบการ กำหนดกะงานของพนักงาน  "

                    ds.Tables("Error").Rows.Add(R1)
                    Continue For


                End If

            Next
            Finally
                ' The shared command is closed even if the loop throws.
                cmdSQL2.Close()
            End Try
            swFile.WriteLine("===================")
            ' The total excludes blank lines. For example, 100 lines with 2 blank, 90 saved or
            ' duplicate and 8 rejected write 98, 90 and 8.
            swFile.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", nCount - nSaveError, nSave, nError)
            Finally
                ' The writer is closed before Notepad opens the log, so all written text is
                ' flushed to the file.
                swFile.Close()
                fsFile.Close()
            End Try

            XtraProgressBar1.BarValue = 100

            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            xgp1.Visible = False
            xgp2.Visible = False

            ' fsFile.Name still gives the log path after the stream is closed.
            System.Diagnostics.Process.Start("notepad.exe", fsFile.Name)

            Dim frm As New frmShowExcelandSave
            frm.ck = 1

            ' A copy is passed because a DataTable can belong to only one DataSet, and the
            ' original still belongs to ds. The copy is renamed "Export".
            Dim dt As DataTable = ds.Tables("Error").Copy
            dt.TableName = "Export"
            frm.ds_table.Tables.Add(dt)

            frm.ShowDialog()


        End If

    End Sub



End Class
