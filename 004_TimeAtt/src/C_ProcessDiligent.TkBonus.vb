' Computes one employee's diligence bonus for the current period and saves it through C_Diligent.
' A base amount is chosen by drDiligent's Diligent_Type, and per-occurrence deductions are summed
' from counts of TAM_TimeDay and punch records between TDate(1) and TDate(2), then subtracted from
' it. Input comes through the shared drEmp, drDiligent, TmpPersonID, TDate, _Year, _Period and
' _Month. Output goes to C_Diligent, the TmpStr trail and SaveData_inDataBase. Option Compare Text
' makes string tests such as TypeProcessSalary = "M" and the Diligent_Type cases case-insensitive.
Option Compare Text

Partial Public Class C_ProcessDiligent

    Sub C_Cal_TK()
        ' A fresh object ensures no field from the previous employee, B_Level in particular, leaks
        ' into this record.
        C_Diligent = New Tmp_diligernt 'Clear
        DeleteData_inDataBase() 'ck delete data for insert again
        ' Assigning Nothing to a Double gives 0, so a Diligent_Type matching no case leaves the
        ' base at 0 and the saved bonus at 0.
        Dim diligentCut As Double = Nothing
        TmpStr = "" 'status diligent (ประกาศ เงินเข้าเดือน) 14/8/2558
        sp_str = "" 'ตารางแสดงที่มาที่ไปเงิน 
        Try
            ' Employees whose StartDate falls after TDate(1) and on or before TDate(2) get a zero
            ' record for this period and skip all further checks.
            If (drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date) Then
                With C_Diligent
                    .ID_Diligent = drEmp("ID_Diligent")
                    .Diligent_Month = _Month(2)
                    .Diligent_Period = _Period(2)
                    .Diligent_Year = _Year(2)
                    .B_Diligent = 0
                    .B_Level = 0
                End With
                ' B_Level is saved as 0 here too, so a tiered "C" scheme starts again from tier 1
                ' in the period that reads this row.
                SaveData_inDataBase()
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception in the date test, such as a StartDate that cannot be read as a date,
            ' exits without saving anything.
            Exit Sub
        End Try
        ' Both run before any amount is worked out; the final zeroing depends on
        ' C_Diligent.Ck_DayDec and C_Diligent.Ck_CountDay.
        ck_DayDEC()
        ck_Day()
        ' Appending "" turns a DBNull scheme id into an empty string, so an employee with no
        ' scheme exits here and no record is saved.
        If drEmp("ID_Diligent") & "" = "" Then Exit Sub
        Dim i As Integer
        Dim TLeave As String '14/4/2561
        ' drDiligent is read from here on, so it must hold the row for this scheme once this call
        ' returns.
        FindShift(drEmp("ID_Diligent"))
        With C_Diligent
            .ID_Diligent = drEmp("ID_Diligent")
            .Diligent_Month = _Month(2)
            .Diligent_Period = _Period(2)
            .Diligent_Year = _Year(2)
            ' Only the "C" case raises B_Level; every other scheme saves level 0.
            .B_Level = 0
            Select Case drDiligent("Diligent_Type") 'เบี้ยขยัน คืออะไร ตั้งในโซน กำหนดเบี้ยขยัน
                Case "F"
                    ' "F" is a fixed amount taken straight from Diligent_B1.
                    diligentCut = Val(drDiligent("Diligent_B1") & "")
                Case "P"
                    If (drEmp("TypeProcessSalary") = "M") Then
                        ' A monthly salary is turned into a day rate first, e.g. 15000 / 30 * 10%
                        ' = 50.
                        diligentCut = Val(drEmp("Salary") & "") / M_Declared.LoginTime.D_PM * (Val(drDiligent("Diligent_B1") & "") / 100)
                    Else
                        If (Val(drDiligent("Diligent_B1") & "") > 0) Then
                            ' Other pay types take the percentage of Salary directly, e.g. daily
                            ' 400 * 10% = 40.
                            diligentCut = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                        Else
                            diligentCut = 0
                        End If
                    End If
                Case "FP"
                    If (drEmp("TypeProcessSalary") = "M") Then
                        ' Monthly-paid staff get Salary / D_PM * B2%. For example, 15000 / 30 *
                        ' 50% = 250.
                        diligentCut = drEmp("Salary") / M_Declared.LoginTime.D_PM * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        If (Val(drDiligent("Diligent_B2") & "") > 0) Then
                            diligentCut = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                        Else
                            diligentCut = 0
                        End If
                    End If
                    ' "FP" adds the fixed B1 on top of the B2 percentage, e.g. 250 + 100 = 350.
                    diligentCut = diligentCut + Val(drDiligent("Diligent_B1") & "")
                Case "C"
                    ' Starts at tier 1 and climbs by the level stored for the period keyed by
                    ' _Year(1), _Period(1) and _Month(1).
                    Dim totalLate As Integer = 1

                    '2562
                    Try
                        ' The shared "ckLeave" table is cleared before every reuse. The Try
                        ' absorbs the error raised when that table does not yet exist in ds_Table.
                        ds_Table.Tables("ckLeave").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID &
                                        " and  TAP_Diligent.Diligent_Year=" & _Year(1) &
                                        " and TAP_Diligent.Diligent_Period=" & _Period(1) &
                                        " and TAP_Diligent.Diligent_Month=" & _Month(1)
                    da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                    If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                        ' No stored row leaves the tier at 1. A stored level of 3 makes it 4, so
                        ' Diligent_B4 is paid.
                        totalLate += Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                        ' Tiers stop at 12 because only Diligent_B1 to Diligent_B12 exist.
                        If (totalLate > 12) Then totalLate = 12
                    End If
                    Select Case totalLate
                        Case 1
                            diligentCut = Val(drDiligent("Diligent_B1") & "")
                        Case 2
                            diligentCut = Val(drDiligent("Diligent_B2") & "")
                        Case 3
                            diligentCut = Val(drDiligent("Diligent_B3") & "")
                        Case 4
                            diligentCut = Val(drDiligent("Diligent_B4") & "")
                        Case 5
                            diligentCut = Val(drDiligent("Diligent_B5") & "")
                        Case 6
                            diligentCut = Val(drDiligent("Diligent_B6") & "")
                        Case 7
                            diligentCut = Val(drDiligent("Diligent_B7") & "")
                        Case 8
                            diligentCut = Val(drDiligent("Diligent_B8") & "")
                        Case 9
                            diligentCut = Val(drDiligent("Diligent_B9") & "")
                        Case 10
                            diligentCut = Val(drDiligent("Diligent_B10") & "")
                        Case 11
                            diligentCut = Val(drDiligent("Diligent_B11") & "")
                        Case 12
                            diligentCut = Val(drDiligent("Diligent_B12") & "")
                        ' Reached only if a negative stored level pushes the tier below 1.
                        Case Else
                            diligentCut = 0
                    End Select
                    ' This level is what the next period reads back, unless the bonus is zeroed
                    ' further down and the level is reset to 0.
                    .B_Level = totalLate
            End Select

        End With

        ' n collects every deduction as count of matching days times that check's per-day rate.
        Dim n As Double = 0

        '-- ck Late 
        If (drDiligent("cK_Late") = True) Then
            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' The date range is inclusive at both ends, and each date is formatted by
            ' M_Num.ConvertDate before being placed in the SQL.
            TLeave = "  and (Late_TimeIn >0 ) and " & _
                                      " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "') "

            sqlStr = "SELECT  count(*) as LB From TAM_TimeDay Where Personid=" & TmpPersonID & TLeave

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)


            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                If (Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "") > 0) Then
                    TmpStr = TmpStr & ",Late =" & Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "")
                    ' E.g. 3 late days with Late_B = 50 adds 150 to n; TmpStr gets ",Late =3".
                    n += Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "") * Val(drDiligent("Late_B") & "")

                End If
            End If
        End If

        '-- ck Late (Break)
        If (drDiligent("Ck_Latebreak") = True) Then
            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Same as the late check, but counts days with a late return from break and charges
            ' Latebreak_B.
            TLeave = "  and (Late_TimeIn_Break >0 ) and " & _
                                      " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT  count(*) as LB From TAM_TimeDay Where Personid=" & TmpPersonID & TLeave

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)


            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                If (Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "") > 0) Then
                    TmpStr = TmpStr & ",Late(Break)=" & Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "")
                    n += Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "") * Val(drDiligent("Latebreak_B") & "")

                End If
            End If
        End If

        '-- ck Beforce_TimeOut  การมาทำงานช้า,เลิกงานก่อน
        If (drDiligent("Ck_Early") = True) Then


            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Counts days that ended before the scheduled time out, at Early_B per day.
            TLeave = "  and (Beforce_TimeOut > 0)   and " & _
                                       " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT  count(*) as LB From TAM_TimeDay Where Personid=" & TmpPersonID & TLeave

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)


            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                If (Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "") > 0) Then
                    TmpStr = TmpStr & ",Early=" & Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "")
                    n += Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "") * Val(drDiligent("Early_B") & "")

                End If
            End If
        End If
        '-- ck Beforce_TimeOut_Break  การมาทำงานช้า,เลิกงานก่อน
        If (drDiligent("Ck_Earlybreak") = True) Then
            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Counts days with an early leave for break, at Earlybreak_B per day.
            TLeave = "  and (Beforce_TimeOut_Break > 0)   and " &
                                    " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT  count(*) as LB From TAM_TimeDay Where Personid=" & TmpPersonID & TLeave

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)


            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                If (Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "") > 0) Then
                    TmpStr = TmpStr & ",Early(Break)=" & Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "")
                    n += Val(ds_Table.Tables("ckLeave").Rows(0)("LB") & "") * Val(drDiligent("Earlybreak_B") & "")

                End If
            End If
        End If
        '-- ck Leave 
        For i = 1 To ck_countLeave
            ' Each leave type i from 1 to ck_countLeave has its own switch ck_L{i} and rate
            ' L{i}_B, so drDiligent needs both columns for every i.
            If (drDiligent("ck_L" & i) = True) Then
                '2562
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try

                ' A day counts once whether it holds hourly (LeaveI) or daily (LeaveD) leave of
                ' that type.
                TLeave = " and (LeaveI" & i & " > 0 or LeaveD" & i & " > 0 )  and " &
                                             " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "') "
                sqlStr = "SELECT   count(*) as L    From TAM_TimeDay Where Personid=" & TmpPersonID & TLeave

                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)


                If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                    If (Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") > 0) Then
                        ' The label comes from LeaveE(i), so the trail names each leave type.
                        TmpStr = TmpStr & "," & M_Declared.LoginTime.LeaveE(i) & "=" & Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
                        n += Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") * Val(drDiligent("L" & i & "_B") & "")
                    End If
                End If
            End If
        Next


        '-- ck No Time In
        If (drDiligent("cK_NoIN") = True) Then

            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Counts normal days with a missing time-in but a time-out present, plus days flagged
            ' NoPayDiligentI, at Noin_B each.
            TLeave = " and ((ckNo_TimeIn=1 and  ckNo_TimeOut =0  and typeot='N' ) or NoPayDiligentI=1 )  and " & _
                                      " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "
            sqlStr = "SELECT Count(*) as L From TAM_TimeDay Where Personid=" & TmpPersonID & TLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                If (Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") > 0) Then
                    TmpStr = TmpStr & ",Time in=" & Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
                    n += Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") * Val(drDiligent("Noin_B") & "")
                End If
            End If
        End If

        '-- ck No Time Out
        If (drDiligent("cK_NoOut") = True) Then
            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Mirror of the check above: time-out missing with time-in present, or NoPayDiligentO
            ' set, at NoOut_B each.
            TLeave = " and ((ckNo_TimeIn=0 and  ckNo_TimeOut =1 and typeot='N' ) or NoPayDiligentO=1)  and " & _
                                       " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  "

            sqlStr = "SELECT count(*) as L   From TAM_TimeDay Where Personid=" & TmpPersonID & TLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                If (Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") > 0) Then
                    TmpStr = TmpStr & ",Time out=" & Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
                    n += Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") * Val(drDiligent("NoOut_B") & "")
                End If
            End If
        End If

        If (drDiligent("Ck_NoOutBreak") = True) Then
            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Counts normal days with a break-start scan missing and the break-end scan present,
            ' or both break scans missing while time-in exists.
            TLeave = " and ( (( ckNo_TimeBreakS=1 and ckNo_TimeBreakE=0 ) or  (  ckNo_TimeBreakS=1 and ckNo_TimeBreakE=1 and  ckNo_TimeIn=0    ) )     and typeot='N' )  and " & _
            " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
            ' Rows are returned rather than a count, so the penalty uses Rows.Count, and only days
            ' with no leave (TLeaveD + TLeaveI = 0) are included.
            sqlStr = "SELECT WorkDay From TAM_TimeDay Where  (TLeaveD + TLeaveI = 0) and Personid=" & TmpPersonID & TLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                TmpStr = TmpStr & "," & TMsg.ไม่รูดออก & TMsg.พัก & "=" & ds_Table.Tables("ckLeave").Rows.Count
                n += Val(ds_Table.Tables("ckLeave").Rows.Count & "") * Val(drDiligent("NoOutBreak_B") & "")
            End If
        End If

        If (drDiligent("Ck_NoInBreak") = True) Then
            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' Mirror of the break-out check: the break-end scan is missing, either alone or with
            ' the break-start scan while time-out is present.
            TLeave = " and (((ckNo_TimeBreakE=1  and ckNo_TimeBreakS=0 ) or (ckNo_TimeBreakE=1  and ckNo_TimeBreakS=1 and   ckNo_TimeOut=0   ))   and typeot='N')  and " & _
                                          " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
            sqlStr = "SELECT WorkDay From TAM_TimeDay Where  (TLeaveD + TLeaveI = 0) and   Personid=" & TmpPersonID & TLeave
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                TmpStr = TmpStr & "," & TMsg.ไม่รูดเข้า & TMsg.พัก & "=" & ds_Table.Tables("ckLeave").Rows.Count
                n += Val(ds_Table.Tables("ckLeave").Rows.Count & "") * Val(drDiligent("NoInBreak_B") & "")
            End If
        End If


        'เพิ่ม 10/2/2559

        If (Val(drDiligent("CountAddTimeinout") & "") > 0) Then '23/11/2559
            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' CountAddTimeinout is both the switch (must be above 0) and the rate per added
            ' record. Deleted records (StatusDel = 1) and statuses without CkpayDiligent are
            ' ignored.
            TLeave = "   and   TAP_TimeInOut.StatusDel=0   and TAM_StatusInout.CkpayDiligent=1 and (TAP_TimeInOut.DateI between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "') "

            ' Added punch records are linked to the person by card number, since TAP_TimeInOut
            ' holds ID_Card rather than PersonID.
            sqlStr = " SELECT  TAM_StatusInout.CkpayDiligent" & _
                " FROM   TAM_StatusInout INNER JOIN TAP_TimeInOut ON " & _
                " TAM_StatusInout.ID_SInout =  TAP_TimeInOut.ID_SInOut" & _
                "   INNER JOIN   PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID" & _
                "   Where PNT_Person.Personid=" & TmpPersonID & TLeave

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                ' Each added record counts separately, so two on one day are charged twice.
                TmpStr = TmpStr & "," & TMsg.มีสถานะที่เพิ่มมาจากการลืมบัตร & "=" & ds_Table.Tables("ckLeave").Rows.Count
                n += Val(ds_Table.Tables("ckLeave").Rows.Count & "") * Val(drDiligent("CountAddTimeinout") & "")
            End If
        End If

        '-- ck Absent 
        If (drDiligent("ck_Absent") = True) Then

            '2562
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try

            ' A day counts as absent when C_DayAbs_D is above 0, and each absent day costs
            ' absent_B.
            TLeave = " and (C_DayAbs_D >0 )  and " & _
                                            " (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  "
            sqlStr = "SELECT  count(*) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & TLeave

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)


            If (ds_Table.Tables("ckLeave").Rows.Count > 0) Then
                If (Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") > 0) Then

                    TmpStr = TmpStr & ",Absent=" & Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
                    n += Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "") * Val(drDiligent("absent_B") & "")


                End If
            End If
        End If

        ' The total deduction is appended in brackets after the individual counts, e.g. ",Late
        ' =3,Absent=1(250)".
        If n > 0 Then TmpStr = TmpStr & "(" & n & ")"

        ' Deductions only apply to a positive base and never drive it below zero, e.g. 500 - 150 =
        ' 350, while 100 - 150 becomes 0.
        If diligentCut > 0 Then
            diligentCut = diligentCut - n
            If (diligentCut < 0) Then diligentCut = 0
        End If
        ' These two checks override everything above, zeroing the bonus even when no deductions
        ' were found.
        If (C_Diligent.Ck_DayDec) Then diligentCut = 0

        If (C_Diligent.Ck_CountDay <= 0) Then diligentCut = 0
        ' Resetting the level whenever nothing is paid makes a "C" ladder restart at tier 1 in the
        ' period that reads this record.
        If diligentCut = 0 Then C_Diligent.B_Level = 0

        C_Diligent.B_Diligent = diligentCut
        ' This is the only save on the normal path, so the record is written only after every
        ' check above has finished.
        SaveData_inDataBase()


    End Sub


End Class
