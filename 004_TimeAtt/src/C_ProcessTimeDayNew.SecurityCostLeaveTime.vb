' Computes one employee's daily attendance figures on the shared Process_in_Day record, reading
' the day's shift from Shift_in_Day1 and punches from ds_ck and draTime. Cal_security_Cost picks
' the job and OT buckets, passing a time window to Cal_OT_person.Cal_ROT and using the punch's
' machine to choose the job. Cal_Chicken counts worked minutes clamped to the shift, minus its
' break, into C_inc. ShowLeaveTime formats LeaveI/LeaveD into text, and
' CalLateBeforce_LeavestrP_Time derives break punches, early leave and late minutes around a
' partial leave. Option Compare Text makes string "=" case-insensitive, so TypeOT "n" matches "N";
' a DateTime equal to CDate(Nothing) marks a missing punch.
Option Compare Text

Imports System.Data.SqlClient
Partial Public Class C_ProcessTimeDayNew

    Public Sub Cal_security_Cost()
        ' Starts from the employee's own Cmb6ID job with the default label; the steps below may
        ' copy, replace or restore these.
        Process_in_Day.ID_JobOT = drEmp("Cmb6ID")
        Process_in_Day.Unfinish_Work_US = "ประจำ"
        ' On the second shift of a day the job and label are carried over from tmpProcess_in_Day
        ' instead of the employee default.
        If Process_in_Day.OrderShift_in_day = "2" Then
            Process_in_Day.ID_JobOT = tmpProcess_in_Day.ID_JobOT
            Process_in_Day.Unfinish_Work_US = tmpProcess_in_Day.Unfinish_Work_US
        End If
        If Process_in_Day.TypeOT <> "" Then
            If Process_in_Day.TypeOT = "N" Then
                ' When TypeOT is "N" and C_Dec equals HP_PersonID, the rest of the method is
                ' skipped after this block. The machine lookup and the job reset at the end do not
                ' run either. When C_Dec differs, control falls through to the common steps.
                If Process_in_Day.C_Dec = Companysetup.HP_PersonID Then
                    ' Applies only when the shift has no counted minutes but ShiftDay is positive.
                    ' ShiftName is read as a number of hours, so "12" gives C_inc = 720.
                    If Shift_in_Day1.Total_TimeShift = 0 And Val("" & Process_in_Day.ShiftDay) > 0 Then
                        Process_in_Day.C_Dec = 0
                        Process_in_Day.C_DecS = ""
                        Process_in_Day.C_inc = Val("" & Shift_in_Day1.ShiftName) * 60
                        ' Example: with HP_PersonID 480 and C_inc 720, Cal_ROT receives WorkDay
                        ' 08:00 to 12:00 (480 to 720 minutes after midnight). C_inc is then reset
                        ' to 480. When C_inc is not above HP_PersonID, no OT is computed and only
                        ' the text fields below change.
                        If Process_in_Day.C_inc > Companysetup.HP_PersonID Then
                            ' All eighteen buckets are zeroed first, so the OTH totals below come
                            ' only from what Cal_ROT leaves in them for this window.
                            Process_in_Day.OTA1 = 0
                            Process_in_Day.OTA2 = 0
                            Process_in_Day.OTA3 = 0
                            Process_in_Day.OTA4 = 0
                            Process_in_Day.OTA5 = 0
                            Process_in_Day.OTA6 = 0
                            Process_in_Day.OTB1 = 0
                            Process_in_Day.OTB2 = 0
                            Process_in_Day.OTB3 = 0
                            Process_in_Day.OTB4 = 0
                            Process_in_Day.OTB5 = 0
                            Process_in_Day.OTB6 = 0
                            Process_in_Day.OTHH1 = 0
                            Process_in_Day.OTHH2 = 0
                            Process_in_Day.OTHH3 = 0
                            Process_in_Day.OTHH4 = 0
                            Process_in_Day.OTHH5 = 0
                            Process_in_Day.OTHH6 = 0
                            Dim tmpStartBreadDT As DateTime = New DateTime(Process_in_Day.WorkDay.Year, Process_in_Day.WorkDay.Month, Process_in_Day.WorkDay.Day, 0, 0, 0)
                            tmpStartBreadDT = tmpStartBreadDT.AddMinutes(Companysetup.HP_PersonID)
                            Dim tmpEndBreadDT As DateTime = tmpStartBreadDT.AddMinutes(Process_in_Day.C_inc - Companysetup.HP_PersonID)
                            Cal_OT_person.Cal_ROT(tmpStartBreadDT, tmpEndBreadDT, Process_in_Day, "B1", Companysetup, Process_in_Day.TypeOT, drEmp)
                            Process_in_Day.C_inc = Companysetup.HP_PersonID
                            Process_in_Day.OTH1 = Process_in_Day.OTA1 + Process_in_Day.OTB1 + Process_in_Day.OTHH1
                            Process_in_Day.OTH2 = Process_in_Day.OTA2 + Process_in_Day.OTB2 + Process_in_Day.OTHH2
                            Process_in_Day.OTH3 = Process_in_Day.OTA3 + Process_in_Day.OTB3 + Process_in_Day.OTHH3
                            Process_in_Day.OTH4 = Process_in_Day.OTA4 + Process_in_Day.OTB4 + Process_in_Day.OTHH4
                            Process_in_Day.OTH5 = Process_in_Day.OTA5 + Process_in_Day.OTB5 + Process_in_Day.OTHH5
                            Process_in_Day.OTH6 = Process_in_Day.OTA6 + Process_in_Day.OTB6 + Process_in_Day.OTHH6
                        End If
                        ' Formats C_inc as zero-padded hours and minutes, e.g. 480 becomes
                        ' "08:00", and clears both notes.
                        Process_in_Day.C_incS = Format(Process_in_Day.C_inc \ 60, "00") & ":" & Format(Process_in_Day.C_inc Mod 60, "00") : Process_in_Day.M_Note = "" : Process_in_Day.M_Note2 = ""
                    End If
                    Exit Sub
                End If
            Else
                ' For a TypeOT other than "N" and a day with no punches at all, nothing further is
                ' computed.
                If Process_in_Day.Time_in = CDate(Nothing) And Process_in_Day.Time_Out = CDate(Nothing) Then Exit Sub
            End If
        End If
        ' Only 720-minute shifts get their OT buckets rebuilt here. The window is the shift,
        ' narrowed only by lateness or early leave of 15 minutes or more.
        If Shift_in_Day1.Total_TimeShift = 720 Then
            If Process_in_Day.Time_in <> CDate(Nothing) And Process_in_Day.Time_Out <> CDate(Nothing) Then
                Dim StartOTAD As DateTime
                ' Example with TimeIn 08:00: an arrival at 07:50 or 08:10 starts the window at
                ' 08:00, while 08:20 starts it at 08:20.
                If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                    StartOTAD = Shift_in_Day1.TimeIn
                Else
                    If Process_in_Day.Time_in >= Shift_in_Day1.TimeIn.AddMinutes(15) Then
                        StartOTAD = Process_in_Day.Time_in
                    Else
                        StartOTAD = Shift_in_Day1.TimeIn
                    End If
                End If
                Dim EndOTAD As DateTime
                ' Example with TimeOut 20:00: leaving at 19:50 or 20:30 ends the window at 20:00,
                ' while 19:40 ends it at 19:40.
                If Process_in_Day.Time_Out <= Shift_in_Day1.TimeOut Then
                    If Process_in_Day.Time_Out <= Shift_in_Day1.TimeOut.AddMinutes(-15) Then
                        EndOTAD = Process_in_Day.Time_Out
                    Else
                        EndOTAD = Shift_in_Day1.TimeOut
                    End If
                Else
                    EndOTAD = Shift_in_Day1.TimeOut
                End If
                Process_in_Day.OTA1 = 0
                Process_in_Day.OTA2 = 0
                Process_in_Day.OTA3 = 0
                Process_in_Day.OTA4 = 0
                Process_in_Day.OTA5 = 0
                Process_in_Day.OTA6 = 0
                Process_in_Day.OTB1 = 0
                Process_in_Day.OTB2 = 0
                Process_in_Day.OTB3 = 0
                Process_in_Day.OTB4 = 0
                Process_in_Day.OTB5 = 0
                Process_in_Day.OTB6 = 0
                Process_in_Day.OTHH1 = 0
                Process_in_Day.OTHH2 = 0
                Process_in_Day.OTHH3 = 0
                Process_in_Day.OTHH4 = 0
                Process_in_Day.OTHH5 = 0
                Process_in_Day.OTHH6 = 0

                ' The same zero-then-sum pattern as the earlier block, but over the clamped punch
                ' window.
                Cal_OT_person.Cal_ROT(StartOTAD, EndOTAD, Process_in_Day, "B1", Companysetup, Process_in_Day.TypeOT, drEmp)

                Process_in_Day.OTH1 = Process_in_Day.OTA1 + Process_in_Day.OTB1 + Process_in_Day.OTHH1
                Process_in_Day.OTH2 = Process_in_Day.OTA2 + Process_in_Day.OTB2 + Process_in_Day.OTHH2
                Process_in_Day.OTH3 = Process_in_Day.OTA3 + Process_in_Day.OTB3 + Process_in_Day.OTHH3
                Process_in_Day.OTH4 = Process_in_Day.OTA4 + Process_in_Day.OTB4 + Process_in_Day.OTHH4
                Process_in_Day.OTH5 = Process_in_Day.OTA5 + Process_in_Day.OTB5 + Process_in_Day.OTHH5
                Process_in_Day.OTH6 = Process_in_Day.OTA6 + Process_in_Day.OTB6 + Process_in_Day.OTHH6
            End If
        End If

        ' Looks up the clocking machine of the in-punch, falling back to the out-punch. The filter
        ' matches DateInOut exactly, as text built by ConvertDateTimeF.
        Dim dtw As DataView = New DataView(ds_ck.Tables("TAP_TimeInOut"))
        Dim machineNo As String
        If Process_in_Day.Time_in <> CDate(Nothing) Then
            dtw.RowFilter = "DateInOut = '" & ConvertDateTimeF(Process_in_Day.Time_in) & "' "
            If dtw.Count > 0 Then
                machineNo = dtw(0)("MachineNo") & ""
            End If
        End If
        ' machineNo starts as Nothing, which VB string comparison treats as equal to "", so this
        ' also covers the case of no match.
        If machineNo = "" Then
            If Process_in_Day.Time_Out <> CDate(Nothing) Then
                dtw.RowFilter = "DateInOut = '" & ConvertDateTimeF(Process_in_Day.Time_Out) & "' "
                If dtw.Count > 0 Then
                    machineNo = dtw(0)("MachineNo") & ""
                End If
            End If
        End If
        If machineNo <> "" Then
            dtw = New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))
            ' Machine lists are stored pipe-delimited, so "|3|" matches inside "|1|3|5|" but not
            ' inside "|13|". The first matching row sets the job.
            dtw.RowFilter = "ManchineNoforWorkCenter like '%|" + machineNo + "|%'"
            If dtw.Count > 0 Then
                ' A different job found through the machine overrides the default or carried-over
                ' job and applies the alternate label.
                If Process_in_Day.ID_JobOT <> dtw(0)("ID") Then
                    Process_in_Day.ID_JobOT = dtw(0)("ID")
                    Process_in_Day.Unfinish_Work_US = "สแปร์"
                End If
            End If
        End If
        ' Whenever the resulting job is the employee's own Cmb6ID, the default label is restored.
        ' This also overrides a label carried over from tmpProcess_in_Day.
        If Process_in_Day.ID_JobOT = drEmp("Cmb6ID") Then
            Process_in_Day.ID_JobOT = drEmp("Cmb6ID")
            Process_in_Day.Unfinish_Work_US = "ประจำ"
        End If
    End Sub

    Public Sub Cal_Chicken()
        ' Slots 1 and 2 hold the clamped start and end of the counted work.
        Dim Arr_tmp_DT(2) As DateTime
        ' Every output is cleared first, so a day with no punches leaves C_inc at 0 and both notes
        ' empty.
        Process_in_Day.C_Dec = 0 : Process_in_Day.C_DecS = ""
        Process_in_Day.C_inc = 0 : Process_in_Day.C_incS = ""
        Process_in_Day.M_Note = "" : Process_in_Day.M_Note2 = ""
        If Process_in_Day.Time_in = CDate(Nothing) And Process_in_Day.Time_Out = CDate(Nothing) Then
            Process_in_Day.M_Note = "" : Process_in_Day.M_Note2 = ""
            Exit Sub
        End If
        ' Worked minutes are counted only when both punches exist, clamped so that time before
        ' TimeIn or after TimeOut is not counted.
        If Process_in_Day.Time_in <> CDate(Nothing) And Process_in_Day.Time_Out <> CDate(Nothing) Then
            If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                Arr_tmp_DT(1) = Shift_in_Day1.TimeIn
            Else
                Arr_tmp_DT(1) = Process_in_Day.Time_in
            End If
            If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                Arr_tmp_DT(2) = Shift_in_Day1.TimeOut
            Else
                Arr_tmp_DT(2) = Process_in_Day.Time_Out
            End If
            ' Example: shift 08:00–17:00 with break 12:00–13:00 and punches 07:50–16:30. The
            ' morning gives 240 minutes, the start moves to 13:00 and the afternoon gives 210, so
            ' C_inc is 450, shown as "7:30".
            If Shift_in_Day1.Total_BreakMinute = 0 Then
                Process_in_Day.C_inc = CInt(DateDiff(DateInterval.Minute, Arr_tmp_DT(1), Arr_tmp_DT(2)))
            Else
                ' A start before the break counts up to the earlier of end or break start, then
                ' resumes at break end. A start inside the break is moved to break end.
                If Arr_tmp_DT(1) <= Shift_in_Day1.TimebreakS Then
                    Process_in_Day.C_inc = CInt(DateDiff(DateInterval.Minute, Arr_tmp_DT(1), If(Arr_tmp_DT(2) < Shift_in_Day1.TimebreakS, Arr_tmp_DT(2), Shift_in_Day1.TimebreakS)))
                    Arr_tmp_DT(1) = Shift_in_Day1.TimebreakE
                Else
                    If Arr_tmp_DT(1) < Shift_in_Day1.TimebreakE Then
                        Arr_tmp_DT(1) = Shift_in_Day1.TimebreakE
                    End If
                End If

                ' Guards against a negative span when the end falls before the resumed start, e.g.
                ' leaving during the break.
                If Arr_tmp_DT(2) > Arr_tmp_DT(1) Then Process_in_Day.C_inc += CInt(DateDiff(DateInterval.Minute, Arr_tmp_DT(1), Arr_tmp_DT(2)))
            End If
            ' Unlike other fields, hours are not zero-padded here, so 450 minutes becomes "7:30".
            If Process_in_Day.C_inc > 0 Then Process_in_Day.C_incS = "" & Process_in_Day.C_inc \ 60 & ":" & Format(Process_in_Day.C_inc Mod 60, "00")
        Else
            ' With exactly one punch present, the note names the missing one and C_inc stays 0.
            If Process_in_Day.Time_in = CDate(Nothing) Then
                Process_in_Day.M_Note = "ไม่มีเวลาเข้า" : Process_in_Day.M_Note2 = "Missing timein"
                Exit Sub
            End If
            If Process_in_Day.Time_Out = CDate(Nothing) Then
                Process_in_Day.M_Note = "ไม่มีเวลาออก" : Process_in_Day.M_Note2 = "Missing timeout"
            Else
            End If
        End If

    End Sub

    Public Function ShowLeaveTime() As String
        Dim i As Integer
        Dim tmpS As String = ""
        ' For a full-day leave, only the first of the 20 leave types with any minutes is named,
        ' followed by the fixed one-day suffix. If none has minutes, the result is just that
        ' suffix with a leading space.
        If Process_in_Day.CkTypeLeave_Full = True Then
            For tmp_X As Integer = 1 To 20
                If Process_in_Day.LeaveI(tmp_X) + Process_in_Day.LeaveD(tmp_X) > 0 Then
                    tmpS = M_Declared.LoginTime.Leave(tmp_X) : Exit For
                End If
            Next
            tmpS = tmpS & " 1 วัน"
            Return tmpS
        End If
        ' Otherwise every leave type with minutes is listed, space-separated, as its label from
        ' M_Declared.LoginTime.Leave plus "[h:mm]". Example: LeaveI 90 plus LeaveD 30 gives
        ' "[2:00]". No leave returns "".
        For i = 1 To 20
            If Process_in_Day.LeaveI(i) + Process_in_Day.LeaveD(i) > 0 Then
                If tmpS = "" Then
                    tmpS = M_Declared.LoginTime.Leave(i) & " [" & (Process_in_Day.LeaveI(i) + Process_in_Day.LeaveD(i)) \ 60 & ":" & Format((Process_in_Day.LeaveI(i) + Process_in_Day.LeaveD(i)) Mod 60, "00") & "]"
                Else
                    tmpS = tmpS & " " & M_Declared.LoginTime.Leave(i) & " [" & (Process_in_Day.LeaveI(i) + Process_in_Day.LeaveD(i)) \ 60 & ":" & Format((Process_in_Day.LeaveI(i) + Process_in_Day.LeaveD(i)) Mod 60, "00") & "]"
                End If
            End If
        Next
        Return tmpS
    End Function

    Public Sub CalLateBeforce_LeavestrP_Time()
        ' The break-punch and early-leave derivation below runs only when TypeProcess is 352 and
        ' no partial-leave times are set.
        If M_Declared.LoginTime.TypeProcess = 352 Then
            If Not Shift_in_Day1.Shift_Type Then
                If Process_in_Day.Time_in <> CDate(Nothing) And Process_in_Day.Time_Out <> CDate(Nothing) Then

                    ' Break start and end are taken as the first two punches with ID_SInOut > 0
                    ' strictly between the in and out punches, in time order.
                    If LeavestrP_Time = "" Then
                        Process_in_Day.TimebreakE = CDate(Nothing)
                        Process_in_Day.TimebreakS = CDate(Nothing)
                        Dim dta As DataView
                        ' An empty draTime yields an empty clone of the punch table, so the filter
                        ' finds nothing and no break is set.
                        If draTime.Length <= 0 Then
                            dta = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone())
                        Else
                            dta = New DataView(draTime.CopyToDataTable)
                        End If
                        dta.Sort = "DateInOuT ASC"
                        dta.RowFilter = " ID_SInOut >0 and  DateInOuT > " & ConvertDateTimeRowFilter(Process_in_Day.Time_in) & "   and  DateInOuT < " & ConvertDateTimeRowFilter(Process_in_Day.Time_Out) & " "
                        If dta.Count > 0 Then
                            Process_in_Day.TimebreakS = dta(0)("DateInOut")
                        End If
                        If dta.Count > 1 Then
                            Process_in_Day.TimebreakE = dta(1)("DateInOut")
                        End If
                        If Process_in_Day.TimebreakS <> CDate(Nothing) Then
                            Dim tmpTimebreakE As DateTime = Nothing
                            ' The expected end is the shift's TimeOut when the employee clocked in
                            ' exactly at Sine_Late. Otherwise it is Time_in plus the
                            ' Time_countHour and Total_Break "hh:mm" values; e.g. in at 08:30 with
                            ' "08:00" and "01:00" gives 17:30.
                            If Shift_in_Day1.Sine_Late <> CDate(Nothing) Then
                                If Process_in_Day.Time_in = Shift_in_Day1.Sine_Late Then
                                    tmpTimebreakE = Shift_in_Day1.TimeOut
                                Else
                                    Dim mm As Integer = 0
                                    Dim getstime As String() = Split(Shift_in_Day1.Time_countHour, ":")
                                    mm = Val(getstime(0)) * 60 + Val(getstime(1))
                                    getstime = Split(Shift_in_Day1.Total_Break, ":")
                                    mm += Val(getstime(0)) * 60 + Val(getstime(1))

                                    tmpTimebreakE = Process_in_Day.Time_in.AddMinutes(mm)
                                End If

                            End If
                            ' If Sine_Late is unset, tmpTimebreakE stays at its default minimum,
                            ' this test fails and no early leave is recorded. A break start after
                            ' TimeIn and before the expected end counts as leaving early by the
                            ' gap.
                            If Process_in_Day.TimebreakS < tmpTimebreakE And Process_in_Day.TimebreakS > Shift_in_Day1.TimeIn Then
                                Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, Process_in_Day.TimebreakS, tmpTimebreakE)
                                Process_in_Day.C_Beforce = 1
                            End If
                        End If
                    End If
                End If
            Else
                ' For shifts with Shift_Type set, an out-punch for the break OT that falls between
                ' the shift's break end and TimeOut counts as leaving early until TimeOut.
                If LeavestrP_Time = "" And Process_in_Day.TimeOut_BreakOT <> CDate(Nothing) Then
                    If Process_in_Day.TimeOut_BreakOT > Shift_in_Day1.TimebreakE And Process_in_Day.TimeOut_BreakOT < Shift_in_Day1.TimeOut Then
                        Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, Process_in_Day.TimeOut_BreakOT, Shift_in_Day1.TimeOut)
                        Process_in_Day.C_Beforce = 1

                    End If
                End If

            End If
        End If


        ' The partial-leave adjustments run only when LeavestrP is set; otherwise the method ends
        ' here. The tokens themselves come from LeavestrP_Time, split on single spaces.
        If LeavestrP <> "" Then
            Dim sArrayLeaveP As String() = LeavestrP_Time.Split(" ")
            Try
                ' Lateness is recomputed only if none was recorded. The arrival must fall between
                ' TimeIn and the shift's break start, and the first token must equal TimeIn as
                ' "HH:mm".
                If Process_in_Day.Late_Total = 0 Then
                    If Process_in_Day.Time_in <> CDate(Nothing) Then
                        If Process_in_Day.Time_in >= Shift_in_Day1.TimeIn And Process_in_Day.Time_in <= Shift_in_Day1.TimebreakS Then
                            Try
                                If sArrayLeaveP(0) = Format(Shift_in_Day1.TimeIn, "HH:mm") Then
                                    Dim sTimeLate As String() = sArrayLeaveP(1).Split(":")
                                    ' The second token is the leave end on WorkDay. Example:
                                    ' tokens "08:00 10:00" and arrival 10:25 give 25 late minutes.
                                    Dim tmpTimeLate As Date = New Date(Process_in_Day.WorkDay.Year, Process_in_Day.WorkDay.Month, Process_in_Day.WorkDay.Day, Val(sTimeLate(0)), Val(sTimeLate(1)), 0)
                                    If Process_in_Day.Time_in > tmpTimeLate Then
                                        If tmpTimeLate >= Shift_in_Day1.TimeIn And tmpTimeLate < Shift_in_Day1.TimebreakS Then
                                            Process_in_Day.Late_Total = DateDiff(DateInterval.Minute, tmpTimeLate, Process_in_Day.Time_in)

                                            ' With ck_CutLateD set, only the part below a whole
                                            ' hour goes through Cut_Late: 85 minutes becomes 60 +
                                            ' Cut_Late(25).
                                            If CBool(drCutTime("ck_CutLateD")) Then
                                                Process_in_Day.Late_Total = Process_in_Day.Late_Total - Process_in_Day.Late_Total Mod 60 + Cut_Late(Process_in_Day.Late_Total Mod 60)
                                                Process_in_Day.Late_TimeIn_Cut = Process_in_Day.Late_Total
                                            Else
                                                Process_in_Day.Late_Total = Cut_Late(Process_in_Day.Late_Total)
                                                Process_in_Day.Late_TimeIn_Cut = Process_in_Day.Late_Total
                                            End If

                                            If Process_in_Day.Late_Total > 0 Then
                                                Process_in_Day.C_Late = 1
                                            Else
                                                Process_in_Day.C_Late = 0
                                            End If
                                        End If
                                    End If
                                End If
                            Catch ex As Exception

                            End Try

                        End If
                    End If
                End If
            Catch ex As Exception

            End Try

            Try
                ' Mirrors the lateness step for early leave, using the last token, which must
                ' equal TimeOut, and the second-to-last token as the leave start. Example: "15:00
                ' 17:00" with out-punch 14:40 gives 20 minutes.
                If Process_in_Day.Beforce_Total = 0 Then
                    If Process_in_Day.Time_Out <> CDate(Nothing) Then
                        If Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE And Process_in_Day.Time_Out < Shift_in_Day1.TimeOut Then
                            Try
                                If sArrayLeaveP(sArrayLeaveP.Length - 1) = Format(Shift_in_Day1.TimeOut, "HH:mm") Then
                                    Dim sTimeLate As String() = sArrayLeaveP(sArrayLeaveP.Length - 2).Split(":")
                                    Dim tmpTimeLate As Date = New Date(Process_in_Day.WorkDay.Year, Process_in_Day.WorkDay.Month, Process_in_Day.WorkDay.Day, Val(sTimeLate(0)), Val(sTimeLate(1)), 0)
                                    If Process_in_Day.Time_Out < tmpTimeLate Then
                                        If Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE And Process_in_Day.Time_Out < tmpTimeLate Then

                                            Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, Process_in_Day.Time_Out, tmpTimeLate)

                                            ' With ck_CutBeforceD set, only the sub-hour remainder
                                            ' passes through Cut_Beforce.
                                            If CBool(drCutTime("ck_CutBeforceD")) Then
                                                Process_in_Day.Beforce_Total = Process_in_Day.Beforce_Total - Process_in_Day.Beforce_Total Mod 60 + Cut_Beforce(Process_in_Day.Beforce_Total Mod 60)
                                                Process_in_Day.Beforce_TimeOut_Cut = Process_in_Day.Beforce_Total
                                            Else
                                                Process_in_Day.Beforce_Total = Cut_Beforce(Process_in_Day.Beforce_Total)
                                                Process_in_Day.Beforce_TimeOut_Cut = Process_in_Day.Beforce_Total
                                            End If

                                            If Process_in_Day.Beforce_Total > 0 Then
                                                Process_in_Day.C_Beforce = 1
                                            Else
                                                Process_in_Day.C_Beforce = 0
                                            End If
                                        End If
                                    End If
                                End If
                            Catch ex As Exception

                            End Try

                        End If
                    End If
                End If


            Catch ex As Exception


            End Try
        Else
            Exit Sub
        End If
        ' When partial-leave times exist, break start and end are still filled from the in-between
        ' punches, the same way as at the top. Here they are not used to compute early leave.
        If M_Declared.LoginTime.TypeProcess = 352 Then
            If Not Shift_in_Day1.Shift_Type Then
                If Process_in_Day.Time_in <> CDate(Nothing) And Process_in_Day.Time_Out <> CDate(Nothing) Then

                    If LeavestrP_Time <> "" Then
                        Process_in_Day.TimebreakE = CDate(Nothing)
                        Process_in_Day.TimebreakS = CDate(Nothing)
                        Dim dtw As DataView
                        If draTime.Length <= 0 Then
                            dtw = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone())
                        Else
                            dtw = New DataView(draTime.CopyToDataTable)
                        End If

                        dtw.Sort = "DateInOuT ASC"
                        dtw.RowFilter = " ID_SInOut >0 and  DateInOuT > " & ConvertDateTimeRowFilter(Process_in_Day.Time_in) & "   and  DateInOuT < " & ConvertDateTimeRowFilter(Process_in_Day.Time_Out) & " "
                        If dtw.Count > 0 Then
                            Process_in_Day.TimebreakS = dtw(0)("DateInOut")
                        End If
                        If dtw.Count > 1 Then
                            Process_in_Day.TimebreakE = dtw(1)("DateInOut")
                        End If


                    End If
                End If
            End If

        End If


    End Sub


End Class
