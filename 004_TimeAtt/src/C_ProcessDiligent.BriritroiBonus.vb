' Computes and stores one employee's diligence bonus for a pay period, from the employee row drEmp
' and the rule row drDiligent held on the class. The base amount comes from the rule's
' Diligent_Type: a fixed sum, a percentage of salary, both together, or a step level that rises by
' one from the level found in the TAP_Diligent row for the (1) period keys. In the default mode,
' the amount is then tested against a run of attendance limits, using flags and counts gathered on
' C_Diligent, and any limit that is reached sets it to 0. When CK_reduceLevel is set, those tests
' are skipped. Instead, per-day charges parsed from CaseZalneTor are summed from TAM_TimeDay
' queries, several conditions cancel the bonus, and the result is floored at zero while TmpStr
' collects a remark. Unless the method exits early, it ends by saving C_Diligent, and string
' comparisons in the file ignore case because of Option Compare Text.
Option Compare Text
Option Explicit On
Partial Public Class C_ProcessDiligent


    ''' <summary>
    ''' Expects drEmp, TDate(1) and TDate(2), the _Month, _Period and _Year arrays and TmpPersonID
    ''' to be set on the class before the call. It fills a fresh C_Diligent and ends in
    ''' SaveData_inDataBase unless one of the early exits below is taken.
    ''' </summary>
    Public Sub C_Cal_Briritroi()
        tmpSpElnozo = 0
        ' A new Tmp_diligernt is made on each call, so no values set on the previous object carry
        ' into this run.
        C_Diligent = New Tmp_diligernt
        ' DeleteData_inDataBase runs before any check, so it also comes before the early exits
        ' below, which save nothing.
        DeleteData_inDataBase()
        Dim i As Integer
        Dim B_DiligentJ As Double
        ' TmpStr collects the remark text, which the deduction mode builds as comma-led pieces, so
        ' it must start empty.
        TmpStr = ""
        sp_str = ""
        Try
            ' An employee whose StartDate is after TDate(1) and on or before TDate(2) gets a saved
            ' record with amount 0 and level 0, and nothing more is computed. Example: with
            ' TDate(1) on the 1st and TDate(2) on the 30th, a start on the 15th qualifies, but a
            ' start on the 1st does not, because the lower bound is strict.
            If drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date Then
                C_Diligent.ID_Diligent = drEmp("ID_Diligent")
                C_Diligent.Diligent_Month = _Month(2)
                C_Diligent.Diligent_Period = _Period(2)
                C_Diligent.Diligent_Year = _Year(2)
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
                tmpSpElnozo = 0
                SaveData_inDataBase()
                Exit Sub
            End If
        Catch ex As Exception
            ' Any error in the start-date test, such as a StartDate with no date value, ends the
            ' method without saving.
            Exit Sub
        End Try


        ' Appending "" turns a DBNull ID_Diligent into an empty string, so both blank and null
        ' mean no rule applies and the method exits without saving.
        If drEmp("ID_Diligent") & "" = "" Then Exit Sub
        ' drDiligent is read from here on but is not assigned in this method, so it must already
        ' describe the rule for this ID_Diligent when the checks below run.
        FindShift(drEmp("ID_Diligent"))
        C_Diligent.ID_Diligent = drEmp("ID_Diligent")
        ' The record is keyed by the (2) entries of the month, period and year arrays, while the
        ' step-level lookups further down read the row under the (1) entries.
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)


        ' With CK_reduceLevel set, the attendance gathering calls are skipped, and that mode takes
        ' its figures from its own TAM_TimeDay queries further down.
        If drDiligent("CK_reduceLevel") = True Then
        Else

            ' These calls run before the amount is chosen, and the cancel rules further down read
            ' the flags and counts left on C_Diligent. The absence, missing-clock and break-clock
            ' calls are made only when their rule flag is on, while the lateness, early-leaving
            ' and day calls always run.
            ck_Leave()

            If drDiligent("ck_Absent") = True Then ck_Abs()
            If drDiligent("cK_NoIN") = True Then ck_TimeIn()
            If drDiligent("cK_NoInBreak") = True Then ck_TimeinBreak()
            If drDiligent("cK_NoOut") = True Then ck_TimeOut()
            If drDiligent("cK_NoOutBreak") = True Then ck_TimeOutBreak()

            Call ck_Late() '-------------สาย------------
            Call ck_LateBreak()
            Call ck_Early()
            Call ck_EarlyBreak()

            ck_DayDEC()
            Call ck_Day()
        End If
        '''''เงินขยัน
        C_Diligent.B_Level = 0

        ' Diligent_Type picks how the base amount is found, and a type that matches no case leaves
        ' B_DiligentJ at its default of 0. Under Option Compare Text, "f" matches "F" as well.
        Select Case drDiligent("Diligent_Type")
            Case "F" : B_DiligentJ = Val(drDiligent("Diligent_B1") & "") '----ค่าจ้าง--
            Case "P"
                ' For monthly-paid staff, Salary is first divided by LoginTime.D_PM and
                ' Diligent_B1 is a percentage of that. Example: Salary 15000, D_PM 30 and B1 10
                ' give 15000 / 30 * 0.10 = 50. For other staff, B1 is a percentage of Salary
                ' itself, and a B1 of 0 or less gives 0.
                If drEmp("TypeProcessSalary") = "M" Then
                    B_DiligentJ = Val(drEmp("Salary") & "") / LoginTime.D_PM * (Val(drDiligent("Diligent_B1") & "") / 100)
                ElseIf Val(drDiligent("Diligent_B1") & "") > 0 Then
                    B_DiligentJ = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                Else
                    B_DiligentJ = 0
                End If
            Case "FP"
                If drEmp("TypeProcessSalary") = "M" Then
                    ' Example: a day rate of 15000 / 30 = 500 with Diligent_B2 of 50 (percent)
                    ' gives 250, and the fixed Diligent_B1 is then added.
                    B_DiligentJ = drEmp("Salary") / LoginTime.D_PM * (Val(drDiligent("Diligent_B2") & "") / 100)
                Else
                    ' For staff not paid monthly, Diligent_B2 is a percentage of Salary. Example:
                    ' Salary 400 and B2 25 give 100, and the fixed B1 is then added.
                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        B_DiligentJ = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        B_DiligentJ = 0
                    End If
                End If
                ' B1 is added in both salary cases, so with B2 at 0 this type pays the same as
                ' type F.
                B_DiligentJ = B_DiligentJ + Val(drDiligent("Diligent_B1") & "")
            Case "C"
                ' TL is the step level. It is 1 when no row is found for the (1) keys, and
                ' otherwise 1 plus the B_Level stored in that row. Example: a stored B_Level of 3
                ' gives TL 4 and the amount in Diligent_B4, and a stored 0 starts again at 1.
                Dim TL As Integer = 1
                Try
                    ' Tables("ckLeave") gives Nothing before the table first exists, so Clear sits
                    ' in an empty Try. Clearing keeps rows from an earlier lookup out of this one.
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception : End Try
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and " & _
                         " TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                ' GetDataset fills ckLeave with this person's TAP_Diligent rows for the (1) year,
                ' period and month, and only the first row is read.
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    TL = TL + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                    ' The level is capped at 12 unless Diligent_B21 holds a positive amount, which
                    ' opens levels 13 to 24. Example: a stored 12 with B21 = 0 stays at 12 and
                    ' pays B12, while with B21 = 500 it becomes 13 and pays 500.
                    If Val(drDiligent("Diligent_B21") & "") <= 0 Then
                        If TL > 12 Then TL = 12
                    Else
                        If TL > 24 Then TL = 24
                    End If
                End If
                ' Levels 1 to 12 map to Diligent_B1 to B12, and levels 13 to 24 map to
                ' Diligent_B21 to B212. A TL below 1, from a negative stored level, falls to Case
                ' Else and pays 0.
                Select Case TL
                    Case 1 : B_DiligentJ = Val(drDiligent("Diligent_B1") & "") '----ค่าจ้าง--
                    Case 2 : B_DiligentJ = Val(drDiligent("Diligent_B2") & "")
                    Case 3 : B_DiligentJ = Val(drDiligent("Diligent_B3") & "")
                    Case 4 : B_DiligentJ = Val(drDiligent("Diligent_B4") & "")
                    Case 5 : B_DiligentJ = Val(drDiligent("Diligent_B5") & "")
                    Case 6 : B_DiligentJ = Val(drDiligent("Diligent_B6") & "")
                    Case 7 : B_DiligentJ = Val(drDiligent("Diligent_B7") & "")
                    Case 8 : B_DiligentJ = Val(drDiligent("Diligent_B8") & "")
                    Case 9 : B_DiligentJ = Val(drDiligent("Diligent_B9") & "")
                    Case 10 : B_DiligentJ = Val(drDiligent("Diligent_B10") & "")
                    Case 11 : B_DiligentJ = Val(drDiligent("Diligent_B11") & "")
                    Case 12 : B_DiligentJ = Val(drDiligent("Diligent_B12") & "")
                    Case 13 : B_DiligentJ = Val(drDiligent("Diligent_B21") & "")
                    Case 14 : B_DiligentJ = Val(drDiligent("Diligent_B22") & "")
                    Case 15 : B_DiligentJ = Val(drDiligent("Diligent_B23") & "")
                    Case 16 : B_DiligentJ = Val(drDiligent("Diligent_B24") & "")
                    Case 17 : B_DiligentJ = Val(drDiligent("Diligent_B25") & "")
                    Case 18 : B_DiligentJ = Val(drDiligent("Diligent_B26") & "")
                    Case 19 : B_DiligentJ = Val(drDiligent("Diligent_B27") & "")
                    Case 20 : B_DiligentJ = Val(drDiligent("Diligent_B28") & "")
                    Case 21 : B_DiligentJ = Val(drDiligent("Diligent_B29") & "")
                    Case 22 : B_DiligentJ = Val(drDiligent("Diligent_B210") & "")
                    Case 23 : B_DiligentJ = Val(drDiligent("Diligent_B211") & "")
                    Case 24 : B_DiligentJ = Val(drDiligent("Diligent_B212") & "")
                    Case Else
                        B_DiligentJ = 0
                End Select
                ' C_Diligent.B_Level keeps TL even when a cancel rule below sets the amount to 0.
                ' Only the deduction mode resets the level, and only when its result goes below
                ' zero.
                C_Diligent.B_Level = TL
            Case "C1"
                ' Uses the same level lookup as type C, but the cap is always 12. The service-age
                ' test below chooses which set of twelve amounts is used.
                Dim TL As Integer = 1
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception : End Try
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and " & _
                         " TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    TL = TL + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                    If TL > 12 Then TL = 12
                End If

                Dim W_Age As Double
                Try
                    ' Val reads a leading number from workage, and if the read throws, the age
                    ' counts as 0 so the first amount set is used.
                    W_Age = Val(drEmp("workage") & "")
                Catch ex As Exception
                    W_Age = 0
                End Try

                ' Ages up to and including Diligent_Age use Diligent_B1 to B12, and greater ages
                ' use Diligent_B21 to B212 at the same level. Example: with Diligent_Age 2, a
                ' workage of 2.5 at level 3 pays Diligent_B23.
                If W_Age <= Val(drDiligent("Diligent_Age") & "") Then
                    Select Case TL
                        Case 1 : B_DiligentJ = Val(drDiligent("Diligent_B1") & "") '----ค่าจ้าง--
                        Case 2 : B_DiligentJ = Val(drDiligent("Diligent_B2") & "")
                        Case 3 : B_DiligentJ = Val(drDiligent("Diligent_B3") & "")
                        Case 4 : B_DiligentJ = Val(drDiligent("Diligent_B4") & "")
                        Case 5 : B_DiligentJ = Val(drDiligent("Diligent_B5") & "")
                        Case 6 : B_DiligentJ = Val(drDiligent("Diligent_B6") & "")
                        Case 7 : B_DiligentJ = Val(drDiligent("Diligent_B7") & "")
                        Case 8 : B_DiligentJ = Val(drDiligent("Diligent_B8") & "")
                        Case 9 : B_DiligentJ = Val(drDiligent("Diligent_B9") & "")
                        Case 10 : B_DiligentJ = Val(drDiligent("Diligent_B10") & "")
                        Case 11 : B_DiligentJ = Val(drDiligent("Diligent_B11") & "")
                        Case 12 : B_DiligentJ = Val(drDiligent("Diligent_B12") & "")
                        Case Else
                            B_DiligentJ = 0
                    End Select
                Else
                    Select Case TL
                        Case 1 : B_DiligentJ = Val(drDiligent("Diligent_B21") & "")
                        Case 2 : B_DiligentJ = Val(drDiligent("Diligent_B22") & "")
                        Case 3 : B_DiligentJ = Val(drDiligent("Diligent_B23") & "")
                        Case 4 : B_DiligentJ = Val(drDiligent("Diligent_B24") & "")
                        Case 5 : B_DiligentJ = Val(drDiligent("Diligent_B25") & "")
                        Case 6 : B_DiligentJ = Val(drDiligent("Diligent_B26") & "")
                        Case 7 : B_DiligentJ = Val(drDiligent("Diligent_B27") & "")
                        Case 8 : B_DiligentJ = Val(drDiligent("Diligent_B28") & "")
                        Case 9 : B_DiligentJ = Val(drDiligent("Diligent_B29") & "")
                        Case 10 : B_DiligentJ = Val(drDiligent("Diligent_B210") & "")
                        Case 11 : B_DiligentJ = Val(drDiligent("Diligent_B211") & "")
                        Case 12 : B_DiligentJ = Val(drDiligent("Diligent_B212") & "")
                        Case Else
                            B_DiligentJ = 0
                    End Select

                End If
                C_Diligent.B_Level = TL
        End Select

        ' In the default mode, the amount from the type is now tested against the attendance
        ' rules. Each rule can only set it to 0; none lowers it partly.
        If drDiligent("CK_reduceLevel") = True Then
        Else

            ' Leave types 1 to ck_countLeave are tested by building the column names ck_L1, L1_B
            ' and so on, and C_Diligent.ck_Leave(i) must also be set. A positive limit cancels the
            ' bonus once C_Leave(i) reaches it, and a limit of 0 or blank cancels it on any leave
            ' of that type. Example: L2_B = 3 with C_Leave(2) = 2 keeps the bonus, and 3 cancels
            ' it.
            For i = 1 To ck_countLeave
                If drDiligent("ck_L" & i) = True And C_Diligent.ck_Leave(i) = True Then
                    If Val(drDiligent("L" & i & "_B") & "") > 0 Then
                        If C_Diligent.C_Leave(i) >= Val(drDiligent("L" & i & "_B") & "") Then B_DiligentJ = 0
                    Else
                        B_DiligentJ = 0
                    End If
                End If
            Next

            ' Absence follows the same pattern. Both the rule flag and the C_Diligent flag must be
            ' set, C_Abs is then compared with Absent_B, and a limit of 0 or blank cancels on any
            ' absence.
            If drDiligent("ck_Absent") = True And C_Diligent.ck_Abs = True Then
                If Val(drDiligent("Absent_B") & "") > 0 Then
                    If C_Diligent.C_Abs >= Val(drDiligent("Absent_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            ' Under the P82_Telnenex process type, missing clock-ins and clock-outs are summed
            ' against NoIN_B alone, and NoOut_B is not read. Example: 1 missing in plus 1 missing
            ' out with NoIN_B = 2 cancels the bonus. The sum is tested only when the no-in rule
            ' and flag are both set.
            If LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then
                If drDiligent("cK_NoIN") = True And C_Diligent.ck_NoIn = True Then
                    If Val(drDiligent("NoIN_B") & "") > 0 Then
                        If C_Diligent.c_NoIn + C_Diligent.C_NoOut >= Val(drDiligent("NoIN_B") & "") Then B_DiligentJ = 0
                    Else
                        B_DiligentJ = 0
                    End If
                End If
            Else
                ' Other process types test missing clock-ins against NoIN_B and missing clock-outs
                ' against NoOut_B separately.
                If drDiligent("cK_NoIN") = True And C_Diligent.ck_NoIn = True Then
                    If Val(drDiligent("NoIN_B") & "") > 0 Then
                        If C_Diligent.c_NoIn >= Val(drDiligent("NoIN_B") & "") Then B_DiligentJ = 0
                    Else
                        B_DiligentJ = 0
                    End If
                End If
                If drDiligent("cK_NoOut") = True And C_Diligent.ck_NoOut = True Then
                    If Val(drDiligent("NoOut_B") & "") > 0 Then
                        If C_Diligent.C_NoOut >= Val(drDiligent("NoOut_B") & "") Then B_DiligentJ = 0
                    Else
                        B_DiligentJ = 0
                    End If
                End If
            End If


            ' CountAddTimeinout sets the threshold for the value ck_NoinoutTisumit returns. A 0,
            ' blank or error while reading becomes 1, so any return of 1 or more cancels the
            ' bonus. This test needs no rule flag and always runs in this mode.
            Dim cc As Integer
            Try
                cc = Val(drDiligent("CountAddTimeinout") & "")
                If cc = 0 Then cc = 1
            Catch ex As Exception
                cc = 1
            End Try
            If ck_NoinoutTisumit() >= cc Then
                B_DiligentJ = 0
            End If

            ' The break clock-in and break clock-out rules use the same limit pattern: a positive
            ' limit cancels at that count, and 0 or blank cancels on any occurrence.
            If drDiligent("cK_NoInBreak") = True And C_Diligent.ck_NoInBreak = True Then
                If Val(drDiligent("NoInBreak_B") & "") > 0 Then
                    If C_Diligent.c_NoInBreak >= Val(drDiligent("NoInBreak_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            If drDiligent("cK_NoOutBreak") = True And C_Diligent.ck_NoOutBreak = True Then
                If Val(drDiligent("NoOutBreak_B") & "") > 0 Then
                    If C_Diligent.c_NoOutBreak >= Val(drDiligent("NoOutBreak_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If
            '-------สาย------ 
            If drDiligent("cK_Late") = True And C_Diligent.ck_Late = True Then
                ' S_Late is compared with Late_B. Example: Late_B 3 with S_Late 2 keeps the bonus,
                ' and 3 cancels it.
                If Val(drDiligent("Late_B") & "") > 0 Then
                    If C_Diligent.S_Late >= Val(drDiligent("Late_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            If drDiligent("cK_Latebreak") = True And C_Diligent.ck_LateBreak = True Then
                If Val(drDiligent("Latebreak_B") & "") > 0 Then
                    If C_Diligent.S_LateBreak >= Val(drDiligent("Latebreak_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            If drDiligent("cK_Earlybreak") = True And C_Diligent.ck_EarlyBreak = True Then
                If Val(drDiligent("Earlybreak_B") & "") > 0 Then
                    If C_Diligent.S_EarlyBreak >= Val(drDiligent("Earlybreak_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            If drDiligent("cK_Early") = True And C_Diligent.ck_Early = True Then
                If Val(drDiligent("Early_B") & "") > 0 Then
                    If C_Diligent.S_Early >= Val(drDiligent("Early_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            ' The total-minute rules reuse the ck_Late, ck_LateBreak, ck_EarlyBreak and ck_Early
            ' flags but compare the C_ counters, so a count limit and a total limit can both apply
            ' to the same lateness.
            If drDiligent("cK_LatetotalMinute") = True And C_Diligent.ck_Late = True Then
                If Val(drDiligent("LatetotalMinute_B") & "") > 0 Then
                    If C_Diligent.C_Late >= Val(drDiligent("LatetotalMinute_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            If drDiligent("cK_LateBreaktotalMinute") = True And C_Diligent.ck_LateBreak = True Then
                If Val(drDiligent("LateBreaktotalMinute_B") & "") > 0 Then
                    If C_Diligent.C_LateBreak >= Val(drDiligent("LateBreaktotalMinute_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            If drDiligent("cK_EarlyBreakTotalMinute") = True And C_Diligent.ck_EarlyBreak = True Then
                If Val(drDiligent("EarlyBreakTotalMinute_B") & "") > 0 Then
                    If C_Diligent.C_EarlyBreak >= Val(drDiligent("EarlyBreakTotalMinute_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            If drDiligent("cK_Earlytotalminute") = True And C_Diligent.ck_Early = True Then
                If Val(drDiligent("Earlytotalminute_B") & "") > 0 Then
                    If C_Diligent.C_Early >= Val(drDiligent("Earlytotalminute_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If
            If drDiligent("cK_Earlytotalminute") = True And C_Diligent.ck_Early = True Then
                If Val(drDiligent("Earlytotalminute_B") & "") > 0 Then
                    If C_Diligent.C_Early >= Val(drDiligent("Earlytotalminute_B") & "") Then B_DiligentJ = 0
                Else
                    B_DiligentJ = 0
                End If
            End If

            ' Ck_DayDec cancels the bonus with no rule flag or limit.
            If C_Diligent.Ck_DayDec Then B_DiligentJ = 0
        End If


        ' In the default mode this is the final amount. In the deduction mode it is the starting
        ' amount that the steps below reduce or cancel.
        C_Diligent.B_Diligent = B_DiligentJ


        ' The deduction mode counts days per category in TAM_TimeDay between TDate(1) and
        ' TDate(2). It adds per-day charges from BririTro to arrLeave and subtracts the total at
        ' the end.
        If drDiligent("CK_reduceLevel") = True Then

            ' DvHoliday filters the TAM_Holiday table, which must already be loaded in ds_Table. A
            ' day is charged at the weekend or holiday rate when its DATEPART weekday is 1 or 7
            ' (Sunday or Saturday under the SQL Server default DATEFIRST) or when a holiday row
            ' has its date.
            Dim DvHoliday As DataView = New DataView(ds_Table.Tables("TAM_Holiday"))
            TmpStr = ""
            Try
                ' Every amount is cleared first, because the Try below stops at the first missing
                ' part of CaseZalneTor. Any amount with no part in the string then stays 0.
                ' Example: "100/50/20" fills BririTro(1) to BririTro(3), and BririTro(4) to
                ' BririTro(14) remain 0.
                For i = 0 To 15
                    BririTro(i) = 0
                Next
                ' The parts are separated by "/", and part k goes to BririTro(k+1). Example:
                ' "100/50" gives BririTro(1) = 100 and BririTro(2) = 50.
                Dim caseParts As String() = Split(drDiligent("CaseZalneTor"), "/")
                BririTro(1) = caseParts(0) & ""
                BririTro(2) = caseParts(1) & ""
                BririTro(3) = caseParts(2) & ""
                BririTro(4) = caseParts(3) & ""
                BririTro(5) = caseParts(4) & ""
                BririTro(6) = caseParts(5) & ""
                BririTro(7) = caseParts(6) & ""
                BririTro(8) = caseParts(7) & ""
                BririTro(9) = caseParts(8) & ""
                BririTro(10) = caseParts(9) & ""
                BririTro(11) = caseParts(10) & ""
                BririTro(12) = caseParts(11) & ""
                BririTro(13) = caseParts(12) & ""
                BririTro(14) = caseParts(13) & ""
            Catch ex As Exception
            End Try

            ' arrLeave sums every per-day charge of this mode, and it is subtracted from the
            ' amount only at the end, after every cancel check.
            Dim arrLeave As Double = 0
            'ลาป่วยไม่มีใบรับรองแพทย์ หักจ่ายจริง
            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ' Sick leave days with Doc_Sick = 0 and a value in LeaveI2 or LeaveD2 are charged
            ' BririTro(1) per ordinary day and BririTro(2) per weekend or holiday day. Both counts
            ' go into TmpStr as N and H.
            Dim ckLeave As String = " and (Doc_Sick=0 ) and " & _
                                 "  ( LeaveI2 >0 or LeaveD2 >0 )  " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay , DATEPART(weekday,WorkDay) AS DatePartInt  From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            If ds_Table.Tables("ckDay").Rows.Count > 0 Then
                Dim co1 As Integer = 0
                Dim co2 As Integer = 0
                ' co1 counts ordinary weekdays and co2 counts weekend or holiday days, and the
                ' same split is repeated for each category below.
                For Each dr As DataRow In ds_Table.Tables("ckDay").Rows
                    If dr("DatePartInt") = 1 Or dr("DatePartInt") = 7 Then
                        co2 = co2 + 1
                    Else
                        DvHoliday.RowFilter = "Holiday_Date='" & ConvertDateF(dr("WorkDay")) & "'"
                        If DvHoliday.Count > 0 Then
                            co2 = co2 + 1
                        Else
                            co1 = co1 + 1
                        End If
                    End If
                Next
                If (co1 > 0) Or (co2 > 0) Then
                    ' Example: 2 ordinary days and 1 holiday, with BririTro(1) = 100 and BririTro(2)
                    ' = 0, deduct 200.
                    arrLeave = arrLeave + (co1 * BririTro(1)) '----หักตามจริง
                    arrLeave = arrLeave + (co2 * BririTro(2)) '----หักฟรี
                    TmpStr = TmpStr & ",ลาป่วยไม่มีใบรับรองแพทย์(N=" & co1 & "/H=" & co2 & ")"
                End If
            End If
            ' ลากิจ
            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ' For LeaveI3 or LeaveD3 days, only the weekend and holiday count is charged, at
            ' BririTro(3). Ordinary days are counted but add nothing, and TmpStr shows only co2.
            ckLeave = " and  ( LeaveI3 >0 or LeaveD3 >0 )  " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay , DATEPART(weekday,WorkDay) AS DatePartInt  From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            If ds_Table.Tables("ckDay").Rows.Count > 0 Then
                Dim co1 As Integer = 0
                Dim co2 As Integer = 0
                For Each dr As DataRow In ds_Table.Tables("ckDay").Rows
                    If dr("DatePartInt") = 1 Or dr("DatePartInt") = 7 Then
                        co2 = co2 + 1
                    Else
                        DvHoliday.RowFilter = "Holiday_Date='" & ConvertDateF(dr("WorkDay")) & "'"
                        If DvHoliday.Count > 0 Then
                            co2 = co2 + 1
                        Else
                            co1 = co1 + 1
                        End If
                    End If
                Next
                If (co1 > 0) Or (co2 > 0) Then
                    arrLeave = arrLeave + (co2 * BririTro(3)) '----หักฟรี
                    TmpStr = TmpStr & ",ลากิจ( " & co2 & ")"
                End If
            End If
            ' ลากิจ ไม่ได้รับค่าจ้าง  L ทั้งหมด
            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ' LeaveI5 or LeaveD5 days are charged at both rates, BririTro(4) per ordinary day and
            ' BririTro(5) per weekend or holiday day. Example: 2 ordinary days and 1 holiday at
            ' 100 and 50 add 250.
            ckLeave = "  and   ( LeaveI5 >0 or LeaveD5 >0 )  " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay , DATEPART(weekday,WorkDay) AS DatePartInt  From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            If ds_Table.Tables("ckDay").Rows.Count > 0 Then
                Dim co1 As Integer = 0
                Dim co2 As Integer = 0
                For Each dr As DataRow In ds_Table.Tables("ckDay").Rows
                    If dr("DatePartInt") = 1 Or dr("DatePartInt") = 7 Then
                        co2 = co2 + 1
                    Else
                        DvHoliday.RowFilter = "Holiday_Date='" & ConvertDateF(dr("WorkDay")) & "'"
                        If DvHoliday.Count > 0 Then
                            co2 = co2 + 1
                        Else
                            co1 = co1 + 1
                        End If
                    End If
                Next
                If (co1 > 0) Or (co2 > 0) Then
                    arrLeave = arrLeave + (co1 * BririTro(4)) '----หักตามจริง
                    arrLeave = arrLeave + (co2 * BririTro(5)) '----หักฟรี
                    TmpStr = TmpStr & ",ลากิจไม่ได้รับค่าจ้าง(" & co1 & "/" & co2 & ")"
                End If

            End If

            ' ลาอื่น ๆ ----- 
            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ' LeaveI4 or LeaveD4 days are charged only for weekend and holiday days, at
            ' BririTro(6).
            ckLeave = "  and   ( LeaveI4 >0 or LeaveD4 >0 )  " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay , DATEPART(weekday,WorkDay) AS DatePartInt  From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            If ds_Table.Tables("ckDay").Rows.Count > 0 Then
                Dim co1 As Integer = 0
                Dim co2 As Integer = 0
                For Each dr As DataRow In ds_Table.Tables("ckDay").Rows
                    If dr("DatePartInt") = 1 Or dr("DatePartInt") = 7 Then
                        co2 = co2 + 1
                    Else
                        DvHoliday.RowFilter = "Holiday_Date='" & ConvertDateF(dr("WorkDay")) & "'"
                        If DvHoliday.Count > 0 Then
                            co2 = co2 + 1
                        Else
                            co1 = co1 + 1
                        End If
                    End If
                Next
                If (co1 > 0) Or (co2 > 0) Then
                    arrLeave = arrLeave + (co2 * BririTro(6)) '----หักฟรี
                    TmpStr = TmpStr & ",ลา Extra(" & co2 & ")"
                End If
            End If

            ' ลาพักร้อน
            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ' LeaveI1 or LeaveD1 days are likewise charged only for weekend and holiday days, at
            ' BririTro(7).
            ckLeave = "  and   ( LeaveI1 >0 or LeaveD1 >0 )  " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay , DATEPART(weekday,WorkDay) AS DatePartInt  From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            If ds_Table.Tables("ckDay").Rows.Count > 0 Then
                Dim co1 As Integer = 0
                Dim co2 As Integer = 0
                For Each dr As DataRow In ds_Table.Tables("ckDay").Rows
                    If dr("DatePartInt") = 1 Or dr("DatePartInt") = 7 Then
                        co2 = co2 + 1
                    Else
                        DvHoliday.RowFilter = "Holiday_Date='" & ConvertDateF(dr("WorkDay")) & "'"
                        If DvHoliday.Count > 0 Then
                            co2 = co2 + 1
                        Else
                            co1 = co1 + 1
                        End If
                    End If
                Next
                If (co1 > 0) Or (co2 > 0) Then
                    arrLeave = arrLeave + (co2 * BririTro(7)) '----หักฟรี
                    TmpStr = TmpStr & ",ลาพักร้อน(" & co2 & ")"
                End If
            End If

            ' ขาดงาน 
            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ' Any day with C_DayAbs_D above 0 sets the amount to 0 at once. The charges in
            ' arrLeave are still subtracted later, so a positive total takes the result below
            ' zero, which also resets the level.
            ckLeave = " and (C_DayAbs_D > 0 ) " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            If ds_Table.Tables("ckDay").Rows.Count > 0 Then
                TmpStr = TmpStr & ",ขาดงาน " & ds_Table.Tables("ckDay").Rows.Count
                C_Diligent.B_Diligent = 0
            End If
            ' High Temp
            Try


                ds_Table.Tables("TAP_Request_Heat").Clear()
            Catch ex As Exception : End Try
            ckLeave = " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            ' Checks days listed in TAP_Request_Heat whose Money column equals this ID_Diligent
            ' and whose TAM_TimeDay row is marked TypeOT 'N'. The first such day with absence or
            ' any leave cancels the bonus, and its date goes into TmpStr.
            sqlStr = "SELECT TAM_TimeDay.WorkDay, TAM_TimeDay.TimeIN, TAM_TimeDay.TimeOut," & _
                     " TAM_TimeDay.TypeOT, TAM_TimeDay.TLeaveD, TAM_TimeDay.TLeaveI, " & _
                     " TAM_TimeDay.C_DayAbs_D  " & _
                     "FROM   TAP_Request_Heat INNER JOIN " & _
                     " TAM_TimeDay ON TAP_Request_Heat.Date = TAM_TimeDay.WorkDay  " & _
                     "Where   TAP_Request_Heat.Money=" & drEmp("ID_Diligent") & " and      TAM_TimeDay.TypeOT='N' and  TAM_TimeDay.Personid=" & TmpPersonID & ckLeave
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_Request_Heat", False)
            If ds_Table.Tables("TAP_Request_Heat").Rows.Count > 0 Then

                For Each dr As DataRow In ds_Table.Tables("TAP_Request_Heat").Rows
                    If Val(dr("C_DayAbs_D") & "") > 0 Or Val(dr("TLeaveD") & "") > 0 Or Val(dr("TLeaveI") & "") > 0 Then
                        TmpStr = TmpStr & ",วันห้ามหยุด(ขาด/ลา)" & Format(dr("WorkDay"), "dd/MMM/yy")
                        C_Diligent.B_Diligent = 0
                        Exit For
                    End If
                Next
            End If

            ' สาย 31 ออกก่อน  31 
            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ' Late arrivals and early leavings of 31 minutes or more share the amounts BririTro(8)
            ' and BririTro(9). A day with both is charged twice.
            ckLeave = "  and   (Late_TimeIn >=31) " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay , DATEPART(weekday,WorkDay) AS DatePartInt  From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave

            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            If ds_Table.Tables("ckDay").Rows.Count > 0 Then
                Dim co1 As Integer = 0
                Dim co2 As Integer = 0
                For Each dr As DataRow In ds_Table.Tables("ckDay").Rows
                    If dr("DatePartInt") = 1 Or dr("DatePartInt") = 7 Then
                        co2 = co2 + 1
                    Else
                        DvHoliday.RowFilter = "Holiday_Date='" & ConvertDateF(dr("WorkDay")) & "'"
                        If DvHoliday.Count > 0 Then
                            co2 = co2 + 1
                        Else
                            co1 = co1 + 1
                        End If
                    End If
                Next
                If (co1 > 0) Or (co2 > 0) Then
                    ' Each day with Late_TimeIn of 31 or more is charged BririTro(8) on an
                    ' ordinary day or BririTro(9) on a weekend or holiday.
                    arrLeave = arrLeave + (co1 * BririTro(8))
                    arrLeave = arrLeave + (co2 * BririTro(9))
                    TmpStr = TmpStr & ",สาย 31 ขึ้นไป (N=" & co1 & "/H=" & co2 & ")"
                End If
            End If

            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ' A Beforce_TimeOut of 31 or more is charged the same way, with the same two amounts.
            ckLeave = "  and   (Beforce_TimeOut >=31) " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay , DATEPART(weekday,WorkDay) AS DatePartInt  From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave

            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            If ds_Table.Tables("ckDay").Rows.Count > 0 Then
                Dim co1 As Integer = 0
                Dim co2 As Integer = 0
                For Each dr As DataRow In ds_Table.Tables("ckDay").Rows
                    If dr("DatePartInt") = 1 Or dr("DatePartInt") = 7 Then
                        co2 = co2 + 1
                    Else
                        DvHoliday.RowFilter = "Holiday_Date='" & ConvertDateF(dr("WorkDay")) & "'"
                        If DvHoliday.Count > 0 Then
                            co2 = co2 + 1
                        Else
                            co1 = co1 + 1
                        End If
                    End If
                Next
                If (co1 > 0) Or (co2 > 0) Then
                    arrLeave = arrLeave + (co1 * BririTro(8))
                    arrLeave = arrLeave + (co2 * BririTro(9))
                    TmpStr = TmpStr & ",ออกก่อน 31 ขึ้นไป (N=" & co1 & "/H=" & co2 & ")"
                End If
            End If

            ' สาย + ออกก่อน

            Dim vcr As Integer = 0
            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ' This count takes days with any lateness plus days with any early leaving. A day with
            ' both counts twice, and days of 31 minutes or more, already charged above, are
            ' counted again here. Example: 2 late days and 2 early days give 4, which deducts
            ' BririTro(11).
            ckLeave = "  and   (Late_TimeIn  >0 ) " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay , DATEPART(weekday,WorkDay) AS DatePartInt  From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave

            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            ' vcr adds the row counts of the two queries, and no weekday or holiday split is made
            ' here.
            vcr = ds_Table.Tables("ckDay").Rows.Count

            Try
                ds_Table.Tables("ckDay").Clear()
            Catch ex As Exception : End Try
            ckLeave = "  and   (Beforce_TimeOut >0 ) " & _
                                 " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT WorkDay , DATEPART(weekday,WorkDay) AS DatePartInt  From TAM_TimeDay Where Personid=" & TmpPersonID & ckLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
            vcr = vcr + ds_Table.Tables("ckDay").Rows.Count
            If vcr > 0 Then
                ' A total of 1 or 2 deducts nothing, 3 to 7 deducts BririTro(10) to BririTro(14),
                ' and more than 7 cancels the bonus.
                Select Case vcr
                    Case 1, 2
                    Case 3
                        arrLeave = arrLeave + BririTro(10)
                        TmpStr = TmpStr & ",สาย  3 + ออกก่อน  ครั้ง "
                    Case 4
                        arrLeave = arrLeave + BririTro(11)
                        TmpStr = TmpStr & ",สาย  + ออกก่อน   4 ครั้ง "
                    Case 5
                        arrLeave = arrLeave + BririTro(12)
                        TmpStr = TmpStr & ",สาย  + ออกก่อน 5 ครั้ง "
                    Case 6
                        arrLeave = arrLeave + BririTro(13)
                        TmpStr = TmpStr & ",สาย  + ออกก่อน  6 ครั้ง "
                    Case 7
                        arrLeave = arrLeave + BririTro(14)
                        TmpStr = TmpStr & ",สาย  + ออกก่อน  7 ครั้ง "
                    ' Above 7, the amount is set to 0 rather than charged, and arrLeave is still
                    ' subtracted afterwards.
                    Case Is > 7
                        C_Diligent.B_Diligent = 0
                        TmpStr = TmpStr & ",สาย + ออกก่อน " & vcr & " ครั้ง "
                End Select


            End If


            ' Behave_100Percent holds behaviour type IDs that are placed into an IN list. Any
            ' PNT_Behave row of those types for this person in the period cancels the bonus, and a
            ' blank value skips the check.
            If drDiligent("Behave_100Percent") & "" <> "" Then

                Try
                    ds_Table.Tables("PNT_Behave").Clear()
                Catch ex As Exception : End Try


                sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID " & _
                               " FROM  PNT_Behave    " & _
                               " WHERE  ( BehaveTypeID in(" & drDiligent("Behave_100Percent") & ")  )  and " & _
                               " BehaveDate  BETWEEN  '" & ConvertDate(TDate(1)) & "' AND '" & ConvertDate(TDate(2)) & "'  AND " & _
                               " PersonID = " & TmpPersonID

                da_Table.GetDataset(ds_Table, sqlStr, "PNT_Behave", False)
                If ds_Table.Tables("PNT_Behave").Rows.Count > 0 Then
                    C_Diligent.B_Diligent = 0
                    TmpStr = TmpStr & ",ใบเตือน (หักทั้งหมด) " & ds_Table.Tables("PNT_Behave").Rows.Count & " ครั้ง "
                End If
            End If

            ' When Ck22Day returns less than 22 for this person and period, the bonus is cancelled
            ' and the remark notes it.
            If Ck22Day(TmpPersonID, TDate(1), TDate(2)) < 22 Then
                C_Diligent.B_Diligent = 0
                TmpStr = TmpStr & ",วันทำงานน้อยกว่า 22 วัน "
            End If

            ' Charges come off only after every cancel check. Example: an amount of 1000 with
            ' charges of 200 and 150 leaves 650. Charges of 1200 would leave -200, which is
            ' floored to 0 with the level reset, while a result of exactly 0 keeps the level.
            C_Diligent.B_Diligent = C_Diligent.B_Diligent - arrLeave
            If C_Diligent.B_Diligent < 0 Then
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
            End If

        End If

        ' Both modes end in this one save of C_Diligent.
        SaveData_inDataBase()
    End Sub

End Class
