' Imports a fixed-width reschedule text file into the monthly TAM_Work table. Button3_Click lets
' the user pick the file and passes each line to Convert_RESHEDULE, which splits it into the
' shared tmpData array. The handler then maps the two times to a shift code from TAM_Shift, checks
' the employee against PNT_Person, makes sure a TAM_Work row exists for that person and month, and
' writes the code into that day's DS column. Rejected lines and a closing count go to
' importError.txt, which opens in Notepad at the end. Option Compare Text makes the string
' comparisons in this file ignore case, so "off" matches "OFF".
Option Compare Text

Imports System.IO
Imports System.Data
Imports System.Data.OleDb


Partial Public Class frmImportWingSpan
    Inherits System.Windows.Forms.Form

    '--> เช็ค 
    Private Function Convert_OVerTime(ByVal txtStr As String) As String '--> 

        'Relative 1 xxxxXXXXXXXXYYYYYYYYDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDDSSS<-- Format
        'Actual   1 .....12345678_12345678_12345678901234567890123456789012345678901234567890123<-- Actual
        If txtStr.Length <> 40 Then
            Return "Data ไม่เท่ากับ 40 ตัวอักษร"
        End If
        Try
            ' Fields go into the shared tmpData array, which Convert_RESHEDULE also fills, so
            ' these values hold only until the next call of either function.
            tmpData(1) = txtStr.Substring(0, 5) '--> PersonCode 
            tmpData(2) = txtStr.Substring(5, 3) '--> EmpBU
            tmpData(3) = txtStr.Substring(8, 8) '--> Thai Date
            tmpData(4) = txtStr.Substring(16, 1) '--> OverTime 0-4
            tmpData(5) = txtStr.Substring(17, 6) '--> ST Time
            tmpData(6) = txtStr.Substring(23, 6) '--> BT Time
            tmpData(7) = txtStr.Substring(29, 3) '--> SPACE
            tmpData(8) = txtStr.Substring(32, 1) '--> Desc
            ' The date and the HHmm of both times are read here as the import reads them, so a
            ' line that cannot be read is rejected instead of stopping the import.
            Dim ckDate As New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))
            ' AddHours and AddMinutes get strings here and VB converts them to numbers, so
            ' "083000" adds 8 hours and 30 minutes; a non-numeric field throws and is returned as
            ' the error text.
            ckDate = ckDate.AddHours(tmpData(5).Substring(0, 2)).AddMinutes(tmpData(5).Substring(2, 2))
            ckDate = ckDate.AddHours(tmpData(6).Substring(0, 2)).AddMinutes(tmpData(6).Substring(2, 2))
            Return ""
        Catch ex As Exception
            ' Appending "" keeps the result a String; any non-empty result means the line was
            ' rejected.
            Return ex.Message + ""
        End Try
    End Function

    ''' <summary>
    ''' Reads a reschedule file line by line and sets one DS day cell per accepted line. Counters:
    ''' ct counts every line, cwarning counts blank lines, cerror counts rejected lines and
    ''' ccomplete counts written lines.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click  'Create Reschedule**
        '--> Select File 
        Dim rdata As New DataSet
        Dim clsm As Mydata
        ' This one data helper loads the shift, person and per-line TAM_Work tables into the same
        ' DataSet rdata.
        clsm = New Mydata(ModulClass.adoConn, "", "") 'Table Master File


        Dim ct As Integer = 0
        Dim cwarning As Integer = 0
        Dim cerror As Integer = 0
        Dim ccomplete As Integer = 0

        Dim sTime As Long()
    
        ReDim sTime(2)
        sTime(0) = 0 : sTime(1) = 0 : sTime(2) = 0

        XtraProgressBar1.BarValue = 0

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        OpenFileDialog1.Title = "File RESHEDULE"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Only the shifts of the logged-in company are loaded; the file's times are matched
            ' against these rows.
            sqlStr = " SELECT   Shift_Code, TimeIn, TimeOut FROM TAM_Shift Where  " & _
                      "ID_Company  =" & ModulLogFile.Log_IDCompany
            clsm.GetDataset(rdata, sqlStr, "TAM_Shift", False)
            '---- Check Shift Work  ตารางกะงาน เที่ยงคืน แทน ให้เป็น 24:00 มัน ป้อนไม่ทัน --------
            For Each dr1 As DataRow In rdata.Tables("TAM_Shift").Rows
                ' Replace acts on the whole text, so every "00:00" in a shift time becomes
                ' "24:00". A file line that means midnight must therefore say "2400" to match the
                ' filter built below.
                dr1("TimeIn") = Replace(dr1("TimeIn"), "00:00", "24:00")
                dr1("TimeOut") = Replace(dr1("TimeOut"), "00:00", "24:00")
            Next
            Dim tShift As New DataView(rdata.Tables("TAM_Shift")) '--> Loop Shift Work.....

            ' Only persons with ResignStatus=1 are loaded, so a code outside that set is rejected
            ' as not found.
            sqlStr = "SELECT PersonID,PersonCode,FnameE FROM PNT_Person Where ResignStatus=1"
            clsm.GetDataset(rdata, sqlStr, "Person", False)

            '-->  เรียกใช้   
            Dim tmpPerson As New DataView(rdata.Tables("Person")) 'Table Person 

            ' The whole file is read at once, before the log and the connections are opened. An
            ' empty file skips the loop, so there is no division by a zero iCount.
            Dim tmpLines As String() = File.ReadAllLines(OpenFileDialog1.FileName)
            Dim iCount As Integer = tmpLines.Count

            '### Create File Error #################################
            Dim fsErr As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim swErr As New StreamWriter(fsErr)
            '########################################################


            XtraProgressBar1.TextBegin = "Read Text File "
            xgp1.Visible = True
            xgp2.Visible = True

            Dim Exec As New connExecute("")
            ' The INSERT has 158 placeholders in this order: Work_Year, work_Month, PersonID,
            ' DS1–31, DB1–31, CKH1–31, CKOTDS1–31 and CKOTDB1–31. The parameters are set by
            ' position in that order.
            Dim sqlStrI As String = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID," & _
                                  " DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10," & _
                                  " DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20," & _
                                  " DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31  " & _
                                  ",DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10," & _
                                  " DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20," & _
                                  " DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  " & _
                                  ",CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10," & _
                                  " CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20," & _
                                  "  CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   " & _
                                  ", CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10," & _
                                  " CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20," & _
                                  " CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 " & _
                                  ", CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10," & _
                                  " CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20," & _
                                  " CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31)" & _
                                  " VALUES(?,?,? " & _
                                  ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?" & _
                                  ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?" & _
                                  ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?" & _
                                  ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?" & _
                                  ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?,?,?,?,?,?,?,?,?,?" & ",?)"

            '-->Execute Insert Table
            Exec.sqlStr = sqlStrI
            Exec.cmdConnection()
            ' This type list declares 96 parameters (3 NM, 62 NV, 31 B), which cover everything up
            ' to CKH31. Positions 97 to 158 are given through sqlParameter_Value in the insert
            ' step below.
            Exec.sqlParameter("NM;NM;NM" & _
                              ";NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" & _
                              ";NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" & _
                              ";NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" & _
                              ";NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" & _
                              ";NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" & _
                              ";NV;NV;NV;NV;NV;NV;NV;NV;NV;NV" & _
                              ";NV;NV" & _
                              ";B;B;B;B;B;B;B;B;B;B" & _
                              ";B;B;B;B;B;B;B;B;B;B" & _
                              ";B;B;B;B;B;B;B;B;B;B" & _
                              ";B")

            ' UPEXC is a second command that runs the day-cell updates and the previous-day
            ' lookup. Each statement it runs is built as text for the line being processed.
            Dim UPEXC As New connExecute("")
            UPEXC.sqlStr = ""
            UPEXC.cmdConnection()

            For Each sLine In tmpLines

                ct += 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If ct Mod 20 = 0 Then XtraProgressBar1.BarValue = CInt(ct / iCount * 100)
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ' DoEvents keeps the form repainting during a long import.
                Application.DoEvents()
                ' A blank line counts only as a warning and does not appear in the error file.
                If sLine.Trim() = "" Then
                    cwarning += 1
                Else
                    Dim strErr As String
                    Try

                        If sLine.Trim() <> "" Then
                            ' On success, tmpData(1..5) hold the person code, the 3-character name
                            ' check, the yyyyMMdd date, and the raw TimeIn and TimeOut fields.
                            strErr = Convert_RESHEDULE(sLine)
                            If strErr.Trim() <> "" Then
                                swErr.WriteLine("ERROR Line=" & ct & " ," & sLine & " , " & strErr)
                                cerror = cerror + 1
                                GoTo NEXTLINE
                            End If
                            '--------- finding an OverTime Data Shift Code
                            Dim ShiftOffCode As String = ""
                            ' A line counts as an OFF day only if both time fields read OFF. If
                            ' only one of them is OFF, it goes on to the shift lookup and fails
                            ' there.
                            If tmpData(4) = "OFF" AndAlso tmpData(5) = "OFF" Then
                                ShiftOffCode = "OFF"
                            Else
                                Dim WHSHIFTCODE As String
                                ' Only the first four characters of each time field are used. For
                                ' example, "0800" and "1700" give TimeIn='08:00' and
                                ' TimeOut='17:00'. A field shorter than four characters throws,
                                ' and the outer Catch logs it.
                                WHSHIFTCODE = "TimeIn='" & tmpData(4).Substring(0, 2) & ":" & tmpData(4).Substring(2, 2) & "' and " & _
                                                " TimeOut='" & tmpData(5).Substring(0, 2) & ":" & tmpData(5).Substring(2, 2) & "'"

                                tShift.RowFilter = WHSHIFTCODE

                                If tShift.Count > 0 Then
                                    ' When several shifts have the same in and out times, the
                                    ' first row the view returns is used.
                                    ShiftOffCode = tShift(0)("Shift_Code") & ""
                                Else
                                    swErr.WriteLine("ERROR Line=" & ct & " ," & sLine & " , ไม่พบกะงาน ตามเงื่อนไข : " & WHSHIFTCODE)
                                    cerror = cerror + 1
                                    GoTo NEXTLINE
                                End If

                            End If

                            '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
                            'Check PersonCode
                            Dim tmpPresonCode As String = tmpData(1) & ""
                            ' The person view is filtered again for each line. Its first row
                            ' supplies both the name check and the PersonID.
                            tmpPerson.RowFilter = "PersonCode='" & tmpPresonCode & "'"
                            If tmpPerson.Count = 0 Then
                                cerror = cerror + 1
                                swErr.WriteLine("ERROR Line : " & ct & "," & sLine & " ,-- ไม่พบรหัสพนักงาน " & tmpPresonCode)
                                GoTo NEXTLINE
                            End If


                            'Check FnameE
                            Dim tmpFname As String = ""
                            Try
                                ' If FnameE is shorter than three characters or null, the
                                ' exception is swallowed and tmpFname stays empty, so the name
                                ' check below rejects the line.
                                tmpFname = tmpPerson(0)("FnameE").Substring(0, 3).ToUpper
                            Catch ex As Exception

                            End Try

                            ' The 3-character field must equal the first three letters of FnameE.
                            ' Because of Option Compare Text, case is ignored here.
                            If tmpData(2) <> tmpFname Then
                                cerror = cerror + 1
                                swErr.WriteLine("ERROR Line : " & ct & "," & sLine & " ,-- ชื่อพนักงานไม่ตรงกัน " & tmpData(2) & "<>" & tmpFname)
                                GoTo NEXTLINE
                            End If

                            ' Convert_RESHEDULE does not check the date, so an impossible date
                            ' such as month 13 throws here. The outer Catch then logs the line as
                            ' an error.
                            Dim tdate As New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))

                            Try
                                ' The TAM_WORK table is emptied before each query so that rows
                                ' loaded for an earlier line are not counted for this one. On the
                                ' first line the table does not exist yet, so the error is
                                ' swallowed.
                                rdata.Tables("TAM_WORK").Clear()
                            Catch ex As Exception

                            End Try

                            Dim Work_EmpID As Integer = Val(tmpPerson(0)("personid"))

                            sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Work_EmpID & "" & _
                                     " and  work_Month= " & tdate.Month & "  and  Work_Year=" & tdate.Year
                            clsm.GetDataset(rdata, sqlStr, "TAM_WORK", False)


                            ' If the person has no row for this month, a blank one is inserted
                            ' first, so the Update below always has a row to change.
                            If rdata.Tables("TAM_WORK").Rows.Count = 0 Then
                                Exec.parameter("@p1", tdate.Year)
                                Exec.parameter("@p2", tdate.Month)
                                Exec.parameter("@p3", Work_EmpID)
                                ' Each n fills three parameter groups. For n=4 these are @p4
                                ' (DS1), @p35 (DB1) and @p66 (CKH1); for n=34 they are @p34, @p65
                                ' and @p96.
                                For n As Integer = 4 To 34
                                    Exec.parameter("@p" & n, "")
                                    Exec.parameter("@p" & n + 31, "")
                                    Exec.parameter("@p" & n + 62, False)
                                Next
                                ' This covers @p97 to @p158, the CKOTDS and CKOTDB columns, which
                                ' all start as False.
                                For n As Integer = 97 To 158
                                    Exec.sqlParameter_Value("@p" & n, "B", False)
                                Next
                                Exec.ExecuteNonQuery()

                            End If

                            'select before day
                            If ShiftOffCode.ToUpper = "OFF" Then
                                ' AddDays(-1) can go back into another month or year. For day 1 it
                                ' reads the last day of the previous month's row, which must
                                ' already exist.
                                Dim DayBefore As Date = tdate.AddDays(-1)
                                sqlStr = "select DS" & DayBefore.Day & " as before from tam_work where work_year=" & DayBefore.Year & " and work_month = " & DayBefore.Month & " and personid=" & Work_EmpID
                                ' An OFF day copies the previous day's DS value. If that month's
                                ' row is missing, the result is Nothing and the line is rejected.
                                Dim ResultDS As String = UPEXC.ExecuteScalar(sqlStr, Nothing)
                                If ResultDS Is Nothing Then
                                    cerror = cerror + 1
                                    swErr.WriteLine("ERROR Line : " & ct & "," & sLine & " ,-- ไม่พบกะงานวันก่อนหน้า " & DayBefore.ToString("yyyyMMdd"))
                                    GoTo NEXTLINE
                                End If
                                ' Single quotes in the copied value are doubled so the SQL literal
                                ' stays closed. ckh is set to 1 to mark a day taken from the day
                                ' before.
                                UPEXC.sqlStr = " Update TAM_Work set DS" & tdate.Day & "='" & Replace(ResultDS, "'", "''") & "',ckh" & tdate.Day & _
                                "=1 Where Work_Year=" & tdate.Year & " and work_Month=" & tdate.Month & " and PersonID=" & Work_EmpID

                                UPEXC.cmdTxt()
                                UPEXC.ExecuteNonQuery()
                            Else
                                ' A matched shift writes its Shift_Code into that day's DS column
                                ' and sets ckh to 0.
                                UPEXC.sqlStr = " Update TAM_Work set DS" & tdate.Day & "='" & Replace(ShiftOffCode, "'", "''") & _
                                               "',ckh" & tdate.Day & "=0 Where Work_Year=" & tdate.Year & " and work_Month=" & tdate.Month & " and PersonID=" & Work_EmpID

                                UPEXC.cmdTxt()
                                UPEXC.ExecuteNonQuery()
                            End If


                            ccomplete = ccomplete + 1 'ผ่าน
                        End If
                    Catch ex As Exception
                        ' Any exception inside one line is counted as an error and logged with its
                        ' message, and the import moves on to the next line.
                        cerror = cerror + 1 'ไม่ผ่าน
                        swErr.WriteLine("ERROR Line : " & ct & "," & sLine & " ,-- " & ex.Message)
                    End Try
                End If
NEXTLINE:
            Next
            UPEXC.Close()
            Exec.Close()


            swErr.WriteLine("===================")
            ' The total excludes blank lines. For example, 100 lines with 2 blank, 90 written and
            ' 8 rejected give a total of 98, 90 passed and 8 failed.
            swErr.WriteLine("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", (ct - cwarning), ccomplete, cerror)

            swErr.Close()
            fsErr.Close()

            XtraProgressBar1.BarValue = 100
            Windows.Forms.MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)

            xgp1.Visible = False : xgp2.Visible = False

            ' fsErr.Name is the full path of the log file just closed, so Notepad opens this run's
            ' errors.
            Process.Start("notepad.exe", fsErr.Name) ' Open File Import Error  

        End If
    End Sub


    ''' <summary>
    ''' Splits a 30-character reschedule line into tmpData(1..5) and returns "" on success, or the
    ''' reason the line was rejected.
    ''' </summary>
    Function Convert_RESHEDULE(ByVal txtStr As String) As String '--> 
        'Relative 1 1xxxxXXXXXXXXYYYYYYYY?WRKTIMEWRKTIME?RSON----------------------------------------<-- Format
        'ActuaL   1 1.....12345678_12345678_1234567890_1234567890_12345678901234567890123456789012345<-- Actual
        If txtStr.Length <> 30 Then Return "Data ไม่เท่ากับ 30 ตัวอักษร"
        Try
            tmpData(1) = txtStr.Substring(0, 5) '--> PersonCode 
            tmpData(2) = txtStr.Substring(5, 3) '--> EmpBU
            tmpData(3) = txtStr.Substring(8, 8) '--> Thai Date
            ' Characters 16–21 and 22–27 are the TimeIn and TimeOut fields, trimmed so that "OFF"
            ' padded with spaces equals "OFF". The last two characters of the line are not read.
            tmpData(4) = txtStr.Substring(16, 6).Trim
            tmpData(5) = txtStr.Substring(22, 6).Trim

            Return "" '--> ให้ค่าว่าง  ไม่มี Error
        Catch ex As Exception
            ' Any exception message is returned as the reason, and the caller writes it to the
            ' error log.
            Return ex.Message
        End Try
    End Function

End Class
