' Computes one employee's diligence allowance for a pay period from the employee row drEmp and the
' rule row drDiligent, and stores it as a C_Diligent record through SaveData_inDataBase. C_Cal
' first calls DeleteData_inDataBase and settles start and resignation cases, which either save a
' zero record or leave without a save. It then runs the ck_ counter routines that fill C_Diligent,
' turns Diligent_Type into an amount, and lets each enabled threshold zero it; after the label L,
' TypeProcess-specific rules adjust C_Diligent.B_Diligent and B_Level before the closing save.
' TDate(1) to TDate(2) is the window used by every date test and day query, index 2 of _Year,
' _Period and _Month stamps the saved record, and index 1 keys the TAP_Diligent row whose B_Level
' seeds the level ladder. Option Compare Text makes string tests such as Diligent_Type = "F" or
' TypeProcessSalary = "M" ignore letter case.
Option Compare Text

Partial Public Class C_ProcessDiligent

    ''' <summary>
    ''' The amount travels in the local tmpDbl until it is copied into C_Diligent.B_Diligent, and
    ''' after that copy later rules edit B_Diligent directly. The early exits under TypeProcess 10,
    ''' the exit on a PassDate read that raises under TypeProcess 32, and the exit on an empty
    ''' ID_Diligent all return without calling SaveData_inDataBase.
    ''' </summary>
    Public Sub C_Cal()
        ' tmpDbl starts at 0, so a Diligent_Type that the Select below does not handle leaves no
        ' amount.
        Dim tmpDbl As Double
        ' tmp is reused as the ladder level, a day count and a summed incident count, so its
        ' meaning depends on the section. a indexes leave kinds 1 to ck_countLeave.
        Dim tmp, a As Integer
        ' ck receives ck_Day's result. A False value zeroes the amount on the main check path, but
        ' not on paths that jump to L or that take the TypeProcess 95 branch.
        Dim ck As Boolean = True

        ' These are class fields, so they are reset at entry to keep values from an earlier call
        ' out of this run. Later steps append their messages to TmpStr and sp_str.
        tmpSpElnozo = 0
        C_Diligent = New Tmp_diligernt
        ' Runs before any exit, so a call that leaves without SaveData_inDataBase has still run
        ' this delete for the employee.
        DeleteData_inDataBase()
        TmpStr = ""
        sp_str = ""
        ' TypeProcess 359 skips the in-window start check. Its in-window starters go on and are
        ' prorated by days worked once the amount is known, and a start on or after TDate(2) is
        ' still caught by the next check.
        If M_Declared.LoginTime.TypeProcess = 359 Then

        Else
            Try
                ' A start after TDate(1) up to TDate(2) saves a zero allowance, though TypeProcess
                ' 29 still gets its subsidy. An unreadable StartDate is passed on to the caller.
                If drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date Then 'เริ่มงานในรอบที่สี่
                    ' Stamps the record with the index-2 period fields and a zero amount and
                    ' level. The later zero-record branches repeat the same pattern before saving.
                    C_Diligent.ID_Diligent = drEmp("ID_Diligent")
                    C_Diligent.Diligent_Month = _Month(2)
                    C_Diligent.Diligent_Period = _Period(2)
                    C_Diligent.Diligent_Year = _Year(2)
                    C_Diligent.B_Diligent = 0
                    C_Diligent.B_Level = 0
                    tmpSpElnozo = 0
                    If Val(drEmp("ElnoZo_Sp1") & "") > 0 And M_Declared.LoginTime.TypeProcess = 29 Then
                        Cal_Subsidy_allownace()
                    End If

                    TmpStr = TmpStr & " เริ่มงานในรอบคำนวนเบี้ยขยัน จะไม่ได้รับเงิน  "
                    SaveData_inDataBase()
                    Exit Sub
                End If
            Catch ex As Exception
                Throw
            End Try
        End If

        ' Catches starts after the window. For TypeProcess 359 it also catches a start exactly on
        ' TDate(2), because that TypeProcess skipped the earlier check. With TDate(2) on the 20th,
        ' a 359 employee starting on the 20th gets a zero record here, while one starting on the
        ' 15th goes on to proration.
        If drEmp("StartDate").date >= TDate(2).Date Then 'เริ่มงานในรอบที่สี่
            C_Diligent.ID_Diligent = drEmp("ID_Diligent")
            C_Diligent.Diligent_Month = _Month(2)
            C_Diligent.Diligent_Period = _Period(2)
            C_Diligent.Diligent_Year = _Year(2)
            C_Diligent.B_Diligent = 0
            C_Diligent.B_Level = 0
            tmpSpElnozo = 0
            TmpStr = TmpStr & " เริ่มงานมากกว่างวดเบี้ยขยัน  "
            SaveData_inDataBase()
            Exit Sub

        End If

        ' Under TypeProcess 10 a resignation can end the call with no save. A PassDate inside the
        ' window on day 8 or later of its month exits, and so does a PassDate after TDate(2). A
        ' PassDate before TDate(1), or inside the window on days 1 to 7, goes on, and a PassDate
        ' read that raises exits.
        If M_Declared.LoginTime.TypeProcess = 10 Then
            Try
                If drEmp("PassDate").date >= TDate(1).Date And drEmp("PassDate").date <= TDate(2).Date Then 'ลาออกหลังงวดแรก
                    ' Day is the day of the month, not a position in the window. A PassDate on the
                    ' 7th continues and one on the 8th exits, whatever TDate(1) is.
                    If drEmp("PassDate").day >= 8 Then Exit Sub 'ลาออกหลังวันที่ 7
                Else
                    If drEmp("PassDate").date > TDate(2).Date Then Exit Sub 'ลาออกในปัจจูบัน
                End If
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        ' Under TypeProcess 32, a PassDate on or after TDate(1), including dates past TDate(2),
        ' saves a zero record. A PassDate read that raises exits without a save, so such an
        ' employee never reaches the calculation.
        If M_Declared.LoginTime.TypeProcess = 32 Then
            Try
                If TDate(1).Date <= drEmp("PassDate").date Then 'ลาออก งวดที่สามเบี้ยงวดที่๔ ไม่ได้ขยัน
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
                Exit Sub
            End Try
        End If

        ' With no rule ID the call ends here, after the delete and before any counter runs.
        If drEmp("ID_Diligent") & "" = "" Then Exit Sub

        ' Called with the rule ID ahead of the counter routines and the drDiligent reads that
        ' follow.
        FindShift(drEmp("ID_Diligent"))

        C_Diligent.ID_Diligent = drEmp("ID_Diligent")
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)


        'ตรวจสอยการลา
        ck_Leave()

        'ตรวจสอบขาดงาน/เข้า-ออกครบหรือไม่ / สายกลับ
        'ถ้าสอบทั้งเข้า-ออก
        If drDiligent("ck_Absent") = True Then ck_Abs()
        ' TypeProcess 95 skips the four missing-punch counters, so ck_NoIn, ck_NoInBreak, ck_NoOut
        ' and ck_NoOutBreak stay as the new Tmp_diligernt left them. Its own branch further down
        ' sums leave, absence, late and early counts instead.
        If M_Declared.LoginTime.TypeProcess = 95 Then
            'noinout
        Else
            If drDiligent("cK_NoIN") = True Then ck_TimeIn() 'จำนวนครั้งไม่เข้างาน
            If drDiligent("cK_NoInBreak") = True Then ck_TimeinBreak() 'จำนวนครั้งเข้าพัทเบรก
            If drDiligent("cK_NoOut") = True Then ck_TimeOut() 'จำนวนครั้งออกงาน
            If drDiligent("cK_NoOutBreak") = True Then ck_TimeOutBreak() 'จำนวนครั้งออกพัทเบรก
        End If

        ' The late and early counters run whatever the cK_ fields say. Those fields are tested
        ' only when the thresholds are applied further down.
        ck_Late() ' คำนวณสาย
        ck_LateBreak() ' คำนวณสายเบรก

        ck_Early() 'คำนวณกลับ
        ck_EarlyBreak() 'คำนวณกลับเบรก
        ck_DayDEC()   ' คำนวณวันหักหยุด
        ck = ck_Day()
        ' The level starts at 0 and only the C and C1 cases below set it. F, P and FP records
        ' therefore keep level 0 unless a later TypeProcess rule changes it.
        C_Diligent.B_Level = 0
        'กำหนดอัตราตามปร้ะเภท F=ระบุเงิน  P=ระบุเป็น%  FP=บวกกัน  C=ขยันตามอาวุโส
        Select Case drDiligent("Diligent_Type")
            Case "F"
                ' F pays the fixed amount in Diligent_B1. Val turns a blank value into 0.
                tmpDbl = Val(drDiligent("Diligent_B1") & "")
            Case "P"
                ' P is a percentage of one day's pay. For monthly staff (M), Salary is divided by
                ' D_PM first: Salary 15000, D_PM 30 and Diligent_B1 10 give 15000 / 30 × 0.10 =
                ' 50. Other staff use Salary as the day rate, so 400 with B1 10 gives 40.
                If drEmp("TypeProcessSalary") = "M" Then
                    tmpDbl = Val(drEmp("Salary") & "") / M_Declared.LoginTime.D_PM * (Val(drDiligent("Diligent_B1") & "") / 100)
                Else
                    ' For non-monthly staff, a zero or blank B1 gives 0.
                    If Val(drDiligent("Diligent_B1") & "") > 0 Then
                        tmpDbl = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                    Else
                        tmpDbl = 0
                    End If

                End If
            ' FP adds the fixed Diligent_B1 to a percentage, set by Diligent_B2, of one day's pay.
            ' A day rate of 400 with B2 5 and B1 100 gives 400 × 0.05 + 100 = 120. For a
            ' non-monthly employee with B2 at 0, only the 100 remains.
            Case "FP"
                If drEmp("TypeProcessSalary") = "M" Then
                    tmpDbl = drEmp("Salary") / M_Declared.LoginTime.D_PM * (Val(drDiligent("Diligent_B2") & "") / 100)
                Else
                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        tmpDbl = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        tmpDbl = 0
                    End If

                End If
                tmpDbl = tmpDbl + Val(drDiligent("Diligent_B1") & "")
            ' C pays from a level ladder. Levels 1 to 12 read Diligent_B1 to B12, and in the
            ' general table below levels 13 to 24 read Diligent_B21 to Diligent_B212.
            Case "C"
                If M_Declared.LoginTime.TypeProcess = 277 Then
                    ' This TypeProcess skips the ladder and every check down to L. Its amount is
                    ' set later by Cal_Valleno.
                    GoTo L
                Else
                    ' Level 1 is the floor, so with no stored row for the index-1 period the
                    ' employee starts at level 1.
                    tmp = 1

                    'ปรับระดับตามตารางลา
                    Try
                        ' Clearing a table that does not exist yet raises, and the empty Catch
                        ' lets the first use go on. The same pattern recurs wherever ckLeave or
                        ' Pay_Shutdown is reused.
                        ds_Table.Tables("ckLeave").Clear()
                    Catch ex As Exception

                    End Try
                    ' Reads this person's TAP_Diligent row for the index-1 period. Its B_Level
                    ' plus one becomes this period's level.
                    sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) &
                                            " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1) & ""
                    da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                    If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                        ' A stored level of 3 becomes level 4 and pays Diligent_B4. A blank stored
                        ' level counts as 0 and gives level 1.
                        tmp = tmp + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")

                        ' Under TypeProcess 337, in months 3 and 9, a stored level of 12 or more
                        ' restarts the ladder at 1. In any other month the level keeps counting
                        ' up.
                        If M_Declared.LoginTime.TypeProcess = 337 Then
                            If C_Diligent.Diligent_Month = 3 Or C_Diligent.Diligent_Month = 9 Then
                                If Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "") >= 12 Then
                                    TmpStr = TmpStr & " (เดือนที่แล้วได้ระดับ 12) "
                                    tmp = 1
                                End If
                            End If
                        End If

                        ' The cap depends on TypeProcess and on Diligent_B21. These three
                        ' TypeProcess values always cap at 12. Otherwise a zero or blank B21 caps
                        ' at 12, and a positive B21 opens levels 13 to 24. A stored 12 gives 13:
                        ' with B21 blank it is capped back to 12, and with B21 = 300 it stays 13
                        ' and pays Diligent_B21.
                        If M_Declared.LoginTime.TypeProcess = EmName_VB.P59_Mission Or M_Declared.LoginTime.TypeProcess = 28 Or M_Declared.LoginTime.TypeProcess = 95 Then
                            'เพิ่มหน้าเริ่ม กุญเเจ
                            If tmp > 12 Then tmp = 12
                        Else
                            If Val(drDiligent("Diligent_B21") & "") <= 0 Then
                                If tmp > 12 Then tmp = 12
                            Else
                                If tmp > 24 Then tmp = 24
                            End If
                        End If
                    End If


                    ' Under TypeProcess 23, a resignation inside the window drops the level back
                    ' to 1 unless PassDate falls on day 11 to 20 of its month. A PassDate on the
                    ' 15th keeps the earned level, and one on the 25th resets it. A PassDate read
                    ' that raises leaves the level unchanged.
                    If M_Declared.LoginTime.TypeProcess = 23 Then
                        Try
                            If drEmp("PassDate").date >= TDate(1).Date And drEmp("PassDate").date <= TDate(2).Date Then 'ลาออก
                                If drEmp("PassDate").day >= 11 And drEmp("PassDate").day <= 20 Then

                                Else
                                    tmp = 1
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    End If

                    ' Under TypeProcess 200, the cap is the number of leading positive amounts
                    ' among Diligent_B1 to B12, counted up to the first one that is not positive.
                    ' With B1 to B5 positive and B6 blank, i is 5 and level 7 becomes 5. If B1
                    ' itself is not positive, i is 0, the level falls to 0 and the ladder lookup
                    ' below pays 0.
                    If M_Declared.LoginTime.TypeProcess = 200 Then
                        Dim i, n As Integer
                        i = 0
                        For n = 1 To 12
                            If Val(drDiligent("Diligent_B" & n) & "") > 0 Then
                                i = n
                            Else
                                Exit For
                            End If
                        Next
                        If tmp > i Then tmp = i
                    End If


                    'แบบพิเศษ ถ้าเดือนแจกปกติถ้าเดือนเบี้ยขยันลดระดับ ถ้าถึงเดือนแจกให้ดูเดือนไหนสูงที่สุดแล้วจ่าย
                    If M_Declared.LoginTime.TypeProcess = 28 Or M_Declared.LoginTime.TypeProcess = 95 Then
                        ' TypeProcess 28 chooses the table by PassDate. A PassDate after TDate(1)
                        ' reads the second table (Diligent_B21 to B212), otherwise the first table
                        ' (B1 to B12) is read. Level 3 with a PassDate after TDate(1) pays
                        ' Diligent_B23, and a PassDate read that raises sets the amount to 0.
                        If M_Declared.LoginTime.TypeProcess = 28 Then
                            Try
                                If TDate(1).Date < drEmp("PassDate").date Then
                                    Select Case tmp - 1
                                        Case 0
                                            tmpDbl = Val(drDiligent("Diligent_B21") & "")
                                        Case 1
                                            tmpDbl = Val(drDiligent("Diligent_B22") & "")
                                        Case 2
                                            tmpDbl = Val(drDiligent("Diligent_B23") & "")
                                        Case 3
                                            tmpDbl = Val(drDiligent("Diligent_B24") & "")
                                        Case 4
                                            tmpDbl = Val(drDiligent("Diligent_B25") & "")
                                        Case 5
                                            tmpDbl = Val(drDiligent("Diligent_B26") & "")
                                        Case 6
                                            tmpDbl = Val(drDiligent("Diligent_B27") & "")
                                        Case 7
                                            tmpDbl = Val(drDiligent("Diligent_B28") & "")
                                        Case 8
                                            tmpDbl = Val(drDiligent("Diligent_B29") & "")
                                        Case 9
                                            tmpDbl = Val(drDiligent("Diligent_B210") & "")
                                        Case 10
                                            tmpDbl = Val(drDiligent("Diligent_B211") & "")
                                        Case 11
                                            tmpDbl = Val(drDiligent("Diligent_B212") & "")
                                        Case Else
                                            tmpDbl = 0
                                    End Select
                                Else
                                    Select Case tmp - 1
                                        Case 0
                                            tmpDbl = Val(drDiligent("Diligent_B1") & "")
                                        Case 1
                                            tmpDbl = Val(drDiligent("Diligent_B2") & "")
                                        Case 2
                                            tmpDbl = Val(drDiligent("Diligent_B3") & "")
                                        Case 3
                                            tmpDbl = Val(drDiligent("Diligent_B4") & "")
                                        Case 4
                                            tmpDbl = Val(drDiligent("Diligent_B5") & "")
                                        Case 5
                                            tmpDbl = Val(drDiligent("Diligent_B6") & "")
                                        Case 6
                                            tmpDbl = Val(drDiligent("Diligent_B7") & "")
                                        Case 7
                                            tmpDbl = Val(drDiligent("Diligent_B8") & "")
                                        Case 8
                                            tmpDbl = Val(drDiligent("Diligent_B9") & "")
                                        Case 9
                                            tmpDbl = Val(drDiligent("Diligent_B10") & "")
                                        Case 10
                                            tmpDbl = Val(drDiligent("Diligent_B11") & "")
                                        Case 11
                                            tmpDbl = Val(drDiligent("Diligent_B12") & "")
                                        Case Else
                                            tmpDbl = 0
                                    End Select
                                End If
                            Catch
                                tmpDbl = 0
                            End Try

                        Else
                            ' TypeProcess 95 caps at 12 when a stored row exists and otherwise
                            ' stays at level 1, so only the first table is read.
                            Select Case tmp - 1

                                Case 0
                                    tmpDbl = Val(drDiligent("Diligent_B1") & "")
                                Case 1
                                    tmpDbl = Val(drDiligent("Diligent_B2") & "")
                                Case 2
                                    tmpDbl = Val(drDiligent("Diligent_B3") & "")
                                Case 3
                                    tmpDbl = Val(drDiligent("Diligent_B4") & "")
                                Case 4
                                    tmpDbl = Val(drDiligent("Diligent_B5") & "")
                                Case 5
                                    tmpDbl = Val(drDiligent("Diligent_B6") & "")
                                Case 6
                                    tmpDbl = Val(drDiligent("Diligent_B7") & "")
                                Case 7
                                    tmpDbl = Val(drDiligent("Diligent_B8") & "")
                                Case 8
                                    tmpDbl = Val(drDiligent("Diligent_B9") & "")
                                Case 9
                                    tmpDbl = Val(drDiligent("Diligent_B10") & "")
                                Case 10
                                    tmpDbl = Val(drDiligent("Diligent_B11") & "")
                                Case 11
                                    tmpDbl = Val(drDiligent("Diligent_B12") & "")
                                Case Else
                                    tmpDbl = 0
                            End Select
                        End If

                    Else
                        ' In the general ladder, tmp - 1 from 0 to 11 reads B1 to B12, and from 12
                        ' to 23 reads B21 to B212. Level 14 reads Diligent_B22, and level 0 pays
                        ' 0.
                        Select Case tmp - 1
                            Case 0
                                tmpDbl = Val(drDiligent("Diligent_B1") & "")
                            Case 1
                                tmpDbl = Val(drDiligent("Diligent_B2") & "")
                            Case 2
                                tmpDbl = Val(drDiligent("Diligent_B3") & "")
                            Case 3
                                tmpDbl = Val(drDiligent("Diligent_B4") & "")
                            Case 4
                                tmpDbl = Val(drDiligent("Diligent_B5") & "")
                            Case 5
                                tmpDbl = Val(drDiligent("Diligent_B6") & "")
                            Case 6
                                tmpDbl = Val(drDiligent("Diligent_B7") & "")
                            Case 7
                                tmpDbl = Val(drDiligent("Diligent_B8") & "")
                            Case 8
                                tmpDbl = Val(drDiligent("Diligent_B9") & "")
                            Case 9
                                tmpDbl = Val(drDiligent("Diligent_B10") & "")
                            Case 10
                                tmpDbl = Val(drDiligent("Diligent_B11") & "")
                            Case 11
                                tmpDbl = Val(drDiligent("Diligent_B12") & "")
                            Case 12
                                tmpDbl = Val(drDiligent("Diligent_B21") & "")
                            Case 13
                                tmpDbl = Val(drDiligent("Diligent_B22") & "")
                            Case 14
                                tmpDbl = Val(drDiligent("Diligent_B23") & "")
                            Case 15
                                tmpDbl = Val(drDiligent("Diligent_B24") & "")
                            Case 16
                                tmpDbl = Val(drDiligent("Diligent_B25") & "")
                            Case 17
                                tmpDbl = Val(drDiligent("Diligent_B26") & "")
                            Case 18
                                tmpDbl = Val(drDiligent("Diligent_B27") & "")
                            Case 19
                                tmpDbl = Val(drDiligent("Diligent_B28") & "")
                            Case 20
                                tmpDbl = Val(drDiligent("Diligent_B29") & "")
                            Case 21
                                tmpDbl = Val(drDiligent("Diligent_B210") & "")
                            Case 22
                                tmpDbl = Val(drDiligent("Diligent_B211") & "")
                            Case 23
                                tmpDbl = Val(drDiligent("Diligent_B212") & "")
                            Case Else
                                tmpDbl = 0
                        End Select
                    End If
                    ' The saved level is the one after caps and resets, even when the chosen table
                    ' entry is blank and the amount is 0.
                    C_Diligent.B_Level = tmp
                End If


            ' C1 uses the same stored-level lookup as C. Under TypeProcess 144, the ladder value
            ' is a multiplier of one day's pay over up to 24 levels. Under any other TypeProcess,
            ' the ladder value is itself the amount, and the table is chosen by work age.
            Case "C1" 'ตกแรง
                tmp = 1

                'ปรับระดับตามตารางลา
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) &
                                        " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1) & ""
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If M_Declared.LoginTime.TypeProcess = 144 Then
                    ' Here the cap of 24 applies whatever Diligent_B21 holds.
                    If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                        tmp = tmp + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")

                        If tmp > 24 Then tmp = 24
                    End If

                    Select Case tmp - 1
                        Case 0
                            tmpDbl = Val(drDiligent("Diligent_B1") & "")
                        Case 1
                            tmpDbl = Val(drDiligent("Diligent_B2") & "")
                        Case 2
                            tmpDbl = Val(drDiligent("Diligent_B3") & "")
                        Case 3
                            tmpDbl = Val(drDiligent("Diligent_B4") & "")
                        Case 4
                            tmpDbl = Val(drDiligent("Diligent_B5") & "")
                        Case 5
                            tmpDbl = Val(drDiligent("Diligent_B6") & "")
                        Case 6
                            tmpDbl = Val(drDiligent("Diligent_B7") & "")
                        Case 7
                            tmpDbl = Val(drDiligent("Diligent_B8") & "")
                        Case 8
                            tmpDbl = Val(drDiligent("Diligent_B9") & "")
                        Case 9
                            tmpDbl = Val(drDiligent("Diligent_B10") & "")
                        Case 10
                            tmpDbl = Val(drDiligent("Diligent_B11") & "")
                        Case 11
                            tmpDbl = Val(drDiligent("Diligent_B12") & "")
                        Case 12
                            tmpDbl = Val(drDiligent("Diligent_B21") & "")
                        Case 13
                            tmpDbl = Val(drDiligent("Diligent_B22") & "")
                        Case 14
                            tmpDbl = Val(drDiligent("Diligent_B23") & "")
                        Case 15
                            tmpDbl = Val(drDiligent("Diligent_B24") & "")
                        Case 16
                            tmpDbl = Val(drDiligent("Diligent_B25") & "")
                        Case 17
                            tmpDbl = Val(drDiligent("Diligent_B26") & "")
                        Case 18
                            tmpDbl = Val(drDiligent("Diligent_B27") & "")
                        Case 19
                            tmpDbl = Val(drDiligent("Diligent_B28") & "")
                        Case 20
                            tmpDbl = Val(drDiligent("Diligent_B29") & "")
                        Case 21
                            tmpDbl = Val(drDiligent("Diligent_B210") & "")
                        Case 22
                            tmpDbl = Val(drDiligent("Diligent_B211") & "")
                        Case 23
                            tmpDbl = Val(drDiligent("Diligent_B212") & "")
                        Case Else
                            tmpDbl = 0
                    End Select
                    ' sp_str records the raw ladder value before it is turned into money.
                    sp_str = sp_str & " [เบี้ยขยัน " & tmpDbl & " แรง]"
                    C_Diligent.B_Level = tmp

                    ' For monthly staff, Salary 15000 with D_PM 30 and a ladder value of 2 gives
                    ' 1000. Non-monthly staff multiply Salary by the ladder value, but only when
                    ' Diligent_B1 is positive; a blank B1 pays 0 even if the chosen level's entry
                    ' is set.
                    If drEmp("TypeProcessSalary") = "M" Then
                        tmpDbl = Val(drEmp("Salary") & "") / M_Declared.LoginTime.D_PM * tmpDbl
                    Else
                        If Val(drDiligent("Diligent_B1") & "") > 0 Then
                            tmpDbl = Val(drEmp("Salary") & "") * tmpDbl
                        Else
                            tmpDbl = 0
                        End If

                    End If
                Else
                    ' Outside TypeProcess 144, C1 caps at 12 and reads one of two 12-entry tables.
                    If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                        tmp = tmp + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")

                        If tmp > 12 Then tmp = 12
                    End If

                    ' A blank workage counts as 0, and a failed read also sets 0. A work age at or
                    ' below Diligent_Age reads B1 to B12, and one above it reads B21 to B212 at
                    ' the same level. For example, with Diligent_Age 3, a work age of 2 reads the
                    ' first table and 4 reads the second.
                    Dim workAge As Double
                    Try
                        workAge = Val(drEmp("workage") & "")
                    Catch ex As Exception
                        workAge = 0
                    End Try

                    If workAge <= Val(drDiligent("Diligent_Age") & "") Then
                        Select Case tmp - 1

                            Case 0
                                tmpDbl = Val(drDiligent("Diligent_B1") & "")
                            Case 1
                                tmpDbl = Val(drDiligent("Diligent_B2") & "")
                            Case 2
                                tmpDbl = Val(drDiligent("Diligent_B3") & "")
                            Case 3
                                tmpDbl = Val(drDiligent("Diligent_B4") & "")
                            Case 4
                                tmpDbl = Val(drDiligent("Diligent_B5") & "")
                            Case 5
                                tmpDbl = Val(drDiligent("Diligent_B6") & "")
                            Case 6
                                tmpDbl = Val(drDiligent("Diligent_B7") & "")
                            Case 7
                                tmpDbl = Val(drDiligent("Diligent_B8") & "")
                            Case 8
                                tmpDbl = Val(drDiligent("Diligent_B9") & "")
                            Case 9
                                tmpDbl = Val(drDiligent("Diligent_B10") & "")
                            Case 10
                                tmpDbl = Val(drDiligent("Diligent_B11") & "")
                            Case 11
                                tmpDbl = Val(drDiligent("Diligent_B12") & "")
                            Case Else
                                tmpDbl = 0
                        End Select
                    Else
                        Select Case tmp - 1
                            Case 0
                                tmpDbl = Val(drDiligent("Diligent_B21") & "")
                            Case 1
                                tmpDbl = Val(drDiligent("Diligent_B22") & "")
                            Case 2
                                tmpDbl = Val(drDiligent("Diligent_B23") & "")
                            Case 3
                                tmpDbl = Val(drDiligent("Diligent_B24") & "")
                            Case 4
                                tmpDbl = Val(drDiligent("Diligent_B25") & "")
                            Case 5
                                tmpDbl = Val(drDiligent("Diligent_B26") & "")
                            Case 6
                                tmpDbl = Val(drDiligent("Diligent_B27") & "")
                            Case 7
                                tmpDbl = Val(drDiligent("Diligent_B28") & "")
                            Case 8
                                tmpDbl = Val(drDiligent("Diligent_B29") & "")
                            Case 9
                                tmpDbl = Val(drDiligent("Diligent_B210") & "")
                            Case 10
                                tmpDbl = Val(drDiligent("Diligent_B211") & "")
                            Case 11
                                tmpDbl = Val(drDiligent("Diligent_B212") & "")
                            Case Else
                                tmpDbl = 0
                        End Select
                    End If
                    C_Diligent.B_Level = tmp
                End If

        End Select

        ' TypeProcess 359 prorates in-window starters by calendar days worked over a 30-day base.
        ' A start on the 11th with TDate(2) on the 20th counts 10 days, so 600 becomes 600 / 30 ×
        ' 10 = 200, rounded by the CkDigi format and converted back to Double. The day-deduction
        ' flag is cleared for every positive 359 amount, prorated or not.
        If M_Declared.LoginTime.TypeProcess = 359 And tmpDbl > 0 Then
            If drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date Then
                tmp = DateDiff(DateInterval.Day, drEmp("StartDate").date, TDate(2).Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
                tmpDbl = Format(tmpDbl / 30 * tmp, CkDigi)
                TmpStr = TmpStr & ",เริ่มงานในรอบ=(" & tmpDbl & "/30)X" & tmp
            End If

            C_Diligent.Ck_DayDec = False
        End If

        ' TypeProcess 95 replaces the threshold checks with a single incident count. That count
        ' adds enabled leave kinds, absences when enabled, and the late and early counts, which
        ' are added whatever their cK_ fields say. None keeps the ladder amount, exactly one pays
        ' the second-table entry for the current level, and two or more pay 0. This branch skips
        ' ck and every threshold in the Else part.
        If M_Declared.LoginTime.TypeProcess = 95 Then 'noinout
            tmp = 0
            For a = 1 To ck_countLeave
                If drDiligent("ck_L" & a) = True And C_Diligent.ck_Leave(a) = True Then tmp = tmp + C_Diligent.C_Leave(a)
            Next a
            If drDiligent("ck_Absent") = True And C_Diligent.ck_Abs = True Then tmp = tmp + C_Diligent.C_Abs
            tmp = tmp + C_Diligent.S_Late
            tmp = tmp + C_Diligent.S_Early

            ' Level 4 with one late arrival pays Diligent_B24. B_Level stays 0 for types other
            ' than C and C1, so a single incident then pays 0.
            If tmp = 1 Then
                Select Case C_Diligent.B_Level - 1
                    Case 0
                        tmpDbl = Val(drDiligent("Diligent_B21") & "")
                    Case 1
                        tmpDbl = Val(drDiligent("Diligent_B22") & "")
                    Case 2
                        tmpDbl = Val(drDiligent("Diligent_B23") & "")
                    Case 3
                        tmpDbl = Val(drDiligent("Diligent_B24") & "")
                    Case 4
                        tmpDbl = Val(drDiligent("Diligent_B25") & "")
                    Case 5
                        tmpDbl = Val(drDiligent("Diligent_B26") & "")
                    Case 6
                        tmpDbl = Val(drDiligent("Diligent_B27") & "")
                    Case 7
                        tmpDbl = Val(drDiligent("Diligent_B28") & "")
                    Case 8
                        tmpDbl = Val(drDiligent("Diligent_B29") & "")
                    Case 9
                        tmpDbl = Val(drDiligent("Diligent_B210") & "")
                    Case 10
                        tmpDbl = Val(drDiligent("Diligent_B211") & "")
                    Case 11
                        tmpDbl = Val(drDiligent("Diligent_B212") & "")
                    Case Else
                        tmpDbl = 0
                End Select
            End If


            If tmp > 1 Then
                tmpDbl = 0
            End If

            ' Adds the incident total to the message whenever there was at least one.
            If tmp > 0 Then
                TmpStr = TmpStr & " (รวม " & tmp & ")"
            End If
        Else


            ' For Diligent_Type F with a zero amount, Cal_Ixledor supplies the amount and every
            ' check below is skipped.
            If M_Declared.LoginTime.TypeProcess = 372 Then
                If drDiligent("Diligent_Type") = "F" And tmpDbl = 0 Then
                    tmpDbl = Cal_Ixledor()
                    GoTo L
                End If
            End If

            'เก็บเงินมาใช้คำนวณเงินเดือน
            If M_Declared.LoginTime.TypeProcess = 138 Then
                TmpCountBangMoney = tmpDbl
            End If

            ' A False ck_Day result zeroes the amount. For type C, the C_DorbeLioCaseProcess 6
            ' rule right after can still set it again.
            If ck = False Then
                tmpDbl = 0
            End If

            ' When C_DorbeLioCaseProcess is 6, type C is reset by PassDate. A PassDate on or
            ' before TDate(1) lifts level 1 to level 2 and pays Diligent_B2, leaving higher levels
            ' alone. A PassDate after TDate(1) forces level 1 and Diligent_B1. Both overwrite any
            ' zero set just above, and a PassDate read that raises leaves level and amount
            ' unchanged.
            If M_Declared.LoginTime.C_HR_Openspace.C_DorbeLioCaseProcess = 6 Then
                If drDiligent("Diligent_Type") = "C" Then
                    Try
                    If drEmp("PassDate").date <= TDate(1).Date Then
                        If C_Diligent.B_Level = 1 Then
                            C_Diligent.B_Level = 2
                            tmpDbl = Val(drDiligent("Diligent_B2") & "")
                        End If
                    Else
                        C_Diligent.B_Level = 1
                        tmpDbl = Val(drDiligent("Diligent_B1") & "")
                    End If
                    Catch ex As Exception

                    End Try
                End If
            Else

            End If

            ' TypeProcess 256 tests each enabled leave kind that has incidents against its L{n}_B
            ' limit, and zeroes only when the count goes over it. With L2_B = 2, two leaves keep
            ' the amount and three zero it. A blank or zero limit means any incident of that kind
            ' zeroes.
            If M_Declared.LoginTime.TypeProcess = 256 Then 'คำนวณวันลา
                For a = 1 To ck_countLeave
                    If drDiligent("ck_L" & a) = True And C_Diligent.ck_Leave(a) = True Then
                        If Val(drDiligent("L" & a & "_B") & "") > 0 Then
                            If C_Diligent.C_Leave(a) > Val(drDiligent("L" & a & "_B") & "") Then tmpDbl = 0
                        Else
                            tmpDbl = 0
                        End If
                    End If
                Next a
            Else 'กรณีหักวันลาเอาล่าสุดเลย
                Select Case M_Declared.LoginTime.TypeProcess
                    Case 367
                        ' Counts every enabled incident. Exactly one pays the leading number of
                        ' CaseZalneTor, which Val reads up to the first slash. More than one pays
                        ' 0, and none keeps the amount. The jump to L skips every check below.
                        If drDiligent("Diligent_Type") = "F" Then
                            Dim tmpB As Double
                            Dim dbl As Double
                            tmpB = 0
                            dbl = 0
                            tmpB = Val(drDiligent("CaseZalneTor") & "")
                            For a = 1 To ck_countLeave
                                If drDiligent("ck_L" & a) = True And C_Diligent.ck_Leave(a) = True Then
                                    If C_Diligent.C_Leave(a) > 0 Then dbl = dbl + C_Diligent.C_Leave(a)
                                End If
                            Next a

                            If drDiligent("ck_Absent") = True And C_Diligent.ck_Abs = True Then dbl = dbl + C_Diligent.C_Abs
                            If drDiligent("cK_Late") = True And C_Diligent.ck_Late = True Then dbl = dbl + C_Diligent.S_Late
                            If drDiligent("cK_Early") = True And C_Diligent.ck_Early = True Then dbl = dbl + C_Diligent.S_Early
                            If drDiligent("cK_NoIN") = True And C_Diligent.ck_NoIn = True Then dbl = dbl + C_Diligent.c_NoIn
                            If drDiligent("cK_NoOut") = True And C_Diligent.ck_NoOut = True Then dbl = dbl + C_Diligent.C_NoOut
                            If dbl = 1 Then tmpDbl = tmpB
                            If dbl > 1 Then tmpDbl = 0
                            GoTo L
                        End If
                    ' 319 uses the same over-the-limit test as 256.
                    Case 319
                        'หลักล่าสุด/ก่อนยกเว้นชม
                        For a = 1 To ck_countLeave
                            If drDiligent("ck_L" & a) = True And C_Diligent.ck_Leave(a) = True Then
                                If Val(drDiligent("L" & a & "_B") & "") > 0 Then
                                    If C_Diligent.C_Leave(a) > Val(drDiligent("L" & a & "_B") & "") Then tmpDbl = 0
                                Else
                                    tmpDbl = 0
                                End If
                            End If
                        Next a
                    Case Else
                        ' By default, a leave count that reaches its limit zeroes the amount, so
                        ' with L2_B = 2 two leaves already pay 0. A blank or zero limit zeroes on
                        ' any incident of that kind.
                        For a = 1 To ck_countLeave
                            If drDiligent("ck_L" & a) = True And C_Diligent.ck_Leave(a) = True Then
                                If Val(drDiligent("L" & a & "_B") & "") > 0 Then
                                    If C_Diligent.C_Leave(a) >= Val(drDiligent("L" & a & "_B") & "") Then
                                        tmpDbl = 0
                                    Else
                                        Select Case M_Declared.LoginTime.TypeProcess
                                            Case 301
                                                If a = 2 Then
                                                    ' Below the count limit, leave kind 2 is also tested
                                                    ' on its summed amount against CaseZalneTor.
                                                    If C_Diligent.C_SumLeave(a) > Val(drDiligent("CaseZalneTor") & "") Then
                                                        tmpDbl = 0
                                                        TmpStr = TmpStr & " [ลาป่วย " & C_Diligent.C_SumLeave(a) & " ชม]"
                                                    End If
                                                End If
                                            Case Else


                                        End Select
                                    End If
                                Else
                                    tmpDbl = 0
                                End If
                            End If
                        Next a

                End Select
            End If
            ' Absences zero the amount on reaching Absent_B, or on any absence when Absent_B is
            ' blank or zero. The test applies only when both cK_Absent in the rule and the counter
            ' flag are set.
            If drDiligent("ck_Absent") = True And C_Diligent.ck_Abs = True Then
                If Val(drDiligent("Absent_B") & "") > 0 Then
                    If C_Diligent.C_Abs >= Val(drDiligent("Absent_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If

            ' For P82_Telnenex, missed punch-ins and punch-outs are added together and tested
            ' against NoIN_B, gated only by the NoIN flags. c_NoIn 1 and C_NoOut 2 with NoIN_B 3
            ' reach 3 and zero the amount. NoOut_B is not read on this path.
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then
                If drDiligent("cK_NoIN") = True And C_Diligent.ck_NoIn = True Then
                    If Val(drDiligent("NoIN_B") & "") > 0 Then
                        If (C_Diligent.c_NoIn + C_Diligent.C_NoOut) >= Val(drDiligent("NoIN_B") & "") Then tmpDbl = 0
                    Else
                        tmpDbl = 0
                    End If

                End If
            Else

                ' Every other TypeProcess tests punch-ins and punch-outs separately, each against
                ' its own limit.
                If drDiligent("cK_NoIN") = True And C_Diligent.ck_NoIn = True Then
                    If Val(drDiligent("NoIN_B") & "") > 0 Then
                        If C_Diligent.c_NoIn >= Val(drDiligent("NoIN_B") & "") Then tmpDbl = 0
                    Else
                        tmpDbl = 0
                    End If

                End If

                If drDiligent("cK_NoOut") = True And C_Diligent.ck_NoOut = True Then
                    If Val(drDiligent("NoOut_B") & "") > 0 Then
                        If C_Diligent.C_NoOut >= Val(drDiligent("NoOut_B") & "") Then tmpDbl = 0
                    Else
                        tmpDbl = 0
                    End If

                End If
            End If


            ' These thresholds apply to the count from ck_NoinoutBramefen. TypeProcess 14 zeroes
            ' above 3. TypeProcess 289 keeps the amount at 0 or 1, halves it at 2 (800 becomes
            ' 400) and zeroes from 3 on.
            Select Case M_Declared.LoginTime.TypeProcess
                Case 14
                    If ck_NoinoutBramefen() > 3 Then
                        tmpDbl = 0
                    End If
                Case 289
                    Dim countNoinout As Integer = 0
                    countNoinout = ck_NoinoutBramefen()
                    Select Case countNoinout
                        Case 0, 1
                            'Nothing
                        Case 2
                            ' Format rounds with the CkDigi pattern, and the text is converted
                            ' back to Double.
                            tmpDbl = Format(tmpDbl / 2, CkDigi)
                        Case Else
                            tmpDbl = 0
                    End Select

                Case Else
                    ' By default, the count from ck_NoinoutBramefen zeroes the amount once it
                    ' reaches CountAddTimeinout. A blank or zero setting becomes 1, so a single
                    ' incident zeroes. With CountAddTimeinout 3, a count of 2 keeps the amount and
                    ' 3 zeroes it.
                    Dim n_ch As Integer
                    Try
                        n_ch = Val(drDiligent("CountAddTimeinout") & "")
                        If n_ch = 0 Then n_ch = 1
                    Catch ex As Exception
                        n_ch = 1
                    End Try
                    If ck_NoinoutBramefen() >= n_ch Then
                        tmpDbl = 0
                    End If
            End Select

            ' Under TypeProcess 48, ManchineNopay holds "x/y": x is passed to ck_NoinoutGarvator,
            ' and the amount is zeroed when its result exceeds y. A blank value is written back
            ' into the drDiligent row as "/", which gives an empty x and a limit of 0. Text with
            ' no slash makes str(1) raise, and the empty Catch keeps the amount.
            If M_Declared.LoginTime.TypeProcess = 48 Then
                Try
                    If drDiligent("ManchineNopay") & "" = "" Then drDiligent("ManchineNopay") = "/"
                    Dim str() As String
                    str = Split(drDiligent("ManchineNopay"), "/")
                    If ck_NoinoutGarvator(str(0) & "") > Val("" & str(1) & "") Then
                        tmpDbl = 0
                    End If
                Catch ex As Exception

                End Try
            End If

            ' The break punch checks follow the same pattern: reaching the limit zeroes the
            ' amount, and a blank or zero limit zeroes on any counted break.
            If drDiligent("cK_NoInBreak") = True And C_Diligent.ck_NoInBreak = True Then
                If Val(drDiligent("NoInBreak_B") & "") > 0 Then
                    If C_Diligent.c_NoInBreak >= Val(drDiligent("NoInBreak_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If
            If drDiligent("cK_NoOutBreak") = True And C_Diligent.ck_NoOutBreak = True Then
                If Val(drDiligent("NoOutBreak_B") & "") > 0 Then
                    If C_Diligent.c_NoOutBreak >= Val(drDiligent("NoOutBreak_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If

            ' The late count zeroes on reaching Late_B. Below that limit, TypeProcess 18 and 30
            ' also apply ck_LateSelmeDor.
            If drDiligent("cK_Late") = True And C_Diligent.ck_Late = True Then
                If Val(drDiligent("Late_B") & "") > 0 Then
                    If C_Diligent.S_Late >= Val(drDiligent("Late_B") & "") Then
                        tmpDbl = 0
                    ElseIf M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Or M_Declared.LoginTime.TypeProcess = 30 Then
                        If ck_LateSelmeDor() Then tmpDbl = 0
                    End If
                Else
                    tmpDbl = 0
                End If
            End If
            ' Late returns from break are counted in S_LateBreak and tested against Latebreak_B.
            If drDiligent("cK_Latebreak") = True And C_Diligent.ck_LateBreak = True Then
                If Val(drDiligent("Latebreak_B") & "") > 0 Then
                    If C_Diligent.S_LateBreak >= Val(drDiligent("Latebreak_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If

            ' TypeProcess 30 also adds the late and late-from-break counts and tests the sum
            ' against Late_B, with no flag check. S_Late 2 and S_LateBreak 1 with Late_B 3 reach 3
            ' and zero the amount.
            If M_Declared.LoginTime.TypeProcess = 30 Then
                If Val(drDiligent("Late_B") & "") > 0 Then
                    If (C_Diligent.S_Late + C_Diligent.S_LateBreak) >= Val(drDiligent("Late_B") & "") Then tmpDbl = 0
                End If
            End If

            ' The early-leave counts S_EarlyBreak and S_Early follow the same reach-the-limit
            ' rule, each gated by its own cK_ field and counter flag.
            If drDiligent("cK_Earlybreak") = True And C_Diligent.ck_EarlyBreak = True Then
                If Val(drDiligent("Earlybreak_B") & "") > 0 Then
                    If C_Diligent.S_EarlyBreak >= Val(drDiligent("Earlybreak_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If
            If drDiligent("cK_Early") = True And C_Diligent.ck_Early = True Then
                If Val(drDiligent("Early_B") & "") > 0 Then
                    If C_Diligent.S_Early >= Val(drDiligent("Early_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If
            ' The totals C_Late, C_LateBreak, C_EarlyBreak and C_Early are tested like the counts,
            ' but against the totalMinute_B limits, each gated by its cK_ field and the matching
            ' counter flag. TypeProcess 343 also records the late total in the message when it
            ' zeroes.
            If drDiligent("cK_LatetotalMinute") = True And C_Diligent.ck_Late = True Then
                If Val(drDiligent("LatetotalMinute_B") & "") > 0 Then
                    If C_Diligent.C_Late >= Val(drDiligent("LatetotalMinute_B") & "") Then
                        tmpDbl = 0
                        If M_Declared.LoginTime.TypeProcess = 343 Then TmpStr = TmpStr & " [สายรวม/งวด " & C_Diligent.C_Late & "]"
                    End If
                Else
                    tmpDbl = 0
                End If
            End If

            If drDiligent("cK_LateBreaktotalMinute") = True And C_Diligent.ck_LateBreak = True Then
                If Val(drDiligent("LateBreaktotalMinute_B") & "") > 0 Then
                    If C_Diligent.C_LateBreak >= Val(drDiligent("LateBreaktotalMinute_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If
            If drDiligent("cK_EarlyBreakTotalMinute") = True And C_Diligent.ck_EarlyBreak = True Then
                If Val(drDiligent("EarlyBreakTotalMinute_B") & "") > 0 Then
                    If C_Diligent.C_EarlyBreak >= Val(drDiligent("EarlyBreakTotalMinute_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If

            If drDiligent("cK_Earlytotalminute") = True And C_Diligent.ck_Early = True Then
                If Val(drDiligent("Earlytotalminute_B") & "") > 0 Then
                    If C_Diligent.C_Early >= Val(drDiligent("Earlytotalminute_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If

            If drDiligent("cK_Earlytotalminute") = True And C_Diligent.ck_Early = True Then
                If Val(drDiligent("Earlytotalminute_B") & "") > 0 Then
                    If C_Diligent.C_Early >= Val(drDiligent("Earlytotalminute_B") & "") Then tmpDbl = 0
                Else
                    tmpDbl = 0
                End If
            End If

            ' Ck_DayDec zeroes the amount on this path. TypeProcess 359 cleared it earlier for
            ' positive amounts.
            If C_Diligent.Ck_DayDec Then tmpDbl = 0
            ' TypeProcess 20 calls ck_OT, then zeroes the amount when a positive LimitOT setting
            ' is at least the matching C_Diligent.LimitOT value. LimitOT1 10 against a period
            ' value of 8 zeroes, and against 12 keeps the amount. A blank setting skips that test.
            If M_Declared.LoginTime.TypeProcess = 20 Then 'OT
                ck_OT()
                If Val(drDiligent("LimitOT1") & "") > 0 And Val(drDiligent("LimitOT1") & "") >= C_Diligent.LimitOT1 Then tmpDbl = 0
                If Val(drDiligent("LimitOT2") & "") > 0 And Val(drDiligent("LimitOT2") & "") >= C_Diligent.LimitOT2 Then tmpDbl = 0
                If Val(drDiligent("LimitOT3") & "") > 0 And Val(drDiligent("LimitOT3") & "") >= C_Diligent.LimitOT3 Then tmpDbl = 0
                If Val(drDiligent("LimitOT4") & "") > 0 And Val(drDiligent("LimitOT4") & "") >= C_Diligent.LimitOT4 Then tmpDbl = 0
                If Val(drDiligent("LimitOT5") & "") > 0 And Val(drDiligent("LimitOT5") & "") >= C_Diligent.LimitOT5 Then tmpDbl = 0
            End If

        End If
' Reached by falling through from either branch above, or by a jump from TypeProcess 277 type C,
' 372 with a zero F amount, or 367 type F. The jumps skip ck, Ck_DayDec and every threshold.
L:
        ' Under TypeProcess 200, a positive LatespSELMEDOR is passed to ck_OTallegro, and a True
        ' result zeroes a positive amount.
        If M_Declared.LoginTime.TypeProcess = 200 Then
            If Val(drDiligent("LatespSELMEDOR") & "") > 0 And tmpDbl > 0 Then
                If ck_OTallegro(Val(drDiligent("LatespSELMEDOR") & "")) Then tmpDbl = 0
            End If
        End If


        ' A zero amount clears the level, except under TypeProcess 200 with CK_reduceLevel set.
        ' There the level steps down one from the stored index-1 level and pays that level's
        ' Diligent_B entry: stored 5 gives level 4 and Diligent_B4, so the amount becomes nonzero
        ' again, while stored 1 or no stored row gives 0. An exception in this block sets level 0
        ' and leaves the amount as it stands.
        If tmpDbl = 0 Then

            If M_Declared.LoginTime.TypeProcess = 200 Then
                Try
                    If drDiligent("CK_reduceLevel") = True Then
                        C_Diligent.B_Level = 0
                        Try
                            ds_Table.Tables("ckLeave").Clear()
                        Catch ex As Exception

                        End Try
                        sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) &
                                       " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1) & ""
                        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                            C_Diligent.B_Level = Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                        End If
                        C_Diligent.B_Level = C_Diligent.B_Level - 1
                        If C_Diligent.B_Level <= 0 Then
                            C_Diligent.B_Level = 0
                        Else
                            tmpDbl = Val(drDiligent("Diligent_B" & C_Diligent.B_Level) & "")
                        End If
                    Else
                        C_Diligent.B_Level = 0
                    End If
                Catch
                    C_Diligent.B_Level = 0
                End Try

            Else
                C_Diligent.B_Level = 0
            End If
        End If

        ' Earlier exits already removed every start after TDate(1) up to TDate(2). So the
        ' in-window branch here only sees a StartDate equal to TDate(1), and CalSPElnozo then
        ' runs only when that date is the 21st.
        If Val(drEmp("SpDiligent_Elnozo") & "") > 0 And M_Declared.LoginTime.TypeProcess = 23 And C_Diligent.B_Level > 0 And tmpDbl > 0 Then
            Try
                If drEmp("StartDate").date >= TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date Then 'เริ่มงานในรอบที่สี่
                    If drEmp("StartDate").day = 21 Then tmpSpElnozo = CalSPElnozo()
                Else
                    If TDate(1).Date > drEmp("StartDate").date Then tmpSpElnozo = CalSPElnozo() ' ลาออกงวดที่ 4(คำนวณแก้ไข)ก่อนเริ่มคำนวณ(คำนวณ...)
                End If
            Catch ex As Exception

            End Try
        End If

        ' Under TypeProcess 35, a PassDate on or before TDate(1) with CK_Resign False sets
        ' tmpSpElnozo from CalVeldaDor. A PassDate read that raises skips this step.
        If Val(drEmp("SpDiligent_Elnozo") & "") > 0 And M_Declared.LoginTime.TypeProcess = 35 Then
            Try
                If drEmp("PassDate").date <= TDate(1).Date And Not CK_Resign() Then tmpSpElnozo = CalVeldaDor() 'ลาออกหรือเกษียณ
            Catch ex As Exception

            End Try
        End If


        ' From here on B_Diligent holds the amount, and later rules edit it directly; TypeProcess
        ' 79 alone rebuilds tmpDbl and copies it again. ElnoZo_Sp1 and ElnoZo_Sp2 are cleared
        ' here, and the P15_CYTATRA rule below sets them.
        C_Diligent.B_Diligent = tmpDbl
        ElnoZo_Sp1 = 0
        ElnoZo_Sp2 = 0


        ' Under TypeProcess 23 with a positive ElnoZo_Sp1, CalSPElnozo2 runs once per start date,
        ' starting the day before TDate(1) and moving one day each time, for window length minus
        ' 11 calls. A 16-day window gives arr(1) = 16, n from 0 to 4, and five calls with start
        ' dates from TDate(1) minus one day to TDate(1) plus three days. A window shorter than 12
        ' days makes no call.
        If Val(drEmp("ElnoZo_Sp1") & "") > 0 And M_Declared.LoginTime.TypeProcess = 23 Then 'ไม่ใช่เบี้ยขยัน
            Dim n As Integer
            Dim arr(2) As Integer
            Dim dateStart(2) As DateTime

            arr(1) = DateDiff(DateInterval.Day, TDate(1), TDate(2), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
            dateStart(1) = TDate(1).AddDays(-1)
            For n = 0 To arr(1) - (12)
                CalSPElnozo2(dateStart(1), TDate(2), TDate(1))
                dateStart(1) = dateStart(1).AddDays(+1)
                arr(0) = arr(0) + 1
            Next

        End If


        ' TypeProcess 29 runs the subsidy here on the full path, as the in-window start branch
        ' does before its zero save.
        If Val(drEmp("ElnoZo_Sp1") & "") > 0 And M_Declared.LoginTime.TypeProcess = 29 Then
            Cal_Subsidy_allownace()

        End If

        ' P65_Nortera zeroes amount and level when Ck_CountDay is zero or below.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then ' ไม่ได้ขยัน ถ้าลาไม่ครบตามงวด
            If C_Diligent.Ck_CountDay <= 0 Then
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
            End If
        End If
        ' For P59_Mission with a positive amount, leave is checked kind by kind. Each kind's
        ' LeaveI plus LeaveD total over the window is divided by HP_M or HP_D, and the first kind
        ' over its L{n}_B limit zeroes amount and level. If all three kinds stay within their
        ' limits and kind 2 or 3 was used, the amount becomes Diligent_B21 with level 0, and with
        ' neither used the amount stands. Each outcome replaces TmpStr rather than appending to
        ' it.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P59_Mission And C_Diligent.B_Diligent > 0 Then
            Dim tmpLeave(4) As Double
            If Val(drDiligent("L1_B") & "") > 0 Then
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try
                ' Only days in the window with leave of this kind are summed. With no such days,
                ' SUM returns a null value, which Val reads as 0.
                sqlStr = " and (LeaveI1  > 0 or LeaveD1 > 0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  "
                sqlStr = "SELECT  sum(LeaveI1 + LeaveD1) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & sqlStr
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    tmpLeave(1) = Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
                End If
                ' Hours become days: 16 hours with HP_D 8 give 2 days, which still passes an L1_B
                ' of 2.
                If drEmp("TypeProcessSalary") = "M" Then
                    tmpLeave(1) = tmpLeave(1) / M_Declared.LoginTime.HP_M
                Else
                    tmpLeave(1) = tmpLeave(1) / M_Declared.LoginTime.HP_D
                End If
            Else
                ' A blank or zero L1_B skips the query and counts kind 1 as 0 days, which passes
                ' the test below when L1_B is 0.
                tmpLeave(1) = 0
            End If
            ' Kind 1 within its limit opens the kind 2 test, and kind 2 within its limit opens the
            ' kind 3 test.
            If tmpLeave(1) <= Val(drDiligent("L1_B") & "") Then
                If Val(drDiligent("L2_B") & "") > 0 Then
                    Try
                        ds_Table.Tables("ckLeave").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = " and (LeaveI2  > 0 or LeaveD2 > 0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')   "
                    sqlStr = "SELECT  sum(LeaveI2 + LeaveD2) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & sqlStr
                    da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                    If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                        tmpLeave(2) = Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
                    End If
                    If drEmp("TypeProcessSalary") = "M" Then
                        tmpLeave(2) = tmpLeave(2) / M_Declared.LoginTime.HP_M
                    Else
                        tmpLeave(2) = tmpLeave(2) / M_Declared.LoginTime.HP_D
                    End If
                Else
                    tmpLeave(2) = 0
                End If

                If tmpLeave(2) <= Val(drDiligent("L2_B") & "") Then
                    If Val(drDiligent("L3_B") & "") > 0 Then
                        Try
                            ds_Table.Tables("ckLeave").Clear()
                        Catch ex As Exception

                        End Try
                        sqlStr = " and (LeaveI3  > 0 or LeaveD3 > 0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')   "
                        sqlStr = "SELECT  sum(LeaveI3 + LeaveD3) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & sqlStr
                        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                            tmpLeave(3) = Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")
                        End If
                        If drEmp("TypeProcessSalary") = "M" Then
                            tmpLeave(3) = tmpLeave(3) / M_Declared.LoginTime.HP_M
                        Else
                            tmpLeave(3) = tmpLeave(3) / M_Declared.LoginTime.HP_D
                        End If
                    Else
                        tmpLeave(3) = 0
                    End If
                    If tmpLeave(3) <= Val(drDiligent("L3_B") & "") Then
                        ' Using kind 2 or kind 3 within its limit switches the amount to the
                        ' second-table value Diligent_B21.
                        If tmpLeave(2) > 0 And tmpLeave(2) <= Val(drDiligent("L2_B") & "") Then
                            C_Diligent.B_Diligent = Val(drDiligent("Diligent_B21") & "")
                            C_Diligent.B_Level = 0
                            TmpStr = "พักร้อน ถูกกฏ  " & tmpLeave(1) & " วัน พักร้อน ฉุกเฉิน  " & tmpLeave(2) & " วัน  ป่วยมีใบแพทย์   " & tmpLeave(3) & " วัน "
                        End If
                        If tmpLeave(3) > 0 And tmpLeave(3) <= Val(drDiligent("L3_B") & "") Then
                            C_Diligent.B_Diligent = Val(drDiligent("Diligent_B21") & "")
                            C_Diligent.B_Level = 0
                            TmpStr = "พักร้อน ถูกกฏ  " & tmpLeave(1) & " วัน พักร้อน ฉุกเฉิน  " & tmpLeave(2) & " วัน  ป่วยมีใบแพทย์   " & tmpLeave(3) & " วัน "
                        End If

                    Else
                        C_Diligent.B_Diligent = 0
                        C_Diligent.B_Level = 0
                        TmpStr = "ป่วยมีใบแพทย์   " & tmpLeave(3) & " วัน "

                    End If
                Else
                    C_Diligent.B_Diligent = 0
                    C_Diligent.B_Level = 0
                    TmpStr = "พักร้อน ฉุกเฉิน  " & tmpLeave(2) & " วัน "
                End If


            Else
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
                TmpStr = "พักร้อน ถูกกฏ  " & tmpLeave(1) & " วัน "
            End If

        End If

        ' TypeProcess 79 rebuilds the amount from an incident total: enabled leave counts plus
        ' S_Late and C_Abs, the last two added whatever their flags say. Two or more pay 0, and
        ' exactly one pays one day's pay, so a monthly Salary of 15000 with D_PM 30 gives 500.
        ' With none, F, P and FP are recomputed as at the top, so any earlier zeroing is replaced;
        ' for any other type tmpDbl keeps its value from above.
        If M_Declared.LoginTime.TypeProcess = 79 Then
            tmp = 0
            For a = 1 To ck_countLeave
                If drDiligent("ck_L" & a) = True And C_Diligent.ck_Leave(a) = True Then tmp = tmp + C_Diligent.C_Leave(a)
            Next a

            tmp = tmp + C_Diligent.S_Late + C_Diligent.C_Abs
            If tmp >= 2 Then
                tmpDbl = 0
            ElseIf tmp = 1 Then
                If drEmp("TypeProcessSalary") = "M" Then
                    tmpDbl = Val(drEmp("Salary") & "") / M_Declared.LoginTime.D_PM
                Else
                    tmpDbl = Val(drEmp("Salary") & "")
                End If
            Else
                Select Case drDiligent("Diligent_Type")
                    Case "F"
                        tmpDbl = Val(drDiligent("Diligent_B1") & "")
                    Case "P"

                        If drEmp("TypeProcessSalary") = "M" Then
                            tmpDbl = Val(drEmp("Salary") & "") / M_Declared.LoginTime.D_PM * (Val(drDiligent("Diligent_B1") & "") / 100)
                        Else
                            If Val(drDiligent("Diligent_B1") & "") > 0 Then
                                tmpDbl = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                            Else
                                tmpDbl = 0
                            End If

                        End If
                    Case "FP"
                        If drEmp("TypeProcessSalary") = "M" Then
                            tmpDbl = drEmp("Salary") / M_Declared.LoginTime.D_PM * (Val(drDiligent("Diligent_B2") & "") / 100)
                        Else
                            If Val(drDiligent("Diligent_B2") & "") > 0 Then
                                tmpDbl = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                            Else
                                tmpDbl = 0
                            End If

                        End If
                        tmpDbl = tmpDbl + Val(drDiligent("Diligent_B1") & "")
                End Select
            End If

            ' B_Level is left as computed earlier.
            C_Diligent.B_Diligent = tmpDbl


        End If


        ' TypeProcess 41 first lets ck_LateGALRAVIO zero a positive amount, then applies the
        ' Pay_Shutdown setting.
        If M_Declared.LoginTime.TypeProcess = 41 Then
            If C_Diligent.B_Diligent > 0 Then
                If ck_LateGALRAVIO() Then C_Diligent.B_Diligent = 0
            End If

            ' With Pay_Shutdown 1, any day in the window with a nonzero OTH6B zeroes the amount
            ' and replaces TmpStr with a note.
            If Pay_Shutdown = 1 Then
                Try
                    ds_Table.Tables("Pay_Shutdown").Clear()
                Catch ex As Exception

                End Try
                sqlStr = " and (OTH6B <> 0)  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')   "
                sqlStr = "SELECT * From TAM_TimeDay Where Personid=" & TmpPersonID & sqlStr
                da_Table.GetDataset(ds_Table, sqlStr, "Pay_Shutdown", False)
                If ds_Table.Tables("Pay_Shutdown").Rows.Count > 0 Then
                    C_Diligent.B_Diligent = 0
                    TmpStr = " Pay Shutdown บางวัน"
                End If
            End If
            ' With Pay_Shutdown 2, the amount is zeroed only when the rows with TypeOT H or HD
            ' match the window's calendar days in number. A 16-day window needs 16 such rows, and
            ' 15 keep the amount.
            If Pay_Shutdown = 2 Then
                Try
                    ds_Table.Tables("Pay_Shutdown").Clear()
                Catch ex As Exception

                End Try
                sqlStr = " and  (  TAM_TimeDay.TypeOT ='H' or  TAM_TimeDay.TypeOT ='HD'  )   and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')   "
                sqlStr = "SELECT * From TAM_TimeDay Where Personid=" & TmpPersonID & sqlStr
                da_Table.GetDataset(ds_Table, sqlStr, "Pay_Shutdown", False)
                If ds_Table.Tables("Pay_Shutdown").Rows.Count > 0 Then
                    If ds_Table.Tables("Pay_Shutdown").Rows.Count = DateDiff(DateInterval.Day, TDate(1), TDate(2), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1 Then
                        C_Diligent.B_Diligent = 0
                        TmpStr = "Pay Shutdown ทุกวัน"
                    End If

                End If
            End If
        End If

        ' For P15_CYTATRA, ElnoZo_Sp1 takes the work age, and ElnoZo_Sp2 takes Diligent_AddMoney
        ' only when an amount is paid.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then
            ElnoZo_Sp1 = Val(drEmp("workage") & "")
            If C_Diligent.B_Diligent > 0 Then ElnoZo_Sp2 = Val(drDiligent("Diligent_AddMoney") & "")
        End If

        If M_Declared.LoginTime.TypeProcess = 138 Then 'บังคับ
            ' GarriVex runs only when CaseZalneTor holds something besides slashes and spaces.
            If Not Trim(drDiligent("CaseZalneTor") & "").Replace("/", "").Trim = "" Then
                GarriVex()
            End If
        End If

        If M_Declared.LoginTime.TypeProcess = 141 Then 'เงินสะสม
            CalSakon()
        End If

        ' For P149_GardaDex with CK_NoOT set, a True ck_RequestOT zeroes amount and level. Any
        ' exception here, including a missing CK_NoOT column, leaves both as they are.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P149_GardaDex Then
            Try
                If drDiligent("CK_NoOT") = True Then
                    If ck_RequestOT() Then
                        C_Diligent.B_Diligent = 0
                        C_Diligent.B_Level = 0
                    End If
                End If
            Catch
            End Try
        End If

        ' For P233_New_work_Out, Diligent_AddMoney is added to a positive amount when ckSummer
        ' returns False, so 500 plus 200 becomes 700, and TmpStr is replaced with the breakdown.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            If C_Diligent.B_Diligent > 0 And Val(drDiligent("Diligent_AddMoney") & "") > 0 Then
                If ckSummer() = False Then
                    TmpStr = " ไม่มีการลาพักร้อน/พักร้อนฉุกเฉิน  เบี้ยขยัน  " & C_Diligent.B_Diligent & " บาท + เงินเพิ่มพิเศษ  " & Val(drDiligent("Diligent_AddMoney") & "") & " บาท"
                    C_Diligent.B_Diligent = C_Diligent.B_Diligent + Val(drDiligent("Diligent_AddMoney") & "")
                End If
            End If
        End If


        ' For TypeProcess 239 with CK_reduceLevel set, either holiday check can zero the amount.
        ' Each one adds sp_str to TmpStr and then clears it, so the second note holds only what
        ' was added to sp_str after the first. B_Level is not changed.
        If M_Declared.LoginTime.TypeProcess = 239 Then
            If C_Diligent.B_Diligent > 0 And (drDiligent("CK_reduceLevel") = True) Then
                If ckLate_BeforceHoliday() Then
                    TmpStr = TmpStr & " (มีสาย/ออกก่อนวันหยุด   " & sp_str & ")"
                    sp_str = ""
                    C_Diligent.B_Diligent = 0
                End If

                If ckLate_BeforceHoliday_Timeinout() Then
                    TmpStr = TmpStr & " (เวลาเข้าออกไม่ครบวันหยุด   " & sp_str & ")"
                    sp_str = ""
                    C_Diligent.B_Diligent = 0

                End If
            End If
        End If

        If M_Declared.LoginTime.TypeProcess = 256 Then 'ไม่เอาวันลา

        Else

            ' A zero Ck_CountDay clears amount and level for every TypeProcess except 256. Unlike
            ' the P65_Nortera rule, a negative value passes here.
            If C_Diligent.Ck_CountDay = 0 Then
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
            End If

        End If

        ' This overwrite comes after the Ck_CountDay rule. So for Diligent_Type C under
        ' TypeProcess 277, the stored amount is Cal_Valleno's alone.
        If M_Declared.LoginTime.TypeProcess = 277 And drDiligent("Diligent_Type") = "C" Then
            C_Diligent.B_Diligent = 0
            C_Diligent.B_Diligent = Cal_Valleno()
        End If


        ' For TypeProcess 256, a positive amount is replaced by the value ck_Summer returns.
        If M_Declared.LoginTime.TypeProcess = 256 And C_Diligent.B_Diligent > 0 Then
            C_Diligent.B_Diligent = ck_Summer()
        End If

        ' Final TypeProcess adjustments. Each case runs just one of them, and most act only on a
        ' positive amount.
        Select Case M_Declared.LoginTime.TypeProcess
            Case EmName_VB.P321_Nortalor
                If C_Diligent.B_Diligent > 0 Then Cal_AutoCop()
            Case 325
                If C_Diligent.B_Diligent > 0 Then CalLateBeforceCheckIn()
            Case 327
                If C_Diligent.B_Diligent > 0 Then CheckPNM_BehaveType()
            Case EmName_VB.P311_TorneRel
                ' P311_TorneRel caps a positive amount at a positive Diligent_AddMoney: 800 with
                ' 500 becomes 500, while 300 stays 300.
                If C_Diligent.B_Diligent > 0 And Val(drDiligent("Diligent_AddMoney") & "") > 0 And C_Diligent.B_Diligent >= Val(drDiligent("Diligent_AddMoney") & "") Then C_Diligent.B_Diligent = Val(drDiligent("Diligent_AddMoney") & "")
            Case 337

                If drDiligent("Diligent_Type") = "C" Then

                    ' CaseZalneTor is "a/b": levels 6 to 11 add a, and 12 and above add b. A
                    ' value without a slash raises on str(1) and adds nothing.
                    If C_Diligent.Diligent_Month = 2 Or C_Diligent.Diligent_Month = 8 Then
                        If C_Diligent.B_Diligent > 0 Then
                            Dim extraLevel6To11, extraLevel12Up As Double
                            extraLevel6To11 = 0
                            extraLevel12Up = 0
                            Try
                                Dim str() As String = Split(drDiligent("CaseZalneTor"), "/")
                                extraLevel6To11 = Val(str(0))
                                extraLevel12Up = Val(str(1))
                                ' With CaseZalneTor "100/200", level 8 adds 100, level 12 adds 200
                                ' and level 5 adds nothing.
                                If C_Diligent.B_Level >= 6 And C_Diligent.B_Level <= 11 Then
                                    C_Diligent.B_Diligent = C_Diligent.B_Diligent + extraLevel6To11
                                    TmpStr = TmpStr & " (+ เงินเพิ่มพิเศษ) "
                                End If
                                If C_Diligent.B_Level >= 12 Then
                                    C_Diligent.B_Diligent = C_Diligent.B_Diligent + extraLevel12Up
                                    TmpStr = TmpStr & " (+ เงินเพิ่มพิเศษ) "
                                End If
                            Catch ex As Exception

                            End Try

                        End If
                    End If
                End If

            ' For type P under 343, a positive Diligent_AddMoney multiplies the amount, so 50 with
            ' 2 becomes 100.
            Case 343
                If C_Diligent.B_Diligent > 0 And drDiligent("Diligent_Type") = "P" Then
                    If Val(drDiligent("Diligent_AddMoney") & "") > 0 Then
                        C_Diligent.B_Diligent = C_Diligent.B_Diligent * Val(drDiligent("Diligent_AddMoney") & "")
                    End If
                End If
            ' CalLanNA may zero the amount, and the level is then cleared to match.
            Case 273
                If C_Diligent.B_Diligent > 0 Then
                    CalLanNA()
                    If C_Diligent.B_Diligent = 0 Then C_Diligent.B_Level = 0
                End If
            Case 348
                ' This warning rule runs only when CK_reduceLevel is set, whatever the amount.
                If drDiligent("CK_reduceLevel") = True Then
                    Dim warning As Integer
                    warning = CountBehave()
                    ' A blank LatespSELMEDOR counts as 0, so a single warning zeroes.
                    If warning > Val(drDiligent("LatespSELMEDOR") & "") Then
                        TmpStr = TmpStr & ",ใบเตือน " & warning & " ครั้ง "
                        C_Diligent.B_Diligent = 0
                        C_Diligent.B_Level = 0
                    End If
                End If
            ' TypeProcess 354 sums Sum_Leave_Royal for arguments 2, 4, 5 and 8 to 11, whatever the
            ' amount. A total of 0 keeps the amount, exactly 1 sets it to the first part of
            ' CaseZalneTor even if it was 0, and more zero both amount and level. With
            ' CaseZalneTor starting "300" and one leave, the amount becomes 300. A blank or
            ' non-positive first part skips the rule.
            Case 354
                Dim amountForOneLeave As Double
                Dim bb As Double
                amountForOneLeave = 0
                bb = 0
                Try
                    Dim str() As String = Split(drDiligent("CaseZalneTor"), "/")
                    amountForOneLeave = Val(str(0))
                    If amountForOneLeave > 0 Then
                        Dim n As Integer = 0
                        n = Sum_Leave_Royal(2)
                        n = n + Sum_Leave_Royal(4)
                        n = n + Sum_Leave_Royal(5)
                        n = n + Sum_Leave_Royal(8)
                        n = n + Sum_Leave_Royal(9)
                        n = n + Sum_Leave_Royal(10)
                        n = n + Sum_Leave_Royal(11)
                        Select Case n
                            Case 0
                            Case 1
                                C_Diligent.B_Diligent = amountForOneLeave
                            Case Else
                                C_Diligent.B_Diligent = 0
                                C_Diligent.B_Level = 0
                        End Select

                    End If

                Catch ex As Exception

                End Try
            ' For P373_CYNENOR with CK_reduceLevel set, CkLateBeforceStartWork runs on a positive
            ' amount.
            Case EmName_VB.P373_CYNENOR
                If C_Diligent.B_Diligent > 0 And drDiligent("CK_reduceLevel") = True Then
                    CkLateBeforceStartWork()
                End If
            Case Else
        End Select

        ' The save for the full path. Every rule above changes only C_Diligent and the message
        ' fields before this point.
        SaveData_inDataBase()
    End Sub


End Class
