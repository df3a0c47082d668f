' Computes one employee's diligence bonus for a period and saves it as a C_Diligent record. Text
' comparison makes the type codes and the "M" salary check case-insensitive. The method first
' deletes any stored record and checks the start date, which may save a zero record and return. It
' then picks a base amount by Diligent_Type, takes deductions from the "/"-separated CaseZalneTor
' settings, zeroes the bonus on resignation and saves. For types C and C1 the level depends on the
' record saved under the index-1 period values, so each period's saved B_Level feeds the next one.
Option Compare Text

Partial Public Class C_ProcessDiligent

    Public Sub C_Cal_GHva()
        ' The record is rebuilt and the stored row deleted before any check, so the return paths
        ' at the Catch and at an empty ID_Diligent leave no row for this employee and period.
        tmpSpElnozo = 0
        C_Diligent = New Tmp_diligernt
        DeleteData_inDataBase()

        TmpStr = ""
        sp_str = ""
        Try
            ' A start date in the window (TDate(1), TDate(2)] saves a zero record. Because this
            ' test runs first, a start date equal to TDate(2) lands here rather than in the next
            ' block.
            If drEmp("StartDate").date > TDate(1).Date And _
                drEmp("StartDate").date <= TDate(2).Date Then
                'กรณีเริ่มงานในรอบคำนวนเบี้ยขยัน
                C_Diligent.ID_Diligent = drEmp.Item("ID_Diligent")
                C_Diligent.Diligent_Month = _Month(2)
                C_Diligent.Diligent_Period = _Period(2)
                C_Diligent.Diligent_Year = _Year(2)
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
                tmpSpElnozo = 0
                TmpStr &= " เริ่มงานในรอบคำนวนเบี้ยขยัน จะไม่ได้รับเงิน  "
                SaveData_inDataBase()
                Exit Sub
            End If
        Catch ex As Exception
            ' A failure reading StartDate or ID_Diligent returns after the delete, so nothing is
            ' saved.
            Exit Sub
        End Try

        ' A start date after TDate(2) also saves a zero bonus, with a different note in TmpStr.
        If drEmp("StartDate").date >= TDate(2).Date Then
            C_Diligent.ID_Diligent = drEmp.Item("ID_Diligent")
            C_Diligent.Diligent_Month = _Month(2)
            C_Diligent.Diligent_Period = _Period(2)
            C_Diligent.Diligent_Year = _Year(2)
            C_Diligent.B_Diligent = 0
            C_Diligent.B_Level = 0
            tmpSpElnozo = 0
            TmpStr &= " เริ่มงานมากกว่างวดเบี้ยขยัน  "
            SaveData_inDataBase()
            Exit Sub
        End If
        ' With no diligent ID the method returns without saving. The branches below read
        ' drDiligent, and FindShift is called with that ID first.
        If drEmp("ID_Diligent") & "" = "" Then Exit Sub
        FindShift(drEmp("ID_Diligent"))

        ' The record is stamped with the index-2 period values, the same ones the early-return
        ' branches use.
        C_Diligent.ID_Diligent = drEmp.Item("ID_Diligent")
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)
        C_Diligent.B_Level = 0

        ' B_dilig starts at 0, so a Diligent_Type matching no case saves a zero bonus with level
        ' 0.
        Dim B_dilig As Double
        Select Case drDiligent("Diligent_Type")
            Case "F"
                B_dilig = Val(drDiligent("Diligent_B1") & "")
            Case "P"
                ' For a monthly salary the percent applies to the daily rate. For example, 30000 /
                ' 30 * 10% = 100. This branch has no guard on B1, so a negative B1 gives a
                ' negative amount that the later clamp turns into 0.
                If drEmp("TypeProcessSalary") = "M" Then
                    B_dilig = Val(drEmp("Salary") & "") / M_Declared.LoginTime.D_PM * (Val(drDiligent("Diligent_B1") & "") / 100)
                Else
                    If Val(drDiligent("Diligent_B1") & "") > 0 Then
                        B_dilig = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                    Else
                        B_dilig = 0
                    End If
                End If
            ' FP adds a percent part from B2 to the fixed B1. For example, a daily salary of 400
            ' with B2 = 10 and B1 = 500 gives 40 + 500 = 540.
            Case "FP"
                If drEmp("TypeProcessSalary") = "M" Then
                    ' B2 is a percent of the daily rate, as in the non-monthly branch. For
                    ' example, 30000 / 30 * 25% = 250.
                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        B_dilig = drEmp("Salary") / M_Declared.LoginTime.D_PM * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        B_dilig = 0
                    End If
                Else
                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        B_dilig = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        B_dilig = 0
                    End If
                End If

                ' B1 is added even when the B2 percent part is 0.
                B_dilig += Val(drDiligent("Diligent_B1") & "")
            Case "C" 'ขึ้นอยู่กับระดับของลา  
                Dim CK_Level As Integer
                CK_Level = 1
                Try
                    ' On the first run the "ckLeave" table does not exist yet, so the indexer
                    ' gives Nothing. The swallowed exception covers that case.
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & Me.TmpPersonID
                sqlStr &= " and  TAP_Diligent.Diligent_Year=" & _Year(1)
                sqlStr &= " and TAP_Diligent.Diligent_Period=" & Me._Period(1)
                sqlStr &= " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    CK_Level = CK_Level + Val(ds_Table.Tables("ckLeave").Rows(0).Item("B_Level") & "")
                    ' These process types cap the level at 12. Otherwise a blank or zero B21 caps
                    ' it at 12, and a positive B21 lets it climb to 24 through the B21..B212
                    ' columns.
                    If M_Declared.LoginTime.TypeProcess = EmName_VB.P59_Mission Or M_Declared.LoginTime.TypeProcess = 28 Or M_Declared.LoginTime.TypeProcess = 95 Then 'หยุด  3  วัน
                        If CK_Level > 12 Then CK_Level = 12
                    Else
                        If Val(drDiligent("Diligent_B21") & "") <= 0 Then
                            If CK_Level > 12 Then CK_Level = 12
                        Else
                            If CK_Level > 24 Then CK_Level = 24
                        End If
                    End If
                End If
                ' Levels 1-12 read B1..B12 and levels 13-24 read B21..B212. For example, a saved
                ' level of 12 with B21 > 0 gives level 13 and pays B21. A level below 1 pays 0.
                Select Case CK_Level
                    Case 1
                        B_dilig = Val(drDiligent("Diligent_B1") & "")
                    Case 2
                        B_dilig = Val(drDiligent("Diligent_B2") & "")
                    Case 3
                        B_dilig = Val(drDiligent("Diligent_B3") & "")
                    Case 4
                        B_dilig = Val(drDiligent("Diligent_B4") & "")
                    Case 5
                        B_dilig = Val(drDiligent("Diligent_B5") & "")
                    Case 6
                        B_dilig = Val(drDiligent("Diligent_B6") & "")
                    Case 7
                        B_dilig = Val(drDiligent("Diligent_B7") & "")
                    Case 8
                        B_dilig = Val(drDiligent("Diligent_B8") & "")
                    Case 9
                        B_dilig = Val(drDiligent("Diligent_B9") & "")
                    Case 10
                        B_dilig = Val(drDiligent("Diligent_B10") & "")
                    Case 11
                        B_dilig = Val(drDiligent("Diligent_B11") & "")
                    Case 12
                        B_dilig = Val(drDiligent("Diligent_B12") & "")
                    Case 13
                        B_dilig = Val(drDiligent("Diligent_B21") & "")
                    Case 14
                        B_dilig = Val(drDiligent("Diligent_B22") & "")
                    Case 15
                        B_dilig = Val(drDiligent("Diligent_B23") & "")
                    Case 16
                        B_dilig = Val(drDiligent("Diligent_B24") & "")
                    Case 17
                        B_dilig = Val(drDiligent("Diligent_B25") & "")
                    Case 18
                        B_dilig = Val(drDiligent("Diligent_B26") & "")
                    Case 19
                        B_dilig = Val(drDiligent("Diligent_B27") & "")
                    Case 20
                        B_dilig = Val(drDiligent("Diligent_B28") & "")
                    Case 21
                        B_dilig = Val(drDiligent("Diligent_B29") & "")
                    Case 22
                        B_dilig = Val(drDiligent("Diligent_B210") & "")
                    Case 23
                        B_dilig = Val(drDiligent("Diligent_B211") & "")
                    Case 24
                        B_dilig = Val(drDiligent("Diligent_B212") & "")
                    Case Else
                        B_dilig = 0
                End Select
                C_Diligent.B_Level = CK_Level
            Case "C1" 'ขึ้นอยู่กับระดับของลา  
                ' Same level rule as type C, but always capped at 12. Work age then picks which of
                ' the two 12-step ladders to use.
                Dim CK_Level As Integer
                CK_Level = 1
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & Me.TmpPersonID
                sqlStr &= " and  TAP_Diligent.Diligent_Year=" & _Year(1)
                sqlStr &= " and TAP_Diligent.Diligent_Period=" & Me._Period(1)
                sqlStr &= " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    CK_Level = CK_Level + Val(ds_Table.Tables("ckLeave").Rows(0).Item("B_Level") & "")
                    If CK_Level > 12 Then
                        CK_Level = 12
                    End If
                End If
                Dim TmpAge As Double
                ' If workage cannot be read, the age becomes 0, which selects the first ladder
                ' whenever Diligent_Age is 0 or more.
                Try
                    TmpAge = Val(drEmp("workage") & "")
                Catch ex As Exception
                    TmpAge = 0
                End Try

                ' Example: with Diligent_Age 3, a work age of 2 at level 4 pays B4, while a work
                ' age of 5 at level 4 pays B24.
                If TmpAge <= Val(drDiligent("Diligent_Age") & "") Then
                    Select Case CK_Level
                        Case 1
                            B_dilig = Val(drDiligent("Diligent_B1") & "")
                        Case 2
                            B_dilig = Val(drDiligent("Diligent_B2") & "")
                        Case 3
                            B_dilig = Val(drDiligent("Diligent_B3") & "")
                        Case 4
                            B_dilig = Val(drDiligent("Diligent_B4") & "")
                        Case 5
                            B_dilig = Val(drDiligent("Diligent_B5") & "")
                        Case 6
                            B_dilig = Val(drDiligent("Diligent_B6") & "")
                        Case 7
                            B_dilig = Val(drDiligent("Diligent_B7") & "")
                        Case 8
                            B_dilig = Val(drDiligent("Diligent_B8") & "")
                        Case 9
                            B_dilig = Val(drDiligent("Diligent_B9") & "")
                        Case 10
                            B_dilig = Val(drDiligent("Diligent_B10") & "")
                        Case 11
                            B_dilig = Val(drDiligent("Diligent_B11") & "")
                        Case 12
                            B_dilig = Val(drDiligent("Diligent_B12") & "")
                        Case Else
                            B_dilig = 0
                    End Select
                Else
                    Select Case CK_Level
                        Case 1
                            B_dilig = Val(drDiligent("Diligent_B21") & "")
                        Case 2
                            B_dilig = Val(drDiligent("Diligent_B22") & "")
                        Case 3
                            B_dilig = Val(drDiligent("Diligent_B23") & "")
                        Case 4
                            B_dilig = Val(drDiligent("Diligent_B24") & "")
                        Case 5
                            B_dilig = Val(drDiligent("Diligent_B25") & "")
                        Case 6
                            B_dilig = Val(drDiligent("Diligent_B26") & "")
                        Case 7
                            B_dilig = Val(drDiligent("Diligent_B27") & "")
                        Case 8
                            B_dilig = Val(drDiligent("Diligent_B28") & "")
                        Case 9
                            B_dilig = Val(drDiligent("Diligent_B29") & "")
                        Case 10
                            B_dilig = Val(drDiligent("Diligent_B210") & "")
                        Case 11
                            B_dilig = Val(drDiligent("Diligent_B211") & "")
                        Case 12
                            B_dilig = Val(drDiligent("Diligent_B212") & "")
                        Case Else
                            B_dilig = 0
                    End Select
                End If
                C_Diligent.B_Level = CK_Level
        End Select
        ' Deductions run only on a positive base, so a zero or negative base skips ck_Leave_GHV
        ' and all the ck_ checks.
        If B_dilig > 0 Then
            ' CaseZalneTor needs at least seven "/" fields. Indexes 0, 2, 3, 4, 5 and 6 are read
            ' below. A shorter value throws.
            tmp = Split(drDiligent("CaseZalneTor"), "/")
            Dim sumDayLeave As Double = ck_Leave_GHV()
            'หักตามข้อ
            C_Diligent.C_Abs = 0

            ' The counters are zeroed before the flag-gated checks, so a check turned off in
            ' drDiligent adds 0 to the late/early total.
            C_Diligent.S_Late = 0
            C_Diligent.S_LateBreak = 0
            C_Diligent.S_Early = 0
            C_Diligent.S_EarlyBreak = 0
            If drDiligent("ck_Absent") = True Then ck_Abs()
            If drDiligent("Ck_Late") = True Then ck_Late()
            If drDiligent("cK_Latebreak") = True Then ck_LateBreak()
            If drDiligent("cK_Early") = True Then ck_Early()
            If drDiligent("cK_Earlybreak") = True Then ck_EarlyBreak()

            ' Item 1 charges tmp(0) per counted late/early event across the four counters. For
            ' example, 2 late plus 1 early at 50 each removes 150, floored at 0.
            If C_Diligent.S_Late + C_Diligent.S_LateBreak + C_Diligent.S_Early + C_Diligent.S_EarlyBreak > 0 Then
                Dim TmpS As Double
                TmpS = C_Diligent.S_Late + C_Diligent.S_LateBreak + C_Diligent.S_Early + C_Diligent.S_EarlyBreak
                sp_str &= " หักข้อ 1. [" & TmpS & "]"
                TmpS *= Val(tmp(0) & "")
                sp_str &= " = " & TmpS & " "
                B_dilig -= TmpS
                If B_dilig < 0 Then B_dilig = 0
            End If

            If sumDayLeave > 0 Then
                sp_str &= " ลารวม [" & sumDayLeave & "]"
                If sumDayLeave > 0 And sumDayLeave <= 0.5 Then
                    sp_str &= " หักข้อ 2. [" & Val(tmp(6) & "") & "]"
                    B_dilig -= Val(tmp(6) & "")
                ElseIf sumDayLeave > 0.5 And sumDayLeave <= 1 Then
                    sp_str &= " หักข้อ 3. [" & Val(tmp(2) & "") & "]"
                    B_dilig -= Val(tmp(2) & "")
                ElseIf sumDayLeave > 1 And sumDayLeave <= 1.5 Then
                    sp_str &= " หักข้อ 4. [" & Val(tmp(3) & "") & "]"
                    B_dilig -= Val(tmp(3) & "")
                ElseIf sumDayLeave > 1.5 Then
                    sp_str &= " หักข้อ 5. [" & Val(tmp(4) & "") & "]"
                    B_dilig -= Val(tmp(4) & "")
                End If
            End If

            ' Any absence count above 0 takes the single flat amount tmp(5), however many absences
            ' there are.
            If C_Diligent.C_Abs > 0 Then
                sp_str &= " หักข้อ 6. [" & Val(tmp(5) & "") & "]"
                B_dilig -= Val(tmp(5) & "")
                If B_dilig < 0 Then B_dilig = 0
            End If
        End If


        ' This is the final floor, needed after the leave deduction and for a negative
        ' percent-based base.
        If B_dilig < 0 Then B_dilig = 0

        ' Resignation within the period overrides everything computed above and pays nothing.
        If CK_Resign() Then
            sp_str &= " ออกระหว่างงวด "
            B_dilig = 0
        End If

        ' A zero bonus saves level 0, which makes the next period's C/C1 lookup restart at level
        ' 1.
        If B_dilig = 0 Then C_Diligent.B_Level = 0

        C_Diligent.B_Diligent = B_dilig
        ' The two ElnoZo_Sp fields are reset before saving. The early-return paths skip this
        ' reset.
        ElnoZo_Sp1 = 0
        ElnoZo_Sp2 = 0

        SaveData_inDataBase()


    End Sub


End Class
