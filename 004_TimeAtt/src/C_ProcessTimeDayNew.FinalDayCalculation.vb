' Finishes one employee-day record before it is saved. Every step reads and rewrites the shared
' Process_in_Day record, using the shift in Shift_in_Day1, the employee row drEmp and the company
' and login settings. Control runs in a fixed order: unfinished-work checks, then shift loading
' and OT, leave totals, time-in repair and day counting. After that come the C_inc/C_Dec
' balancing, many TypeProcess-specific overrides, display strings, food and special allowances,
' status text and notes. Most amounts are minutes, and Companysetup.HP_PersonID acts as the length
' of one day when they are split into "days-hh:mm" text. Option Compare Text makes every string
' equality and InStr here case-insensitive, so a code such as "eo" matches "EO".
Option Compare Text
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Data
Imports TimeAtt.Utility
Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Runs once per employee-day after punches, shift and leave have been loaded into
    ''' Process_in_Day. It returns nothing and leaves its result in Process_in_Day's counters, text
    ''' fields and notes. Later steps read what earlier steps wrote, so moving a block changes
    ''' results. For example, the leave totals must exist before C_inc and C_Dec are balanced.
    ''' </summary>
    Public Sub Cal_BeforceSave()
        ' Only case program 1 runs the two unfinished-work checks, and TypeProcess 197 skips both.
        ' Each check has its own Try, so an exception in the first still lets the second run.
        ' Exceptions are dropped and the day carries on.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            If M_Declared.LoginTime.TypeProcess = 197 Then

            Else
                Try
                    Ck_TAP_Unfinish_Work()
                Catch ex As Exception

                End Try
                Try
                    Ck_TAP_Unfinish_Work_Us()
                Catch ex As Exception

                End Try
            End If

        End If
        ' For employees with TypeProcessSalary "M" under this variant, an EO shift day drops
        ' LeaveI slot 8 and a DO day drops slot 9. This runs before TLeaveI is summed, so the
        ' zeroed slot is left out of the hourly leave total.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan And drEmp("TypeProcessSalary") = "M" Then
            If Process_in_Day.ShiftDay = "EO" Then
                Process_in_Day.TLeaveS(2) = ""
                Process_in_Day.LeaveI(8) = 0
            End If
            If Process_in_Day.ShiftDay = "DO" Then
                Process_in_Day.TLeaveS(2) = ""
                Process_in_Day.LeaveI(9) = 0
            End If
        End If
        ' Load_ShiftClass comes before OT and the checks that follow it. Special1 is reset so the
        ' allowance steps further down start from zero. One variant later adds SP_Money rows onto
        ' it with +.
        Load_ShiftClass()
        Process_in_Day.Special1 = 0

        ' CalOTAll runs for the work day first. The food-shift OT, over-OT and special over-OT
        ' checks then run in that order on the same record.
        CalOTAll(Process_in_Day.WorkDay)



        CK_Food_ShiftOT()

        CK_OVEROT()

        CK_specialOVEROT()

        ' For this variant the automatic leave cut runs before the leave slots are summed below,
        ' so the LeaveD and LeaveI values it leaves behind are what get totalled.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            Cut_Leave_Dec_Auto()
        End If

        ' TLeaveD and TLeaveI sum slots 1 to 21 of LeaveD and LeaveI; slot 0 is never included.
        ' The values are minutes, since the text below splits them by 60.
        Process_in_Day.TLeaveD = Process_in_Day.LeaveD(1) + Process_in_Day.LeaveD(2) + Process_in_Day.LeaveD(3) + Process_in_Day.LeaveD(4) + Process_in_Day.LeaveD(5) + Process_in_Day.LeaveD(6) + Process_in_Day.LeaveD(7) + Process_in_Day.LeaveD(8) + Process_in_Day.LeaveD(9) + Process_in_Day.LeaveD(10) + Process_in_Day.LeaveD(11) + Process_in_Day.LeaveD(12) + Process_in_Day.LeaveD(13) + Process_in_Day.LeaveD(14) + Process_in_Day.LeaveD(15) + Process_in_Day.LeaveD(16) + Process_in_Day.LeaveD(17) + Process_in_Day.LeaveD(18) + Process_in_Day.LeaveD(19) + Process_in_Day.LeaveD(20) + Process_in_Day.LeaveD(21)
        Process_in_Day.TLeaveI = Process_in_Day.LeaveI(1) + Process_in_Day.LeaveI(2) + Process_in_Day.LeaveI(3) + Process_in_Day.LeaveI(4) + Process_in_Day.LeaveI(5) + Process_in_Day.LeaveI(6) + Process_in_Day.LeaveI(7) + Process_in_Day.LeaveI(8) + Process_in_Day.LeaveI(9) + Process_in_Day.LeaveI(10) + Process_in_Day.LeaveI(11) + Process_in_Day.LeaveI(12) + Process_in_Day.LeaveI(13) + Process_in_Day.LeaveI(14) + Process_in_Day.LeaveI(15) + Process_in_Day.LeaveI(16) + Process_in_Day.LeaveI(17) + Process_in_Day.LeaveI(18) + Process_in_Day.LeaveI(19) + Process_in_Day.LeaveI(20) + Process_in_Day.LeaveI(21)
        ' The text is "days-hh:mm", with HP_PersonID minutes counted as one day. With HP_PersonID
        ' at 480, TLeaveD 600 gives Fix(600/480) = 1 with remainder 120, so "1-02:00". Zero gives
        ' an empty string.
        If Process_in_Day.TLeaveD > 0 Then
            Process_in_Day.TLeaveS(1) = (Fix(Process_in_Day.TLeaveD / Companysetup.HP_PersonID)) & "-" & Format((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) Mod 60, "00")
        Else
            Process_in_Day.TLeaveS(1) = ""
        End If
        If Process_in_Day.TLeaveI > 0 Then
            Process_in_Day.TLeaveS(2) = (Fix(Process_in_Day.TLeaveI / Companysetup.HP_PersonID)) & "-" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60, "00")
        Else
            Process_in_Day.TLeaveS(2) = ""
        End If
        ' PayHoliday is 1 only when the date is a company holiday and that holiday is not flagged
        ' CompanyHoliday_Notpay. Every other day gets 0.
        If PersonID_Time.Ck_CompanyHoliday_Day And PersonID_Time.CompanyHoliday_Notpay = False Then
            Process_in_Day.PayHoliday = 1
        Else
            Process_in_Day.PayHoliday = 0
        End If
        If M_Declared.LoginTime.TypeProcess = 69 Then
            MoveTime()
        End If
        ' Variant 46 drops a shift-to-shift time in when the day is full leave. When the same flag
        ' is set but there is no time out, Time_in is cleared, CkNO_TimeIn is raised and OTH1–OTH6
        ' and OTH6B are zeroed. A half-punched shift-to-shift day therefore keeps no OT hours.
        If M_Declared.LoginTime.TypeProcess = 46 Then
            If Process_in_Day.CkTimein_ToShift = True And Process_in_Day.CkTypeLeave_Full = True Then
                Process_in_Day.Time_in = Nothing
            End If
            If Process_in_Day.CkTimein_ToShift = True And Process_in_Day.Time_Out = Nothing Then
                Process_in_Day.Time_in = Nothing
                Process_in_Day.CkNO_TimeIn = True
                Process_in_Day.OTH1 = 0
                Process_in_Day.OTH2 = 0
                Process_in_Day.OTH3 = 0
                Process_in_Day.OTH4 = 0
                Process_in_Day.OTH5 = 0
                Process_in_Day.OTH6 = 0
                Process_in_Day.OTH6B = 0
            End If
        End If

        ' When time in was moved for shift-to-shift and a saved time exists, the saved value goes
        ' back into Time_in before Count_Day. The test reads as (Tmp_TimeShiftToShift = Nothing) =
        ' False, meaning the saved DateTime is not the default value.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Or Process_in_Day.OrderShift_in_day = "1" Then
            If Process_in_Day.CkTimein_ToShift = True Then
                If Process_in_Day.Tmp_TimeShiftToShift = Nothing = False Then
                    Process_in_Day.Time_in = Process_in_Day.Tmp_TimeShiftToShift
                End If
            End If
        End If

        ' Count_Day runs before the late and Beforce cut routines. For variant 10 the late and
        ' Beforce totals are copied into their break counterparts before CutLate_ and CutBeforce_
        ' see them.
        Count_Day()
        If M_Declared.LoginTime.TypeProcess = 10 Then
            Process_in_Day.LateBreak_Total = Process_in_Day.Late_Total
            Process_in_Day.BeforceBreak_Total = Process_in_Day.Beforce_Total
        End If
        CutLate_()
        CutBeforce_()
        ' Only normal days (TypeOT "N") are balanced so that C_inc + C_Dec + TLeaveD adds up to a
        ' day. Variant 240 and the next variant use the shift's own Total_TimeShift as the day
        ' length when it differs from HP_PersonID, then jump past the generic rule. When the two
        ' are equal, they fall through to it.
        If Process_in_Day.TypeOT = "N" Then
            If M_Declared.LoginTime.TypeProcess = 240 Then
                ' Parsed as (Total_TimeShift = HP_PersonID) = False, so this branch handles only
                ' shifts whose length differs from the company day.
                If Shift_in_Day1.Total_TimeShift = Companysetup.HP_PersonID = False Then
                    If Process_in_Day.C_inc + Process_in_Day.C_Dec + Process_in_Day.TLeaveD <> Shift_in_Day1.Total_TimeShift Then
                        If Process_in_Day.C_Dec >= Shift_in_Day1.Total_TimeShift And Process_in_Day.C_inc > 0 Then
                            Process_in_Day.C_Dec = Shift_in_Day1.Total_TimeShift
                            Process_in_Day.C_inc = 0
                        Else
                            Process_in_Day.C_inc = Shift_in_Day1.Total_TimeShift - Process_in_Day.TLeaveD
                            Process_in_Day.C_inc = Process_in_Day.C_inc - Process_in_Day.C_Dec
                        End If
                        If Process_in_Day.C_inc < 0 Then
                            Process_in_Day.C_inc = 0
                        End If
                        If Process_in_Day.C_Dec + Process_in_Day.TLeaveD > Shift_in_Day1.Total_TimeShift Then
                            Process_in_Day.C_Dec = Shift_in_Day1.Total_TimeShift - Process_in_Day.TLeaveD
                        End If
                    End If
                    GoTo L_Jump1

                End If
            End If
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
                If Shift_in_Day1.Total_TimeShift = Companysetup.HP_PersonID = False Then
                    ' A day with C_Dec equal to a whole company day and no punches at all keeps
                    ' C_Dec at HP_PersonID and C_inc at 0. It is not rebalanced against the
                    ' shorter shift.
                    If Process_in_Day.C_Dec = Companysetup.HP_PersonID And (Process_in_Day.Time_in = Nothing And Process_in_Day.Time_Out = Nothing) Then
                        Process_in_Day.C_inc = 0
                        Process_in_Day.C_Dec = Companysetup.HP_PersonID
                    Else
                        If Process_in_Day.C_inc + Process_in_Day.C_Dec + Process_in_Day.TLeaveD <> Shift_in_Day1.Total_TimeShift Then
                            If Process_in_Day.C_Dec >= Shift_in_Day1.Total_TimeShift And Process_in_Day.C_inc > 0 Then
                                Process_in_Day.C_Dec = Shift_in_Day1.Total_TimeShift
                                Process_in_Day.C_inc = 0
                            Else
                                Process_in_Day.C_inc = Shift_in_Day1.Total_TimeShift - Process_in_Day.TLeaveD
                                Process_in_Day.C_inc = Process_in_Day.C_inc - Process_in_Day.C_Dec
                            End If
                            If Process_in_Day.C_inc < 0 Then
                                Process_in_Day.C_inc = 0
                            End If
                            If Process_in_Day.C_Dec + Process_in_Day.TLeaveD > Shift_in_Day1.Total_TimeShift Then
                                Process_in_Day.C_Dec = Shift_in_Day1.Total_TimeShift - Process_in_Day.TLeaveD
                            End If
                        End If
                    End If
                    GoTo L_Jump1

                End If
            End If
            ' Generic balancing against HP_PersonID. If C_Dec already covers a day while C_inc is
            ' positive, the day becomes all C_Dec. Otherwise C_inc is recomputed as day - leave -
            ' C_Dec and both values are clamped. With a 480 day, C_inc 300, C_Dec 60 and TLeaveD
            ' 60 sum to 420, so C_inc = 480 - 60 - 60 = 360 and the total becomes 480. C_Dec 480
            ' with C_inc 30 gives C_Dec 480 and C_inc 0.
            If Process_in_Day.C_inc + Process_in_Day.C_Dec + Process_in_Day.TLeaveD <> Companysetup.HP_PersonID Then
                If Process_in_Day.C_Dec >= Companysetup.HP_PersonID And Process_in_Day.C_inc > 0 Then
                    Process_in_Day.C_Dec = Companysetup.HP_PersonID
                    Process_in_Day.C_inc = 0
                Else
                    Process_in_Day.C_inc = Companysetup.HP_PersonID - Process_in_Day.TLeaveD
                    Process_in_Day.C_inc = Process_in_Day.C_inc - Process_in_Day.C_Dec
                End If
                If Process_in_Day.C_inc < 0 Then
                    Process_in_Day.C_inc = 0
                End If
                ' Keeps C_Dec from pushing the total past a day once leave is counted. On a 480
                ' day, C_Dec 450 with TLeaveD 60 becomes 420. The clamp to 0 covers leave larger
                ' than a day.
                If Process_in_Day.C_Dec + Process_in_Day.TLeaveD > Companysetup.HP_PersonID Then
                    Process_in_Day.C_Dec = Companysetup.HP_PersonID - Process_in_Day.TLeaveD
                End If
                If Process_in_Day.C_Dec < 0 Then
                    Process_in_Day.C_Dec = 0
                End If
            End If
        End If
' Jump target for the two shift-length variants, so their results skip the generic balancing.
L_Jump1:

        ' For variant 192 the second shift of a day never carries C_inc or C_Dec.
        If M_Declared.LoginTime.TypeProcess = 192 And Process_in_Day.OrderShift_in_day = "2" Then
            Process_in_Day.C_inc = 0
            Process_in_Day.C_Dec = 0
        End If
        ' Variant 293 handles days with both punches, some C_Dec, no day leave and a time out
        ' before TimebreakS. Such a day becomes a full C_Dec day, and all late and Beforce totals
        ' are cleared. Any exception in the check is ignored and the day keeps its earlier values.
        If M_Declared.LoginTime.TypeProcess = 293 Then
            Try
                If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                    If Process_in_Day.C_Dec > 0 And Process_in_Day.TLeaveD = 0 And Process_in_Day.Time_Out < Shift_in_Day1.TimebreakS Then
                        Process_in_Day.C_inc = 0
                        Process_in_Day.C_Dec = Companysetup.HP_PersonID
                        Process_in_Day.Late_Total = 0
                        Process_in_Day.Beforce_Total = 0
                        Process_in_Day.LateBreak_Total = 0
                        Process_in_Day.BeforceBreak_Total = 0
                    End If
                End If
            Catch ex As Exception

            End Try
        End If

        ' Variant 5 on normal days applies when C_Dec is below a full day. C_inc under half a day
        ' drops to 0, and anything from half up to under a full day is cut to exactly half. Both
        ' cases append the หักขาดเพิ่ม message to both notes. With a 480 day, C_inc 200 becomes 0,
        ' 300 becomes 240, and 480 stays.
        If M_Declared.LoginTime.TypeProcess = 5 And Process_in_Day.TypeOT = "N" Then
            If Process_in_Day.C_Dec < Companysetup.HP_PersonID Then
                If Process_in_Day.C_inc < Companysetup.HP_PersonID / 2 Then
                    Process_in_Day.C_inc = 0
                    Process_in_Day.M_Note = Process_in_Day.M_Note & "  (" & TMsg.หักขาดเพิ่ม & ") "
                    Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & "  (" & TMsgE.หักขาดเพิ่ม & ") "
                Else
                    If Process_in_Day.C_inc < Companysetup.HP_PersonID Then
                        Process_in_Day.C_inc = Companysetup.HP_PersonID / 2
                        Process_in_Day.M_Note = Process_in_Day.M_Note & "  (" & TMsg.หักขาดเพิ่ม & ") "
                        Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & "  (" & TMsgE.หักขาดเพิ่ม & ") "
                    End If

                End If
            End If
        End If

        Try
            ' And binds tighter than Or. The test reads as positive C_inc under case program 1 on
            ' shift 1 with Shift_1_ckot set, or the same on shift 2 with Shift_2_ckot. Such a
            ' shift has C_inc and C_Dec set to 0 before the late and Beforce fields are handled
            ' per variant.
            If Process_in_Day.C_inc > 0 And M_Declared.LoginTime.Type_CaseProgram = 1 And (Shift_1_ckot = True And Process_in_Day.OrderShift_in_day = "1") Or Process_in_Day.C_inc > 0 And M_Declared.LoginTime.Type_CaseProgram = 1 And (Shift_2_ckot = True And Process_in_Day.OrderShift_in_day = "2") Then
                Process_in_Day.C_inc = 0
                Process_in_Day.C_Dec = 0
                ' Variants 16 and 55 keep all late and Beforce values. Variant 34 clears them only
                ' when ck_PerHour is not set, and 167 clears only the two cut fields. Every other
                ' variant clears the full set.
                If M_Declared.LoginTime.TypeProcess = 16 Or M_Declared.LoginTime.TypeProcess = 55 Then

                ElseIf M_Declared.LoginTime.TypeProcess = 34 Then
                    ' If reading ck_PerHour throws, the exception is ignored and the late and
                    ' Beforce values stay as they were.
                    Try
                        If drEmp("ck_PerHour") = True Then

                        Else
                            Process_in_Day.Beforce_Total = 0
                            Process_in_Day.Late_Total = 0
                            Process_in_Day.Beforce_TimeOut_Cut = 0
                            Process_in_Day.BeforceBreak_Total = 0
                            Process_in_Day.Late_TimeIn_Cut = 0
                            Process_in_Day.LateBreak_Total = 0
                            Process_in_Day.C_Beforce = 0
                            Process_in_Day.C_Late = 0
                        End If
                    Catch ex As Exception

                    End Try
                ElseIf M_Declared.LoginTime.TypeProcess = 167 Then
                    Process_in_Day.Beforce_TimeOut_Cut = 0
                    Process_in_Day.Late_TimeIn_Cut = 0
                Else
                    ' For this variant the late and Beforce totals are kept in tmp_1 and tmp_2
                    ' before being cleared, so they remain readable after this point.
                    If M_Declared.LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
                        Process_in_Day.tmp_1 = Process_in_Day.Late_Total
                        Process_in_Day.tmp_2 = Process_in_Day.Beforce_Total
                    End If
                    Process_in_Day.Beforce_Total = 0
                    Process_in_Day.Late_Total = 0
                    Process_in_Day.Beforce_TimeOut_Cut = 0
                    Process_in_Day.BeforceBreak_Total = 0
                    Process_in_Day.Late_TimeIn_Cut = 0
                    Process_in_Day.LateBreak_Total = 0
                    Process_in_Day.C_Beforce = 0
                    Process_in_Day.C_Late = 0

                End If
                ' Covers variant 167 on a split shift whose first shift code is "+". With a time
                ' in, C_inc is set to a full day. A time in after Sine_Late but before TimebreakS
                ' counts late minutes plus one. Sine_Late 08:00 and time in 08:14 give 14 + 1 = 15
                ' late minutes and C_Late 1.
                If M_Declared.LoginTime.TypeProcess = 167 And (Shift1_Hospital = "+" And Process_in_Day.OrderShift_in_day = "1") And Shift_in_Day1.splitShift Then
                    If Process_in_Day.Time_in <> Nothing Then
                        Process_in_Day.C_inc = Companysetup.HP_PersonID
                        If Process_in_Day.Time_in > Shift_in_Day1.Sine_Late And Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
                            Process_in_Day.Late_Total = DateDiff(DateInterval.Minute, Shift_in_Day1.Sine_Late, Process_in_Day.Time_in) + 1
                            Process_in_Day.Late_TimeIn_Cut = Process_in_Day.Late_Total
                            Process_in_Day.C_Late = 1
                        End If
                    End If

                End If
                ' Cal_OTHospital of the employee's S_OTB value is added onto OTH6B rather than
                ' replacing it. When TmpTypeOTHospital is set it overrides TypeOT. H or HD then
                ' rewrite both notes, and HD adds the company holiday name.
                Process_in_Day.OTH6B = Process_in_Day.OTH6B + Cal_OTHospital(Val(drEmp("S_OTB") & ""))
                If Process_in_Day.TmpTypeOTHospital <> "" Then
                    Process_in_Day.TypeOT = Process_in_Day.TmpTypeOTHospital
                    If Process_in_Day.TypeOT = "H" Then
                        Process_in_Day.M_Note = TMsg.วันหยุดปกติ
                        Process_in_Day.M_Note2 = TMsgE.วันหยุดปกติ
                    End If
                    If Process_in_Day.TypeOT = "HD" Then
                        Process_in_Day.M_Note = TMsg.วันหยุดประจำปี & " " & PersonID_Time.CompanyHoliday_Name
                        Process_in_Day.M_Note2 = TMsgE.วันหยุดประจำปี & " " & PersonID_Time.CompanyHoliday_Name
                    End If
                End If

            End If
        Catch ex As Exception
        End Try
        ' Case program 1 only. sqlStr is reused to hold the current shift's code, chosen by
        ' OrderShift_in_day, not SQL text. Variant 12 first calls Cal_BathPerHour for that code.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            If M_Declared.LoginTime.TypeProcess = 12 Then
                If Process_in_Day.OrderShift_in_day = 1 Then
                    Cal_BathPerHour(Shift1_Hospital)
                Else
                    Cal_BathPerHour(Shift2_Hospital)
                End If
            End If
            If Process_in_Day.OrderShift_in_day = 1 Then
                sqlStr = Shift1_Hospital
            Else
                sqlStr = Shift2_Hospital
            End If
            ' If the shift code equals any of the six CodeFood entries whose ck_CountFood flag is
            ' on, C_inc, C_Dec and every late and Beforce field are cleared. The TMsg.ขาดงาน text
            ' is also removed from both notes. Appending "" first turns a Nothing note into an
            ' empty string so Replace can be called on it.
            If (sqlStr = M_Declared.LoginTime.CodeFood(1) And M_Declared.LoginTime.ck_CountFood(1) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(2) And M_Declared.LoginTime.ck_CountFood(2) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(3) And M_Declared.LoginTime.ck_CountFood(3) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(4) And M_Declared.LoginTime.ck_CountFood(4) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(5) And M_Declared.LoginTime.ck_CountFood(5) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(6) And M_Declared.LoginTime.ck_CountFood(6) = True) Then
                Process_in_Day.C_inc = 0
                Process_in_Day.C_Dec = 0
                Process_in_Day.Beforce_TimeOut_Cut = 0
                Process_in_Day.Beforce_Total = 0
                Process_in_Day.BeforceBreak_Total = 0
                Process_in_Day.Late_TimeIn_Cut = 0
                Process_in_Day.Late_Total = 0
                Process_in_Day.LateBreak_Total = 0
                Process_in_Day.C_Beforce = 0
                Process_in_Day.C_Late = 0
                Process_in_Day.M_Note = Process_in_Day.M_Note & ""
                Process_in_Day.M_Note = Process_in_Day.M_Note.Replace(TMsg.ขาดงาน, "")
                Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & ""
                Process_in_Day.M_Note2 = Process_in_Day.M_Note2.Replace(TMsgE.ขาดงาน, "")
            End If

        End If
        ' Variant 14 handles days with hourly leave but C_inc at 0: C_inc takes the leave minutes,
        ' and C_Dec gives them up only if it holds at least that much. TLeaveI 120 and C_Dec 480
        ' give C_inc 120 and C_Dec 360; with C_Dec 100, it stays 100. A day still at a full C_Dec
        ' loses OTH1–OTH6.
        If M_Declared.LoginTime.TypeProcess = 14 Then
            If Process_in_Day.TLeaveI > 0 And Process_in_Day.C_inc = 0 Then
                Process_in_Day.C_inc = Process_in_Day.TLeaveI
                If Process_in_Day.C_Dec >= Process_in_Day.TLeaveI Then
                    Process_in_Day.C_Dec = Process_in_Day.C_Dec - Process_in_Day.TLeaveI
                End If
            End If
            If Process_in_Day.C_Dec = Companysetup.HP_PersonID Then
                Process_in_Day.OTH1 = 0
                Process_in_Day.OTH2 = 0
                Process_in_Day.OTH3 = 0
                Process_in_Day.OTH4 = 0
                Process_in_Day.OTH5 = 0
                Process_in_Day.OTH6 = 0
            End If
        End If
        ' Variant 34 multiplies both counters by the shift's CountShift when it is positive. C_inc
        ' 480 with CountShift 2 becomes 960, and zero leaves them unchanged.
        If M_Declared.LoginTime.TypeProcess = 34 Then

            If Shift_in_Day1.CountShift > 0 Then
                Process_in_Day.C_inc = Process_in_Day.C_inc * Shift_in_Day1.CountShift
                Process_in_Day.C_Dec = Process_in_Day.C_Dec * Shift_in_Day1.CountShift
            End If
        End If
        ' Variant 68 only looks at days where C_inc equals C_Dec and both are positive. A missing
        ' punch makes it a full C_Dec day. With both punches, the same happens when CkNO_TimeIn is
        ' set and time in is 30 or more minutes after TimebreakE. It also happens when
        ' CkNO_TimeOut is set and time out is 30 or more minutes before TimebreakS.
        If M_Declared.LoginTime.TypeProcess = 68 Then
            If Process_in_Day.C_inc > 0 And Process_in_Day.C_Dec > 0 And Process_in_Day.C_Dec = Process_in_Day.C_inc Then
                If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then
                    Process_in_Day.C_inc = 0
                    Process_in_Day.C_Dec = Companysetup.HP_PersonID
                End If
                If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                    If Process_in_Day.CkNO_TimeIn = True Then
                        If Process_in_Day.Time_in >= Shift_in_Day1.TimebreakE.AddMinutes(30) Then
                            Process_in_Day.C_inc = 0
                            Process_in_Day.C_Dec = Companysetup.HP_PersonID
                        End If
                    End If
                    If Process_in_Day.CkNO_TimeOut = True Then
                        If Process_in_Day.Time_Out <= Shift_in_Day1.TimebreakS.AddMinutes(-30) Then
                            Process_in_Day.C_inc = 0
                            Process_in_Day.C_Dec = Companysetup.HP_PersonID
                        End If
                    End If
                End If

            End If
        End If
        ' Variant 107 on non-normal days sets C_inc to 0 when there is leave in slot 1 or slot 4.
        ' If any OTH1–OTH6 exists too, both notes are replaced with the literal text for that
        ' slot. Slot 4 is checked after slot 1, so its note wins when both apply.
        If M_Declared.LoginTime.TypeProcess = 107 And Process_in_Day.TypeOT <> "N" Then
            If (Process_in_Day.LeaveD(1)) + (Process_in_Day.LeaveI(1)) > 0 And (Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6) > 0 Then
                Process_in_Day.C_inc = 0
                Process_in_Day.M_Note = "Work on Leave (AL)"
                Process_in_Day.M_Note2 = "Work on Leave (AL)"
            ElseIf (Process_in_Day.LeaveD(1)) + (Process_in_Day.LeaveI(1)) > 0 Then
                Process_in_Day.C_inc = 0
            End If
            If (Process_in_Day.LeaveD(4)) + (Process_in_Day.LeaveI(4)) > 0 And (Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6) > 0 Then
                Process_in_Day.C_inc = 0
                Process_in_Day.M_Note = "Work on Leave (PH)"
                Process_in_Day.M_Note2 = "Work on Leave (PH)"
            ElseIf (Process_in_Day.LeaveD(4)) + (Process_in_Day.LeaveI(4)) > 0 Then
                Process_in_Day.C_inc = 0
            End If
        End If

        ' Payroll-hour mode for employees with TypeProcessSalary "D" and ck3G2S set. Here the text
        ' is plain "hh:mm" with no day part. A Shift_Type shift derives C_inc from the shift
        ' length. Any other shift is measured as two halves around the break, and C_Dec is
        ' cleared.
        If M_Declared.LoginTime.Type_CalToPayrollHour = 1 And drEmp("TypeProcessSalary") = "D" And drEmp("ck3G2S") = True Then
            If Shift_in_Day1.Shift_Type = True Then
                If Process_in_Day.C_inc > 0 Then
                    ' C_inc becomes the shift length minus both cut fields, both leave totals and
                    ' C_Dec, floored at 0. Shift 480, late cut 15, Beforce cut 0, leave 60 and
                    ' C_Dec 0 give 405, shown as "06:45".
                    Process_in_Day.C_inc = Shift_in_Day1.Total_TimeShift - (Process_in_Day.Beforce_TimeOut_Cut + Process_in_Day.Late_TimeIn_Cut + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec)
                    If Process_in_Day.C_inc <= 0 Then
                        Process_in_Day.C_inc = 0
                    End If
                    If Process_in_Day.C_inc = 0 Then
                        Process_in_Day.C_incS = ""
                    Else
                        Process_in_Day.C_incS = Format(Process_in_Day.C_inc \ 60, "00") & ":" & Format((Process_in_Day.C_inc Mod 60), "00")
                    End If
                Else
                    Process_in_Day.C_incS = ""
                End If
                If Process_in_Day.C_Dec > 0 Then
                    ' With no C_inc left but some leave, C_Dec is reset to the shift length minus
                    ' all leave. For example, 480 - 120 = 360 is shown as "06:00".
                    If Process_in_Day.C_inc = 0 And Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 0 Then
                        Process_in_Day.C_Dec = Shift_in_Day1.Total_TimeShift - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI)
                        Process_in_Day.C_DecS = Format(Process_in_Day.C_Dec \ 60, "00") & ":" & Format((Process_in_Day.C_Dec Mod 60), "00")
                    Else
                        Process_in_Day.C_DecS = Format(Process_in_Day.C_Dec \ 60, "00") & ":" & Format((Process_in_Day.C_Dec Mod 60), "00")
                    End If
                Else
                    Process_in_Day.C_DecS = ""
                End If
            Else
                If Process_in_Day.C_inc > 0 Then
                    ' T(2) comes from Time_countHour and T(3) from Total_Break. Both are read as
                    ' hours:minutes text, each containing a colon, and turned into minutes.
                    Dim T(4) As Integer
                    Dim SSplitG() = Split(Shift_in_Day1.Time_countHour, ":")
                    T(2) = (Val(SSplitG(0)) * 60) + Val(SSplitG(1))
                    SSplitG = Split(Shift_in_Day1.Total_Break, ":")
                    T(3) = (Val(SSplitG(0)) * 60) + Val(SSplitG(1))
                    Dim TmpStart, TmpEnd As DateTime

                    ' The first half starts at the later of shift TimeIn and Time_in. It runs half
                    ' of T(2), or for database case 5 the positive Start_Break minutes. The second
                    ' half starts T(3) minutes after the first ends, and each half stops at time
                    ' out. With T(2) 480, T(3) 60, shift 08:00 and punches 08:10–17:00,
                    ' 08:10–12:10 gives 240 and 13:10–17:00 gives 230. So C_inc is 470, shown as
                    ' "07:50".
                    If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then

                        If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                            TmpStart = Shift_in_Day1.TimeIn
                        Else
                            TmpStart = Process_in_Day.Time_in
                        End If
                        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 5 Then
                            T(4) = 0
                            ' If Start_Break cannot be split, the swallowed exception leaves T(4)
                            ' at 0, so the half-of-T(2) rule is used.
                            Try
                                SSplitG = Split(Shift_in_Day1.Start_Break, ":")
                                T(4) = (Val(SSplitG(0)) * 60) + Val(SSplitG(1))
                            Catch ex As Exception

                            End Try
                            If T(4) > 0 Then
                                TmpEnd = TmpStart.AddMinutes(T(4))
                            Else
                                TmpEnd = TmpStart.AddMinutes(T(2) / 2)
                            End If
                        Else
                            TmpEnd = TmpStart.AddMinutes(T(2) / 2)
                        End If
                        If Process_in_Day.Time_Out <= TmpEnd Then
                            TmpEnd = Process_in_Day.Time_Out
                        End If
                        Process_in_Day.C_inc = DateDiff(DateInterval.Minute, TmpStart, TmpEnd)
                        TmpStart = TmpEnd.AddMinutes(T(3)) 'Break In TmpStart
                        ' The second half is added only if the break ends by the time out. In
                        ' database case 5 it lasts the rest of T(2) after T(4).
                        If TmpStart <= Process_in_Day.Time_Out Then
                            If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 5 Then
                                TmpEnd = TmpStart.AddMinutes(T(2) - T(4)) 'Set Break Out TmpEnd
                            Else
                                TmpEnd = TmpStart.AddMinutes(T(2) / 2) 'Set Break Out TmpEnd
                            End If
                            If Process_in_Day.Time_Out <= TmpEnd Then
                                TmpEnd = Process_in_Day.Time_Out
                            End If
                            Process_in_Day.C_inc = Process_in_Day.C_inc + DateDiff(DateInterval.Minute, TmpStart, TmpEnd)
                        End If
                    Else
                        ' Without both punches, C_inc on this path is 0.
                        Process_in_Day.C_inc = 0
                    End If
                    If Process_in_Day.C_inc <= 0 Then
                        Process_in_Day.C_inc = 0
                    End If

                    If Process_in_Day.C_inc = 0 Then
                        Process_in_Day.C_incS = ""
                    Else
                        Process_in_Day.C_incS = Format(Process_in_Day.C_inc \ 60, "00") & ":" & Format((Process_in_Day.C_inc Mod 60), "00")
                    End If

                Else
                    Process_in_Day.C_incS = ""
                End If
                Process_in_Day.C_Dec = 0
                Process_in_Day.C_DecS = ""
            End If

        Else
            ' Outside payroll-hour mode with Ck_OT_plus on, the current shift coded "+" carries
            ' neither C_inc nor C_Dec.
            If M_Declared.LoginTime.Ck_OT_plus = 1 Then
                If Shift1_Hospital = "+" And Process_in_Day.OrderShift_in_day = "1" Then
                    Process_in_Day.C_Dec = 0
                    Process_in_Day.C_inc = 0
                End If
                If Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2" Then
                    Process_in_Day.C_Dec = 0
                    Process_in_Day.C_inc = 0
                End If

            End If
            ' Database case 14 takes hourly leave other than slots 1 and 5 out of C_inc, floored
            ' at 0. TLeaveI 120 with LeaveI(1) 60 and LeaveI(5) 0 removes 60.
            If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 14 Then
                If Process_in_Day.TLeaveI > 0 Then
                    Process_in_Day.C_inc = Process_in_Day.C_inc - (Process_in_Day.TLeaveI - (Process_in_Day.LeaveI(1) + Process_in_Day.LeaveI(5)))
                    If Process_in_Day.C_inc < 0 Then
                        Process_in_Day.C_inc = 0
                    End If
                End If
            End If
            ' Variant 245 on normal days covers a day split exactly in half between C_inc and
            ' C_Dec, with no leave and no Beforce minutes. If its time out falls between shift
            ' TimeIn and TimebreakS, C_inc loses the minutes from Ark_CutTime_B(Time_Out) to
            ' TimebreakS. C_Dec then takes the rest of the day. With a 480 day and a 60-minute
            ' gap, that gives C_inc 180 and C_Dec 300.
            If M_Declared.LoginTime.TypeProcess = 245 Then
                If Process_in_Day.TypeOT = "N" Then
                    If Companysetup.HP_PersonID / 2 = Process_in_Day.C_inc And Process_in_Day.C_inc = Process_in_Day.C_Dec And Process_in_Day.TLeaveI + Process_in_Day.TLeaveD = 0 And Process_in_Day.Beforce_Total = 0 Then
                        If Process_in_Day.Time_Out < Shift_in_Day1.TimebreakS And Process_in_Day.Time_Out > Shift_in_Day1.TimeIn Then
                            Process_in_Day.C_inc = Process_in_Day.C_inc - DateDiff(DateInterval.Minute, Ark_CutTime_B(Process_in_Day.Time_Out), Shift_in_Day1.TimebreakS)
                            Process_in_Day.C_Dec = Companysetup.HP_PersonID - Process_in_Day.C_inc
                        End If
                    End If
                End If
            End If
            ' Same "days-hh:mm" text as the leave totals, with HP_PersonID minutes as a day. Zero
            ' or negative gives an empty string.
            If Process_in_Day.C_inc > 0 Then
                Process_in_Day.C_incS = (Fix(Process_in_Day.C_inc / Companysetup.HP_PersonID)) & "-" & Format((Process_in_Day.C_inc Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.C_inc Mod Companysetup.HP_PersonID) Mod 60, "00")
            Else
                Process_in_Day.C_incS = ""
            End If
            If Process_in_Day.C_Dec > 0 Then
                Process_in_Day.C_DecS = (Fix(Process_in_Day.C_Dec / Companysetup.HP_PersonID)) & "-" & Format((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID) Mod 60, "00")
            Else
                Process_in_Day.C_DecS = ""
            End If
        End If

        ' Ck_Day_Dec is cleared before ck_MemoLeave runs. Holiday types H and HD go through the
        ' holiday food routines, and every other type goes through CalFood_Shift_N.
        Process_in_Day.Ck_Day_Dec = 0
        ck_MemoLeave()
        If Process_in_Day.TypeOT = "HD" Or Process_in_Day.TypeOT = "H" Then
            Ck_Food_Shift_H_HD()
            CalFood_Shift_HD()
        Else
            CalFood_Shift_N()

        End If
        ' The allowance routines run in this order on the counters as they now stand. The
        ' variant-only routine runs between Special1_ and CalF_Nfood.
        Special1_()
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then
            CalSp3_landalin()
        End If
        CalF_Nfood()
        Cal_ModifySp234()


        ' Variants 2 and 3 check their data after the allowances and before Ck_FoodAB and
        ' ck_shiftAB.
        If M_Declared.LoginTime.TypeProcess = 2 Then
            CkData_TypeProcess_2()
        End If
        If M_Declared.LoginTime.TypeProcess = 3 Then
            Ckdata_TypeProcess_3()
        End If

        Ck_FoodAB()
        ck_shiftAB()

        If M_Declared.LoginTime.TypeProcess = 4 Then
            Ck_SpecialPRIROVEX()
        End If
        ' ShiftDay is captured here so that CkMoneyperDay, near the end, receives it as it stood
        ' before the hospital and special-allowance routines ran.
        Dim mShiftDay As String = Process_in_Day.ShiftDay
        ' The hospital check is given the current shift's code, picked by OrderShift_in_day.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.TypeProcess = 114 Then 'Hospital 
            Dim TmpS As String
            If Process_in_Day.OrderShift_in_day = 1 Then
                TmpS = Shift1_Hospital
            Else
                TmpS = Shift2_Hospital
            End If
            Ckdata_TypeProcess_Hospital(TmpS)

        End If
        ' The ElseIf makes these exclusive: variant 215 uses its own routine and never CalSP, even
        ' when Type_SP is 1.
        If M_Declared.LoginTime.TypeProcess = 215 Then
            CalSP_Evvivo()
        ElseIf M_Declared.LoginTime.Type_SP = 1 Then
            CalSP()
        End If

        ' For this variant, Special1 on normal days depends on C_inc against the ckCase("02")
        ' threshold. C_inc minus all leave under the threshold clears it. When C_inc equals the
        ' threshold exactly, a missing punch clears it; otherwise every SP_Money row is added. If
        ' both punches then fall before TimebreakS, the minutes from the later of shift TimeIn and
        ' Time_in up to time out must also reach the threshold. Above it, Special1 keeps what the
        ' routines above set.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P120_DRABEMEX Then
            If Process_in_Day.TypeOT = "N" Then
                If Process_in_Day.C_inc - (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI) < CInt(ckCase("02")) Then
                    Process_in_Day.Special1 = 0
                Else
                    If Process_in_Day.C_inc = CInt(ckCase("02")) Then
                        If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then
                            Process_in_Day.Special1 = 0
                        Else
                            For Each Ca As Object In ds_Table.Tables("SP").Rows
                                Process_in_Day.Special1 = Process_in_Day.Special1 + Val(Ca("SP_Money") & "")
                            Next
                            Dim SS(2) As DateTime
                            If Process_in_Day.Time_in < Shift_in_Day1.TimebreakS And Process_in_Day.Time_Out < Shift_in_Day1.TimebreakS Then
                                If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                                    SS(1) = Shift_in_Day1.TimeIn
                                Else
                                    SS(1) = Process_in_Day.Time_in
                                End If
                                If DateDiff(DateInterval.Minute, SS(1), Process_in_Day.Time_Out) < CInt(ckCase("02")) Then
                                    Process_in_Day.Special1 = 0
                                End If
                            End If
                        End If

                    End If
                End If
            Else
                ' On other day types the summed OTH1–OTH6 must reach the same threshold, or
                ' Special1 is cleared.
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(ckCase("02")) Then

                Else
                    Process_in_Day.Special1 = 0
                End If

            End If
            ' The employee's Cmb4ID selects rows of TAM_SetSPCI_Group, and only the first row's
            ' Sp1, Sp2 and Sp3 are read as minute thresholds. Special2–4 are loaded from the
            ' employee's Special1–3 columns. Each is kept only if the span from time in to time
            ' out reaches its threshold, and a missing punch clears all three.
            TAM_SetSPCI_Group = ds_ck.Tables("TAM_SetSPCI_Group").Select("Cm=" & drEmp("Cmb4ID"))
            If TAM_SetSPCI_Group.Length > 0 Then
                If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                    Process_in_Day.Special2 = Val(drEmp("Special1") & "")
                    Process_in_Day.Special3 = Val(drEmp("Special2") & "")
                    Process_in_Day.Special4 = Val(drEmp("Special3") & "")
                    If DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Process_in_Day.Time_Out) < CInt(TAM_SetSPCI_Group(0)("Sp1")) Then
                        Process_in_Day.Special2 = 0
                    End If
                    If DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Process_in_Day.Time_Out) < CInt(TAM_SetSPCI_Group(0)("Sp2")) Then
                        Process_in_Day.Special3 = 0
                    End If
                    If DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Process_in_Day.Time_Out) < CInt(TAM_SetSPCI_Group(0)("Sp3")) Then
                        Process_in_Day.Special4 = 0
                    End If

                Else
                    Process_in_Day.Special2 = 0
                    Process_in_Day.Special3 = 0
                    Process_in_Day.Special4 = 0
                End If
                ' Each allowance then faces a second test. On normal days, a day minus late,
                ' leave, C_Dec and Beforce minutes must reach the threshold: 480 - 30 late = 450
                ' clears Special2 when Sp1 is 460. On other days the summed OTH1–OTH6 must reach
                ' it.
                If Process_in_Day.Special2 > 0 Then
                    If Process_in_Day.TypeOT = "N" Then
                        If Companysetup.HP_PersonID - (Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) < CInt(TAM_SetSPCI_Group(0)("Sp1")) Then
                            Process_in_Day.Special2 = 0
                        End If
                    Else
                        If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(TAM_SetSPCI_Group(0)("Sp1")) Then

                        Else
                            Process_in_Day.Special2 = 0
                        End If
                    End If
                End If
                If Process_in_Day.Special3 > 0 Then
                    If Process_in_Day.TypeOT = "N" Then
                        If Companysetup.HP_PersonID - (Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) < CInt(TAM_SetSPCI_Group(0)("Sp2")) Then
                            Process_in_Day.Special3 = 0
                        End If
                    Else
                        If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(TAM_SetSPCI_Group(0)("Sp2")) Then

                        Else
                            Process_in_Day.Special3 = 0
                        End If
                    End If
                End If
                If Process_in_Day.Special4 > 0 Then
                    If Process_in_Day.TypeOT = "N" Then
                        If Companysetup.HP_PersonID - (Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total) < CInt(TAM_SetSPCI_Group(0)("Sp3")) Then
                            Process_in_Day.Special4 = 0
                        End If
                    Else
                        If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 >= CInt(TAM_SetSPCI_Group(0)("Sp3")) Then

                        Else
                            Process_in_Day.Special4 = 0
                        End If
                    End If
                End If
            End If

        End If
        ' For variant 245, a status of -100 in slot 1 restores the time in and status saved in
        ' Ark_TimeIn and Ark_STimeinout. Both are then emptied so they are not reused.
        If M_Declared.LoginTime.TypeProcess = 245 Then
            If Val(Process_in_Day.STimeinout(1) & "") = -100 Then
                Process_in_Day.Time_in = Ark_TimeIn
                Process_in_Day.STimeinout(1) = Ark_STimeinout
                Ark_STimeinout = ""
                Ark_TimeIn = Nothing
            End If
        End If
        ' STimeinout(0) collects the note text. Slot 5, when set, replaces it, and slots 7, 8 and
        ' 6 are then appended in that order. Each is added only if InStr does not find it already
        ' there.
        If Process_in_Day.STimeinout(5) <> "" Then
            Process_in_Day.STimeinout(0) = Process_in_Day.STimeinout(5)
        End If
        If Process_in_Day.STimeinout(7) <> "" And InStr(Process_in_Day.STimeinout(0), Process_in_Day.STimeinout(7)) = 0 Then
            Process_in_Day.STimeinout(0) = Process_in_Day.STimeinout(0) & " " & Process_in_Day.STimeinout(7)
        End If
        If Process_in_Day.STimeinout(8) <> "" And InStr(Process_in_Day.STimeinout(0), Process_in_Day.STimeinout(8)) = 0 Then
            Process_in_Day.STimeinout(0) = Process_in_Day.STimeinout(0) & " " & Process_in_Day.STimeinout(8)
        End If
        If Process_in_Day.STimeinout(6) <> "" And InStr(Process_in_Day.STimeinout(0), Process_in_Day.STimeinout(6)) = 0 Then
            Process_in_Day.STimeinout(0) = Process_in_Day.STimeinout(0) & " " & Process_in_Day.STimeinout(6)
        End If
        ' StatusinOut lists the numeric codes from slots 1 to 4 as two-digit values separated by
        ' commas, skipping any equal to an earlier slot. Slots 3, 3, 12, 0 give "03,12".
        If Val(Process_in_Day.STimeinout(1)) > 0 Then
            Process_in_Day.StatusinOut = Format(Val(Process_in_Day.STimeinout(1)), "00")
        End If
        If Val(Process_in_Day.STimeinout(2)) > 0 And Val(Process_in_Day.STimeinout(1)) <> Val(Process_in_Day.STimeinout(2)) Then
            Process_in_Day.StatusinOut = Process_in_Day.StatusinOut & "," & Format(Val(Process_in_Day.STimeinout(2)), "00")
        End If
        If Val(Process_in_Day.STimeinout(3)) > 0 And Val(Process_in_Day.STimeinout(3)) <> Val(Process_in_Day.STimeinout(1)) And Val(Process_in_Day.STimeinout(3)) <> Val(Process_in_Day.STimeinout(2)) Then
            Process_in_Day.StatusinOut = Process_in_Day.StatusinOut & "," & Format(Val(Process_in_Day.STimeinout(3)), "00")
        End If
        If Val(Process_in_Day.STimeinout(4)) > 0 And Val(Process_in_Day.STimeinout(4)) <> Val(Process_in_Day.STimeinout(1)) And Val(Process_in_Day.STimeinout(4)) <> Val(Process_in_Day.STimeinout(2)) And Val(Process_in_Day.STimeinout(4)) <> Val(Process_in_Day.STimeinout(3)) Then
            Process_in_Day.StatusinOut = Process_in_Day.StatusinOut & "," & Format(Val(Process_in_Day.STimeinout(4)), "00")
        End If

        ' The collected text is trimmed and appended in parentheses to both notes.
        If Process_in_Day.STimeinout(0) <> "" Then
            Process_in_Day.M_Note = Process_in_Day.M_Note & " (" & Process_in_Day.STimeinout(0).Trim & ")"
            Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & " (" & Process_in_Day.STimeinout(0).Trim & ")"
        End If

        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            CkMoneyperDay(mShiftDay)
        End If


        ' Variant 16 on holidays: a "+" shift loses Special1 unless the employee has
        ' Ckpay_HireShift, in which case Special1 is capped at B_MoneyShiftFix. Either way, a "+"
        ' shift gets Day_Wages 0.
        If M_Declared.LoginTime.TypeProcess = 16 Then
            If Process_in_Day.TypeOT = "H" Or Process_in_Day.TypeOT = "HD" Then
                If drEmp("Ckpay_HireShift") = False Then
                    If Shift1_Hospital = "+" And Process_in_Day.OrderShift_in_day = "1" Then
                        Process_in_Day.Special1 = 0
                    End If
                    If Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2" Then
                        Process_in_Day.Special1 = 0
                    End If
                Else
                    If Process_in_Day.Special1 > Val(drEmp("B_MoneyShiftFix") & "") Then
                        Process_in_Day.Special1 = Val(drEmp("B_MoneyShiftFix") & "")
                    End If
                End If
                If M_Declared.LoginTime.TypeProcess = 16 And Shift1_Hospital = "+" And Process_in_Day.OrderShift_in_day = "1" Then
                    Process_in_Day.Day_Wages = 0
                End If
                If M_Declared.LoginTime.TypeProcess = 16 And Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2" Then
                    Process_in_Day.Day_Wages = 0
                End If

            End If
        End If
        ' With Type_ckHreal on and a CKHreal shift, variant 154 handles a full day with no break
        ' and a time out before shift TimeOut. C_inc is recomputed from shift TimeIn to time out,
        ' and C_Dec becomes the rest of a day. On a 480 day, 08:00 to 15:00 gives C_inc 420 and
        ' C_Dec 60.
        If M_Declared.LoginTime.Type_ckHreal = 1 Then
            If Shift_in_Day1.CKHreal = True Then
                If M_Declared.LoginTime.TypeProcess = 154 Then
                    If Process_in_Day.Time_Out <> Nothing And Process_in_Day.Time_in <> Nothing And Companysetup.HP_PersonID = Process_in_Day.C_inc + Process_in_Day.C_Dec And Shift_in_Day1.Total_BreakMinute = 0 And Process_in_Day.Time_Out < Shift_in_Day1.TimeOut Then
                        Process_in_Day.C_inc = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Process_in_Day.Time_Out)
                        Process_in_Day.C_Dec = Companysetup.HP_PersonID - Process_in_Day.C_inc
                    End If
                End If
                ' The text is rebuilt here. Hotel mode shows plain "h:mm" with unpadded hours.
                ' Otherwise it uses "days-hh:mm" with HP_D, not HP_PersonID, as the day length.
                If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 1 Or M_Declared.LoginTime.Type_OpenOTHoTel = 1 Then
                    If Process_in_Day.C_inc > 0 Then
                        Process_in_Day.C_incS = (Fix(Process_in_Day.C_inc / 60)) & ":" & Format((Process_in_Day.C_inc Mod 60), "00")

                    Else
                        Process_in_Day.C_incS = ""
                    End If
                    If Process_in_Day.C_Dec > 0 Then
                        Process_in_Day.C_DecS = (Fix(Process_in_Day.C_Dec / 60)) & ":" & Format((Process_in_Day.C_Dec Mod 60), "00")
                    Else
                        Process_in_Day.C_DecS = ""
                    End If
                    If Process_in_Day.TLeaveD > 0 Then
                        Process_in_Day.TLeaveS(1) = (Fix(Process_in_Day.TLeaveD / 60)) & ":" & Format((Process_in_Day.TLeaveD Mod 60), "00")
                    Else
                        Process_in_Day.TLeaveS(1) = ""
                    End If
                    If Process_in_Day.TLeaveI > 0 Then
                        Process_in_Day.TLeaveS(2) = (Fix(Process_in_Day.TLeaveI / 60)) & ":" & Format((Process_in_Day.TLeaveI Mod 60), "00")
                    Else
                        Process_in_Day.TLeaveS(2) = ""
                    End If

                Else

                    If Process_in_Day.C_inc > 0 Then
                        Process_in_Day.C_incS = (Fix(Process_in_Day.C_inc / Companysetup.HP_D)) & "-" & Format((Process_in_Day.C_inc Mod Companysetup.HP_D) \ 60, "00") & ":" & Format((Process_in_Day.C_inc Mod Companysetup.HP_D) Mod 60, "00")
                    Else
                        Process_in_Day.C_incS = ""
                    End If
                    If Process_in_Day.C_Dec > 0 Then
                        Process_in_Day.C_DecS = (Fix(Process_in_Day.C_Dec / Companysetup.HP_D)) & "-" & Format((Process_in_Day.C_Dec Mod Companysetup.HP_D) \ 60, "00") & ":" & Format((Process_in_Day.C_Dec Mod Companysetup.HP_D) Mod 60, "00")
                    Else
                        Process_in_Day.C_DecS = ""
                    End If
                    If Process_in_Day.TLeaveD > 0 Then
                        Process_in_Day.TLeaveS(1) = (Fix(Process_in_Day.TLeaveD / Companysetup.HP_D)) & "-" & Format((Process_in_Day.TLeaveD Mod Companysetup.HP_D) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveD Mod Companysetup.HP_D) Mod 60, "00")
                    Else
                        Process_in_Day.TLeaveS(1) = ""
                    End If
                    If Process_in_Day.TLeaveI > 0 Then
                        Process_in_Day.TLeaveS(2) = (Fix(Process_in_Day.TLeaveI / Companysetup.HP_D)) & "-" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_D) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_D) Mod 60, "00")
                    Else
                        Process_in_Day.TLeaveS(2) = ""
                    End If
                End If
            End If
        End If
        If M_Declared.LoginTime.TypeProcess = 34 Then
            CalTime_Hreal()
        End If
        ' Variant 69 on non-normal days clears OTH1–OTH5 when a punch is missing; OTH6 is left as
        ' it is.
        If M_Declared.LoginTime.TypeProcess = 69 Then
            If Process_in_Day.TypeOT <> "N" Then
                If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then
                    Process_in_Day.OTH1 = 0
                    Process_in_Day.OTH2 = 0
                    Process_in_Day.OTH3 = 0
                    Process_in_Day.OTH4 = 0
                    Process_in_Day.OTH5 = 0
                End If
            End If
        End If

        ' For this variant, Special2–4 all require C_inc minus hourly leave and C_Dec to reach
        ' ckCase("02"). On other day types, the OTH1–OTH6 total must reach it instead.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            If Process_in_Day.TypeOT = "N" Then
                If Process_in_Day.C_inc - (Process_in_Day.TLeaveI + Process_in_Day.C_Dec) < CInt(ckCase("02")) Then
                    Process_in_Day.Special2 = 0
                    Process_in_Day.Special3 = 0
                    Process_in_Day.Special4 = 0
                End If
            Else
                If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 < CInt(ckCase("02")) Then
                    Process_in_Day.Special2 = 0
                    Process_in_Day.Special3 = 0
                    Process_in_Day.Special4 = 0
                End If
            End If
        End If
        ' Variant 73 runs CalTravel only for travel types 2 and 3, and an exception leaves the day
        ' as it is.
        If M_Declared.LoginTime.TypeProcess = 73 Then
            Try
                If Process_in_Day.typeS_Travel_Rentador = 2 Or Process_in_Day.typeS_Travel_Rentador = 3 Then
                    CalTravel()
                End If
            Catch ex As Exception

            End Try

        End If
        ' Variant 169 on non-Shift_Type shifts subtracts Beforce minutes from C_inc instead of
        ' keeping them as Beforce values. The Beforce fields and the TMsg.ออกก่อน text are
        ' cleared, and the counters are reshown as hh:mm.
        If M_Declared.LoginTime.TypeProcess = 169 Then
            If Shift_in_Day1.Shift_Type = False Then
                If Process_in_Day.Beforce_Total > 0 Then
                    Process_in_Day.C_inc = Process_in_Day.C_inc - Process_in_Day.Beforce_Total
                    Process_in_Day.Beforce_Total = 0
                    Process_in_Day.Beforce_TimeOut_Cut = 0
                    Process_in_Day.BeforceBreak_Total = 0
                    Process_in_Day.M_Note = Process_in_Day.M_Note.Replace(TMsg.ออกก่อน, "")
                    Process_in_Day.M_Note2 = Process_in_Day.M_Note2.Replace(TMsgE.ออกก่อน, "")
                End If
                If Process_in_Day.C_inc > 0 Then
                    Process_in_Day.C_incS = (Format(Fix(Process_in_Day.C_inc / 60), "00")) & ":" & Format((Process_in_Day.C_inc Mod Companysetup.HP_PersonID Mod 60), "00")
                Else
                    Process_in_Day.C_incS = ""
                End If
                If Process_in_Day.C_Dec > 0 Then
                    Process_in_Day.C_DecS = (Format(Fix(Process_in_Day.C_Dec / 60), "00")) & ":" & Format((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID Mod 60), "00")
                Else
                    Process_in_Day.C_DecS = ""
                End If
            End If
        End If
        ' Employees with ck_PerHour in these variants have C_Dec capped at the shift length and
        ' shown as "h:mm". For example, 540 on a 480 shift becomes "8:00".
        If M_Declared.LoginTime.TypeProcess = 173 Or M_Declared.LoginTime.TypeProcess = 356 Or M_Declared.LoginTime.TypeProcess = 364 Then
            If drEmp("ck_PerHour") = True Then
                If Process_in_Day.C_Dec > 0 Then
                    If Process_in_Day.C_Dec > Shift_in_Day1.Total_TimeShift Then
                        Process_in_Day.C_Dec = Shift_in_Day1.Total_TimeShift
                    End If
                    Process_in_Day.C_DecS = (Fix(Process_in_Day.C_Dec / 60)) & ":" & Format((Process_in_Day.C_Dec Mod 60), "00")
                Else
                    Process_in_Day.C_DecS = ""
                End If
            End If
        End If
        ' Database case 16 runs its extra holiday routine on H and HD days.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 16 Then
            If Process_in_Day.TypeOT = "H" Or Process_in_Day.TypeOT = "HD" Then
                Dravonia()
            End If
        End If

        ' Variant 240: a shift whose code passes the same six-entry food-code test as above has
        ' every wage, food, special and allowance amount zeroed. For other shifts the text is
        ' rebuilt from scratch after clamping negatives.
        If M_Declared.LoginTime.TypeProcess = 240 Then
            If Process_in_Day.OrderShift_in_day = 1 Then
                sqlStr = Shift1_Hospital
            Else
                sqlStr = Shift2_Hospital
            End If
            If (sqlStr = M_Declared.LoginTime.CodeFood(1) And M_Declared.LoginTime.ck_CountFood(1) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(2) And M_Declared.LoginTime.ck_CountFood(2) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(3) And M_Declared.LoginTime.ck_CountFood(3) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(4) And M_Declared.LoginTime.ck_CountFood(4) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(5) And M_Declared.LoginTime.ck_CountFood(5) = True) Or (sqlStr = M_Declared.LoginTime.CodeFood(6) And M_Declared.LoginTime.ck_CountFood(6) = True) Then
                Process_in_Day.Day_Food = 0
                Process_in_Day.Day_Food_OverOT = 0
                Process_in_Day.Day_FoodOT = 0
                Process_in_Day.Day_Wages = 0
                Process_in_Day.Day_Wages_OverOT = 0
                Process_in_Day.Day_WagesOT = 0
                Process_in_Day.Day_Special = 0
                Process_in_Day.Special1 = 0
                Process_in_Day.Special2 = 0
                Process_in_Day.Special3 = 0
                Process_in_Day.Special4 = 0
            Else

                Process_in_Day.C_incS = ""
                Process_in_Day.C_DecS = ""
                If Process_in_Day.C_inc < 0 Then
                    Process_in_Day.C_inc = 0
                End If
                If Process_in_Day.C_Dec < 0 Then
                    Process_in_Day.C_Dec = 0
                End If
                ' When a full shift is credited with no leave and Leav_A or Leav_B is set, the
                ' shift is split evenly. A 540-minute shift gives C_inc 270 and C_Dec 270, and
                ' shifts equal to a company day use HP_PersonID.
                If Process_in_Day.C_inc > 0 And (Leav_A <> "" Or Leav_B <> "") Then
                    If Process_in_Day.TLeaveI + Process_in_Day.TLeaveD = 0 Then
                        If Shift_in_Day1.Total_TimeShift <> Companysetup.HP_PersonID Then
                            If Process_in_Day.C_inc = Shift_in_Day1.Total_TimeShift Then
                                Process_in_Day.C_inc = Shift_in_Day1.Total_TimeShift / 2
                                Process_in_Day.C_Dec = Shift_in_Day1.Total_TimeShift / 2
                            End If
                        Else
                            If Process_in_Day.C_inc = Companysetup.HP_PersonID Then
                                Process_in_Day.C_inc = Companysetup.HP_PersonID / 2
                                Process_in_Day.C_Dec = Companysetup.HP_PersonID / 2
                            End If
                        End If
                    End If
                End If

                ' Substring(0, 1) needs ShiftDay to hold at least one character. Shift days
                ' starting with "-" get everything zeroed and fixed notes. For the rest, MLWP and
                ' LWP fold hourly leave into day leave, and leave is shown as hh:mm.
                If Process_in_Day.ShiftDay.Substring(0, 1) <> "-" Then
                    If Process_in_Day.TLeaveI + Process_in_Day.TLeaveD > 0 Then
                        If Process_in_Day.ShiftDay = "MLWP" Then
                            Process_in_Day.TLeaveD = Process_in_Day.TLeaveI + Process_in_Day.TLeaveD
                            Process_in_Day.TLeaveI = 0
                        End If
                        If Process_in_Day.ShiftDay = "LWP" Then
                            Process_in_Day.TLeaveD = Process_in_Day.TLeaveI + Process_in_Day.TLeaveD
                            Process_in_Day.TLeaveI = 0
                        End If
                        If Process_in_Day.TLeaveD > 0 Then
                            Process_in_Day.TLeaveS(1) = Format((Process_in_Day.TLeaveD) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveD) Mod 60, "00")
                        Else
                            Process_in_Day.TLeaveS(1) = ""
                        End If

                        If Process_in_Day.TLeaveI > 0 Then
                            Process_in_Day.TLeaveS(2) = Format((Process_in_Day.TLeaveI) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveI) Mod 60, "00")
                        Else
                            Process_in_Day.TLeaveS(2) = ""
                        End If
                    End If
                    ' On other shift days, leave minutes count toward C_inc, capped at the shift
                    ' length less C_Dec. Shift 480, C_inc 300, leave 240 and C_Dec 60 give 540,
                    ' which is capped to 480 - 60 = 420.
                    If Process_in_Day.ShiftDay <> "MLWP" And Process_in_Day.ShiftDay <> "LWP" Then
                        Process_in_Day.C_inc = Process_in_Day.C_inc + (Process_in_Day.TLeaveI + Process_in_Day.TLeaveD)
                        If Process_in_Day.C_inc >= Shift_in_Day1.Total_TimeShift And Shift_in_Day1.Total_TimeShift > 0 Then
                            Process_in_Day.C_inc = Shift_in_Day1.Total_TimeShift
                            If Process_in_Day.C_Dec > 0 Then
                                Process_in_Day.C_inc = Process_in_Day.C_inc - Process_in_Day.C_Dec
                                If Process_in_Day.C_inc < 0 Then
                                    Process_in_Day.C_inc = 0
                                End If
                            End If
                        End If
                    End If
                    If Process_in_Day.C_inc > 0 Then
                        Process_in_Day.C_incS = "" & Fix(Process_in_Day.C_inc / 60) & ":" & Format((Process_in_Day.C_inc Mod 60), "00")
                    End If
                    If Process_in_Day.C_Dec > 0 Then
                        Process_in_Day.C_DecS = "" & Fix(Process_in_Day.C_Dec / 60) & ":" & Format((Process_in_Day.C_Dec Mod 60), "00")
                    End If
                Else
                    Process_in_Day.C_inc = 0
                    Process_in_Day.C_Dec = 0
                    Process_in_Day.Day_Food = 0
                    Process_in_Day.Day_Food_OverOT = 0
                    Process_in_Day.Day_FoodOT = 0
                    Process_in_Day.Day_Wages = 0
                    Process_in_Day.Day_Wages_OverOT = 0
                    Process_in_Day.Day_WagesOT = 0
                    Process_in_Day.Day_Special = 0
                    Process_in_Day.Special1 = 0
                    Process_in_Day.Special2 = 0
                    Process_in_Day.Special3 = 0
                    Process_in_Day.Special4 = 0
                    Process_in_Day.OTH1 = 0
                    Process_in_Day.OTH2 = 0
                    Process_in_Day.OTH3 = 0
                    Process_in_Day.OTH4 = 0
                    Process_in_Day.OTH5 = 0
                    Process_in_Day.OTH6 = 0
                    ' Both notes are overwritten rather than appended to; the English one is the
                    ' literal "On-duty shift".
                    Process_in_Day.M_Note = "กะตรวจเวร"
                    Process_in_Day.M_Note2 = "On-duty shift"
                End If
            End If
        End If
    End Sub


End Class
