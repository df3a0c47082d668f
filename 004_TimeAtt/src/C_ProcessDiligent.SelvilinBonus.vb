' Works out one employee's diligence bonus for a period and saves it as a fresh record. As part of
' C_ProcessDiligent, it relies on shared state: drEmp for the employee, drDiligent for the bonus
' rule, TDate and the _Year, _Period and _Month arrays for the period, and C_Diligent for the
' record being filled. Existing data is deleted first, and an employee who joined in or after the
' period is saved with zero. Otherwise the rule type gives a base amount: a fixed sum, a percent
' of salary, or a step level carried from the earlier saved row. Absence, lateness, early leave,
' leave days and resignation can then zero or replace that amount before SaveData_inDataBase
' writes it.
Option Compare Text

Imports System.Data.SqlClient
Imports Microsoft.Office
Imports Microsoft.Office.Interop


Partial Public Class C_ProcessDiligent

    ''' <summary>
    ''' Index 2 of _Year, _Period and _Month labels the record being written, while index 1 picks
    ''' the earlier saved row that the step types read.
    ''' </summary>
    Public Sub C_Cal_SELVILIN()
        Dim B As Double, tmpB As Double
        Dim i As Integer, tmpI As Integer
        Dim tmpAge As Double


        ' Shared values start from zero for each employee. The old record is deleted before any
        ' exit, so every path that returns without saving leaves no record at all.
        tmpSpElnozo = 0

        'เบี้ยขยัน
        C_Diligent = New Tmp_diligernt
        'ลบค่าที่มีอยู่ก่อน
        DeleteData_inDataBase()
        ' TmpStr and sp_str gather notes for this run. The early exits append to TmpStr, and a
        ' resignation appends to sp_str.
        TmpStr = ""
        sp_str = ""
        Try
            ' An employee who started after TDate(1) and on or before TDate(2) joined during the
            ' period and gets zero. If this check throws, for example on a null StartDate, the
            ' error is passed on to the caller with nothing saved.
            If drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date Then
                C_Diligent.ID_Diligent = drEmp("ID_Diligent")
                C_Diligent.Diligent_Month = _Month(2)
                C_Diligent.Diligent_Period = _Period(2)
                C_Diligent.Diligent_Year = _Year(2)
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
                tmpSpElnozo = 0

                TmpStr = TmpStr + " เริ่มงานในรอบคำนวนเบี้ยขยัน จะไม่ได้รับเงิน  "
                SaveData_inDataBase()
                Exit Sub

            End If
        Catch ex As Exception
            Throw
        End Try


        ' A start date equal to TDate(2) is already caught by the check above, so this branch
        ' takes employees who start after that date.
        If drEmp("StartDate").date >= TDate(2).Date Then
            C_Diligent.ID_Diligent = drEmp("ID_Diligent")
            C_Diligent.Diligent_Month = _Month(2)
            C_Diligent.Diligent_Period = _Period(2)
            C_Diligent.Diligent_Year = _Year(2)
            C_Diligent.B_Diligent = 0
            C_Diligent.B_Level = 0
            tmpSpElnozo = 0

            TmpStr = TmpStr + " เริ่มงานมากกว่างวดเบี้ยขยัน  "
            SaveData_inDataBase()
            Exit Sub
        End If


        ' Without a rule id the method returns without saving, and since the delete has already
        ' run, the employee has no bonus record for the period.
        If drEmp("ID_Diligent") & "" = "" Then Exit Sub
        ' FindShift runs with the rule id before any drDiligent field is read below.
        FindShift(drEmp("ID_Diligent"))

        C_Diligent.ID_Diligent = drEmp("ID_Diligent")
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)
        ' B_Level stays 0 unless a step type sets it. B keeps its starting value of 0 when
        ' Diligent_Type matches no case.
        C_Diligent.B_Level = 0

        ' Option Compare Text makes this match ignore case, so "fp" also selects FP, and the same
        ' holds for the "M" pay type test.
        Select Case drDiligent("Diligent_Type")
            Case "F"
                B = Val(drDiligent("Diligent_B1") & "")
            Case "P"
                If drEmp("TypeProcessSalary") = "M" Then
                    ' Monthly pay is first turned into a daily rate with LoginTime.D_PM before B1
                    ' percent is taken: 30000 / 30 * 10% = 100. Other pay types take B1 percent of
                    ' Salary directly, so 500 * 10% = 50.
                    B = Val(drEmp("Salary") & "") / LoginTime.D_PM * (Val(drDiligent("Diligent_B1") & "") / 100)
                Else
                    If Val(drDiligent("Diligent_B1") & "") > 0 Then
                        B = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                    Else
                        B = 0
                    End If
                End If
           
            ' For monthly pay, B2 is a percent of the daily rate: 30000 / 30 * 25% = 250, and
            ' then B1 is added. For other pay types, B2 is a percent of Salary.
            Case "FP"
                If drEmp("TypeProcessSalary") = "M" Then
                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        B = drEmp("Salary") / LoginTime.D_PM * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        B = 0
                    End If
                Else
                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        B = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        B = 0
                    End If
                End If
                B = B + Val(drDiligent("Diligent_B1") & "")
            Case "C"
                  
                ' The level starts at 1 and adds the B_Level saved for the earlier period, so it
                ' climbs one step for each paid period. A missing row or a saved 0 restarts it at
                ' 1.
                Dim tmp_level As Integer = 1
                'หาชื่นขั้น
                Try
                    ' Any error from Clear is ignored, for example when ds_Table has no ckLeave
                    ' table yet, so the query below can fill it.
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try

                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    tmp_level = tmp_level + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                    ' The cap is 12 for process types P59_Mission, 28 and 95, or when Diligent_B21
                    ' is zero or less; otherwise it is 24, and the ladder goes on into B21 to
                    ' B212. Example: a saved level of 12 with B21 at 500 gives level 13 and pays
                    ' 500, while with B21 at 0 the level stays at 12 and pays B12.
                    If LoginTime.TypeProcess = EmName_VB.P59_Mission Or LoginTime.TypeProcess = 28 Or LoginTime.TypeProcess = 95 Then
                        If tmp_level > 12 Then
                            tmp_level = 12
                        End If
                    Else
                        If Val(drDiligent("Diligent_B21") & "") <= 0.0 Then
                            If tmp_level > 12 Then
                                tmp_level = 12
                            End If
                        Else
                            If tmp_level > 24 Then
                                tmp_level = 24
                            End If
                        End If
                    End If
                End If

                'หาเบี้ยขั้น  
                Select Case tmp_level
                    Case 1
                        B = Val(drDiligent("Diligent_B1") & "")
                    Case 2
                        B = Val(drDiligent("Diligent_B2") & "")
                    Case 3
                        B = Val(drDiligent("Diligent_B3") & "")
                    Case 4
                        B = Val(drDiligent("Diligent_B4") & "")
                    Case 5
                        B = Val(drDiligent("Diligent_B5") & "")
                    Case 6
                        B = Val(drDiligent("Diligent_B6") & "")
                    Case 7
                        B = Val(drDiligent("Diligent_B7") & "")
                    Case 8
                        B = Val(drDiligent("Diligent_B8") & "")
                    Case 9
                        B = Val(drDiligent("Diligent_B9") & "")
                    Case 10
                        B = Val(drDiligent("Diligent_B10") & "")
                    Case 11
                        B = Val(drDiligent("Diligent_B11") & "")
                    Case 12
                        B = Val(drDiligent("Diligent_B12") & "")
                    Case 13
                        B = Val(drDiligent("Diligent_B21") & "")
                    Case 14
                        B = Val(drDiligent("Diligent_B22") & "")
                    Case 15
                        B = Val(drDiligent("Diligent_B23") & "")
                    Case 16
                        B = Val(drDiligent("Diligent_B24") & "")
                    Case 17
                        B = Val(drDiligent("Diligent_B25") & "")
                    Case 18
                        B = Val(drDiligent("Diligent_B26") & "")
                    Case 19
                        B = Val(drDiligent("Diligent_B27") & "")
                    Case 20
                        B = Val(drDiligent("Diligent_B28") & "")
                    Case 21
                        B = Val(drDiligent("Diligent_B29") & "")
                    Case 22
                        B = Val(drDiligent("Diligent_B210") & "")
                    Case 23
                        B = Val(drDiligent("Diligent_B211") & "")
                    Case 24
                        B = Val(drDiligent("Diligent_B212") & "")
                    ' A level outside 1 to 24, such as one built from a negative saved level, pays
                    ' 0.
                    Case Else
                        B = 0
                End Select

                ' Saving the level lets the next period's run step up from it, unless B ends at 0
                ' below, which resets the level.
                C_Diligent.B_Level = tmp_level

            Case "C1"

                ' This type reads the same earlier row but always caps at 12, because workage
                ' picks which of the two 12-step tables to use.
                Dim tmp_level As Integer = 1
                'หาชื่นขั้น
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try

                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    tmp_level = tmp_level + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                    If tmp_level > 12 Then
                        tmp_level = 12
                    End If
                End If

                ' An error while reading workage counts as age 0, which selects the B1 to B12
                ' table unless Diligent_Age is negative.
                Try
                    tmpAge = Val(drEmp("workage") & "")
                Catch ex As Exception
                    tmpAge = 0
                End Try

                ' A workage at or below Diligent_Age pays from B1 to B12; a higher one pays the
                ' same level from B21 to B212. Example: level 3 with workage 5 against
                ' Diligent_Age 3 pays Diligent_B23.
                If tmpAge <= Val(drDiligent("Diligent_Age") & "") Then


                    Select Case tmp_level
                        Case 1
                            B = Val(drDiligent("Diligent_B1") & "")
                        Case 2
                            B = Val(drDiligent("Diligent_B2") & "")
                        Case 3
                            B = Val(drDiligent("Diligent_B3") & "")
                        Case 4
                            B = Val(drDiligent("Diligent_B4") & "")
                        Case 5
                            B = Val(drDiligent("Diligent_B5") & "")
                        Case 6
                            B = Val(drDiligent("Diligent_B6") & "")
                        Case 7
                            B = Val(drDiligent("Diligent_B7") & "")
                        Case 8
                            B = Val(drDiligent("Diligent_B8") & "")
                        Case 9
                            B = Val(drDiligent("Diligent_B9") & "")
                        Case 10
                            B = Val(drDiligent("Diligent_B10") & "")
                        Case 11
                            B = Val(drDiligent("Diligent_B11") & "")
                        Case 12
                            B = Val(drDiligent("Diligent_B12") & "")
                        Case Else
                            B = 0
                    End Select
                Else
                    'หาเบี้ยขั้น  
                    Select Case tmp_level
                        Case 1
                            B = Val(drDiligent("Diligent_B21") & "")
                        Case 2
                            B = Val(drDiligent("Diligent_B22") & "")
                        Case 3
                            B = Val(drDiligent("Diligent_B23") & "")
                        Case 4
                            B = Val(drDiligent("Diligent_B24") & "")
                        Case 5
                            B = Val(drDiligent("Diligent_B25") & "")
                        Case 6
                            B = Val(drDiligent("Diligent_B26") & "")
                        Case 7
                            B = Val(drDiligent("Diligent_B27") & "")
                        Case 8
                            B = Val(drDiligent("Diligent_B28") & "")
                        Case 9
                            B = Val(drDiligent("Diligent_B29") & "")
                        Case 10
                            B = Val(drDiligent("Diligent_B210") & "")
                        Case 11
                            B = Val(drDiligent("Diligent_B211") & "")
                        Case 12
                            B = Val(drDiligent("Diligent_B212") & "")
                        Case Else
                            B = 0
                    End Select
                End If


                C_Diligent.B_Level = tmp_level

        End Select
        'หักขาด สาย ลา
        If drDiligent("ck_Absent") = True Then
            ' Each enabled check runs its routine first and then reads the matching flag on
            ' C_Diligent, so the order matters. Any flag that is set drops B to 0.
            ck_Abs()
            If C_Diligent.ck_Abs = True Then B = 0
        End If
        If drDiligent("Ck_Late") = True Then
            ck_Late()
            If C_Diligent.ck_Late = True Then
                B = 0

            End If
        End If
        If drDiligent("cK_Early") = True Then
            ck_Early()
            If C_Diligent.ck_Early = True Then B = 0
        End If

        ' The leave count replaces B with a fixed amount and does not scale it. Example: with
        ' "1/0/300/200/100/2/3", 1 day pays 300, 2 days pay 200, 3 days pay 100, and 4 or more pay
        ' 0. A count of 0 keeps B. A part the rule lacks (a null or empty rule lacks them all) reads
        ' as an empty box, 0.
        If B > 0 Then
            ' The leave rule runs only while B is above 0, so a bonus already zeroed by the checks
            ' above is never restored by the rule's fixed amounts.
            tmp = Split(drDiligent("CaseZalneTor") & "", "/")
            ' ReDim Preserve pads the split parts to seven entries so that indexes 0 to 6 can be
            ' read, and it drops any parts after the seventh.
            ReDim Preserve tmp(6)
            tmpI = ck_Leave_SELVILIN()
            If tmpI > 0 Then
                If tmpI <= Val(tmp(0) & "") Then
                    B = Val(tmp(2) & "")
                ElseIf tmpI <= Val(tmp(5) & "") Then
                    B = Val(tmp(3) & "")
                ElseIf tmpI <= Val(tmp(6) & "") Then
                    B = Val(tmp(4) & "")
                Else
                    B = Val(tmp(1) & "")

                End If

            End If


        End If

        ' Resignation is checked after the leave rule, so it overrides any amount that rule set.
        If CK_Resign() = True Then sp_str = sp_str + " ออกระหว่างงวด " : B = 0  'หากออกระหว่างงวดไห้เบี้ยขยัน = 0

        ' A zero payout also stores level 0, which makes the step types start again at level 1 in
        ' the next period.
        If B = 0 Then
            C_Diligent.B_Level = 0
        End If

        C_Diligent.B_Diligent = B


        ' Both values are cleared just before this employee's record is saved.
        ElnoZo_Sp1 = 0
        ElnoZo_Sp2 = 0

        SaveData_inDataBase()
    End Sub
End Class
