' Splits one person's period at a salary change and also stores per-machine shares of clocked
' time. CkObmevikMoney chooses the work, late/early and OT date ranges from DateM or DateD. It
' looks up the newest PNT_ChangeSalary row in those ranges and, when one exists, cuts each range
' at the change date. It then calculates and saves each part in turn: StatusType "N" for the first
' part and "P" for the second, with ClrNEW called before the second part is calculated. The
' smaller routines adjust _PeriodID totals: late/early text, absent days from ck_Noinout counts,
' and cleared absence and special amounts.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Partial Public Class C_Process_Month
    ''' <summary>
    ''' Writes one TAP_TotalTimeMachine row for each machine the person clocked on between DateD(1)
    ''' and DateD(2), holding that machine's share of records and its OT1–OT6 sums. Example: counts
    ''' 10 and 8 with div 20 give shares 0.5 and 0.4. TotalTime 0.9 is below 1, so a row of 0.1 with
    ''' zero OT is added for LoginTime.Number_Machine. With no rows at all, that extra row carries
    ''' 1.0000.
    ''' </summary>
    Sub SaveBrilanix()
        Try
            ' Emptied so rows from the previous person don't stay in MT; the Try covers a call
            ' made before the table exists in the dataset.
            ds_Table.Tables("MT").Clear()
        Catch ex As Exception
        End Try
        ' Grouping by person and machine gives one row per machine; T counts the joined time
        ' records, and only days present in both tables are counted or summed.
        sqlStr = " SELECT TAP_TimeMachine.personID, TAP_TimeMachine.MachineNo, COUNT(TAP_TimeMachine.TimeTotal) AS T, SUM(TAM_TimeDay.OTH1) " & _
              "  AS OT1, SUM(TAM_TimeDay.OTH2) AS OT2, SUM(TAM_TimeDay.OTH3) AS OT3, SUM(TAM_TimeDay.OTH4) AS OT4, " & _
              " SUM(TAM_TimeDay.OTH5) AS OT5, SUM(TAM_TimeDay.OTH6) AS OT6  FROM   TAP_TimeMachine INNER JOIN " & _
              " TAM_TimeDay ON TAP_TimeMachine.personID = TAM_TimeDay.PersonID AND " & _
              " TAP_TimeMachine.WorkDate = TAM_TimeDay.WorkDay " & _
              " Where  TAP_TimeMachine.personID=" & TmpPersonID & "  " & _
               " and ( TAP_TimeMachine.WorkDate  Between '" & M_Num.ConvertDate(DateD(1)) & "' AND '" & M_Num.ConvertDate(DateD(2)) & _
             "') GROUP BY TAP_TimeMachine.personID, TAP_TimeMachine.MachineNo"
        da_Table.GetDataset(ds_Table, sqlStr, "MT", False)
        ' One divisor, from M_Num.Compare_Date on the two period dates, scales every machine's
        ' count, so the shares are compared against 1 below.
        Dim div As Double = M_Num.Compare_Date(DateD(1).Date, DateD(2).Date)
        Dim TotalTime As Double = 0

        If ds_Table.Tables("MT").Rows.Count > 0 Then
            Dim cr As DataRow
            For Each cr In ds_Table.Tables("MT").Rows
                ' Each machine row gets its own connExecute and transaction, committed before the
                ' next row is written.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into   TAP_TotalTimeMachine( " & _
                    " Y_, M_, P_, personID, MachineNo, TimeTotal,OT1,OT2,OT3,OT4,OT5,OT6 ) values (?,?,?,?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                ' Values are bound in the order of the twelve ? markers: year, month, period,
                ' person, machine, time share, then OT1 to OT6.
                cExecute.sqlParameter_Value("@P1", "I", _PeriodID.TSYear)
                cExecute.sqlParameter_Value("@P2", "I", _PeriodID.TSMonth)
                cExecute.sqlParameter_Value("@P3", "I", _PeriodID.TSPeriod)
                cExecute.sqlParameter_Value("@P4", "NM", TmpPersonID)
                cExecute.sqlParameter_Value("@P5", "NV", cr("MachineNo") & "")

                cExecute.sqlParameter_Value("@P6", "F", Format(Val(cr("T") & "") / div, "#.0000"))
                ' TotalTime adds the same rounded share that was just bound, so the remainder row
                ' below brings the stored shares up to 1.
                TotalTime += Format(Val(cr("T") & "") / div, "#.0000")
                cExecute.sqlParameter_Value("@P7", "F", Val(cr("OT1") & ""))
                cExecute.sqlParameter_Value("@P8", "F", Val(cr("OT2") & ""))
                cExecute.sqlParameter_Value("@P9", "F", Val(cr("OT3") & ""))
                cExecute.sqlParameter_Value("@P10", "F", Val(cr("OT4") & ""))
                cExecute.sqlParameter_Value("@P11", "F", Val(cr("OT5") & ""))
                cExecute.sqlParameter_Value("@P12", "F", Val(cr("OT6") & ""))


                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            Next
        End If
        ' A total of 1 or more adds no row; the remainder is credited to the login's machine
        ' number with all OT columns 0.
        If TotalTime < 1.0F Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " insert into   TAP_TotalTimeMachine( " & _
                " Y_, M_, P_, personID, MachineNo, TimeTotal,OT1,OT2,OT3,OT4,OT5,OT6 ) values (?,?,?,?,?,?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.sqlParameter_Value("@P1", "I", _PeriodID.TSYear)
            cExecute.sqlParameter_Value("@P2", "I", _PeriodID.TSMonth)
            cExecute.sqlParameter_Value("@P3", "I", _PeriodID.TSPeriod)
            cExecute.sqlParameter_Value("@P4", "NM", TmpPersonID)
            cExecute.sqlParameter_Value("@P5", "NV", M_Declared.LoginTime.Number_Machine & "")

            cExecute.sqlParameter_Value("@P6", "F", Format(1 - TotalTime, "#.0000"))

            cExecute.sqlParameter_Value("@P7", "F", 0)
            cExecute.sqlParameter_Value("@P8", "F", 0)
            cExecute.sqlParameter_Value("@P9", "F", 0)
            cExecute.sqlParameter_Value("@P10", "F", 0)
            cExecute.sqlParameter_Value("@P11", "F", 0)
            cExecute.sqlParameter_Value("@P12", "F", 0)


            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Processes one person's period, split at the latest salary change found. The first part ("N")
    ''' runs up to the day before the change; the second ("P") runs from the change day to the
    ''' original end. D holds work dates, T the late/early range and T2 the OT range. In each array,
    ''' (1)-(2) is the first part and (3)-(4) the second.
    ''' </summary>
    Sub CkObmevikMoney()
        Dim D(4), T(2), T2(4), PayPeriod_Loop(2) As Date
        Dim DateDetail(2) As Date
        Dim DeducH(2) As Integer
        Dim tD1 As Date
        Dim tD2 As Date
        Dim ckP As Boolean
        Dim ckT2 As Boolean
        Dim dr As DataRow
        DeducH(1) = 0
        DeducH(2) = 0
        ClrNEW()
        CP_Late = ""
        CP_Beforce = ""
        ObmevikEmp_N = ""
        ObmevikEmp_P = ""
        ' Type "M" staff use the DateM ranges and all others use DateD; DateDetail keeps the
        ' unsplit work range for CalLeave.
        If drEmp("TypeProcessSalary") & "" = "M" Then
            D(1) = DateM(1)
            D(2) = DateM(2)

            T(1) = DateM(1)
            T(2) = DateM(2)

            T2(1) = DateM(3)
            T2(2) = DateM(4)


            PayPeriod_Loop(1) = DateM(3)
            PayPeriod_Loop(2) = DateM(4)

        Else
            D(1) = DateD(1)
            D(2) = DateD(2)

            T(1) = DateD(1)
            T(2) = DateD(2)

            T2(1) = DateD(3)
            T2(2) = DateD(4)

            PayPeriod_Loop(1) = DateD(3)
            PayPeriod_Loop(2) = DateD(4)
        End If
        DateDetail(1) = D(1)
        DateDetail(2) = D(2)
        Try
            ds_Table.Tables("ObmevikSalary").Clear()
        Catch ex As Exception
        End Try
        ckP = False
        ' Type 195 skips both salary-change lookups and the type 141 count, so ckP and ckT2 stay
        ' False and only one part is processed.
        If M_Declared.LoginTime.TypeProcess = 195 Then
        Else
            ' An unset Date equals Nothing (the default date), so a missing range skips the
            ' lookup.
            If T(1) <> Nothing Then
                ' Ordered newest first, so Rows(0) is the last change in the range; earlier
                ' changes in the same range are not used.
                sqlStr = " Select PNT_ChangeSalary.ChangeDate as CD  ,PNT_ChangeSalary.TypeProcessOld ,PNT_ChangeSalary.TypeProcessNEW   " & _
                         " FROM  PNT_ChangeSalary   Where   " & _
                         " PNT_ChangeSalary.PersonID=" & TmpPersonID & "  " & _
                       " and (PNT_ChangeSalary.ChangeDate Between '" & M_Num.ConvertDate(T(1)) & "' AND '" & M_Num.ConvertDate(T(2)) & _
                     "') order by PNT_ChangeSalary.ChangeDate desc"
                da_Table.GetDataset(ds_Table, sqlStr, "ObmevikSalary", False)

                If ds_Table.Tables("ObmevikSalary").Rows.Count > 0 Then
                    ckP = True
                    dr = ds_Table.Tables("ObmevikSalary").Rows(0)
                    tD1 = CDate(dr("CD"))
                    ' Splits the work range. Example: a period of the 1st to the 30th with a
                    ' change on the 11th gives D(1)=1st, D(2)=10th, D(3)=11th, D(4)=30th.
                    D(1) = D(1)
                    D(4) = D(2)
                    D(2) = (tD1.AddDays(-1)).Date
                    D(3) = tD1.Date

                    ' The OT range is split the same way only when the change falls inside it; a
                    ' change on its first day leaves the first OT part as the single day T2(1).
                    If tD1.Date >= T2(1) And tD1.Date <= T2(2) Then
                        T2(1) = T2(1)
                        T2(4) = T2(2)
                        T2(2) = (tD1.AddDays(-1)).Date
                        T2(3) = tD1.Date
                        If T2(2) < T2(1) Then
                            T2(2) = T2(1)
                        End If
                    ElseIf M_Declared.LoginTime.TypeProcess = 64 Then
                        ' For type 64, a change before the OT range moves the whole range to the
                        ' second part; setting T2(1) to Nothing makes the first part skip _CalOT.
                        If T2(1) > tD1.Date Then
                            T2(3) = T2(1)
                            T2(4) = T2(2)
                            T2(1) = Nothing
                            T2(2) = Nothing
                        End If
                    End If
                    ' A change on the first day clamps D(2), and the jump skips DeducH, the type
                    ' 215 check and the second lookup. ckP stays True, so the second part is still
                    ' saved.
                    If D(2) < D(1) Then
                        D(2) = D(1)
                        GoTo L1
                    Else
                        ' In the example above, DeducH(1)=DateDiff(10th, 30th)=20 and
                        ' DeducH(2)=DateDiff(1st, 11th)=10, so each part's WorkDec is the day
                        ' count of the other part.
                        DeducH(1) = DateDiff(DateInterval.Day, D(2), D(4), FirstDayOfWeek.Sunday)
                        DeducH(2) = DateDiff(DateInterval.Day, D(1), D(3), FirstDayOfWeek.Sunday)
                    End If
                    If M_Declared.LoginTime.TypeProcess = 215 Then
                        Try
                            ' For type 215 only, an old type matching the given text with a new
                            ' type "M" sets ObmevikEmp_N to "D" and ObmevikEmp_P to "M"; a missing
                            ' column is ignored by the Try.
                            If Trim(dr("TypeProcessOld") & "") = "รายวัน" And Trim(dr("TypeProcessNEW") & "") = "M" Then
                                ObmevikEmp_N = "D"
                                ObmevikEmp_P = "M"
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
            ' This second lookup runs only when no work-range change was found and T2 was not
            ' already split. It splits T2 alone and sets ckT2, leaving D whole.
            If T2(3) = Nothing And ckP = False Then
                Try
                    ds_Table.Tables("ObmevikSalary").Clear()
                Catch ex As Exception
                End Try
                If T2(1) <> Nothing Then
                    sqlStr = " Select PNT_ChangeSalary.ChangeDate as CD , PNT_ChangeSalary.OldSalary  " & _
                             " FROM  PNT_ChangeSalary   Where   " & _
                             " PNT_ChangeSalary.PersonID=" & TmpPersonID & "  " & _
                           " and (PNT_ChangeSalary.ChangeDate Between '" & M_Num.ConvertDate(T2(1)) & "' AND '" & M_Num.ConvertDate(T2(2)) & _
                         "') order by PNT_ChangeSalary.ChangeDate desc"
                    da_Table.GetDataset(ds_Table, sqlStr, "ObmevikSalary", False)

                    If ds_Table.Tables("ObmevikSalary").Rows.Count > 0 Then
                        ckT2 = True
                        dr = ds_Table.Tables("ObmevikSalary").Rows(0)
                        tD2 = CDate(dr("CD"))

                        T2(1) = T2(1)
                        T2(4) = T2(2)
                        T2(2) = (tD2.AddDays(-1)).Date
                        T2(3) = tD2.Date
                    End If
                End If
            End If
L1:
            If M_Declared.LoginTime.TypeProcess = 141 Then
                ' SumInout counts type-3 in/out records from DateSumLateperYear up to the day
                ' before the period, plus Night_OT_VelnoRio. Cal_NoinoutGarbeno uses it as the
                ' year-to-date count.
                SumInout = ck_Noinout(DateSumLateperYear, D(1).AddDays(-1))

                Try
                    ' A missing Night_OT_VelnoRio column is ignored by the Try, leaving SumInout
                    ' as counted.
                    SumInout += Val(drEmp("Night_OT_VelnoRio") & "")
                Catch ex As Exception
                End Try
            End If
        End If
        ' First part: leave is calculated here only, and over the unsplit DateDetail range.
        _PeriodID.StatusType = "N"

        CalLeave(DateDetail(1), DateDetail(2))

        ' tD1 stays the default date when no change was found.
        _CalDate(D(1), D(2), tD1)
        ' The first OT part receives the change date that split it: tD2 from the OT-only lookup,
        ' otherwise tD1.
        If ckT2 = True Then
            If T2(1) <> Nothing Then
                _CalOT(T2(1), T2(2), tD2, T2(1))
            End If
        Else
            If T2(1) <> Nothing Then
                _CalOT(T2(1), T2(2), tD1, T2(1))
            End If
        End If
        ' Without a split, late/early totals go to this part. With a split, CKSumLateBeforcePeriod
        ' "N" puts them here and "P" puts them in the second part. The listed types use the
        ' PayPeriod_Loop range; failing that condition, types 53 and 93 have absence, shift and
        ' special amounts cleared instead.
        If ck_processAllIncombyDateOT Then
            If M_Declared.LoginTime.TypeProcess = 211 Or M_Declared.LoginTime.TypeProcess = 93 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Or M_Declared.LoginTime.TypeProcess = 55 Or M_Declared.LoginTime.TypeProcess = 56 Or M_Declared.LoginTime.TypeProcess = 53 Then
                If PayPeriod_Loop(1) <> Nothing And (drCompanySetup("CKSumLateBeforcePeriod") = "N" Or ckP = False) Then
                    Call CalLateBeforce(PayPeriod_Loop(1), PayPeriod_Loop(2))
                ElseIf M_Declared.LoginTime.TypeProcess = 53 Then
                    Call ClarABS_Shift_Leave(ckP)
                ElseIf M_Declared.LoginTime.TypeProcess = 93 Then
                    Call ClarABS_Shift_Leave(ckP)

                End If
            Else
                If T(1) <> Nothing And (drCompanySetup("CKSumLateBeforcePeriod") = "N" Or ckP = False) Then
                    Call CalLateBeforce(T(1), T(2))
                End If
            End If
        Else
            If T(1) <> Nothing And (drCompanySetup("CKSumLateBeforcePeriod") = "N" Or ckP = False) Then
                Call CalLateBeforce(T(1), T(2))
            End If
        End If
        ' Set only when the split left days after the first part.
        If DeducH(1) > 0 Then
            _PeriodID.WorkDec = DeducH(1)
        End If
        ' Type 46 with OT_per_Month above 0 calculates monthly OT over the whole OT range,
        ' rejoining T2(1) to T2(4) when it was split. Any error sets Special4 back to 0.
        If M_Declared.LoginTime.TypeProcess = 46 Then
            If Val(drEmp("OT_per_Month") & "") > 0 Then
                _PeriodID.Special4 = Val(drEmp("OT_per_Month") & "")
                Try
                    If T2(4) <> Nothing Then
                        _CalOT_perMonth(T2(1), T2(4))
                    Else
                        _CalOT_perMonth(T2(1), T2(2))
                    End If
                Catch ex As Exception
                    _PeriodID.Special4 = 0
                End Try
            End If
        End If


        ' CP_Late and CP_Beforce were emptied at the start of this method, so only text set since
        ' then is added.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera And _PeriodID.StatusType = "N" Then
            Call LateOldPeriod()
        End If

        If M_Declared.LoginTime.TypeProcess = 141 Then
            Call Cal_NoinoutGarbeno()
        End If
        ' Saves the first part; the second part's calculations must come after this call.
        Call SaveData_inDataBase(D(1), D(2), tD1)

        If M_Declared.LoginTime.TypeProcess = 122 And _PeriodID.StatusType = "N" Then
            Try
                ' Errors from VelvatraHoliday are ignored, so the second part still runs.
                Call VelvatraHoliday(PayPeriod_Loop(1), PayPeriod_Loop(2))
            Catch ex As Exception

            End Try
        End If

        ' Second part from the change day, with StatusType "P"; ClrNEW runs before any of its
        ' calculations.
        If ckP Then
            ClrNEW()
            _PeriodID.StatusType = "P"

            If D(3) <> Nothing Then
                _CalDate(D(3), D(4), tD1)
            End If
            If T2(3) <> Nothing Then
                ' The original T2(1) is passed as the last argument even for the second OT part.
                _CalOT(T2(3), T2(4), tD1, T2(1))
            End If
            If ck_processAllIncombyDateOT Then
                If M_Declared.LoginTime.TypeProcess = 211 Or M_Declared.LoginTime.TypeProcess = 93 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Or M_Declared.LoginTime.TypeProcess = 55 Or M_Declared.LoginTime.TypeProcess = 56 Or M_Declared.LoginTime.TypeProcess = 53 Then
                    ' Only setup "P" moves the late/early totals here. Otherwise types 53 and 93
                    ' clear amounts with ck True, which keeps their leave values.
                    If PayPeriod_Loop(1) <> Nothing And drCompanySetup("CKSumLateBeforcePeriod") = "P" Then
                        Call CalLateBeforce(PayPeriod_Loop(1), PayPeriod_Loop(2))
                    Else
                        If M_Declared.LoginTime.TypeProcess = 53 Then
                            Call ClarABS_Shift_Leave(ckP)
                        ElseIf M_Declared.LoginTime.TypeProcess = 93 Then
                            Call ClarABS_Shift_Leave(ckP)

                        End If

                    End If
                Else
                    If T(1) <> Nothing And drCompanySetup("CKSumLateBeforcePeriod") = "P" Then
                        Call CalLateBeforce(T(1), T(2))
                    End If
                End If
            Else
                If T(1) <> Nothing And drCompanySetup("CKSumLateBeforcePeriod") = "P" Then
                    Call CalLateBeforce(T(1), T(2))
                End If
            End If
            If DeducH(2) > 0 Then
                _PeriodID.WorkDec = DeducH(2)
            End If

            Call SaveData_inDataBase(D(3), D(4), tD1)
        Else
            ' OT-only split: no second work part is calculated, and SaveData_inDataBase gets
            ' Nothing dates.
            If ckT2 Then
                ClrNEW()
                _PeriodID.StatusType = "P"
                ' When type 46 has monthly OT, the whole OT range was already covered, so the
                ' second OT part is not recalculated.
                If M_Declared.LoginTime.TypeProcess = 46 And Val(drEmp("OT_per_Month") & "") > 0 Then

                Else
                    If T2(3) <> Nothing Then
                        _CalOT(T2(3), T2(4), tD2, T2(1))
                    End If
                End If
                Call SaveData_inDataBase(Nothing, Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds carried "hours:minutes" text to the late and early totals and carries whole hours out
    ''' of the minutes. Example: LateH 1, LateM 50 and CP_Late "0:25" give LateM 75, then LateH 2
    ''' and LateM 15. Text without a colon fails on tH(1) and is ignored by the Try.
    ''' </summary>
    Public Sub LateOldPeriod()
        If CP_Late <> "" Then
            Try
                Dim tH() As String = Split(CP_Late, ":")
                _PeriodID.LateM += Val(tH(1) & "")
                _PeriodID.LateH += (Val(tH(0) & "") + _PeriodID.LateM \ 60)
                _PeriodID.LateM = _PeriodID.LateM Mod 60
            Catch ex As Exception
            End Try
        End If
        If CP_Beforce <> "" Then
            Try
                Dim tH() As String = Split(CP_Beforce, ":")
                _PeriodID.EarlyM += Val(tH(1) & "")
                _PeriodID.EarlyH += (Val(tH(0) & "") + _PeriodID.EarlyM \ 60)
                _PeriodID.EarlyM = _PeriodID.EarlyM Mod 60
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Turns this period's type-3 count into absent days. Above 3, each record past the third
    ''' counts; otherwise records count only once SumInout plus this period passes 12. Example:
    ''' SumInout 11 and chW 3 add 2 days, and chW 5 adds 2 whatever SumInout is. Leave(19) and
    ''' Leave(20) store the two counts.
    ''' </summary>
    Public Sub Cal_NoinoutGarbeno()
        Dim TCh As Integer, chW As Integer = ck_Noinout(_PeriodID.SDate, _PeriodID.TDate)
        If chW > 3 Then
            _PeriodID.AbsentD += (chW - 3)
        Else
            If SumInout > 12 Then
                _PeriodID.AbsentD += chW
            ElseIf SumInout + chW > 12 Then
                TCh = SumInout + chW - 12
                _PeriodID.AbsentD += TCh
            End If
        End If
        _PeriodID.Leave(19) = SumInout
        _PeriodID.Leave(20) = chW
    End Sub
    ''' <summary>
    ''' Counts the person's TAP_TimeInOut rows of type 3 that are not marked deleted between the two
    ''' dates, matched by card. It returns 0 when there are none; duplicate records each count.
    ''' </summary>
    Public Function ck_Noinout(ByVal T1 As Date, ByVal t2 As Date) As Integer
        ck_Noinout = 0

        Dim W As String
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try
        W = "  and TAP_TimeInOut.ID_SInOut=3 " & _
        " and   TAP_TimeInOut.StatusDel=0  " & _
        " and  (TAP_TimeInOut.DateI between '" & _
        M_Num.ConvertDate(T1) & "' and '" & _
        M_Num.ConvertDate(t2) & _
        "') "
        sqlStr = "  SELECT  TAP_TimeInOut.ID_Card  " & _
                 "FROM   TAP_TimeInOut    INNER JOIN  " & _
                 " PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID  " & _
                 " Where PNT_Person.Personid=" & TmpPersonID & W
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            ck_Noinout = ds_Table.Tables("ckLeave").Rows.Count
        End If
    End Function

    ''' <summary>
    ''' Zeroes absence, food, shift and Special1 to Special4 on _PeriodID; the leave fields are kept
    ''' only for type 53 when ck is True.
    ''' </summary>
    Sub ClarABS_Shift_Leave(ByVal ck As Boolean)
        _PeriodID.AbsentD = 0
        _PeriodID.AbsentH = 0
        _PeriodID.AbsentM = 0
        If M_Declared.LoginTime.TypeProcess = 53 And ck Then
        Else
            _PeriodID.LeaveDD = 0
            _PeriodID.LeaveDH = 0
            _PeriodID.LeaveDM = 0
            _PeriodID.LeaveID = 0
            _PeriodID.LeaveIH = 0
            _PeriodID.LeaveIM = 0
        End If
        _PeriodID.FoodN = 0
        _PeriodID.ShiftN = 0
        _PeriodID.Special1 = 0
        _PeriodID.Special2 = 0
        _PeriodID.Special3 = 0
        _PeriodID.Special4 = 0

    End Sub

End Class
