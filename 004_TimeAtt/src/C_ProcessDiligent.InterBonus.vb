' Works out one employee's diligence bonus for the current period from the employee row drEmp and
' the bonus rule row drDiligent, and stores the result through C_Diligent and SaveData_inDataBase.
' The rule type picks a base amount: a flat amount, a percentage of salary, or a level that rises
' each period from the B_Level stored for the previous period. Late counts, counted leave and
' absence then replace the base amount with a flat amount from CaseZalneTor, or with zero. Early
' leave or resigning also sets it to zero. Arrays indexed 1 mark the previous period and arrays
' indexed 2 mark the current one.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class C_ProcessDiligent

    Public Sub C_Cal_Inter()
        Dim C_Day As Integer
        Dim TmpValue As Double
        tmpSpElnozo = 0

        C_Diligent = New Tmp_diligernt
        ' The existing record is deleted before any check. So the exits on an exception or on an
        ' empty ID_Diligent leave no record for this period.
        DeleteData_inDataBase()
        TmpStr = ""
        sp_str = ""
        Try
            ' And binds tighter than Or, so the two tests together mean only that StartDate is
            ' after TDate(1). Such an employee gets a zero record and nothing else is worked out.
            If drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date _
            Or drEmp("StartDate").date > TDate(2).Date Then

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
            ' A failed date read, for example a null StartDate, ends the method without saving
            ' anything.
            Exit Sub
        End Try
        '***************************

        If drEmp("ID_Diligent") & "" = "" Then Exit Sub

        ' FindShift is called with the rule id before drDiligent is first read below.
        FindShift(drEmp("ID_Diligent"))
        C_Diligent.ID_Diligent = drEmp("ID_Diligent")
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)
        C_Diligent.B_Level = 0
        ' Option Compare Text makes these type codes, and the "M" salary test, match regardless of
        ' case. An unknown type leaves TmpValue at its default of 0.
        Select Case drDiligent("Diligent_Type")
            Case "F"
                '*****เบี้ยขยัน  *1   ระดับ  1   คงที่
                TmpValue = Val(drDiligent("Diligent_B1") & "")

            Case "P"
                '*****เบี้ยขยัน  *1   % (เบี้ยขยัน*1)*(ฐานเงินเดือน+Absent+Late_inter) 
                If drEmp("TypeProcessSalary") = "M" Then
                    ' Monthly pay is turned into a daily rate first. Salary 15000, D_PM 30 and B1
                    ' 5 give 500 * 0.05 = 25.
                    TmpValue = (Val(drEmp("Salary") & "") / LoginTime.D_PM) * (Val(drDiligent("Diligent_B1") & "") / 100)
                Else
                    If Val(drDiligent("Diligent_B1") & "") > 0 Then
                        ' Otherwise Salary is used as it stands. Salary 400 and B1 10 give 40, and
                        ' a B1 of zero or less gives 0.
                        TmpValue = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                    Else
                        TmpValue = 0
                    End If
                End If


            Case "FP"
                '*****เบี้ยขยัน  *1   % (เบี้ยขยัน*1)*(ฐานเงินเดือน+Absent+Late_inter)+BNB
                If drEmp("TypeProcessSalary") = "M" Then
                    ' Like "P", this takes B2 percent of the daily rate. Salary 15000,
                    ' D_PM 30 and B2 2 give 500 * 0.02 = 10, and B1 is then added.
                    TmpValue = (drEmp("Salary") / LoginTime.D_PM) * (Val(drDiligent("Diligent_B2") & "") / 100)
                Else
                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        TmpValue = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        TmpValue = 0
                    End If
                End If
                ' B1 is a flat amount added to the percentage part, so B2 0 pays B1 alone.
                TmpValue = TmpValue + Val(drDiligent("Diligent_B1") & "")

            Case "C"
                ' The level starts at 1 when there is no record for the previous period.
                C_Day = 1
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try
                ' This reads the employee's stored record for the previous period (_Year(1),
                ' _Period(1), _Month(1)) to continue its level.
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and " _
                    & " TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) _
                    & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    ' The new level is one above last period's B_Level. A previous level of 4
                    ' gives 5, and a stored 0 gives 1 again.
                    C_Day = C_Day + Val(ds_Table.Tables("ckLeave").Rows(0).Item("B_Level") & "")
                    ' For these process types the level stops at 12. Otherwise it stops at 24, but
                    ' only when B21 holds a positive amount.
                    If LoginTime.TypeProcess = EmName_VB.P59_Mission Or LoginTime.TypeProcess = 28 Or LoginTime.TypeProcess = 95 Then
                        If C_Day > 12 Then C_Day = 12
                    Else
                        ' With no second tier set up, the level stays at 12 and keeps paying B12.
                        If Val(drDiligent("Diligent_B21") & "") <= 0 Then
                            If C_Day > 12 Then C_Day = 12

                        Else
                            If C_Day > 24 Then C_Day = 24
                        End If
                    End If

                End If
                ' Levels 1 to 12 pay B1 to B12, and levels 13 to 24 pay B21 to B212. Level 13 pays
                ' B21, and level 22 pays B210. A level below 1 pays 0.
                Select Case C_Day
                    Case 1
                        TmpValue = Val(drDiligent("Diligent_B1") & "")
                    Case 2
                        TmpValue = Val(drDiligent("Diligent_B2") & "")
                    Case 3
                        TmpValue = Val(drDiligent("Diligent_B3") & "")
                    Case 4
                        TmpValue = Val(drDiligent("Diligent_B4") & "")
                    Case 5
                        TmpValue = Val(drDiligent("Diligent_B5") & "")
                    Case 6
                        TmpValue = Val(drDiligent("Diligent_B6") & "")
                    Case 7
                        TmpValue = Val(drDiligent("Diligent_B7") & "")
                    Case 8
                        TmpValue = Val(drDiligent("Diligent_B8") & "")
                    Case 9
                        TmpValue = Val(drDiligent("Diligent_B9") & "")
                    Case 10
                        TmpValue = Val(drDiligent("Diligent_B10") & "")
                    Case 11
                        TmpValue = Val(drDiligent("Diligent_B11") & "")
                    Case 12
                        TmpValue = Val(drDiligent("Diligent_B12") & "")

                    Case 13
                        TmpValue = Val(drDiligent("Diligent_B21") & "")
                    Case 14
                        TmpValue = Val(drDiligent("Diligent_B22") & "")
                    Case 15
                        TmpValue = Val(drDiligent("Diligent_B23") & "")
                    Case 16
                        TmpValue = Val(drDiligent("Diligent_B24") & "")
                    Case 17
                        TmpValue = Val(drDiligent("Diligent_B25") & "")
                    Case 18
                        TmpValue = Val(drDiligent("Diligent_B26") & "")
                    Case 19
                        TmpValue = Val(drDiligent("Diligent_B27") & "")
                    Case 20
                        TmpValue = Val(drDiligent("Diligent_B28") & "")
                    Case 21
                        TmpValue = Val(drDiligent("Diligent_B29") & "")
                    Case 22
                        TmpValue = Val(drDiligent("Diligent_B210") & "")
                    Case 23
                        TmpValue = Val(drDiligent("Diligent_B211") & "")
                    Case 24
                        TmpValue = Val(drDiligent("Diligent_B212") & "")
                    Case Else
                        TmpValue = 0
                End Select
                ' The reached level is stored, so the next period continues from it unless a later
                ' step resets it to 0.
                C_Diligent.B_Level = C_Day

            Case "C1"
                C_Day = 1
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and " _
                    & " TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) _
                    & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    C_Day = C_Day + Val(ds_Table.Tables("ckLeave").Rows(0).Item("B_Level") & "")
                    ' C1 always caps at 12. Its second set of amounts is picked by work age, not
                    ' by a higher level.
                    If C_Day > 12 Then C_Day = 12
                End If
                Dim tmpage As Double
                Try
                    ' A work age that cannot be read counts as 0, which takes the B1 to B12
                    ' branch.
                    tmpage = Val(drEmp("workage") & "")
                Catch ex As Exception
                    tmpage = 0
                End Try

                ' A work age up to Diligent_Age, inclusive, uses B1 to B12. Work age 2 with
                ' Diligent_Age 3 pays B1 to B12, and work age 4 pays B21 to B212 for the same
                ' level.
                If tmpage <= Val(drDiligent("Diligent_Age") & "") Then

                    Select Case C_Day
                        Case 1
                            TmpValue = Val(drDiligent("Diligent_B1") & "")
                        Case 2
                            TmpValue = Val(drDiligent("Diligent_B2") & "")
                        Case 3
                            TmpValue = Val(drDiligent("Diligent_B3") & "")
                        Case 4
                            TmpValue = Val(drDiligent("Diligent_B4") & "")
                        Case 5
                            TmpValue = Val(drDiligent("Diligent_B5") & "")
                        Case 6
                            TmpValue = Val(drDiligent("Diligent_B6") & "")
                        Case 7
                            TmpValue = Val(drDiligent("Diligent_B7") & "")
                        Case 8
                            TmpValue = Val(drDiligent("Diligent_B8") & "")
                        Case 9
                            TmpValue = Val(drDiligent("Diligent_B9") & "")
                        Case 10
                            TmpValue = Val(drDiligent("Diligent_B10") & "")
                        Case 11
                            TmpValue = Val(drDiligent("Diligent_B11") & "")
                        Case 12
                            TmpValue = Val(drDiligent("Diligent_B12") & "")
                        Case Else
                            TmpValue = 0
                    End Select
                Else
                    Select Case C_Day
                        Case 1
                            TmpValue = Val(drDiligent("Diligent_B21") & "")
                        Case 2
                            TmpValue = Val(drDiligent("Diligent_B22") & "")
                        Case 3
                            TmpValue = Val(drDiligent("Diligent_B23") & "")
                        Case 4
                            TmpValue = Val(drDiligent("Diligent_B24") & "")
                        Case 5
                            TmpValue = Val(drDiligent("Diligent_B25") & "")
                        Case 6
                            TmpValue = Val(drDiligent("Diligent_B26") & "")
                        Case 7
                            TmpValue = Val(drDiligent("Diligent_B27") & "")
                        Case 8
                            TmpValue = Val(drDiligent("Diligent_B28") & "")
                        Case 9
                            TmpValue = Val(drDiligent("Diligent_B29") & "")
                        Case 10
                            TmpValue = Val(drDiligent("Diligent_B210") & "")
                        Case 11
                            TmpValue = Val(drDiligent("Diligent_B211") & "")
                        Case 12
                            TmpValue = Val(drDiligent("Diligent_B212") & "")
                        Case Else
                            TmpValue = 0
                    End Select
                End If

                C_Diligent.B_Level = C_Day
            Case Else
        End Select
        ' ck_Abs and ck_Early must run before the counts below, because those counts read
        ' C_Diligent.ck_Abs, C_Abs and ck_Early.
        If drDiligent("ck_Absent") = True Then ck_Abs()

        If drDiligent("cK_Early") = True Then
            ck_Early()
            ' An early-leave zero is applied again after the late and leave count further down,
            ' so a flat amount from CaseZalneTor does not replace it.
            If C_Diligent.ck_Early = True Then
                TmpValue = 0
            End If
        End If

        ' CaseZalneTor needs at least two parts, because tmp(0) and tmp(1) are always read. Part 0
        ' is the minute threshold and part 1 is the number of short lates allowed. Parts 2 to 4
        ' are read only when the count is 1, 2 or 3.
        tmp = Split(drDiligent("CaseZalneTor"), "/")
        ' ck_count1 adds up every incident that stops the bonus: long lates, short lates over the
        ' allowance, and leave counts.
        Dim ck_count1 As Integer = 0
        Dim tmpSQl As String

        Try
            ' Clearing the shared table keeps the previous query's rows from being read as this
            ' one's. The Try lets the call pass when the table cannot be cleared.
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' Every late day above the minute threshold counts on its own, within TDate(1) to
        ' TDate(2).
        tmpSQl = " and (C_Late=1  and Late_TimeIn >" & Val(tmp(0)) & ")  and  " _
                & "(TAM_TimeDay.WorkDay between '" + ConvertDate(TDate(1)) + "' and '" + ConvertDate(TDate(2)) + "') "
        sqlStr = "SELECT sum(Late_TimeIn) as L1 ,sum(C_Late) as C1 From TAM_TimeDay Where Personid=" & _
                TmpPersonID & tmpSQl
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")

        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            ' SUM returns one row even with no matches, holding nulls. & "" turns a null into an
            ' empty string, and Val reads that as 0.
            If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > 0 Then
                TmpStr = TmpStr & "," & TMsg.สาย & ">=" & Val(tmp(0)) _
                        & " นาที = " & ds_Table.Tables("ckLeave").Rows(0).Item("C1") & " ครั้ง "
                ck_count1 = ds_Table.Tables("ckLeave").Rows(0).Item("C1")
            End If
        End If
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' Late days at or under the threshold count only beyond the allowance in tmp(1).
        tmpSQl = " and (C_Late=1  and Late_TimeIn <=" & Val(tmp(0)) & ")  and  " _
                    & "(TAM_TimeDay.WorkDay between '" + ConvertDate(TDate(1)) + "' and '" + ConvertDate(TDate(2)) + "') "
        sqlStr = "SELECT sum(Late_TimeIn) as L1 ,sum(C_Late) as C1 From TAM_TimeDay Where Personid=" & _
                TmpPersonID & tmpSQl
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")

        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            If Val(ds_Table.Tables("ckLeave").Rows(0).Item("C1") & "") > Val(tmp(1)) Then
                TmpStr = TmpStr & "," & TMsg.สาย & " < " & Val(tmp(0)) & " นาที  " _
                    & ds_Table.Tables("ckLeave").Rows(0).Item("C1") & " = " & (ds_Table.Tables("ckLeave").Rows(0).Item("C1") - Val(tmp(1))) & " ครั้ง "
                ' With CaseZalneTor "10/3/...", 2 lates over 10 minutes and 5 lates of 10 minutes
                ' or less give 2 + (5 - 3) = 4.
                ck_count1 = ck_count1 + (ds_Table.Tables("ckLeave").Rows(0).Item("C1") - Val(tmp(1)))
            End If
        End If

        '*************ck leave
        ck_Leave_Inter()


        '**************************


        '******************************
        Dim i As Integer
        ' ck_c adds up the days of the leave kinds the rule counts, plus absent days. It runs
        ' after ck_Leave_Inter, which the C_Leave and ck_Leave values come from.
        Dim ck_c As Double = 0
        '*************Law-1
        For i = 1 To ck_countLeave
            ' A leave kind counts only when the rule flags it and the employee actually has that
            ' leave.
            If drDiligent("ck_L" & i) = True And C_Diligent.ck_Leave(i) = True Then
                ck_c = ck_c + C_Diligent.C_Leave(i)
            End If
        Next
        '*************Law-2
        If drDiligent("ck_Absent") = True And C_Diligent.ck_Abs = True Then
            ck_c = ck_c + C_Diligent.C_Abs
        End If
        ' Leave days become at most 4 incidents. 0.5 gives 1, 1.5 gives 2, 2.5 gives 3, and
        ' anything above 3 gives 4.
        If ck_c > 0 Then
            TmpStr = TmpStr & ", รวมลา  =" & ck_c & " วัน"
            If ck_c > 3 Then
                ck_count1 = ck_count1 + 4
                TmpStr = TmpStr & "=4 ครั้ง "
            ElseIf ck_c > 2 Then
                ck_count1 = ck_count1 + 3
                TmpStr = TmpStr & "=3 ครั้ง "
            ElseIf ck_c > 1 Then
                ck_count1 = ck_count1 + 2
                TmpStr = TmpStr & "=2 ครั้ง "
            Else
                ck_count1 = ck_count1 + 1
                TmpStr = TmpStr & "=1 ครั้ง "
            End If
        End If
       
        '****************
        
        Select Case ck_count1
            ' With no incidents, the tier amount and level stay as they are. With 1 to 3
            ' incidents, the flat amount in CaseZalneTor parts 2 to 4 replaces it, for example 200
            ' for two incidents with "10/3/300/200/100". With 4 or more, nothing is paid. In every
            ' case with incidents the level drops to 0, so a C or C1 rule starts again from level
            ' 1 next period.
            Case 0
                '*****เบี้ยขยัน  *1   
            Case 1
                '*****เบี้ยขยัน  *1 
                TmpValue = Val(tmp(2) & "")
                C_Diligent.B_Level = 0
            Case 2
                '*****เบี้ยขยัน  *1 
                TmpValue = Val(tmp(3) & "")
                C_Diligent.B_Level = 0
            Case 3
                '*****เบี้ยขยัน  *1 
                TmpValue = Val(tmp(4) & "")
                C_Diligent.B_Level = 0
            Case Else
                TmpValue = 0
                C_Diligent.B_Level = 0
        End Select
        ' Early leave wins over the flat amounts just picked.
        If drDiligent("cK_Early") = True AndAlso C_Diligent.ck_Early = True Then TmpValue = 0

        ' An employee who resigns gets no bonus, and the note goes into sp_str.
        If CK_Resign() = True Then
            sp_str = sp_str & " ออกระหว่างงวด "
            TmpValue = 0
        End If
        ' A zero payout never keeps a level, so a zero amount from a rule also restarts the level
        ' progression.
        If TmpValue = 0 Then C_Diligent.B_Level = 0
        C_Diligent.B_Diligent = TmpValue

        ' Both fields are reset before saving so the stored record carries no amounts from an
        ' earlier employee.
        ElnoZo_Sp1 = 0
        ElnoZo_Sp2 = 0
        SaveData_inDataBase()
    End Sub

End Class
