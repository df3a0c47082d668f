' Computes per-person special amounts for one pay period and writes some of them back to the
' database. Every method shares class state: drEmp (the employee row), TmpPersonID, the
' DateM/DateD date arrays (chosen by TypeProcessSalary = "M"), the ds_Table dataset, the reused
' sqlStr, cExecute, and _PeriodID. Cal_Inout, Cal_Shift_Line and Cal_SP23_Briritro return nothing
' useful and instead leave their results in _PeriodID.Special1..3 and ShiftN. LoadTAM_PrinenoSP2
' must run before CalSP2_. Option Compare Text makes every string test below, such as = "M",
' case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class C_Process_Month
   
    ''' <summary>
    ''' Returns the total of Special4 for the person over DateM(1)..DateM(2) for monthly staff, or
    ''' DateD(1)..DateD(2) otherwise.
    ''' </summary>
    Public Function CalAChiSP4() As Double
        Dim SP4 As Double = 0


        If drEmp.Item("TypeProcessSalary") = "M" Then
            sqlStr = "" _
                & "  SELECT  sum(Special4) as s4 FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "" _
                & "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(DateM(1)) & "' AND '" & M_Num.ConvertDate(DateM(2)) & "' " _
                & " "
        Else
            sqlStr = "" _
                & "  SELECT  sum(Special4) as s4 FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "" _
                & "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(DateD(1)) & "' AND '" & M_Num.ConvertDate(DateD(2)) & "' " _
                & " "
        End If


        Try
            ' The table does not exist on the first call, so the lookup returns Nothing and the
            ' exception is swallowed; on later calls this removes the previous person's rows.
            ds_Table.Tables("Sp4").Clear()
        Catch ex As Exception

        End Try
        da_Table.GetDataset(ds_Table, sqlStr, "Sp4")


        ' A SUM with no GROUP BY still returns one row even when no days match, with a NULL value;
        ' appending "" turns NULL into "" and Val("") gives 0.
        If (ds_Table.Tables("Sp4").Rows.Count > 0) Then
            SP4 += Val(ds_Table.Tables("Sp4").Rows(0).Item("S4") & "")

        End If
        Return SP4
    End Function


    ''' <summary>
    ''' Counts the person's undeleted in/out records in the period whose status has CkService = 1,
    ''' and charges S_Money for each record beyond the first.
    ''' </summary>
    Public Sub Cal_Inout()

        ''''Tim va xoa dong de hien thi tra ra sql
        Try
            ds_Table.Tables("TAP_TimeInOut").Clear()
        Catch ex As Exception
        End Try

        sqlStr = ""

        If drEmp.Item("TypeProcessSalary") = "M" Then

            ' Only the WHERE tail is built here; the next assignment wraps it in the SELECT, so
            ' these two steps must stay in this order.
            sqlStr = "" _
             & "  and   TAP_TimeInOut.StatusDel=0 " _
             & "  and TAM_StatusInout.CkService=1 " _
             & "and (TAP_TimeInOut.DateI between '" & M_Num.ConvertDate(DateM(1)) _
             & "' and '" & M_Num.ConvertDate(DateM(2)) & "') " _
             & ""
        Else
            sqlStr = "" _
              & "  and   TAP_TimeInOut.StatusDel=0 " _
              & "  and TAM_StatusInout.CkService=1 " _
              & "and (TAP_TimeInOut.DateI between '" & M_Num.ConvertDate(DateD(1)) _
              & "' and '" & M_Num.ConvertDate(DateD(2)) & "') " _
              & ""
        End If

        sqlStr = " SELECT  TAM_StatusInout.CkService" _
               & " FROM   TAM_StatusInout INNER JOIN TAP_TimeInOut" _
               & " ON  TAM_StatusInout.ID_SInout =  TAP_TimeInOut.ID_SInOut  " _
               & " INNER JOIN   PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID  " _
               & " Where PNT_Person.Personid=" & TmpPersonID & "" & sqlStr & ""
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_TimeInOut")

        ' With 4 matching records and S_Money 50, Special1 becomes -50 * 3 = -150. With 0 or 1
        ' record, Special1 is left as it was.
        If ds_Table.Tables("TAP_TimeInOut").Rows.Count > 1 Then
            _PeriodID.Special1 = -Val(drEmp.Item("S_Money") & "") * (ds_Table.Tables("TAP_TimeInOut").Rows.Count - 1)

        End If

    End Sub


    ''' <summary>
    ''' Recomputes Special2 and ShiftN from daily rows over the DateM(3)/DateD(3) to (4) range, and
    ''' only when StatusType is "N"; otherwise both stay 0.
    ''' </summary>
    Public Function Cal_Shift_Line() As Double

        _PeriodID.Special2 = 0
        _PeriodID.ShiftN = 0

        If _PeriodID.StatusType <> "N" Then

        Else
            '''''''Tim va xoa dong de hien thi tra ra sql
            Try
                ds_Table.Tables("Data").Clear()
            Catch ex As Exception
            End Try

            If drEmp.Item("TypeProcessSalary") = "M" Then
                ' ORDER BY WorkDay matters, because the loop below decides by position which late
                ' days still count.
                sqlStr = "" _
                    & "  SELECT    Special2, Day_Wages, Late_TimeIn  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "" _
                    & "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(DateM(3)) & "' AND '" & M_Num.ConvertDate(DateM(4)) _
                    & "'  ORDER BY WorkDay asc " _
                    & ""
            Else
                sqlStr = "" _
                    & "  SELECT    Special2, Day_Wages, Late_TimeIn  FROM TAM_TimeDay Where TAM_TimeDay.PersonID=" & TmpPersonID & "" _
                    & "  and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(DateD(3)) & "' AND '" & M_Num.ConvertDate(DateD(4)) _
                    & "'  ORDER BY WorkDay asc " _
                    & ""
            End If
            da_Table.GetDataset(ds_Table, sqlStr, "Data")

            ' A value below 2 counts the short late days accepted so far; 3 is a blocking value
            ' set by a long late day.
            Dim ck22 As Integer = 0
            ' An on-time day always counts. A day late more than 5 never counts and stops all
            ' later late days from counting. Only the first two days late 1 to 5 count. For
            ' lateness 0,3,2,4,0, every day except the fourth counts. For 7,3, only... neither
            ' counts.
            For Each drDataDr As DataRow In ds_Table.Tables("Data").Rows
                If Val(drDataDr.Item("Late_TimeIn") & "") = 0 Then
                    _PeriodID.Special2 += Val(drDataDr.Item("Special2") & "")
                    _PeriodID.ShiftN += Val(drDataDr.Item("Day_Wages") & "")
                ElseIf Val(drDataDr.Item("Late_TimeIn") & "") > 5 Then
                    ck22 = 3
                Else

                    If ck22 < 2 Then
                        _PeriodID.Special2 += Val(drDataDr.Item("Special2") & "")
                        _PeriodID.ShiftN += Val(drDataDr.Item("Day_Wages") & "")
                        ck22 += 1
                    End If

                End If
            Next

        End If
    End Function

    ''' <summary>
    ''' Sets Special1..3 from the employee's S_Money, Special1 and Special2 fields, one position
    ''' shifted. It zeroes all three unless StatusType is "N" and Ck22Day reports at least 22 over
    ''' the DateM(3)/DateD(3) to (4) range.
    ''' </summary>
    Public Function Cal_SP23_Briritro() As Double
        _PeriodID.Special1 = 0
        _PeriodID.Special2 = 0
        _PeriodID.Special3 = 0

        Dim DayStart, DayEnd As Date
        If _PeriodID.StatusType <> "N" Then
            Exit Function
        End If
        '''''''Tim va xoa dong de hien thi tra ra sql
        _PeriodID.Special1 = Val(drEmp.Item("S_Money") & "")
        _PeriodID.Special2 = Val(drEmp.Item("Special1") & "")
        _PeriodID.Special3 = Val(drEmp.Item("Special2") & "")
        Try
            ds_Table.Tables("Data").Clear()
        Catch ex As Exception

        End Try

        If drEmp.Item("TypeProcessSalary") & "" = "M" Then
            DayStart = DateM(3)
            DayEnd = DateM(4)
        Else
            DayStart = DateD(3)
            DayEnd = DateD(4)
        End If


        ' 21 or fewer gives all zeros; 22 or more keeps the employee values.
        If M_ck22day.Ck22Day(TmpPersonID, DayStart, DayEnd) < 22 Then
            _PeriodID.Special1 = 0
            _PeriodID.Special2 = 0
            _PeriodID.Special3 = 0
        Else
        End If


    End Function
    ''' <summary>
    ''' Removes the person's TAP_TimeSheet rows for tmpYear/tmpMoth/tmpPeriod. For TypeProcess 45 or
    ''' 76 it also removes the TAP_TotalCost rows, each delete in its own transaction.
    ''' </summary>
    Public Sub DeleteData_inDataBase()
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' The ? markers are positional, so the three parameter calls below must stay in year,
        ' month, period order.
        cmdsqlStr = "Delete From TAP_TimeSheet Where TAP_TimeSheet.PersonID=" & TmpPersonID & " " _
               & " and TAP_TimeSheet.TSYear=? and TAP_TimeSheet.TSMonth=? and TAP_TimeSheet.TSPeriod=? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", tmpYear)
        cExecute.sqlParameter_Value("@p2", "NV", tmpMoth)
        cExecute.sqlParameter_Value("@p3", "NV", tmpPeriod)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        If LoginTime.TypeProcess = 45 Or LoginTime.TypeProcess = 76 Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' TAP_TotalCost uses Y_, M_ and P_ as its period keys, filled in the same order as
            ' above.
            cmdsqlStr = "Delete From TAP_TotalCost  Where TAP_TotalCost.PersonID=" & TmpPersonID & " " _
                   & " and TAP_TotalCost.Y_=? and  TAP_TotalCost.M_=? and TAP_TotalCost.P_=? "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", tmpYear)
            cExecute.sqlParameter_Value("@p2", "NV", tmpMoth)
            cExecute.sqlParameter_Value("@p3", "NV", tmpPeriod)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        End If
    End Sub


    ''' <summary>
    ''' Returns the amount for the person's completed years of service, taken from the first of the
    ''' 16 bands in the TAM_PrinenoSP2 row with A &lt;= years &lt; B.
    ''' </summary>
    Public Function CalSP2_() As Double
        Dim DayM(3) As Date
        Dim ncl As Integer = 0
        Dim drDay As DataRow
        ' This needs LoadTAM_PrinenoSP2 to have run and found at least one row for the company;
        ' with no row, Rows(0) throws.
        drDay = ds_Table.Tables("TAM_PrinenoSP2").Rows(0)
        ' Stays 0 when no band matches.
        CalSP2_ = 0
        If drEmp.Item("TypeProcessSalary") & "" = "M" Then
            DayM(1) = DateM(1)
        Else
            DayM(1) = DateD(1)
        End If
        DayM(0) = drEmp.Item("StartDate")


        ' DateDiff by year counts only calendar-year boundaries. Take a start in August and a
        ' period starting in March nine years later: this gives 9, the shifted anniversary falls
        ' in August after the period start, and the next test drops ncl to 8.
        ncl = DateDiff(DateInterval.Year, DayM(0), DayM(1).AddDays(-1))
        DayM(0) = DayM(0).AddYears(ncl)

        ' An anniversary on or before the period start counts as a completed year.
        If DayM(0) <= DayM(1) Then

        Else
            ncl -= 1
        End If


        ' The bands are half-open and tested in order, so with overlaps the lower-numbered band
        ' wins. An empty A/B pair reads as 0 to 0 and never matches.
        If ncl >= Val(drDay.Item("A1") & "") And ncl < Val(drDay.Item("B1") & "") Then
            CalSP2_ = Val(drDay.Item("C1") & "")
        ElseIf ncl >= Val(drDay.Item("A2") & "") And ncl < Val(drDay.Item("B2") & "") Then
            CalSP2_ = Val(drDay.Item("C2") & "")
        ElseIf ncl >= Val(drDay.Item("A3") & "") And ncl < Val(drDay.Item("B3") & "") Then
            CalSP2_ = Val(drDay.Item("C3") & "")
        ElseIf ncl >= Val(drDay.Item("A4") & "") And ncl < Val(drDay.Item("B4") & "") Then
            CalSP2_ = Val(drDay.Item("C4") & "")
        ElseIf ncl >= Val(drDay.Item("A5") & "") And ncl < Val(drDay.Item("B5") & "") Then
            CalSP2_ = Val(drDay.Item("C5") & "")
        ElseIf ncl >= Val(drDay.Item("A6") & "") And ncl < Val(drDay.Item("B6") & "") Then
            CalSP2_ = Val(drDay.Item("C6") & "")
        ElseIf ncl >= Val(drDay.Item("A7") & "") And ncl < Val(drDay.Item("B7") & "") Then
            CalSP2_ = Val(drDay.Item("C7") & "")
        ElseIf ncl >= Val(drDay.Item("A8") & "") And ncl < Val(drDay.Item("B8") & "") Then
            CalSP2_ = Val(drDay.Item("C8") & "")
        ElseIf ncl >= Val(drDay.Item("A9") & "") And ncl < Val(drDay.Item("B9") & "") Then
            CalSP2_ = Val(drDay.Item("C9") & "")
        ElseIf ncl >= Val(drDay.Item("A10") & "") And ncl < Val(drDay.Item("B10") & "") Then
            CalSP2_ = Val(drDay.Item("C10") & "")
        ElseIf ncl >= Val(drDay.Item("A11") & "") And ncl < Val(drDay.Item("B11") & "") Then
            CalSP2_ = Val(drDay.Item("C11") & "")
        ElseIf ncl >= Val(drDay.Item("A12") & "") And ncl < Val(drDay.Item("B12") & "") Then
            CalSP2_ = Val(drDay.Item("C12") & "")
        ElseIf ncl >= Val(drDay.Item("A13") & "") And ncl < Val(drDay.Item("B13") & "") Then
            CalSP2_ = Val(drDay.Item("C13") & "")
        ElseIf ncl >= Val(drDay.Item("A14") & "") And ncl < Val(drDay.Item("B14") & "") Then
            CalSP2_ = Val(drDay.Item("C14") & "")
        ElseIf ncl >= Val(drDay.Item("A15") & "") And ncl < Val(drDay.Item("B15") & "") Then
            CalSP2_ = Val(drDay.Item("C15") & "")
        ElseIf ncl >= Val(drDay.Item("A16") & "") And ncl < Val(drDay.Item("B16") & "") Then
            CalSP2_ = Val(drDay.Item("C16") & "")
        End If


    End Function
    ''' <summary>
    ''' Loads the company's seniority band row into ds_Table for CalSP2_, replacing any rows from an
    ''' earlier load.
    ''' </summary>
    Public Sub LoadTAM_PrinenoSP2()

        '''''''Tim va xoa dong de hien thi tra ra sql
        Try
            ds_Table.Tables("TAM_PrinenoSP2").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " Select  *  FROM  TAM_PrinenoSP2   Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_PrinenoSP2")
    End Sub

    ''' <summary>
    ''' For a person flagged for this period in PRT_DataPay, totals tmp_1 over the period. It stores
    ''' the total in TAP_TimeSheet.Tmp1, resets Tmp2..Tmp8 to 0, and posts the total to payroll
    ''' under the code "CPF".
    ''' </summary>
    Sub CalFoodTmp1_To_Payroll()
        Dim DayStart, DayEnd As Date
        Dim Amount(11) As Double
        '''''''Tim va xoa dong de hien thi tra ra sql
        Try
            ds_Table.Tables("PRT_DataPay").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT PersonID "
        ' The column name is built from the period number: tmpPeriod "2" gives Period2.
        sqlStr += " FROM  PRT_DataPay    WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID


        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay")

        ' No flagged row means nothing is written, so the timesheet Tmp fields keep whatever they
        ' held.
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub
        '''''''''
        If drEmp.Item("TypeProcessSalary") = "M" Then
            DayStart = DateM(1)
            DayEnd = DateM(2)
        Else
            DayStart = DateD(1)
            DayEnd = DateD(2)
        End If

        Amount(1) = 0
        '''''''Tim va xoa dong de hien thi tra ra sql
        Try
            ds_Table.Tables("SP4_10").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT   Sum(TAM_TimeDay.tmp_1)  as T1 " _
                  & "  FROM  TAM_TimeDay   WHERE   TAM_TimeDay.PersonID=" & TmpPersonID & "   and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(DayStart) _
                  & "' AND '" & M_Num.ConvertDate(DayEnd) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "SP4_10")

        ' SUM returns one row even with no days, and a NULL total becomes 0 through Val.
        If ds_Table.Tables("SP4_10").Rows.Count > 0 Then
            Amount(1) = Val(ds_Table.Tables("SP4_10").Rows(0).Item("T1") & "")
        End If
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' Thirteen positional markers: eight amounts, then the person and the four _PeriodID keys.
        ' The parameter calls must follow this order.
        cmdsqlStr = " Update TAP_TimeSheet   set Tmp1=?,Tmp2=?,Tmp3=? ,Tmp4=? ,Tmp5=? ,Tmp6=? ,Tmp7=? ,Tmp8=? " _
                  & " Where    PersonID =? and  TSYear=? and TSMonth=? and  TSPeriod=? and  StatusType =? "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "F", Amount(1))
        cExecute.sqlParameter_Value("@p2", "F", 0)
        cExecute.sqlParameter_Value("@p3", "F", 0)
        cExecute.sqlParameter_Value("@p4", "F", 0)
        cExecute.sqlParameter_Value("@p5", "F", 0)
        cExecute.sqlParameter_Value("@p6", "F", 0)
        cExecute.sqlParameter_Value("@p7", "F", 0)
        cExecute.sqlParameter_Value("@p8", "F", 0)

        cExecute.sqlParameter_Value("@p9", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@p10", "NV", _PeriodID.TSYear)
        cExecute.sqlParameter_Value("@p11", "NV", _PeriodID.TSMonth)
        cExecute.sqlParameter_Value("@p12", "NV", _PeriodID.TSPeriod)
        cExecute.sqlParameter_Value("@p13", "NV", _PeriodID.StatusType)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()


        ' Pads to two digits, so period "3" becomes "03"; the year is passed unpadded.
        Dim tPeriod As String = _PeriodID.TSPeriod.PadLeft(2, "0")
        Dim tMonth As String = _PeriodID.TSMonth.PadLeft(2, "0")
        Dim tYear As String = _PeriodID.TSYear
        insertPRT_AMount("CPF", Amount(1), TmpPersonID, tPeriod, tMonth, tYear)

    End Sub

End Class
