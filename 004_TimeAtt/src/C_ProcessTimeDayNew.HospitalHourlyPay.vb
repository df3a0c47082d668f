' Computes the hourly pay for one shift day of a per-hour employee and writes the result into the
' shared Process_in_Day record. Minutes are counted in two segments: shift start to break start,
' and break end to shift end. Each segment is clamped to the shift bounds, and leave flags and
' branches on M_Declared.LoginTime.TypeProcess adjust the count. The minutes are priced from the
' per-hour rate columns of drEmp. Some process types then recount the minutes from the
' TAP_TimSheet_LogWorkOT table in ds_ck, cap them, and clear early-leave fields. Process_in_Day,
' Shift_in_Day1, drEmp and ds_ck must already hold the current day before the call. Option Compare
' Text makes the string equality tests below, such as the shift code against CodeFood,
' case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Partial Public Class C_ProcessTimeDayNew

    Public Sub Cal_BathPerHourHospital()
        ' Minutes of work credited for the day; despite the name it counts covered time, not
        ' lateness.
        Dim TotalLate As Integer = 0
        Dim _Time As Date
        ' Element 0 carries the pay amount that is finally formatted into OT_HB.
        Dim dbTotal As Double() = New Double(2) {}
        Try
            ' Any failure reading or comparing ck_PerHour, such as a missing column or a DBNull
            ' value, also exits silently, leaving OT_HB as it was.
            If (drEmp("ck_PerHour") = False) Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        If M_Declared.LoginTime.TypeProcess = 240 Then
            ' For process type 240, a full-day leave skips the whole calculation, so OT_HB keeps
            ' its earlier value.
            If Process_in_Day.CkTypeLeave_Full = True Then
                Exit Sub
            End If
        End If

        dbTotal(0) = 0
        '### ออกแต่เช้า
        If Process_in_Day.Time_in <> #00:00# And Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
            ' Clamp to shift start, e.g. in-punch 07:45 with shift 08:00 counts from 08:00, while
            ' 08:10 counts from 08:10 and gives 230 minutes to a 12:00 break.
            If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                _Time = Shift_in_Day1.TimeIn
            Else
                ' Process type 34 ignores a late in-punch and always counts from shift start, e.g.
                ' 240 minutes for 08:00 to 12:00.
                If M_Declared.LoginTime.TypeProcess = 34 Then
                    _Time = Shift_in_Day1.TimeIn
                Else
                    _Time = Process_in_Day.Time_in
                End If
            End If


            Select Case M_Declared.LoginTime.TypeProcess
                Case 240
                    _Time = Shift_in_Day1.TimeIn
                    ' Type 240 credits the full morning from shift start, but only when Leav_A is
                    ' empty.
                    If (Leav_A = "") Then
                        TotalLate = DateDiff(DateInterval.Minute, _Time, Shift_in_Day1.TimebreakS)
                    End If
                Case 364
                    ' For type 364 a morning half-day leave counts the full morning only when its
                    ' paid flag is set; otherwise the morning adds nothing.
                    If Process_in_Day.CkTypeLeave_HA = True Then
                        If Process_in_Day.CkTypeLeave_HA_Money = True Then
                            TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimebreakS)
                        End If
                    Else
                        TotalLate = DateDiff(DateInterval.Minute, _Time, Shift_in_Day1.TimebreakS)
                    End If
                Case Else
                    TotalLate = DateDiff(DateInterval.Minute, _Time, Shift_in_Day1.TimebreakS)
            End Select
        Else
            ' Even without a qualifying in-punch, a paid morning half-day leave under type 364
            ' still credits the full morning.
            If (Process_in_Day.CkTypeLeave_HA = True) Then
                If M_Declared.LoginTime.TypeProcess = 364 Then
                    If Process_in_Day.CkTypeLeave_HA_Money = True Then
                        'ถ้าให้เต็ม
                        TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimebreakS)
                    End If
                End If
            End If
        End If

        '### ออกหลังเที่ยง
        If Process_in_Day.Time_Out <> #00:00# And Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE Then
            ' Mirror of the morning clamp, e.g. break end 13:00 with out-punch 16:30 before shift
            ' end 17:00 adds 210 minutes.
            If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                _Time = Shift_in_Day1.TimeOut
            Else
                If M_Declared.LoginTime.TypeProcess = 34 Then
                    _Time = Shift_in_Day1.TimeOut
                Else
                    _Time = Process_in_Day.Time_Out
                End If
            End If

            Select Case M_Declared.LoginTime.TypeProcess
                Case 240

                    _Time = Shift_in_Day1.TimeOut
                    ' Type 240 adds the full afternoon from break end to shift end, but only when
                    ' Leav_B is empty.
                    If (Leav_B = "") Then
                        TotalLate += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, _Time)

                    End If
                Case 364
                    ' Same rule as the morning: a type-364 afternoon half-day leave counts the
                    ' full afternoon only when paid.
                    If Process_in_Day.CkTypeLeave_HB = True Then
                        If Process_in_Day.CkTypeLeave_HB_Money = True Then
                            TotalLate += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut)
                        End If
                    Else
                        TotalLate += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, _Time)
                    End If

                Case Else
                    TotalLate += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, _Time)
            End Select
        Else
            If (Process_in_Day.CkTypeLeave_HB = True) Then
                If M_Declared.LoginTime.TypeProcess = 364 Then
                    If Process_in_Day.CkTypeLeave_HB_Money = True Then
                        'ถ้าให้เต็ม
                        TotalLate += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut)
                    End If
                End If
            End If

        End If


        ' A full-day leave under type 364 cancels everything credited above.
        If M_Declared.LoginTime.TypeProcess = 364 Then
            If Process_in_Day.CkTypeLeave_Full = True Then
                TotalLate = 0
            End If
        End If

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
            ' The money is calculated only inside this check, so for this process type an employee
            ' without ck_PerHour gets zero pay.
            If drEmp("ck_PerHour") = True Then
                ' Minutes held in tmp_8 are added to the count and then zeroed in the record.
                If Val(Process_in_Day.tmp_8 & "") > 0 Then
                    TotalLate += Val(Process_in_Day.tmp_8 & "")
                    Process_in_Day.tmp_8 = 0
                End If
                ' The "+" marker is stripped from the shift day before it is searched in the
                ' special-rate list.
                Dim _Day As String = Process_in_Day.ShiftDay.Replace("+", "")
                ' The special rate applies when the shift day text appears anywhere in
                ' Shift_PerHourSpecial, e.g. rate 120 and 450 minutes give 120 / 60 * 450 = 900.
                If InStr(drEmp("Shift_PerHourSpecial") & "", _Day, CompareMethod.Text) > 0 Then
                    dbTotal(0) = Val(drEmp("B_PerHourSpecial") & "") / 60 * TotalLate
                Else
                    dbTotal(0) = Val(drEmp("B_PerHourNormal") & "") / 60 * TotalLate
                End If
            End If
        Else
            ' Outside the edit type the shift day is searched as-is, "+" included.
            If InStr(drEmp("Shift_PerHourSpecial") & "", Process_in_Day.ShiftDay, CompareMethod.Text) > 0 Then
                dbTotal(0) = Val(drEmp("B_PerHourSpecial") & "") / 60 * TotalLate

            Else
                dbTotal(0) = Val(drEmp("B_PerHourNormal") & "") / 60 * TotalLate
            End If
        End If

        If M_Declared.LoginTime.TypeProcess = 240 Then
            ' Type 240 discards the rate chosen above and reprices by Day_or_Night; values other
            ' than 1, 2 or 3 leave the pay at zero.
            dbTotal(0) = 0


            ' Special1 is set from the minutes before the Total_TimeShift check below can zero
            ' them.
            If Shift_in_Day1.CountShift > 0 And TotalLate > 0 Then
                Process_in_Day.Special1 = Shift_in_Day1.CountShift
            End If

            If Shift_in_Day1.Total_TimeShift = 0 Then TotalLate = 0

            Select Case Shift_in_Day1.Day_or_Night
                Case 1
                    dbTotal(0) = Val(drEmp("B_PerHourNormal") & "") / 60 * TotalLate
                Case 2
                    dbTotal(0) = Val(drEmp("B_PerHourSpecial") & "") / 60 * TotalLate
                Case 3
                    dbTotal(0) = Val(drEmp("B_OTPerHourCompare") & "") / 60 * TotalLate
            End Select

        End If
        ' The counts from here on change C_inc, but dbTotal(0) was already computed, so the pay
        ' amount is not affected.
        If M_Declared.LoginTime.TypeProcess = 173 Then
            ' The minutes are recounted only when the first log row has OT above zero, and the
            ' recount replaces the segment total; without both punches the earlier total stays.
            If ds_ck.Tables("TAP_TimSheet_LogWorkOT").Rows.Count > 0 Then
                If Val(ds_ck.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("OT") & "") > 0 Then
                    If Process_in_Day.Time_in <> #00:00# And Process_in_Day.Time_Out <> #00:00# Then
                        If Not (Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut) Then
                            _Time = Process_in_Day.Time_Out
                        Else
                            _Time = Shift_in_Day1.TimeOut
                        End If

                        ' Companysetup.HP_PersonID is used as a minute threshold. A shift start of
                        ' 23:59 is moved one minute forward before the span is measured.
                        If DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, _Time) >= Companysetup.HP_PersonID Then
                            If Shift_in_Day1.TimeIn.ToString("HH:mm") = "23:59" Then
                                TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn.AddMinutes(1), _Time)
                            Else
                                TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, _Time)
                            End If

                        Else
                            If Shift_in_Day1.TimeIn.ToString("HH:mm") = "23:59" Then
                                TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn.AddMinutes(1), Shift_in_Day1.TimeOut)
                            Else
                                TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, _Time)
                            End If

                        End If
                    End If
                    ' The break is not deducted for a 23:59 start with a one-minute break. Any
                    ' other break is subtracted and the result is floored at zero.
                    If Shift_in_Day1.TimeIn.ToString("HH:mm") = "23:59" And Shift_in_Day1.Total_BreakMinute = 1 Then
                    Else
                        If Shift_in_Day1.Total_BreakMinute > 0 Then
                            TotalLate = TotalLate - Shift_in_Day1.Total_BreakMinute  'หักพัก
                            If TotalLate < 0 Then TotalLate = 0

                        End If
                    End If
                    ' sqlStr is a shared field reused here to hold the shift code for the day's
                    ' first or later shift.
                    If Process_in_Day.OrderShift_in_day = 1 Then
                        sqlStr = Shift1_Hospital
                    Else
                        sqlStr = Shift2_Hospital
                    End If

                    ' A shift code that matches any of the six CodeFood entries whose ck_CountFood
                    ' flag is set earns no minutes.
                    If (sqlStr = M_Declared.LoginTime.CodeFood(1) And M_Declared.LoginTime.ck_CountFood(1)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(2) And M_Declared.LoginTime.ck_CountFood(2)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(3) And M_Declared.LoginTime.ck_CountFood(3)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(4) And M_Declared.LoginTime.ck_CountFood(4)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(5) And M_Declared.LoginTime.ck_CountFood(5)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(6) And M_Declared.LoginTime.ck_CountFood(6)) Then

                        TotalLate = 0

                    End If

                End If
            End If

            ' With both punches present, reaching the threshold clears the early-leave counters
            ' and removes the ออกก่อน text from both notes. The += "" makes sure a Nothing note
            ' becomes "" before Replace.
            If Process_in_Day.Time_in <> #00:00# And Process_in_Day.Time_Out <> #00:00# Then
                If (TotalLate >= Companysetup.HP_PersonID) Then
                    Process_in_Day.C_Beforce = 0
                    Process_in_Day.Beforce_Total = 0
                    Process_in_Day.Beforce_TimeOut_Cut = 0
                    Process_in_Day.M_Note += ""
                    Process_in_Day.M_Note = Process_in_Day.M_Note.Replace(TMsg.ออกก่อน, "")
                    Process_in_Day.M_Note2 += ""
                    Process_in_Day.M_Note2 = Process_in_Day.M_Note2.Replace(TMsgE.ออกก่อน, "")

                Else
                    ' Short of the threshold, the early-leave minutes are measured to shift start
                    ' plus the threshold, e.g. start 08:00, threshold 480, out 15:00 gives 60.
                    If Process_in_Day.Time_Out < Shift_in_Day1.TimeIn.AddMinutes(Companysetup.HP_PersonID) Then
                        Process_in_Day.C_Beforce = 0
                        Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, Process_in_Day.Time_Out, Shift_in_Day1.TimeIn.AddMinutes(Companysetup.HP_PersonID))
                        Process_in_Day.Beforce_TimeOut_Cut = 0
                    End If
                End If
                Process_in_Day.C_Dec = 0
                Process_in_Day.C_DecS = ""
            End If


            ' Minutes above the threshold move to OTH6, e.g. 540 with a threshold of 480 adds 60
            ' to OTH6 and leaves 480.
            If TotalLate > Companysetup.HP_PersonID Then
                Process_in_Day.OTH6 += (TotalLate - Companysetup.HP_PersonID)
                TotalLate = Companysetup.HP_PersonID

            End If


        End If
        If M_Declared.LoginTime.TypeProcess = 356 Then
            If ds_ck.Tables("TAP_TimSheet_LogWorkOT").Rows.Count > 0 Then
                If Val(ds_ck.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("OT") & "") > 0 Then
                    If Process_in_Day.Time_in <> #00:00# And Process_in_Day.Time_Out <> #00:00# Then
                        ' Unlike type 173, this recount always measures to the shift end, not to
                        ' the out-punch.
                        _Time = Shift_in_Day1.TimeOut

                        If DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, _Time) >= Companysetup.HP_PersonID Then
                            If Shift_in_Day1.TimeIn.ToString("HH:mm") = "23:59" Then
                                TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn.AddMinutes(1), _Time)
                            Else
                                TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, _Time)
                            End If

                        Else
                            If Shift_in_Day1.TimeIn.ToString("HH:mm") = "23:59" Then
                                TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn.AddMinutes(1), Shift_in_Day1.TimeOut)
                            Else
                                'NEW 2014-02-28
                                TotalLate = 0
                                If Process_in_Day.CkTypeLeave_HA = True Then
                                    TotalLate = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimebreakS)
                                Else
                                    If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                                        _Time = Shift_in_Day1.TimeIn
                                    Else
                                        _Time = Process_in_Day.Time_in
                                    End If
                                    TotalLate = DateDiff(DateInterval.Minute, _Time, Shift_in_Day1.TimebreakS)
                                End If

                                If Process_in_Day.CkTypeLeave_HB = True Then
                                    TotalLate += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakS, Shift_in_Day1.TimeOut)
                                Else
                                    If Process_in_Day.Time_Out > Shift_in_Day1.TimeOut Then
                                        _Time = Shift_in_Day1.TimeOut
                                    Else
                                        _Time = Process_in_Day.Time_Out
                                    End If

                                    TotalLate += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakS, _Time)
                                End If
                            End If

                        End If
                    Else
                        ' Without both punches, a count equal to half the threshold gets the break
                        ' added, so the deduction below leaves that half unchanged.
                        If TotalLate = Companysetup.HP_PersonID / 2 Then
                            TotalLate += Shift_in_Day1.Total_BreakMinute
                        End If
                    End If
                    If Shift_in_Day1.TimeIn.ToString("HH:mm") = "23:59" And Shift_in_Day1.Total_BreakMinute = 1 Then
                    Else
                        If Shift_in_Day1.Total_BreakMinute > 0 Then
                            TotalLate = TotalLate - Shift_in_Day1.Total_BreakMinute  'หักพัก
                            If TotalLate < 0 Then TotalLate = 0
                        End If
                    End If

                    If Process_in_Day.OrderShift_in_day = 1 Then
                        sqlStr = Shift1_Hospital
                    Else
                        sqlStr = Shift2_Hospital
                    End If

                    If (sqlStr = M_Declared.LoginTime.CodeFood(1) And M_Declared.LoginTime.ck_CountFood(1)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(2) And M_Declared.LoginTime.ck_CountFood(2)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(3) And M_Declared.LoginTime.ck_CountFood(3)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(4) And M_Declared.LoginTime.ck_CountFood(4)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(5) And M_Declared.LoginTime.ck_CountFood(5)) Or _
                           (sqlStr = M_Declared.LoginTime.CodeFood(6) And M_Declared.LoginTime.ck_CountFood(6)) Then


                        TotalLate = 0
                    End If

                End If
            End If
            If Process_in_Day.Time_in <> #00:00# And Process_in_Day.Time_Out <> #00:00# Then
                ' For type 356, reaching the threshold keeps the early-leave fields. The Else
                ' branch inside this block never runs for 356.
                If (TotalLate >= Companysetup.HP_PersonID) Then
                    If M_Declared.LoginTime.TypeProcess = 356 Then

                    Else
                        Process_in_Day.C_Beforce = 0
                        Process_in_Day.Beforce_Total = 0
                        Process_in_Day.Beforce_TimeOut_Cut = 0
                        Process_in_Day.M_Note += ""
                        Process_in_Day.M_Note = Process_in_Day.M_Note.Replace(TMsg.ออกก่อน, "")
                        Process_in_Day.M_Note2 += ""
                        Process_in_Day.M_Note2 = Process_in_Day.M_Note2.Replace(TMsgE.ออกก่อน, "")
                    End If
                Else
                    If Process_in_Day.Time_Out < Shift_in_Day1.TimeIn.AddMinutes(Companysetup.HP_PersonID) Then
                        Process_in_Day.C_Beforce = 0
                        Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, Process_in_Day.Time_Out, Shift_in_Day1.TimeIn.AddMinutes(Companysetup.HP_PersonID))
                        Process_in_Day.Beforce_TimeOut_Cut = 0

                        ' An afternoon half-day leave under type 356 clears the early-leave
                        ' minutes just measured.
                        If M_Declared.LoginTime.TypeProcess = 356 Then
                            If Process_in_Day.CkTypeLeave_HB Then
                                Process_in_Day.C_Beforce = 0
                                Process_in_Day.Beforce_Total = 0
                                Process_in_Day.Beforce_TimeOut_Cut = 0
                            End If
                        End If

                    End If
                End If
                Process_in_Day.C_Dec = 0
                Process_in_Day.C_DecS = ""
            End If

            If TotalLate > Companysetup.HP_PersonID Then
                Process_in_Day.OTH6 += (TotalLate - Companysetup.HP_PersonID)
                TotalLate = Companysetup.HP_PersonID

            End If
        End If


        ' The minutes are also stored as H:mm text, e.g. 450 becomes "7:30"; the text is written
        ' only for a positive count.
        Process_in_Day.C_inc = TotalLate
        If Process_in_Day.C_inc > 0 Then
            Process_in_Day.C_incS = "" & TotalLate \ 60 & ":" & Format(TotalLate Mod 60, "00")
        End If

        ' For these types, zero minutes also blank the text, so no earlier text remains.
        If M_Declared.LoginTime.TypeProcess = 240 Or M_Declared.LoginTime.TypeProcess = 364 Then
            If Process_in_Day.C_inc = 0 Then
                Process_in_Day.C_incS = ""
            End If
        End If
        If M_Declared.LoginTime.TypeProcess = 173 Then
            ' When no minutes were counted but TLeaveI equals the threshold, the full threshold is
            ' credited as worked minutes.
            If Process_in_Day.C_inc = 0 And Process_in_Day.TLeaveI = Companysetup.HP_PersonID Then
                Process_in_Day.C_incS = "" & Companysetup.HP_PersonID \ 60 & ":" & Format(Companysetup.HP_PersonID Mod 60, "00")
                Process_in_Day.C_inc = Companysetup.HP_PersonID
            End If
            If Process_in_Day.TLeaveI > 0 Then
                ' The leave minute counters get H:mm text only when positive; otherwise TLeaveS
                ' keeps whatever it held.
                Process_in_Day.TLeaveS(2) = "" & Process_in_Day.TLeaveI \ 60 & ":" & Format(Process_in_Day.TLeaveI Mod 60, "00")
            End If
            If Process_in_Day.TLeaveD > 0 Then
                Process_in_Day.TLeaveS(1) = "" & Process_in_Day.TLeaveD \ 60 & ":" & Format(Process_in_Day.TLeaveD Mod 60, "00")
            End If
        End If

        If M_Declared.LoginTime.TypeProcess = 356 Or M_Declared.LoginTime.TypeProcess = 364 Then
            ' Type 364 repeats the CodeFood match at the end, clearing minutes and text after all
            ' the other steps.
            If M_Declared.LoginTime.TypeProcess = 364 Then
                If Process_in_Day.OrderShift_in_day = 1 Then
                    sqlStr = Shift1_Hospital
                Else
                    sqlStr = Shift2_Hospital
                End If

                If (sqlStr = M_Declared.LoginTime.CodeFood(1) And M_Declared.LoginTime.ck_CountFood(1)) Or _
                   (sqlStr = M_Declared.LoginTime.CodeFood(2) And M_Declared.LoginTime.ck_CountFood(2)) Or _
                   (sqlStr = M_Declared.LoginTime.CodeFood(3) And M_Declared.LoginTime.ck_CountFood(3)) Or _
                   (sqlStr = M_Declared.LoginTime.CodeFood(4) And M_Declared.LoginTime.ck_CountFood(4)) Or _
                   (sqlStr = M_Declared.LoginTime.CodeFood(5) And M_Declared.LoginTime.ck_CountFood(5)) Or _
                   (sqlStr = M_Declared.LoginTime.CodeFood(6) And M_Declared.LoginTime.ck_CountFood(6)) Then

                    Process_in_Day.C_inc = 0
                    Process_in_Day.C_incS = ""

                End If

            End If
            ' Same leave-based credit as for type 173, applied to types 356 and 364.
            If Process_in_Day.C_inc = 0 And Process_in_Day.TLeaveI = Companysetup.HP_PersonID Then
                Process_in_Day.C_incS = "" & Companysetup.HP_PersonID \ 60 & ":" & Format(Companysetup.HP_PersonID Mod 60, "00")
                Process_in_Day.C_inc = Companysetup.HP_PersonID
            End If
            If Process_in_Day.TLeaveI > 0 Then
                Process_in_Day.TLeaveS(2) = "" & Process_in_Day.TLeaveI \ 60 & ":" & Format(Process_in_Day.TLeaveI Mod 60, "00")
            End If
            If Process_in_Day.TLeaveD > 0 Then
                Process_in_Day.TLeaveS(1) = "" & Process_in_Day.TLeaveD \ 60 & ":" & Format(Process_in_Day.TLeaveD Mod 60, "00")
            End If
        End If
        ' C_Dec is always reset. Type 34, and type 173 without OT in the first log row, also zero
        ' every late and early-leave total.
        Process_in_Day.C_Dec = 0
        If M_Declared.LoginTime.TypeProcess <> 34 Then
            If M_Declared.LoginTime.TypeProcess = 173 Then
                If ds_ck.Tables("TAP_TimSheet_LogWorkOT").Rows.Count > 0 Then
                    If Val(ds_ck.Tables("TAP_TimSheet_LogWorkOT").Rows(0)("OT") & "") > 0 Then

                    Else
                        Process_in_Day.Beforce_Total = 0
                        Process_in_Day.Late_Total = 0
                        Process_in_Day.C_Beforce = 0
                        Process_in_Day.C_Late = 0
                        Process_in_Day.Beforce_TimeOut_Cut = 0
                        Process_in_Day.BeforceBreak_Total = 0
                        Process_in_Day.Late_TimeIn_Cut = 0
                        Process_in_Day.LateBreak_Total = 0
                    End If

                End If
            End If
        Else
            Process_in_Day.Beforce_Total = 0
            Process_in_Day.Late_Total = 0
            Process_in_Day.C_Beforce = 0
            Process_in_Day.C_Late = 0
            Process_in_Day.Beforce_TimeOut_Cut = 0
            Process_in_Day.BeforceBreak_Total = 0
            Process_in_Day.Late_TimeIn_Cut = 0
            Process_in_Day.LateBreak_Total = 0

        End If

        ' The pay is stored as text formatted with CkDigi.
        Process_in_Day.OT_HB = Format(dbTotal(0), CkDigi)
    End Sub

End Class
