' Posts time-based income entries for the current person and pay period. Each routine first checks
' PRT_DataPay for a row flagged for the period, then picks a date range from DateM or DateD
' depending on the employee's salary type. It then sums TAM_TimeDay columns over that range and,
' for each positive sum, looks up an enabled fixed income code for the company and passes its
' IncomeAuto and the sum to saveIncom. Both routines rely on shared state already set: tmpPeriod,
' TmpPersonID, drEmp, DateM, DateD, ds_Table and da_Table.
Option Compare Text
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Partial Public Class C_Process_Month

    ''' <summary>
    ''' Sums tmp_1 over the range given by the first two dates and posts the total under income code
    ''' TIME7.
    ''' </summary>
    Public Sub InComGallero()
        Dim VarDateBegin As Date
        Dim VarDateEnd As Date
        Try
            ' The table may not exist in ds_Table on the first call, so any error from clearing it
            ' is ignored before reloading.
            ds_Table.Tables("PRT_DataPay").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT PersonID "
        ' The column name is built from the period number, so a tmpPeriod of "3" tests Period3 =
        ' 1; with no matching row the person gets nothing.
        sqlStr = sqlStr & " FROM  PRT_DataPay    WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay", False)
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub
        ' Option Compare Text makes this test case-insensitive, so "m" also selects the DateM
        ' range; any other value uses DateD.
        If drEmp("TypeProcessSalary") = "M" Then
            VarDateBegin = DateM(1)
            VarDateEnd = DateM(2)
        Else
            VarDateBegin = DateD(1)
            VarDateEnd = DateD(2)
        End If
        Try
            ds_Table.Tables("tmp7").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT   sum(TAM_TimeDay.tmp_1) as T1 " & _
                      " FROM  TAM_TimeDay " & _
                      "   WHERE  TAM_TimeDay.PersonID=" & TmpPersonID & _
                      "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(VarDateBegin) & "' AND '" & ConvertDate(VarDateEnd) & "' "

        da_Table.GetDataset(ds_Table, sqlStr, "tmp7", False)

        ' A SUM with no matching days still returns one row holding null; appending "" and
        ' applying Val turns that into 0, so nothing is posted.
        If Val(ds_Table.Tables("tmp7").Rows(0)("T1") & "") > 0 Then
            Try
                ds_Table.Tables("Incom").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   "
            sqlStr = sqlStr & " FROM    PR_ConfigIncome " & _
                         "   WHERE   PR_ConfigIncome.IncomeCode='TIME7' and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company

            ' If several configuration rows match, only the first row's IncomeAuto is used.
            da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
            If ds_Table.Tables("Incom").Rows.Count > 0 Then
                saveIncom(ds_Table.Tables("Incom").Rows(0)("IncomeAuto"), Val(ds_Table.Tables("tmp7").Rows(0)("T1") & ""))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Posts up to nine separate incomes, one per summed column, each under its own SP code.
    ''' </summary>
    Public Sub InComGaldenexUnyu()
        Dim VarDateBegin As Date
        Dim VarDateEnd As Date
        Dim I As Integer
        Try
            ds_Table.Tables("PRT_DataPay").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT PersonID "
        sqlStr = sqlStr & " FROM  PRT_DataPay    WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay", False)
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub
        If drEmp("TypeProcessSalary") = "M" Then
            ' This uses the third and fourth dates, not the range in InComGallero.
            VarDateBegin = DateM(3)
            VarDateEnd = DateM(4)
        Else
            VarDateBegin = DateD(3)
            VarDateEnd = DateD(4)
        End If
        Try
            ds_Table.Tables("GaldenexUnyu").Clear()
        Catch ex As Exception

        End Try

        ' T1 to T8 come from tmp_1 to tmp_8, but T9 comes from Special1.
        sqlStr = " SELECT   sum(TAM_TimeDay.tmp_1) as T1,sum(TAM_TimeDay.tmp_2) as T2,sum(TAM_TimeDay.tmp_3) as T3,sum(TAM_TimeDay.tmp_4) as T4,sum(TAM_TimeDay.tmp_5) as T5,sum(TAM_TimeDay.tmp_6) as T6,sum(TAM_TimeDay.tmp_7) as T7,sum(TAM_TimeDay.tmp_8) as T8 " & " ,sum(TAM_TimeDay.Special1) as T9 " & _
                                 " FROM  TAM_TimeDay " & _
                                 "   WHERE  TAM_TimeDay.PersonID=" & TmpPersonID & _
                                 "   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(VarDateBegin) & "' AND '" & ConvertDate(VarDateEnd) & "' "


        da_Table.GetDataset(ds_Table, sqlStr, "GaldenexUnyu", False)
        ' The loop index links a sum to a code: I = 3 reads T3 and looks up SP3, and I = 9 reads
        ' the Special1 total and looks up SP9; sums of zero or below are skipped.
        For I = 1 To 9
            If Val(ds_Table.Tables("GaldenexUnyu").Rows(0)("T" & I) & "") > 0 Then
                Try
                    ' Clearing on each pass keeps Rows(0) from holding the previous code's
                    ' configuration.
                    ds_Table.Tables("Incom").Clear()
                Catch ex As Exception

                End Try
                sqlStr = " SELECT   PR_ConfigIncome.IncomeCode, PR_ConfigIncome.IncomeAuto   "
                sqlStr = sqlStr & " FROM    PR_ConfigIncome " & _
                                 "   WHERE   PR_ConfigIncome.IncomeCode='SP" & I & "'  and (PR_ConfigIncome.IncomeShow = 1) AND (PR_ConfigIncome.IncomeCodeFix = '1') and Id_Company= " & LoginTime.ID_Company

                da_Table.GetDataset(ds_Table, sqlStr, "Incom", False)
                If ds_Table.Tables("Incom").Rows.Count > 0 Then
                    saveIncom(ds_Table.Tables("Incom").Rows(0)("IncomeAuto"), Val(ds_Table.Tables("GaldenexUnyu").Rows(0)("T" & I) & ""))
                End If
            End If

        Next
    End Sub

End Class
