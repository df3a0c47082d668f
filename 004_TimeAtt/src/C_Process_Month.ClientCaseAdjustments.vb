' Runs one customer-specific adjustment on the period totals in _PeriodID for the current person,
' chosen by M_Declared.LoginTime.TypeProcess. Most cases first reset the fields they own, then
' recompute them only when _PeriodID.StatusType is "N". They do this either with their own
' aggregate queries on TAM_TimeDay for TmpPersonID or by calling a helper. The date range is DateM
' for employees whose TypeProcessSalary is "M" and DateD otherwise. After the Select, a shared
' step can fold a daily part-timer's days into hours. Option Compare Text makes every string test
' here, such as "M", "N" or "PT", case-insensitive.
Option Compare Text
Partial Public Class C_Process_Month

    ''' <summary>
    ''' Reads the per-person state set up before it runs (drEmp, TmpPersonID, DateM, DateD,
    ''' _PeriodID, drCompanySetup) and returns nothing. Every result is written into _PeriodID
    ''' fields, either directly or through the helpers it calls. It reuses the shared ds_Table and
    ''' sqlStr, so work tables such as "SumL" are overwritten on each call.
    ''' </summary>
    Sub cal_CaseModify()
        Select Case M_Declared.LoginTime.TypeProcess
            ' Special2 and Special3 are zeroed before the status test, so a non-"N" status leaves
            ' them at 0. The Exit Sub then leaves the whole method, so for this case the
            ' CK_Count_Hour step at the end is also skipped.
            Case 270
                _PeriodID.Special2 = 0
                _PeriodID.Special3 = 0
                If _PeriodID.StatusType <> "N" Then
                    Exit Sub
                End If
                Dim DayOT As Integer
                ' DayOT is the number of allowance days a full period is worth: 13 by default, 26
                ' when the range spans 20 or more days. DateDiff counts day boundaries, so 1st to
                ' 15th gives 14 (DayOT 13) and 1st to 31st gives 30 (DayOT 26).
                DayOT = 13 'จำนวนวัน OT 
                Dim SDate, EDate As Date
                ' Monthly-salaried staff use DateM(1) to DateM(2); any other TypeProcessSalary
                ' value uses DateD(1) to DateD(2).
                If drEmp("TypeProcessSalary") = "M" Then
                    SDate = DateM(1)
                    EDate = DateM(2)
                Else
                    SDate = DateD(1)
                    EDate = DateD(2)
                End If
                If DateDiff(DateInterval.Day, SDate.Date, EDate.Date) >= 20 Then DayOT = 26
                Dim CountOT, CountOT_H, CountOT_M As Integer
                'OT วันธรรมดา
                CountOT = 0
                'OT หยุด ไม่แปลง
                CountOT_H = 0
                CountOT_M = 0
                ' Empties the shared "SumL" table before it is refilled. The empty Catch swallows
                ' the error raised when no table of that name is in ds_Table yet.
                Try
                    ds_Table.Tables("SumL").Clear()
                Catch ex As Exception
                End Try
                ' Count(*) always returns one row, so Rows(0) exists even with no matching days.
                ' The sums come back as NULL in that case, and the & "" plus Val turn them into 0.
                sqlStr = "  SELECT   Count(*) as C,  sum(Special2) as s2, sum(Special3) as s3  FROM TAM_TimeDay Where TAM_TimeDay.TypeOT='N' and TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(SDate) & "' AND '" & ConvertDate(EDate) & "'  "
                da_Table.GetDataset(ds_Table, sqlStr, "SumL")
                CountOT = Val(ds_Table.Tables("SumL").Rows(0).Item("C") & "")
                _PeriodID.Special2 = Val(ds_Table.Tables("SumL").Rows(0).Item("s2") & "")
                _PeriodID.Special3 = Val(ds_Table.Tables("SumL").Rows(0).Item("s3") & "")
                Try
                    ds_Table.Tables("SumL").Clear()
                Catch ex As Exception
                End Try
                ' Counts the days typed 'HD' in the same range. These days are added at the
                ' employee rate below and are not taken from the daily sums.
                sqlStr = "  SELECT   Count(*) as C  FROM TAM_TimeDay Where TAM_TimeDay.TypeOT='HD' and TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(SDate) & "' AND '" & ConvertDate(EDate) & "'  "
                da_Table.GetDataset(ds_Table, sqlStr, "SumL")
                CountOT_H = Val(ds_Table.Tables("SumL").Rows(0).Item("C") & "")
                ' CountOT_M is the shortfall needed to reach DayOT. Example: DayOT 26, 18 'N' days
                ' and 3 'HD' days give 26 - 21 = 5 days to be paid at the flat rate.
                If CountOT + CountOT_H < DayOT Then
                    CountOT_M = DayOT - (CountOT + CountOT_H)
                End If
                If CountOT_M < 0 Then CountOT_M = 0
                ' For a person who has resigned or whose StartDate falls inside the range, the
                ' shortfall and the daily sums are discarded. CountOT_M becomes the number of 'N'
                ' days whose Special2 is above 0. Example: rate 50, 2 'HD' days and 10 such days
                ' give Special2 = 0 + 50 × 12 = 600.
                If CK_Resign() Or (drEmp("StartDate") >= SDate And drEmp("StartDate") <= EDate) Then
                    CountOT_M = 0
                    _PeriodID.Special2 = 0
                    _PeriodID.Special3 = 0
                    Try
                        ds_Table.Tables("SumL").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = "  SELECT   Count(*) as C   FROM TAM_TimeDay Where   TAM_TimeDay.Special2>0 and TAM_TimeDay.TypeOT='N' and TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(SDate) & "' AND '" & ConvertDate(EDate) & "'  "
                    da_Table.GetDataset(ds_Table, sqlStr, "SumL")
                    CountOT_M = Val(ds_Table.Tables("SumL").Rows(0).Item("C") & "")
                End If
                ' Adds the employee's per-day rates (drEmp Special1 for Special2, drEmp Special2
                ' for Special3) for the 'HD' days plus the filler or counted days. Example: daily
                ' sum 700, rate 50, 3 'HD' days and 5 filler days give 700 + 400 = 1100.
                _PeriodID.Special2 += Val(drEmp("Special1") & "") * (CountOT_H + CountOT_M)
                _PeriodID.Special3 += Val(drEmp("Special2") & "") * (CountOT_H + CountOT_M)

                ' Caps each total at rate times DayOT, so the daily sums plus the added days
                ' cannot exceed it. Example: rate 50 and DayOT 26 cap at 1300. Cut_SBVelvevex is
                ' applied only after the cap.
                If _PeriodID.Special2 > Val(drEmp("Special1") & "") * DayOT Then _PeriodID.Special2 = Val(drEmp("Special1") & "") * DayOT
                If _PeriodID.Special3 > Val(drEmp("Special2") & "") * DayOT Then _PeriodID.Special3 = Val(drEmp("Special2") & "") * DayOT
                _PeriodID.Special2 = Cut_SBVelvevex(_PeriodID.Special2)
                _PeriodID.Special3 = Cut_SBVelvevex(_PeriodID.Special3)

            ' Only monthly-salaried employees are touched. Daily staff keep whatever Special1,
            ' Special3 and Special4 already hold.
            Case EmName_VB.P268_RENVIVEX_Endless
                If drEmp("TypeProcessSalary") = "M" Then
                    _PeriodID.Special1 = 0
                    _PeriodID.Special3 = 0
                    _PeriodID.Special4 = 0
                    ' With a non-"N" status the three fields stay at 0.
                    If _PeriodID.StatusType = "N" Then
                        Dim SDate, EDate As Date
                        SDate = DateM(1)
                        EDate = DateM(2)
                        Dim TmpSp3Food, TmpSp4Food, TmpSp1 As Double
                        TmpSp3Food = 0
                        TmpSp4Food = 0
                        TmpSp1 = 0
                        Try
                            ds_Table.Tables("SumL").Clear()
                        Catch ex As Exception
                        End Try
                        sqlStr = "  SELECT  sum(Special1) as s1,  sum(Special3) as s3, sum(Special4) as s4  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(SDate) & "' AND '" & ConvertDate(EDate) & "'  "
                        da_Table.GetDataset(ds_Table, sqlStr, "SumL")
                        TmpSp1 = Val(ds_Table.Tables("SumL").Rows(0).Item("s1") & "")
                        TmpSp3Food = Val(ds_Table.Tables("SumL").Rows(0).Item("s3") & "")
                        TmpSp4Food = Val(ds_Table.Tables("SumL").Rows(0).Item("s4") & "")
                        ' Each field is the employee's base amount plus the period's daily sum,
                        ' clamped to the range 0 to base. Only a negative daily sum can lower the
                        ' result. Example: base 1000 with sum -300 gives 700, with sum +200 is
                        ' capped to 1000, and with sum -1500 is floored to 0.
                        _PeriodID.Special1 = Val(drEmp("Shift_SP2") & "") + TmpSp1
                        _PeriodID.Special3 = Val(drEmp("Special2") & "") + TmpSp3Food
                        _PeriodID.Special4 = Val(drEmp("Special3") & "") + TmpSp4Food
                        If _PeriodID.Special1 < 0 Then _PeriodID.Special1 = 0
                        If _PeriodID.Special3 < 0 Then _PeriodID.Special3 = 0
                        If _PeriodID.Special4 < 0 Then _PeriodID.Special4 = 0
                        If _PeriodID.Special1 > Val(drEmp("Shift_SP2") & "") Then _PeriodID.Special1 = Val(drEmp("Shift_SP2") & "")
                        If _PeriodID.Special3 > Val(drEmp("Special2") & "") Then _PeriodID.Special3 = Val(drEmp("Special2") & "")
                        If _PeriodID.Special4 > Val(drEmp("Special3") & "") Then _PeriodID.Special4 = Val(drEmp("Special3") & "")
                    End If
                End If

            ' TSPeriod goes through Val, so an empty or non-numeric value counts as 0 and takes
            ' the first branch. Periods up to 5 lose every shift, food, special and OT amount.
            ' Later periods keep those amounts and instead lose their work, absence, leave, late
            ' and early counts.
            Case 52
                If Val(_PeriodID.TSPeriod & "") <= 5 Then
                    _PeriodID.ShiftN = 0
                    _PeriodID.FoodN = 0
                    _PeriodID.ShifOT = 0
                    _PeriodID.FoodOT = 0
                    _PeriodID.ShifOVOT = 0
                    _PeriodID.FoodOVOT = 0
                    _PeriodID.Special1 = 0
                    _PeriodID.Special2 = 0
                    _PeriodID.Special3 = 0
                    _PeriodID.Special4 = 0
                    _PeriodID.OT1H_B = 0 : _PeriodID.OT1H_H = 0 : _PeriodID.OT1H_M = 0
                    _PeriodID.OT2H_B = 0 : _PeriodID.OT2H_H = 0 : _PeriodID.OT2H_M = 0
                    _PeriodID.OT3H_B = 0 : _PeriodID.OT3H_H = 0 : _PeriodID.OT3H_M = 0
                    _PeriodID.OT4H_B = 0 : _PeriodID.OT4H_H = 0 : _PeriodID.OT4H_M = 0
                    _PeriodID.OT5H_B = 0 : _PeriodID.OT5H_H = 0 : _PeriodID.OT5H_M = 0
                    _PeriodID.OT6H_B = 0 : _PeriodID.OT6H_H = 0 : _PeriodID.OT6H_M = 0
                    _PeriodID.OT1N_B = 0 : _PeriodID.OT1N_H = 0 : _PeriodID.OT1N_M = 0
                    _PeriodID.OT2N_B = 0 : _PeriodID.OT2N_H = 0 : _PeriodID.OT2N_M = 0
                    _PeriodID.OT3N_B = 0 : _PeriodID.OT3N_H = 0 : _PeriodID.OT3N_M = 0
                    _PeriodID.OT4N_B = 0 : _PeriodID.OT4N_H = 0 : _PeriodID.OT4N_M = 0
                    _PeriodID.OT5N_B = 0 : _PeriodID.OT5N_H = 0 : _PeriodID.OT5N_M = 0
                    _PeriodID.OT6N_B = 0 : _PeriodID.OT6N_H = 0 : _PeriodID.OT6N_M = 0
                    _PeriodID.OT1WH_B = 0 : _PeriodID.OT1WH_H = 0 : _PeriodID.OT1WH_M = 0
                    _PeriodID.OT2WH_B = 0 : _PeriodID.OT2WH_H = 0 : _PeriodID.OT2WH_M = 0
                    _PeriodID.OT3WH_B = 0 : _PeriodID.OT3WH_H = 0 : _PeriodID.OT3WH_M = 0
                    _PeriodID.OT4WH_B = 0 : _PeriodID.OT4WH_H = 0 : _PeriodID.OT4WH_M = 0
                    _PeriodID.OT5WH_B = 0 : _PeriodID.OT5WH_H = 0 : _PeriodID.OT5WH_M = 0
                    _PeriodID.OT6WH_B = 0 : _PeriodID.OT6WH_H = 0 : _PeriodID.OT6WH_M = 0
                Else
                    _PeriodID.WorkDec = 0
                    _PeriodID.WorkD = 0
                    _PeriodID.WorkH = 0
                    _PeriodID.WorkM = 0
                    ' Only part-timers ("PT") keep WorkB. Their WorkH and WorkM are rebuilt from
                    ' the minutes in C_DayInc_D on days with OTHB above 0, within SDateOT to
                    ' EDateOT.
                    If drEmp("EmpTypeCode") & "" = "PT" Then
                        ' When WorkB is 0 or less, WorkH and WorkM stay at the 0 set just above.
                        If _PeriodID.WorkB > 0 Then
                            Try
                                ds_Table.Tables("WDay").Clear()
                            Catch ex As Exception
                            End Try
                            sqlStr = "  SELECT   sum(C_DayInc_D) as Inc    FROM TAM_TimeDay" & _
                                " Where   OTHB>0 and  TAM_TimeDay.PersonID=" & TmpPersonID & " and  TAM_TimeDay.WorkDay Between '" & ConvertDate(_PeriodID.SDateOT) & "' AND '" & ConvertDate(_PeriodID.EDateOT) & "' "
                            da_Table.GetDataset(ds_Table, sqlStr, "WDay")
                            ' The summed minutes are split with integer division and Mod. Example:
                            ' 135 minutes give WorkH 2 and WorkM 15.
                            _PeriodID.WorkH = Val(ds_Table.Tables("WDay").Rows(0).Item("Inc") & "") \ 60
                            _PeriodID.WorkM = Val(ds_Table.Tables("WDay").Rows(0).Item("Inc") & "") Mod 60
                        End If
                    Else
                        ' Non-part-timers lose WorkB as well, so only the "PT" path can keep a
                        ' nonzero WorkB.
                        _PeriodID.WorkB = 0
                    End If

                    _PeriodID.AbsentD = 0
                    _PeriodID.AbsentH = 0
                    _PeriodID.AbsentM = 0
                    _PeriodID.WorkHoliday = 0
                    _PeriodID.HolidayPay = 0
                    _PeriodID.HoridayNoPay = 0
                    _PeriodID.LeaveDD = 0 : _PeriodID.LeaveDH = 0 : _PeriodID.LeaveDM = 0
                    _PeriodID.LeaveID = 0 : _PeriodID.LeaveIH = 0 : _PeriodID.LeaveIM = 0
                    _PeriodID.LateB = 0 : _PeriodID.LateH = 0 : _PeriodID.LateM = 0
                    _PeriodID.EarlyB = 0 : _PeriodID.EarlyH = 0 : _PeriodID.EarlyM = 0
                End If
            ' Same split on TSPeriod as case 52, except that WorkB is always zeroed in the
            ' later-period branch and no hours are rebuilt.
            Case 289
                If Val(_PeriodID.TSPeriod & "") <= 5 Then
                    _PeriodID.ShiftN = 0
                    _PeriodID.FoodN = 0
                    _PeriodID.ShifOT = 0
                    _PeriodID.FoodOT = 0
                    _PeriodID.ShifOVOT = 0
                    _PeriodID.FoodOVOT = 0
                    _PeriodID.Special1 = 0
                    _PeriodID.Special2 = 0
                    _PeriodID.Special3 = 0
                    _PeriodID.Special4 = 0
                    _PeriodID.OT1H_B = 0 : _PeriodID.OT1H_H = 0 : _PeriodID.OT1H_M = 0
                    _PeriodID.OT2H_B = 0 : _PeriodID.OT2H_H = 0 : _PeriodID.OT2H_M = 0
                    _PeriodID.OT3H_B = 0 : _PeriodID.OT3H_H = 0 : _PeriodID.OT3H_M = 0
                    _PeriodID.OT4H_B = 0 : _PeriodID.OT4H_H = 0 : _PeriodID.OT4H_M = 0
                    _PeriodID.OT5H_B = 0 : _PeriodID.OT5H_H = 0 : _PeriodID.OT5H_M = 0
                    _PeriodID.OT6H_B = 0 : _PeriodID.OT6H_H = 0 : _PeriodID.OT6H_M = 0
                    _PeriodID.OT1N_B = 0 : _PeriodID.OT1N_H = 0 : _PeriodID.OT1N_M = 0
                    _PeriodID.OT2N_B = 0 : _PeriodID.OT2N_H = 0 : _PeriodID.OT2N_M = 0
                    _PeriodID.OT3N_B = 0 : _PeriodID.OT3N_H = 0 : _PeriodID.OT3N_M = 0
                    _PeriodID.OT4N_B = 0 : _PeriodID.OT4N_H = 0 : _PeriodID.OT4N_M = 0
                    _PeriodID.OT5N_B = 0 : _PeriodID.OT5N_H = 0 : _PeriodID.OT5N_M = 0
                    _PeriodID.OT6N_B = 0 : _PeriodID.OT6N_H = 0 : _PeriodID.OT6N_M = 0
                    _PeriodID.OT1WH_B = 0 : _PeriodID.OT1WH_H = 0 : _PeriodID.OT1WH_M = 0
                    _PeriodID.OT2WH_B = 0 : _PeriodID.OT2WH_H = 0 : _PeriodID.OT2WH_M = 0
                    _PeriodID.OT3WH_B = 0 : _PeriodID.OT3WH_H = 0 : _PeriodID.OT3WH_M = 0
                    _PeriodID.OT4WH_B = 0 : _PeriodID.OT4WH_H = 0 : _PeriodID.OT4WH_M = 0
                    _PeriodID.OT5WH_B = 0 : _PeriodID.OT5WH_H = 0 : _PeriodID.OT5WH_M = 0
                    _PeriodID.OT6WH_B = 0 : _PeriodID.OT6WH_H = 0 : _PeriodID.OT6WH_M = 0
                Else
                    _PeriodID.WorkDec = 0
                    _PeriodID.WorkD = 0
                    _PeriodID.WorkH = 0
                    _PeriodID.WorkM = 0
                    _PeriodID.WorkB = 0
                    _PeriodID.AbsentD = 0
                    _PeriodID.AbsentH = 0
                    _PeriodID.AbsentM = 0
                    _PeriodID.WorkHoliday = 0
                    _PeriodID.HolidayPay = 0
                    _PeriodID.HoridayNoPay = 0
                    _PeriodID.LeaveDD = 0 : _PeriodID.LeaveDH = 0 : _PeriodID.LeaveDM = 0
                    _PeriodID.LeaveID = 0 : _PeriodID.LeaveIH = 0 : _PeriodID.LeaveIM = 0
                    _PeriodID.LateB = 0 : _PeriodID.LateH = 0 : _PeriodID.LateM = 0
                    _PeriodID.EarlyB = 0 : _PeriodID.EarlyH = 0 : _PeriodID.EarlyM = 0
                End If
            ' Sums Day_Food and Day_Wages over the salary range. Each is subtracted from the
            ' employee's Shift_SP2 or Shift_SP1 allowance to leave the remaining shift and food
            ' amounts.
            Case 295
                Dim CK_Food, CK_Wages As Double
                CK_Food = 0
                CK_Wages = 0
                Try
                    ds_Table.Tables("tmpShift_Food").Clear()
                Catch ex As Exception
                End Try
                ' Both queries differ only in the range: DateM(1) to DateM(2) for "M", and
                ' DateD(1) to DateD(2) otherwise.
                If drEmp("TypeProcessSalary") = "M" Then
                    sqlStr = "  SELECT  sum(Day_Food) as DF, sum(Day_Wages) as DW    FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateM(1)) & "' AND '" & ConvertDate(DateM(2)) & "'    "
                Else
                    sqlStr = "  SELECT   sum(Day_Food) as DF, sum(Day_Wages) as DW    FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateD(1)) & "' AND '" & ConvertDate(DateD(2)) & "'   "
                End If
                da_Table.GetDataset(ds_Table, sqlStr, "tmpShift_Food")
                CK_Wages = Val(ds_Table.Tables("tmpShift_Food").Rows(0).Item("DW") & "")
                CK_Food = Val(ds_Table.Tables("tmpShift_Food").Rows(0).Item("DF") & "")
                ' ShiftN is only rewritten when Shift_SP1 is above 0; otherwise it keeps its
                ' earlier value. For status "N" it becomes Shift_SP1 minus the wage sum, floored
                ' at 0. Example: 500 - 120 = 380, while 500 - 600 gives 0.
                If Val(drEmp("Shift_SP1") & "") > 0 Then
                    If _PeriodID.StatusType = "N" Then
                        _PeriodID.ShiftN = CK_Wages
                        _PeriodID.ShiftN = Val(drEmp("Shift_SP1") & "") - _PeriodID.ShiftN
                        If _PeriodID.ShiftN < 0 Then _PeriodID.ShiftN = 0
                    Else
                        _PeriodID.ShiftN = 0
                    End If
                End If
                ' Same rule for FoodN against Shift_SP2 and the food sum. A non-"N" status zeroes
                ' it, but only when Shift_SP2 is above 0.
                If Val(drEmp("Shift_SP2") & "") > 0 Then
                    If _PeriodID.StatusType = "N" Then
                        _PeriodID.FoodN = CK_Food
                        _PeriodID.FoodN = Val(drEmp("Shift_SP2") & "") - _PeriodID.FoodN
                        If _PeriodID.FoodN < 0 Then _PeriodID.FoodN = 0
                    Else
                        _PeriodID.FoodN = 0
                    End If
                End If


            Case 291
                ' Each value is passed through Val(... & "") before Cut_SBVelvevex, so an empty
                ' value reaches it as 0. Only Special1 and the three OT6 base fields are cut.
                _PeriodID.Special1 = Cut_SBVelvevex(Val(_PeriodID.Special1 & ""))
                _PeriodID.OT6N_B = Cut_SBVelvevex(Val(_PeriodID.OT6N_B & ""))
                _PeriodID.OT6WH_B = Cut_SBVelvevex(Val(_PeriodID.OT6WH_B & ""))
                _PeriodID.OT6H_B = Cut_SBVelvevex(Val(_PeriodID.OT6H_B & ""))
                ' Leave texts 1 to 8 are cleared for every status; only SELVILIN_OTSTR is limited to
                ' status "N".
                _PeriodID.Leave(1) = ""
                _PeriodID.Leave(2) = ""
                _PeriodID.Leave(3) = ""
                _PeriodID.Leave(4) = ""
                _PeriodID.Leave(5) = ""
                _PeriodID.Leave(6) = ""
                _PeriodID.Leave(7) = ""
                _PeriodID.Leave(8) = ""
                If _PeriodID.StatusType = "N" Then
                    SELVILIN_OTSTR()
                End If

            ' Only Special3 is reset, for every status; nothing is recomputed.
            Case EmName_VB.P176_dranobex
                _PeriodID.Special3 = 0
            ' Special1 is zeroed first and is only recomputed for status "N" when the company's
            ' SF_travel factor is above 0 and the period's tmp_3 sum is above 0.
            Case EmName_VB.P311_TorneRel 'ค่าเบี้ยเลี้ยง
                _PeriodID.Special1 = 0
                If _PeriodID.StatusType = "N" Then
                    If Val(drCompanySetup("SF_travel") & "") > 0 Then
                        Try
                            ds_Table.Tables("TmpCk").Clear()
                        Catch ex As Exception
                        End Try
                        If drEmp("TypeProcessSalary") = "M" Then
                            sqlStr = "SELECT  sum(tmp_3) as SF  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateM(1)) & "' AND '" & ConvertDate(DateM(2)) & "'    "
                        Else
                            sqlStr = "SELECT  sum(tmp_3) as SF  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateD(1)) & "' AND '" & ConvertDate(DateD(2)) & "'   "
                        End If
                        da_Table.GetDataset(ds_Table, sqlStr, "TmpCk")
                        If Val(ds_Table.Tables("TmpCk").Rows(0).Item("SF") & "") > 0 Then
                            If drEmp("TypeProcessSalary") = "M" Then
                                ' Monthly staff use their daily salary, Salary /
                                ' Companysetup.Dayper_Month; daily staff use Salary as it stands.
                                ' Example: 30000 / 30 × 4 days × 0.5 = 2000.
                                _PeriodID.Special1 = (Val(drEmp("Salary") & "") / Companysetup.Dayper_Month * Val(ds_Table.Tables("TmpCk").Rows(0).Item("SF") & "")) * Val(drCompanySetup("SF_travel") & "")
                            Else
                                _PeriodID.Special1 = (Val(drEmp("Salary") & "") * Val(ds_Table.Tables("TmpCk").Rows(0).Item("SF") & "")) * Val(drCompanySetup("SF_travel") & "")
                            End If
                            ' Format with CkDigi returns text, which is converted back into the
                            ' numeric field, so the amount is rounded to that pattern.
                            _PeriodID.Special1 = Format(_PeriodID.Special1, CkDigi)
                        End If

                    End If
                End If

            ' Special1 is reset for every status, and only "N" lets InComZalviTor run.
            Case EmName_VB.P313_ALDELIA
                _PeriodID.Special1 = 0
                If _PeriodID.StatusType = "N" Then
                    InComZalviTor()
                End If
            ' Special2 is zeroed, then for status "N" it accumulates the Special2 of days whose
            ' tmp_1 is not 1.
            Case EmName_VB.P316_ZalmeVo
                _PeriodID.Special2 = 0
                If _PeriodID.StatusType = "N" Then
                    Dim SDate, EDate As Date
                    If drEmp("TypeProcessSalary") = "M" Then
                        SDate = DateM(1)
                        EDate = DateM(2)
                    Else
                        SDate = DateD(1)
                        EDate = DateD(2)
                    End If
                    Try
                        ds_Table.Tables("TAM_TimeDay").Clear()
                    Catch ex As Exception
                    End Try
                    ' The ascending WorkDay order matters because the loop below stops part-way
                    ' through the days. It reuses a ds_Table table named "TAM_TimeDay".
                    sqlStr = "  SELECT TAM_TimeDay.Special2,TAM_TimeDay.tmp_1  FROM TAM_TimeDay Where  TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(SDate) & "' AND '" & ConvertDate(EDate) & "' Order by  TAM_TimeDay.WorkDay asc "
                    da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay")
                    Dim CK_Round As Integer
                    CK_Round = 0
                    ' Each day with tmp_1 = 1 adds nothing and bumps CK_Round; at the second such
                    ' day the loop ends. Example: tmp_1 values 0,1,0,0,1,0 add days 1, 3 and 4
                    ' only.
                    For Each da As DataRow In ds_Table.Tables("TAM_TimeDay").Rows
                        If Val(da("tmp_1") & "") = 1 Then 'กะเช้า
                            CK_Round += 1
                        Else
                            _PeriodID.Special2 += Val(da("Special2") & "")
                        End If
                        If CK_Round >= 2 Then
                            Exit For
                        End If
                    Next
                End If
            ' Special2, ShiftN and FoodN are reset for every status. Cal_ixdetec gets elements 3
            ' and 4 of DateM or DateD, not 1 and 2 as most cases use.
            Case 318
                _PeriodID.Special2 = 0
                _PeriodID.ShiftN = 0
                _PeriodID.FoodN = 0

                If _PeriodID.StatusType = "N" Then

                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        Cal_ixdetec(DateM(3), DateM(4))
                    Else
                        Cal_ixdetec(DateD(3), DateD(4))
                    End If
                End If

            ' Resets ShiftN, FoodN and Special1, then for status "N" calls Cal_rendavel with
            ' elements 3 and 4 of the chosen date array.
            Case 319
                _PeriodID.ShiftN = 0
                _PeriodID.FoodN = 0
                _PeriodID.Special1 = 0
                If _PeriodID.StatusType = "N" Then

                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        Cal_rendavel(DateM(3), DateM(4))
                    Else
                        Cal_rendavel(DateD(3), DateD(4))
                    End If
                End If
            ' No field is reset and the status is not checked; only part-timers go to
            ' Cal_chickenPT.
            Case 328

                If drEmp("EmpTypeCode") & "" = "PT" Then
                    Cal_chickenPT()
                End If

            ' Special3 and Special4 are zeroed only on the non-"N" branch. For "N" they keep
            ' whatever values are left after AlmeZo runs.
            Case 332
                If _PeriodID.StatusType = "N" Then
                    AlmeZo()
                Else
                    _PeriodID.Special3 = 0
                    _PeriodID.Special4 = 0
                End If
            ' Special1 is reset for every status before Dradazo runs for "N".
            Case 338
                _PeriodID.Special1 = 0
                If _PeriodID.StatusType = "N" Then
                    Dradazo()
                End If
            ' Nothing is reset; for status "N" CalLeave_brilatia gets the same start and end dates
            ' the other cases use.
            Case 339
                If _PeriodID.StatusType = "N" Then
                    Dim SDate, EDate As Date
                    If drEmp("TypeProcessSalary") = "M" Then
                        SDate = DateM(1)
                        EDate = DateM(2)
                    Else
                        SDate = DateD(1)
                        EDate = DateD(2)
                    End If
                    CalLeave_brilatia(SDate, EDate)
                End If
            ' Nothing is reset; InComGallero runs only for status "N".
            Case 354
                If _PeriodID.StatusType = "N" Then
                    InComGallero()
                End If

            ' Special2 and Special3 are reset, and the calculation runs only for "N" when both
            ' range dates are set. A Date compared with Nothing is compared with its default
            ' value, so an unset DateM or DateD element skips Cal_Sp23GarvoRia.
            Case ModulBut.Company.Garvoria
                _PeriodID.Special2 = 0
                _PeriodID.Special3 = 0
                If _PeriodID.StatusType = "N" Then
                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        If DateM(3) <> Nothing And DateM(4) <> Nothing Then
                            Cal_Sp23GarvoRia(DateM(3), DateM(4))
                        End If
                    Else    'D
                        If DateD(3) <> Nothing And DateD(4) <> Nothing Then
                            Cal_Sp23GarvoRia(DateD(3), DateD(4))
                        End If
                    End If
                End If
                ' These two calls run for every status and always after Cal_Sp23GarvoRia, so they
                ' see its results.
                ckgarvoria_Max()
                ckgarvoria_Old23()

            ' This case and the next two reset nothing and only call their helper for status "N",
            ' passing elements 1 and 2 of DateM or DateD.
            Case EmName_VB.P370_Allerio
                If _PeriodID.StatusType = "N" Then
                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        Cal_Sp234pelritro_จำกัด_370(DateM(1), DateM(2))
                    Else
                        Cal_Sp234pelritro_จำกัด_370(DateD(1), DateD(2))
                    End If
                End If
            Case EmName_VB.P378_Zenmetra
                If _PeriodID.StatusType = "N" Then
                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        Cal_Sp234บริษัท_valvizo_จำกัด_378(DateM(1), DateM(2))
                    Else
                        Cal_Sp234บริษัท_valvizo_จำกัด_378(DateD(1), DateD(2))
                    End If
                End If
            Case EmName_VB.P379_BRARITIX
                If _PeriodID.StatusType = "N" Then
                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        Cal_Sp234บริษัท_wellania_จำกัด_379(DateM(1), DateM(2))
                    Else
                        Cal_Sp234บริษัท_wellania_จำกัด_379(DateD(1), DateD(2))
                    End If
                End If
            ' WorkB is reset for every status; Pay_ShutdownMicro runs only for "N".
            Case 341
                _PeriodID.WorkB = 0
                If _PeriodID.StatusType = "N" Then
                    Pay_ShutdownMicro()
                End If

            ' Special3 is reset, then for status "N" Cal_bramenia gets elements 1 and 2 of the
            ' chosen date array.
            Case 377
                _PeriodID.Special3 = 0
                If _PeriodID.StatusType = "N" Then
                    If drEmp("TypeProcessSalary") & "" = "M" Then
                        Cal_bramenia(DateM(1), DateM(2))
                    Else
                        Cal_bramenia(DateD(1), DateD(2))
                    End If

                End If

            ' Any other TypeProcess value leaves _PeriodID untouched in this Select.
            Case Else
        End Select
        ' Runs after any case except an early exit from case 270. When CK_Count_Hour is 1, a
        ' part-timer paid daily ("D") has WorkD folded into WorkH. Then their day, absence,
        ' holiday, leave, late and early counts are cleared.
        If M_Declared.LoginTime.CK_Count_Hour = 1 Then
            If Trim(drEmp("EmpTypeCode") & "") = "PT" And drEmp("TypeProcessSalary") = "D" Then
                ' Only whole hours of H_PD count per day because of the integer division. Example:
                ' WorkD 5 with H_PD 510 adds 5 × 8 = 40 hours. This must run before WorkD is
                ' zeroed on the next line.
                _PeriodID.WorkH += _PeriodID.WorkD * (_PeriodID.H_PD \ 60)

                _PeriodID.WorkD = 0
                _PeriodID.AbsentD = 0
                _PeriodID.AbsentH = 0
                _PeriodID.AbsentM = 0
                _PeriodID.WorkHoliday = 0
                _PeriodID.HolidayPay = 0
                _PeriodID.HoridayNoPay = 0
                _PeriodID.LeaveDD = 0 : _PeriodID.LeaveDH = 0 : _PeriodID.LeaveDM = 0
                _PeriodID.LeaveID = 0 : _PeriodID.LeaveIH = 0 : _PeriodID.LeaveIM = 0
                _PeriodID.LateB = 0 : _PeriodID.LateH = 0 : _PeriodID.LateM = 0
                _PeriodID.EarlyB = 0 : _PeriodID.EarlyH = 0 : _PeriodID.EarlyM = 0
            End If
        End If
    End Sub


End Class
