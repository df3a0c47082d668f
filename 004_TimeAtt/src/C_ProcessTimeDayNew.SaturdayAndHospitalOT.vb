' Computes per-day pay amounts for the time-attendance process from shared state: the
' Process_in_Day record, the employee row drEmp, the shift Shift_in_Day1 and company setup. The
' amounts are Saturday worked minutes outside the break, a per-shift allowance, a per-shift
' hospital amount and an OT-threshold special. Each routine reads punches and shift bounds already
' loaded into those objects and writes results back into Process_in_Day fields such as C_inc,
' C_incS, Special1, Special2, OTH6 and the notes, while Cal_OTHospital also returns its amount.
' Behaviour branches heavily on M_Declared.LoginTime.TypeProcess and Type_CaseProgram. Option
' Compare Text makes string comparisons here case-insensitive, so TypeOT = "H" also matches "h".
Option Compare Text
Imports TimeAtt.C_ProcessTimeDayNew
Imports TimeAtt.M_Module
Imports System.Data.SqlClient
Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Only for Saturdays with OT type H and the employee's CK_RAM_Saturday flag set, counts worked
    ''' minutes inside the shift but outside its break into C_inc, plus a day-hour:minute text in
    ''' C_incS. Any exception is swallowed, leaving both as they were. Example: shift 08:00–17:00,
    ''' break 12:00–13:00, punches 07:30 and 18:00 give 240 minutes before the break plus 240 after,
    ''' so C_inc = 480.
    ''' </summary>
    Public Function CalTime_Hreal()
        Try

            If Process_in_Day.WorkDay.DayOfWeek = DayOfWeek.Saturday And Process_in_Day.TypeOT = "H" And drEmp.Item("CK_RAM_Saturday") = True Then
                ' A punch equal to the midnight Date value ends the routine with no count.
                If Process_in_Day.Time_in = #12:00:00 AM# Or Process_in_Day.Time_Out = #12:00:00 AM# Then
                    Exit Function
                End If


                Dim DTCheck_in_Out(2) As Date
                DTCheck_in_Out(1) = Process_in_Day.Time_in
                DTCheck_in_Out(2) = Process_in_Day.Time_Out
                ' The start is pulled up to the shift start, and a start inside the break is moved
                ' to the break end so break minutes are not counted.
                If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then

                    DTCheck_in_Out(1) = Shift_in_Day1.TimeIn
                Else
                    If Process_in_Day.Time_in >= Shift_in_Day1.TimebreakS And Process_in_Day.Time_in <= Shift_in_Day1.TimebreakE Then
                        DTCheck_in_Out(1) = Shift_in_Day1.TimebreakE
                    End If
                End If
                ' Morning part runs from the adjusted start to the earlier of the break start and
                ' the out punch, and it assigns C_inc. When the start is at or after the break
                ' start, C_inc keeps its earlier value and the afternoon part below adds to it.
                If DTCheck_in_Out(1) < Shift_in_Day1.TimebreakS Then
                    If DTCheck_in_Out(2) > Shift_in_Day1.TimebreakS Then
                        Process_in_Day.C_inc = DateDiff(DateInterval.Minute, DTCheck_in_Out(1), Shift_in_Day1.TimebreakS)
                    Else
                        Process_in_Day.C_inc = DateDiff(DateInterval.Minute, DTCheck_in_Out(1), DTCheck_in_Out(2))
                    End If
                End If


                If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                    DTCheck_in_Out(2) = Shift_in_Day1.TimeOut
                Else
                    If Process_in_Day.Time_Out >= Shift_in_Day1.TimebreakS And Process_in_Day.Time_Out <= Shift_in_Day1.TimebreakE Then
                        DTCheck_in_Out(1) = Shift_in_Day1.TimebreakS
                    End If
                End If

                ' Afternoon part is added only when the end reaches the break end, counted from
                ' the later of the adjusted start and the break end.
                If DTCheck_in_Out(2) >= Shift_in_Day1.TimebreakE Then
                    If DTCheck_in_Out(1) > Shift_in_Day1.TimebreakE Then
                        Process_in_Day.C_inc += DateDiff(DateInterval.Minute, DTCheck_in_Out(1), DTCheck_in_Out(2))
                    Else
                        Process_in_Day.C_inc += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, DTCheck_in_Out(2))
                    End If
                End If

                ' HP_D is used as minutes per day: C_inc = 500 with HP_D = 480 gives 1 day and 20
                ' minutes, "1-00:20".
                Process_in_Day.C_incS = Process_in_Day.C_inc \ Companysetup.HP_D & "-" & Format((Process_in_Day.C_inc Mod Companysetup.HP_D) \ 60, "00") & ":" & Format((Process_in_Day.C_inc Mod Companysetup.HP_D) Mod 60, "00")


            End If

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Adds a per-day shift allowance to Process_in_Day.Special1 when the shift code tmp_shiftDay
    ''' is in one of three employee shift lists. It first passes a chain of eligibility gates, each
    ''' of which returns early and leaves Special1 untouched. The first list pays the computed
    ''' tmpAddEff, and the second and third pay B_MoneyShiftFix2 and B_MoneyShiftFix3. A code in
    ''' none of them resets Special1 to 0.
    ''' </summary>
    Sub CkMoneyperDay(ByVal tmp_shiftDay As String)
        '  ShiftperDayRalmerex
        'B_MoneyShiftFix
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
            ' In the P231_ForEdit process, any leave, late or early-leave minutes cancel the
            ' allowance.
            If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.Late_Total + Process_in_Day.Beforce_Total > 0 Then Exit Sub
        End If
        Dim tmpAddEff As Double = 0
        ' The allowance is a fixed part plus a percentage of BaseOTperHour_Minute(), and for
        ' monthly staff (Type_Emp "M") that base is first divided by Dayper_Month. Example: fix
        ' 100, base 300, 10 percent gives 100 + 300 / 30 × 0.1 = 101 with 30 days, or 100 + 300 ×
        ' 0.1 = 130 for others.
        tmpAddEff = Val(drEmp("B_MoneyShiftFix") & "")
        If Process_in_Day.Type_Emp = "M" Then
            tmpAddEff += (BaseOTperHour_Minute() / Companysetup.Dayper_Month) * (Val(drEmp("B_MoneyShiftpersent") & "") / 100)
        Else
            tmpAddEff += (BaseOTperHour_Minute() * (Val(drEmp("B_MoneyShiftpersent") & "") / 100))
        End If

        ' With any leave the rest is skipped, so Special1 is neither added to nor reset.
        If Process_in_Day.TLeaveD + Process_in_Day.TLeaveI > 0 Then
        Else
            ' The hospital-shift gate runs only when C_inc differs from Companysetup.HP_PersonID;
            ' when they are equal it is bypassed.
            If Process_in_Day.C_inc <> Companysetup.HP_PersonID Then
                Try
                    ' A "+" hospital flag on the shift matching OrderShift_in_day requires
                    ' Ckpay_HireShift to be set. Outside processes 45, 76 and 16 it also requires
                    ' some OTH1–OTH6 minutes, though process 173 is exempt from that. Without the
                    ' flag only processes 45 and 76 go on, and any error in these checks cancels
                    ' the allowance.
                    If (Shift1_Hospital = "+" And Process_in_Day.OrderShift_in_day = "1") Or
                       (Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2") Then

                        If drEmp("Ckpay_HireShift") = False Then
                            Exit Sub
                        End If
                        If M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Or M_Declared.LoginTime.TypeProcess = 16 Then
                        Else
                            If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 <= 0 Then
                                If M_Declared.LoginTime.TypeProcess = 173 Then
                                Else
                                    Exit Sub
                                End If

                            End If
                        End If
                    Else
                        If M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Then
                        Else
                            Exit Sub
                        End If

                    End If
                Catch ex As Exception
                    Exit Sub
                End Try
            End If
            ' Process 12 rejects days with more than 8 late minutes or any early leaving.
            If M_Declared.LoginTime.TypeProcess = 12 Then
                If Process_in_Day.Late_Total > 8 Then Exit Sub
                If Process_in_Day.Beforce_Total > 0 Then Exit Sub

            End If

            ' A missing in or out punch cancels the allowance.
            If Process_in_Day.CkNO_TimeIn = True Or Process_in_Day.CkNO_TimeOut = True Then
                Exit Sub
            End If
            ' Lists are matched as ",code,", so each stored list needs commas around every code,
            ' including the first and last; case is ignored.
            If InStr(drEmp("ShiftperDayRalmerex") & "", "," & tmp_shiftDay & ",", CompareMethod.Text) > 0 Then
                Process_in_Day.Special1 += tmpAddEff
            Else
                Try
                    If InStr(drEmp("ShiftperDayRalmerex2") & "", "," & tmp_shiftDay & ",", CompareMethod.Text) > 0 Then
                        Process_in_Day.Special1 += Val(drEmp("B_MoneyShiftFix2") & "")
                    Else
                        If InStr(drEmp("ShiftperDayRalmerex3") & "", "," & tmp_shiftDay & ",", CompareMethod.Text) > 0 Then
                            Process_in_Day.Special1 += Val(drEmp("B_MoneyShiftFix3") & "")
                        Else
                            ' A code in no list sets Special1 to 0, discarding whatever it already
                            ' held, and a failure reading the second or third list does the same.
                            Process_in_Day.Special1 = 0
                        End If
                    End If
                Catch ex As Exception
                    Process_in_Day.Special1 = 0
                End Try

            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the hospital-shift amount for the day, starting from OTB. OTB may be overridden in
    ''' turn by the transfer-table cap (process 46), the service-years table (process 371), S_OTB2
    ''' and then S_OTBPlus, so later overrides win. The worked minutes inside the shift then decide
    ''' between a full, prorated or zero amount.
    ''' </summary>
    Function Cal_OTHospital(ByVal OTB As Double) As Double
        ' Every early Exit Function returns this 0.
        Cal_OTHospital = 0
        Dim DTCheck_in_Out(2) As Date
        Dim I_Time1 As Integer
        Dim Total1 As Integer
        Dim ckTime As Boolean
        Dim rs_search() As DataRow
        Dim dv_searchA() As DataView
        Dim TimeBreak1 As String
        Dim I_DD As Integer
        Dim A As Integer
        Dim B As Integer
        Dim D As Integer
        Dim B_StartWork As Date
        Dim dv_search As DataView
        If M_Declared.LoginTime.TypeProcess = 46 Then
            Try
                If ds_Table.Tables("TAP_TranferShift2").Rows.Count > 0 Then
                    If Process_in_Day.OrderShift_in_day = "1" Then
                        ' The lookup key is the hospital flag followed by the shift code of the
                        ' current shift order.
                        rs_search = ds_Table.Tables("TAP_TranferShift2").Select("Shift='" & Process_in_Day.Shift1_Hospital & PersonID_Time.Shift_in_Day_1 & "'")
                    End If
                    If Process_in_Day.OrderShift_in_day = "2" Then
                        rs_search = ds_Table.Tables("TAP_TranferShift2").Select("Shift='" & Process_in_Day.Shift2_Hospital & PersonID_Time.Shift_in_Day_2 & "'")
                    End If
                    If rs_search.Length = 0 Then
                    Else

                        ' A row with a name marks a shift handed over by another employee. The
                        ' TMsg and TMsgE transfer message with that name is appended once to both
                        ' notes, and OTB is capped at the row's S_OTB. Errors in this lookup are
                        ' ignored and OTB is kept.
                        If rs_search(0).Item("Name_") <> "" Then
                            If InStr(Process_in_Day.M_Note, TMsg.พนักงานท่านอื่นยกเวรให้) <= 0 Then
                                Process_in_Day.M_Note = Process_in_Day.M_Note & " " & TMsg.พนักงานท่านอื่นยกเวรให้ & "(" & rs_search(0).Item("Name_") & "" & ") "
                                Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & " " & TMsgE.พนักงานท่านอื่นยกเวรให้ & "(" & rs_search(0).Item("NameE") & "" & ") "
                            End If
                            If OTB > Val(rs_search(0).Item("S_OTB") & "") Then
                                OTB = Val(rs_search(0).Item("S_OTB") & "")
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try

        End If
        ' Process 371 ignores the passed OTB and takes the rate from TAM_HPositiondetial by
        ' position, cmb2id and completed years of service; with no matching row the rate stays 0.
        If M_Declared.LoginTime.TypeProcess = 371 Then
            OTB = 0
            ' DateDiff by year counts calendar-year boundaries, so one year is taken off when the
            ' start anniversary has not yet come in the work year. Eight calendar years apart with
            ' the anniversary still ahead gives 7.
            I_Time1 = DateDiff(DateInterval.Year, CDate(drEmp("StartDate")), Process_in_Day.WorkDay)
            Dim StartDate As Date = CDate(drEmp("StartDate"))
            StartDate = StartDate.AddYears(Process_in_Day.WorkDay.Year - StartDate.Year)
            If Process_in_Day.WorkDay.Date < StartDate.Date Then
                I_Time1 = I_Time1 - 1
            End If
            dv_search = New DataView(ds_Table.Tables("TAM_HPositiondetial"))
            ' The service band includes AgeS and excludes AgeE, and the first matching row's F4 is
            ' used.
            dv_search.RowFilter = "positionid  = " & drEmp("positionid") & " and Cmb2ID= " & drEmp("cmb2id") & " and    " & I_Time1 & " >=AgeS   and   " & I_Time1 & " < AgeE "
            If dv_search.Count > 0 Then
                OTB = Val(dv_search.Item(0)("F4") & "")
            End If
        End If
        Try
            ' S_OTB2 replaces OTB when it is positive and the shift code appears as |code| in
            ' ShiftS_OTB2, so the list needs pipes around each code.
            If Val(drEmp("S_OTB2") & "") > 0 And InStr(drEmp("ShiftS_OTB2") & "", "|" & Shift_in_Day1.Shift_Code & "|", CompareMethod.Text) > 0 Then
                OTB = Val(drEmp("S_OTB2") & "")
            End If

        Catch ex As Exception

        End Try
        ' S_OTBPlus is checked after S_OTB2, so it wins when both match.
        If M_Declared.LoginTime.TypeProcess = 165 Or M_Declared.LoginTime.Type_CaseProgram = 1 Then
            Try
                If Val(drEmp("S_OTBPlus") & "") > 0 And InStr(drEmp("Shift_OTBPlus") & "", "|" & Shift_in_Day1.Shift_Code & "|", CompareMethod.Text) > 0 Then
                    OTB = Val(drEmp("S_OTBPlus") & "")
                End If

            Catch ex As Exception

            End Try
        End If


        Try


            ' Employees without S_OT get 0, while an error reading the flag lets the calculation
            ' go on.
            If drEmp("S_OT") = False Then
                Exit Function
            End If
        Catch ex As Exception

        End Try
        ' Full shift length in minutes is the base for the full-pay test and for proration.
        Total1 = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut)
        Try
            ' With ckNOSOTpShift set, any missing punch pays 0. Otherwise exactly one missing
            ' punch pays the full OTB with no proration, and both missing falls through to the
            ' minute count.
            If drEmp("ckNOSOTpShift") = True Then
                If Process_in_Day.CkNO_TimeIn = True Then
                    Exit Function
                ElseIf Process_in_Day.CkNO_TimeOut = True Then
                    Exit Function
                End If
            Else
                If (Process_in_Day.CkNO_TimeIn = False And Process_in_Day.CkNO_TimeOut = True) Or (Process_in_Day.CkNO_TimeIn = True And Process_in_Day.CkNO_TimeOut = False) Then
                    Return OTB
                End If
            End If
        Catch ex As Exception
            Exit Function
        End Try
        DTCheck_in_Out(1) = Process_in_Day.Time_in
        DTCheck_in_Out(2) = Process_in_Day.Time_Out
        ' Punches are clamped to the shift window so only minutes inside the shift count.
        If DTCheck_in_Out(1) < Shift_in_Day1.TimeIn Then
            DTCheck_in_Out(1) = Shift_in_Day1.TimeIn
        End If
        If DTCheck_in_Out(2) > Shift_in_Day1.TimeOut Then
            DTCheck_in_Out(2) = Shift_in_Day1.TimeOut
        End If
        ' In case program 1, except processes 34 and 12, a late start and an early end are passed
        ' through CkLate_Shift and CkEarly_Shift before counting.
        If M_Declared.LoginTime.Type_CaseProgram = 1 And DTCheck_in_Out(1) > Shift_in_Day1.TimeIn And M_Declared.LoginTime.TypeProcess <> 34 And M_Declared.LoginTime.TypeProcess <> 12 Then
            DTCheck_in_Out(1) = CkLate_Shift(DTCheck_in_Out(1), Shift_in_Day1.TimeIn)
        End If
        If M_Declared.LoginTime.Type_CaseProgram = 1 And DTCheck_in_Out(2) < Shift_in_Day1.TimeOut And M_Declared.LoginTime.TypeProcess <> 34 And M_Declared.LoginTime.TypeProcess <> 12 Then
            DTCheck_in_Out(2) = CkEarly_Shift(DTCheck_in_Out(2), Shift_in_Day1.TimeOut)
        End If
        I_Time1 = DateDiff(DateInterval.Minute, DTCheck_in_Out(1), DTCheck_in_Out(2))
        If M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Then
            Try
                ' Processes 45 and 76 deduct unfinished-work time recorded for this shift order in
                ' the first TAP_Unfinish_Work_Use row, storing the deducted minutes in
                ' RLA_ADM_Use.
                If ds_Table.Tables("TAP_Unfinish_Work_Use").Rows.Count > 0 Then
                    If ds_Table.Tables("TAP_Unfinish_Work_Use").Rows(0).Item("Shifrorder") = Process_in_Day.OrderShift_in_day Then
                        ' Type A takes the whole shift: RLA_ADM_Use becomes Total_TimeShift and no
                        ' minutes are left.
                        If ds_Table.Tables("TAP_Unfinish_Work_Use").Rows(0).Item("type_") = "A" Then
                            RLA_ADM_Use = Shift_in_Day1.Total_TimeShift
                            I_Time1 = 0
                        Else
                            ' Otherwise the Shift_ duration is deducted, capped at the worked
                            ' minutes. 480 worked and 120 recorded leave 360, while 100 worked and
                            ' 120 recorded leave 0 with RLA_ADM_Use = 100.
                            RLA_ADM_Use = Total_TimeMinute(ds_Table.Tables("TAP_Unfinish_Work_Use").Rows(0).Item("Shift_"))
                            If RLA_ADM_Use >= I_Time1 Then
                                RLA_ADM_Use = I_Time1
                                I_Time1 = 0
                            End If
                            If RLA_ADM_Use < I_Time1 Then
                                I_Time1 = I_Time1 - RLA_ADM_Use
                            End If


                        End If


                    End If
                End If

            Catch ex As Exception

            End Try
        End If

        If M_Declared.LoginTime.TypeProcess = 76 Or M_Declared.LoginTime.TypeProcess = 87 Then
            'B OTB By total break
            Dim s_ As String()
            ' Total_Break is read as hours and minutes separated by a colon, and when positive it
            ' is removed from Total1.
            s_ = Split("" & Shift_in_Day1.Total_Break & "", ":")
            If Val(s_(0)) * 60 + Val(s_(1)) > 0 Then

                Total1 = Total1 - (Val(s_(0)) * 60 + Val(s_(1)))

                ' The break is deducted from worked minutes only past half the net shift. A
                ' 540-minute shift with a 60-minute break gives a net of 480, so 540 worked
                ' becomes 480, 270 becomes 240 and 200 stays 200.
                If I_Time1 >= Total1 / 2 Then
                    If I_Time1 >= (Total1 / 2 + Val(s_(0)) * 60 + Val(s_(1))) Then
                        I_Time1 = I_Time1 - (Val(s_(0)) * 60 + Val(s_(1)))
                    Else
                        I_Time1 = Total1 / 2
                    End If
                End If

            End If
            'E OTB By total break
        End If

        ' Process 87 pays per minute at OTB as an hourly rate, so OTB 120 and 480 minutes give
        ' 960. The minutes go to OTH6 and both notes are cleared.
        If M_Declared.LoginTime.TypeProcess = 87 Then
            Cal_OTHospital = OTB / 60 * I_Time1
            Process_in_Day.OTH6 = I_Time1
            Process_in_Day.M_Note = ""
            Process_in_Day.M_Note2 = ""
        Else

            ' Otherwise OTB is a per-shift amount: full for a full shift and 0 for no minutes. A
            ' partial shift also gets the full amount unless ck_CutBahtOTPerShift prorates it, so
            ' OTB 600, Total1 480 and 240 minutes give 300.
            If I_Time1 >= Total1 Then

                Cal_OTHospital = OTB
            ElseIf I_Time1 <= 0 Then

                Cal_OTHospital = 0
            Else
                Cal_OTHospital = OTB
                Try
                    If drEmp("ck_CutBahtOTPerShift") = True Then
                        OTB = OTB / Total1
                        Cal_OTHospital = OTB * I_Time1
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Function
    ''' <summary>
    ''' Adds the employee's Special1 amount to Special2 once when the six OTA minutes reach the
    ''' company-setup threshold, and once more when the six OTB minutes do, so it can be added
    ''' twice. A threshold of 0 or less disables both tests. The N and other OT-type branches apply
    ''' the same tests.
    ''' </summary>
    Sub Ck_SpecialPRIROVEX()
        Dim OTCount(1) As Integer
        If Process_in_Day.TypeOT = "N" Then
            If drCompanySetup("SpPRIROVEXOverOT1") > 0 Then
                If (Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6) >= Val(drCompanySetup("SpPRIROVEXOverOT1") & "") Then
                    Process_in_Day.Special2 += Val(drEmp("Special1") & "")
                End If
            End If
            If drCompanySetup("SpPRIROVEXOverOT1") > 0 Then
                If (Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6) >= Val(drCompanySetup("SpPRIROVEXOverOT1") & "") Then
                    Process_in_Day.Special2 += Val(drEmp("Special1") & "")
                End If
            End If
        Else
            If drCompanySetup("SpPRIROVEXOverOT1") > 0 Then
                If (Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6) >= Val(drCompanySetup("SpPRIROVEXOverOT1") & "") Then
                    Process_in_Day.Special2 += Val(drEmp("Special1") & "")
                End If
            End If
            If drCompanySetup("SpPRIROVEXOverOT1") > 0 Then
                If (Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6) >= Val(drCompanySetup("SpPRIROVEXOverOT1") & "") Then
                    Process_in_Day.Special2 += Val(drEmp("Special1") & "")
                End If
            End If
        End If

    End Sub
End Class
