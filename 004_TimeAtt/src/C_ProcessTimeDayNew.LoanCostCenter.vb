' Runs per-day attendance steps for one person. MisCostCenter records a loaned worker's minutes
' and OT in TAP_CostCenter. CalBrilanix splits a span around the shift break, and SaveBrilanix
' queues the minutes in the in-memory Machine table. Ck_ShiftOldDay loads yesterday's shift and
' snaps today's Time_in to the shift start when the shifts run back to back. CkTimeRealVelnoRio
' looks for punches between two shift windows. All of them read and write shared class state
' (Process_in_Day, Shift_in_Day1, sqlStr, the ds_ck tables), which must be filled before they run.
' Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew

    Public Sub MisCostCenter()
        ' Runs only for process types 45 and 76. For any other type the cost fields are left as
        ' they were, and nothing is written.
        If LoginTime.TypeProcess = 45 Or LoginTime.TypeProcess = 76 Then
            sqlStr = " (DateStart <= '" & ConvertDateF(Process_in_Day.WorkDay) & "') AND (DateEnd >= '" & ConvertDateF(Process_in_Day.WorkDay) & "')"
            ' Keeps loan rows whose DateStart..DateEnd range covers the work day. Only the first
            ' match, row 0, is used below.
            TAP_LoanEmployee = ds_ck.Tables("TAP_LoanEmployee").Select(sqlStr)
            If TAP_LoanEmployee.Length > 0 Then
                ' Clears the cost values so nothing from an earlier day leaks into this insert.
                CostTime = 0
                CostWork = 0
                CostOT(1) = 0
                CostOT(2) = 0
                CostOT(3) = 0
                CostOT(4) = 0
                CostOT(5) = 0
                CostOT(6) = 0

                ' Goes on only when the loan row is flagged for the shift being processed, shift 1
                ' or shift 2. Otherwise no note is added and no row is written.
                If (Process_in_Day.OrderShift_in_day = "1" And TAP_LoanEmployee(0).Item("Shift1")) Or (Process_in_Day.OrderShift_in_day = "2" And TAP_LoanEmployee(0).Item("Shift2")) Then
                    If TAP_LoanEmployee(0).Item("Loan_DateTotal") = 0 Then
                        CostTime = 0
                        tmpCosttime = Split(TAP_LoanEmployee(0).Item("Loan_TimeTotal"), ":")
                        ' Loan_TimeTotal is read as "h:mm" and turned into minutes. For example,
                        ' "02:30" gives 2*60+30 = 150.
                        CostTime = Val(tmpCosttime(0)) * 60 + Val(tmpCosttime(1))
                        CostWork = CostTime
                        Try
                            If TAP_LoanEmployee(0).Item("Loan_TimeS") <> "" And TAP_LoanEmployee(0).Item("Loan_TimeE") <> "" Then
                                Dim dateTimeS As Date
                                Dim dateTimeE As Date

                                ' Loan_TimeS and Loan_TimeE are four-digit "HHmm" text. For
                                ' example, "2230" becomes 22:30 on the work day, and is moved to
                                ' the next day when it falls before the shift's TimeIn.
                                dateTimeS = CDateTime(Process_in_Day.WorkDay, Mid(TAP_LoanEmployee(0).Item("Loan_TimeS"), 1, 2) & ":" & Mid(TAP_LoanEmployee(0).Item("Loan_TimeS"), 3, 2))
                                If dateTimeS < Shift_in_Day1.TimeIn Then dateTimeS = dateTimeS.AddDays(1)
                                dateTimeE = CDateTime(dateTimeS, Mid(TAP_LoanEmployee(0).Item("Loan_Timee"), 1, 2) & ":" & Mid(TAP_LoanEmployee(0).Item("Loan_Timee"), 3, 2))
                                ' An end before the start means the loan crosses midnight. For
                                ' example, 22:00 to 02:00 becomes 22:00 to 02:00 next day.
                                If dateTimeE < dateTimeS Then dateTimeE = dateTimeE.AddDays(1)

                                ' A start inside SinceIn..TimeOut that ends past TimeOut counts
                                ' only start-to-TimeOut minutes as work and takes the day's OT. A
                                ' start inside the window that ends by TimeOut keeps CostWork =
                                ' CostTime and OT at 0.
                                If dateTimeS >= Shift_in_Day1.SinceIn And dateTimeS <= Shift_in_Day1.TimeOut Then
                                    If dateTimeE > Shift_in_Day1.TimeOut Then
                                        CostWork = DateDiff(DateInterval.Minute, dateTimeS, Shift_in_Day1.TimeOut)
                                        CostOT(1) = Process_in_Day.OTH1
                                        CostOT(2) = Process_in_Day.OTH2
                                        CostOT(3) = Process_in_Day.OTH3
                                        CostOT(4) = Process_in_Day.OTH4
                                        CostOT(5) = Process_in_Day.OTH5
                                        CostOT(6) = Process_in_Day.OTH6

                                    End If
                                Else
                                    ' A loan starting outside the shift window counts no regular
                                    ' work, only the day's OT.
                                    CostWork = 0
                                    CostOT(1) = Process_in_Day.OTH1
                                    CostOT(2) = Process_in_Day.OTH2
                                    CostOT(3) = Process_in_Day.OTH3
                                    CostOT(4) = Process_in_Day.OTH4
                                    CostOT(5) = Process_in_Day.OTH5
                                    CostOT(6) = Process_in_Day.OTH6
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Else
                        ' When Loan_DateTotal is non-zero, the Companysetup.HP_PersonID value is
                        ' used as the minutes, and all OT is taken.
                        CostTime = Companysetup.HP_PersonID
                        CostWork = CostTime
                        CostOT(1) = Process_in_Day.OTH1
                        CostOT(2) = Process_in_Day.OTH2
                        CostOT(3) = Process_in_Day.OTH3
                        CostOT(4) = Process_in_Day.OTH4
                        CostOT(5) = Process_in_Day.OTH5
                        CostOT(6) = Process_in_Day.OTH6
                    End If

                    ' The same borrow note goes into M_Note in Thai and into M_Note2 in English,
                    ' with the Dep value.
                    Process_in_Day.M_Note = Process_in_Day.M_Note & " (มีการยืมคน " & TAP_LoanEmployee(0).Item("NName") & " " & TAP_LoanEmployee(0).Item("Dep") & ")"
                    Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & " (Borrowed " & TAP_LoanEmployee(0).Item("NNameE") & " " & TAP_LoanEmployee(0).Item("Dep") & ")"


                    Try
                        cExecute = New connExecute(adoConn)
                        cExecute.BeginTransaction()

                        ' The twelve ? placeholders match the twelve parameters added below, in
                        ' the same order.
                        cmdsqlStr = " insert into  TAP_CostCenter" _
                        & "( WorkDate, personID, CMDID, TimeTotal ,Shift,WorkH,OT1,OT2,OT3,OT4,OT5,OT6) values (?,?,?,?,?,?,?,?,?,?,?,?) "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@P1", "D", Process_in_Day.WorkDay.Date)


                        cExecute.sqlParameter_Value("@P2", "NM", TmpPersonID)
                        cExecute.sqlParameter_Value("@P3", "NM", TAP_LoanEmployee(0).Item("Cmb2ID"))
                        cExecute.sqlParameter_Value("@P4", "I", CostTime)
                        ' The outer check guarantees exactly one of these two conditions holds. So
                        ' Shift is stored as 0 for shift 1 or 1 for shift 2.
                        If Process_in_Day.OrderShift_in_day = "1" And TAP_LoanEmployee(0).Item("Shift1") Then
                            cExecute.sqlParameter_Value("@P5", "B", 0)
                        End If
                        If Process_in_Day.OrderShift_in_day = "2" And TAP_LoanEmployee(0).Item("Shift2") Then
                            cExecute.sqlParameter_Value("@P5", "B", 1)
                        End If

                        cExecute.sqlParameter_Value("@P6", "F", CostWork)
                        cExecute.sqlParameter_Value("@P7", "F", CostOT(1))
                        cExecute.sqlParameter_Value("@P8", "F", CostOT(2))
                        cExecute.sqlParameter_Value("@P9", "F", CostOT(3))
                        cExecute.sqlParameter_Value("@P10", "F", CostOT(4))
                        cExecute.sqlParameter_Value("@P11", "F", CostOT(5))
                        cExecute.sqlParameter_Value("@P12", "F", CostOT(6))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                    Catch ex As Exception
                        ' On any failure the insert is rolled back and the error is rethrown to
                        ' the caller.
                        cExecute.Rollback()
                        cExecute = Nothing
                        Throw ex
                    End Try
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counts the worked minutes between T1 and T2 inside Shift_in_Day1, leaving out the break, and
    ''' saves them under M with SaveBrilanix. It returns the time at which the counted span ends, so the
    ''' caller can go on from there. For a shift of 08:00-17:00 with a break of 12:00-13:00, T1
    ''' 11:00 and T2 14:00 give 60 + 60 = 120 minutes and return 14:00.
    ''' </summary>
    Public Function CalBrilanix(ByVal T1 As Date, ByVal T2 As Date, ByVal M As String) As Date
        ' A span ending before the shift starts counts nothing, and returns T2 unchanged.
        If T2 < Shift_in_Day1.TimeIn Then
            CalBrilanix = T2
        Else
            ' T1 is clamped to the shift: before TimeIn it moves to TimeIn, and inside the break
            ' it moves to the break end. At or after TimeOut, the function returns TimeOut and
            ' saves nothing.
            If T1 < Shift_in_Day1.TimeIn Then
                T1 = Shift_in_Day1.TimeIn
            ElseIf T1 >= Shift_in_Day1.TimebreakS And T1 <= Shift_in_Day1.TimebreakE Then
                T1 = Shift_in_Day1.TimebreakE
            ElseIf T1 >= Shift_in_Day1.TimeOut Then
                CalBrilanix = Shift_in_Day1.TimeOut
                Exit Function
            End If
            If T2 >= Shift_in_Day1.TimeOut Then T2 = Shift_in_Day1.TimeOut
            ' An empty or reversed span after clamping returns T1 and saves nothing.
            If T2 <= T1 Then
                CalBrilanix = T1
                Exit Function
            End If

            Dim Tm As Double
            If T1 < Shift_in_Day1.TimebreakS Then
                ' The span stops at the break start. For example, 11:00 to 12:30 with a 12:00
                ' break gives 60 minutes and returns 12:00.
                If T2 >= Shift_in_Day1.TimebreakS And T2 <= Shift_in_Day1.TimebreakE Then
                    T2 = Shift_in_Day1.TimebreakS
                    Tm = DateDiff(DateInterval.Minute, T1, T2)
                    CalBrilanix = T2
                    SaveBrilanix(Tm, M)
                Else
                    ' This adds T1-to-break-start and break-end-to-T2. When T2 lies past the break
                    ' end, that is the span without the break.
                    Tm = DateDiff(DateInterval.Minute, T1, Shift_in_Day1.TimebreakS)
                    Tm += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, T2)
                    CalBrilanix = T2
                    SaveBrilanix(Tm, M)
                End If
            Else
                If T2 <= Shift_in_Day1.TimebreakE Then T2 = Shift_in_Day1.TimebreakE
                ' Here T1 is at or after the break end, so the whole span is counted.
                Tm = DateDiff(DateInterval.Minute, T1, T2)
                CalBrilanix = T2
                SaveBrilanix(Tm, M)
            End If
        End If

    End Function
    Public Sub SaveBrilanix(ByVal tm As String, ByVal M As String)
        Dim drxx As DataRow = ds_ck.Tables("Machine").NewRow()
        ' Val turns the text back into a number, and non-numeric text becomes 0. Appending ""
        ' turns a null into "" before either value is stored.
        drxx("TTime") = Val(tm & "")
        drxx("TNumber") = M & ""
        ' The row is added only to the in-memory Machine table. Nothing is written to the database
        ' here.
        ds_ck.Tables("Machine").Rows.Add(drxx)
    End Sub
    Public Sub Ck_ShiftOldDay()
        Shift_OLd_Day1 = New Shift_in_Day
        Dim shiftDNew As String = ""
        ' Looks up the shift code for the day before the work day. shiftDNew is used further on
        ' only when it is not "".
        Dim shiftDP As String = Loadshift_oldDay(Process_in_Day.WorkDay.AddDays(-1), shiftDNew)
        ' A three-character code whose first character passes ck_SPChar loses that character.
        If shiftDP.Length = 3 Then
            If ck_SPChar(shiftDP.Substring(0, 1)) Then
                shiftDP = shiftDP.Substring(1)
            End If
        End If

        If LoginTime.TypeProcess = 240 Then
            shiftDP = shiftDP.Replace("-", "")
        End If

        Try
            If shiftDP <> "" Then

                ' HP_PersonID is saved before the FindShift calls and restored after them.
                ' Whatever those calls leave in it does not carry on.
                Dim TmpOrgPerson As Double = Companysetup.HP_PersonID
                If shiftDNew <> "" And LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
                    ' For P33_Pigeon with a second code, shiftDNew is resolved on yesterday first.
                    ' shiftDP is then resolved from that shift's TimeOut, into the same
                    ' Shift_OLd_Day1.
                    FindShift("1", shiftDNew, Process_in_Day.WorkDay.AddDays(-1), Shift_OLd_Day1, True)
                    FindShift("1", shiftDP, Shift_OLd_Day1.TimeOut, Shift_OLd_Day1, True)
                Else
                    FindShift("1", shiftDP, Process_in_Day.WorkDay.AddDays(-1), Shift_OLd_Day1, True)
                End If

                Companysetup.HP_PersonID = TmpOrgPerson
                ' Counts the shifts as back to back when the gap from yesterday's TimeOut to
                ' today's TimeIn is within Time_to_Shift. For example, 17:00 to 17:30 is 30
                ' minutes, which passes with a Time_to_Shift of 60.
                If DateDiff(DateInterval.Minute, Shift_OLd_Day1.TimeOut, Shift_in_Day1.TimeIn) <= Shift_OLd_Day1.Time_to_Shift Then
                    If LoginTime.TypeProcess = 240 Then

                        If Process_in_Day.OrderShift_in_day = "1" Then
                            Try
                                ' Process type 240, first shift: when yesterday has no Timeout but
                                ' has leave, a matching leave record covering yesterday ends the
                                ' method with Time_in left alone. Shift_Order is 1, or 0 when
                                ' No_ofShift is "2".
                                If IsDBNull(ds_Table.Tables("ckOldDayLanlenex").Rows(0)("Timeout")) And Val(ds_Table.Tables("ckOldDayLanlenex").Rows(0)("Leave") & "") > 0 Then
                                    LeaveOrder2 = "   and   Leave_type=1  and   Shift_Order =1  "
                                    If ds_Table.Tables("ckOldDayLanlenex").Rows(0)("No_ofShift") & "" = "2" Then
                                        LeaveOrder2 = "  and   Leave_type=1  and   Shift_Order = 0 "
                                    End If
                                    sqlStr = "  PersonID=" & TmpPersonID & LeaveOrder2 & "    and  (Leave_DateS <= '" & ConvertDateF(Process_in_Day.WorkDay.AddDays(-1)) & "') AND (Leave_DateE >= '" & ConvertDateF(Process_in_Day.WorkDay.AddDays(-1)) & "')"
                                    draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)
                                    If draLeave.Length > 0 Then

                                        Exit Sub

                                    End If

                                ElseIf IsDBNull(ds_Table.Tables("ckOldDayLanlenex").Rows(0)("Timeout")) And IsDBNull(ds_Table.Tables("ckOldDayLanlenex").Rows(0)("TimeIn")) _
                                    And Val(ds_Table.Tables("ckOldDayLanlenex").Rows(0)("C_DayAbs_D") & "") > 0 Then
                                    Exit Sub
                                End If
                            Catch ex As Exception

                            End Try
                        End If

                    End If
                    ' A Date compared with Nothing is compared with its default value, so this
                    ' tests whether a time-in was recorded.
                    If Process_in_Day.Time_in <> Nothing Then

                        ' An early arrival up to Time_to_Shift minutes after TimeIn is snapped to
                        ' TimeIn. The real punch is kept in Tmp_TimeShiftToShift.
                        If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn.AddMinutes(Shift_OLd_Day1.Time_to_Shift) Then
                            Process_in_Day.Tmp_TimeShiftToShift = Process_in_Day.Time_in
                            Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                            Process_in_Day.CkTimein_ToShift = True
                        End If

                    Else
                        ' With no punch in, the shift start is used as Time_in.
                        Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                        Process_in_Day.CkTimein_ToShift = True
                    End If

                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    Public Function CkTimeRealVelnoRio(ByVal case_ As Integer) As Boolean
        CkTimeRealVelnoRio = False
        Dim drAtt() As DataRow
        If case_ = 0 Then
            ' Case 0 looks for undeleted punches from shift 1's SinceIn up to one minute before
            ' shift 2's SinceIn.
            sqlStr = "  (DateInOut >= '" & M_Num.ConvertDateTimeF(Shift_in_Day1.SinceIn) & "' AND  DateInOut <= '" & M_Num.ConvertDateTimeF(Shift_in_Day2.SinceIn.AddMinutes(-1)) & "') and  StatusDel=0 "
            drAtt = ds_ck.Tables("TAP_TimeInOut").Select(sqlStr)

            ' No punches in that window returns True.
            If drAtt.Count = 0 Then
                CkTimeRealVelnoRio = True
            Else
                If Process_in_Day.Time_Out <> Nothing Then
                    ' Also returns True when the time-out, as "HH:mm", occurs anywhere in
                    ' LeavestrP. Every other case, including any case_ other than 0, returns
                    ' False.
                    If InStr(LeavestrP, Format(Process_in_Day.Time_Out, "HH:mm")) > 0 Then

                        CkTimeRealVelnoRio = True
                    Else
                    End If
                Else
                End If

            End If
        Else

        End If

    End Function
End Class
