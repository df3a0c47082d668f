' Option Compare Text makes string comparisons case-insensitive, so the salary-type test `= "M"`
' also matches "m". For the current employee (TmpPersonID) and period, Cyretix_Rank_Skill reads
' daily time records in TAM_TimeDay and stores thirteen day counts in _PeriodID.Leave(1..13). It
' also turns the positive sums of columns tmp_1..tmp_8 into income amounts that saveIncom writes
' to PRT_Amount. saveIncom updates an existing PRT_Amount row or inserts a new one inside a
' connExecute transaction. Cal_Jeffer passes daily-paid employees with HourMProcess = 1 to ToCalz.
' All three rely on shared members being set before the call: ds_Table, sqlStr, drEmp,
' TmpPersonID, tmpPeriod and the period fields of _PeriodID.
Option Compare Text
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class C_Process_Month
    ''' <summary>
    ''' Runs only if PRT_DataPay marks this person for the period. It then fills Leave(1..8), posts
    ''' up to eight incomes, and fills Leave(9..13), all over the same date range.
    ''' </summary>
    Public Sub Cyretix_Rank_Skill()
        Try
            ' Before the first fill the named table does not exist yet, so Clear raises an error,
            ' which is swallowed here and in every matching Try block below.
            ds_Table.Tables("PRT_DataPay").Clear()
        Catch ex As Exception
        End Try
        ' The column name is built from tmpPeriod: for example "02" gives Val 2, and the filter
        ' becomes Period2 = 1.
        sqlStr = " SELECT PersonID " & _
                                                 " FROM  PRT_DataPay" & _
                                                 "    WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay", False)
        ' With no matching row the method stops here, so the Leave slots keep whatever values they
        ' held before the call.
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then
            Exit Sub
        End If
        Dim DateStart, DateEnd As Date
        ' Monthly-paid staff use the DateM range and everyone else uses DateD; both bounds are
        ' inclusive through BETWEEN.
        If drEmp.Item("TypeProcessSalary") = "M" Then
            DateStart = DateM(1)
            DateEnd = DateM(2)
        Else
            DateStart = DateD(1)
            DateEnd = DateD(2)
        End If
        ' Leave(i) becomes the number of days in the range with tmp_i > 0, stored as text. For
        ' example, three such days for tmp_2 give Leave(2) = "3". COUNT always returns one row, so
        ' Rows(0) exists even when no day matches.
        For i As Integer = 1 To 8
            Try
                ds_Table.Tables("Rank").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT   Count(TAM_TimeDay.tmp_" & i & ") as C" & _
                      "   FROM  TAM_TimeDay  " & _
                      " WHERE TAM_TimeDay.tmp_" & i & " > 0  and TAM_TimeDay.PersonID=" & TmpPersonID & _
                       "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateStart) & "' AND '" & ConvertDate(DateEnd) & "' "
            da_Table.GetDataset(ds_Table, sqlStr, "Rank", False)
            _PeriodID.Leave(i) = ds_Table.Tables("Rank").Rows(0).Item("C") & ""
        Next
        Try
            ds_Table.Tables("Rank").Clear()
        Catch ex As Exception
        End Try
        ' A single row holds the sums T1..T8. If the range has no records, SUM yields NULL, `& ""`
        ' turns it into "", and Val("") is 0, so no income below is posted.
        sqlStr = " SELECT   sum(TAM_TimeDay.tmp_1) as T1,sum(TAM_TimeDay.tmp_2) as T2,sum(TAM_TimeDay.tmp_3) as T3,sum(TAM_TimeDay.tmp_4) as T4,sum(TAM_TimeDay.tmp_5) as T5,sum(TAM_TimeDay.tmp_6) as T6,sum(TAM_TimeDay.tmp_7) as T7,sum(TAM_TimeDay.tmp_8) as T8" & _
                  "    FROM  TAM_TimeDay  " & _
                  "  WHERE  TAM_TimeDay.PersonID=" & TmpPersonID & _
                   "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateStart) & "' AND '" & ConvertDate(DateEnd) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "Rank", False)
        ' Each T-block below follows the same pattern. A positive sum looks up that income code
        ' for the login company, requiring IncomeShow = 1 and IncomeCodeFix = '1'. When no config
        ' row exists, nothing is saved. Only the first config row's IncomeAuto is used.
        If Val(ds_Table.Tables("Rank").Rows(0).Item("T1") & "") > 0 Then
            '---------เบี้ยขยัน
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   " & _
                    " FROM    PR_ConfigIncome" & _
                    "    WHERE   PR_ConfigIncome.IncomeCode='RankA' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                ' The raw sum is the amount. For example, T1 = 1500.5 gives saveIncom(IncomeAuto
                ' of RankA, 1500.5).
                saveIncom(ds_Table.Tables("Incom").Rows(0).Item("IncomeAuto"), Val(ds_Table.Tables("Rank").Rows(0).Item("T1") & ""))
            End If
        End If
        ' Inside these blocks only "Incom" is refilled, never "Rank", so Rows(0) of "Rank" stays
        ' valid for every T check.
        If Val(ds_Table.Tables("Rank").Rows(0).Item("T2") & "") > 0 Then
            '---------เบี้ยขยัน OT
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   " & _
                    " FROM    PR_ConfigIncome" & _
                    "    WHERE   PR_ConfigIncome.IncomeCode='RankAOT' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                saveIncom(ds_Table.Tables("Incom").Rows(0).Item("IncomeAuto"), Val(ds_Table.Tables("Rank").Rows(0).Item("T2") & ""))
            End If
        End If
        ' T3 maps to RankB, and T4 below maps to RankBOT.
        If Val(ds_Table.Tables("Rank").Rows(0).Item("T3") & "") > 0 Then
            '---------เบี้ยประบ++
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   " & _
                  " FROM    PR_ConfigIncome" & _
                  "    WHERE   PR_ConfigIncome.IncomeCode='RankB' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                saveIncom(ds_Table.Tables("Incom").Rows(0).Item("IncomeAuto"), Val(ds_Table.Tables("Rank").Rows(0).Item("T3") & ""))
            End If
        End If
        If Val(ds_Table.Tables("Rank").Rows(0).Item("T4") & "") > 0 Then
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception
            End Try
            '---------เบี้ยขยัน B OT
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   " & _
                    " FROM    PR_ConfigIncome" & _
                    "    WHERE   PR_ConfigIncome.IncomeCode='RankBOT' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                saveIncom(ds_Table.Tables("Incom").Rows(0).Item("IncomeAuto"), Val(ds_Table.Tables("Rank").Rows(0).Item("T4") & ""))
            End If
        End If
        ' T5 maps to RankC and T6 maps to RankCOT.
        If Val(ds_Table.Tables("Rank").Rows(0).Item("T5") & "") > 0 Then
            '-----เบี้ยGrage
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   " & _
                  " FROM    PR_ConfigIncome" & _
                  "    WHERE   PR_ConfigIncome.IncomeCode='RankC' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                saveIncom(ds_Table.Tables("Incom").Rows(0).Item("IncomeAuto"), Val(ds_Table.Tables("Rank").Rows(0).Item("T5") & ""))
            End If
        End If
        If Val(ds_Table.Tables("Rank").Rows(0).Item("T6") & "") > 0 Then
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   " & _
                  " FROM    PR_ConfigIncome" & _
                  "    WHERE   PR_ConfigIncome.IncomeCode='RankCOT' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                saveIncom(ds_Table.Tables("Incom").Rows(0).Item("IncomeAuto"), Val(ds_Table.Tables("Rank").Rows(0).Item("T6") & ""))
            End If
        End If
        ' T7 maps to Skill and T8 maps to SkillOT.
        If Val(ds_Table.Tables("Rank").Rows(0).Item("T7") & "") > 0 Then
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception
            End Try
            'เบี้ยขยันทักษะปกติ
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   " & _
                  " FROM    PR_ConfigIncome" & _
                  "    WHERE   PR_ConfigIncome.IncomeCode='Skill' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                saveIncom(ds_Table.Tables("Incom").Rows(0).Item("IncomeAuto"), Val(ds_Table.Tables("Rank").Rows(0).Item("T7") & ""))
            End If
        End If
        If Val(ds_Table.Tables("Rank").Rows(0).Item("T8") & "") > 0 Then
            '---------เบี้ยขยัน OT
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   " & _
                  " FROM    PR_ConfigIncome" & _
                  "    WHERE   PR_ConfigIncome.IncomeCode='SkillOT' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                saveIncom(ds_Table.Tables("Incom").Rows(0).Item("IncomeAuto"), Val(ds_Table.Tables("Rank").Rows(0).Item("T8") & ""))
            End If
        End If
        '----------------------------
        Try
            ' Clearing "Rank" discards the T1..T8 row, so these day counts must stay after all
            ' income postings.
            ds_Table.Tables("Rank").Clear()
        Catch ex As Exception
        End Try
        'วันที่ พนง ทำงาน
        sqlStr = " SELECT   Count(TAM_TimeDay.WorkDay) as C" & _
                  "   FROM  TAM_TimeDay  " & _
                  " WHERE TAM_TimeDay.Special2 > 0  and TAM_TimeDay.PersonID=" & TmpPersonID & _
                   "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateStart) & "' AND '" & ConvertDate(DateEnd) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "Rank", False)
        ' Leave(9) counts days with Special2 > 0. Leave(10) to Leave(13) below count days with
        ' Day_Wages, Day_Food, Day_FoodOT and Day_Food_OverOT above zero, in that order.
        _PeriodID.Leave(9) = ds_Table.Tables("Rank").Rows(0).Item("C") & ""
        Try
            ds_Table.Tables("Rank").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT   Count(TAM_TimeDay.WorkDay) as C" & _
             "   FROM  TAM_TimeDay  " & _
             " WHERE TAM_TimeDay.Day_Wages > 0  and TAM_TimeDay.PersonID=" & TmpPersonID & _
              "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateStart) & "' AND '" & ConvertDate(DateEnd) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "Rank", False)
        _PeriodID.Leave(10) = ds_Table.Tables("Rank").Rows(0).Item("C") & ""
        Try
            ds_Table.Tables("Rank").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT   Count(TAM_TimeDay.WorkDay) as C" & _
             "   FROM  TAM_TimeDay  " & _
             " WHERE TAM_TimeDay.Day_Food > 0  and TAM_TimeDay.PersonID=" & TmpPersonID & _
              "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateStart) & "' AND '" & ConvertDate(DateEnd) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "Rank", False)
        _PeriodID.Leave(11) = ds_Table.Tables("Rank").Rows(0).Item("C") & ""
        Try
            ds_Table.Tables("Rank").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT   Count(TAM_TimeDay.WorkDay) as C" & _
             "   FROM  TAM_TimeDay  " & _
             " WHERE TAM_TimeDay.Day_FoodOT > 0  and TAM_TimeDay.PersonID=" & TmpPersonID & _
              "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateStart) & "' AND '" & ConvertDate(DateEnd) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "Rank", False)
        _PeriodID.Leave(12) = ds_Table.Tables("Rank").Rows(0).Item("C") & ""
        Try
            ds_Table.Tables("Rank").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT   Count(TAM_TimeDay.WorkDay) as C" & _
             "   FROM  TAM_TimeDay  " & _
             " WHERE TAM_TimeDay.Day_Food_OverOT > 0  and TAM_TimeDay.PersonID=" & TmpPersonID & _
              "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(DateStart) & "' AND '" & ConvertDate(DateEnd) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "Rank", False)
        _PeriodID.Leave(13) = ds_Table.Tables("Rank").Rows(0).Item("C") & ""
    End Sub
    ''' <summary>
    ''' Upserts one PRT_Amount row keyed by period, month, year, IncomeAuto and PersonID. Period and
    ''' month are stored as two digits, so TSPeriod "1" becomes "01". No return value is assigned,
    ''' and callers use it as a statement.
    ''' </summary>
    Public Function saveIncom(ByVal IncomeAuto As String, ByVal PayAmount As Double)
        ' A fresh connExecute is created on every call, so each income gets its own transaction.
        cExecute = New connExecute("")
        Try
            ds_Table.Tables("ckPRT_Amount").Clear()
        Catch ex As Exception
        End Try
        ' Single quotes in the year and IncomeAuto are doubled so the literal stays intact.
        sqlStr = "select PersonID From PRT_Amount Where AmountPeriod = '" & Format(Val(_PeriodID.TSPeriod), "00") & _
                 "'  and AmountMonth='" & Format(Val(_PeriodID.TSMonth), "00") & _
                 "' and AmountYear='" & Replace(_PeriodID.TSYear, "'", "''") & _
                 "' and IncomeAuto='" & Replace(IncomeAuto, "'", "''") & _
                 "' and personID=" & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "ckPRT_Amount", False)
        ' When a row already exists, only Amountmoney is replaced; the amount is formatted with
        ' CkDigi.
        If ds_Table.Tables("ckPRT_Amount").Rows.Count > 0 Then
            cExecute.BeginTransaction()
            cmdsqlStr = " Update PRT_AMount set Amountmoney=" & Format(PayAmount, CkDigi) & _
                        "   Where AmountPeriod = '" & Format(Val(_PeriodID.TSPeriod), "00") & _
                        "' and   AmountMonth='" & Format(Val(_PeriodID.TSMonth), "00") & _
                        "' and AmountYear='" & Replace(_PeriodID.TSYear, "'", "''") & _
                        "' and IncomeAuto='" & Replace(IncomeAuto, "'", "''") & _
                        "'  and personID=" & TmpPersonID
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
        Else
            cExecute.BeginTransaction()
            ' The six parameter calls below follow the column order of this list, so they must be
            ' reordered together with it.
            cmdsqlStr = " INSERT INTO PRT_AMount(PersonID,AmountPeriod,Amountmonth,AmountYear,IncomeAuto,AmountMoney)  VALUES(?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
            cExecute.sqlParameter_Value("@p2", "NV", Format(Val(_PeriodID.TSPeriod), "00"))
            cExecute.sqlParameter_Value("@p3", "NV", Format(Val(_PeriodID.TSMonth), "00"))
            cExecute.sqlParameter_Value("@p4", "NV", _PeriodID.TSYear)
            cExecute.sqlParameter_Value("@p5", "NV", IncomeAuto)
            cExecute.sqlParameter_Value("@p6", "DO", Format(PayAmount, CkDigi))
            cExecute.Transaction()
        End If
        ' Both branches end in this shared execute and commit. Each branch must therefore run
        ' BeginTransaction, set sqlStr, call cmdConnection, add any parameters, and call
        ' Transaction before reaching it.
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
    End Function
    ''' <summary>
    ''' Applies only to non-monthly employees whose HourMProcess value is 1. An empty value gives
    ''' Val 0, so that employee is skipped.
    ''' </summary>
    Public Sub Cal_Jeffer()
        If drEmp.Item("TypeProcessSalary") = "M" Then
            Exit Sub
        ElseIf Val(drEmp.Item("HourMProcess") & "") <> 1 Then
            Exit Sub
        End If
        Dim DateStart, DateEnd As Date
        ' Only the DateD range is used, because monthly employees have already returned above.
        DateStart = DateD(1)
        DateEnd = DateD(2)

        ' ToCalz receives the person and the inclusive date range.
        ToCalz(TmpPersonID, DateStart, DateEnd)
    End Sub
End Class
