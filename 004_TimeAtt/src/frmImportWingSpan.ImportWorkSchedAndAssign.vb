' Imports two text exports in sequence and saves the result as per-day shift assignments. The
' first file holds work-schedule lines, each covering up to seven days; their start and end times
' are matched against the company's shift table to get shift codes. Accepted lines go into the
' DataTable dt and into Cls_WORKSCHED objects keyed by the first field, whose ShiftList holds one
' code per day. Any phase-one error stops before the second file is asked for. Assignment lines
' are checked against active persons and dt, expanded into one dtSave row per day, then grouped by
' person, year and month for TAM_Work.Data_SaveTime; all results go to importError.txt. Option
' Compare Text makes the string = comparisons below case-insensitive.
Option Compare Text
Imports System.IO.File
Imports System.IO
Imports System.Collections.Generic
Imports FileHelpers
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Partial Public Class frmImportWingSpan
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs both phases in one pass: phase one fills dt and dicWorkSched, and phase two reads both,
    ''' so the order cannot be swapped. Every outcome is written to the log stream sw, which is
    ''' opened in Notepad on both the abort path and the success path.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Import File Workszhed And SchedAssign
        Dim Myds As New DataSet
        Dim Mydata As New Mydata(adoConn, "", "")
        Dim ErrorStr As String
        Dim xLine, n1, n2 As Integer
        Dim Seq As Integer = 0
        ' Counts rejected lines for the current phase. It is reset before phase two, so each
        ' summary reports only its own file.
        Dim ErrorCount As String = 0
        Dim RowFilter As String
        Dim CntImport As Long() = New Long(2) {0, 0, 0}
        XtraProgressBar1.BarValue = 0
        With OpenFileDialog1
            .Filter = "Text File|*.txt|All File|*.*"
            .Title = "File WORKSCHED"
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            Dim dicWorkSched As New Dictionary(Of String, Cls_WORKSCHED)
            Try
                ' On the first run Tables("TAM_Shift") returns Nothing, so Clear throws. The empty
                ' Catch lets the load go ahead either way.
                Myds.Tables("TAM_Shift").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " SELECT   Shift_Code, TimeIn, TimeOut FROM TAM_Shift Where  ID_Company  =" & Log_IDCompany

            Mydata.GetDataset(Myds, sqlStr, "TAM_Shift", False)
            For Each Row As DataRow In Myds.Tables("TAM_Shift").Rows
                ' Only the loaded copy is rewritten, and the filter below matches against it. A
                ' shift stored as 16:00–00:00 becomes 16:00–24:00, so the file must write that
                ' midnight as 2400 to match.
                Row("TimeIn") = Strings.Replace(Row("TimeIn"), "00:00", "24:00")
                Row("TimeOut") = Strings.Replace(Row("TimeOut"), "00:00", "24:00")

            Next
            ' One view over the shift table is reused for every time lookup by changing its
            ' RowFilter.
            Dim dv As New DataView(Myds.Tables("TAM_Shift"))
            ' FileMode.Create empties any log left by an earlier run, so the file always describes
            ' only this import.
            Dim fs = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim sw = New StreamWriter(fs)
            Try

            Seq = 0
            ErrorCount = 0
            XtraProgressBar1.TextBegin = "Read Text File "


            ' Holds one row per accepted schedule line. Phase two looks up these rows by function,
            ' job type and effective date.
            Dim dt As New DataTable
            dt.Columns.Add("Line", GetType(Double))
            dt.Columns.Add("FuncTion", GetType(String))
            dt.Columns.Add("Jobtype", GetType(String))
            dt.Columns.Add("Effecte_Date", GetType(Date))
            dt.Columns.Add("Expiry_Date", GetType(Date))
            dt.Columns.Add("S1", GetType(String))
            dt.Columns.Add("S2", GetType(String))
            dt.Columns.Add("S3", GetType(String))
            dt.Columns.Add("S4", GetType(String))
            dt.Columns.Add("S5", GetType(String))
            dt.Columns.Add("S6", GetType(String))
            dt.Columns.Add("S7", GetType(String))
            dt.Columns.Add("Flag", GetType(String))
            dt.Columns.Add("TotalSeq", GetType(String))


            ' Keyed by the source line number, which only grows, so each accepted line is stored
            ' once.
            dt.PrimaryKey = {dt.Columns("Line")}
            '-----------READ WORKSCHED DATA-------------
            Dim lines() As String = ReadAllLines(.FileName)

            ' Being a set, each unmatched time filter is listed once in the summary, however many
            ' lines hit it.
            Dim HashWorkSched As New HashSet(Of String) 'เก็บชื่อกะถ้าอ่าน worksched ถูกต้อง แต่มาเช็คจับกะ ไม่อยู่ใน WorkSched

            For Each strLine As String In lines
                xLine += 1
                ' Blank lines are counted in n2 rather than as errors, so the total reported is
                ' xLine - n2.
                If strLine.Trim <> "" Then
                    ' A True result is treated as a format error. Otherwise the fields are read
                    ' from tmpData: 0 key, 1 function, 3 job type, 4 and 5 dates, 7 flag, 8 total
                    ' sequence, then time pairs from 10.
                    If Convert_Worksched(strLine) Then
                        sw.WriteLine(xLine & " " & strLine & " ,Convert Data Worksched Error รูปแบบไม่ถูกต้อง")
                        ErrorCount += 1
                    Else
                        Dim ADD_Dr As DataRow = dt.NewRow
                        Try
                            ADD_Dr("Line") = xLine
                            ADD_Dr("FuncTion") = tmpData(1)
                            ADD_Dr("Jobtype") = tmpData(3)
                            ' Dates are read as yyyyMMdd by position. A short string or an
                            ' impossible day makes Substring or the Date constructor throw, and
                            ' the Catch below rejects the line.
                            Dim EffectiveDate As Date = New Date(Val(tmpData(4).Substring(0, 4)), Val(tmpData(4).Substring(4, 2)), Val(tmpData(4).Substring(6, 2)))
                            ADD_Dr("Effecte_Date") = EffectiveDate
                            Dim ExpireDate As Date = New Date(Val(tmpData(5).Substring(0, 4)), Val(tmpData(5).Substring(4, 2)), Val(tmpData(5).Substring(6, 2)))
                            ADD_Dr("Expiry_Date") = ExpireDate
                            ADD_Dr("Flag") = tmpData(7).Trim
                            ' Implicit string-to-Integer conversion, so a non-numeric field throws
                            ' and lands in the same Catch.
                            Dim TotalSeq As Integer = tmpData(8).Trim
                            ADD_Dr("TotalSeq") = TotalSeq

                            ' The inclusive day span must equal TotalSeq. For example, an
                            ' effective date on day 1 and an expiry on day 7 gives 6 + 1 = 7.
                            If ExpireDate.Subtract(EffectiveDate).Days + 1 = TotalSeq Then
                                ' Day slot i reads its in and out times from fields 10+3i and
                                ' 11+3i. For i = 2 that is fields 16 and 17; field 12+3i is never
                                ' read.
                                For iTmp As Integer = 0 To 6
                                    ' Both times blank means no shift that day, stored as an empty
                                    ' code.
                                    If tmpData(10 + (3 * iTmp)).Trim = "" AndAlso tmpData(11 + (3 * iTmp)).Trim = "" Then
                                        ADD_Dr("S" & iTmp + 1) = ""

                                    Else
                                        ' An OFF day is marked by the word OFF in both the in and
                                        ' out fields.
                                        If tmpData(10 + (3 * iTmp)) = tmpData(11 + (3 * iTmp)) AndAlso tmpData(11 + (3 * iTmp)).ToUpper.Trim = "OFF" Then
                                            ADD_Dr("S" & iTmp + 1) = "OFF"
                                        Else
                                            ' HHmm is turned into HH:mm to match the shift table.
                                            ' For example, 0800 and 1700 give TimeIn='08:00' and
                                            ' TimeOut='17:00'; a field shorter than four
                                            ' characters throws and rejects the line.
                                            RowFilter = "TimeIn='" & tmpData(10 + (3 * iTmp)).Substring(0, 2) & ":" & tmpData(10 + (3 * iTmp)).Substring(2, 2) & "' and " & _
                                                " TimeOut='" & tmpData(11 + (3 * iTmp)).Substring(0, 2) & ":" & tmpData(11 + (3 * iTmp)).Substring(2, 2) & "'"

                                            dv.RowFilter = RowFilter
                                            If dv.Count > 0 Then
                                                ' If several shifts share the same times, the first
                                                ' row the view returns wins.
                                                ADD_Dr("S" & iTmp + 1) = dv(0)("Shift_Code")
                                            Else
                                                ' Clearing ADD_Dr discards the whole line, not just
                                                ' this day. Exit For skips the remaining days, so
                                                ' each bad line logs one missing time pair.
                                                ADD_Dr = Nothing
                                                sw.WriteLine(xLine & " " & RowFilter & "    " & strLine & " ,Convert Data Worksched Error +-- ไม่พบกะงาน ")
                                                ErrorCount += 1
                                                HashWorkSched.Add(RowFilter)
                                                Exit For
                                            End If

                                        End If

                                    End If
                                Next

                            Else
                                ADD_Dr = Nothing
                                sw.WriteLine(xLine & " " & strLine & " , Convert Data Worksched Error ExpireDate - EffectiveDate <> Total Seq ")
                                ErrorCount += 1

                            End If
                        Catch ex As Exception
                            ADD_Dr = Nothing
                            sw.WriteLine(xLine & " " & strLine & " , Convert Data Worksched Error " & ex.Message)
                            ErrorCount += 1
                        End Try
                        ' The key is registered even when the line was rejected. Its Line, TXT and
                        ' TotalSeq come from the first line seen for it; later lines with the same
                        ' key only append shifts.
                        If dicWorkSched.ContainsKey(tmpData(0)) = False Then
                            Dim workSched As New Cls_WORKSCHED
                            workSched.PK = tmpData(0)
                            workSched.TXT = strLine
                            workSched.Line = xLine
                            workSched.TotalSeq = tmpData(8).Trim
                            dicWorkSched.Add(tmpData(0), workSched)
                        End If
                        Dim ws As Cls_WORKSCHED = dicWorkSched.Item(tmpData(0))

                        If Not ADD_Dr Is Nothing Then
                            Try

                                ' The row is added before the shifts are appended, so a failure
                                ' here leaves ShiftList untouched for this line.
                                dt.Rows.Add(ADD_Dr)

                                ws.EffectiveDate = ADD_Dr("Effecte_Date")
                                ' Seven codes are appended per accepted line, in file order, so
                                ' ShiftList becomes a day-by-day list across all lines sharing the
                                ' key.
                                ws.ShiftList.Add(ADD_Dr("s1") & "")
                                ws.ShiftList.Add(ADD_Dr("s2") & "")
                                ws.ShiftList.Add(ADD_Dr("s3") & "")
                                ws.ShiftList.Add(ADD_Dr("s4") & "")
                                ws.ShiftList.Add(ADD_Dr("s5") & "")
                                ws.ShiftList.Add(ADD_Dr("s6") & "")
                                ws.ShiftList.Add(ADD_Dr("s7") & "")
                                Seq += 1
                            Catch ex As Exception
                                sw.WriteLine(xLine & " " & strLine & " , ERROR101 " & ex.Message)
                                ErrorCount += 1
                            End Try
                        Else
                        End If


                    End If

                Else
                    n2 += 1
                End If


            Next

            sw.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", xLine - n2, Seq, ErrorCount)
            sw.WriteLine("=========สรุป==========")
            If HashWorkSched.Count > 0 Then
                sw.WriteLine("===========ช่วงเวลาที่ยังไม่มีในระบบ===========")
                For Each s As String In HashWorkSched
                    sw.WriteLine(s)
                Next
            End If
            sw.WriteLine("===========กะที่ Convert มาได้===========")
            Dim IsErrorTotalSeqNotEqualShiftNo As Boolean = False
            For Each m As KeyValuePair(Of String, Cls_WORKSCHED) In dicWorkSched
                ' Keys whose TotalSeq is not a multiple of 7 are logged as errors and set the
                ' error flag.
                If m.Value.TotalSeq Mod 7 = 0 Then 'บังคับ totalseq  ต้อง / 7 ลงตัว
                    ' The codes collected for the key must match its TotalSeq. For example, a
                    ' TotalSeq of 14 needs exactly two accepted seven-day lines; a rejected line
                    ' leaves the count short and fails here.
                    If m.Value.TotalSeq = m.Value.ShiftList.Count Then


                        Dim shlist As String = ""
                        For i As Integer = 0 To m.Value.ShiftList.Count - 1
                            ' Pairs each code with EffectiveDate plus its index, so the log shows
                            ' which day each shift falls on.
                            shlist += m.Value.EffectiveDate.AddDays(i).ToShortDateString & "=" & m.Value.ShiftList(i) & ","

                        Next
                        sw.WriteLine("PASS Line={0} , DATA={1} , Shift={2} ", m.Value.Line, m.Value.TXT, shlist)
                    Else
                        sw.WriteLine("ERROR จำนวนกะไม่เท่ากับ Total Seq Line={0} , DATA={1} ", m.Value.Line, m.Value.TXT)
                        IsErrorTotalSeqNotEqualShiftNo = True
                    End If
                Else
                    sw.WriteLine("ERROR Total Seq ไม่ลงตัวกับ 7 Line={0} , DATA={1} ", m.Value.Line, m.Value.TXT)
                    IsErrorTotalSeqNotEqualShiftNo = True
                End If
            Next
            ' Any line error or count mismatch ends the import before the assignment file is
            ' requested, so nothing is saved. The log is closed first so Notepad can read it.
            If ErrorCount > 0 OrElse IsErrorTotalSeqNotEqualShiftNo = True Then
                sw.Close()
                fs.Close()
                MessageBox.Show("Convert WORKSCHED Error", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Process.Start("notepad.exe", fs.Name)
                Exit Sub
            End If
            '-----------READ DATA SCHEDASSIGN  ----------
            sw.WriteLine("============ส่วนของ=SCHEDASSIGN===============")
            ' Counters for phase two; xLine is reset below, once the persons have been loaded.
            Seq = 0
            ErrorCount = 0
            n1 = 0
            Try
                Myds.Tables("Person").Clear()
            Catch ex As Exception
            End Try
            ' Only persons with ResignStatus=1 are loaded, and dv is re-pointed from shifts to
            ' persons for the code lookups.
            sqlStr = "SELECT PersonID,PersonCode,FnameE FROM PNT_Person Where ResignStatus=1"
            Mydata.GetDataset(Myds, sqlStr, "Person", False)

            dv = New DataView(Myds.Tables("Person"))

            xLine = 0
            Dim dtSave As New DataTable
            dtSave.Columns.Add("PersonCode", GetType(String))
            dtSave.Columns.Add("Year", GetType(String))
            dtSave.Columns.Add("Month", GetType(String))
            dtSave.Columns.Add("Day", GetType(String))
            dtSave.Columns.Add("Shift", GetType(String))

            .Title = "File SCHEDASSIGN"
            ' The same dialog is shown a second time. Cancelling closes the log and exits with
            ' nothing saved, even though the first file passed.
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then
                sw.Close()
                fs.Close()
                Exit Sub
            End If

            Dim lines1() As String = ReadAllLines(.FileName)
            xgp1.Visible = True
            xgp2.Visible = True
            For Each strLine As String In lines1
                xLine += 1
                If Trim(strLine & "") <> "" Then
                    If Convert_SCHEDASSIGN(strLine) Then
                        sw.WriteLine("ERROR Line " & xLine & " " & strLine & " ,Convert Data SCHEDASSIGN Error")
                        ErrorCount += 1
                    Else
                        ' Field layout used here: 0 schedule key, 1 function, 2 job type, 3
                        ' schedule start, 4 person code, 5 name check, 7 first day to assign.
                        Dim tmpPersonCode As String = tmpData(4) & ""
                        dv.RowFilter = "PersonCode='" & tmpPersonCode & "'"
                        If dv.Count > 0 Then
                            Dim fName As String = ""
                            Try
                                ' A name shorter than three characters makes Substring throw,
                                ' which leaves fName empty.
                                fName = dv.Item(0)("FnameE").Substring(0, 3).ToUpper
                            Catch ex As Exception

                            End Try

                            ' The file's name field must equal the first three letters of the
                            ' stored name, compared case-insensitively.
                            If tmpData(5) = fName Then 'Check FnameE FirstCharacter upper with Caption 3 Charactoer dbf
                                Dim startday As Integer = 0
                                Dim MyStartDate As Date = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))
                                ' DataTable expression literals inside # are read month-first,
                                ' hence the fixed MM/dd/yyyy pattern. The match needs the exact
                                ' effective date of a stored schedule line.
                                Dim dr() As DataRow = dt.Select("FuncTion='" & tmpData(1).Trim & "' and jobtype='" & tmpData(2).Trim & "' and effecte_date=#" & MyStartDate.ToString("MM/dd/yyyy", CIEn) & "#")
                                If dr.Length = 0 Then
                                    sw.WriteLine("ERROR Line " & xLine & " " & strLine & " ,Convert Data SCHEDASSIGN Error +-- ไม่พบ WORKSCHED " & tmpData(0))
                                    ErrorCount += 1
                                Else
                                    Dim fday As Date = New Date(Val(tmpData(7).Substring(0, 4)), Val(tmpData(7).Substring(4, 2)), Val(tmpData(7).Substring(6, 2)))

                                    ' The first day must fall within the matched line's effective
                                    ' and expiry dates, both inclusive.
                                    If fday >= dr(0)("effecte_date") Then
                                        Dim Lastday As Date = dr(0)("expiry_date")
                                        If fday <= Lastday Then

                                            Dim TotalS As Integer = dr(0)("TotalSeq") & ""
                                            If TotalS > 0 Then
                                                ' Dictionary keys are unique, so the count is 0 or
                                                ' 1, and Case Else handles the key that is missing.
                                                Dim selData As IEnumerable(Of KeyValuePair(Of String, Cls_WORKSCHED)) = dicWorkSched.Where(Function(kv As KeyValuePair(Of String, Cls_WORKSCHED)) kv.Key = tmpData(0)).Select(Function(kv As KeyValuePair(Of String, Cls_WORKSCHED)) kv)

                                                Select Case selData.Count
                                                    Case 1
                                                        Dim shFt As List(Of String) = selData(0).Value.ShiftList
                                                        Dim ShiftTMpoint As Integer = 0
                                                        If fday > dr(0)("effecte_date") Then
                                                            ' Offset into ShiftList for a late start. With an
                                                            ' effective date of day D and a first day of D+3,
                                                            ' assignment begins at index 3.
                                                            ShiftTMpoint = fday.Subtract(CDate(dr(0)("effecte_date"))).Days
                                                        End If
                                                        ' Emits one dtSave row per day from the first day
                                                        ' through the expiry date inclusive, taking codes
                                                        ' from the key's ShiftList in order.
                                                        Do Until fday > Lastday
                                                            Dim dn As DataRow = dtSave.NewRow
                                                            dn("personCode") = tmpPersonCode
                                                            dn("Year") = fday.Year
                                                            dn("Month") = fday.Month
                                                            dn("Day") = fday.Day
                                                            dn("Shift") = shFt.Item(ShiftTMpoint)
                                                            dtSave.Rows.Add(dn)
                                                            fday = fday.AddDays(1)
                                                            ShiftTMpoint += 1

                                                        Loop
                                                        Seq += 1
                                                        sw.WriteLine("PASS Line " & xLine & " " & strLine)
                                                    Case Else
                                                        sw.WriteLine("ERROR Line " & xLine & " " & strLine & " ,Convert Data SCHEDASSIGN Error +-- หา WORKSCHED ไม่พบ หรือซ้ำ  " & tmpData(0))
                                                        ErrorCount += 1
                                                End Select

                                            Else
                                                sw.WriteLine("ERROR Line " & xLine & " " & strLine & " ,Convert Data SCHEDASSIGN Error +-- Total Seq ผิด" & tmpData(5))
                                                ErrorCount += 1
                                            End If
                                        Else
                                            sw.WriteLine("ERROR Line " & xLine & " " & strLine & " ,Convert Data SCHEDASSIGN Error +-- StartDate มากกว่า Expire Date" & tmpData(5))
                                            ErrorCount += 1
                                        End If
                                    Else
                                        sw.WriteLine("ERROR Line " & xLine & " " & strLine & " ,Convert Data SCHEDASSIGN Error +-- StartDate น้อยกว่า Effective Date" & tmpData(5))
                                        ErrorCount += 1
                                    End If
                                End If

                            Else
                                sw.WriteLine("ERROR Line " & xLine & " " & strLine & " ,Convert Data SCHEDASSIGN Error +-- ชื่อพนักงานไม่ตรง" & tmpData(5))
                                ErrorCount += 1

                            End If
                        Else
                            sw.WriteLine("ERROR Line " & xLine & " " & strLine & " ,Convert Data SCHEDASSIGN Error +-- ไม่พบรหัสพนักงาน " & tmpData(4))
                            ErrorCount += 1
                        End If
                    End If
                Else
                    n1 += 1
                End If
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If xLine Mod 5 = 0 Then
                        XtraProgressBar1.BarValue = xLine / lines1.Length * 100
                        Application.DoEvents()
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If

            Next

            sw.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2}", xLine - n1, Seq, ErrorCount)
            sw.WriteLine("========SAVE DATA TO DATABASE=========================")
            Dim n4 As Integer = 1

            ' Groups the per-day rows by person code, then year, then month. Each innermost group
            ' therefore yields one save call covering a single person-month.
            Dim resultLinq = From r1 In dtSave Group C1 = r1 By Key = r1.Field(Of Object)("PersonCode") Into RowsAll = Group _
                Select PersonCode = Key, _
                       year = From y1 In RowsAll Group C2 = y1 By KeyYear = y1.Field(Of Object)("Year") Into YearRows = Group _
                              Select KeyYear, _
                                     month = From m1 In YearRows Group C3 = m1 By keyMonth = m1.Field(Of Object)("month") Into rows = Group

            For Each r In resultLinq
                For Each y In r.year
                    For Each m In y.month
                        ' Has 32 slots: slot 0 takes the person code and slots 1–31 take shifts by
                        ' day of month. Days with no row stay Nothing and appear as empty fields
                        ' in the joined string.
                        Dim dayr(31) As String

                        For Each d As DataRow In m.rows

                            ' The Day column holds a string, which is converted implicitly to the
                            ' array index.
                            dayr(d.Item("day")) = d.Item("shift")
                        Next
                        dayr(0) = r.PersonCode
                        Dim dayStr As String = String.Join(",", dayr)
                        Dim TAM As New TAM_Work(y.KeyYear, m.keyMonth, "frmimportwingspan")
                        ' A True result is treated as a failed save, and TEmpSt plus the day
                        ' string are logged. Other months still go ahead.
                        If TAM.Data_SaveTime(dayStr, "") Then
                            sw.WriteLine("Error " & TAM.TEmpSt & vbNewLine & dayStr & vbNewLine)
                        End If
                    Next
                Next
            Next


            ' Closed before Notepad opens the file. The Finally block closes both streams again on
            ' every exit path.
            sw.Close()
            fs.Close()
            XtraProgressBar1.BarValue = 100
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xgp1.Visible = False
            xgp2.Visible = False
            Process.Start("notepad.exe", fs.Name)
            Finally
                sw.Close()
                fs.Close()
            End Try
        End With

    End Sub

End Class
