' Works out one employee's late minutes for the current work day and books hourly leave taken that
' day. CalLate_Case1 and CalLate_Case2 are two alternative late rules; both read the punch-in held
' in Process_in_Day and the shift times in Shift_in_Day1 and write Process_in_Day.Late_Total. Both
' branch on LoginTime.TypeProcess. Some branches change Shift_in_Day1 itself, so later code sees
' the changed times. CallLeaveP reads the day's hourly leave rows, adds synthetic punch rows to
' draTime, adds the leave minutes to Process_in_Day totals, and builds LeavestrP_Time. Option
' Compare Text makes string comparisons in this file, such as "HH:mm" text against Leave_TimeS,
' compare as text without regard to case.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Late is counted from the first late minute (or Sine_Late) up to the punch-in, with the end
    ''' capped at the break start. A punch outside the SinceIn to TimebreakS window is handed to
    ''' CalLate_AllDay, or flagged as no time-in. TypeProcess 293 skips that window check.
    ''' </summary>
    Sub CalLate_Case1()
        Dim DPay(2), APay(2) As DateTime
        Dim di As Integer

        ' Reset first so every exit path, including CkTimeIn being False, leaves 0 minutes unless
        ' a branch below sets it.
        Process_in_Day.Late_Total = 0
        If Process_in_Day.CkTimeIn = True Then  'ถ้ามีรูดเข้าเวลาทำงาน
            If Process_in_Day.Time_in <> #12:00:00 AM# Then    'ถ้ารูดเวลาเข้า ไม่เท่ากับ ค่าว่าง
                'และ เวลาเข้าน้อยกว่า เวลาสายให้เข้าไป แต่ยังมาทันเวลาเข้า
                If Process_in_Day.Time_in >= Shift_in_Day1.SinceIn And Process_in_Day.Time_in <= Shift_in_Day1.TimebreakS Then
                ElseIf LoginTime.TypeProcess = 293 Then
                ElseIf LoginTime.Type_ckCoutLate = 0 Then
                    ' Exit Sub here and after CalLate_AllDay also skips the Del_Late call at the
                    ' end of the method.
                    Process_in_Day.CkNO_TimeIn = True
                    Exit Sub
                Else
                    CalLate_AllDay()
                    Exit Sub
                End If

                If Process_in_Day.CkLate = True Then    'ถ้ามาสาย
                    If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late And Process_in_Day.Time_in <= Shift_in_Day1.TimebreakE Then
                        If Process_in_Day.Time_in >= Shift_in_Day1.TimebreakS Then
                            'ถ้าเวลาเข้าระหว่างพัก ให้ใส่เหมือนเวลาที่จะหลุดจากพัก
                            DPay(2) = Shift_in_Day1.TimebreakS          'กำหนดเวลาที่รูดเข้าครั้งหลังสุด
                        Else
                            ' The end of the late span is the punch itself, or TimebreakS when the
                            ' punch falls in the break.
                            DPay(2) = Process_in_Day.Time_in     'กำหนดเวลาที่รูดเข้าครั้งหลังสุด
                        End If
                        If ds_Table.Tables("TAM_CutTime").Rows(0)("Ck_FirstLate") = True Then
                            ' With Ck_FirstLate the count starts one minute after shift start
                            ' rather than at Sine_Late.
                            APay(1) = Shift_in_Day1.TimeIn.AddMinutes(1)
                            If LoginTime.TypeProcess = 223 Then
                                ' For TypeProcess 223 a 23:59 shift start begins counting two
                                ' minutes later instead of one.
                                If Shift_in_Day1.TimeIn.ToString("HH:mm") = "23:59" Then
                                    APay(1) = Shift_in_Day1.TimeIn.AddMinutes(2)
                                End If
                            End If
                        Else
                            APay(1) = Shift_in_Day1.Sine_Late    'กำหนดเวลาที่เริ่มสาย
                        End If
                        ' The +1 makes the end minute count too. Example: TimeIn 08:00 with
                        ' Ck_FirstLate gives APay 08:01, and a punch at 08:10 gives 9 + 1 = 10
                        ' minutes. Without Ck_FirstLate, Sine_Late 08:05 and a punch at 08:10 give
                        ' 5 + 1 = 6.
                        Process_in_Day.Late_Total = CInt(DateDiff(DateInterval.Minute, APay(1), DPay(2)) + 1)
                        If LoginTime.TypeProcess = EmName_VB.P204_Soltazo Or LoginTime.CK_Count_Hour = 1 Or LoginTime.EWH = True Then
                            'ถ้าเป็น กะ 2 และ สายตอนเย็น ให้เท่ากั บแรกเข้า แม้ว่าจะมาสาย
                            If Process_in_Day.OrderShift_in_day = "2" And Process_in_Day.Late_Total > 0 Then
                                ' The second shift's lateness is dropped when the previous shift's
                                ' T_TimeOut equals this shift's TimeIn, meaning the two shifts run
                                ' back to back.
                                If tmpShift_1_old.T_TimeOut = Shift_in_Day1.TimeIn Then
                                    Process_in_Day.Late_Total = 0
                                End If
                            End If
                        End If
                        If LoginTime.Type_CaseProgram = 1 And Process_in_Day.Shift_To_Shift = True Then
                            If Process_in_Day.OrderShift_in_day = "1" Then
                                If Process_in_Day.Late_Total > 0 Then
                                    ' For a first shift in a shift-to-shift day, a punch no more
                                    ' than 30 minutes after TimeIn is not counted as late.
                                    If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn.AddMinutes(30) Then
                                        Process_in_Day.Late_Total = 0
                                    End If
                                End If
                            End If
                        End If

                    ElseIf LoginTime.TypeProcess = EmName_VB.P109_DORLEBEX Then
                        If Shift_in_Day1.Sine_Late > Shift_in_Day1.TimebreakS Then
                            ' This changes Shift_in_Day1.Sine_Late itself, moving it back a day so
                            ' it falls before TimebreakS. Every later reader of Shift_in_Day1 sees
                            ' the moved value.
                            Shift_in_Day1.Sine_Late = Shift_in_Day1.Sine_Late.AddDays(-1)
                        End If
                        ' The window here ends at TimebreakS, not TimebreakE, so the inner branch
                        ' only picks TimebreakS when the punch equals it exactly.
                        If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late And Process_in_Day.Time_in <= Shift_in_Day1.TimebreakS Then
                            If Process_in_Day.Time_in >= Shift_in_Day1.TimebreakS Then
                                'ถ้าเวลาเข้าระหว่างพัก ให้ใส่เหมือนเวลาที่จะหลุดจากพัก
                                DPay(2) = Shift_in_Day1.TimebreakS          'กำหนดเวลาที่รูดเข้าครั้งหลังสุด
                            Else
                                DPay(2) = Process_in_Day.Time_in     'กำหนดเวลาที่รูดเข้าครั้งหลังสุด
                            End If
                            If ds_Table.Tables("TAM_CutTime").Rows(0)("Ck_FirstLate") = True Then
                                APay(1) = Shift_in_Day1.TimeIn.AddMinutes(1)
                            Else
                                APay(1) = Shift_in_Day1.Sine_Late    'กำหนดเวลาที่เริ่มสาย
                            End If
                            Process_in_Day.Late_Total = CInt(DateDiff(DateInterval.Minute, APay(1), DPay(2)) + 1)
                        End If

                    End If


                ElseIf Process_in_Day.CkNO_TimeIn = True Then   'ถ้าจะแจ้งเตือน ว่าไม่มี การรูดเข้า

                End If
ckAgain:
            ElseIf LoginTime.Type_ckCoutLate = 0 Then
                ' There is no punch-in time. When Type_ckCoutLate is 0 the day is only flagged as
                ' missing a time-in.
                Process_in_Day.CkNO_TimeIn = True
            ElseIf TimeIn_NextBreak <> #12:00:00 AM# Then
                ' A punch recorded after the break (TimeIn_NextBreak) is costed by CalLate_AllDay
                ' instead.
                CalLate_AllDay()
            Else
                Process_in_Day.CkNO_TimeIn = True
            End If
        Else

        End If
        ' For TypeProcess 23 Del_Late runs afterwards, but only on paths that reach this point
        ' without an Exit Sub.
        If LoginTime.TypeProcess = 23 Then
            Del_Late()
        End If
    End Sub

    ''' <summary>
    ''' Hourly leave (Leave_type = 2) starting within the work day is turned into minutes per leave
    ''' ID. Each leave also adds a start row and an end row to draTime, both marked ID_SInOut = -1.
    ''' </summary>
    Sub CallLeaveP()
        Dim dataT As DataRow
        Dim DatePay(2) As DateTime
        'คำนาณวันลา แบบ ลาก่อน แบบลาชั่ว โมง

        LeaveOrder2 = "  and   Shift_Order = 1   "
        ' The second shift of the day picks leave rows with Shift_Order 0; any other shift picks
        ' Shift_Order 1.
        If Process_in_Day.OrderShift_in_day = "2" Then
            LeaveOrder2 = " and   Shift_Order = 0   "
        End If

        ' The date filter is the half-open range [WorkDay, WorkDay + 1 day), so only leave
        ' starting on this work day is matched.
        sqlStr = " PersonID=" & TmpPersonID & LeaveOrder2 & " and Leave_type=2" & " and  (Leave_DateS >= '" & ConvertDateF(Process_in_Day.WorkDay) & "') AND (Leave_DateS < '" & ConvertDateF(Process_in_Day.WorkDay.AddDays(1)) & "')"
        draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)
        If draLeave.Length > 0 Then

            ' Only the first matched row is checked for the "T" document number and the Doc_Sick
            ' flag.
            If LoginTime.TypeProcess = 16 And Trim(draLeave(0)("Document_No") & "") = "T" Then
                CkpayShift_Soltavel = True
            End If
            ' If reading Doc_Sick throws, for example on a value that cannot be treated as
            ' Boolean, the exception is swallowed and Doc_Sick is left as it was.
            Try
                If draLeave(0)("Doc_Sick") = True Then
                    Process_in_Day.Doc_Sick = True
                End If
            Catch ex As Exception
            End Try
            For Each dr In draLeave
                ' The replacement is written back into the row, so "1.30" becomes "1:30" in the
                ' table as well.
                dr("Leave_TimeTotal") = dr("Leave_TimeTotal").Replace(".", ":")

                Dim SS() As String
                Dim MM As Integer
                Try
                    SS = Split(dr("Leave_TimeTotal"), ":")
                    ' Hours times 60 plus minutes, so "1:30" gives 90. A value with no colon makes
                    ' SS(1) throw, and MM falls back to 0.
                    MM = CInt(Val(SS(0)) * 60 + Val(SS(1)))
                Catch ex As Exception
                    MM = 0
                End Try
                If LoginTime.TypeProcess = 20 Then
                    If Companysetup.Hreal_Evtelor <= Companysetup.HP_PersonID Then
                        ' Int truncates. With Hreal_Evtelor 8, HP_PersonID 9 and 60 minutes, this
                        ' gives Int(67.5) = 67.
                        MM = Int(MM * (Companysetup.HP_PersonID / Companysetup.Hreal_Evtelor))
                    End If
                End If

                Try
                    dataT = ds_ck.Tables("TAP_TimeInOut").NewRow
                    ' Both sides are "HH:mm" text. A leave start earlier on the clock than the
                    ' shift start is taken to be on the next calendar day, as for a night shift.
                    If Format(Shift_in_Day1.TimeIn, "HH:mm") <= dr("Leave_TimeS") Then
                        dataT("dateI") = dr("Leave_DateS").date
                        dataT("DateInOut") = CDateTime(dr("Leave_DateS"), dr("Leave_TimeS"))
                    Else
                        dataT("dateI") = dr("Leave_DateS").date.AddDays(1)
                        dataT("DateInOut") = CDateTime(dr("Leave_DateS").date.AddDays(1), dr("Leave_TimeS"))
                    End If
                    DatePay(1) = dataT("DateInOut")

                    dataT("ID_SInOut") = -1

                    ' Grows draTime by one slot and places the new row last. The row is only held
                    ' in draTime and is not added to the TAP_TimeInOut table here.
                    ReDim Preserve draTime(draTime.Length)
                    draTime(draTime.Length - 1) = dataT
                Catch ex As Exception
                End Try
                Try
                    dataT = ds_ck.Tables("TAP_TimeInOut").NewRow
                    ' An end time not after the start time means the leave runs past midnight, so
                    ' the end falls on the next day.
                    If dr("Leave_TimeS") >= dr("Leave_TimeE") Then  'ถ้ากรณีลา ข้ามวัน 00.00 - 23.00
                        dataT("dateI") = dr("Leave_DateS").AddDays(1)
                        dataT("DateInOut") = CDateTime(dr("Leave_DateS").AddDays(1), dr("Leave_TimeE"))
                    Else
                        If Format(Shift_in_Day1.TimeIn, "HH:mm") <= dr("Leave_TimeS") Then
                            dataT("dateI") = dr("Leave_DateS").date
                            dataT("DateInOut") = CDateTime(dr("Leave_DateS"), dr("Leave_TimeE"))
                        Else
                            dataT("dateI") = dr("Leave_DateS").date.AddDays(1)
                            dataT("DateInOut") = CDateTime(dr("Leave_DateS").date.AddDays(1), dr("Leave_TimeE"))
                        End If
                    End If

                    DatePay(2) = dataT("DateInOut")

                    dataT("ID_SInOut") = -1

                    ReDim Preserve draTime(draTime.Length)
                    draTime(draTime.Length - 1) = dataT
                Catch ex As Exception
                End Try
                If LoginTime.TypeProcess = 69 Then
                    Try
                        ' For TypeProcess 69, the part of the leave that overlaps the break is
                        ' removed. Example: leave 11:00 to 14:00 with break 12:00 to 13:00 and
                        ' Total_BreakMinute 60 gives 180 - 60 = 120.
                        If DatePay(1) < Shift_in_Day1.TimebreakS And DatePay(2) > Shift_in_Day1.TimebreakE Then
                            MM = MM - Shift_in_Day1.Total_BreakMinute
                        ElseIf DatePay(1) >= Shift_in_Day1.TimebreakS And DatePay(1) < Shift_in_Day1.TimebreakE And DatePay(2) > Shift_in_Day1.TimebreakE Then
                            ' The leave starts inside the break, so the minutes from the start to
                            ' the break end are removed. Example: 12:30 to 15:00 gives 150 - 30 =
                            ' 120.
                            MM = CInt(MM - DateDiff(DateInterval.Minute, DatePay(1), Shift_in_Day1.TimebreakE))
                        ElseIf DatePay(1) < Shift_in_Day1.TimebreakS And (DatePay(2) <= Shift_in_Day1.TimebreakE And DatePay(2) > Shift_in_Day1.TimebreakS) Then
                            ' The leave ends inside the break, so the minutes from the break start
                            ' to the leave end are removed.
                            MM = CInt(MM - DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakS, DatePay(2)))
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' Type_Money decides whether the minutes and memo are added to LeaveI or LeaveD,
                ' both indexed by ID_Leave. Several rows with the same ID add up.
                If dr("Type_Money") = True Then
                    Process_in_Day.Memo_LeaveI(dr("ID_Leave")) = Process_in_Day.Memo_LeaveI(dr("ID_Leave")) & " " & dr("Leave_Memo")
                    Process_in_Day.LeaveI(dr("ID_Leave")) = Process_in_Day.LeaveI(dr("ID_Leave")) + MM
                Else
                    Process_in_Day.Memo_LeaveD(dr("ID_Leave")) = Process_in_Day.Memo_LeaveD(dr("ID_Leave")) & " " & dr("Leave_Memo")
                    Process_in_Day.LeaveD(dr("ID_Leave")) = Process_in_Day.LeaveD(dr("ID_Leave")) + MM

                End If

                ' LeavestrP is appended to, never reset here. Two leaves give text such as "09:00
                ' 10:30 13:00 14:00".
                If LeavestrP = "" Then
                    LeavestrP = LeavestrP & Trim(dr("Leave_TimeS") & "") & " " & Trim(dr("Leave_TimeE") & "")
                Else
                    LeavestrP = LeavestrP & " " & Trim(dr("Leave_TimeS") & "") & " " & Trim(dr("Leave_TimeE") & "")
                End If
                ' Each leave ID is added to Unfinish_Work as ",P-<ID_Leave>".
                If LoginTime.TypeProcess = 197 Then
                    Process_in_Day.Unfinish_Work = Process_in_Day.Unfinish_Work & ",P-" & dr("ID_Leave")
                End If

            Next

        End If
        ' This is copied even when no leave row matched.
        LeavestrP_Time = LeavestrP
    End Sub

    ''' <summary>
    ''' Late minutes are counted from the shift start when Shift_in_Day1.ckFTimeIN is set. Several
    ''' TypeProcess values override the result with rules based on Sine_Late. Without ckFTimeIN,
    ''' Late_Total stays 0.
    ''' </summary>
    Sub CalLate_Case2()
        Dim DPay(2), APay(2) As DateTime
        Dim di As Integer

        Process_in_Day.Late_Total = 0
        If Process_in_Day.CkTimeIn = True Then  'ถ้ามีรูดเข้าเวลาทำงาน
            If Process_in_Day.Time_in <> #12:00:00 AM# Then    'ถ้ารูดเวลาเข้า ไม่เท่ากับ ค่าว่าง
                If Process_in_Day.CkLate = True Then    'ถ้ามาสาย
                    If Shift_in_Day1.ckFTimeIN = True Then

                        If LoginTime.TypeProcess = 333 Then
                            If Shift_in_Day1.Sine_Late <> #12:00:00 AM# Then
                                If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late Then
                                    ' For TypeProcess 333 a punch at or after Sine_Late moves
                                    ' Shift_in_Day1.TimeIn to Sine_Late, so lateness is measured
                                    ' from there. An earlier punch jumps to ckAgain and stays at
                                    ' 0.
                                    Shift_in_Day1.TimeIn = Shift_in_Day1.Sine_Late
                                Else
                                    GoTo ckAgain
                                End If
                            End If
                        End If
                        If LoginTime.TypeProcess = 352 Then
                            If Shift_in_Day1.Sine_Late <> #12:00:00 AM# Then
                                If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late Then
                                    ' For TypeProcess 352 TimeIn is kept, so a punch at or after
                                    ' Sine_Late is counted from the shift start. An earlier punch
                                    ' counts as 0.
                                    Shift_in_Day1.TimeIn = Shift_in_Day1.TimeIn
                                Else
                                    GoTo ckAgain
                                End If
                            End If
                        End If



                        ' A punch at or before TimeIn is not late, and Late_Total stays 0.
                        If Shift_in_Day1.TimeIn >= Process_in_Day.Time_in Then
                        ElseIf LoginTime.TypeProcess = 105 Then
                            ' For TypeProcess 105 the grace of ckMoveLate minutes does not reduce
                            ' the count. Example: TimeIn 08:00 with grace 10 gives 12 for an 08:12
                            ' punch, and 0 for an 08:09 punch.
                            If Process_in_Day.Time_in > Shift_in_Day1.TimeIn.AddMinutes(Shift_in_Day1.ckMoveLate) Then
                                Process_in_Day.Late_Total = CInt(DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Process_in_Day.Time_in))
                            End If
                        Else
                            ' This general result is replaced by each TypeProcess block below that
                            ' matches.
                            Process_in_Day.Late_Total = CInt(DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Process_in_Day.Time_in))

                            If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then     'มาสาย ublate_rule = 4
                                Process_in_Day.Late_Total = 0
                                If Shift_in_Day1.Sine_Late <> #12:00:00 AM# Then
                                    If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late Then
                                        ' For this process, lateness counts only once Sine_Late is
                                        ' reached, but it is still measured from TimeIn. An unset
                                        ' Sine_Late gives 0.
                                        Process_in_Day.Late_Total = CInt(DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Process_in_Day.Time_in))
                                    End If
                                End If
                            End If

                            If LoginTime.TypeProcess = 144 Then     'มาสายได้ 15 นาที สาย ublate_rule = 4
                                Process_in_Day.Late_Total = 0
                                If Shift_in_Day1.Sine_Late <> #12:00:00 AM# Then
                                    ' The grace of ckMoveBeforce minutes is added to Sine_Late,
                                    ' but the minutes are counted from Sine_Late. Example:
                                    ' Sine_Late 08:00 with grace 15 gives 20 for an 08:20 punch.
                                    If Process_in_Day.Time_in > Shift_in_Day1.Sine_Late.AddMinutes(Shift_in_Day1.ckMoveBeforce) Then
                                        Process_in_Day.Late_Total = CInt(DateDiff(DateInterval.Minute, Shift_in_Day1.Sine_Late, Process_in_Day.Time_in))
                                    End If
                                End If
                            End If
                            If LoginTime.TypeProcess = 262 Then     'มาสาย ublate_rule = 4
                                Process_in_Day.Late_Total = 0
                                If Shift_in_Day1.Sine_Late <> #12:00:00 AM# Then
                                    ' Lateness needs at least one full minute past Sine_Late and
                                    ' is counted from Sine_Late.
                                    If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late.AddMinutes(1) Then
                                        Process_in_Day.Late_Total = CInt(DateDiff(DateInterval.Minute, Shift_in_Day1.Sine_Late, Process_in_Day.Time_in))
                                    End If
                                End If
                            End If
                            If LoginTime.TypeProcess = 250 Then     'ต้องสายภายใน 10 นาที และได้ 5 นาที
                                Process_in_Day.Late_Total = 0
                                If Shift_in_Day1.Sine_Late <> #12:00:00 AM# Then
                                    If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late Then
                                        ' Counted from Sine_Late with the end minute included.
                                        ' Example: Sine_Late 08:05 and a punch at 08:10 give 6.
                                        Process_in_Day.Late_Total = CInt(DateDiff(DateInterval.Minute, Shift_in_Day1.Sine_Late, Process_in_Day.Time_in) + 1)
                                    End If
                                End If
                            End If

                        End If

                    End If

                ElseIf Process_in_Day.CkNO_TimeIn = True Then   'ถ้าจะแจ้งเตือน ว่าไม่มี การรูดเข้า
                End If

' GoTo ckAgain from the 333 and 352 checks lands here, leaving Late_Total at 0.
ckAgain:
            Else
                ' The time-in check passed, but no punch time was recorded, so the day is flagged
                ' as missing a time-in.
                Process_in_Day.CkNO_TimeIn = True
            End If
        Else
        End If


    End Sub


End Class
