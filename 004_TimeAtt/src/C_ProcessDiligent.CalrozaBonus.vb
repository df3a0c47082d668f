' Computes one employee's diligence bonus for the current period and stores it through
' SaveData_inDataBase, after DeleteData_inDataBase has removed any earlier result. The base amount
' comes from the rule row drDiligent according to its Diligent_Type. Late-plus-early days, the
' leave kinds the rule counts, and absences can then lower it to Diligent_B21 or to zero. B_Level,
' saved with each record, is a streak counter that type C reads back from the previous period, and
' any saved zero pay also carries level zero. Option Compare Text makes the string tests on type
' codes in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports TimeAtt.M_Num

Partial Public Class C_ProcessDiligent


    Public Sub C_Cal_calroza()
        Dim Leve As String
        C_Diligent = New Tmp_diligernt
        '********ลบรายการที่ถูกคำนวณออกก่อน
        DeleteData_inDataBase()
        TmpStr = ""
        sp_str = ""

        Try
            ' An employee who started after the period's first day and on or before its last gets
            ' a saved record with zero pay and level zero, and the run ends. If reading the row
            ' throws, the method leaves without saving anything.
            If drEmp("StartDate").date > TDate(1).Date And _
            drEmp("StartDate").date <= TDate(2).Date Then
                C_Diligent.ID_Diligent = CInt(drEmp("ID_Diligent"))
                C_Diligent.Diligent_Month = _Month(2)
                C_Diligent.Diligent_Period = _Period(2)
                C_Diligent.Diligent_Year = _Year(2)
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
                Me.SaveData_inDataBase()
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        ck_DayDEC()

        'ลาเกิน
        ck_Day()
        ' With no rule assigned there is nothing to compute, so the run ends before any record is
        ' saved.
        If drEmp("ID_Diligent") & "" = "" Then
            Exit Sub
        End If
        Call FindShift(drEmp("ID_Diligent"))
        'ใส่เงื่อนไขลาเกิน
        C_Diligent.ID_Diligent = CInt(drEmp("ID_Diligent"))
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)
        ck_Leave()

        ' Each flag on the rule row turns on one check routine, and checks whose flag is off are
        ' skipped.
        If drDiligent("ck_Absent") = True Then ck_Abs()
        If drDiligent("cK_NoIN") = True Then ck_TimeIn()
        If drDiligent("cK_NoInBreak") = True Then ck_TimeinBreak()
        If drDiligent("cK_NoOut") = True Then ck_TimeOut()
        If drDiligent("cK_NoOutBreak") = True Then ck_TimeOutBreak()
        Dim TmpSalary As Double
        C_Diligent.B_Level = 0
        Select Case drDiligent("Diligent_Type")

            Case "F"
                TmpSalary = Val(drDiligent("Diligent_B1") & "")
            Case "P"
                ' Monthly staff first get a daily figure by dividing Salary by LoginTime.D_PM, and
                ' the Diligent_B1 percent is applied to that. For example, Salary 30000, D_PM 30
                ' and B1 50 give 1000 * 0.5 = 500. Other staff have the percent applied to Salary
                ' directly.
                If drEmp("TypeProcessSalary") = "M" Then
                    TmpSalary = Val(drEmp("Salary") & "") / LoginTime.D_PM _
                        * (Val(drDiligent("Diligent_B1") & "") / 100)
                Else
                    If Val(drDiligent("Diligent_B1") & "") > 0 Then
                        TmpSalary = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                    Else
                        TmpSalary = 0
                    End If
                End If
            ' Type FP works like P but takes its percent from Diligent_B2, then adds Diligent_B1
            ' as a fixed amount.
            Case "FP"
                If drEmp("TypeProcessSalary") = "M" Then
                    TmpSalary = drEmp("Salary") / LoginTime.D_PM * (Val(drDiligent("Diligent_B2") & "") / 100)
                Else

                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        TmpSalary = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100)
                    Else
                        TmpSalary = 0
                    End If
                End If
                TmpSalary += Val(drDiligent("Diligent_B1") & "")
            ' Type C pays by streak. kmon starts at 1 and adds the B_Level saved for this person
            ' in the previous period (_Year(1), _Period(1), _Month(1)), capped at 12. A previous
            ' level of 3 gives kmon 4 and the Diligent_B4 amount, while no previous record gives
            ' Diligent_B1.
            Case "C"
                Dim kmon As Integer = 1
                '---------------------------------------------
                Try
                    ' Tables("ckLeave") returns Nothing before the table is first filled, so Clear
                    ' throws, and the empty Catch lets that first call pass.
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                '---------------------------------------------
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID _
                & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & "" _
                & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    kmon = kmon + Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                    If kmon > 12 Then kmon = 12
                End If
                Select Case kmon
                    Case 1
                        TmpSalary = Val(drDiligent("Diligent_B1") & "")
                    Case 2
                        TmpSalary = Val(drDiligent("Diligent_B2") & "")
                    Case 3
                        TmpSalary = Val(drDiligent("Diligent_B3") & "")
                    Case 4
                        TmpSalary = Val(drDiligent("Diligent_B4") & "")
                    Case 5
                        TmpSalary = Val(drDiligent("Diligent_B5") & "")
                    Case 6
                        TmpSalary = Val(drDiligent("Diligent_B6") & "")
                    Case 7
                        TmpSalary = Val(drDiligent("Diligent_B7") & "")
                    Case 8
                        TmpSalary = Val(drDiligent("Diligent_B8") & "")
                    Case 9
                        TmpSalary = Val(drDiligent("Diligent_B9") & "")
                    Case 10
                        TmpSalary = Val(drDiligent("Diligent_B10") & "")
                    Case 11
                        TmpSalary = Val(drDiligent("Diligent_B11") & "")
                    Case 12
                        TmpSalary = Val(drDiligent("Diligent_B12") & "")
                    Case Else
                        TmpSalary = 0
                End Select
                ' Saving kmon lets the next period continue the streak, unless the checks below
                ' reset it.
                C_Diligent.B_Level = kmon

            ' Any other type leaves TmpSalary at 0.
            Case Else
        End Select

        '--------------------สาย+ออกก่อน >=60 นาที--------------------
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try
        Leve = "  and (Late_TimeIn + Beforce_TimeOut ) > 60  and " & _
        " (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & _
                                          ConvertDate(TDate(2)) & "') "
        ' Returns one row for each day in the period where late arrival plus early leave exceeds
        ' 60. The rows stay in ckLeave for the totals that follow.
        sqlStr = "SELECT  Late_TimeIn + Beforce_TimeOut as LB From TAM_TimeDay Where Personid=" & TmpPersonID & Leve
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then



            TmpStr = TmpStr & ",สาย+ออกก่อน >=60 นาที  " & ds_Table.Tables("ckLeave").Rows.Count & " วัน "
            C_Diligent.B_Level = 0
            ' Exactly one such day pays the reduced Diligent_B21, and more than one pays nothing.
            ' The day-total check below can still cut this to nothing, but does not raise it.
            If ds_Table.Tables("ckLeave").Rows.Count = 1 Then
                TmpSalary = Val(drDiligent("Diligent_B21") & "")
            Else
                TmpSalary = 0
            End If
        End If

        '-------------------------------
        Dim i As Integer, Lv As Double
        Dim dr As DataRow

        Lv = 0
        ' LateDays is taken before ckLeave is reused by the leave queries, and it is 0 when no
        ' such days exist.
        Dim LateDays As Integer = ds_Table.Tables("ckLeave").Rows.Count


        ' Lv starts as the sum of the late-plus-early amounts from those days.
        For Each dr In ds_Table.Tables("ckLeave").Rows
            Lv = Lv + Val(dr("LB") & "")
        Next
        '**********การลา
        For i = 1 To ck_countLeave
            ' Only leave kinds whose ck_L flag is set on the rule are counted. The SUM query
            ' returns one row even with no matches, and a null sum becomes 0 through Val of an
            ' empty string.
            If drDiligent("ck_L" & i) = True Then
                '---------------------------------------------
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                '---------------------------------------------
                Leve = " and (LeaveI" & i & " > 0 or LeaveD" & i & " > 0 ) " & _
                " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & _
                                                  ConvertDate(TDate(2)) & "') "
                sqlStr = "SELECT  " & _
                " sum(LeaveI" & i & " +  LeaveD" & i & " ) as L " & _
                "   From TAM_TimeDay Where Personid=" & TmpPersonID & Leve
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    'รายการลาที่โดนตัด
                    Lv = Lv + Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")

                End If
            End If
        Next
        '****************การขาดงาน*

        '---------------------------------------------
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try
        '---------------------------------------------
        Leve = " and (C_DayAbs_D >0 ) " & _
        " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & _
                                          ConvertDate(TDate(2)) & "')  "
        ' Absence amounts from C_DayAbs_D are added to the same running total.
        sqlStr = "SELECT  " & _
        "sum(C_DayAbs_D ) as L " & _
        " From TAM_TimeDay Where Personid=" & TmpPersonID & Leve
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            Lv = Lv + Val(ds_Table.Tables("ckLeave").Rows(0)("L") & "")


        End If


        ' The total is divided by LoginTime.HP_M or LoginTime.HP_D according to pay type, so the
        ' checks below compare it with 1.
        If drEmp("TypeProcessSalary") = "M" Then
            Lv = Lv / LoginTime.HP_M
        Else
            Lv = Lv / LoginTime.HP_D
        End If
        '******************************************************
        If Lv > 0 And Lv <= 1 Then

            ' When the total is above 0 and at most 1, the streak is reset. With no more than one
            ' late-plus-early day, pay becomes Diligent_B21 whatever the type gave. For example,
            ' Lv 0.5 with LateDays 0 pays B21.
            C_Diligent.B_Level = 0
            If LateDays <= 1 Then TmpSalary = Val(drDiligent("Diligent_B21") & "")
            TmpStr = TmpStr & "/ลา+ขาดงาน+(สาย+ออกก่อน วันที่เกิน 1 ชม) <= 1 วัน "
        End If
        If Lv > 1 Then
            TmpStr = TmpStr & "/ลา+ขาดงาน+(สาย+ออกก่อน วันที่เกิน 1 ชม) >1 วัน "
            ' A total above 1 removes both pay and level, whatever was set earlier.
            C_Diligent.B_Level = 0
            TmpSalary = 0
        End If
        ' Any zero result, including an unmatched type or a zero rule amount, ends the streak, so
        ' type C starts again at Diligent_B1 next period.
        If TmpSalary = 0 Then C_Diligent.B_Level = 0
        C_Diligent.B_Diligent = TmpSalary
        Me.SaveData_inDataBase()

    End Sub

End Class
