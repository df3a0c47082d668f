' Computes one employee's diligence bonus for the current period and ends by calling
' SaveData_inDataBase. It first handles employees whose start date is after TDate(1), then derives
' an amount from drDiligent's type: fixed, a percentage of salary, both, or a level table. Next, a
' chain of checks (resignation, absence, early, late and leave) can each force the amount to zero.
' For type F in period 1 of months 1, 4, 7 and 10, it adds an extra amount when Ck_Di is positive
' for the two preceding months. Every query reuses the "ckLeave" table in ds_Table, so each one
' clears it first; Option Compare Text makes string comparisons such as "F" and "M"
' case-insensitive.
Option Compare Text

Partial Public Class C_ProcessDiligent
    ''' <summary>
    ''' Relies on shared state set by the caller: drEmp, TmpPersonID, TDate, and the _Month, _Period
    ''' and _Year arrays, where index 2 is the period being written and index 1 is the period whose
    ''' record is read back for levels.
    ''' </summary>
    Sub C_Cal_Kim()
        tmpSpElnozo = 0
        C_Diligent = New Tmp_diligernt
        ' DeleteData_inDataBase runs before any check, so the exits at the failed start-date read
        ' and the missing diligent ID end without a new save.
        DeleteData_inDataBase()

        TmpStr = ""
        sp_str = ""
        Try
            ' An employee who starts after TDate(1) still gets a record for this period, with
            ' bonus and level both 0, and no further checks run.
            If drEmp("StartDate").date > TDate(1).Date Then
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
            ' Any failure in the block above, such as a StartDate that cannot be read as a date,
            ' leaves the routine without saving.
            Exit Sub
        End Try

        ' Concatenating with "" turns DBNull into an empty string, so a missing diligent ID also
        ' exits without saving.
        If drEmp("ID_Diligent") & "" = "" Then Exit Sub
        ' drDiligent is read only after this call.
        FindShift(drEmp("ID_Diligent"))
        ' C carries the bonus amount through every later check, and any disqualifier sets it to 0;
        ' iLL is the level used by types C and C1.
        Dim C As Double, ck_b As Boolean, iLL As Integer
        C_Diligent.ID_Diligent = drEmp("ID_Diligent")
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)

        ' Level stays 0 for types F, P and FP; only the C and C1 branches set it.
        C_Diligent.B_Level = 0
        Select Case drDiligent("Diligent_Type")
            Case "F"
                C = Val(drDiligent("Diligent_B1") & "")
            Case "P"
                If drEmp("TypeProcessSalary") = "M" Then
                    ' With a monthly salary the rate applies to one day's pay. For example, Salary
                    ' 15000, D_PM 30 and B1 = 5 give 15000 / 30 × 0.05 = 25. Other salary types
                    ' apply the rate to Salary directly, so 500 × 5 / 100 = 25.
                    C = Val(drEmp("Salary") & "") / LoginTime.D_PM * (Val(drDiligent("Diligent_B1") & "") / 100)
                ElseIf Val(drDiligent("Diligent_B1") & "") > 0 Then
                    C = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                Else
                    C = 0
                End If
            Case "FP"
                If drEmp("TypeProcessSalary") = "M" Then
                    ' FP works like P but takes its rate from B2, then adds B1 as a fixed part.
                    ' For example, a daily salary of 300 with B2 = 10 gives 30, plus B1 = 200, for
                    ' a total of 230.
                    C = drEmp("Salary") / LoginTime.D_PM * (Val(drDiligent("Diligent_B2") & "") / 100)
                ElseIf Val(drDiligent("Diligent_B2") & "") > 0 Then
                    C = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                Else
                    C = 0
                End If
                C = C + Val(drDiligent("Diligent_B1") & "")
            Case "C"
                ' The level starts at 1 and adds the B_Level stored in the record for
                ' _Year(1)/_Period(1)/_Month(1). A stored level of 3 therefore gives 4, which
                ' selects Diligent_B4. With no earlier record, the level stays 1.
                iLL = 1
                Try
                    ' Tables("ckLeave") returns Nothing before the table first exists, so Clear
                    ' would throw there; the empty Catch lets the first fill go ahead.
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                ModulClass.sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    ' Only the first returned row is read.
                    iLL = iLL + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                    ' For these three process types, or when B21 is not positive, the level is
                    ' capped at 12. Otherwise it can reach 24. For example, a stored level of 15
                    ' with B21 > 0 gives 16.
                    If LoginTime.TypeProcess = EmName_VB.P59_Mission Or LoginTime.TypeProcess = 28 Or LoginTime.TypeProcess = 95 Then
                        If iLL > 12 Then iLL = 12
                    Else
                        If Val(drDiligent("Diligent_B21") & "") <= 0 Then
                            If iLL > 12 Then iLL = 12
                        Else
                            If iLL > 24 Then iLL = 24
                        End If
                    End If
                End If
                ' Levels 1–12 read B1 to B12, and levels 13–24 read B21 to B212; 16 therefore
                ' reads Diligent_B24.
                Select Case iLL
                    Case 1
                        C = Val(drDiligent("Diligent_B1") & "")
                    Case 2
                        C = Val(drDiligent("Diligent_B2") & "")
                    Case 3
                        C = Val(drDiligent("Diligent_B3") & "")
                    Case 4
                        C = Val(drDiligent("Diligent_B4") & "")
                    Case 5
                        C = Val(drDiligent("Diligent_B5") & "")
                    Case 6
                        C = Val(drDiligent("Diligent_B6") & "")
                    Case 7
                        C = Val(drDiligent("Diligent_B7") & "")
                    Case 8
                        C = Val(drDiligent("Diligent_B8") & "")
                    Case 9
                        C = Val(drDiligent("Diligent_B9") & "")
                    Case 10
                        C = Val(drDiligent("Diligent_B10") & "")
                    Case 11
                        C = Val(drDiligent("Diligent_B11") & "")
                    Case 12
                        C = Val(drDiligent("Diligent_B12") & "")
                    Case 13
                        C = Val(drDiligent("Diligent_B21") & "")
                    Case 14
                        C = Val(drDiligent("Diligent_B22") & "")
                    Case 15
                        C = Val(drDiligent("Diligent_B23") & "")
                    Case 16
                        C = Val(drDiligent("Diligent_B24") & "")
                    Case 17
                        C = Val(drDiligent("Diligent_B25") & "")
                    Case 18
                        C = Val(drDiligent("Diligent_B26") & "")
                    Case 19
                        C = Val(drDiligent("Diligent_B27") & "")
                    Case 20
                        C = Val(drDiligent("Diligent_B28") & "")
                    Case 21
                        C = Val(drDiligent("Diligent_B29") & "")
                    Case 22
                        C = Val(drDiligent("Diligent_B210") & "")
                    Case 23
                        C = Val(drDiligent("Diligent_B211") & "")
                    Case 24
                        C = Val(drDiligent("Diligent_B212") & "")
                    Case Else
                        C = 0
                End Select
                C_Diligent.B_Level = iLL
            Case "C1"
                ' The level progression matches type C but is always capped at 12. Work age then
                ' decides which of the two 12-entry tables applies.
                iLL = 1
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                ModulClass.sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    iLL = iLL + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                    If iLL > 12 Then iLL = 12
                End If
                Dim wAge As Double
                Try
                    ' Val does not throw on text, so this Catch only covers a missing workage
                    ' column, which counts as age 0.
                    wAge = Val(drEmp("workage") & "")
                Catch ex As Exception
                    wAge = 0
                End Try
                ' Work age at or below Diligent_Age uses B1–B12, and above it uses B21–B212. For
                ' example, age 3 against a limit of 5 at level 2 reads B2, while age 6 reads B22.
                If wAge <= Val(drDiligent("Diligent_Age") & "") Then
                    Select Case iLL
                        Case 1
                            C = Val(drDiligent("Diligent_B1") & "")
                        Case 2
                            C = Val(drDiligent("Diligent_B2") & "")
                        Case 3
                            C = Val(drDiligent("Diligent_B3") & "")
                        Case 4
                            C = Val(drDiligent("Diligent_B4") & "")
                        Case 5
                            C = Val(drDiligent("Diligent_B5") & "")
                        Case 6
                            C = Val(drDiligent("Diligent_B6") & "")
                        Case 7
                            C = Val(drDiligent("Diligent_B7") & "")
                        Case 8
                            C = Val(drDiligent("Diligent_B8") & "")
                        Case 9
                            C = Val(drDiligent("Diligent_B9") & "")
                        Case 10
                            C = Val(drDiligent("Diligent_B10") & "")
                        Case 11
                            C = Val(drDiligent("Diligent_B11") & "")
                        Case 12
                            C = Val(drDiligent("Diligent_B12") & "")
                        Case Else
                            C = 0
                    End Select
                Else
                    Select Case iLL
                        Case 1
                            C = Val(drDiligent("Diligent_B21") & "")
                        Case 2
                            C = Val(drDiligent("Diligent_B22") & "")
                        Case 3
                            C = Val(drDiligent("Diligent_B23") & "")
                        Case 4
                            C = Val(drDiligent("Diligent_B24") & "")
                        Case 5
                            C = Val(drDiligent("Diligent_B25") & "")
                        Case 6
                            C = Val(drDiligent("Diligent_B26") & "")
                        Case 7
                            C = Val(drDiligent("Diligent_B27") & "")
                        Case 8
                            C = Val(drDiligent("Diligent_B28") & "")
                        Case 9
                            C = Val(drDiligent("Diligent_B29") & "")
                        Case 10
                            C = Val(drDiligent("Diligent_B210") & "")
                        Case 11
                            C = Val(drDiligent("Diligent_B211") & "")
                        Case 12
                            C = Val(drDiligent("Diligent_B212") & "")
                        Case Else
                            C = 0
                    End Select
                End If
                C_Diligent.B_Level = iLL
        End Select

        ' A resignation appends a fixed note to sp_str and zeroes the amount; the checks that
        ' follow still run.
        If CK_Resign() = True Then
            sp_str = sp_str & " ออกระหว่างงวด "
            C = 0
        End If
        If drDiligent("ck_Absent") = True Then
            ' Each of these three checks runs only when its drDiligent flag is set, and its result
            ' is read back from the matching flag on C_Diligent.
            ck_Abs()
            If C_Diligent.ck_Abs = True Then C = 0
        End If
        If drDiligent("cK_Early") = True Then
            ck_Early()
            If C_Diligent.ck_Early = True Then C = 0
        End If
        If drDiligent("cK_Late") = True Then
            ck_Late()
            If C_Diligent.ck_Late = True Then C = 0
        End If

        Dim i As Integer
        ' Leave types 1 and 2 disqualify on any day between TDate(1) and TDate(2) with a positive
        ' LeaveI or LeaveD value. A missing ck_L column counts as unchecked.
        For i = 1 To 2
            Try
                ck_b = drDiligent("ck_L" & i)
            Catch ex As Exception
                ck_b = False
            End Try
            If ck_b = True Then
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                Dim ck_w As String
                ck_w = " and (LeaveI" & i & " > 0 or LeaveD" & i & " > 0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
                ModulClass.sqlStr = "SELECT  WorkDay  From TAM_TimeDay Where Personid=" & TmpPersonID & (ck_w)
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    ' Adds ",name[days]" to TmpStr. For example, two matching days of leave type 1
                    ' add "[2]" after LoginTime.Leave(1).
                    TmpStr = TmpStr & "," & LoginTime.Leave(i) & "[" & ds_Table.Tables("ckLeave").Rows.Count & "]"
                    C = 0
                End If
            End If
        Next
        Try
            ck_b = drDiligent("ck_L3")
        Catch ex As Exception
            ck_b = False
        End Try

        ' Leave type 3 is judged by a total rather than by day count. The total runs from 1
        ' January of TDate(2)'s year through TDate(2).
        If ck_b = True Then
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            Dim dStart_Year As Date
            dStart_Year = New Date(TDate(2).Year, 1, 1, 0, 0, 0)
            Dim ck_w As String
            ck_w = " and (LeaveI3 > 0 or LeaveD3 > 0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(dStart_Year) & "' and '" & ConvertDate(TDate(2)) & "')   "
            ModulClass.sqlStr = "SELECT  sum(LeaveI3)+sum( LeaveD3) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & (ck_w)
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)
            ' An aggregate query returns one row even when nothing matches; a null sum becomes ""
            ' and Val reads it as 0.
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                ' The summed value is divided by 60 before comparing with L3_B. For example, a sum
                ' of 600 gives 10, which exceeds an L3_B of 8 and zeroes the amount.
                If (Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") / 60) > Val(drDiligent("L3_B") & "") Then

                    TmpStr = TmpStr & "," & LoginTime.Leave(3) & "[" & Format(Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") / 60, ModulClass.CkDigi) & " ชม]"
                    C = 0
                End If
            End If

        End If


        ' Leave types 4 to 20 repeat the per-day test used for types 1 and 2. Type 3 is left out
        ' here because the yearly total above covers it.
        For i = 4 To 20
            Try
                ck_b = drDiligent("ck_L" & i)
            Catch ex As Exception
                ck_b = False
            End Try
            If ck_b = True Then
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                Dim ck_w As String
                ck_w = " and (LeaveI" & i & " > 0 or LeaveD" & i & " > 0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
                ModulClass.sqlStr = "SELECT  WorkDay  From TAM_TimeDay Where Personid=" & TmpPersonID & (ck_w)
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    TmpStr = TmpStr & "," & LoginTime.Leave(i) & "[" & ds_Table.Tables("ckLeave").Rows.Count & "]"
                    C = 0
                End If
            End If
        Next


        ' Any zeroed amount also clears the level. A saved level of 0 makes the next run's C and
        ' C1 branches start again from level 1.
        If C = 0 Then C_Diligent.B_Level = 0
        C_Diligent.B_Diligent = C


        ElnoZo_Sp1 = 0
        ElnoZo_Sp2 = 0
        tmpSpElnozo = 0
        ' The extra amount needs type F, period 1 and a positive bonus after all checks. It
        ' applies only in months 1, 4, 7 and 10.
        If C_Diligent.Diligent_Period = 1 And C_Diligent.B_Diligent > 0 And drDiligent("Diligent_Type") = "F" Then
            Select Case C_Diligent.Diligent_Month
                Case 1

                    ' Month 1 looks back across the year boundary, to December and November of the
                    ' previous year, period 1.
                    ElnoZo_Sp1 = Ck_Di(TmpPersonID, C_Diligent.Diligent_Year - 1, 12, 1)
                    ElnoZo_Sp2 = Ck_Di(TmpPersonID, C_Diligent.Diligent_Year - 1, 11, 1)
                    If ElnoZo_Sp1 > 0 And ElnoZo_Sp2 > 0 Then
                        ' Both earlier months must return a positive Ck_Di result; one zero month
                        ' gives no extra amount.
                        tmpSpElnozo = Val(drDiligent("Diligent_AddMoney") & "")
                    End If
                Case 4
                    ElnoZo_Sp1 = Ck_Di(TmpPersonID, C_Diligent.Diligent_Year, 2, 1)
                    ElnoZo_Sp2 = Ck_Di(TmpPersonID, C_Diligent.Diligent_Year, 3, 1)
                    If ElnoZo_Sp1 > 0 And ElnoZo_Sp2 > 0 Then
                        tmpSpElnozo = Val(drDiligent("Diligent_AddMoney") & "")
                    End If
                Case 7
                    ElnoZo_Sp1 = Ck_Di(TmpPersonID, C_Diligent.Diligent_Year, 5, 1)
                    ElnoZo_Sp2 = Ck_Di(TmpPersonID, C_Diligent.Diligent_Year, 6, 1)
                    If ElnoZo_Sp1 > 0 And ElnoZo_Sp2 > 0 Then
                        tmpSpElnozo = Val(drDiligent("Diligent_AddMoney") & "")
                    End If
                Case 10
                    ElnoZo_Sp1 = Ck_Di(TmpPersonID, C_Diligent.Diligent_Year, 8, 1)
                    ElnoZo_Sp2 = Ck_Di(TmpPersonID, C_Diligent.Diligent_Year, 9, 1)
                    If ElnoZo_Sp1 > 0 And ElnoZo_Sp2 > 0 Then
                        tmpSpElnozo = Val(drDiligent("Diligent_AddMoney") & "")
                    End If
            End Select
            If tmpSpElnozo > 0 Then sp_str = "(+ Quarterly)"
            ' The two helper values are reset after use. tmpSpElnozo and sp_str stay set for the
            ' save that follows.
            ElnoZo_Sp1 = 0
            ElnoZo_Sp2 = 0
        End If
        ' Every path that gets this far saves exactly once, whatever amount C_Diligent holds.
        SaveData_inDataBase()
    End Sub
End Class
