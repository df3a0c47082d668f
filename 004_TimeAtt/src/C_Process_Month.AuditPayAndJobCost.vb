' Writes one person's period figures for payroll. Three interchangeable routines copy five audit
' amounts from _PeriodID onto the person's TAP_TimeSheet row and post them through
' insertPRT_AMount, one routine stores a count in Tmp1, and Cal_JobCost splits work and overtime
' hours into shares per product group. All of them read shared class state (TmpPersonID,
' tmpPeriod, _PeriodID, drEmp and the ds_Table/da_Table pair), so the caller must set these for
' the current person and period first. Every routine except the Tmp1 writer reads PRT_DataPay
' first and does nothing unless the person is flagged for the current period. Each update or
' delete here uses a fresh connExecute in the shared cExecute field with positional ?
' placeholders, so parameters must be added in placeholder order.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Partial Public Class C_Process_Month

    Public Sub Cal_paySPบริษัท_wellania_จำกัด()
        ' Clearing the cached table drops the previous person's result. The empty Catch covers the
        ' first call, when ds_Table has no PRT_DataPay table yet and the lookup returns Nothing.
        Try
            ds_Table.Tables("PRT_DataPay").Clear()
        Catch ex As Exception
        End Try

        ' Val(tmpPeriod) picks the flag column, so tmpPeriod "02" reads column Period2, and the
        ' person is processed only when that column is 1. TmpPersonID is concatenated unquoted, so
        ' it must be numeric text.
        sqlStr = " SELECT PersonID "
        sqlStr &= " FROM  PRT_DataPay " & _
                  "   WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID

        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay")
        ' With no flagged row, nothing is written: neither the TAP_TimeSheet audit columns nor the
        ' PRT amounts.
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub

            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The five Tmp_Audit values go onto the time-sheet row that matches person, year,
            ' month, period and StatusType. With ? placeholders, parameters bind by position, so
            ' the p1 to p10 calls below must keep this order.
            cmdsqlStr = " Update TAP_TimeSheet  " & _
                " set Tmp_Audit1=?,Tmp_Audit2=?,Tmp_Audit3=? ,Tmp_Audit4=?,Tmp_Audit5=? " & _
                "  Where    PersonID =? and  TSYear=? and TSMonth=? and  TSPeriod=? and  StatusType =? "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.sqlParameter_Value("@p1", "F", _PeriodID.Tmp_Audit1)
            cExecute.sqlParameter_Value("@p2", "F", _PeriodID.Tmp_Audit2)
            cExecute.sqlParameter_Value("@p3", "F", _PeriodID.Tmp_Audit3)
            cExecute.sqlParameter_Value("@p4", "F", _PeriodID.Tmp_Audit4)
            cExecute.sqlParameter_Value("@p5", "F", _PeriodID.Tmp_Audit5)

            cExecute.sqlParameter_Value("@p6", "NM", TmpPersonID)
            cExecute.sqlParameter_Value("@p7", "NV", _PeriodID.TSYear)
            cExecute.sqlParameter_Value("@p8", "NV", _PeriodID.TSMonth)
            cExecute.sqlParameter_Value("@p9", "NV", _PeriodID.TSPeriod)
            cExecute.sqlParameter_Value("@p10", "NV", _PeriodID.StatusType)

            ' Every write in this file uses the same sequence of Transaction, then
            ' ExecuteNonQuery, then Commit.
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Dim tmpPERIOD1, tmpMONTH1, tmpYear1 As String

        ' PadLeft turns period "3" into "03" and month "7" into "07" before they reach
        ' insertPRT_AMount. Values that already have two or more characters stay unchanged.
        tmpPERIOD1 = _PeriodID.TSPeriod.PadLeft(2, "0")
        tmpMONTH1 = _PeriodID.TSMonth.PadLeft(2, "0")
        tmpYear1 = _PeriodID.TSYear
            ' The codes are offset from the field numbers: Tmp_Audit1 posts as SP-AUDIT2,
            ' Tmp_Audit2 as SP-AUDIT3 and Tmp_Audit3 as SP-AUDIT4, then Tmp_Audit4 as SF-AUDIT and
            ' Tmp_Audit5 as SW-AUDIT.
            insertPRT_AMount("SP-AUDIT2", _PeriodID.Tmp_Audit1, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SP-AUDIT3", _PeriodID.Tmp_Audit2, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SP-AUDIT4", _PeriodID.Tmp_Audit3, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SF-AUDIT", _PeriodID.Tmp_Audit4, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SW-AUDIT", _PeriodID.Tmp_Audit5, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)


    End Sub
    ''' <summary>
    ''' This routine repeats the routine above statement for statement: same eligibility check, same
    ''' time-sheet update and same five postings. Keep the three copies in step when the audit
    ''' mapping changes.
    ''' </summary>
    Public Sub Cal_paySPบริษัท_valvizo_จำกัด()
        Try
            ds_Table.Tables("PRT_DataPay").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT PersonID "
        sqlStr &= " FROM  PRT_DataPay " & _
                  "   WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID

        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay")
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Update TAP_TimeSheet  " & _
                    " set Tmp_Audit1=?,Tmp_Audit2=?,Tmp_Audit3=? ,Tmp_Audit4=?,Tmp_Audit5=? " & _
                    "  Where    PersonID =? and  TSYear=? and TSMonth=? and  TSPeriod=? and  StatusType =? "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

            cExecute.sqlParameter_Value("@p1", "F", _PeriodID.Tmp_Audit1)
            cExecute.sqlParameter_Value("@p2", "F", _PeriodID.Tmp_Audit2)
            cExecute.sqlParameter_Value("@p3", "F", _PeriodID.Tmp_Audit3)
            cExecute.sqlParameter_Value("@p4", "F", _PeriodID.Tmp_Audit4)
            cExecute.sqlParameter_Value("@p5", "F", _PeriodID.Tmp_Audit5)

                cExecute.sqlParameter_Value("@p6", "NM", TmpPersonID)
                cExecute.sqlParameter_Value("@p7", "NV", _PeriodID.TSYear)
                cExecute.sqlParameter_Value("@p8", "NV", _PeriodID.TSMonth)
                cExecute.sqlParameter_Value("@p9", "NV", _PeriodID.TSPeriod)
                cExecute.sqlParameter_Value("@p10", "NV", _PeriodID.StatusType)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

        Dim tmpPERIOD1, tmpMONTH1, tmpYear1 As String

        tmpPERIOD1 = _PeriodID.TSPeriod.PadLeft(2, "0")
        tmpMONTH1 = _PeriodID.TSMonth.PadLeft(2, "0")
        tmpYear1 = _PeriodID.TSYear
            insertPRT_AMount("SP-AUDIT2", _PeriodID.Tmp_Audit1, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SP-AUDIT3", _PeriodID.Tmp_Audit2, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SP-AUDIT4", _PeriodID.Tmp_Audit3, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SF-AUDIT", _PeriodID.Tmp_Audit4, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SW-AUDIT", _PeriodID.Tmp_Audit5, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)

    End Sub
    ''' <summary>
    ''' This is a third identical copy of the audit routine: it checks the PRT_DataPay flag, updates
    ''' Tmp_Audit1 to Tmp_Audit5 and posts the same five codes.
    ''' </summary>
    Public Sub Cal_paySPdalvitro()

        Try
            ds_Table.Tables("PRT_DataPay").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT PersonID "
        sqlStr &= " FROM  PRT_DataPay " & _
                  "   WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID

        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay")
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Update TAP_TimeSheet  " & _
                    " set Tmp_Audit1=?,Tmp_Audit2=?,Tmp_Audit3=? ,Tmp_Audit4=?,Tmp_Audit5=? " & _
                    "  Where    PersonID =? and  TSYear=? and TSMonth=? and  TSPeriod=? and  StatusType =? "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

            cExecute.sqlParameter_Value("@p1", "F", _PeriodID.Tmp_Audit1)
            cExecute.sqlParameter_Value("@p2", "F", _PeriodID.Tmp_Audit2)
            cExecute.sqlParameter_Value("@p3", "F", _PeriodID.Tmp_Audit3)
            cExecute.sqlParameter_Value("@p4", "F", _PeriodID.Tmp_Audit4)
            cExecute.sqlParameter_Value("@p5", "F", _PeriodID.Tmp_Audit5)

                cExecute.sqlParameter_Value("@p6", "NM", TmpPersonID)
                cExecute.sqlParameter_Value("@p7", "NV", _PeriodID.TSYear)
                cExecute.sqlParameter_Value("@p8", "NV", _PeriodID.TSMonth)
                cExecute.sqlParameter_Value("@p9", "NV", _PeriodID.TSPeriod)
                cExecute.sqlParameter_Value("@p10", "NV", _PeriodID.StatusType)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

        Dim tmpPERIOD1, tmpMONTH1, tmpYear1 As String

        tmpPERIOD1 = _PeriodID.TSPeriod.PadLeft(2, "0")
        tmpMONTH1 = _PeriodID.TSMonth.PadLeft(2, "0")
        tmpYear1 = _PeriodID.TSYear
            insertPRT_AMount("SP-AUDIT2", _PeriodID.Tmp_Audit1, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SP-AUDIT3", _PeriodID.Tmp_Audit2, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SP-AUDIT4", _PeriodID.Tmp_Audit3, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SF-AUDIT", _PeriodID.Tmp_Audit4, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)
            insertPRT_AMount("SW-AUDIT", _PeriodID.Tmp_Audit5, TmpPersonID, tmpPERIOD1, tmpMONTH1, tmpYear1)

    End Sub
    ''' <summary>
    ''' Stores tmpCount in Tmp1 of the person's time-sheet row for the current _PeriodID. Unlike the
    ''' other routines, it does no PRT_DataPay check, so it writes whenever it is called. p1 binds
    ''' to Tmp1, and the five key parameters follow in WHERE order.
    ''' </summary>
    Public Sub ck_TAP_TimSheet_LogWorkOT(ByVal tmpCount As Integer)
        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        cmdsqlStr = " Update TAP_TimeSheet  " & _
            " set Tmp1=?" & _
            "  Where    PersonID =? and  TSYear=? and TSMonth=? and  TSPeriod=? and  StatusType =? "

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "F", tmpCount)
        cExecute.sqlParameter_Value("@p2", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@p3", "NV", _PeriodID.TSYear)
        cExecute.sqlParameter_Value("@p4", "NV", _PeriodID.TSMonth)
        cExecute.sqlParameter_Value("@p5", "NV", _PeriodID.TSPeriod)
        cExecute.sqlParameter_Value("@p6", "NV", _PeriodID.StatusType)

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
    End Sub

    ''' <summary>
    ''' Computes, for each product group, the person's hours and the share of the period's total for
    ''' work time and five overtime kinds. It writes one row per group through InsertJOB, or a
    ''' single full-share row when there are no hours to split.
    ''' </summary>
    Public Sub Cal_JobCost()
        Try
            ds_Table.Tables("PRT_DataPay").Clear()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT PersonID "
        sqlStr &= " FROM  PRT_DataPay " & _
                  "   WHERE   Period" & Val(tmpPeriod) & " = 1 and  PersonID=" & TmpPersonID

        da_Table.GetDataset(ds_Table, sqlStr, "PRT_DataPay")
        If ds_Table.Tables("PRT_DataPay").Rows.Count <= 0 Then Exit Sub

        ' A TypeProcessSalary of "M" takes the range from DateM, and anything else uses DateD.
        ' Under Option Compare Text, "m" also matches.
        Dim StartDate, EndDate As Date

        If drEmp.Item("TypeProcessSalary") = "M" Then
            StartDate = DateM(1)
            EndDate = DateM(2)
        Else
            StartDate = DateD(1)
            EndDate = DateD(2)
        End If

        ' Removes this person's GRP_JobWork rows for the period before the new figures are written
        ' below. The delete is keyed on tmpYear, tmpMoth and tmpPeriod, while InsertJOB receives
        ' the _PeriodID fields.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        cmdsqlStr = " Delete From  GRP_JobWork Where PersonID=? and  Year=? and  Month=? and  Period=? "

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@p2", "NV", tmpYear)
        cExecute.sqlParameter_Value("@p3", "NV", tmpMoth)
        cExecute.sqlParameter_Value("@p4", "NV", tmpPeriod)

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

        ' sum(1) to sum(5) collect the OT1 to OT5 totals and WH collects total work hours; index 0
        ' is unused. spc and WH1 are set only in the DefaultJob branch.
        Dim sum(5), spc(5), WH, WH1 As Double
        WH = 0
        sum(1) = 0
        sum(2) = 0
        sum(3) = 0
        sum(4) = 0
        sum(5) = 0
        Try
            ds_Table.Tables("Sum").Clear()
        Catch ex As Exception
        End Try
        ' Returns one row per TAM_GroupProduct1ID with work and overtime hours summed over the
        ' range. Between includes both end dates.
        sqlStr = "  SELECT  TAM_GroupProduct1ID,SUM(WorkH) AS WH, SUM(OT1H) AS O1, SUM(OT2H) AS O2, SUM(OT3H) AS O3, SUM(OT4H) AS O4, SUM(OT5H) AS O5 " & _
                " FROM   TAP_WorkPigeon " & _
                "    WHERE    PersonID=" & TmpPersonID & _
                "   and  work_Date Between '" & ConvertDate(StartDate) & "' AND '" & ConvertDate(EndDate) & "' " & _
                "  GROUP BY TAM_GroupProduct1ID "
        da_Table.GetDataset(ds_Table, sqlStr, "Sum")

        If ds_Table.Tables("Sum").Rows.Count > 0 Then
            Dim tmpPayroll As New DataTable
            Dim TmpRowPayroll, dr_totalJob As DataRow
            tmpPayroll.TableName = "tmpPayroll"
            tmpPayroll.Columns.Add(New DataColumn("JobID", GetType(Double)))

            tmpPayroll.Columns.Add(New DataColumn("WH", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("WHP", GetType(Double)))

            tmpPayroll.Columns.Add(New DataColumn("O1", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("O1P", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("O2", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("O2P", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("O3", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("O3P", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("O4", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("O4P", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("O5", GetType(Double)))
            tmpPayroll.Columns.Add(New DataColumn("O5P", GetType(Double)))

            ' Val(x & "") turns a DBNull sum into 0. Each group is added to the running totals and
            ' copied into tmpPayroll, where the share columns are filled in later.
            For Each dr_totalJob In ds_Table.Tables("Sum").Rows
                WH = WH + Val(dr_totalJob("WH") & "")
                sum(1) = sum(1) + Val(dr_totalJob("O1") & "")
                sum(2) = sum(2) + Val(dr_totalJob("O2") & "")
                sum(3) = sum(3) + Val(dr_totalJob("O3") & "")
                sum(4) = sum(4) + Val(dr_totalJob("O4") & "")
                sum(5) = sum(5) + Val(dr_totalJob("O5") & "")

                TmpRowPayroll = tmpPayroll.NewRow
                TmpRowPayroll("JobID") = Val(dr_totalJob("TAM_GroupProduct1ID") & "")
                TmpRowPayroll("WH") = Val(dr_totalJob("WH") & "")
                TmpRowPayroll("O1") = Val(dr_totalJob("O1") & "")
                TmpRowPayroll("O2") = Val(dr_totalJob("O2") & "")
                TmpRowPayroll("O3") = Val(dr_totalJob("O3") & "")
                TmpRowPayroll("O4") = Val(dr_totalJob("O4") & "")
                TmpRowPayroll("O5") = Val(dr_totalJob("O5") & "")
                tmpPayroll.Rows.Add(TmpRowPayroll)
            Next

            ' When every total is zero, no share can be computed. The code then jumps to
            ' DefaultJob and writes a single full-share row, just as it does when there are no
            ' work records.
            If WH = 0 And sum(1) = 0 And sum(2) = 0 And sum(3) = 0 And sum(4) = 0 And sum(5) = 0 Then
                GoTo DefaultJob
            End If

            Dim SumPWH, SumPO1, SumPO2, SumPO3, SumPO4, SumPO5 As Double
            SumPWH = 0 : SumPO1 = 0 : SumPO2 = 0 : SumPO3 = 0 : SumPO4 = 0 : SumPO5 = 0

            ' Each share is the group's hours divided by the category total, rounded to two
            ' decimals through Format "#.00". For example, work hours of 3, 3 and 3 out of 9 give
            ' 0.33 each. A category whose total is zero gets share 0 in every row.
            For Each dr_totalJob In tmpPayroll.Rows
                If WH > 0 Then
                    dr_totalJob("WHP") = Format(Val(dr_totalJob("WH") & "") / WH, "#.00")
                Else
                    dr_totalJob("WHP") = 0
                End If


                If sum(1) > 0 Then
                    dr_totalJob("O1P") = Format(Val(dr_totalJob("O1") & "") / sum(1), "#.00")
                Else
                    dr_totalJob("O1P") = 0
                End If

                If sum(2) > 0 Then
                    dr_totalJob("O2P") = Format(Val(dr_totalJob("O2") & "") / sum(2), "#.00")
                Else
                    dr_totalJob("O2P") = 0
                End If

                If sum(3) > 0 Then
                    dr_totalJob("O3P") = Format(Val(dr_totalJob("O3") & "") / sum(3), "#.00")
                Else
                    dr_totalJob("O3P") = 0
                End If

                If sum(4) > 0 Then
                    dr_totalJob("O4P") = Format(Val(dr_totalJob("O4") & "") / sum(4), "#.00")
                Else
                    dr_totalJob("O4P") = 0
                End If

                If sum(5) > 0 Then
                    dr_totalJob("O5P") = Format(Val(dr_totalJob("O5") & "") / sum(5), "#.00")
                Else
                    dr_totalJob("O5P") = 0
                End If


                ' The rounded shares are totalled per category so the rounding gap from 1 can be
                ' found in the next step.
                SumPWH = SumPWH + dr_totalJob("WHP")
                SumPO1 = SumPO1 + dr_totalJob("O1P")
                SumPO2 = SumPO2 + dr_totalJob("O2P")
                SumPO3 = SumPO3 + dr_totalJob("O3P")
                SumPO4 = SumPO4 + dr_totalJob("O4P")
                SumPO5 = SumPO5 + dr_totalJob("O5P")


            Next

            'ปัดค่าที่น้อยที่สุดของค่าที่เป็นจุดทศนิยมเข้ากับค่าที่น้อยที่สุดๆๆๆๆๆๆๆๆๆๆ
            SumPWH = 1 - SumPWH
            SumPO1 = 1 - SumPO1
            SumPO2 = 1 - SumPO2
            SumPO3 = 1 - SumPO3
            SumPO4 = 1 - SumPO4
            SumPO5 = 1 - SumPO5
            ' Each SumP now holds 1 minus the rounded total. In the example, 0.33 × 3 = 0.99
            ' leaves 0.01, which is added to the first row with a positive share, making it 0.34
            ' so the shares total 1.00. A negative gap is cleared at that first positive row
            ' without changing it. A category with a zero total keeps a gap of 1 that no row can
            ' take, so the loop then runs over all rows.
            For Each dr_totalJob In tmpPayroll.Rows
                If SumPWH <> 0 Then
                    If dr_totalJob("WHP") > 0 Then
                        If SumPWH > 0 Then
                            dr_totalJob("WHP") += SumPWH
                        End If
                        SumPWH = 0
                    End If
                End If

                If SumPO1 <> 0 Then
                    If dr_totalJob("O1P") > 0 Then
                        If SumPO1 > 0 Then
                            dr_totalJob("O1P") += SumPO1
                        End If
                        SumPO1 = 0
                    End If
                End If

                If SumPO2 <> 0 Then
                    If dr_totalJob("O2P") > 0 Then
                        If SumPO2 > 0 Then
                            dr_totalJob("O2P") += SumPO2
                        End If
                        SumPO2 = 0
                    End If
                End If

                If SumPO3 <> 0 Then
                    If dr_totalJob("O3P") > 0 Then
                        If SumPO3 > 0 Then
                            dr_totalJob("O3P") += SumPO3
                        End If
                        SumPO3 = 0
                    End If
                End If

                If SumPO4 <> 0 Then
                    If dr_totalJob("O4P") > 0 Then
                        If SumPO4 > 0 Then
                            dr_totalJob("O4P") += SumPO4
                        End If
                        SumPO4 = 0
                    End If
                End If

                If SumPO5 <> 0 Then
                    If dr_totalJob("O5P") > 0 Then
                        If SumPO5 > 0 Then
                            dr_totalJob("O5P") += SumPO5
                        End If
                        SumPO5 = 0
                    End If
                End If

                ' The loop stops early once all six gaps have been placed or cleared.
                If SumPWH = 0 And SumPO1 = 0 And SumPO2 = 0 And SumPO3 = 0 And SumPO4 = 0 And SumPO5 = 0 Then Exit For
            Next


            ' Each group row becomes one InsertJOB call carrying the hours and shares for all six
            ' categories, with year, month and period taken from _PeriodID.
            For Each dr_totalJob In tmpPayroll.Rows

                InsertJOB(TmpPersonID, dr_totalJob("JobID"), _PeriodID.TSYear, _PeriodID.TSMonth, _PeriodID.TSPeriod, dr_totalJob("WH"), dr_totalJob("WHP"), dr_totalJob("O1"), dr_totalJob("O1P"), dr_totalJob("O2"), dr_totalJob("O2P"), dr_totalJob("O3"), dr_totalJob("O3P"), dr_totalJob("O4"), dr_totalJob("O4P"), dr_totalJob("O5"), dr_totalJob("O5P"))

            Next
        Else
' This branch is reached when there are no work records, or through GoTo when all totals are zero.
' It writes one row against the employee's Cmb3ID with share 1 in every category. The hour values
' passed are WH and sum(), which are all zero on both paths.
DefaultJob:
            WH1 = 1
            spc(1) = 1
            spc(2) = 1
            spc(3) = 1
            spc(4) = 1
            spc(5) = 1


            InsertJOB(TmpPersonID, drEmp.Item("Cmb3ID"), _PeriodID.TSYear, _PeriodID.TSMonth, _PeriodID.TSPeriod, WH, WH1, sum(1), spc(1), sum(2), spc(2), sum(3), spc(3), sum(4), spc(4), sum(5), spc(5))
        End If
    End Sub
End Class
