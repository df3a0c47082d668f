' Imports a shift schedule in two passes over text files the user picks: a WORKSCHED file of
' seven-day shift patterns, then a SCHEDASSIGN file that assigns staff to those patterns. Each
' WORKSCHED line becomes a row of dtset. Its time-in and time-out pairs are matched against
' TAM_Shift to get shift codes, and the codes are collected per tmpData(0) key in lstWork. The
' second file is read only when the first converts with no error. Each of its lines is checked
' against PNT_Person, dtset and lstWork and expanded into one tbSchedule row per day. Those rows
' are grouped by person, year and month and saved through TAM_Work; every pass and error goes to
' importError.txt, which Notepad opens at the end.
Option Compare Text

Imports System.IO
Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs both passes in order. totalseq1, sumError and totalNull count the WORKSCHED pass, then
    ''' are reset before the SCHEDASSIGN pass, so each pass writes its own totals line to the log.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim MyTable As New DataSet
        Dim MydataN As New Mydata(adoConn, "", "")

        Dim NoChk As Integer = 0
        Dim totalNull As Integer = 0
        Dim totalseq1 As Integer = 0
        Dim sumError As String = 0
        Dim iRun As Integer
        Dim Row_DataSource As DataRow

        Dim totalError() As Long = {0, 0, 0} 'ไม่มี รหัสพนักงานอยู่ , ไม่มีวินัน้นๆ , ไม่มี OT ธรรมดา 
        XtraProgressBar1.BarValue = 0

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        OpenFileDialog1.Title = "File WORKSCHED"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim lstWork As New Dictionary(Of String, Cls_WORKSCHED)

            Try
                MyTable.Tables("TAM_Shift").Clear()
            Catch ex As Exception

            End Try

            ' Loads only this company's shifts. The DataView over them is filtered once per day
            ' below to turn a time pair into a Shift_Code.
            sqlStr = " SELECT   Shift_Code, TimeIn, TimeOut FROM TAM_Shift Where  ID_Company  =" & Log_IDCompany
            MydataN.GetDataset(MyTable, sqlStr, "TAM_Shift", False)
            Dim dv As New DataView(MyTable.Tables("TAM_Shift"))


            Dim fileLogError As FileStream
            Dim wriError As StreamWriter

            ' FileMode.Create replaces the log from any earlier run. On both exit paths the writer
            ' is closed before Notepad is started on this file, so Notepad sees all the flushed
            ' text.
            fileLogError = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            wriError = New StreamWriter(fileLogError)
            Try

            NoChk = 0
            totalNull = 0
            XtraProgressBar1.TextBegin = "Read Text File "
            ' Holds one row per accepted WORKSCHED line, keyed by its line number. The SCHEDASSIGN
            ' pass finds rows here by FuncTion, Jobtype and Effecte_Date, then reads Expiry_Date
            ' and TotalSeq from the match.
            Dim dtset As New DataTable
            dtset.Columns.Add("Line", GetType(Double))
            dtset.Columns.Add("FuncTion", GetType(String))
            dtset.Columns.Add("Jobtype", GetType(String))
            dtset.Columns.Add("Effecte_Date", GetType(DateTime))
            dtset.Columns.Add("Expiry_Date", GetType(DateTime))
            dtset.Columns.Add("S1", GetType(String))
            dtset.Columns.Add("S2", GetType(String))
            dtset.Columns.Add("S3", GetType(String))
            dtset.Columns.Add("S4", GetType(String))
            dtset.Columns.Add("S5", GetType(String))
            dtset.Columns.Add("S6", GetType(String))
            dtset.Columns.Add("S7", GetType(String))
            dtset.Columns.Add("Flag", GetType(String))
            dtset.Columns.Add("TotalSeq", GetType(String))
            dtset.PrimaryKey = {dtset.Columns("Line")}


            '*** Datastring  
            Dim allData() As String

            allData = IO.File.ReadAllLines(OpenFileDialog1.FileName)
            Dim total_rec As Integer = allData.Count * 3
            ' Holds each time-pair filter that matched no shift. Because it is a set, a pair
            ' missing on many lines appears only once in the summary.
            Dim DaysExceptionHs As New HashSet(Of String)

            For Each Datastring As String In allData
                ' NoChk counts every line, blank ones included, so the number in log entries is
                ' the line's position in the file.
                NoChk += 1

                If Datastring.Trim <> "" Then
                    ' A True result is logged as a format error. Otherwise the fields are read
                    ' from tmpData by the indexes used below.
                    If Convert_Worksched(Datastring) = True Then
                        wriError.WriteLine(NoChk & " " & Datastring & " ,Convert Data Worksched Error รูปแบบไม่ถูกต้อง")
                        sumError += 1
                    Else

                        Dim newrw As DataRow = dtset.NewRow()

                        Try

                            newrw("Line") = NoChk
                            newrw("FuncTion") = tmpData(1)
                            newrw("Jobtype") = tmpData(3)

                            Dim entDate As Date
                            ' Dates are yyyyMMdd text: characters 0-3 give the year, 4-5 the month
                            ' and 6-7 the day. An invalid date makes the DateTime constructor
                            ' throw, and the Catch below logs and rejects the line.
                            entDate = New DateTime(Val(tmpData(4).Substring(0, 4)), Val(tmpData(4).Substring(4, 2)), Val(tmpData(4).Substring(6, 2)))
                            newrw("Effecte_Date") = entDate
                            Dim Expire_date As Date
                            Expire_date = New DateTime(Val(tmpData(5).Substring(0, 4)), Val(tmpData(5).Substring(4, 2)), Val(tmpData(5).Substring(6, 2)))
                            newrw("Expiry_Date") = Expire_date
                            newrw("Flag") = tmpData(7).Trim()
                            Dim Total_seq As Integer

                            ' CInt throws on a count that is not numeric. That exception is also
                            ' caught below and rejects the line.
                            Total_seq = CInt(tmpData(8).Trim())
                            newrw("TotalSeq") = Total_seq
                            Dim diffDate As TimeSpan = Expire_date.Subtract(entDate)
                            ' The span counts both ends. Effective day D with expiry D+6 differs
                            ' by 6 days, plus 1 gives 7, so TotalSeq must be 7.
                            If (diffDate.Days + 1 = Total_seq) Then
                                ' Each line carries seven days, each taking three fields: time-in
                                ' is at 10 + 3*iseq and time-out at 11 + 3*iseq. So iseq 0 reads
                                ' fields 10 and 11, iseq 6 reads 28 and 29, and the results fill
                                ' S1 to S7.
                                For iseq As Integer = 0 To 6
                                    ' Two blank fields mean no shift that day. Equal fields
                                    ' reading OFF mean a day off; under Option Compare Text the
                                    ' equality test ignores case.
                                    If (tmpData(10 + iseq * 3).Trim() = "" AndAlso tmpData(11 + iseq * 3).Trim() = "") Then
                                        newrw("S" & iseq + 1) = ""
                                    ElseIf (tmpData(10 + iseq * 3) = tmpData(11 + iseq * 3) AndAlso tmpData(11 + iseq * 3).ToUpper().Trim() = "OFF") Then
                                        newrw("S" & iseq + 1) = "OFF"
                                    Else
                                        Dim sqlShift As String

                                        ' Times are read as HHmm and rewritten as HH:mm to match
                                        ' TAM_Shift, so 0800 and 1700 become TimeIn='08:00' and
                                        ' TimeOut='17:00'. A field shorter than four characters
                                        ' makes Substring throw, and the Catch rejects the line.
                                        sqlShift = "TimeIn='" & tmpData(10 + iseq * 3).Substring(0, 2) & ":" & tmpData(10 + iseq * 3).Substring(2, 2) & "' and " _
                                                 & " TimeOut='" & tmpData(11 + iseq * 3).Substring(0, 2) & ":" & tmpData(11 + iseq * 3).Substring(2, 2) & "'"
                                        dv.RowFilter = sqlShift
                                        If dv.Count > 0 Then
                                            ' When several shifts share the same times, the first
                                            ' row of the view is used.
                                            newrw("S" & iseq + 1) = dv(0)("Shift_Code")
                                        Else
                                            ' Clearing the row rejects the whole line. The loop
                                            ' then stops, so the line is logged only once.
                                            newrw = Nothing 'จบการทำงาน
                                            wriError.WriteLine(NoChk & " " & sqlShift & "    " & Datastring & " ,Convert Data Worksched Error +-- ไม่พบกะงาน ")
                                            sumError += 1
                                            DaysExceptionHs.Add(sqlShift)
                                            Exit For

                                        End If
                                    End If
                                Next


                            Else
                                newrw = Nothing
                                wriError.WriteLine(NoChk & " " & Datastring & " , Convert Data Worksched Error ExpireDate - EffectiveDate <> Total Seq ")
                                sumError += 1


                            End If


                        Catch ex As Exception
                            newrw = Nothing
                            wriError.WriteLine(NoChk & " " & Datastring & " , Convert Data Worksched Error " & ex.Message)
                            sumError += 1

                        End Try

                        ' The entry for a key is created on its first line even when that line was
                        ' rejected above. Its TotalSeq, TXT and Line come only from that first
                        ' line.
                        If Not (lstWork.ContainsKey(tmpData(0))) Then

                            Dim newWork As New Cls_WORKSCHED

                            newWork.PK = tmpData(0)
                            newWork.TXT = Datastring
                            newWork.Line = NoChk
                            newWork.TotalSeq = CInt(tmpData(8).Trim)
                            lstWork.Add(tmpData(0), newWork)

                        End If
                        Dim cWork As Cls_WORKSCHED = lstWork(tmpData(0))


                        ' Only an accepted row adds to the pattern. Seven codes are appended in
                        ' day order, so n accepted lines with one key give 7*n codes, and each
                        ' accepted line overwrites EffectiveDate.
                        If Not (newrw Is Nothing) Then

                            Try
                                ' If Rows.Add throws, the codes below are not appended and the
                                ' line is counted as an error.
                                dtset.Rows.Add(newrw)
                                cWork.EffectiveDate = newrw("Effecte_Date")
                                cWork.ShiftList.Add(newrw("s1") & "")
                                cWork.ShiftList.Add(newrw("s2") & "")
                                cWork.ShiftList.Add(newrw("s3") & "")
                                cWork.ShiftList.Add(newrw("s4") & "")
                                cWork.ShiftList.Add(newrw("s5") & "")
                                cWork.ShiftList.Add(newrw("s6") & "")
                                cWork.ShiftList.Add(newrw("s7") & "")


                                totalseq1 = totalseq1 + 1


                            Catch ex As Exception
                                wriError.WriteLine(NoChk & " " & Datastring & " , ERROR101 " & ex.Message)
                                sumError += 1


                            End Try
                        End If
                    End If


                Else
                    totalNull = totalNull + 1

                End If

            Next

            ' Writes three totals: non-blank lines, accepted lines and errors.
            wriError.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", NoChk - totalNull, totalseq1, sumError)


            wriError.WriteLine("=========สรุป==========")
            If DaysExceptionHs.Count > 0 Then
                wriError.WriteLine("===========ช่วงเวลาที่ยังไม่มีในระบบ===========")

                For Each sE As String In DaysExceptionHs
                    wriError.WriteLine(sE)
                Next

            End If

            wriError.WriteLine("===========กะที่ Convert มาได้===========")
            Dim isError As Boolean = False
            ' A pattern passes when TotalSeq is a multiple of 7 and equals the number of codes
            ' gathered; TotalSeq 14 needs two accepted lines with that key. A pattern whose
            ' TotalSeq is not a multiple of 7 is written as neither PASS nor ERROR and does not
            ' set isError.
            For Each WorkSched As KeyValuePair(Of String, Cls_WORKSCHED) In lstWork

                If WorkSched.Value.TotalSeq Mod 7 = 0 Then
                    If WorkSched.Value.TotalSeq = WorkSched.Value.ShiftList.Count Then
                        Dim ShiftsSeq As String = ""
                        For Days As Integer = 0 To WorkSched.Value.ShiftList.Count - 1

                            ' Day k of the pattern is dated EffectiveDate plus k days, giving
                            ' comma-separated date=code pairs.
                            ShiftsSeq &= WorkSched.Value.EffectiveDate.AddDays(Days).ToShortDateString() & "=" & WorkSched.Value.ShiftList.Item(Days) & ","

                        Next
                        wriError.WriteLine("PASS Line={0} , DATA={1} , Shift={2} ", WorkSched.Value.Line, WorkSched.Value.TXT, ShiftsSeq)
                    Else
                        wriError.WriteLine("ERROR จำนวนกะไม่เท่ากับ Total Seq Line={0} , DATA={1} ", WorkSched.Value.Line, WorkSched.Value.TXT)
                        isError = True
                    End If
                End If

            Next


            ' Any line error or pattern mismatch ends the import here, before the second file is
            ' asked for, so nothing reaches the database.
            If (sumError > 0 OrElse isError) Then
                wriError.Close()
                fileLogError.Close()
                MessageBox.Show("Convert WORKSCHED Error", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                System.Diagnostics.Process.Start("notepad.exe", fileLogError.Name)
                Return
            Else

                wriError.WriteLine("============ส่วนของ=SCHEDASSIGN===============")
                totalseq1 = 0
                sumError = 0
                totalNull = 0
                'Load Person
                Dim Tcode As Integer

                Try
                    MyTable.Tables("Person").Clear()
                Catch ex As Exception

                End Try

                ' dv is reused, now over the PNT_Person rows with ResignStatus=1, to look up each
                ' assignment's staff code.
                sqlStr = "SELECT PersonID,PersonCode,FnameE FROM PNT_Person Where ResignStatus=1"
                MydataN.GetDataset(MyTable, sqlStr, "Person", False)
                dv = New DataView(MyTable.Tables("Person"))
                Tcode = 0


                ' Collects one row per person per day for saving. Year, Month and Day are stored
                ' as text, and the grouping below works on those values.
                Dim tbSchedule As DataTable
                tbSchedule = New DataTable
                tbSchedule.Columns.Add("PersonCode", GetType(String))
                tbSchedule.Columns.Add("Year", GetType(String))
                tbSchedule.Columns.Add("Month", GetType(String))
                tbSchedule.Columns.Add("Day", GetType(String))
                tbSchedule.Columns.Add("Shift", GetType(String))
                OpenFileDialog1.Title = "File SCHEDASSIGN"
                ' Cancelling the second dialog ends without saving. The log keeps the first pass
                ' results but is not opened.
                If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
                    wriError.Close()
                    fileLogError.Close()
                    Return
                End If
                Dim allSchedAssign() As String = IO.File.ReadAllLines(OpenFileDialog1.FileName)

                xgp1.Visible = True
                xgp2.Visible = True
                For Each Datastring As String In allSchedAssign
                    ' Tcode counts blank lines too, so it matches the line's position in the file
                    ' and drives the progress bar.
                    Tcode = Tcode + 1
                    If Trim(Datastring & "") <> "" Then
                        If Convert_SCHEDASSIGN(Datastring) = True Then

                            wriError.WriteLine("ERROR Line " & Tcode & " " & Datastring & " ,Convert Data SCHEDASSIGN Error")
                            sumError = sumError + 1
                        Else
                            ' Field 4 is the staff code. Field 5 must equal the first three
                            ' letters of that person's FnameE, upper-cased.
                            Dim staffCode As String = tmpData(4) & ""
                            dv.RowFilter = "PersonCode='" & staffCode & "'"
                            If dv.Count > 0 Then

                                Dim lastname As String = ""
                                Try
                                    ' A FnameE shorter than three characters makes Substring
                                    ' throw. lastname then stays empty, and the line fails the
                                    ' name check.
                                    lastname = dv(0)("FnameE").Substring(0, 3).ToUpper
                                Catch ex As Exception

                                End Try
                                ' Option Compare Text makes this comparison ignore case.
                                If tmpData(5) = lastname Then
                                    Dim dStatus As Integer = 0
                                    Dim workdate As New DateTime(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))
                                    ' The work date in field 3 picks the WORKSCHED row by
                                    ' FuncTion, Jobtype and Effecte_Date. A DataTable filter reads
                                    ' a #...# date as month/day/year, which is why the MM/dd/yyyy
                                    ' format is used.
                                    Dim rowworks() As DataRow = dtset.Select("FuncTion='" & tmpData(1).Trim() _
                                                                       & "' and jobtype='" & tmpData(2).Trim() _
                                                                       & "' and effecte_date=#" & workdate.ToString("MM/dd/yyyy", CIEn) _
                                                                       & "#")

                                    ' Only rowworks(0) is used from here on, even if more than one
                                    ' row matches.
                                    If (rowworks.Length = 0) Then
                                        wriError.WriteLine("ERROR Line " & Tcode & " " & Datastring & " ,Convert Data SCHEDASSIGN Error +-- ไม่พบ WORKSCHED " & tmpData(0))
                                        sumError = sumError + 1
                                    Else
                                        '' tmpData(7) วันที่เริ่มต้น
                                        Dim StartDate As Date = New DateTime(Val(tmpData(7).Substring(0, 4)), Val(tmpData(7).Substring(4, 2)), Val(tmpData(7).Substring(6, 2)))
                                        ' The start date in field 7 must fall between the
                                        ' pattern's effective and expiry dates, both inclusive; a
                                        ' date outside that range is logged as an error.
                                        If (StartDate >= rowworks(0)("effecte_date")) Then '' กรณีวันที่มากกว่าหรือเท่ากับเริ่มต้น
                                            Dim endDate As Date = rowworks(0)("expiry_date")
                                            If (StartDate <= endDate) Then '' กรณีวนที่ เท่ากับวันที่สิ้นสุด
                                                ' TotalSeq is stored as text in dtset and converted
                                                ' back here. A zero or negative value is logged as
                                                ' an error.
                                                Dim totalSeq As Integer = rowworks(0)("TotalSeq") & ""
                                                If totalSeq > 0 Then
                                                    ' The pattern is picked by its tmpData(0) key, the
                                                    ' line's id and date, as the WORKSCHED lines were
                                                    ' keyed, so patterns of the same length stay apart;
                                                    ' its shift list must still be TotalSeq long.
                                                    Dim myfind = From c In lstWork Where c.Key = tmpData(0) AndAlso c.Value.ShiftList.Count = totalSeq Select c

                                                    ' Exactly one match is needed; any other count is
                                                    ' logged with the same message.
                                                    If (myfind.Count = 1) Then


                                                        Dim dataSJ = myfind(0)

                                                        Dim dsj = dataSJ.Value.ShiftList
                                                        Dim subday As Integer = 0

                                                        ' subday is the offset of StartDate into the
                                                        ' pattern, so earlier days are skipped. With
                                                        ' effective day D and start D+2, subday is 2, and
                                                        ' D+2 takes code 2 of the list.
                                                        If StartDate > rowworks(0)("effecte_date") Then

                                                            Dim difdatespan As TimeSpan = StartDate.Subtract(rowworks(0)("effecte_date"))
                                                            subday = difdatespan.Days
                                                        End If


                                                        ' Adds one row per day from StartDate through
                                                        ' expiry. With effective D, start D+2 and expiry
                                                        ' D+6, this adds five rows using codes 2 through 6.
                                                        Do While StartDate <= endDate
                                                            Dim newWork_ As DataRow = tbSchedule.NewRow()
                                                            newWork_("personCode") = staffCode
                                                            newWork_("Year") = StartDate.Year
                                                            newWork_("Month") = StartDate.Month
                                                            newWork_("Day") = StartDate.Day
                                                            newWork_("Shift") = dsj(subday)
                                                            tbSchedule.Rows.Add(newWork_)

                                                            StartDate = StartDate.AddDays(1)
                                                            subday += 1


                                                        Loop

                                                        totalseq1 = totalseq1 + 1
                                                        wriError.WriteLine("PASS Line " & Tcode & " " & Datastring)
                                                    Else
                                                        wriError.WriteLine("ERROR Line " & Tcode & " " & Datastring & " ,Convert Data SCHEDASSIGN Error +-- หา WORKSCHED ไม่พบ หรือซ้ำ  " & tmpData(0))
                                                        sumError = sumError + 1
                                                    End If

                                                Else
                                                    wriError.WriteLine("ERROR Line " & Tcode & " " & Datastring & " ,Convert Data SCHEDASSIGN Error +-- Total Seq ผิด" & tmpData(5))
                                                    sumError = sumError + 1
                                                End If
                                            Else
                                                wriError.WriteLine("ERROR Line " & Tcode & " " & Datastring & " ,Convert Data SCHEDASSIGN Error +-- StartDate มากกว่า Expire Date" & tmpData(5))
                                                sumError = sumError + 1
                                            End If


                                        Else '' กรณีวันเริ่มต้นน้อยกว่า effectDate เอาออก
                                            wriError.WriteLine("ERROR Line " & Tcode & " " & Datastring & " ,Convert Data SCHEDASSIGN Error +-- StartDate น้อยกว่า Effective Date" & tmpData(5))
                                            sumError = sumError + 1
                                        End If
                                    End If
                                Else
                                    wriError.WriteLine("ERROR Line " & Tcode & " " & Datastring & " ,Convert Data SCHEDASSIGN Error +-- ชื่อพนักงานไม่ตรง" & tmpData(5))
                                    sumError = sumError + 1
                                End If

                            Else
                                wriError.WriteLine("ERROR Line " & Tcode & " " & Datastring & " ,Convert Data SCHEDASSIGN Error +-- ไม่พบรหัสพนักงาน " & tmpData(4))
                                sumError = sumError + 1
                            End If


                        End If
                    Else
                        totalNull = totalNull + 1
                    End If

                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        Dim iPer As Integer
                        iPer = Tcode
                        If (iPer Mod 5) = 0 Then
                            XtraProgressBar1.BarValue = CInt(iPer / allSchedAssign.Length * 100)
                            Application.DoEvents()
                        End If
                    Else
                        XtraProgressBar1.BarValue = 100

                    End If
                Next
                ' Writes the same three totals as the first pass, this time for the SCHEDASSIGN
                ' lines.
                wriError.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2}", Tcode - totalNull, totalseq1, sumError)

                wriError.WriteLine("========SAVE DATA TO DATABASE=========================")
                iRun = 1
                '' Save workschedAssign to database
                Dim myGroupPerson = From c In tbSchedule.AsEnumerable()
                                    Group c By pCode = c("PersonCode") Into rows = Group
                                    Select New With {.PersonCode = pCode, .year = rows _
                                                                            .GroupBy(Function(r) r("Year"),
                                                                                     Function(r) r,
                                                                                    Function(pyear, prows) New With {.KeyYear = pyear, .month = prows _
                                                                                                                    .GroupBy(Function(r) r("Month"),
                                                                                                                             Function(r) r,
                                                                                                                        Function(mTime, mrows) New With {.keyMonth = mTime, .rows = mrows}
                                                                                                                        )})}

                total_rec = myGroupPerson.Count

                For Each myitemKeyF In myGroupPerson
                    For Each myitem In myitemKeyF.year
                        For Each myitemTime In myitem.month
                            ' ShiftDay has 32 slots, 0 through 31, so the day number is the index,
                            ' and slot 0 is set to the person code below. Days with no row stay
                            ' Nothing, which String.Join writes as empty text, giving
                            ' code,d1,...,d31: 32 fields in all.
                            Dim ShiftDay(31) As String
                            For Each dayrow As DataRow In myitemTime.rows
                                ShiftDay(dayrow("day")) = dayrow("shift")
                            Next


                            ShiftDay(0) = myitemKeyF.PersonCode
                            Dim shiftString As String = String.Join(",", ShiftDay)

                            ' A True result from Data_SaveTime is logged with tamwork.TEmpSt and
                            ' the string that was sent. Either way the loop goes on to the next
                            ' month.
                            Dim tamwork As New TAM_Work(myitem.KeyYear, myitemTime.keyMonth, "frmimportwingspan")
                            If tamwork.Data_SaveTime(shiftString, "") Then

                                wriError.WriteLine("Error " & tamwork.TEmpSt & vbNewLine & shiftString & vbNewLine)

                            End If


                        Next
                    Next

                Next

                ' Closing here flushes the log before Notepad opens it below.
                wriError.Close()
                fileLogError.Close()

                XtraProgressBar1.BarValue = 100

                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                xgp1.Visible = False
                xgp2.Visible = False
                System.Diagnostics.Process.Start("notepad.exe", fileLogError.Name)
            End If
            Finally
                ' Closes the writer and stream on every way out of the Try, including an
                ' exception. On the normal paths they were already closed above.
                wriError.Close()
                fileLogError.Close()
            End Try

        End If

    End Sub

End Class
