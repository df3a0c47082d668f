' Holds three per-company daily payroll adjustments that work on the shared Process_in_Day record,
' using Shift_in_Day1, Companysetup and the employee row drEmp. Dec_OT_บริษัท_zenrovo_จำกัด builds
' a worked-time range string, routes extra time outside the shift through
' Cal_OT_person.Cal_ROT_Plan, and offsets lateness against OTH2. Modify_prireza clears wage, food
' and special allowances when attendance or OT conditions are not met. CalHua looks up a per-day
' amount by position, group and years of service. Option Compare Text makes comparisons such as
' TypeOT = "N" case-insensitive.
Option Compare Text
Partial Public Class C_ProcessTimeDayNew
#Region "บริษัท - brinevik การเกษตร"
    Public Sub Dec_OT_บริษัท_zenrovo_จำกัด()

        ' The OTP1–OTP6 totals are zeroed here and summed into tmp_3 further down, so tmp_3
        ' reflects only the Cal_ROT_Plan calls made in this method.
        Process_in_Day.Unfinish_Work = ""
        Process_in_Day.tmp_2 = 0
        Process_in_Day.tmp_3 = 0
        Process_in_Day.OTP1 = 0
        Process_in_Day.OTP2 = 0
        Process_in_Day.OTP3 = 0
        Process_in_Day.OTP4 = 0
        Process_in_Day.OTP5 = 0
        Process_in_Day.OTP6 = 0

        'ต้องไม่มาสาย อู้
        If Process_in_Day.TypeOT = "N" Then
            If Process_in_Day.CkTypeLeave_Full = True Then
                'ลางาน full ไม่ต้องทำอะไร
            Else
                ' When both half-day leaves are set, nothing is added, and tmp_2 stays 0 through
                ' the division by 60 below.
                If Process_in_Day.CkTypeLeave_HA = True And Process_in_Day.CkTypeLeave_HB = True Then
                    'ไม่ต้องทำอะไร
                Else
                    If Process_in_Day.CkTypeLeave_HA = True Then
                        ' With a morning half-day leave, the range starts at break end rather than
                        ' at shift start.
                        Process_in_Day.Unfinish_Work = Format(Shift_in_Day1.TimebreakE, "HH:mm")
                    Else
                        ' Each half of the day that is not on leave adds half of HP_PersonID. If
                        ' HP_PersonID were 480 and neither half were on leave, tmp_2 would be 480,
                        ' and 8 after dividing by 60.
                        Process_in_Day.tmp_2 = Companysetup.HP_PersonID / 2
                        If Process_in_Day.Requiem_OTS_In_WorkDay <> Nothing Then
                            Process_in_Day.Unfinish_Work = Format(Process_in_Day.Requiem_OTS_In_WorkDay, "HH:mm")
                            ' Only a requested start earlier than shift start is passed on as
                            ' extra time. A later one still becomes the range start.
                            If Process_in_Day.Requiem_OTS_In_WorkDay < Shift_in_Day1.TimeIn Then
                                Cal_OT_person.Cal_ROT_Plan(Process_in_Day.Requiem_OTS_In_WorkDay, Shift_in_Day1.TimeIn, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            End If
                        Else
                            Process_in_Day.Unfinish_Work = Format(Shift_in_Day1.TimeIn, "HH:mm")
                        End If
                    End If
                    If Process_in_Day.CkTypeLeave_HB = True Then
                        ' With an afternoon half-day leave, the range ends at break start instead
                        ' of shift end.
                        Process_in_Day.Unfinish_Work &= "-" & Format(Shift_in_Day1.TimebreakS, "HH:mm")
                    Else
                        Process_in_Day.tmp_2 += Companysetup.HP_PersonID / 2
                        If Process_in_Day.Requiem_OTS_Out_WorkDay <> Nothing Then
                            ' The range end is the later of shift end and the requested end. For a
                            ' 17:00 shift end, a 16:30 request gives "-17:00" and an 18:30 request
                            ' gives "-18:30", and only the 18:30 case calls Cal_ROT_Plan.
                            If Process_in_Day.Requiem_OTS_Out_WorkDay <= Shift_in_Day1.TimeOut Then
                                Process_in_Day.Unfinish_Work &= "-" & Format(Shift_in_Day1.TimeOut, "HH:mm")
                            Else
                                Process_in_Day.Unfinish_Work &= "-" & Format(Process_in_Day.Requiem_OTS_Out_WorkDay, "HH:mm")
                            End If
                            If Process_in_Day.Requiem_OTS_Out_WorkDay > Shift_in_Day1.TimeOut Then
                                Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimeOut, Process_in_Day.Requiem_OTS_Out_WorkDay, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            End If
                        Else
                            Process_in_Day.Unfinish_Work &= "-" & Format(Shift_in_Day1.TimeOut, "HH:mm")
                        End If
                    End If


                End If

                Process_in_Day.tmp_2 = Process_in_Day.tmp_2 / 60
            End If
        Else
            ' On non-N days the morning part runs from the requested start to break start, and the
            ' afternoon part from break end to the requested end. If only the end is set,
            ' Unfinish_Work begins with "-", because it was reset to "" above.
            If Process_in_Day.Requiem_OTS_In_WorkDay = Nothing Then
            Else

                Process_in_Day.Unfinish_Work = Format(Process_in_Day.Requiem_OTS_In_WorkDay, "HH:mm")
                Cal_OT_person.Cal_ROT_Plan(Process_in_Day.Requiem_OTS_In_WorkDay, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)

            End If
            If Process_in_Day.Requiem_OTS_Out_WorkDay = Nothing Then
            Else
                Process_in_Day.Unfinish_Work &= "-" & Format(Process_in_Day.Requiem_OTS_Out_WorkDay, "HH:mm")
                Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, Process_in_Day.Requiem_OTS_Out_WorkDay, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)

            End If


        End If


        Process_in_Day.tmp_3 = (((Process_in_Day.OTP1 + Process_in_Day.OTP2 + Process_in_Day.OTP3 + Process_in_Day.OTP4 + Process_in_Day.OTP5 + Process_in_Day.OTP6)) / 60)
        Process_in_Day.OTP1 = 0
        Process_in_Day.OTP2 = 0
        Process_in_Day.OTP3 = 0
        Process_in_Day.OTP4 = 0
        Process_in_Day.OTP5 = 0
        '------------------หัก ot กรณีสาย-----------------------
        Dim LateTo As Integer = Process_in_Day.Late_Total
        ' Lateness is offset against OTH2. With OTH2 = 90 and Late_Total = 30, OTH2 becomes 60 and
        ' both late fields become 0. With OTH2 = 20 and Late_Total = 30, Late_Total becomes 10,
        ' OTH2 becomes 0 and C_Late is left as it was.
        If Process_in_Day.Late_Total = 0 Then

        ElseIf Process_in_Day.TypeOT = "N" Then
            If Process_in_Day.OTH2 > 0 Then
                If Process_in_Day.OTH2 >= Process_in_Day.Late_Total Then
                    Process_in_Day.OTH2 -= Process_in_Day.Late_Total
                    Process_in_Day.Late_Total = 0
                    Process_in_Day.C_Late = 0
                Else
                    Process_in_Day.Late_Total -= Process_in_Day.OTH2
                    Process_in_Day.OTH2 = 0
                End If
            End If
        End If
    End Sub

#End Region

#Region "บริษัท - prireza (ไทย) จำกัด"
    Public Sub Modify_prireza()
        ' If either punch is missing, the else branch clears all five allowance fields.
        If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
            ' drEmp column Special1 feeds field Special2, and column Special2 feeds Special3.
            ' Appending "" turns a null column into "", which Val reads as 0.
            Process_in_Day.Special2 = Val(drEmp("Special1") & "")
            Process_in_Day.Special3 = Val(drEmp("Special2") & "")
            If Process_in_Day.TypeOT = "N" Then
                ' On an N day, any deduction, lateness, early leaving or leave of either kind
                ' forfeits all allowances for the day.
                If (Process_in_Day.C_Dec > 0 Or Process_in_Day.Late_Total > 0 Or Process_in_Day.Beforce_Total > 0 Or (Process_in_Day.TLeaveD + Process_in_Day.TLeaveI) > 0) Then
                    Process_in_Day.Day_Wages = 0
                    Process_in_Day.Day_Wages_OverOT = 0
                    Process_in_Day.Day_Food = 0
                    Process_in_Day.Special2 = 0
                    Process_in_Day.Special3 = 0
                End If
            End If

            '-----------------------OTหน้าเงื่อนไข----------------------------------
            If Process_in_Day.TypeOT <> "N" Then
                ' The OTA total minus the OTA_I total must reach HP_PersonID, or the allowances
                ' are cleared.
                If (Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6) - (Process_in_Day.OTA_I1 + Process_in_Day.OTA_I2 + Process_in_Day.OTA_I3 + Process_in_Day.OTA_I4 + Process_in_Day.OTA_I5 + Process_in_Day.OTA_I6) < Companysetup.HP_PersonID Then
                    Process_in_Day.Day_Wages = 0
                    Process_in_Day.Day_Wages_OverOT = 0
                    Process_in_Day.Day_Food = 0
                    Process_in_Day.Special2 = 0
                    Process_in_Day.Special3 = 0
                End If

                If Process_in_Day.Day_Wages_OverOT > 0 Then
                    ' Day_Wages_OverOT is kept only when the OTB totals reach the shift's
                    ' OverOT_Time. A blank OverOT_Time reads as 0, which always passes.
                    If (Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6) < Val(Shift_in_Day1.OverOT_Time & "") Then
                        Process_in_Day.Day_Wages_OverOT = 0

                    End If

                End If
            End If
            ' Even when nothing was forfeited, an N day never keeps Special3.
            If Process_in_Day.TypeOT = "N" Then
                Process_in_Day.Special3 = 0
            End If
        Else
            Process_in_Day.Day_Wages = 0
            Process_in_Day.Day_Wages_OverOT = 0
            Process_in_Day.Day_Food = 0
            Process_in_Day.Special2 = 0
            Process_in_Day.Special3 = 0
        End If
    End Sub
#End Region

    Public Sub CalHua()
        ' Special1 is reset first, so an early exit or a missing punch leaves it 0.
        Process_in_Day.Special1 = 0
        If Process_in_Day.OTH6B > 0 Then
            Exit Sub
        End If
        If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
            Dim AgeD As Integer
            Dim dDate As Date
            ' DateDiff by year counts calendar-year boundaries, not full years, so the next lines
            ' subtract 1 if this year's anniversary of StartDate has not been reached. For
            ' example, a start in September of year Y and a work day in March of Y+9 give 9,
            ' corrected to 8.
            AgeD = DateDiff(DateInterval.Year, CType(drEmp("StartDate"), DateTime), Process_in_Day.WorkDay, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)


            dDate = CType(drEmp("StartDate"), DateTime)
            ' Math.Min clamps the day, so a 29 February start date becomes 28 February in a
            ' non-leap year instead of throwing.
            dDate = New Date(Process_in_Day.WorkDay.Year, dDate.Month, Math.Min(dDate.Day, Date.DaysInMonth(Process_in_Day.WorkDay.Year, dDate.Month)))
            If Process_in_Day.WorkDay.Date < dDate.Date Then
                AgeD -= 1
            End If
            Dim dv As DataView
            dv = New DataView(ds_Table.Tables("TAM_HPositiondetial"))
            ' A row matches when AgeS <= AgeD < AgeE. Only the first matching row is read.
            dv.RowFilter = "positionid  = " & drEmp("positionid") & " and Cmb2ID= " & drEmp("cmb2id") & " and    " & AgeD & " >=AgeS   and   " & AgeD & " < AgeE "

            If dv.Count > 0 Then
                ' Day_or_Night 1, 2 or 3 selects column F1, F2 or F3. Any other value leaves
                ' Special1 at 0.
                Select Case Shift_in_Day1.Day_or_Night
                    Case 1
                        Process_in_Day.Special1 = Val(dv(0)("F1") & "")
                    Case 2
                        Process_in_Day.Special1 = Val(dv(0)("F2") & "")
                    Case 3
                        Process_in_Day.Special1 = Val(dv(0)("F3") & "")
                End Select
            End If
        End If
    End Sub

End Class
