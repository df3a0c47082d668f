' Imports a WORKSCHED text file into monthly shift-template rows, one line at a time, and writes a
' log of rejected lines. Each parsed line carries a template name, an effective and expire date, a
' total day count, and up to seven day slots of sequence, time-in and time-out. Each time pair is
' matched to a company shift code, and the code goes into the day column of the cached year/month
' row. A line whose sequence is 1 starts a new template, and the template is saved once its last
' week arrives. With Option Compare Text, the `=` and `<>` string tests below ignore case.
Option Compare Text
Imports System.IO
Imports System.Data.OleDb
Partial Public Class frmImportWingSpan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' `lrs`, `successCount`, `fromNumBy` and `dsShift`'s tables carry state only within this one
    ''' click; `dsShift` holds the month rows of the template currently being built.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ds As New DataSet
        Dim myds As New Mydata(adoConn, "", "")
        Dim dsShift As New DataSet
        Dim dt2 As Mydata = New Mydata(adoConn, "", "")
        Dim readCount As Integer
        Dim sumCount As Integer
        Dim successCount As Integer
        readCount = 0
        sumCount = 0
        successCount = 0
        Dim lrs(2) As Long
        lrs(0) = 0
        lrs(1) = 0
        lrs(2) = 0
        XtraProgressBar1.BarValue = 0
        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        OpenFileDialog1.Title = "File WORKSCHED"
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        sqlStr = " SELECT   Shift_Code, TimeIn, TimeOut FROM TAM_Shift Where  ID_Company  =" & Log_IDCompany
        myds.GetDataset(ds, sqlStr, "TAM_Shift", False)
        Dim rsShift As DataRow
        For Each rsShift In ds.Tables("TAM_Shift").Rows
            ' Midnight stored as 00:00 is rewritten as 24:00, in memory only, so a file time of
            ' 2400 can match the filter strings built below.
            rsShift("TimeIn") = Replace(rsShift("TimeIn"), "00:00", "24:00")
            rsShift("TimeOut") = Replace(rsShift("TimeOut"), "00:00", "24:00")
        Next
        Dim dvShift As New DataView(ds.Tables("TAM_Shift"))
        ' The error log is recreated on every run. FileShare.Read lets Notepad open it afterwards.
        Dim fs As New FileStream(System.Windows.Forms.Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim sw As New StreamWriter(fs)
        Try
        Dim fromNumBy As Integer
        Dim toNumBy As Integer
        fromNumBy = 0
        toNumBy = 0
        XtraProgressBar1.TextBegin = "Read Text File "
        Dim strLines() As String = File.ReadAllLines(OpenFileDialog1.FileName)
        Dim NumLine As Integer = strLines.Count
        xgp1.Visible = True
        xgp2.Visible = True
        Dim lstFreeShift As New HashSet(Of String)
        Dim rs As DataRow = Nothing
        Dim Shifttemplate_ID As Integer = 0
        Dim conn As New connExecute(adoConn)
        Dim fldString As String
        For Each fldString In strLines
            Dim isError As Boolean = False
            readCount = readCount + 1
            If fldString.Trim <> "" Then
                ' Convert_Worksched returns True when the line cannot be split. Otherwise its
                ' fields are read from tmpData.
                If Convert_Worksched(fldString) Then
                    sw.WriteLine(readCount & " " & fldString & " ,Convert Data Worksched Error รูปแบบไม่ถูกต้อง")
                    isError = True
                Else
                    tmpData(2) = tmpData(2).Trim
                    Try
                    ' Sequence 1 starts a new template. The cached months are dropped, and the ID
                    ' is looked up by name. A zero ID means the name is not yet in the database.
                    If Val(tmpData(9)) = 1 Then
                        rs = Nothing
                        Shifttemplate_ID = 0
                        Dim dtid As Object = conn.ExecuteScalar("SELECT * from TAM_Shifttemplate where Shifttemplate_Name='" & tmpData(2).Replace("'", "''") & "'", Nothing)
                        Shifttemplate_ID = Val(dtid)
                        Try
                            ' Clear may throw before any table exists, so the error is ignored.
                            dsShift.Clear()
                        Catch ex As Exception
                        End Try
                    End If
                    ' Dates are read as yyyyMMdd, taking the year, month and day from fixed
                    ' positions.
                    Dim tmpEffecttive As New Date(Val(tmpData(4).Substring(0, 4)), Val(tmpData(4).Substring(4, 2)), Val(tmpData(4).Substring(6, 2)))
                    Dim tmpExpireDate As New Date(Val(tmpData(5).Substring(0, 4)), Val(tmpData(5).Substring(4, 2)), Val(tmpData(5).Substring(6, 2)))

                    Dim Sumdate As Integer = tmpData(8).Trim
                        ' The line's total must equal the inclusive day span. For example, an
                        ' expire date 30 days after the effective date needs a total of 31.
                        If tmpExpireDate.Subtract(tmpEffecttive).Days + 1 = Sumdate Then
                            ' Each line holds seven day slots. Slot k uses fields 9+3k for the
                            ' sequence, 10+3k for time-in and 11+3k for time-out, with times in
                            ' HHmm form.
                            For k = 0 To 6
                                Dim tmpDs As String = ""
                                ' Both times blank leaves the day empty, and both equal to OFF
                                ' marks a day off. Any other pair is looked up as an exact
                                ' TimeIn/TimeOut match.
                                If tmpData(10 + k * 3).Trim = "" AndAlso tmpData(11 + k * 3).Trim = "" Then
                                    tmpDs = ""
                                ElseIf tmpData(10 + k * 3) = tmpData(11 + k * 3) AndAlso tmpData(11 + k * 3).ToUpper.Trim = "OFF" Then
                                    tmpDs = "OFF"
                                Else
                                    Dim filId As String = "TimeIn='" & tmpData(10 + k * 3).Substring(0, 2) & ":" & tmpData(10 + k * 3).Substring(2, 2) & "' and  TimeOut='" & tmpData(11 + k * 3).Substring(0, 2) & ":" & tmpData(11 + k * 3).Substring(2, 2) & "'"
                                    dvShift.RowFilter = filId
                                    If dvShift.Count > 0 Then
                                        tmpDs = dvShift(0)("Shift_Code") & ""
                                    Else
                                        ' An unmatched pair is logged, and its filter is kept once
                                        ' in lstFreeShift for the summary.
                                        sw.WriteLine(readCount & " " & filId & "    " & fldString & " ,Convert Data Worksched Error +-- ไม่พบกะงาน ")
                                        isError = True
                                        lstFreeShift.Add(filId)
                                    End If
                                End If
                                ' The sequence is a 1-based day offset. Sequence 8 lands seven
                                ' days after the effective date.
                                Dim dsDate As Date = tmpEffecttive.AddDays(Val(tmpData(9 + k * 3)) - 1)
                                Dim foundrows() As DataRow = Nothing
                                Try
                                    ' Select throws while dsShift has no table yet. foundrows then
                                    ' stays Nothing, which forces the database fetch below.
                                    foundrows = dsShift.Tables(0).Select("work_year=" & dsDate.Year & " and work_month=" & dsDate.Month)
                                Catch ex As Exception
                                End Try
                                If foundrows IsNot Nothing AndAlso foundrows.Length > 0 Then
                                    rs = foundrows(0)
                                Else
                                    sqlStr = "SELECT * from TAM_ShifttemplateDetail where ID_Shifttemplate=" & Shifttemplate_ID & " and work_year=" & dsDate.Year & " and work_month=" & dsDate.Month
                                    ' Fetched months are added to dsShift. Later slots in the same
                                    ' month are then served from the cache without another query.
                                    dt2.GetDataset(dsShift, sqlStr, "table1", False)
                                    foundrows = dsShift.Tables(0).Select("work_year=" & dsDate.Year & " and work_month=" & dsDate.Month)
                                    If foundrows.Length > 0 Then
                                        rs = foundrows(0)
                                    Else
                                        ' A month missing from both the cache and the database
                                        ' gets a new row, with all 31 day, db and ckh columns
                                        ' initialised.
                                        rs = dsShift.Tables(0).NewRow
                                        rs("ID_Shifttemplate") = Shifttemplate_ID
                                        rs("work_year") = dsDate.Year()
                                        rs("work_Month") = dsDate.Month()
                                        For m = 1 To 31
                                            rs("ds" & m) = ""
                                            rs("db" & m) = ""
                                            rs("ckh" & m) = 0
                                        Next
                                        dsShift.Tables(0).Rows.Add(rs)
                                    End If
                                End If
                                Dim OldDs As String = rs("ds" & dsDate.Day) & ""
                                ' Writes the shift code into the column for that calendar day,
                                ' overwriting any earlier value.
                                rs("ds" & dsDate.Day) = tmpDs
                            Next
                            ' The template is saved only on the line whose seven slots reach the
                            ' total. With a total of 31, the line with sequence 29 qualifies,
                            ' because 29+6 = 35.
                            If Val(tmpData(9)) + 6 >= Sumdate Then
                                If Shifttemplate_ID = 0 Then
                                    ' A new template is inserted, and its identity is then stamped
                                    ' onto every cached month row, which still carry ID 0.
                                    Dim dt As Object = conn.ExecuteScalar("insert into TAM_Shifttemplate([ID_Company],[Shifttemplate_Name]) VALUES(" & LoginTime.ID_Company & ",'" & tmpData(2).Replace("'", "''") & "');select @@identity", Nothing)
                                    Shifttemplate_ID = Val(dt)
                                    For Each rowId As Object In dsShift.Tables(0).Rows
                                        rowId("ID_Shifttemplate") = Shifttemplate_ID
                                    Next
                                End If
                                ' Writes all added and changed month rows of this template in one
                                ' update.
                                dt2.UpdateNoTry(dsShift, "table1")
                            End If
                        Else
                            sw.WriteLine(readCount & " " & fldString & " , Convert Data Worksched Error ExpireDate - EffectiveDate <> Total Seq ")
                            isError = True
                        End If
                    Catch ex As Exception
                        isError = True
                        sw.WriteLine(readCount & " " & fldString & " , Convert Data Worksched Error " & ex.Message)
                    End Try
                End If
            Else
                ' Blank lines are counted here so that they are left out of the total in the
                ' summary.
                toNumBy = toNumBy + 1
            End If
            ' sumCount counts rejected lines. Each line is counted once, however many of its slots
            ' failed.
            If isError Then
                sumCount = sumCount + 1
            End If
            ' The bar is refreshed every fifth line as a percentage of all lines. DoEvents keeps
            ' the form responsive during the loop.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If readCount Mod 5 = 0 Then
                    XtraProgressBar1.BarValue = (readCount / NumLine) * 100
                    Application.DoEvents()
                End If
            Else
                XtraProgressBar1.BarValue = 100
            End If
        Next
        sw.WriteLine("=========" & "สรุป" & "==========")
        sw.WriteLine("ทั้งหมด {0} ไม่ผ่าน {1}", readCount - toNumBy, sumCount)
        If lstFreeShift.Count > 0 Then
            sw.WriteLine("===========ช่วงเวลาที่ยังไม่มีในระบบ===========")
            For Each x As String In lstFreeShift
                sw.WriteLine(x)
            Next
        End If
        xgp1.Visible = False
        xgp2.Visible = False
        Finally
            ' Closing in Finally makes sure the log is flushed even when reading the file fails.
            sw.Close()
            fs.Close()
        End Try
        ' The result message depends only on whether any line was rejected.
        If sumCount > 0 Then
            MessageBox.Show("Convert WORKSCHED Error", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show("เสร็จเรียบร้อย ผ่าน 100%", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The FileStream keeps its path after being closed, so the finished log can be opened in
        ' Notepad.
        Process.Start("notepad.exe", fs.Name)
    End Sub

End Class
