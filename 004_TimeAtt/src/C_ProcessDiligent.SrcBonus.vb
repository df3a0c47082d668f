' Works out one employee's diligence bonus for one pay window and saves it through
' SaveData_inDataBase. The single method reads the employee row drEmp and the bonus setup
' drDiligent, and uses the date and period arrays TDate, _Month, _Period and _Year; index 2 is the
' window being saved and index 1 is used to look up an earlier saved level. The ck_ helpers fill
' counters on the C_Diligent object first. A base amount is then chosen by Diligent_Type, and a
' chain of cancellation rules may reset it to zero before the save. Option Compare Text makes
' every string comparison case-insensitive, so a salary type of "m" or a Diligent_Type of "fp"
' still matches.
Option Compare Text
Partial Public Class C_ProcessDiligent
    ''' <summary>
    ''' Order matters here: the old result is deleted first, a new result object is built, the
    ''' counters are filled, then the amount is worked out and checked, and the save comes last.
    ''' </summary>
    Public Sub C_CalSRC()
        Dim B_Diligent As Double
        tmpSpElnozo = 0
        ' A new Tmp_diligernt on each call means leave, absence and lateness counts from the
        ' previous employee cannot leak into this one.
        C_Diligent = New Tmp_diligernt
        ' This delete runs before any exit path, so it happens even when the employee has no bonus
        ' setup, or when the start-date check fails with an exception and nothing new is saved.
        Call DeleteData_inDataBase()
        ' sp_str is cleared because only the C1 path with TypeProcess 144 appends text to it, and
        ' each employee must start with an empty note.
        TmpStr = ""
        sp_str = ""
        Try
            ' The start date must be strictly after TDate(1) and no later than TDate(2). In a
            ' window from the 1st to the 31st, a start on the 1st falls through to the normal
            ' calculation, while a start on the 2nd or the 31st takes this branch.
            If drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date _
            Then ' Detect Staff new Before StartDate
                ' This branch saves a row with amount 0 and level 0 without running any ck_
                ' helper, so the counters stay at their newly constructed values.
                C_Diligent.ID_Diligent = drEmp("ID_Diligent")
                C_Diligent.Diligent_Month = _Month(2)
                C_Diligent.Diligent_Period = _Period(2)
                C_Diligent.Diligent_Year = _Year(2)
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
                tmpSpElnozo = 0
                Call SaveData_inDataBase()
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        ' Appending "" turns a DBNull ID_Diligent into an empty string, so a missing or blank
        ' setup id skips everything and saves nothing.
        If drEmp("ID_Diligent") & "" = "" Then
        Else
            ' drDiligent is read straight after this call, so the rest of the method depends on
            ' FindShift having put the setup row for this id in place.
            Call FindShift(drEmp("ID_Diligent"))
            C_Diligent.ID_Diligent = drEmp("ID_Diligent")
            C_Diligent.Diligent_Month = _Month(2)
            C_Diligent.Diligent_Period = _Period(2)
            C_Diligent.Diligent_Year = _Year(2)
            ' ck_Leave, the lateness helpers, the early-leave helpers and the day checks always
            ' run, while absence and missing-scan counting run only when their setup flag is on.
            ' The cancellation rules further down read the counters these calls leave on
            ' C_Diligent.
            Call ck_Leave()
            If drDiligent("ck_Absent") = True Then Call ck_Abs()
            If drDiligent("cK_NoIN") = True Then Call ck_TimeIn()
            If drDiligent("cK_NoInBreak") = True Then Call ck_TimeinBreak()
            If drDiligent("cK_NoOut") = True Then Call ck_TimeOut()
            If drDiligent("cK_NoOutBreak") = True Then Call ck_TimeOutBreak()
            Call ck_Late()
            Call ck_LateBreak()
            Call ck_LateBreakOT()
            Call ck_Early()
            Call ck_EarlyBreak()
            Call ck_DayDEC()
            Call ck_Day()

            Dim LevelBC As Integer
            ' B_Level starts at 0, so types F, P and FP, and any unmatched type, are saved with
            ' level 0; only C and C1 set a level.
            C_Diligent.B_Level = 0
            ' A Diligent_Type that matches no case leaves B_Diligent at the Double default of 0,
            ' and the cancellation rules then have nothing to cancel.
            Select Case drDiligent("Diligent_Type")
                Case "F"
                    ' Type F is a flat amount taken from Diligent_B1. Val turns a blank or
                    ' non-numeric value into 0.
                    B_Diligent = Val(drDiligent("Diligent_B1") & "")
                Case "P"
                    ' Type P treats Diligent_B1 as a percentage. For monthly pay it applies to a
                    ' day's pay: Salary 15000 with D_PM 30 and B1 of 10 gives 500 × 0.10 = 50. For
                    ' other pay types it applies to Salary directly: 400 with B1 of 5 gives 20.
                    If drEmp("TypeProcessSalary") = "M" Then
                        B_Diligent = (Val(drEmp("Salary") & "") / LoginTime.D_PM) * (Val(drDiligent("Diligent_B1") & "") / 100)
                    ElseIf Val(drDiligent("Diligent_B1") & "") > 0 Then

                        B_Diligent = (Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100))
                    Else
                        B_Diligent = 0
                    End If
                ' Type FP adds a percentage part taken from Diligent_B2, worked out the same way
                ' as type P, to the flat Diligent_B1 amount.
                Case "FP"
                    If drEmp("TypeProcessSalary") = "M" Then
                        ' With salary 15000, D_PM 30 and B2 of 20, this gives 500 × 0.20 = 100.
                        B_Diligent = (drEmp("Salary") / LoginTime.D_PM * (Val(drDiligent("Diligent_B2") & "") / 100))
                    ElseIf Val(drDiligent("Diligent_B2") & "") > 0 Then

                        B_Diligent = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        B_Diligent = 0
                    End If

                    ' The flat part is added after the If, so an FP employee whose percentage part
                    ' came out as 0 still receives Diligent_B1.
                    B_Diligent += Val(drDiligent("Diligent_B1") & "")
                ' Type C is a stepped bonus. The level starts at 1 and climbs by the saved B_Level
                ' found for the period at index 1, and the level then selects one of the
                ' Diligent_B columns.
                Case "C"
                    LevelBC = 1
                    ' Tables("ckLeave") returns Nothing before the table is first filled, and the
                    ' Try swallows the resulting error on that first call.
                    Try
                        ds_Table.Tables("ckLeave").Clear()
                    Catch ex As Exception

                    End Try
                    ' The filter is built by joining TmpPersonID and the index 1 year, period and
                    ' month into the SQL text. Only the first row returned is used below.
                    sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                    da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                    If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                        ' A saved B_Level of 3 makes this level 4. With no row found, the level
                        ' stays at 1.
                        LevelBC += Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                        ' For EmName_VB.P59_Mission and for TypeProcess 28 and 95 the level caps
                        ' at 12. Otherwise the cap is 12 when Diligent_B21 is blank or not
                        ' positive, and 24 when it is positive, which opens cases 13 to 24 in the
                        ' general lookup below.
                        If LoginTime.TypeProcess = EmName_VB.P59_Mission Or LoginTime.TypeProcess = 28 Or LoginTime.TypeProcess = 95 Then
                            If LevelBC > 12 Then
                                LevelBC = 12
                            End If
                        Else
                            If Val(drDiligent("Diligent_B21") & "") <= 0 Then
                                If LevelBC > 12 Then
                                    LevelBC = 12
                                End If
                            Else
                                If LevelBC > 24 Then LevelBC = 24
                            End If

                        End If
                    End If
                    ' For TypeProcess 23, a PassDate inside the window but outside days 11 to 20
                    ' drops the level back to 1. A PassDate on the 5th resets the level; one on
                    ' the 15th keeps it. A PassDate that is not a date is swallowed and the level
                    ' is kept.
                    If LoginTime.TypeProcess = 23 Then
                        Try
                            If drEmp("PassDate").date >= TDate(1).Date And drEmp("PassDate").date <= TDate(2).Date Then

                                If drEmp("PassDate").day >= 11 And drEmp("PassDate").day <= 20 Then
                                Else
                                    LevelBC = 1
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                    ' For TypeProcess 200, the cap is the number of consecutive positive columns
                    ' starting at Diligent_B1. With B1 to B4 positive and B5 at 0 the cap is 4, so
                    ' level 7 becomes 4. If B1 is 0 the level becomes 0 and the bonus falls to
                    ' Case Else, giving 0.
                    If LoginTime.TypeProcess = 200 Then
                        Dim maxLevel As Integer = 0
                        For j As Integer = 1 To 12
                            If Val(drDiligent("Diligent_B" & j) & "") > 0 Then
                                maxLevel = j
                            Else
                                Exit For
                            End If
                        Next
                        If LevelBC > maxLevel Then LevelBC = maxLevel
                    End If
                    ' TypeProcess 28 and 95 share the 12-level cap set above, so their Case Else
                    ' is reached only for levels below 1.
                    If LoginTime.TypeProcess = 28 Or LoginTime.TypeProcess = 95 Then
                        If LoginTime.TypeProcess = 28 Then
                            Try
                                ' For TypeProcess 28, a window that begins before PassDate uses
                                ' the second table, Diligent_B21 to B212; otherwise the first
                                ' table, B1 to B12, is used.
                                If TDate(1).Date < drEmp("PassDate").date Then
                                    Select Case LevelBC
                                        Case 1
                                            B_Diligent = Val(drDiligent("Diligent_B21") & "")
                                        Case 2
                                            B_Diligent = Val(drDiligent("Diligent_B22") & "")
                                        Case 3
                                            B_Diligent = Val(drDiligent("Diligent_B23") & "")
                                        Case 4
                                            B_Diligent = Val(drDiligent("Diligent_B24") & "")
                                        Case 5
                                            B_Diligent = Val(drDiligent("Diligent_B25") & "")
                                        Case 6
                                            B_Diligent = Val(drDiligent("Diligent_B26") & "")
                                        Case 7
                                            B_Diligent = Val(drDiligent("Diligent_B27") & "")
                                        Case 8
                                            B_Diligent = Val(drDiligent("Diligent_B28") & "")
                                        Case 9
                                            B_Diligent = Val(drDiligent("Diligent_B29") & "")
                                        Case 10
                                            B_Diligent = Val(drDiligent("Diligent_B210") & "")
                                        Case 11
                                            B_Diligent = Val(drDiligent("Diligent_B211") & "")
                                        Case 12
                                            B_Diligent = Val(drDiligent("Diligent_B212") & "")
                                        Case Else
                                            B_Diligent = 0
                                    End Select
                                Else

                                    Select Case LevelBC
                                        Case 1
                                            B_Diligent = Val(drDiligent("Diligent_B1") & "")
                                        Case 2
                                            B_Diligent = Val(drDiligent("Diligent_B2") & "")
                                        Case 3
                                            B_Diligent = Val(drDiligent("Diligent_B3") & "")
                                        Case 4
                                            B_Diligent = Val(drDiligent("Diligent_B4") & "")
                                        Case 5
                                            B_Diligent = Val(drDiligent("Diligent_B5") & "")
                                        Case 6
                                            B_Diligent = Val(drDiligent("Diligent_B6") & "")
                                        Case 7
                                            B_Diligent = Val(drDiligent("Diligent_B7") & "")
                                        Case 8
                                            B_Diligent = Val(drDiligent("Diligent_B8") & "")
                                        Case 9
                                            B_Diligent = Val(drDiligent("Diligent_B9") & "")
                                        Case 10
                                            B_Diligent = Val(drDiligent("Diligent_B10") & "")
                                        Case 11
                                            B_Diligent = Val(drDiligent("Diligent_B11") & "")
                                        Case 12
                                            B_Diligent = Val(drDiligent("Diligent_B12") & "")
                                        Case Else
                                            B_Diligent = 0
                                    End Select
                                End If
                            Catch ex As Exception
                                B_Diligent = 0
                            End Try

                        Else
                            ' TypeProcess 95 always uses the first table, whatever PassDate holds.
                            Select Case LevelBC
                                Case 1
                                    B_Diligent = Val(drDiligent("Diligent_B1") & "")
                                Case 2
                                    B_Diligent = Val(drDiligent("Diligent_B2") & "")
                                Case 3
                                    B_Diligent = Val(drDiligent("Diligent_B3") & "")
                                Case 4
                                    B_Diligent = Val(drDiligent("Diligent_B4") & "")
                                Case 5
                                    B_Diligent = Val(drDiligent("Diligent_B5") & "")
                                Case 6
                                    B_Diligent = Val(drDiligent("Diligent_B6") & "")
                                Case 7
                                    B_Diligent = Val(drDiligent("Diligent_B7") & "")
                                Case 8
                                    B_Diligent = Val(drDiligent("Diligent_B8") & "")
                                Case 9
                                    B_Diligent = Val(drDiligent("Diligent_B9") & "")
                                Case 10
                                    B_Diligent = Val(drDiligent("Diligent_B10") & "")
                                Case 11
                                    B_Diligent = Val(drDiligent("Diligent_B11") & "")
                                Case 12
                                    B_Diligent = Val(drDiligent("Diligent_B12") & "")
                                Case Else
                                    B_Diligent = 0
                            End Select
                        End If

                    Else

                        ' In the general lookup, levels 1 to 12 map to Diligent_B1 to B12 and
                        ' levels 13 to 24 map to Diligent_B21 to B212. Level 15 reads
                        ' Diligent_B23.
                        Select Case LevelBC
                            Case 1
                                B_Diligent = Val(drDiligent("Diligent_B1") & "")
                            Case 2
                                B_Diligent = Val(drDiligent("Diligent_B2") & "")
                            Case 3
                                B_Diligent = Val(drDiligent("Diligent_B3") & "")
                            Case 4
                                B_Diligent = Val(drDiligent("Diligent_B4") & "")
                            Case 5
                                B_Diligent = Val(drDiligent("Diligent_B5") & "")
                            Case 6
                                B_Diligent = Val(drDiligent("Diligent_B6") & "")
                            Case 7
                                B_Diligent = Val(drDiligent("Diligent_B7") & "")
                            Case 8
                                B_Diligent = Val(drDiligent("Diligent_B8") & "")
                            Case 9
                                B_Diligent = Val(drDiligent("Diligent_B9") & "")
                            Case 10
                                B_Diligent = Val(drDiligent("Diligent_B10") & "")
                            Case 11
                                B_Diligent = Val(drDiligent("Diligent_B11") & "")
                            Case 12
                                B_Diligent = Val(drDiligent("Diligent_B12") & "")
                            Case 13
                                B_Diligent = Val(drDiligent("Diligent_B21") & "")
                            Case 14
                                B_Diligent = Val(drDiligent("Diligent_B22") & "")
                            Case 15
                                B_Diligent = Val(drDiligent("Diligent_B23") & "")
                            Case 16
                                B_Diligent = Val(drDiligent("Diligent_B24") & "")
                            Case 17
                                B_Diligent = Val(drDiligent("Diligent_B25") & "")
                            Case 18
                                B_Diligent = Val(drDiligent("Diligent_B26") & "")
                            Case 19
                                B_Diligent = Val(drDiligent("Diligent_B27") & "")
                            Case 20
                                B_Diligent = Val(drDiligent("Diligent_B28") & "")
                            Case 21
                                B_Diligent = Val(drDiligent("Diligent_B29") & "")
                            Case 22
                                B_Diligent = Val(drDiligent("Diligent_B210") & "")
                            Case 23
                                B_Diligent = Val(drDiligent("Diligent_B211") & "")
                            Case 24
                                B_Diligent = Val(drDiligent("Diligent_B212") & "")
                            Case Else
                                B_Diligent = 0
                        End Select
                    End If
                    ' The level is stored even when the amount is later cancelled, so the saved
                    ' row records the step reached, which is what the B_Level lookup above adds
                    ' onto.
                    C_Diligent.B_Level = LevelBC
                ' Type C1 climbs levels the same way as type C but splits on TypeProcess: 144 uses
                ' 24 levels as a multiplier of pay, and every other value uses 12 levels with a
                ' choice of table by work age.
                Case "C1"
                    Dim B_Age As Double
                    LevelBC = 1
                    Try
                        ds_Table.Tables("ckLeave").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                    da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                    ' Unlike type C, the 144 path caps at 24 without checking Diligent_B21, so
                    ' levels 13 to 24 are always reachable here.
                    If LoginTime.TypeProcess = 144 Then
                        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                            LevelBC += Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                            If LevelBC > 24 Then
                                LevelBC = 24
                            End If
                        End If
                        Select Case LevelBC
                            Case 1
                                B_Diligent = Val(drDiligent("Diligent_B1") & "")
                            Case 2
                                B_Diligent = Val(drDiligent("Diligent_B2") & "")
                            Case 3
                                B_Diligent = Val(drDiligent("Diligent_B3") & "")
                            Case 4
                                B_Diligent = Val(drDiligent("Diligent_B4") & "")
                            Case 5
                                B_Diligent = Val(drDiligent("Diligent_B5") & "")
                            Case 6
                                B_Diligent = Val(drDiligent("Diligent_B6") & "")
                            Case 7
                                B_Diligent = Val(drDiligent("Diligent_B7") & "")
                            Case 8
                                B_Diligent = Val(drDiligent("Diligent_B8") & "")
                            Case 9
                                B_Diligent = Val(drDiligent("Diligent_B9") & "")
                            Case 10
                                B_Diligent = Val(drDiligent("Diligent_B10") & "")
                            Case 11
                                B_Diligent = Val(drDiligent("Diligent_B11") & "")
                            Case 12
                                B_Diligent = Val(drDiligent("Diligent_B12") & "")
                            Case 13
                                B_Diligent = Val(drDiligent("Diligent_B21") & "")
                            Case 14
                                B_Diligent = Val(drDiligent("Diligent_B22") & "")
                            Case 15
                                B_Diligent = Val(drDiligent("Diligent_B23") & "")
                            Case 16
                                B_Diligent = Val(drDiligent("Diligent_B24") & "")
                            Case 17
                                B_Diligent = Val(drDiligent("Diligent_B25") & "")
                            Case 18
                                B_Diligent = Val(drDiligent("Diligent_B26") & "")
                            Case 19
                                B_Diligent = Val(drDiligent("Diligent_B27") & "")
                            Case 20
                                B_Diligent = Val(drDiligent("Diligent_B28") & "")
                            Case 21
                                B_Diligent = Val(drDiligent("Diligent_B29") & "")
                            Case 22
                                B_Diligent = Val(drDiligent("Diligent_B210") & "")
                            Case 23
                                B_Diligent = Val(drDiligent("Diligent_B211") & "")
                            Case 24
                                B_Diligent = Val(drDiligent("Diligent_B212") & "")
                            Case Else
                                B_Diligent = 0
                        End Select
                        ' The note records the table value for the level before it is scaled by
                        ' pay, and the level is stored at that point too.
                        sp_str &= " [เบี้ยขยัน " & B_Diligent & " แรง]"
                        C_Diligent.B_Level = LevelBC
                        ' Here the table value is a multiplier, not a percentage. Salary 15000
                        ' with D_PM 30 and a value of 1.5 gives 500 × 1.5 = 750; a daily rate of
                        ' 400 with 1.5 gives 600. A table value of 0 for other pay types stays 0.
                        If drEmp("TypeProcessSalary") = "M" Then
                            B_Diligent = (Val(drEmp("Salary") & "") / LoginTime.D_PM) * B_Diligent
                        ElseIf B_Diligent > 0 Then

                            B_Diligent = Val(drEmp("Salary") & "") * B_Diligent
                        Else
                            B_Diligent = 0
                        End If
                    Else
                        ' Outside TypeProcess 144 the level climbs the same way but caps at 12, so
                        ' only the twelve columns of one table are ever used.
                        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                            LevelBC += Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                            If LevelBC > 12 Then
                                LevelBC = 12
                            End If
                        End If
                        ' If reading workage fails, the age becomes 0, which is at or below any
                        ' non-negative Diligent_Age and so selects the first table.
                        Try
                            B_Age = Val(drEmp("workage") & "")
                        Catch ex As Exception

                            B_Age = 0
                        End Try
                        ' The comparison includes the limit. With Diligent_Age 1, a workage of 0.5
                        ' or of exactly 1 reads Diligent_B1 to B12, and a workage of 3 reads
                        ' Diligent_B21 to B212.
                        If B_Age <= Val(drDiligent("Diligent_Age") & "") Then
                            Select Case LevelBC
                                Case 1
                                    B_Diligent = Val(drDiligent("Diligent_B1") & "")
                                Case 2
                                    B_Diligent = Val(drDiligent("Diligent_B2") & "")
                                Case 3
                                    B_Diligent = Val(drDiligent("Diligent_B3") & "")
                                Case 4
                                    B_Diligent = Val(drDiligent("Diligent_B4") & "")
                                Case 5
                                    B_Diligent = Val(drDiligent("Diligent_B5") & "")
                                Case 6
                                    B_Diligent = Val(drDiligent("Diligent_B6") & "")
                                Case 7
                                    B_Diligent = Val(drDiligent("Diligent_B7") & "")
                                Case 8
                                    B_Diligent = Val(drDiligent("Diligent_B8") & "")
                                Case 9
                                    B_Diligent = Val(drDiligent("Diligent_B9") & "")
                                Case 10
                                    B_Diligent = Val(drDiligent("Diligent_B10") & "")
                                Case 11
                                    B_Diligent = Val(drDiligent("Diligent_B11") & "")
                                Case 12
                                    B_Diligent = Val(drDiligent("Diligent_B12") & "")
                                Case Else
                                    B_Diligent = 0
                            End Select
                        Else
                            Select Case LevelBC
                                Case 1
                                    B_Diligent = Val(drDiligent("Diligent_B21") & "")
                                Case 2
                                    B_Diligent = Val(drDiligent("Diligent_B22") & "")
                                Case 3
                                    B_Diligent = Val(drDiligent("Diligent_B23") & "")
                                Case 4
                                    B_Diligent = Val(drDiligent("Diligent_B24") & "")
                                Case 5
                                    B_Diligent = Val(drDiligent("Diligent_B25") & "")
                                Case 6
                                    B_Diligent = Val(drDiligent("Diligent_B26") & "")
                                Case 7
                                    B_Diligent = Val(drDiligent("Diligent_B27") & "")
                                Case 8
                                    B_Diligent = Val(drDiligent("Diligent_B28") & "")
                                Case 9
                                    B_Diligent = Val(drDiligent("Diligent_B29") & "")
                                Case 10
                                    B_Diligent = Val(drDiligent("Diligent_B210") & "")
                                Case 11
                                    B_Diligent = Val(drDiligent("Diligent_B211") & "")
                                Case 12
                                    B_Diligent = Val(drDiligent("Diligent_B212") & "")
                                Case Else
                                    B_Diligent = 0
                            End Select
                        End If
                        C_Diligent.B_Level = LevelBC

                    End If

            End Select
            ' Most cancellation rules below share one pattern: the setup flag must be on and
            ' C_Diligent must have recorded the event. A positive _B threshold then cancels once
            ' the count reaches it, while a blank or zero threshold cancels on any occurrence.
            ' With L2_B of 3, two leave counts keep the bonus and three cancel it. Each rule can
            ' only set the amount to 0, so the order of the rules does not change the result.
            For i As Integer = 1 To ck_countLeave
                If drDiligent("ck_L" & i) = True And C_Diligent.ck_Leave(i) = True Then
                    If Val(drDiligent("L" & i & "_B") & "") > 0 Then
                        If C_Diligent.C_Leave(i) >= Val(drDiligent("L" & i & "_B") & "") Then
                            B_Diligent = 0
                        End If
                    Else
                        B_Diligent = 0
                    End If
                End If
            Next
            If drDiligent("ck_Absent") = True And C_Diligent.ck_Abs = True Then
                If Val(drDiligent("Absent_B") & "") > 0 Then
                    If C_Diligent.C_Abs >= Val(drDiligent("Absent_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If
            If drDiligent("cK_NoIN") = True And C_Diligent.ck_NoIn = True Then
                If Val(drDiligent("NoIN_B") & "") > 0 Then
                    If C_Diligent.c_NoIn >= Val(drDiligent("NoIN_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If
            If drDiligent("cK_NoOut") = True And C_Diligent.ck_NoOut = True Then
                If Val(drDiligent("NoOut_B") & "") > 0 Then
                    If C_Diligent.C_NoOut >= Val(drDiligent("NoOut_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If
            Dim tmpCount As Integer

            ' The threshold for missing scans comes from CountAddTimeinout and falls back to 1
            ' when the column is missing or cannot be read.
            Try
                tmpCount = Val(drDiligent("CountAddTimeinout") & "")
                ' A blank or 0 CountAddTimeinout becomes 1, so a single count from
                ' ck_NoinoutBramefen is enough to cancel.
                If tmpCount = 0 Then tmpCount = 1
            Catch ex As Exception
                tmpCount = 1
            End Try
            ' This rule has no setup flag and is always checked. With CountAddTimeinout of 3, two
            ' counts from ck_NoinoutBramefen keep the bonus and three cancel it.
            If ck_NoinoutBramefen() >= tmpCount Then
                B_Diligent = 0
            End If
            If drDiligent("cK_NoInBreak") = True And C_Diligent.ck_NoInBreak = True Then
                If Val(drDiligent("NoInBreak_B") & "") > 0 Then
                    If C_Diligent.c_NoInBreak >= Val(drDiligent("NoInBreak_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If
            If drDiligent("cK_NoOutBreak") = True And C_Diligent.ck_NoOutBreak = True Then
                If Val(drDiligent("NoOutBreak_B") & "") > 0 Then
                    If C_Diligent.c_NoOutBreak >= Val(drDiligent("NoOutBreak_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If
            ' The lateness rule differs from the shared pattern: it needs no C_Diligent flag, it
            ' compares the sum of the three S_ lateness counts, and the comparison is strict. With
            ' Late_B of 2, a total of 2 keeps the bonus and 3 cancels it, and a blank threshold
            ' cancels on any lateness above 0.
            If drDiligent("cK_Late") = True Then
                If C_Diligent.S_Late + C_Diligent.S_LateBreak + C_Diligent.S_LateBreakOT > Val(drDiligent("Late_B") & "") Then
                    B_Diligent = 0
                End If
            End If
            ' Early leaving around breaks is checked twice, here as a count with S_EarlyBreak and
            ' at the EarlyBreakTotalMinute rule as minutes with C_EarlyBreak; both depend on
            ' ck_EarlyBreak.
            If drDiligent("cK_Earlybreak") = True And C_Diligent.ck_EarlyBreak = True Then
                If Val(drDiligent("Earlybreak_B") & "") > 0 Then
                    If C_Diligent.S_EarlyBreak >= Val(drDiligent("Earlybreak_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If
            ' End-of-day early leaving is also checked as a count here and as minutes with C_Early
            ' in the rules below.
            If drDiligent("cK_Early") = True And C_Diligent.ck_Early = True Then
                If Val(drDiligent("Early_B") & "") > 0 Then
                    If C_Diligent.S_Early >= Val(drDiligent("Early_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If
            ' This works like the lateness rule but on the summed C_ lateness minutes. With
            ' LatetotalMinute_B of 30, 30 minutes keep the bonus and 31 cancel it.
            If drDiligent("cK_LatetotalMinute") = True Then
                If C_Diligent.C_Late + C_Diligent.C_LateBreak + C_Diligent.C_LateBreakOT > Val(drDiligent("LatetotalMinute_B") & "") Then
                    B_Diligent = 0
                End If
            End If
            If drDiligent("cK_EarlyBreakTotalMinute") = True And C_Diligent.ck_EarlyBreak = True Then
                If Val(drDiligent("EarlyBreakTotalMinute_B") & "") > 0 Then
                    If C_Diligent.C_EarlyBreak >= Val(drDiligent("EarlyBreakTotalMinute_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If
            If drDiligent("cK_Earlytotalminute") = True And C_Diligent.ck_Early = True Then
                If Val(drDiligent("Earlytotalminute_B") & "") > 0 Then
                    If C_Diligent.C_Early >= Val(drDiligent("Earlytotalminute_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If
            If drDiligent("cK_Earlytotalminute") = True And C_Diligent.ck_Early = True Then
                If Val(drDiligent("Earlytotalminute_B") & "") > 0 Then
                    If C_Diligent.C_Early >= Val(drDiligent("Earlytotalminute_B") & "") Then
                        B_Diligent = 0
                    End If
                Else
                    B_Diligent = 0
                End If
            End If

            ' A day flagged by ck_DayDEC cancels the bonus with no setup flag or threshold checked
            ' here.
            If C_Diligent.Ck_DayDec = True Then
                B_Diligent = 0
            End If

            ' The final amount is stored only on this path, and it may be the base amount or 0
            ' after the rules above.
            C_Diligent.B_Diligent = B_Diligent
            ' ElnoZo_Sp1 and ElnoZo_Sp2 are reset to 0 just before this save, while the early
            ' start-date path saves without touching them.
            ElnoZo_Sp1 = 0
            ElnoZo_Sp2 = 0
            Call SaveData_inDataBase()
        End If

    End Sub


End Class
