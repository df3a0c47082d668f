' Reads a schedule-assignment text file chosen by the user and checks each non-blank line against
' active persons and shift templates. Each accepted line becomes one row per day, and those rows
' are then saved month by month through TAM_Work. The handler reads a line's fields from tmpData
' only after Convert_SCHEDASSIGN returns False for that line. Per-line results and save failures
' go to importError.txt, which opens in Notepad at the end. Option Compare Text makes string
' comparisons with = case-insensitive, including the name-prefix check.
Option Compare Text

Imports System.Data.OleDb
Imports TimeAtt.ModulClass
Imports Microsoft.Office.Interop
Imports Microsoft.Office
Imports System.IO

Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All checking happens in the first loop, which only collects day rows in WorkDatasource.
    ''' Nothing is written to the database until every line has been checked, and the second loop
    ''' does all the saves.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Dim errline, gpass, countline, gnopass As Integer
        gnopass = 0 : countline = 0 : gpass = 0 : errline = 0
        Dim mydata As Mydata
        Dim dsShift As DataSet
        Dim pv, pv1 As DataView

        Dim WorkDatasource As DataTable
        Dim strSql As String
        Dim stream As System.IO.FileStream
        Dim alllines As String()
        Dim sHour(2) As Long
        sHour(0) = 0 : sHour(1) = 0 : sHour(2) = 0
        Me.XtraProgressBar1.BarValue = 0
        dsShift = New DataSet
        mydata = New Mydata(adoConn)
        Try
            ' On a fresh DataSet the Person table does not exist yet, so Clear throws and the
            ' exception is swallowed. The same pattern guards the tam_work and shift tables below.
            dsShift.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        ' Only persons with ResignStatus=1 are loaded, so codes of any other person are reported
        ' as not found.
        sqlStr = "SELECT PersonID,PersonCode,FnameE FROM PNT_Person Where ResignStatus=1"
        mydata.GetDataset(dsShift, sqlStr, "Person")

        pv = New DataView(dsShift.Tables("Person"))

        Dim i As Integer = 0

        Dim maxLine As Integer

        ' Holds one row per person, template month and day 1 to 31, with every value kept as a
        ' string until the save step.
        WorkDatasource = New DataTable
        WorkDatasource.Columns.Add("PersonCode", GetType(String))
        WorkDatasource.Columns.Add("Year", GetType(String))
        WorkDatasource.Columns.Add("Month", GetType(String))
        WorkDatasource.Columns.Add("Day", GetType(String))
        WorkDatasource.Columns.Add("Shift", GetType(String))

        Me.OpenFileDialog1.Title = "File SCHEDASSIGN"

        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then

            Exit Sub
        End If
        alllines = System.IO.File.ReadAllLines(OpenFileDialog1.FileName)
        maxLine = alllines.Count
        ' FileMode.Create truncates any log left by an earlier import.
        stream = New FileStream(Application.StartupPath + "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim file As New StreamWriter(stream)
        Try

        gnopass = 0
        countline = 0
        Me.xgp1.Visible = True
        Me.xgp2.Visible = True
        For Each line As String In alllines
            i = i + 1
            ' Blank lines are counted separately so that the summary total leaves them out.
            If Trim(line & "") <> "" Then

                ' A True result means the line could not be converted, so it is logged and
                ' skipped.
                If Convert_SCHEDASSIGN(line) = True Then
                    file.WriteLine("ERROR Line " & i & " " & line & " ,Convert Data SCHEDASSIGN Error")

                    errline += 1
                    Continue For
                End If

                Dim personcodfound As String = tmpData(4) & ""
                ' Single quotes are doubled so that a code containing an apostrophe still forms a
                ' valid RowFilter literal.
                pv.RowFilter = "PersonCode='" & Replace(personcodfound, "'", "''") & "'"

                If pv.Count > 0 Then

                    Dim pnameE As String = ""
                    Try
                        ' If FnameE is shorter than three characters or null, the exception leaves
                        ' pnameE empty, and the check below then passes only for an empty field.
                        pnameE = pv(0)("FnameE").Substring(0, 3).ToUpper
                    Catch ex1 As Exception

                    End Try


                    ' The sixth field must equal the first three letters of FnameE. The eighth
                    ' field is then read as yyyymmdd, so 20240315 gives 15 March 2024.
                    If tmpData(5) = pnameE Then
                        'หาชื่อกะ
                        Dim mDate As Date = New Date(Val(tmpData(7).Substring(0, 4)), Val(tmpData(7).Substring(4, 2)), Val(tmpData(7).Substring(6, 2)))
                        ' The person's existing TAM_Work row for the start month supplies the
                        ' shifts for days before the start date.
                        strSql = " SELECT * FROM  TAM_Work Where  PersonID=" & pv(0)("personid") & " and  work_Month= " & mDate.Month & "  and  Work_Year=" & mDate.Year
                        Try
                            dsShift.Tables("tam_work").Clear()
                        Catch ex As Exception

                        End Try
                        mydata.GetDataset(dsShift, strSql, "tam_work")


                        ' Loads the named template for the start month and every later month,
                        ' ordered by Work_Year*100+work_month. For March 2024 the key is 202403,
                        ' so rows with a >= 202403 are returned.
                        strSql = "SELECT Work_Year*100+work_month as a, shifttemplate_name,TAM_ShifttemplateDetail.* from tam_shifttemplate inner join TAM_ShifttemplateDetail on tam_shifttemplate.ID_Shifttemplate=TAM_ShifttemplateDetail.ID_Shifttemplate " &
                            " where shifttemplate_name='" & Replace(tmpData(1), "'", "''") & "' and Work_Year*100+work_month>=" & (mDate.Year * 100 + mDate.Month) & " order by a "
                        Try
                            dsShift.Tables("shift").Clear()
                        Catch ex As Exception

                        End Try
                        mydata.GetDataset(dsShift, strSql, "shift")

                        ' หา TEMPLATE
                        If dsShift.Tables("shift").Rows.Count = 0 Then
                            file.WriteLine("ERROR Line " & i & " " & line & " ,Convert Data SCHEDASSIGN Error +-- ไม่พบ WORKSCHED " & tmpData(0) & " งวด " & tmpData(7))
                            errline += 1
                            Continue For

                        End If

                        ' หารายการ 
                        Dim foundRows() As DataRow
                        ' Exactly one template row must match the start month itself. A missing or
                        ' duplicated start month rejects the line, even when later months exist.
                        foundRows = dsShift.Tables("shift").Select("work_year=" & mDate.Year & " and work_month=" & mDate.Month)

                        If foundRows.Count <> 1 Then
                            file.WriteLine("ERROR Line " & i & " " & line & " ,Convert Data SCHEDASSIGN Error +-- หา WORKSCHED ไม่พบ หรือซ้ำ  " & tmpData(0))
                            errline += 1
                            Continue For
                        End If


                        ' Every returned template month is expanded, so later months are filled
                        ' entirely from the template. Every month gets rows for days 1 to 31,
                        ' taken from the template's ds columns.
                        For Each r In dsShift.Tables("shift").Rows
                            For j = 1 To 31
                                Dim mRow As DataRow = WorkDatasource.NewRow

                                mRow("personCode") = personcodfound
                                mRow("Year") = r("work_year")
                                mRow("Month") = r("work_month")
                                mRow("Day") = j
                                ' Only in the start month, days before the start day keep the
                                ' stored shift, or an empty value when no TAM_Work row exists.
                                ' With a start of 20240315, days 1 to 14 are kept and days 15 to
                                ' 31 come from the template.
                                If r("work_year") & "" = mDate.Year AndAlso r("work_month") & "" = mDate.Month AndAlso j < mDate.Day Then

                                    If dsShift.Tables("tam_work").Rows.Count > 0 Then
                                        mRow("Shift") = dsShift.Tables("tam_work").Rows(0)("ds" & j) & ""
                                    Else
                                        mRow("Shift") = ""
                                    End If

                                Else
                                    mRow("Shift") = r("ds" & j) & ""
                                End If
                                WorkDatasource.Rows.Add(mRow)
                            Next
                        Next
                        gpass += 1
                        file.WriteLine("PASS Line " & i & " " & line)

                    Else
                        file.WriteLine("ERROR Line " & i & " " & line & " ,Convert Data SCHEDASSIGN Error +-- ชื่อพนักงานไม่ตรง" & tmpData(5))

                        errline += 1
                        Continue For

                    End If
                Else
                    file.WriteLine("ERROR Line " & i & " " & line & " ,Convert Data SCHEDASSIGN Error +-- ไม่พบรหัสพนักงาน " & tmpData(4))

                    errline += 1
                    Continue For


                End If


            Else
                countline += 1
            End If

        Next

        ' The total is non-blank lines (i minus countline). Errors cover conversion, name, code
        ' and template failures.
        file.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2}", (i - countline), gpass, errline)
        file.WriteLine("========SAVE DATA TO DATABASE=========================")
        Dim igroup As Integer = 1
        ' Nests the day rows by person, then year, then month, so that each save below covers
        ' exactly one person-month.
        Dim query = From row In WorkDatasource
                    Group row By PersonCode = row("PersonCode") Into WYear = Group
                    Select PersonCode, year = From ry In WYear
                                              Group ry By KeyYear = ry("Year") Into WMonth = Group
                                              Select KeyYear, month = From rm In WMonth
                                                                      Group rm By keyMonth = rm("Month") Into rows = Group

        maxLine = query.Count
        For Each t In query
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                ' With three persons the bar goes to 33, 67 and 100. Once BarValue reaches BarMax,
                ' it is pinned at 100.
                Me.XtraProgressBar1.BarValue = (igroup / maxLine) * 100
                Application.DoEvents()
            Else
                Me.XtraProgressBar1.BarValue = 100
            End If
            igroup = igroup + 1
            For Each y In t.year
                For Each m In y.month
                    Dim wsd() As String
                    ' Index 0 carries the person code and indexes 1 to 31 carry each day's shift.
                    ' If several lines produced the same person and month, the rows added last win
                    ' because they are assigned last.
                    ReDim wsd(31)
                    For Each w In m.rows
                        wsd(CInt(w("day"))) = w("shift")
                    Next
                    wsd(0) = t.PersonCode
                    ' Joined as code,ds1,...,ds31. Days with no row stay Nothing and become empty
                    ' fields.
                    Dim k_SC = String.Join(",", wsd)
                    Dim p_Tam_Work As New TAM_Work(y.KeyYear, m.keyMonth, "frmimportwingspan")
                    ' A True result signals a failed save. TEmpSt and the joined string are
                    ' logged, and the loop moves on to the next month.
                    If p_Tam_Work.Data_SaveTime(k_SC, "") = True Then
                        file.WriteLine("Error " & p_Tam_Work.TEmpSt & vbCrLf & k_SC & vbCrLf)

                    End If

                Next
            Next
        Next

        Finally
            ' Closed in Finally so that the log is flushed and released even if parsing or a save
            ' throws.
            file.Close()
            stream.Close()
        End Try
        Me.XtraProgressBar1.BarValue = 100
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.xgp1.Visible = False : Me.xgp2.Visible = False
        ' The closed stream's Name still gives the log path that Notepad opens.
        System.Diagnostics.Process.Start("notepad.exe", stream.Name)
    End Sub

End Class
