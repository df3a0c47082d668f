' Imports a weekly shift-schedule text file into shift templates. Each non-blank line is parsed by
' Convert_Worksched into the shared tmpData array. Its seven day slots are turned into shift codes
' by matching clock-in and clock-out times against the company's TAM_Shift rows. The codes are
' written into month rows of TAM_ShifttemplateDetail cached in dsWorksched. A template's lines
' must come in sequence order: sequence 1 resets the cache, and the line reaching the total count
' saves it. Failures go to a log that opens in Notepad at the end.
Option Compare Text

Imports System.IO

Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim dsTime As New DataSet
        Dim TimeData As New Mydata(adoConn, "", "")
        Dim dsWorksched As New DataSet
        Dim worksched As New Mydata(adoConn, "", "")

        ' nday is the 1-based file line number that prefixes each log entry; ErrorNoLinktemp
        ' counts blank lines, which are left out of the summary total; nCountError counts failed
        ' lines, not failed days.
        Dim nday As Integer = 0
        Dim ErrorNoLinktemp As Integer = 0
        Dim nCountError As Integer = 0

        Dim sdate As String
        Dim prevShift As String
        Dim shiftname As String

        Dim drWorksched As DataRow

        Dim ngetValue As Object
        Dim nMaxYearWorksched(2) As Long
        nMaxYearWorksched(0) = 0
        nMaxYearWorksched(1) = 0
        nMaxYearWorksched(2) = 0
        XtraProgressBar1.BarValue = 0

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        OpenFileDialog1.Title = "File WORKSCHED"

        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        ' All of the company's shifts are loaded once, and DV is refiltered for each day slot
        ' instead of querying per day.
        sqlStr = " SELECT   Shift_Code, TimeIn, TimeOut " & _
                 "FROM TAM_Shift Where  ID_Company  =" & Log_IDCompany

        TimeData.GetDataset(dsTime, sqlStr, "TAM_Shift", False)
        Dim DV As New DataView(dsTime.Tables("TAM_Shift"))

        Dim fs As FileStream
        Dim mdata() As String = IO.File.ReadAllLines(OpenFileDialog1.FileName)

        fs = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As New StreamWriter(fs)

        nday = 0
        ErrorNoLinktemp = 0
        XtraProgressBar1.TextBegin = "Read Text File "

        Dim nChk As Integer = mdata.Count
        xgp1.Visible = True
        xgp2.Visible = True

        Dim hash1 As New HashSet(Of String)
        drWorksched = Nothing
        Dim idShiftTemp As Integer = 0

        Dim conn1 As New connExecute(adoConn)

        For Each myline As String In mdata
            Dim chkError As Boolean
            chkError = False
            nday = nday + 1
            If myline.Trim <> "" Then
                ' Convert_Worksched returns True when the line cannot be parsed; otherwise tmpData
                ' holds the template name (2), start and end dates as yyyyMMdd (4, 5), the total
                ' sequence count (8) and seven triplets of sequence, time in and time out starting
                ' at 9.
                chkError = Convert_Worksched(myline)

                If chkError = True Then
                    sw.WriteLine(nday & " " & myline & " ," & "Convert Data Worksched Error รูปแบบไม่ถูกต้อง")
                    chkError = True
                Else
                    tmpData(2) = tmpData(2).Trim()
                    ' An exception from here on, such as a short date string, fails only this
                    ' line, and the loop goes on with the next one.
                    Try
                    ' A first sequence of 1 starts a new template, so its id is looked up by name
                    ' and the previous template's cached month rows are discarded.
                    If Val(tmpData(9)) = 1 Then
                        drWorksched = Nothing
                        idShiftTemp = 0
                        ngetValue = conn1.ExecuteScalar("SELECT * from TAM_Shifttemplate where Shifttemplate_Name='" & tmpData(2).Replace("'", "''") & "'", Nothing)
                        idShiftTemp = Val(ngetValue)
                        Try
                            dsWorksched.Clear()
                        Catch ex As Exception
                        End Try
                    End If
                    Dim stDate As New Date(Val(tmpData(4).Substring(0, 4)), Val(tmpData(4).Substring(4, 2)), Val(tmpData(4).Substring(6, 2)))
                    Dim endDate As New Date(Val(tmpData(5).Substring(0, 4)), Val(tmpData(5).Substring(4, 2)), Val(tmpData(5).Substring(6, 2)))

                    Dim iSeq As Integer = CInt(tmpData(8).Trim)

                        ' The date span must equal the sequence count: 20240101 to 20240114
                        ' differs by 13 days, plus 1 gives 14.
                        If (endDate.Subtract(stDate).Days + 1) = iSeq Then
                            Dim si As Integer
                            For si = 0 To 6
                                sdate = ""
                                ' Both times blank leaves the day empty, and identical times
                                ' reading OFF (in any case, under Option Compare Text) mark a day
                                ' off; anything else must match a known shift.
                                If tmpData(10 + si * 3).Trim = "" AndAlso tmpData(11 + si * 3).Trim = "" Then
                                    sdate = ""
                                Else
                                    If tmpData(10 + si * 3) = tmpData(11 + si * 3) AndAlso tmpData(11 + si * 3).ToUpper.Trim = "OFF" Then
                                        sdate = "OFF"
                                    Else
                                        ' The file holds HHmm and TAM_Shift holds HH:mm, so 0830
                                        ' and 1730 become TimeIn='08:30' and TimeOut='17:30'; an
                                        ' unmatched pair is logged and kept for the summary, and
                                        ' the day is still written with an empty code.
                                        shiftname = "TimeIn='" & tmpData(10 + si * 3).Substring(0, 2) & ":" & tmpData(10 + si * 3).Substring(2, 2) & "' and  TimeOut='" & tmpData(11 + si * 3).Substring(0, 2) & ":" & tmpData(11 + si * 3).Substring(2, 2) & "'"
                                        DV.RowFilter = shiftname
                                        If DV.Count > 0 Then
                                            sdate = DV(0)("Shift_Code") & ""
                                        Else
                                            sw.WriteLine(nday & " " & shiftname & "    " & myline & " ," & "Convert Data Worksched Error +-- ไม่พบกะงาน ")
                                            chkError = True
                                            hash1.Add(shiftname)
                                        End If
                                    End If
                                End If

                                Dim xdate As Date
                                ' Each slot's own sequence number places it from the start date:
                                ' sequence 10 from 1 January gives 10 January, which goes into
                                ' column ds10 of January's row.
                                xdate = stDate.AddDays(Val(tmpData(9 + si * 3)) - 1)

                                Dim rowWorkSched() As DataRow = Nothing
                                ' Before the first load Tables(0) does not exist, so the exception
                                ' is swallowed and the month is fetched below.
                                Try
                                    rowWorkSched = dsWorksched.Tables(0).Select("work_year=" & xdate.Year & " and work_month=" & xdate.Month)
                                Catch ex As Exception
                                End Try

                                If Not rowWorkSched Is Nothing AndAlso rowWorkSched.Length > 0 Then
                                    drWorksched = rowWorkSched(0)
                                Else
                                    sqlStr = "SELECT * from TAM_ShifttemplateDetail where ID_Shifttemplate=" & idShiftTemp & " and work_year=" & xdate.Year & " and work_month=" & xdate.Month
                                    worksched.GetDataset(dsWorksched, sqlStr, "table1", False)
                                    rowWorkSched = dsWorksched.Tables(0).Select("work_year=" & xdate.Year & " and work_month=" & xdate.Month)
                                    If rowWorkSched.Length > 0 Then
                                        drWorksched = rowWorkSched(0)
                                    Else
                                        ' A month with no stored row gets a new one with all 31
                                        ' day columns blanked.
                                        drWorksched = dsWorksched.Tables(0).NewRow()
                                        drWorksched("ID_Shifttemplate") = idShiftTemp
                                        drWorksched("work_year") = xdate.Year
                                        drWorksched("work_Month") = xdate.Month
                                        For idMonth As Integer = 1 To 31
                                            drWorksched("ds" & idMonth) = ""
                                            drWorksched("db" & idMonth) = ""
                                            drWorksched("ckh" & idMonth) = 0
                                        Next
                                        dsWorksched.Tables(0).Rows.Add(drWorksched)
                                    End If
                                End If

                                prevShift = drWorksched("ds" & xdate.Day) & ""
                                drWorksched("ds" & xdate.Day) = sdate
                            Next

                            ' Only the line reaching the last sequence saves: with 14 sequences,
                            ' the line starting at 8 gives 8 + 6 = 14 and saves, while the line
                            ' starting at 1 only fills the cache.
                            If Val(tmpData(9)) + 6 >= iSeq Then
                                If idShiftTemp = 0 Then
                                    ' A name that was not found is inserted, and its new identity
                                    ' is copied into every cached month row before saving.
                                    ngetValue = conn1.ExecuteScalar("insert into TAM_Shifttemplate([ID_Company],[Shifttemplate_Name]) VALUES(" & LoginTime.ID_Company & ",'" & tmpData(2).Replace("'", "''") & "');select @@identity", Nothing)
                                    idShiftTemp = Val(ngetValue)

                                    For Each row As Object In dsWorksched.Tables(0).Rows
                                        row("ID_Shifttemplate") = idShiftTemp
                                    Next
                                End If

                                worksched.UpdateNoTry(dsWorksched, "table1")
                            End If

                        Else
                            sw.WriteLine(nday & " " & myline & " , " & "Convert Data Worksched Error ExpireDate - EffectiveDate <> Total Seq ")
                            chkError = True
                        End If
                    Catch ex As Exception
                        chkError = True
                        sw.WriteLine(nday & " " & myline & " , " & "Convert Data Worksched Error " & ex.Message)
                    End Try
                End If
            Else
                ErrorNoLinktemp = ErrorNoLinktemp + 1
            End If
            If chkError = True Then nCountError = nCountError + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If nday Mod 5 = 0 Then
                    ' The bar is updated every fifth line as a percentage of all lines read; once
                    ' it reaches its maximum it is held at 100.
                    XtraProgressBar1.BarValue = CInt((nday / nChk) * 100)
                    Application.DoEvents()
                End If
            Else
                XtraProgressBar1.BarValue = 100
            End If

        Next

        sw.WriteLine("=========สรุป==========")
        ' The total leaves out blank lines, and the list below holds each unmatched time pair once
        ' because hash1 is a HashSet.
        sw.WriteLine("ทั้งหมด {0} ไม่ผ่าน {1}", nday - ErrorNoLinktemp, nCountError)
        If hash1.Count > 0 Then
            sw.WriteLine("===========ช่วงเวลาที่ยังไม่มีในระบบ===========")
            For Each str As String In hash1
                sw.WriteLine(str)
            Next
        End If

        xgp1.Visible = False
        xgp2.Visible = False
        sw.Close()
        fs.Close()
        ' A line with only one unmatched time still counts as failed here, though its matched days
        ' may have been saved.
        If nCountError > 0 Then
            MessageBox.Show("Convert WORKSCHED Error", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            MessageBox.Show("เสร็จเรียบร้อย ผ่าน 100%", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        System.Diagnostics.Process.Start("notepad.exe", fs.Name)

    End Sub
End Class
