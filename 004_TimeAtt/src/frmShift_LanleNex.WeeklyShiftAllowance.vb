' Computes a weekly shift allowance for each selected employee over one pay period and stores one
' total and an explanatory note per employee in TAP_Shift_LanleNex. CallEvtelor reads the filters
' and options from the form, loads the matching persons and the company's shift definitions, and
' then handles one person at a time. For each person it deletes any earlier result for the same
' year, month and period and walks the range ccb1 to ccb2 in seven-day windows of TAM_TimeDay
' rows. It picks a rate from the person's Navigation row according to the mix of shift types
' worked, and sets a week's amount to zero when flagged days appear. The class-level ds_Table,
' sqlStr and cExecute are reused as scratch state throughout, and ds_Navigation must already hold
' a "Navigation" table.
Imports System
Imports Microsoft
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.InteropServices.Marshal
Imports Janus.Windows.GridEX
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Management
Partial Public Class frmShift_LanleNex
    Inherits System.Windows.Forms.Form

            Public Sub CallEvtelor()
                ' Index i (1 to 20) of this array selects whether the leave columns LeaveIi and
                ' LeaveDi count as a leave day in the loop further down; index 0 is never set.
                Dim ck(20) As Boolean
                ck(1) = CheckBox1.Checked
                ck(2) = CheckBox2.Checked
                ck(3) = CheckBox3.Checked
                ck(4) = CheckBox4.Checked
                ck(5) = CheckBox5.Checked
                ck(6) = CheckBox6.Checked
                ck(7) = CheckBox7.Checked
                ck(8) = CheckBox8.Checked
                ck(9) = Checkbox9.Checked
                ck(10) = CheckBox10.Checked
                ck(11) = CheckBox11.Checked
                ck(12) = CheckBox12.Checked
                ck(13) = CheckBox13.Checked
                ck(14) = CheckBox14.Checked
                ck(15) = CheckBox15.Checked
                ck(16) = CheckBox16.Checked
                ck(17) = CheckBox17.Checked
                ck(18) = CheckBox18.Checked
                ck(19) = CheckBox19.Checked
                ck(20) = CheckBox20.Checked
                ' Bdm(1) and Bdm(2) hold the current window's start and end, and Bdm(3) holds the
                ' work day of the row being examined.
                Dim Bdm(3) As Date

                Bdm(1) = ccb1.Value
                Bdm(2) = ccb2.Value



                ' The Person table may not exist yet on the first run, so a failure to clear it is
                ' ignored.
                Try
                    ds_Table.Tables("Person").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                sqlStr = ""
                Dim cmwh As String = ""
                ' A period text of 1 to 5 limits the query to pay rows whose matching PeriodN flag
                ' equals 1; any other text adds no period condition.
                If ccmPeriod.Text = "1" Then sqlStr = " (PRT_DataPay.Period1 = 1) and "
                If ccmPeriod.Text = "2" Then sqlStr = " (PRT_DataPay.Period2 = 1) and "
                If ccmPeriod.Text = "3" Then sqlStr = " (PRT_DataPay.Period3 = 1) and "
                If ccmPeriod.Text = "4" Then sqlStr = " (PRT_DataPay.Period4 = 1) and "
                If ccmPeriod.Text = "5" Then sqlStr = " (PRT_DataPay.Period5 = 1) and "

                If rdb_All.Checked = True Then
                    cmwh = ""
                End If
                If rdb_Cm1.Checked = True Then
                    ' An empty group selection ends the whole method here, before any data is
                    ' loaded or deleted.
                    If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub

                    If mcc_SelectGroup.Value > 0 Then
                        ' The group number picks the column, so a value of 3 gives a range
                        ' condition on PNT_Person.Cmb3ID; Val turns empty bounds into 0.
                        cmwh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                    End If
                End If

                If rdb_IDEmp.Checked = True Then
                    ' Single quotes are doubled so that an employee code can sit inside the SQL
                    ' string literal.
                    cmwh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
                End If
                sqlStr = "  Where " & sqlStr & " (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & cmwh
                ' The select list adds Cmb3ID and StartDate to the shared person columns; rows are
                ' joined to PRT_DataPay and sorted by PersonCode, so results are processed in code
                ' order.
                sqlStr = LoginTime.sqlPersonName & " , PNM_Cmb3.Cmb3ID , PNT_Person.StartDate  " & LoginTime.sqlForm & " INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "
                da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
                Dim Num(2) As Long
                Num(0) = 0
                Num(1) = 0
                Num(2) = 0
                XtraProgressBar1.BarValue = 0
                ' Num(0) is the total number of persons and Num(1) the running count; together
                ' they drive the progress bar.
                Num(0) = ds_Table.Tables("Person").Rows.Count

                Try
                    ds_Table.Tables("Shift").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                ' Shift definitions for the company are looked up later by Shift_Code to get each
                ' day's ShiftCase.
                ds_Table = da_Table.GetDataset(ds_Table, "Select id_Shift ,Shift_Code ,ShiftCase From TAM_Shift" & _
                               " Where id_Company = " & LoginTime.ID_Company & " ", "Shift", False)

                Dim A As DataRow
                Dim cmCm3 As String = ""
                Dim SumWorkDay As Integer
                Dim ErrMSg As String = ""

                For Each A In ds_Table.Tables("Person").Rows
                    Num(1) = Num(1) + 1

                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' Integer percentage of persons done; for example 3 of 8 gives Int(37.5) =
                        ' 37.
                        XtraProgressBar1.BarValue = Int(Num(1) / Num(0) * 100)
                        XtraProgressBar1.TextBegin = A("NName") & "... "
                        XtraProgressBar1.BarPerformStep(False)
                    End If

                    ' The old result rows for this person, period, year and month are removed in
                    ' their own transaction, so re-running the same period replaces rather than
                    ' duplicates results.
                    cExecute = New connExecute("")
                    Try
                        cmdsqlStr = "Delete  TAP_Shift_LanleNex " & _
                             " Where PersonID= " & A("PersonID") & _
                              "  and   P=" & Val(ccmPeriod.Text & "") & _
                                    " and   Y=" & ccmYear.Value.Year & _
                                    " and M =" & mccMonth.Value & "  "
                        cExecute.BeginTransaction()
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        ' On failure the delete is rolled back and the person is skipped; only the
                        ' last such message is kept and shown at the end.
                        cExecute.Rollback()
                        ErrMSg = ex.Message
                        Continue For
                    End Try

                    ' The person's Cmb3ID selects the rate row; only the first match is used, and
                    ' every rate falls back to 0 when there is none.
                    Dim A_Navi() As DataRow = ds_Navigation.Tables("Navigation").Select("CMID=" & Val(A("CMb3ID") & ""))
                    Dim icmb3 As Double
                    Dim Inc As Double = 0

                    Dim IES As Double
                    Dim QAC As Double
                    Dim SNC As Double
                    Dim GAC As Double
                    If A_Navi.Length > 0 Then
                        ' icmb3 is the morning rate, IES the night rate, QAC the afternoon rate
                        ' and GAC the normal-shift rate, going by how each is chosen for the shift
                        ' types below.
                        icmb3 = Val(A_Navi(0)("Money_") & "")
                    Else
                        icmb3 = 0
                    End If
                    If A_Navi.Length > 0 Then
                        IES = Val(A_Navi(0)("Money_3") & "")
                    Else
                        IES = 0
                    End If
                    If A_Navi.Length > 0 Then
                        QAC = Val(A_Navi(0)("Money_2") & "")
                    Else
                        QAC = 0
                    End If
                    If A_Navi.Length > 0 Then
                        SNC = Val(A_Navi(0)("Money_4") & "")
                    Else
                        SNC = 0
                    End If
                    If A_Navi.Length > 0 Then
                        GAC = Val(A_Navi(0)("Money_5") & "")
                    Else
                        GAC = 0
                    End If

                    ' The first window starts at ccb1 and ends six days later, but never after
                    ' ccb2.
                    Bdm(1) = ccb1.Value
                    Bdm(2) = ccb1.Value.AddDays(6)
                    If Bdm(2) > ccb2.Value Then
                        Bdm(2) = ccb2.Value
                    End If
                    ' lc(0) gathers the current week's flag text, lc(1) the person's note, lc(2)
                    ' the week's amount, lc(3) the running total, lc(5) to lc(10) day lists,
                    ' lc(11) the count of tolerated late days, lc(12) the last tolerated day and
                    ' lc(13) the window label; numbers are held as strings and re-read with Val.
                    Dim lc(13) As String '# leavework
                    lc(3) = 0
                    ' Windows advance in seven-day steps while the start is before ccb2; for
                    ' example, a range from the 1st to the 20th gives the windows 1-7, 8-14 and
                    ' 15-20.
                    Do While Bdm(1) < ccb2.Value
                        Try
                            ds_Table.Tables("ckLeave").Clear()
                        Catch ex As Exception
                        End Try

                        cmwh = " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(Bdm(1)) & "' and '" & ConvertDate(Bdm(2)) & "') "

                        sqlStr = "SELECT  *  From TAM_TimeDay Where Personid=" & A("personID") & cmwh
                        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                        ' SumWorkDay counts the rows seen in this window; a week is only evaluated
                        ' once it reaches 7.
                        SumWorkDay = 0
                        lc(2) = icmb3
                        lc(4) = "" '#LeaveWorkDay
                        lc(5) = "" 'ไม่ระบุกะ
                        lc(6) = "" 'ไม่เจอกะ
                        lc(7) = "" '# สาย
                        lc(8) = "" '#Beforce_TimeOut
                        lc(9) = "" '#C_DayAbs_D
                        lc(10) = ""
                        lc(11) = 0
                        lc(12) = ""
                        Dim At As Double = 0
                        ' The label takes the form "01-07" and is used for a trailing partial week
                        ' after the loop.
                        lc(13) = Format(Bdm(1), "dd") & "-" & Format(Bdm(2), "dd")
                        ' Slots 1 to 4 count days on shift cases 1 to 4, slot 5 counts days whose
                        ' shift has any other case, and slot 6 counts days whose shift code was
                        ' not found.
                        Dim cs(6) As Integer
                        cs(1) = 0 'Cm1
                        cs(2) = 0 'Cm2
                        cs(3) = 0 'Cm3
                        cs(4) = 0 'Cm4
                        cs(5) = 0 'Cm5
                        cs(6) = 0
                        For Each B As DataRow In ds_Table.Tables("ckLeave").Rows
                            Dim PNavi() As DataRow = ds_Table.Tables("Shift").Select("Shift_Code='" & B("ShiftCode") & "'")
                            Bdm(3) = B("workday")
                            If Bdm(3).DayOfWeek <> DayOfWeek.Sunday Then
                                If PNavi.Length > 0 Then
                                    ' Only rows with TypeOT "N" add to the shift-case counters; a
                                    ' row whose shift is not found is counted in slot 6 whatever
                                    ' its TypeOT.
                                    If B("TypeOT") & "" = "N" Then
                                        Select Case Val(PNavi(0)("ShiftCase") & "")
                                            Case 1 'กะเช้า
                                                cs(1) += 1
                                            Case 2 'กะดึก
                                                cs(2) += 1
                                            Case 3 'กะบ่าย
                                                cs(3) += 1
                                            Case 4 'กะปกติ
                                                cs(4) += 1
                                            Case Else
                                                ' A day with another case and a blank shift code is
                                                ' not counted at all.
                                                If B("ShiftCode") & "" <> "" Then
                                                    cs(5) += 1
                                                    If lc(5) = "" Then
                                                        lc(5) = Format(B("workday"), "dd")
                                                    Else
                                                        lc(5) = lc(5) & "," & Format(B("workday"), "dd")
                                                    End If
                                                End If
                                        End Select
                                    End If
                                Else
                                    If lc(6) = "" Then
                                        lc(6) = Format(B("workday"), "dd")
                                    Else
                                        lc(6) = lc(6) & "," & Format(B("workday"), "dd")
                                    End If
                                    cs(6) += 1
                                End If
                                ' The same option controls both the late-arrival check and the
                                ' early-leave check.
                                If ckLate.Checked = True Then '#Late_TimeIn
                                    If B("Late_TimeIn") > 0 Then
                                        If Val(ckLateC.Text & "") > 0 Then
                                            ' A late day is flagged when its minutes exceed
                                            ' Ckmintue or when the tolerated count has reached
                                            ' ckLateC; otherwise it is tolerated. For example,
                                            ' with ckLateC = 2 and Ckmintue = 5, lates of 3, 4 and
                                            ' 2 minutes on the 2nd, 3rd and 4th tolerate the 2nd
                                            ' and 3rd and flag the 4th.
                                            Dim Cksml As Boolean = (B("Late_TimeIn") > Val(Ckmintue.Text & "")) Or (lc(11) >= Val(ckLateC.Text & ""))
                                            If Cksml = True Then
                                                If lc(7) = "" Then
                                                    lc(7) = Format(B("workday"), "dd")
                                                Else
                                                    lc(7) = lc(7) & "," & Format(B("workday"), "dd")
                                                End If
                                            Else
                                                lc(11) += 1
                                                ' Only the last tolerated day is kept, because this
                                                ' line overwrites the value; it is shown before the
                                                ' flagged days in the late note.
                                                lc(12) = Format(B("workday"), "dd") & ","
                                            End If
                                        End If
                                    End If
                                    If B("Beforce_TimeOut") > 0 Then '#Beforce_TimeOut
                                        If lc(8) = "" Then
                                            lc(8) = Format(B("workday"), "dd")
                                        Else
                                            lc(8) = lc(8) & "," & Format(B("workday"), "dd")
                                        End If
                                    End If
                                End If

                                If CK48.Checked = True Then '#สรุป ชม 48 ชม
                                    If B("TypeOT") & "" = "N" Or B("TypeOT") & "" = "HD" Then
                                        ' C_DayInc_D is summed for N and HD rows and later divided
                                        ' by 60 before it is compared with txt_48, so six days of
                                        ' 480 give 2880 / 60 = 48.
                                        At += B("C_DayInc_D")
                                    End If
                                End If

                                If ckABS.Checked = True Then '# ชม ขาด
                                    If B("C_DayAbs_D") > 0 Then
                                        If lc(9) = "" Then
                                            lc(9) = Format(B("workday"), "dd")
                                        Else
                                            lc(9) = lc(9) & "," & Format(B("workday"), "dd")
                                        End If
                                    End If
                                End If
                                For i As Integer = 1 To 20
                                    ' A day is added to the leave list once for each checked leave
                                    ' type with a positive LeaveI plus LeaveD total, so the same
                                    ' day can appear more than once.
                                    If ck(i) = True And (B("LeaveI" & i) + B("LeaveD" & i) > 0) Then '#Leave
                                        If lc(10) = "" Then
                                            lc(10) = Format(B("workday"), "dd")
                                        Else
                                            lc(10) = lc(10) & "," & Format(B("workday"), "dd")
                                        End If
                                    End If
                                Next
                            End If

                            SumWorkDay += 1 '#ทำงาน
                            ' On the seventh row of a window the week is settled; lc(2) starts at
                            ' 0, so a mix that matches no branch pays nothing.
                            If SumWorkDay = 7 Then
                                lc(2) = 0
                                sqlStr = ""
                                ' A week worked on one shift type only pays that type's rate.
                                If ((cs(1) > 0) And (cs(2) = 0) And (cs(3) = 0) And (cs(4) = 0) And (cs(5) = 0) And (cs(6) = 0)) = True Then
                                    lc(2) = icmb3 '@
                                    sqlStr = "กะเช้า"
                                ElseIf ((cs(1) = 0) And (cs(2) > 0) And (cs(3) = 0) And (cs(4) = 0) And (cs(5) = 0) And (cs(6) = 0)) = True Then
                                    lc(2) = IES '@
                                    sqlStr = "กะดึก"
                                ElseIf ((cs(1) = 0) And (cs(2) = 0) And (cs(3) > 0) And (cs(4) = 0) And (cs(5) = 0) And (cs(6) = 0)) = True Then
                                    lc(2) = QAC '@
                                    sqlStr = "กะบ่าย"
                                ElseIf ((cs(1) = 0) And (cs(2) = 0) And (cs(3) = 0) And (cs(4) > 0) And (cs(5) = 0) And (cs(6) = 0)) = True Then
                                    lc(2) = GAC '@
                                    sqlStr = "กะปกติ"
                                ElseIf ((cs(1) > 0) Or (cs(2) > 0) Or (cs(3) > 0) Or (cs(4) > 0)) And (cs(5) = 0) And (cs(6) = 0) Then
                                    If ((CkShift.Checked = True) And (cs(4) > 0)) = True Then
                                        lc(2) = 0 '@
                                        sqlStr = "กะผสม(ไม่จ่ายมีกะปกติ)"
                                    ElseIf cs(1) > 0 Then
                                        lc(2) = icmb3 '@
                                        sqlStr = "กะเช้าผสม"
                                    ElseIf cs(2) > 0 Then
                                        lc(2) = IES '@
                                        sqlStr = "กะดึกผสม"
                                    End If
                                End If

                                ' Each non-empty day list appends its label and sets the week's
                                ' amount to zero, whatever shift rate was chosen above.
                                If lc(5) <> "" Then
                                    lc(0) = lc(0) & "(ไม่ระบุกะ)"
                                    lc(2) = 0
                                End If
                                If lc(6) <> "" Then
                                    lc(0) = lc(0) & "(หากะไม่เจอ)"
                                    lc(2) = 0
                                End If
                                If lc(7) <> "" Then
                                    lc(0) = lc(0) & "สาย(" & lc(12) & lc(7) & ")"
                                    lc(2) = 0
                                End If
                                If lc(8) <> "" Then
                                    lc(0) = lc(0) & "ออกก่อน(" & lc(8) & ")"
                                    lc(2) = 0
                                End If
                                If lc(9) <> "" Then
                                    lc(0) = lc(0) & "ขาด(" & lc(9) & ")"
                                    lc(2) = 0
                                End If
                                If lc(10) <> "" Then
                                    lc(0) = lc(0) & "ลา(" & lc(10) & ")"
                                    lc(2) = 0
                                End If
                                If CK48.Checked = True Then
                                    ' A shortfall in hours only adds a note; it does not zero the
                                    ' amount.
                                    If (At / 60) < Val(txt_48.Text & "") Then
                                        lc(0) = lc(0) & "(ชั่วโมงการทำงานไม่ครบ 48 ชม)"

                                    End If
                                End If

                                ' The total is kept as text; for example, two morning-only weeks
                                ' at a rate of 300 take lc(3) from "0" to "300" to "600".
                                lc(3) = Val(lc(3)) + Val(lc(2))

                                If (lc(0) & "") = "" Then
                                    ' Each settled week adds "dd-dd[label=amount]" to the note,
                                    ' with the flag text placed before the amount when there is
                                    ' any.
                                    lc(1) = lc(1) & Format(Bdm(1), "dd") & "-" & Format(Bdm(2), "dd") & "[" & sqlStr & "=" & Val(lc(2)) & "] "
                                Else
                                    lc(1) = lc(1) & Format(Bdm(1), "dd") & "-" & Format(Bdm(2), "dd") & "[" & sqlStr & "=" & lc(0) & "=" & Val(lc(2)) & "]  "
                                End If
                                ' The weekly state is reset here, and lc(2) goes back to the
                                ' morning rate, so that the next window starts clean.
                                lc(0) = ""
                                lc(2) = icmb3 '@
                                lc(4) = "" '#LeaveWorkDay
                                lc(5) = "" 'ไม่ระบุกะ
                                lc(6) = "" 'ไม่เจอกะ
                                lc(7) = "" 'สาย
                                lc(8) = "" '#Beforce_TimeOut
                                lc(9) = "" 'ขาด
                                lc(10) = ""
                                lc(11) = 0
                                lc(12) = ""
                                At = 0
                                SumWorkDay = 0
                                cs(1) = 0 'Cm1
                                cs(2) = 0 'Cm2
                                cs(3) = 0 'Cm3
                                cs(4) = 0 'Cm4
                                cs(5) = 0 'Cm5
                                cs(6) = 0
                            End If
                        Next
                        ' The next window starts the day after the current end and is clamped to
                        ' ccb2 below.
                        Bdm(1) = Bdm(2).AddDays(1) 'วันที่1 + 7
                        Bdm(2) = Bdm(1).AddDays(6)

                        If Bdm(2) > ccb2.Value Then 'วันที่เกิน ใน 1 งวด
                            Bdm(2) = ccb2.Value
                        End If
                    Loop
                    ' SumWorkDay still holds the count for the last window, so a trailing window
                    ' of 1 to 6 rows is recorded in the note with zero pay.
                    If SumWorkDay <> 7 And SumWorkDay <> 0 Then
                        lc(1) = lc(1) & " " & lc(13) & "[ไม่ครบสัปดาห์=0] "
                    End If
                    ' The insert has no error handler of its own; values are passed as positional
                    ' parameters in the order of the column list.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO  [TAP_Shift_LanleNex] (PersonID, Y, M, P,Money_,Note_,CM )" & _
                                 "  VALUES( ?,?,? ,?,?,? ,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NM", A("Personid"))
                    cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
                    cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
                    cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
                    cExecute.sqlParameter_Value("@p5", "F", Val(lc(3) & ""))
                    ' The note is cut to its first 249 characters.
                    cExecute.sqlParameter_Value("@p6", "NV", Mid(lc(1) & "", 1, 249))
                    cExecute.sqlParameter_Value("@p7", "NV", A("Cmb3NameT") & "")

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing

                    ' The per-person totals and note are cleared before the next person; DoEvents
                    ' then lets the form repaint and the progress bar update during the loop.
                    lc(1) = ""
                    lc(0) = ""
                    lc(3) = 0

                    System.Windows.Forms.Application.DoEvents()
                Next
                ' Any recorded delete failure replaces the completion message, even though the
                ' other persons were still processed.
                If ErrMSg <> "" Then
                    MessageBox.Show(ErrMSg, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, _
                              MessageBoxIcon.Information)
                End If
            End Sub

End Class
