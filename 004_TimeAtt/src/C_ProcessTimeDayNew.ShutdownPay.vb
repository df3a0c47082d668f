' Works out what a shutdown day pays for the employee being processed, and moves late minutes out
' of the overtime buckets. Every routine reads and writes the shared Process_in_Day record, and
' reads drEmp, Companysetup and the preloaded ds_ck "LeaveOtherTime" table. The two shutdown
' checks load the day's TAP_Work_Shutdown row into ds_Table. They mark the day "H" and set a fixed
' or percentage amount, then adjust it for any vacation leave filed that day. ck_Obnefen and
' Dec_OT_Agility only act on leave minutes, overtime and late minutes already filled in. Option
' Compare Text makes every string test here case-insensitive, so "m" matches "M".
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class C_ProcessTimeDayNew

#Region "Proceess Shutdown"

    ''' <summary>
    ''' Stores the shutdown amount in OTH6B. A monthly-paid employee gets a negative amount, the
    ''' share of daily pay that is withheld. Anyone else gets a positive amount, the share that is
    ''' paid. Does nothing when the person has no shutdown row for the work day.
    ''' </summary>
    Sub ck_WorkShoutdown()
        Dim strShiftDay As String
        Try
            ' Empties the previous call's rows so a shutdown found for an earlier day is not
            ' carried over. FileSystem.Reset closes any files opened with the VB FileOpen
            ' functions. Errors from either call are ignored.
            ds_Table.Tables("TAP_Work_Shutdown").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' Only Rows(0) of the result is read below, so a second row for the same person and date
        ' has no effect.
        sqlStr = " SELECT  TAP_Work_Shutdown.* " _
        & " FROM TAP_Work_Shutdown  WHERE   TAP_Work_Shutdown.PersonID = " & Process_in_Day.PersonID & "  AND  TAP_Work_Shutdown.Date_  ='" & M_Num.ConvertDate(Process_in_Day.WorkDay.Date) & "'   "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Work_Shutdown", False)

        If ds_Table.Tables("TAP_Work_Shutdown").Rows.Count > 0 Then
            ' Nostart_Out is called for its other effects, and ShiftDay is put back afterwards so
            ' the day keeps its original shift code.
            strShiftDay = Process_in_Day.ShiftDay
            Call Nostart_Out(Process_in_Day.WorkDay.Date, "Shutdown", "Shutdown")
            Process_in_Day.ShiftDay = strShiftDay
            ' The day is marked "H". The Belnolia block at the end of ck_WorkShoutdown75 only runs
            ' when TypeOT is "N", so it skips any day that got a shutdown row.
            Process_in_Day.TypeOT = "H"
            Process_in_Day.Ck_Day_Dec = 0

            ' "F" is a flat amount taken as is from RateShoutDown. A blank rate gives 0 through
            ' Val.
            If ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("TypeShoutDown") = "F" Then
                Process_in_Day.OTH6B = Val(ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("RateShoutDown") & "")
            End If

            If ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("TypeShoutDown") = "%" Then
                If drEmp("TypeProcessSalary") = "M" Then
                    ' BaseOTperHour_Minute() is scaled down to one day's figure for monthly pay by
                    ' dividing by Dayper_Month.
                    Process_in_Day.OTH6B = BaseOTperHour_Minute() / Companysetup.Dayper_Month
                Else
                    Process_in_Day.OTH6B = BaseOTperHour_Minute()
                End If
                ' The second shift of a day matches leave rows with Shift_Order 0; any other shift
                ' matches Shift_Order 1.
                LeaveOrder2 = "  and  Shift_Order = 1   "
                If Process_in_Day.OrderShift_in_day = "2" Then
                    LeaveOrder2 = " and  Shift_Order = 0  "
                End If
                ' DataTable.Select filter for hourly leave (Leave_type 2) whose start falls inside
                ' the work day, from midnight up to, but not including, the next midnight.
                sqlStr = " ID_Leave=1 " & LeaveOrder2 & " and Leave_type=2  and  (Leave_DateS >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay) & "') AND (Leave_DateS < '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.AddDays(1)) & "')"
                draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)
                If draLeave.Length > 0 Then
                    ' Writes the colon form back into the shared LeaveOtherTime row, so later
                    ' readers see "2:30" instead of "2.30". Running it again changes nothing.
                    draLeave(0)("Leave_TimeTotal") = draLeave(0)("Leave_TimeTotal").Replace(".", ":")
                    Dim timeParts() As String = Split(draLeave(0)("Leave_TimeTotal"), ":")
                    ' Hours times 60 plus minutes, so "2.30" becomes 150 and "3" becomes 180. Val
                    ' reads only the leading digits of each part.
                    Dim Cal_MinutesI As Integer = (Val(timeParts(0)) * 60) + If(timeParts.Length > 1, Val(timeParts(1)), 0)

                    Process_in_Day.M_Note += "-มีการยื่นใบลาพักร้อน-"
                    Process_in_Day.M_Note2 += "- vacation leave request has been submitted.-"
                    Process_in_Day.LeaveI(1) = Cal_MinutesI
                    Process_in_Day.TLeaveI = Process_in_Day.LeaveI(1)
                    If Process_in_Day.TLeaveI > 0 Then
                        ' Formats as days-hh:mm, with HP_PersonID minutes counted as one day. With
                        ' 480, 150 minutes gives "0-02:30" and 600 gives "1-02:00".
                        Process_in_Day.TLeaveS(2) = (Process_in_Day.TLeaveI \ Companysetup.HP_PersonID).ToString & "-" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60, "00")
                    Else
                        Process_in_Day.TLeaveS(2) = ""
                    End If
                    ' A monthly employee with hourly leave that day gets no shutdown deduction.
                    ' The daily rate computed above is dropped.
                    If drEmp("TypeProcessSalary") = "M" Then
                        Process_in_Day.OTH6B = 0
                    End If
                Else
                    If drEmp("TypeProcessSalary") = "M" Then
                        ' Withholds the part not covered by the rate, then makes it negative. A
                        ' daily figure of 500 at rate 75 gives 500 × 25 / 100 = 125, stored as
                        ' -125. Format with CkDigi rounds before the value is turned back into a
                        ' number.
                        Process_in_Day.OTH6B = Format(Process_in_Day.OTH6B * ((100 - Val(ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("RateShoutDown") & "")) / 100), CkDigi)
                        Process_in_Day.OTH6B = -1 * Process_in_Day.OTH6B
                    Else
                        ' Pays the rate's share directly. A base of 400 at rate 75 gives 300.
                        Process_in_Day.OTH6B = Format(Process_in_Day.OTH6B * (Val(ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("RateShoutDown") & "") / 100), CkDigi)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same shutdown check but stores the amount in Pay_Shutdown. Adds extra handling for
    ''' the Brirerix and Belnolia process types. The Belnolia block runs whether or not a shutdown
    ''' row was found.
    ''' </summary>
    Sub ck_WorkShoutdown75()
        Dim strShiftDay As String
        ' With no valid person there is nothing to look up, and the shutdown table is left
        ' untouched.
        If Process_in_Day.PersonID <= 0 Then Exit Sub
        Try
            ds_Table.Tables("TAP_Work_Shutdown").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try


        sqlStr = " SELECT  TAP_Work_Shutdown.* " _
        & " FROM TAP_Work_Shutdown  WHERE   TAP_Work_Shutdown.PersonID = " & Process_in_Day.PersonID & "  AND  TAP_Work_Shutdown.Date_  ='" & M_Num.ConvertDate(Process_in_Day.WorkDay.Date) & "'   "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Work_Shutdown", False)

        If ds_Table.Tables("TAP_Work_Shutdown").Rows.Count > 0 Then
            strShiftDay = Process_in_Day.ShiftDay
            Call Nostart_Out(Process_in_Day.WorkDay.Date, "Shutdown", "Shutdown")
            Process_in_Day.ShiftDay = strShiftDay
            Process_in_Day.TypeOT = "H"
            Process_in_Day.Ck_Day_Dec = 0
            ' This database case only raises the tmp_1 flag; the amount is still worked out below.
            If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 78 Then Process_in_Day.tmp_1 = 1
            If ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("TypeShoutDown") = "F" Then
                Process_in_Day.Pay_Shutdown = Val(ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("RateShoutDown") & "")
            End If

            If ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("TypeShoutDown") = "%" Then
                If drEmp("TypeProcessSalary") = "M" Then
                    ' Unlike ck_WorkShoutdown, the monthly percentage deduction is applied at
                    ' once, before any leave check. A daily figure of 600 at rate 80 gives -120.
                    Process_in_Day.Pay_Shutdown = BaseOTperHour_Minute() / Companysetup.Dayper_Month
                    Process_in_Day.Pay_Shutdown = Format(Process_in_Day.Pay_Shutdown * ((100 - Val(ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("RateShoutDown") & "")) / 100), CkDigi)
                    Process_in_Day.Pay_Shutdown = -1 * Process_in_Day.Pay_Shutdown
                Else
                    Process_in_Day.Pay_Shutdown = BaseOTperHour_Minute()
                    Process_in_Day.Pay_Shutdown = Format(Process_in_Day.Pay_Shutdown * (Val(ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("RateShoutDown") & "") / 100), CkDigi)
                End If

            End If
            ' Records the flag and the raw rate in tmp_1 and tmp_3, then looks for vacation leave
            ' on the shutdown day.
            If M_Declared.LoginTime.TypeProcess = TigerTypeCase.Brirerix Then
                Process_in_Day.tmp_1 = 1
                Process_in_Day.tmp_3 = Val(ds_Table.Tables("TAP_Work_Shutdown").Rows(0)("RateShoutDown") & "")
                LeaveOrder2 = " and   Shift_Order =1 and id_leave=1 "
                ' Matches any leave row with id_leave 1 and Shift_Order 1 whose date range covers
                ' the work day, whatever its Leave_type.
                sqlStr = "  PersonID=" & TmpPersonID & " " & LeaveOrder2 & "    and  (Leave_DateS <= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "') AND (Leave_DateE >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "')"
                draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)
                If draLeave.Length > 0 Then
                    Process_in_Day.M_Note += "-มีการยื่นใบลาพักร้อน-"
                    Process_in_Day.M_Note2 += "- vacation leave request has been submitted.-"
                    ' Type 1 counts as a full day and types 3 and 4 as half a day. For any other
                    ' type LeaveI(1) keeps whatever value it already held.
                    If draLeave(0)("Leave_type") = 1 Then
                        Process_in_Day.LeaveI(1) = Companysetup.HP_PersonID
                    End If

                    If draLeave(0)("Leave_type") = 3 Or draLeave(0)("Leave_type") = 4 Then
                        Process_in_Day.LeaveI(1) = (Companysetup.HP_PersonID / 2)
                    End If
                    Process_in_Day.TLeaveI = Process_in_Day.LeaveI(1)
                    Process_in_Day.TLeaveS(2) = (Process_in_Day.TLeaveI \ Companysetup.HP_PersonID).ToString & "-" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60, "00")

                    If drEmp("TypeProcessSalary") = "M" Then

                        Process_in_Day.Pay_Shutdown = 0
                    Else
                        ' With leave on the day, a non-monthly employee gets the full
                        ' BaseOTperHour_Minute() amount, replacing the percentage result above.
                        Process_in_Day.Pay_Shutdown = BaseOTperHour_Minute()
                    End If
                    ' Leave expressed in days with two decimals. 240 of 480 minutes formats as
                    ' ".50", and Val reads that as 0.5.
                    Process_in_Day.tmp_2 = Val((Format(Process_in_Day.LeaveI(1) / Companysetup.HP_PersonID, "#.00") & ""))
                Else
                    LeaveOrder2 = "  and   Shift_Order = 1   "

                    ' If no ranged leave matched, looks for hourly leave starting that day. Unlike
                    ' the first routine, this filter has no ID_Leave condition.
                    sqlStr = " PersonID=" & TmpPersonID & LeaveOrder2 & " and Leave_type=2 and  (Leave_DateS >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay) & "') AND (Leave_DateS < '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.AddDays(1)) & "')"
                    draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)

                    If draLeave.Length > 0 Then

                        Process_in_Day.M_Note += "-มีการยื่นใบลาพักร้อน-"
                        Process_in_Day.M_Note2 += "- vacation leave request has been submitted.-"
                        Dim timeParts() As String
                        Dim Cal_MinutesI As Integer
                        Try

                            ' Splits a copy of the value, so the shared row keeps its original
                            ' separator. Any failure while parsing leaves 0 minutes.
                            timeParts = Split((draLeave(0)("Leave_TimeTotal") & "").Replace(".", ":"), ":")
                            Cal_MinutesI = Val(timeParts(0)) * 60 + If(timeParts.Length > 1, Val(timeParts(1)), 0)

                        Catch ex As Exception
                            Cal_MinutesI = 0
                        End Try
                        Process_in_Day.LeaveI(1) = Cal_MinutesI
                        Process_in_Day.TLeaveI = Process_in_Day.LeaveI(1)
                        Process_in_Day.TLeaveS(2) = (Process_in_Day.TLeaveI \ Companysetup.HP_PersonID).ToString & "-" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60, "00")

                        If drEmp("TypeProcessSalary") = "M" Then

                            Process_in_Day.Pay_Shutdown = 0
                        Else
                            Process_in_Day.Pay_Shutdown = BaseOTperHour_Minute()
                        End If
                        Process_in_Day.tmp_2 = Val((Format(Process_in_Day.LeaveI(1) / Companysetup.HP_PersonID, "#.00") & ""))
                    End If
                End If
            Else

            End If
        End If

        ' Belnolia only handles full-day annual leave on normal days, so it fills in leave for
        ' days the shutdown check did not mark "H".
        If M_Declared.LoginTime.TypeProcess = TigerTypeCase.Belnolia Then
            If Process_in_Day.TypeOT = "N" Then
                LeaveOrder2 = " and  Leave_type=1  and   Shift_Order =1 and id_leave=1 "
                sqlStr = "  PersonID=" & TmpPersonID & " " & LeaveOrder2 & "    and  (Leave_DateS <= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "') AND (Leave_DateE >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "')"
                draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)

                If draLeave.Length > 0 Then
                    Process_in_Day.M_Note += "-มีการยื่นใบลาพักร้อน-"
                    Process_in_Day.M_Note2 += "- vacation leave request has been submitted.-"
                    Process_in_Day.LeaveI(1) = Companysetup.HP_PersonID

                    Process_in_Day.TLeaveI = Process_in_Day.LeaveI(1)
                    Process_in_Day.TLeaveS(2) = (Process_in_Day.TLeaveI \ Companysetup.HP_PersonID).ToString & "-" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60, "00")
                    ' Only monthly pay is zeroed here; a non-monthly Pay_Shutdown keeps its
                    ' earlier value.
                    If drEmp("TypeProcessSalary") = "M" Then
                        Process_in_Day.Pay_Shutdown = 0
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Turns minutes of one leave slot into a negative Pay_Shutdown deduction. The slot and the
    ''' percentage come from the comma-separated SF_travel setting: field 1 names the LeaveI slot
    ''' and field 2 the percentage paid. Any error, such as a setting with too few fields, is
    ''' swallowed.
    ''' </summary>
    Sub ck_Obnefen()
        Try
            Dim dataCk() As String = Split(drCompanySetup("SF_travel") & "", ",")
            ' Only slots 2 to 20 are accepted; slot 1 and anything outside that range leave
            ' Pay_Shutdown untouched.
            If Val(dataCk(1) & "") > 1 And Val(dataCk(1) & "") <= 20 Then
                If Process_in_Day.LeaveI(Val(dataCk(1) & "")) > 0 Then
                    If drEmp("TypeProcessSalary") = "M" Then
                        Process_in_Day.Pay_Shutdown = BaseOTperHour_Minute() / Companysetup.Dayper_Month
                    Else
                        Process_in_Day.Pay_Shutdown = BaseOTperHour_Minute()
                    End If

                    ' Prorates the daily figure by the leave minutes. A daily figure of 600 with
                    ' HP_PersonID 480 and 240 leave minutes gives 300. At a percentage of 50 this
                    ' becomes 150, stored as -150.
                    Process_in_Day.Pay_Shutdown = Process_in_Day.Pay_Shutdown / Companysetup.HP_PersonID * Process_in_Day.LeaveI(Val(dataCk(1) & ""))
                    Process_in_Day.Pay_Shutdown = Format(Process_in_Day.Pay_Shutdown * ((100 - Val(dataCk(2) & "")) / 100), CkDigi)
                    Process_in_Day.Pay_Shutdown = -1 * Process_in_Day.Pay_Shutdown
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Agility"

    ''' <summary>
    ''' Takes late minutes out of overtime, starting from OTH5 and moving toward OTH1. On normal
    ''' days the minutes are removed for good; on other days they are moved into the lowest bucket
    ''' that still holds overtime.
    ''' </summary>
    Sub Dec_OT_Agility()
        Dim Late_Total As Integer
        Dim dec_OT As Double = 0
        Dim ck_DecDone As Boolean = False
        ' With no overtime in OTH1 to OTH5 there is nothing to take from.
        If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 <= 0 Then Exit Sub

        If Process_in_Day.TypeOT = "N" Then
            Late_Total = Process_in_Day.Late_Total
            If Late_Total <= 0 Then Exit Sub

            ' Each bucket absorbs what it can, and the routine exits once the late minutes are
            ' used up. Example: late 40, OTH5 30 and OTH4 60 leave OTH5 at 0 and OTH4 at 50. Late
            ' minutes beyond all overtime are simply dropped.
            If Process_in_Day.OTH5 > 0 Then
                If Process_in_Day.OTH5 >= Late_Total Then
                    Process_in_Day.OTH5 = Process_in_Day.OTH5 - Late_Total
                    Exit Sub
                Else
                    Late_Total = Late_Total - Process_in_Day.OTH5
                    Process_in_Day.OTH5 = 0
                End If
            End If
            If Process_in_Day.OTH4 > 0 Then
                If Process_in_Day.OTH4 >= Late_Total Then
                    Process_in_Day.OTH4 = Process_in_Day.OTH4 - Late_Total
                    Exit Sub
                Else
                    Late_Total = Late_Total - Process_in_Day.OTH4
                    Process_in_Day.OTH4 = 0
                End If
            End If
            If Process_in_Day.OTH3 > 0 Then
                If Process_in_Day.OTH3 >= Late_Total Then
                    Process_in_Day.OTH3 = Process_in_Day.OTH3 - Late_Total
                    Exit Sub
                Else
                    Late_Total = Late_Total - Process_in_Day.OTH3
                    Process_in_Day.OTH3 = 0
                End If
            End If
            If Process_in_Day.OTH2 > 0 Then
                If Process_in_Day.OTH2 >= Late_Total Then
                    Process_in_Day.OTH2 = Process_in_Day.OTH2 - Late_Total
                    Exit Sub
                Else
                    Late_Total = Late_Total - Process_in_Day.OTH2
                    Process_in_Day.OTH2 = 0
                End If
            End If
            If Process_in_Day.OTH1 > 0 Then
                If Process_in_Day.OTH1 >= Late_Total Then
                    Process_in_Day.OTH1 = Process_in_Day.OTH1 - Late_Total
                    Exit Sub
                Else
                    Late_Total = Late_Total - Process_in_Day.OTH1
                    Process_in_Day.OTH1 = 0
                End If
            End If
        Else
            ' On non-normal days lateness is recomputed from the clock-in time against the first
            ' shift's start. It stays 0 when there is no clock-in or neither time condition holds.
            If Process_in_Day.Time_in <> Nothing Then
                If Process_in_Day.Time_in > Shift_in_Day1.TimeIn Or Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
                    Late_Total = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Process_in_Day.Time_in)
                End If
            End If
            ' A clock-in before shift start gives a negative DateDiff and ends the routine here.
            If Late_Total <= 0 Then Exit Sub

            ' Taken minutes are added up in dec_OT, and ck_DecDone stops further buckets from
            ' being touched once the late minutes are covered.
            If Process_in_Day.OTH5 > 0 Then
                If Process_in_Day.OTH5 >= Late_Total Then
                    Process_in_Day.OTH5 = Process_in_Day.OTH5 - Late_Total
                    dec_OT += Late_Total
                    ck_DecDone = True
                Else
                    Late_Total = Late_Total - Process_in_Day.OTH5
                    dec_OT += Process_in_Day.OTH5
                    Process_in_Day.OTH5 = 0
                End If
            End If
            If Not ck_DecDone AndAlso Process_in_Day.OTH4 > 0 Then
                If Process_in_Day.OTH4 >= Late_Total Then
                    Process_in_Day.OTH4 = Process_in_Day.OTH4 - Late_Total
                    dec_OT += Late_Total
                    ck_DecDone = True
                Else
                    Late_Total = Late_Total - Process_in_Day.OTH4
                    dec_OT += Process_in_Day.OTH4
                    Process_in_Day.OTH4 = 0
                End If
            End If
            If Not ck_DecDone AndAlso Process_in_Day.OTH3 > 0 Then
                If Process_in_Day.OTH3 >= Late_Total Then
                    Process_in_Day.OTH3 = Process_in_Day.OTH3 - Late_Total
                    dec_OT += Late_Total
                    ck_DecDone = True
                Else
                    Late_Total = Late_Total - Process_in_Day.OTH3
                    dec_OT += Process_in_Day.OTH3
                    Process_in_Day.OTH3 = 0
                End If
            End If

            ' OTH2 is the last bucket reduced and OTH1 is never reduced, so this step does not
            ' need to set ck_DecDone.
            If Not ck_DecDone AndAlso Process_in_Day.OTH2 > 0 Then
                If Process_in_Day.OTH2 >= Late_Total Then
                    Process_in_Day.OTH2 = Process_in_Day.OTH2 - Late_Total
                    dec_OT += Late_Total
                Else
                    Late_Total = Late_Total - Process_in_Day.OTH2
                    dec_OT += Process_in_Day.OTH2
                    Process_in_Day.OTH2 = 0
                End If
            End If
            ' Adds the taken minutes to the lowest-numbered bucket still above zero. With late 20,
            ' OTH3 50 and OTH1 100, OTH3 ends at 30 and OTH1 at 120. If every bucket is now 0,
            ' dec_OT is not added anywhere.
            If Process_in_Day.OTH1 > 0 Then
                Process_in_Day.OTH1 += dec_OT
            ElseIf Process_in_Day.OTH2 > 0 Then
                Process_in_Day.OTH2 += dec_OT
            ElseIf Process_in_Day.OTH3 > 0 Then
                Process_in_Day.OTH3 += dec_OT
            ElseIf Process_in_Day.OTH4 > 0 Then
                Process_in_Day.OTH4 += dec_OT
            ElseIf Process_in_Day.OTH5 > 0 Then
                Process_in_Day.OTH5 += dec_OT
            End If

        End If
    End Sub

#End Region

End Class
