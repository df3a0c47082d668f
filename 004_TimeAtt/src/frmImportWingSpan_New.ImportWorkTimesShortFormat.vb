' Imports a fixed-width shift schedule text file into the monthly TAM_Work table, one employee-day
' per line. The click handler loads the company's shifts and the persons with ResignStatus=1 into
' DataViews. For each line it matches the time pair to a shift code, and the person code plus a
' three-letter name to a person. If that person has no row for the month, a prepared parameterized
' command inserts a blank one, and a second command then writes the day's shift column using
' literal SQL. Rejected lines are logged to a temp text file, which opens in Notepad with the
' totals at the end.
Option Compare Text
Option Strict Off
Imports System.IO
Imports System.Data.SqlClient


Partial Public Class frmImportWingSpan_New
    Inherits System.Windows.Forms.Form

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click, Button11.Click
        Dim Qry As String
        Dim Errors As Integer
        Dim Myds As New DataSet
        Dim Mydata As Mydata

        Mydata = New Mydata(adoConn, "", "")
        Dim tAryPersonID(2) As Long

        Dim tNotePad As New System.Text.StringBuilder
        Dim tFilePath As String
        ' GetTempFileName creates an empty .tmp file. It is deleted and only its unique name is
        ' kept, with the extension changed to .txt for the log written at the end.
        tFilePath = System.IO.Path.GetTempFileName
        System.IO.File.Delete(tFilePath)
        tFilePath = System.IO.Path.ChangeExtension(tFilePath, ".txt")

        Dim iLine As Integer
        Dim iNotData As Integer
        Dim iErrorDate As Integer


        iLine = 0
        iNotData = 0
        Errors = 0
        iErrorDate = 0

        tAryPersonID(0) = 0
        tAryPersonID(1) = 0
        tAryPersonID(2) = 0


        XtraProgressBar1.BarValue = 0
        With OpenFileDialog1
            .Filter = "Text File|*.txt|All File|*.*"
            .Title = "File RESHEDULE"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Shifts are limited to the logged-in company and are later matched on their exact
                ' "HH:mm" TimeIn and TimeOut text.
                sqlStr = " SELECT   Shift_Code, TimeIn, TimeOut" &
                         " FROM TAM_Shift Where  ID_Company  =" & Log_IDCompany
                Mydata.GetDataset(Myds, sqlStr, "TAM_Shift", False)
                Dim dvShift As New DataView(Myds.Tables("TAM_Shift"))

                ' Only persons with ResignStatus=1 are loaded, so a code outside this set is
                ' logged as not found.
                sqlStr = "SELECT PersonID,PersonCode,FnameE FROM PNT_Person Where ResignStatus=1"
                Mydata.GetDataset(Myds, sqlStr, "Person", False)
                Dim dvPerson As New DataView(Myds.Tables("Person"))

                XtraProgressBar1.TextBegin = "Read Text File "
                xgp1.Visible = True
                xgp2.Visible = True

                Dim AllLines As String() = File.ReadAllLines(OpenFileDialog1.FileName)
                Dim MyCn As New connExecute("")

                ' The 158 placeholders are positional: 3 key columns, then 31 each for DS, DB,
                ' CKH, CKOTDS and CKOTDB. The insert loops fill them as @p1 to @p158 in that same
                ' order.
                Qry = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, " &
                     " DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24," &
                     "DS25, DS26, DS27, DS28, DS29, DS30, DS31 " &
                     " ,DB1, DB2,DB3,DB4, DB5, DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31" &
                     "  ,CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20, " &
                     " CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31  " &
                     " , CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31" &
                     " , CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31)" &
                     " VALUES(?,?,? ,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                MyCn.sqlStr = Qry
                MyCn.cmdConnection()
                ' The type codes follow the placeholder order.
                MyCn.sqlParameter("NM;NM;NM;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")

                ' This second command has no fixed text; its sqlStr is replaced before each scalar
                ' read and update below.
                Dim cnUp As New connExecute("")
                cnUp.sqlStr = ""
                cnUp.cmdConnection()
                Dim LineCount As Integer = AllLines.Count
                For Each StrLine As String In AllLines
                    iLine += 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        If iLine Mod 20 = 0 Then XtraProgressBar1.BarValue = (iLine / LineCount) * 100
                    Else
                        XtraProgressBar1.BarValue = 100
                    End If
                    Application.DoEvents()
                    ' Blank lines are counted in iNotData and left out of the total in the
                    ' summary.
                    If StrLine.Trim = "" Then
                        iNotData += 1
                    Else
                        Try
                            Try
                                ' Layout by column: 0-4 person code, 5-7 first three letters of
                                ' the name, 8-15 date as yyyyMMdd, 16-19 time in and 20-23 time
                                ' out as HHmm or OFF. A line shorter than 24 characters makes
                                ' Substring throw, so it is logged and skipped.
                                tmpData(1) = StrLine.Substring(0, 5)            'personcode
                                tmpData(2) = StrLine.Substring(5, 3)            'ชื่อ
                                tmpData(3) = StrLine.Substring(8, 8)            'DateStartTime
                                tmpData(4) = StrLine.Substring(16, 4).Trim      'TimeIn
                                tmpData(5) = StrLine.Substring(20, 4).Trim      'TimeOut
                            Catch ex As Exception
                                tNotePad.AppendLine("ERROR Line=" & iLine & " ," & StrLine & " , " & ex.Message)
                                iErrorDate += 1
                                GoTo Continue_Bot_Line
                            End Try
                            Dim tempShift As String = ""

                            ' Only a line with both times OFF is a day off. A single OFF falls
                            ' through to the shift filter, which finds no match.
                            If tmpData(4) = "OFF" AndAlso tmpData(5) = "OFF" Then
                                tempShift = "OFF"

                            Else
                                ' For example, "0730" and "1630" build TimeIn='07:30' and
                                ' TimeOut='16:30'. A trimmed time shorter than 4 characters makes
                                ' Substring throw, and the outer Catch logs it.
                                Dim strFilter As String = "TimeIn='" & tmpData(4).Substring(0, 2) & ":" & tmpData(4).Substring(2, 2) & "' and " &
                                    " TimeOut='" & tmpData(5).Substring(0, 2) & ":" & tmpData(5).Substring(2, 2) & "'"
                                dvShift.RowFilter = strFilter
                                If dvShift.Count > 0 Then
                                    ' When several shifts share the same times, the first row in
                                    ' the view is used.
                                    tempShift = dvShift.Item(0)("Shift_Code") & ""

                                Else
                                    tNotePad.AppendLine("ERROR Line=" & iLine & " ," & StrLine & " , ไม่พบกะงาน ตามเงื่อนไข : " & strFilter)
                                    iErrorDate += 1
                                    GoTo Continue_Bot_Line
                                End If
                            End If

                            Dim PersonCode As String = tmpData(1) & ""

                            dvPerson.RowFilter = "PersonCode='" & PersonCode & "'"
                            If dvPerson.Count = 0 Then
                                iErrorDate += 1
                                tNotePad.AppendLine("ERROR Line : " & iLine & "," & StrLine & " ,-- ไม่พบรหัสพนักงาน " & PersonCode)
                                GoTo Continue_Bot_Line
                            End If
                            Dim FNameEN As String = ""
                            Try
                                ' If FnameE is shorter than 3 characters, the exception is
                                ' swallowed and FNameEN stays empty, so the name check below
                                ' rejects the line.
                                FNameEN = dvPerson.Item(0)("FnameE").Substring(0, 3).ToUpper
                            Catch ex As Exception
                            End Try

                            ' Because of Option Compare Text, this comparison ignores case.
                            If tmpData(2) <> FNameEN Then
                                iErrorDate += 1
                                tNotePad.AppendLine("ERROR Line : " & iLine & "," & StrLine & " ,-- ชื่อพนักงานไม่ตรงกัน " & tmpData(2) & "<>" & FNameEN)
                                GoTo Continue_Bot_Line
                            End If

                            ' Val reads the digits of yyyyMMdd. An impossible value such as month
                            ' 13 makes the Date constructor throw, and the outer Catch logs the
                            ' line.
                            Dim StartDate As Date = New Date(Val(tmpData(3).Substring(0, 4)), Val(tmpData(3).Substring(4, 2)), Val(tmpData(3).Substring(6, 2)))


                            Try
                                ' Clearing the previous line's rows means the Rows.Count test
                                ' below sees only this person and month. On the first line the
                                ' table does not exist yet, and that exception is ignored.
                                Myds.Tables("TAM_WORK").Clear()
                            Catch ex As Exception
                            End Try


                            Dim PID As Integer = Val(dvPerson.Item(0)("personid"))
                            sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & PID & " and  work_Month= " & StartDate.Month & "  and  Work_Year=" & StartDate.Year
                            Mydata.GetDataset(Myds, sqlStr, "TAM_WORK", False)
                            With Myds.Tables("TAM_WORK")
                                ' A blank month row is inserted first so that the UPDATE below has
                                ' a row to change.
                                If .Rows.Count = 0 Then
                                    MyCn.parameter("@p1", StartDate.Year)
                                    MyCn.parameter("@p2", StartDate.Month)
                                    MyCn.parameter("@p3", PID)

                                    ' For iLoop 4 the loop sets @p4=DS1, @p35=DB1 and @p66=CKH1.
                                    ' For iLoop 34 it sets @p34=DS31, @p65=DB31 and @p96=CKH31.
                                    For iLoop = 4 To 34
                                        MyCn.parameter("@p" & iLoop, "")
                                        MyCn.parameter("@p" & iLoop + 31, "")
                                        MyCn.parameter("@p" & iLoop + 62, False)
                                    Next

                                    ' @p97 to @p127 fill CKOTDS1 to CKOTDS31, and @p128 to @p158
                                    ' fill CKOTDB1 to CKOTDB31.
                                    For iLoop = 97 To 158
                                        MyCn.sqlParameter_Value("@p" & iLoop, "B", False)
                                    Next
                                    MyCn.ExecuteNonQuery()
                                End If

                            End With


                            ' A day off copies the shift code of the previous day into this day
                            ' and sets its ckh flag to 1. Lines are handled in file order, so the
                            ' previous day's value is whatever is stored by then.
                            If tempShift.ToUpper = "OFF" Then
                                ' On the 1st of a month the previous day falls in the prior
                                ' month's row. If that row does not exist, the line is logged as
                                ' failed.
                                Dim DatePreOff As Date = StartDate.AddDays(-1)
                                sqlStr = "select DS" & DatePreOff.Day & " as before from tam_work where work_year=" & DatePreOff.Year & " and work_month = " & DatePreOff.Month & " and personid=" & PID
                                Dim beforeConstDate As String = cnUp.ExecuteScalar(sqlStr, Nothing)
                                If beforeConstDate Is Nothing Then
                                    iErrorDate += 1
                                    tNotePad.AppendLine("ERROR Line : " & iLine & "," & StrLine & " ,-- ไม่พบกะงานวันก่อนหน้า " & DatePreOff.ToString("yyyyMMdd"))
                                    GoTo Continue_Bot_Line
                                End If

                                'สลับวันหยุดไปก่อนวันที่ ตามกะปกติ แทน สลักหัก ดูตามไฟล์ ondate_import_wing  
                                cnUp.sqlStr = " Update TAM_Work set DS" & StartDate.Day & "='" & Replace(beforeConstDate, "'", "''") & "',ckh" & StartDate.Day & "=1" &
                                                " Where Work_Year=" & StartDate.Year & " and work_Month=" & StartDate.Month & " and PersonID=" & PID
                                cnUp.cmdTxt()
                                cnUp.ExecuteNonQuery()

                            Else
                                ' The day number picks the columns, so day 15 writes DS15 and sets
                                ' ckh15 to 0 for a working shift.
                                cnUp.sqlStr = " Update TAM_Work set DS" & StartDate.Day & "='" & Replace(tempShift, "'", "''") & "',ckh" & StartDate.Day & "=0" &
                                             " Where Work_Year=" & StartDate.Year & " and work_Month=" & StartDate.Month & " and PersonID=" & PID
                                cnUp.cmdTxt()
                                cnUp.ExecuteNonQuery()

                            End If

                            ' Despite its name, Errors counts lines that reached this point, and
                            ' the summary reports it as passed.
                            Errors += 1
                            GoTo Continue_Bot_Line
                        Catch ex As Exception
                            ' Any other exception, such as a bad date, a bad time or a database
                            ' error, counts the line as failed and the loop continues.
                            iErrorDate += 1
                            tNotePad.AppendLine("ERROR Line : " & iLine & "," & StrLine & " ,-- " & ex.Message)
                        End Try
                    End If
' Every skip jumps to this label, so the loop moves on to the next line.
Continue_Bot_Line:
                Next

                cnUp.Close()
                MyCn.Close()
                tNotePad.AppendLine("===================")
                ' The total is the number of non-blank lines. For example, 100 lines with 4 blank
                ' and 90 passed give a total of 96 with 6 failed.
                tNotePad.AppendLine(String.Format("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", iLine - iNotData, Errors, iErrorDate))
                XtraProgressBar1.BarValue = 100
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                xgp1.Visible = False
                xgp2.Visible = False


                ' The log is written in the system default code page and then opened in Notepad
                ' for review.
                File.WriteAllText(tFilePath, tNotePad.ToString(), System.Text.Encoding.Default)
                System.Diagnostics.Process.Start("notepad.exe", tFilePath)

            End If

        End With

    End Sub

End Class
