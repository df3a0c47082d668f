' Imports a fixed-width shift reschedule text file into the monthly TAM_Work table, where each
' person has one row per month with a column per day. Button3_Click reads the chosen file, and
' Convert_RESHEDULE parses each line into the shared tmpData array. The click handler then matches
' the line's times to a shift and its code and name to a person, makes sure the month row exists,
' and writes that day's shift. Rejected lines are written to importError.txt with a reason, and
' the file opens in Notepad at the end. Option Compare Text makes the string comparisons below
' ignore case.
Option Compare Text

Imports System.IO

Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks a 40-character line and splits it into eight fixed-width fields in tmpData(1) to
    ''' tmpData(8). It returns an empty string on success, otherwise a message, so callers treat any
    ''' non-blank result as a rejection.
    ''' </summary>
    Private Function Convert_OVerTime(ByVal txtStr As String) As String

        If txtStr.Length <> 40 Then
            Convert_OVerTime = "Data ไม่เท่ากับ 40 ตัวอักษร"
            Return Convert_OVerTime
        End If
        Try
            tmpData(1) = txtStr.Substring(0, 5)
            tmpData(2) = txtStr.Substring(5, 3)
            tmpData(3) = txtStr.Substring(8, 8)
            tmpData(4) = txtStr.Substring(16, 1)
            tmpData(5) = txtStr.Substring(17, 6)
            tmpData(6) = txtStr.Substring(23, 6)
            tmpData(7) = txtStr.Substring(29, 3)
            tmpData(8) = txtStr.Substring(32, 1)
            ' The date and the HHmm of both times are read here as the import reads them, so a
            ' line that cannot be read is rejected instead of stopping the import.
            Dim ckDate As New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))
            ' For example, a field "0830.." adds 8 hours and 30 minutes. A non-numeric HHmm makes
            ' the conversion throw, and the Catch below turns that into the returned message.
            ckDate = ckDate.AddHours(tmpData(5).Substring(0, 2)).AddMinutes(tmpData(5).Substring(2, 2))
            ckDate = ckDate.AddHours(tmpData(6).Substring(0, 2)).AddMinutes(tmpData(6).Substring(2, 2))
            Convert_OVerTime = ""
        Catch ex As Exception
            Return ex.Message & ""
        End Try

    End Function

    ''' <summary>
    ''' Runs the whole import. Each non-blank line either adds one to num2 after its day column is
    ''' written, or adds one to num3 after a line is written to the error log.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ds As New Data.DataSet
        Dim objData As New Mydata(adoConn, "", "")
        Dim num As Integer = 0
        Dim num1 As Integer = 0
        Dim num2 As Integer = 0
        Dim num3 As Integer = 0


        Dim streamVar As FileStream
        Dim data As Long() = New Long(2) {0, 0, 0}
        XtraProgressBar1.BarValue = 0

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        OpenFileDialog1.Title = "File RESHEDULE"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If


        ' Shifts are loaded once for the logged-in company and are later matched by their "HH:mm"
        ' TimeIn/TimeOut text.
        sqlStr = " SELECT   Shift_Code, TimeIn, TimeOut FROM TAM_Shift Where  ID_Company  =" & Log_IDCompany
        objData.GetDataset(ds, sqlStr, "TAM_Shift", False)
        Dim dvshift As New DataView(ds.Tables("TAM_Shift"))
        ' Only people with ResignStatus=1 can be matched. A code not in this set is logged as not
        ' found.
        sqlStr = "SELECT PersonID,PersonCode,FnameE FROM PNT_Person Where ResignStatus=1"
        objData.GetDataset(ds, sqlStr, "Person", False)
        Dim dvperson As New DataView(ds.Tables("Person"))
        Dim Lines As String() = File.ReadAllLines(OpenFileDialog1.FileName)
        ' The log is recreated on every run, so it holds only this import's errors and summary.
        streamVar = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As StreamWriter = New StreamWriter(streamVar)

        XtraProgressBar1.TextBegin = "Read Text File "
        xgp1.Visible = True
        xgp2.Visible = True
        Dim cnn As New connExecute("")
        Dim sqlstr1 As String
        ' The insert has 158 placeholders: year, month and PersonID, then 31 each of DS, DB, CKH,
        ' CKOTDS and CKOTDB. It is prepared once on cnn and reused for every new month row. cnn1
        ' runs the ad hoc updates and lookups.
        sqlstr1 = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31  ,DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  ,CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20,  CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   , CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 , CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31) VALUES(?,?,? ,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        cnn.sqlStr = sqlstr1
        cnn.cmdConnection()
        cnn.sqlParameter("NM;NM;NM;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")
        Dim cnn1 As New connExecute("")
        cnn1.sqlStr = ""
        cnn1.cmdConnection()
        Dim txtLine As String = ""
        Dim nLine As Integer = Lines.Count
        For Each txtLine In Lines

            num = num + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If num Mod 20 = 0 Then
                    XtraProgressBar1.BarValue = CInt((num / nLine) * 100)
                End If
            Else
                XtraProgressBar1.BarValue = 100

            End If
            Application.DoEvents()
            ' Blank lines count in num1 only, so the summary total num - num1 excludes them.
            If txtLine.Trim = "" Then
                num1 = num1 + 1
            Else
                Try
                    If txtLine.Trim <> "" Then
                        ' A non-blank result means the length or layout check failed. The parsed
                        ' fields in tmpData are used only after an empty result.
                        Dim tmp As String = Convert_RESHEDULE(txtLine)
                        If tmp.Trim <> "" Then
                            sw.WriteLine("ERROR Line=" & num & " ," & txtLine & " , " & tmp)
                            num3 = num3 + 1
                            Continue For
                        End If
                        Dim shift_CODE As String = ""
                        ' The literal OFF in both time fields means a day off and skips the shift
                        ' lookup.
                        If tmpData(4) = "OFF" And tmpData(5) = "OFF" Then
                            shift_CODE = "OFF"
                        Else
                            ' Turns HHmm into HH:mm for the filter. For example, "0800" and "1700"
                            ' become TimeIn='08:00' and TimeOut='17:00'. If several shifts match,
                            ' the first row in the view wins.
                            Dim Xfind As String = "TimeIn='" & tmpData(4).Substring(0, 2) & ":" & tmpData(4).Substring(2, 2) & "' and  TimeOut='" & tmpData(5).Substring(0, 2) & ":" & tmpData(5).Substring(2, 2) & "'"
                            dvshift.RowFilter = Xfind
                            If dvshift.Count > 0 Then
                                shift_CODE = dvshift(0)("Shift_Code") & ""
                            Else
                                sw.WriteLine("ERROR Line=" & num & " ," & txtLine & " , " & "ไม่พบกะงาน ตามเงื่อนไข : " & Xfind)
                                num3 = num3 + 1
                                Continue For
                            End If
                        End If
                        Dim personCode As String = tmpData(1) & ""
                        dvperson.RowFilter = "PersonCode='" & personCode & "'"
                        If dvperson.Count = 0 Then
                            num3 = num3 + 1
                            sw.WriteLine("ERROR Line : " & num & "," & txtLine & " ,-- ไม่พบรหัสพนักงาน " & personCode)
                            Continue For
                        End If
                        Dim newNameE As String = ""

                        Try
                            ' The 3-letter name check uses the first three characters of FnameE. A
                            ' name shorter than three characters makes Substring throw, which
                            ' leaves newNameE empty, so the line is rejected as a name mismatch.
                            newNameE = dvperson(0)("FnameE").Substring(0, 3).ToUpper
                        Catch ex As Exception

                        End Try
                        If tmpData(2) <> newNameE Then
                            num3 = num3 + 1
                            sw.WriteLine("ERROR Line : " & num & "," & txtLine & " ,-- ชื่อพนักงานไม่ตรงกัน " & tmpData(2) & "<>" & newNameE)
                            Continue For
                        End If

                        ' tmpData(3) is read as yyyyMMdd, and its day picks the DS/ckh column to
                        ' update.
                        Dim workDate As Date = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))
                        Try
                            ' Empties the TAM_WORK table so rows from the previous line's query
                            ' are not counted below. On the first line the table does not exist
                            ' yet, and the empty Catch absorbs that.
                            ds.Tables("TAM_WORK").Clear()
                        Catch ex As Exception

                        End Try
                        Dim PersonID As Integer = CInt(Val(dvperson(0)("personid")))
                        sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & PersonID & " and  work_Month= " & workDate.Month & "  and  Work_Year=" & workDate.Year
                        objData.GetDataset(ds, sqlStr, "TAM_WORK", False)
                        Dim dtInfo As DataTable = ds.Tables("TAM_WORK")
                        ' A person's first entry in a month creates the row with blank DS/DB
                        ' values and false flags, so the UPDATE below always has a row to change.
                        If dtInfo.Rows.Count = 0 Then
                            cnn.parameter("@p1", workDate.Year)
                            cnn.parameter("@p2", workDate.Month)
                            cnn.parameter("@p3", PersonID)
                            ' i = 4 to 34 fills DS1 to DS31, i + 31 fills DB1 to DB31, and i + 62
                            ' fills CKH1 to CKH31, covering @p4 to @p96.
                            For i As Integer = 4 To 34
                                cnn.parameter("@p" & i, "")
                                cnn.parameter("@p" & (i + 31), "")
                                cnn.parameter("@p" & (i + 62), False)
                            Next
                            ' @p97 to @p158 are the CKOTDS and CKOTDB flags, all set to False.
                            For i As Integer = 97 To 158
                                cnn.sqlParameter_Value("@p" & i, "B", False)
                            Next

                            cnn.ExecuteNonQuery()
                        End If
                        If shift_CODE.ToUpper = "OFF" Then
                            ' An OFF day copies the previous day's shift code. The previous day
                            ' may fall in another month or year. For example, a work date of
                            ' 2024-03-01 reads DS29 of the February 2024 row.
                            Dim BeforeDay As Date = workDate.AddDays(-1)
                            sqlStr = "select DS" & BeforeDay.Day & " as before from tam_work where work_year=" & BeforeDay.Year & " and work_month = " & BeforeDay.Month & " and personid=" & PersonID
                            Dim txtBefore As String
                            txtBefore = CStr(cnn1.ExecuteScalar(sqlStr, Nothing))
                            ' Nothing here means no row exists for the previous day's month, so
                            ' the line is rejected without updating anything.
                            If txtBefore Is Nothing Then
                                num3 = num3 + 1
                                sw.WriteLine("ERROR Line : " & num & "," & txtLine & " ,-- ไม่พบกะงานวันก่อนหน้า " & BeforeDay.ToString("yyyyMMdd"))
                                Continue For
                            End If
                            ' ckh is set to 1 when the code was copied from the previous day and
                            ' to 0 when it came from a matched shift. Single quotes are doubled
                            ' because the value is built into the SQL text.
                            cnn1.sqlStr = " Update TAM_Work set DS" & workDate.Day & "='" & Replace(txtBefore, "'", "''") & "',ckh" & workDate.Day & "=1 Where Work_Year=" & workDate.Year & " and work_Month=" & workDate.Month & " and PersonID=" & PersonID
                            cnn1.cmdTxt()
                            cnn1.ExecuteNonQuery()
                        Else

                            cnn1.sqlStr = " Update TAM_Work set DS" & workDate.Day & "='" & Replace(shift_CODE, "'", "''") & "',ckh" & workDate.Day & "=0 Where Work_Year=" & workDate.Year & " and work_Month=" & workDate.Month & " and PersonID=" & PersonID
                            cnn1.cmdTxt()
                            cnn1.ExecuteNonQuery()
                        End If
                        num2 = num2 + 1

                    End If

                Catch ex As Exception
                    ' Any other failure, such as a short time field or a database error, is logged
                    ' against the line and the import continues.
                    num3 = num3 + 1
                    sw.WriteLine("ERROR Line : " & num & "," & txtLine & " ,-- " & ex.Message)
                    Continue For
                End Try

            End If

        Next
        cnn1.Close()
        cnn.Close()

        sw.WriteLine("===================")
        ' The summary reports non-blank lines, the lines written (num2) and the lines rejected
        ' (num3).
        sw.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", (num - num1), num2, num3)
        sw.Close()
        streamVar.Close()
        XtraProgressBar1.BarValue = 100
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False

        Process.Start("notepad.exe", streamVar.Name)

    End Sub

    ''' <summary>
    ''' Checks that the line is exactly 30 characters. It splits the line into the person code (5),
    ''' the name prefix (3), the date yyyyMMdd (8), the time-in (6) and the time-out (6). The last
    ''' two characters are not read.
    ''' </summary>
    Public Function Convert_RESHEDULE(ByVal txtStr As String) As String

        If txtStr.Length <> 30 Then
            Convert_RESHEDULE = "Data ไม่เท่ากับ 30 ตัวอักษร"
            Return Convert_RESHEDULE
        End If
        Try
            tmpData(1) = txtStr.Substring(0, 5)
            tmpData(2) = txtStr.Substring(5, 3)
            tmpData(3) = txtStr.Substring(8, 8)
            ' The time fields are trimmed so "OFF" padded with spaces compares equal to "OFF".
            ' Trimmed times are expected to start with HHmm.
            tmpData(4) = txtStr.Substring(16, 6).Trim()
            tmpData(5) = txtStr.Substring(22, 6).Trim()

            Convert_RESHEDULE = ""
        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

End Class
