' Totals one employee's TAM_TimeDay records (TmpPersonID, with drEmp as the employee row) over a
' date range into the shared _PeriodID fields: worked and absent time, holiday counts, leave,
' allowances and special amounts. _CalDate first narrows the range to the employee's start date
' and any resignation date, and folds the Ck_Day_Dec of the days cut off into WorkDec. It then
' runs a series of aggregate queries into ds_Table through da_Table and splits minute sums into
' days, hours and minutes using _PeriodID.H_PD as minutes per day. Many steps are picked or
' overridden by LoginTime.TypeProcess, and later blocks overwrite earlier results, so the order of
' the blocks matters. Option Compare Text makes every string comparison here, such as "P", "D" and
' "03", case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports CrystalDecisions.Shared

Partial Public Class C_Process_Month
#Region " Process calculate -> incomes for yearly month "
    ''' <summary>
    ''' Tdate1 and Tdate2 arrive ByVal and are narrowed locally, while _PeriodID.SDate and TDate
    ''' keep the range as passed. Results come back only through _PeriodID. Each total is zeroed
    ''' just before its own query, so a value from an earlier call survives only where the early
    ''' exit or a swallowed error skips that step.
    ''' </summary>
    Public Sub _CalDate(ByVal Tdate1 As Date, _
        ByVal Tdate2 As Date, ByVal ObmevikDateSalary As Date)

        Dim drWDay As DataRow
        Dim cIndex As Integer
        ' Leave allowance in minutes, filled only on the EmName_VB.P21_Brilanix_Food_Product path
        ' further down.
        Dim Kh_ As Integer = 0

        ' Recorded before any narrowing, so these always hold the caller's range, not the start or
        ' resignation dates.
        _PeriodID.SDate = Tdate1
        _PeriodID.TDate = Tdate2

        ' Zeroed before the early exit, so even a call that leaves at once returns WorkDec as 0.
        _PeriodID.WorkDec = 0
        ' Only a one-day range can leave early: if the status is not "P" and that day equals
        ' ObmevikDateSalary, the method returns after setting SDate, TDate and WorkDec, and every
        ' other _PeriodID total keeps what the previous call left in it.
        If Tdate1 = Tdate2 And _PeriodID.StatusType <> "P" Then
            If Tdate1 = ObmevikDateSalary Then
                Exit Sub
            End If
        End If
        ' Shift codes read only by the TypeProcess 5 branch, which totals each of these three
        ' shifts separately.
        Ess_(1) = "01"
        Ess_(2) = "02"
        Ess_(3) = "03"

        ' If StartDate is DBNull the comparison throws, the empty Catch skips the whole block and
        ' the range stays unchanged.
        Try
            ' Hire date inside the range: days from the range start up to the start date are
            ' summed into WorkDec and cut from the totals below.
            If drEmp("StartDate") >= Tdate1 And drEmp("StartDate") <= Tdate2 Then
                Try
                    ' On the first call the table may not exist yet, so the Clear can fail and is
                    ' ignored; clearing keeps rows from an earlier query from being read as
                    ' Rows(0).
                    ds_Table.Tables("L").Clear()
                    Reset()
                Catch ex As Exception

                End Try

                ' BETWEEN includes both ends, so the start date itself is counted here and again
                ' in the totals that begin at it.
                sqlStr = "  SELECT  sum(Ck_Day_Dec) as Dec_ " & _
                         " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                         "  " & _
                         " and  TAM_TimeDay.WorkDay Between '" & _
                         ConvertDate(Tdate1) & _
                         "' AND '" & _
                         ConvertDate(drEmp("StartDate")) & _
                         "' "

                da_Table.GetDataset(ds_Table, sqlStr, "L")
                If ds_Table.Tables("L").Rows.Count > 0 Then
                    _PeriodID.WorkDec = Val(ds_Table.Tables("L").Rows(0).Item("Dec_") & "")
                End If

                ' Every later query in this method starts at the hire date from here on.
                Tdate1 = drEmp("StartDate")
            End If
        Catch ex As Exception

        End Try

        ' Resignation check: days from WorkOut to the end of the period are folded into WorkDec
        ' and cut from the totals.
        If CK_Resign() Then
            ' Tdate1 may already be the start date here, while the upper bound is the original
            ' TDate.
            If WorkOut >= Tdate1 And WorkOut <= _PeriodID.TDate Then
                Try
                    ds_Table.Tables("L").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                ' Adds to the WorkDec from the start-date step. Example: range 1 to 31, StartDate
                ' 10, WorkOut 25 gives WorkDec as the sums for 1 to 10 and 25 to 31, and the
                ' totals below cover 10 to 25.
                sqlStr = "  SELECT  sum(Ck_Day_Dec) as Dec_ " &
                         " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                         " and  TAM_TimeDay.WorkDay Between '" & _
                         ConvertDate(WorkOut) & _
                         "' AND '" & _
                         ConvertDate(_PeriodID.TDate) & _
                         "' "

                da_Table.GetDataset(ds_Table, sqlStr, "L")

                If ds_Table.Tables("L").Rows.Count > 0 Then
                    _PeriodID.WorkDec += Val(ds_Table.Tables("L").Rows(0).Item("Dec_") & "")
                End If
                ' Narrows the upper end only; _PeriodID.TDate still shows the full period.
                Tdate2 = WorkOut

            End If

        End If

        ' Reset here so that types whose queries set only some of these fields, such as type 5, do
        ' not carry old values.
        _PeriodID.WorkD = 0
        _PeriodID.WorkH = 0
        _PeriodID.WorkM = 0
        _PeriodID.WorkB = 0
        _PeriodID.AbsentD = 0
        _PeriodID.AbsentH = 0
        _PeriodID.AbsentM = 0
        _PeriodID.WorkDayTana = 0

        ' Every type except 5 builds one work and absence query; type 5 instead totals the three
        ' Ess_ shifts by hour and minute.
        If LoginTime.TypeProcess <> 5 Then
            Try

                ds_Table.Tables("WDay").Clear()
            Catch ex As Exception

            End Try
            ' Type 79 also counts rows whose TypeOT is 'H'; other types take only 'N' rows unless
            ' a later block replaces the query.
            If LoginTime.TypeProcess = 79 Then
                sqlStr = "  SELECT   sum(C_DayInc_D) as Inc, sum(C_DayAbs_D) as Abs " & _
                        " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                        " and (TAM_TimeDay.TypeOT='N' or TAM_TimeDay.TypeOT='H' )  and  TAM_TimeDay.WorkDay Between '" & _
                        ConvertDate(Tdate1) & _
                        "' AND '" & ConvertDate(Tdate2) & _
                        "' "

            Else
                sqlStr = "  SELECT   sum(C_DayInc_D) as Inc, sum(C_DayAbs_D) as Abs " & _
                      " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                      " and TAM_TimeDay.TypeOT='N'  and  TAM_TimeDay.WorkDay Between '" & _
                      ConvertDate(Tdate1) & _
                       "' AND '" & ConvertDate(Tdate2) & _
                       "' "

            End If

            ' These later blocks reassign sqlStr, so each wins over the default query built above
            ' for its type.
            If LoginTime.TypeProcess = 256 Then

                sqlStr = "  SELECT   sum(C_DayInc_D) as Inc, sum(C_DayAbs_D) as Abs " & _
                      " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                      " and TAM_TimeDay.TypeOT <> 'HD'  and  TAM_TimeDay.WorkDay Between '" & _
                      ConvertDate(Tdate1) & _
                       "' AND '" & ConvertDate(Tdate2) & _
                       "' "
            End If
            ' With salary type "D", Inc becomes a count of 'N' rows instead of a minute sum; it is
            ' stored below as whole days.
            If LoginTime.TypeProcess = 93 And drEmp("TypeProcessSalary") = "D" Then
                sqlStr = "  SELECT   count(TypeOT) as Inc, sum(C_DayAbs_D) as Abs " & _
                      " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                      " and TAM_TimeDay.TypeOT='N'  and  TAM_TimeDay.WorkDay Between '" & _
                      ConvertDate(Tdate1) & _
                       "' AND '" & ConvertDate(Tdate2) & _
                       "' "
            End If

            ' For type 341 the TypeOT filter is dropped only when EmpTypeCode is "03"; other
            ' employees keep the default query.
            If LoginTime.TypeProcess = 341 Then
                If Trim(drEmp("EmpTypeCode") & "") = "03" Then
                    sqlStr = "  SELECT   sum(C_DayInc_D) as Inc, sum(C_DayAbs_D) as Abs " & _
                      " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                      "  " & _
                      " and  TAM_TimeDay.WorkDay Between '" & _
                      ConvertDate(Tdate1) & _
                       "' AND '" & ConvertDate(Tdate2) & _
                       "' "
                End If
            End If

            ' A SUM with no GROUP BY returns one row even when nothing matches; its NULLs become
            ' "" after & "" and Val turns them into 0.
            da_Table.GetDataset(ds_Table, sqlStr, "WDay")
            If ds_Table.Tables("WDay").Rows.Count > 0 Then
                drWDay = ds_Table.Tables("WDay").Rows(0)
                If LoginTime.TypeProcess = 93 And drEmp("TypeProcessSalary") = "D" Then
                    _PeriodID.WorkD = Val(drWDay("inc") & "")
                Else
                    ' Splits minutes by H_PD. Example with H_PD = 480 and Inc = 1250: WorkD 2,
                    ' remainder 290, so WorkH 4 and WorkM 50.
                    _PeriodID.WorkD = Val(drWDay("inc") & "") \ _PeriodID.H_PD
                    _PeriodID.WorkH = (Val(drWDay("inc") & "") Mod _PeriodID.H_PD) \ 60
                    _PeriodID.WorkM = Val(drWDay("inc") & "") Mod _PeriodID.H_PD Mod 60
                End If
                ' Hourly payroll for daily-salary employees with ck3G2S set: no days, all in
                ' hours. Example Inc = 1000 gives WorkH 16 and WorkM 40.
                If LoginTime.Type_CalToPayrollHour = 1 And drEmp("TypeProcessSalary") = "D" And drEmp("ck3G2S") = True Then
                    _PeriodID.WorkD = 0
                    _PeriodID.WorkH = (Val(drWDay("inc") & "")) \ 60
                    _PeriodID.WorkM = Val(drWDay("inc") & "") Mod 60

                End If
                ' If Ck123_ShiftAuto is missing or DBNull, the error is swallowed and the split
                ' values above remain.
                If LoginTime.TypeProcess = EmName_VB.P209_FenviVik Then
                    Try
                        If drEmp("Ck123_ShiftAuto") = False Then
                            _PeriodID.WorkD = 0
                            _PeriodID.WorkH = 0
                            _PeriodID.WorkM = 0
                        End If

                    Catch ex As Exception

                    End Try
                End If
                ' Fractional days from the same Inc, computed even when the lines above zeroed
                ' WorkD. Example 1000 / 480 is about 2.083.
                _PeriodID.WorkDayTana = Val(drWDay("inc") & "") / _PeriodID.H_PD
                ' Type 46 re-queries absence without shifts whose code starts with '+'; every
                ' other type takes Abs from the row already read.
                If LoginTime.TypeProcess = 46 Then
                    Try

                        ds_Table.Tables("WDay").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = "  SELECT   sum(C_DayAbs_D) as Abs " & _
                              " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                              " and TAM_TimeDay.TypeOT='N'  and  TAM_TimeDay.WorkDay Between '" & _
                              ConvertDate(Tdate1) & _
                               "' AND '" & ConvertDate(Tdate2) & _
                               "'  AND (ShiftCode NOT LIKE '+%') "

                    da_Table.GetDataset(ds_Table, sqlStr, "WDay")
                    If ds_Table.Tables("WDay").Rows.Count > 0 Then
                        drWDay = ds_Table.Tables("WDay").Rows(0)
                        ' Same days, hours and minutes split as the worked time, applied to
                        ' absence minutes.
                        _PeriodID.AbsentD = Val(drWDay("Abs") & "") \ _PeriodID.H_PD
                        _PeriodID.AbsentH = (Val(drWDay("Abs") & "") Mod _PeriodID.H_PD) \ 60
                        _PeriodID.AbsentM = Val(drWDay("Abs") & "") Mod _PeriodID.H_PD Mod 60
                    End If
                Else
                    _PeriodID.AbsentD = Val(drWDay("Abs") & "") \ _PeriodID.H_PD
                    _PeriodID.AbsentH = (Val(drWDay("Abs") & "") Mod _PeriodID.H_PD) \ 60
                    _PeriodID.AbsentM = Val(drWDay("Abs") & "") Mod _PeriodID.H_PD Mod 60

                End If

            End If

        Else
            ' Type 5 leaves WorkD, WorkH, WorkM and the absence fields at 0 and fills the
            ' ESS_Shift fields instead.
            Try

                ds_Table.Tables("WDay").Clear()
            Catch ex As Exception

            End Try

            ' Worked minutes minus both leave sums for shift "01"; if any sum is NULL the whole
            ' expression is NULL and gives 0.
            sqlStr = "  SELECT  sum(C_DayInc_D) -( sum(TLeaveD)+ sum(TLeaveI))  as Inc, sum(C_DayAbs_D) as Abs " & _
                     " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                     " and TAM_TimeDay.TypeOT='N' and TAM_TimeDay.ShiftCode='" & Ess_(1) & "' " & _
                     " and  TAM_TimeDay.WorkDay Between '" & _
                     ConvertDate(Tdate1) & _
                     "' AND '" & ConvertDate(Tdate2) & _
                     "' "

            da_Table.GetDataset(ds_Table, sqlStr, "WDay")
            If ds_Table.Tables("WDay").Rows.Count > 0 Then
                drWDay = ds_Table.Tables("WDay").Rows(0)

                ' Hours and minutes only, no days. Example Inc = 545 gives 9 hours and 5 minutes.
                _PeriodID.ESS_ShiftH1 = Val(drWDay("inc") & "") \ 60
                _PeriodID.ESS_ShiftM1 = Val(drWDay("inc") & "") Mod 60

            End If

            Try

                ds_Table.Tables("WDay").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "  SELECT  sum(C_DayInc_D) -( sum(TLeaveD)+ sum(TLeaveI)) as Inc, sum(C_DayAbs_D) as Abs " & _
                     " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                     " and TAM_TimeDay.TypeOT='N' and TAM_TimeDay.ShiftCode='" & Ess_(2) & "' " & _
                     " and  TAM_TimeDay.WorkDay Between '" & _
                     ConvertDate(Tdate1) & _
                     "' AND '" & ConvertDate(Tdate2) & _
                     "' "

            da_Table.GetDataset(ds_Table, sqlStr, "WDay")
            If ds_Table.Tables("WDay").Rows.Count > 0 Then
                drWDay = ds_Table.Tables("WDay").Rows(0)

                _PeriodID.ESS_ShiftH2 = Val(drWDay("inc") & "") \ 60
                _PeriodID.ESS_ShiftM2 = Val(drWDay("inc") & "") Mod 60

            End If

            Try

                ds_Table.Tables("WDay").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "  SELECT  sum(C_DayInc_D) -( sum(TLeaveD)+ sum(TLeaveI)) as Inc, sum(C_DayAbs_D) as Abs " & _
                     " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                     " and TAM_TimeDay.TypeOT='N' and TAM_TimeDay.ShiftCode='" & Ess_(3) & "' " & _
                     " and  TAM_TimeDay.WorkDay Between '" & _
                     ConvertDate(Tdate1) & _
                     "' AND '" & ConvertDate(Tdate2) & _
                     "' "

            da_Table.GetDataset(ds_Table, sqlStr, "WDay")
            If ds_Table.Tables("WDay").Rows.Count > 0 Then
                drWDay = ds_Table.Tables("WDay").Rows(0)

                _PeriodID.ESS_ShiftH3 = Val(drWDay("inc") & "") \ 60
                _PeriodID.ESS_ShiftM3 = Val(drWDay("inc") & "") Mod 60

            End If


        End If

        ' Reset for every type before counting holidays worked.
        _PeriodID.HolidayPay = 0

        ' Type 219 clears these so a period without paid holidays leaves them empty.
        If LoginTime.TypeProcess = 219 Then
            _PeriodID.Brilanix_MLD = ""
            _PeriodID.Brilanix_MLI = ""
        End If
        Try

            ds_Table.Tables("HD").Clear()
        Catch ex As Exception

        End Try

        ' GROUP BY WorkDay makes each result row one holiday date, so Rows.Count is the number of
        ' dates, and TotalH is that date's minutes.
        sqlStr = "  SELECT COUNT(WorkDay) AS WD " & _
                 ",Sum (C_DayInc_D) as TotalH " & _
                 " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                 " and TAM_TimeDay.TypeOT='HD' " & _
                 " and  TAM_TimeDay.WorkDay Between '" & _
                 ConvertDate(Tdate1) & _
                 "' AND '" & ConvertDate(Tdate2) & _
                 "' and TAM_TimeDay.C_DayInc_D > 0 " & _
                 " GROUP BY TAM_TimeDay.WorkDay"

        da_Table.GetDataset(ds_Table, sqlStr, "HD")
        If ds_Table.Tables("HD").Rows.Count > 0 Then
            ' With GROUP BY an empty match gives no rows, so this check only runs when at least
            ' one date matched.
            If Trim(ds_Table.Tables("HD").Rows(0).Item("wd") & "") <> "" Then
                ' Sums worked minutes across holiday dates and splits them like the daily totals:
                ' days into HolidayPay, then hours into Brilanix_MLI and minutes into Brilanix_MLD.
                ' Each row's value is rounded into the Integer cIndex as it is added.
                If LoginTime.TypeProcess = 219 Then
                    Dim objECd As System.Collections.IEnumerator
                    cIndex = 0
                    _PeriodID.HolidayPay = 0
                    Dim drCheck As DataRow
                    objECd = ds_Table.Tables("HD").Rows.GetEnumerator
                    While objECd.MoveNext()
                        drCheck = objECd.Current
                        cIndex = cIndex + Val(drCheck("TotalH") & "")
                    End While
                    ' Same days, hours and minutes split as the worked time. Example H_PD = 480
                    ' and 1010 minutes gives HolidayPay 2, then 50 left, so MLI 0 and MLD 50.
                    _PeriodID.HolidayPay = cIndex \ _PeriodID.H_PD
                    cIndex = cIndex Mod _PeriodID.H_PD

                    _PeriodID.Brilanix_MLI = cIndex \ 60
                    _PeriodID.Brilanix_MLD = cIndex Mod 60


                Else
                    ' Other types count dates only, regardless of minutes worked.
                    _PeriodID.HolidayPay = ds_Table.Tables("HD").Rows.Count
                End If

            End If

        End If


        _PeriodID.HoridayNoPay = 0

        Try

            ds_Table.Tables("HD1").Clear()
        Catch ex As Exception

        End Try

        ' Holiday dates of type 'HD' with no worked minutes, one row per date.
        sqlStr = "  SELECT COUNT(WorkDay) AS WD " & _
                 " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                 " and TAM_TimeDay.TypeOT='HD' " & _
                 " and  TAM_TimeDay.WorkDay Between '" & _
                 ConvertDate(Tdate1) & _
                 "' AND '" & ConvertDate(Tdate2) & _
                 "' and TAM_TimeDay.C_DayInc_D <= 0 " & _
                 " GROUP BY TAM_TimeDay.WorkDay"

        da_Table.GetDataset(ds_Table, sqlStr, "HD1")
        If ds_Table.Tables("HD1").Rows.Count > 0 Then
            If Trim(ds_Table.Tables("HD1").Rows(0).Item("wd") & "") <> "" Then
                _PeriodID.HoridayNoPay = ds_Table.Tables("HD1").Rows.Count
            End If
        End If

        _PeriodID.WorkHoliday = 0

        Try

            ds_Table.Tables("H").Clear()
        Catch ex As Exception

        End Try

        ' 'H' dates with no worked minutes, counted per date.
        sqlStr = "  SELECT COUNT(WorkDay) AS WD " & _
                 " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                 " and TAM_TimeDay.TypeOT='H' " & _
                 " and  TAM_TimeDay.WorkDay Between '" & _
                 ConvertDate(Tdate1) & _
                 "' AND '" & ConvertDate(Tdate2) & _
                 "' and TAM_TimeDay.C_DayInc_D <= 0  " & _
                 "  GROUP BY TAM_TimeDay.WorkDay"
        ' For EmName_VB.P164_RaldaVan every 'H' date counts, worked or not.
        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            sqlStr = "  SELECT COUNT(WorkDay) AS WD " & _
                     " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                     " and TAM_TimeDay.TypeOT='H' " & _
                     " and  TAM_TimeDay.WorkDay Between '" & _
                     ConvertDate(Tdate1) & _
                     "' AND '" & ConvertDate(Tdate2) & _
                     "' " & _
                     " GROUP BY TAM_TimeDay.WorkDay"
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "H")
        If ds_Table.Tables("H").Rows.Count > 0 Then
            If Trim(ds_Table.Tables("H").Rows(0).Item("wd") & "") <> "" Then
                _PeriodID.WorkHoliday = ds_Table.Tables("H").Rows.Count
            End If
        End If

        Try

            ds_Table.Tables("HPD").Clear()
        Catch ex As Exception

        End Try

        ' 'H' dates that have both worked minutes and TLeaveI; each such date adds one to WorkD.
        ' This runs for every type, including type 5 and after the EmName_VB.P209_FenviVik
        ' zeroing, so WorkD can end up non-zero there.
        sqlStr = "  SELECT COUNT(WorkDay) AS WD " & _
                " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                " and TAM_TimeDay.TypeOT='H' " & _
                " and  TAM_TimeDay.WorkDay Between '" & _
                ConvertDate(Tdate1) & _
                "' AND '" & ConvertDate(Tdate2) & _
                "' and TAM_TimeDay.C_DayInc_D > 0 " & _
                "  and TAM_TimeDay.TLeaveI>0 " & _
                " GROUP BY TAM_TimeDay.WorkDay"

        da_Table.GetDataset(ds_Table, sqlStr, "HPD")
        If ds_Table.Tables("HPD").Rows.Count > 0 Then
            If Trim(ds_Table.Tables("HPD").Rows(0).Item("wd") & "") <> "" Then
                _PeriodID.WorkD += ds_Table.Tables("HPD").Rows.Count
            End If
        End If

        ' Reset before the leave and allowance query, whose result fills them.
        _PeriodID.LeaveDD = 0
        _PeriodID.LeaveDH = 0
        _PeriodID.LeaveDM = 0
        _PeriodID.LeaveID = 0
        _PeriodID.LeaveIH = 0
        _PeriodID.LeaveIM = 0
        _PeriodID.FoodN = 0
        _PeriodID.ShiftN = 0
        _PeriodID.Special1 = 0
        _PeriodID.Special2 = 0
        _PeriodID.Special3 = 0
        _PeriodID.Special4 = 0

        Try

            ds_Table.Tables("SumL").Clear()
        Catch ex As Exception

        End Try

        ' Default query; the blocks below replace it for their types, and only the column names
        ' they keep are read later.
        sqlStr = "  SELECT    sum(tmp_5) as tmp_5 , " & _
                 " sum(Pay_Shutdown) as Pay_Shutdown,sum(TLeaveD) as LD , sum(TLeaveI) as LI , " & _
                 "sum(Special1) as  s1, sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4," & _
                " sum(Day_Food) as DF, sum(Day_Wages) as DW  , sum(OTP1) as  OTP1 " & _
                " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                 "   " & _
                 " and  TAM_TimeDay.WorkDay Between '" & _
                 ConvertDate(Tdate1) & _
                 "' AND '" & ConvertDate(Tdate2) & _
                 "'  "
        ' Type 174 takes s1 from tmp_8 instead of Special1.
        If LoginTime.TypeProcess = 174 Then
            sqlStr = "  SELECT    sum(tmp_5) as tmp_5 , " & _
                   " sum(Pay_Shutdown) as Pay_Shutdown,sum(TLeaveD) as LD , sum(TLeaveI) as LI , " & _
                   "sum(tmp_8) as  s1, sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4," & _
                  " sum(Day_Food) as DF, sum(Day_Wages) as DW  , sum(OTP1) as  OTP1 " & _
                  " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                   "   " & _
                   " and  TAM_TimeDay.WorkDay Between '" & _
                   ConvertDate(Tdate1) & _
                   "' AND '" & ConvertDate(Tdate2) & _
                   "'  "
        End If
        ' Leave built from listed columns with 4 and 5 split out into AT_AN, which the block below
        ' moves into LD or LI; this query has no tmp_5 column.
        If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
            sqlStr = "  SELECT  sum(Pay_Shutdown) as Pay_Shutdown,sum(LeaveD1+LeaveD2+LeaveD3+LeaveD6+LeaveD8+LeaveD9+LeaveD10+LeaveD11+LeaveD12+LeaveD13+LeaveD14+LeaveD15+LeaveD16+LeaveD17+LeaveD18+LeaveD19+LeaveD20) as LD ,sum(LeaveI1+LeaveI2+LeaveI3+LeaveI6+LeaveI8+LeaveI9+LeaveI10+LeaveI11+LeaveI12+LeaveI13+LeaveI14+LeaveI15+LeaveI16+LeaveI17+LeaveI18+LeaveI19+LeaveI20) as LI ,sum(Special1) as  s1, sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4," &
                " sum(Day_Food) as DF, sum(Day_Wages) as DW  , sum(OTP1) as  OTP1   , sum(LeaveD4+LeaveD5 +LeaveI4+LeaveI5) as AT_AN  " &
                " FROM TAM_TimeDay   " & _
                " Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                 "   " &
                 " and  TAM_TimeDay.WorkDay Between '" & _
                 ConvertDate(Tdate1) & _
                 "' AND '" & ConvertDate(Tdate2) & _
                 "'  "
        End If
        ' LI excludes LeaveI13 for this type; tmp_5 is later added to WorkB.
        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            sqlStr = "  SELECT    sum(tmp_5) as tmp_5 , " & _
                   " sum(Pay_Shutdown) as Pay_Shutdown,sum(TLeaveD) as LD , " & _
                   " (sum(TLeaveI) - sum(LeaveI13) ) as LI , " & _
                   "sum(Special1) as  s1, sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4," & _
                  " sum(Day_Food) as DF, sum(Day_Wages) as DW  , sum(OTP1) as  OTP1 " & _
                  " FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                   "   " & _
                   " and  TAM_TimeDay.WorkDay Between '" & _
                   ConvertDate(Tdate1) & _
                   "' AND '" & ConvertDate(Tdate2) & _
                   "'  "
        End If
        ' Type 240 leaves out columns 11 and 12 from both leave sums.
        If LoginTime.TypeProcess = 240 Then
            sqlStr = "  SELECT  sum(Pay_Shutdown) as Pay_Shutdown,sum(LeaveD1+LeaveD2+LeaveD3+LeaveD4+LeaveD5+LeaveD6+LeaveD7+LeaveD8+LeaveD9+LeaveD10+LeaveD13+LeaveD14+LeaveD15+LeaveD16+LeaveD17+LeaveD18+LeaveD19+LeaveD20) as LD ,sum(LeaveI1+LeaveI2+LeaveI3+LeaveI4+LeaveI5+LeaveI6+LeaveI7+LeaveI8+LeaveI9+LeaveI10+LeaveI13+LeaveI14+LeaveI15+LeaveI16+LeaveI17+LeaveI18+LeaveI19+LeaveI20) as LI ,sum(Special1) as  s1, sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4," &
                 " sum(Day_Food) as DF, sum(Day_Wages) as DW  , sum(OTP1) as  OTP1   , sum(LeaveD4+LeaveD5 +LeaveI4+LeaveI5) as AT_AN  " &
                 " FROM TAM_TimeDay   " & _
                 " Where TAM_TimeDay.PersonID=" & TmpPersonID & _
                  "   " &
                  " and  TAM_TimeDay.WorkDay Between '" & _
                  ConvertDate(Tdate1) & _
                  "' AND '" & ConvertDate(Tdate2) & _
                  "'  "
        End If

        da_Table.GetDataset(ds_Table, sqlStr, "SumL")
        If ds_Table.Tables("SumL").Rows.Count > 0 Then
            drWDay = ds_Table.Tables("SumL").Rows(0)
            '-->> AT - AN
            If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                ' Compares AT_AN with the company's allowance for leave ID 4 at the employee's
                ' LeaveLevel.
                Try
                    ds_Table.Tables("L").Clear()
                Catch ex As Exception

                End Try

                sqlStr = " SELECT  TAM_ConfigLeave.* FROM TAM_ConfigLeave " & _
                     " where Leave_Level =" & Val(drEmp("LeaveLevel") & "") & _
                     " and ID_Company=" & LoginTime.ID_Company & _
                     " and ID_Leave =4"

                da_Table.GetDataset(ds_Table, sqlStr, "L")
                Kh_ = 0
                If ds_Table.Tables("L").Rows.Count > 0 Then
                    ' Allowance in minutes. Example H_PD = 480, LeaveD 2, LeaveH 4 gives Kh_ =
                    ' 1200.
                    Kh_ = Val(ds_Table.Tables("L").Rows(0).Item("LeaveD") & "") * _PeriodID.H_PD
                    Kh_ += Val(ds_Table.Tables("L").Rows(0).Item("LeaveH") & "") * 60
                End If

                ' The whole AT_AN goes to one side: with Kh_ = 1200, 1300 is added to LD and 900
                ' to LI. With no config row Kh_ stays 0, so any positive AT_AN goes to LD. Only
                ' the in-memory row changes.
                If Val(drWDay("AT_AN") & "") > Kh_ Then
                    drWDay("LD") = Val(drWDay("LD") & "") + Val(drWDay("AT_AN") & "")
                Else
                    drWDay("LI") = Val(drWDay("LI") & "") + Val(drWDay("AT_AN") & "")
                End If

            End If

            ' LD and LI are minute sums split by H_PD the same way as work time.
            _PeriodID.LeaveDD = Val(drWDay("LD") & "") \ _PeriodID.H_PD
            _PeriodID.LeaveDH = (Val(drWDay("LD") & "") Mod _PeriodID.H_PD) \ 60
            _PeriodID.LeaveDM = Val(drWDay("LD") & "") Mod _PeriodID.H_PD Mod 60

            _PeriodID.LeaveID = Val(drWDay("LI") & "") \ _PeriodID.H_PD
            _PeriodID.LeaveIH = (Val(drWDay("LI") & "") Mod _PeriodID.H_PD) \ 60
            _PeriodID.LeaveIM = Val(drWDay("LI") & "") Mod _PeriodID.H_PD Mod 60
            ' With this flag set only Special3 is taken here; food, shift and the other specials
            ' stay 0.
            If ck_processAllIncombyDateOT Then
                If LoginTime.TypeProcess <> 48 Then
                    _PeriodID.Special3 = Val(drWDay("S3") & "")
                End If

            Else
                ' Type 48 keeps FoodN at 0.
                If LoginTime.TypeProcess <> 48 Then
                    _PeriodID.FoodN = Val(drWDay("DF") & "")
                Else

                End If
                _PeriodID.ShiftN = Val(drWDay("DW") & "")
                _PeriodID.Special1 = Val(drWDay("S1") & "")
                _PeriodID.Special2 = Val(drWDay("S2") & "")
                _PeriodID.Special3 = Val(drWDay("S3") & "")
                _PeriodID.Special4 = Val(drWDay("S4") & "")
                If LoginTime.TypeProcess = 322 Then
                    ' Type 322 derives Special1 from the OTP1 sum through Cut_SBVelvevex.
                    _PeriodID.Special1 = Cut_SBVelvevex(Val(drWDay("OTP1") & ""))

                End If
                If LoginTime.TypeProcess = 138 Then
                    ' Type 138 takes the OTP1 sum directly as Special1.
                    _PeriodID.Special1 = Val(drWDay("OTP1") & "")

                End If

                ' This database setting zeroes shift and food counts after the lines above fill
                ' them.
                If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 22 Then
                    _PeriodID.ShiftN = 0
                    _PeriodID.FoodN = 0

                End If
            End If

            ' Runs whichever branch above was taken; type 57 may replace it below.
            _PeriodID.WorkB = Val(drWDay("Pay_Shutdown") & "")
            If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                _PeriodID.WorkB += Val(drWDay("tmp_5") & "")

            End If


        End If

        ' Type 2 replaces Specials 2 to 4 with 'N' days plus 'HD' days that have no OT hours.
        If LoginTime.TypeProcess = 2 Then
            _PeriodID.Special2 = 0
            _PeriodID.Special3 = 0
            _PeriodID.Special4 = 0
            Try

                ds_Table.Tables("SumL").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "  SELECT  sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4 " & _
               " FROM TAM_TimeDay Where TAM_TimeDay.TypeOT='N' and TAM_TimeDay.PersonID=" & TmpPersonID & _
                "   " & _
                " and  TAM_TimeDay.WorkDay Between '" & _
                ConvertDate(Tdate1) & _
                "' AND '" & ConvertDate(Tdate2) & _
                "'  "

            da_Table.GetDataset(ds_Table, sqlStr, "SumL")
            drWDay = Nothing
            If ds_Table.Tables("SumL").Rows.Count > 0 Then
                drWDay = ds_Table.Tables("SumL").Rows(0)
                _PeriodID.Special2 = Val(drWDay("S2") & "")
                _PeriodID.Special3 = Val(drWDay("S3") & "")
                _PeriodID.Special4 = Val(drWDay("S4") & "")
            End If


            Try

                ds_Table.Tables("SumL").Clear()
            Catch ex As Exception

            End Try


            ' 'HD' days count only when all six OTH columns are zero or less; their sums are added
            ' to the 'N' sums.
            sqlStr = "  SELECT  sum(Special2) as s2, sum(Special3) as s3, sum(Special4) as s4 " & _
             " FROM TAM_TimeDay Where TAM_TimeDay.TypeOT='HD' and TAM_TimeDay.PersonID=" & TmpPersonID & _
              "   " & _
              " and  TAM_TimeDay.WorkDay Between '" & _
              ConvertDate(Tdate1) & _
              "' AND '" & ConvertDate(Tdate2) & _
              "' and (OTH1<=0 and  OTH2<=0 and OTH3<=0  and OTH4<=0 and OTH5<=0 and OTH6<=0  ) " & _
              " "

            da_Table.GetDataset(ds_Table, sqlStr, "SumL")
            drWDay = Nothing
            If ds_Table.Tables("SumL").Rows.Count > 0 Then
                drWDay = ds_Table.Tables("SumL").Rows(0)
                _PeriodID.Special2 += Val(drWDay("S2") & "")
                _PeriodID.Special3 += Val(drWDay("S3") & "")
                _PeriodID.Special4 += Val(drWDay("S4") & "")
            End If


        End If

        ' Type 57 reads piece totals from CT_PersonMaking through da_SyriLio_CT into the same
        ' ds_Table.
        If LoginTime.TypeProcess = 57 Then
            Try

                ds_Table.Tables("CT_PersonMaking").Clear()
            Catch ex As Exception

            End Try

            sqlStr = "  SELECT  sum(Total_money) as Total_money " &
                 " FROM  CT_PersonMaking " &
                 " Where  PersonID=" & TmpPersonID & _
                  "   " & _
                  " and  Date_ Between '" & _
                  ConvertDate(Tdate1) & _
                  "' AND '" & ConvertDate(Tdate2) & _
                  "'  "

            da_SyriLio_CT.GetDataset(ds_Table, sqlStr, "CT_PersonMaking")
            If ds_Table.Tables("CT_PersonMaking").Rows.Count > 0 Then
                ' A positive total replaces WorkB and zeroes worked and absent time, so pay comes
                ' from this amount; zero or no rows keeps the earlier values.
                If Val(ds_Table.Tables("CT_PersonMaking").Rows(0).Item("Total_money") & "") > 0 Then
                    _PeriodID.WorkB = Val(ds_Table.Tables("CT_PersonMaking").Rows(0).Item("Total_money") & "")
                    _PeriodID.WorkD = 0
                    _PeriodID.WorkH = 0
                    _PeriodID.WorkM = 0
                    _PeriodID.AbsentD = 0
                    _PeriodID.AbsentH = 0
                    _PeriodID.AbsentM = 0
                End If

            End If

        End If

        ' Type 151 never carries Specials 2 to 4, whatever the query above returned.
        If LoginTime.TypeProcess = 151 Then
            _PeriodID.Special2 = 0
            _PeriodID.Special3 = 0
            _PeriodID.Special4 = 0
        End If

    End Sub


#End Region


End Class
