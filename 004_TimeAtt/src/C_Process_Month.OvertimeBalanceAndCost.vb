' Keeps a rolling overtime balance per person from month to month, and splits a period's working
' time and overtime across cost centers. pelvitiaten reads last month's twelve bucket string and
' total, rounds the current _OTHistory, takes this month's leave out of the oldest buckets first,
' and writes the result to the current period's TAP_TimeSheet row. Save_cost adds one
' TAP_TotalCost row for each cost center other than the person's own, then a row for the person's
' own center with whatever share is left. Both depend on TmpPersonID, _PeriodID, ds_Table,
' da_Table and drEmp being set before the call. Option Compare Text makes string comparisons such
' as TypeProcessSalary = "M" ignore case.
Option Compare Text
Imports FileHelpers
Imports TimeAtt.FormatNumber
Imports TimeAtt.clsExcel
Imports System.Runtime.InteropServices
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.ReportSource.ReportDocument
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class C_Process_Month
    ''' <summary>
    ''' Tdate1 and Tdate2 limit only the leave query. The previous-month lookup and the update are
    ''' keyed by _PeriodID. When leave is found, the method overwrites the _OTHistory field with
    ''' whatever leave is left over, so read _OTHistory before calling it.
    ''' </summary>
    Public Sub pelvitiaten(ByVal Tdate1 As Date, ByVal Tdate2 As Date)
        Dim dataArray() As String
        Dim dataAdd As String
        Dim T As Integer
        Dim SumNew As String
        Dim Tsumpelvitia As Integer
        Dim LL, RuselOT, TotalOT, RusuelOTOLD As Integer
        Dim X0, X1, X2, X3, X4, X5, X6, X7, X8, X9, X10, X11 As Integer
        Dim Xpelvitia, Xuest As Double

        X0 = 0
        X1 = 0
        X2 = 0
        X3 = 0
        X4 = 0
        X5 = 0
        X6 = 0
        X7 = 0
        X8 = 0
        X9 = 0
        X10 = 0
        X11 = 0
        dataAdd = ""
        SumNew = 0
        Tsumpelvitia = 0
        RuselOT = 0
        RusuelOTOLD = 0

        ' The DataTableCollection indexer returns Nothing for a table that has not been loaded
        ' yet. The empty Catch absorbs that case. Clearing first keeps Rows(0) on this query's
        ' result and not on leftover rows.
        Try
            ds_Table.Tables("L").Clear()
        Catch ex As Exception

        End Try
        ' This builds the filter for the previous month. January wraps to month 12 of the year
        ' before, so TSMonth 1 of a given year reads TSMonth 12 of the prior year.
        If Val(_PeriodID.TSMonth) = 1 Then
            sqlStr = "  and  TSYear = " & Val(_PeriodID.TSYear) - 1 & " and  TSMonth =12 "
        Else
            sqlStr = "  and  TSYear = " & Val(_PeriodID.TSYear) & " and  TSMonth =  " & Val(_PeriodID.TSMonth) - 1
        End If

        ' Only a StatusType 'N' row with the same TSPeriod counts as last month's row. With no
        ' such row, every bucket and the old total start at zero.
        sqlStr = " select pelvitia_OT ,pelvitia_Total FROM TAP_TimeSheet " & _
                 " Where  StatusType='N' and  PersonID=" & TmpPersonID & " and TSPeriod= " & _PeriodID.TSPeriod & sqlStr
        da_Table.GetDataset(ds_Table, sqlStr, "L", False)
        If ds_Table.Tables("L").Rows.Count > 0 Then
            ' The twelve appended commas guarantee at least 13 elements, so indexes 0 to 11 exist
            ' even when the stored string is short or empty. An empty value gives 13 empty
            ' strings, and Val turns each into 0.
            dataArray = Split(ds_Table.Tables("L").Rows(0)("pelvitia_OT") & ",,,,,,,,,,,,", ",", , CompareMethod.Text)
            ' Appending "" turns a DBNull total into an empty string, which Val reads as 0.
            RusuelOTOLD = Val((ds_Table.Tables("L").Rows(0)("pelvitia_Total") & ""))
        Else
            dataArray = Split(",,,,,,,,,,,,", ",", , CompareMethod.Text)
            RusuelOTOLD = 0
        End If

        Try
            ds_Table.Tables("L").Clear()
        Catch ex As Exception

        End Try

        ' This adds up the two leave columns over the date range, using only days with TypeOT 'N'.
        sqlStr = " SUM(LeaveI21 + LeaveD21) AS L    "
        sqlStr = "  SELECT   " & sqlStr & _
                 "  FROM TAM_TimeDay" & _
                 " Where TAM_TimeDay.PersonID=" & TmpPersonID & " and TAM_TimeDay.TypeOT='N' " & _
                 " and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Tdate1) & "' AND '" & ConvertDate(Tdate2) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "L", False)
        ' An aggregate SUM with no matching days still returns one row, holding NULL. The & "" and
        ' Val then turn that into LL = 0, so the leave-deduction loop is skipped.
        If ds_Table.Tables("L").Rows.Count > 0 Then
            LL = Val(ds_Table.Tables("L").Rows(0)("L") & "")
        Else
            LL = 0
        End If


        ' This rounds _OTHistory down to a whole multiple of H_PD, then adds half of H_PD when the
        ' remainder is at least half. Example with H_PD = 480: 1000 leaves remainder 40 and
        ' becomes 960, while 1250 leaves remainder 290 and becomes 960 + 240 = 1200.
        T = Me._OTHistory
        Xpelvitia = T Mod _PeriodID.H_PD
        T = T - (T Mod _PeriodID.H_PD)

        If Xpelvitia >= _PeriodID.H_PD / 2 Then
            T = T + (_PeriodID.H_PD / 2)
        End If


        ' LL is taken out of the buckets starting at index 11. Because the newest amount sits at
        ' index 0, this consumes the oldest balance first. Buckets that are already zero are
        ' skipped.
        If LL > 0 Then
            _OTHistory = LL
            For i As Integer = 11 To 0 Step -1
                If Val(dataArray(i) & "") > 0 Then
                    ' Example: index 11 holds 30, index 10 holds 60, and LL is 50. Index 11 drops
                    ' to 0, leaving 20. Index 10 becomes 40 and the loop exits. If LL is larger
                    ' than all buckets together, every bucket ends at 0 and the excess stays in
                    ' _OTHistory.
                    If _OTHistory <= Val(dataArray(i) & "") Then
                        dataArray(i) = Val(dataArray(i) & "") - _OTHistory
                        Exit For
                    Else
                        _OTHistory = _OTHistory - Val(dataArray(i) & "")
                        dataArray(i) = 0
                    End If
                End If
            Next

        End If
        ' pelvitia_TotalOldMonth keeps last month's total, and pelvitia_TotalperMonth gets that
        ' total less this month's leave. The latter can go negative.
        RuselOT = RusuelOTOLD
        RusuelOTOLD = RusuelOTOLD - LL

        ' Builds the new pelvitia_OT as T followed by the old buckets 0 to 11, making 13 values.
        ' The next month reads only indexes 0 to 11, so the bucket that was at index 11 drops off.
        ' The newest amount therefore always sits at index 0.
        dataAdd = T & "," & dataArray(0) & "," & dataArray(1) & "," & dataArray(2) & "," & dataArray(3) & "," & dataArray(4) & "," & dataArray(5) & "," & dataArray(6) & "," & dataArray(7) & "," & dataArray(8) & "," & dataArray(9) & "," & dataArray(10) & "," & dataArray(11)

        ' Sum of all 13 values written to pelvitia_OT, including the bucket that drops off next
        ' month.
        SumNew = Val(T & "") + Val(dataArray(0) & "") + Val(dataArray(1) & "") + Val(dataArray(2) & "") + Val(dataArray(3) & "") + Val(dataArray(4) & "") + Val(dataArray(5) & "") + Val(dataArray(6) & "") + Val(dataArray(7) & "") + Val(dataArray(8) & "") + Val(dataArray(9) & "") + Val(dataArray(10) & "") + Val(dataArray(11) & "")

        ' The new connExecute follows the same call order as the inserts in Save_cost: begin, set
        ' sqlStr, connect, add parameters, then Transaction, ExecuteNonQuery and Commit. The
        ' parameters must be added after cmdConnection and before execution.
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        ' The placeholders are '?', so values bind in the order they are added, not by the @p
        ' names. T goes to pelvitia_SumNew, LL to pelvitia_Ues and SumNew to pelvitia_Total.
        cmdsqlStr = " Update TAP_TimeSheet set pelvitia_SumNew=? ,pelvitia_Ues =? , pelvitia_OT=? ,pelvitia_Total=?,pelvitia_TotalperMonth =?,pelvitia_SDate=? ,pelvitia_TotalOldMonth =? " & _
                    " Where  PersonID =" & TmpPersonID & " and  TSYear ='" & _PeriodID.TSYear & "' and TSMonth ='" & _PeriodID.TSMonth & "' and  TSPeriod ='" & _PeriodID.TSPeriod & "' and StatusType='N' "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "I", T)
        cExecute.sqlParameter_Value("@p2", "I", LL)
        cExecute.sqlParameter_Value("@p3", "NV", dataAdd)
        cExecute.sqlParameter_Value("@p4", "I", SumNew)
        cExecute.sqlParameter_Value("@p5", "I", RusuelOTOLD)
        cExecute.sqlParameter_Value("@p6", "DT", DateM(4))
        cExecute.sqlParameter_Value("@p7", "I", RuselOT)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()

    End Sub
    ''' <summary>
    ''' The date range, the cost-center sums and the timesheet overtime totals must all be loaded
    ''' before the loop, because every inserted share divides by total_WorkDate or by X1 to X6.
    ''' </summary>
    Public Sub Save_cost()
        Dim drt_CMDID As DataRow
        Dim DateIn, DateOut As Date
        Dim total_WorkDate, TM, X1, X2, X3, X4, X5, X6, Q1, Q2, Q3, Q4, Q5, Q6, Sum_Q As Double

        Try
            ds_Table.Tables("MT").Clear()
        Catch ex As Exception

        End Try
        ' Persons whose TypeProcessSalary is "M" use the DateM range. Everyone else uses DateD.
        If drEmp("TypeProcessSalary") & "" = "M" Then
            DateIn = DateM(1)
            DateOut = DateM(2)
        Else
            DateIn = DateD(1)
            DateOut = DateD(2)
        End If

        ' This gives one row per cost center the person worked in during the range, with summed
        ' TimeTotal and OT1 to OT6. Cm carries the person's own Cmb2ID on every row, so each row
        ' can be checked against the home center.
        sqlStr = " SELECT  PNT_Person.Cmb2ID as Cm , TAP_CostCenter.CMDID , SUM(TimeTotal) as T , SUM(OT1) as OT_1 , SUM(OT2) as OT_2, SUM(OT3) as OT_3, SUM(OT4) as OT_4 , SUM(OT5) as OT_5, SUM(OT6) as OT_6  " & _
                 " FROM    PNT_Person INNER JOIN   TAP_CostCenter ON PNT_Person.PersonID = TAP_CostCenter.personID   " & _
                 "   Where    TAP_CostCenter.personID=" & TmpPersonID & "   and ( TAP_CostCenter.WorkDate  Between '" & ConvertDate(DateIn) & "' AND '" & ConvertDate(DateOut) & "') GROUP BY   PNT_Person.Cmb2ID,TAP_CostCenter.CMDID"
        da_Table.GetDataset(ds_Table, sqlStr, "MT", False)
        ' This is the full expected working time for the range, in the unit that is later divided
        ' by 60 for WorkH. Every center's TimeTotal share divides by it.
        total_WorkDate = Compare_Date(DateIn.Date, DateOut.Date) * Companysetup.HP_PersonID

        Try
            ds_Table.Tables("OT").Clear()
        Catch ex As Exception

        End Try
        ' For each overtime kind, this adds up the period's timesheet values after folding each
        ' _H/_M pair into one figure as H*60 + M.
        sqlStr = " SELECT     SUM(OT1N_H * 60 + OT1N_M) AS O1  , SUM(OT2N_H * 60 + OT2N_M) AS O2 , SUM(OT3N_H * 60 + OT3N_M) AS O3, SUM(OT4N_H * 60 + OT4N_M) AS O4 ,SUM(OT5N_H * 60 + OT5N_M) AS O5, SUM(OT6N_H * 60 + OT6N_M) AS O6 " & _
            " FROM  TAP_TimeSheet" & _
            " Where PersonID= " & TmpPersonID & " and  TSYear   = " & _PeriodID.TSYear & _
            "and  TSMonth   =" & _PeriodID.TSMonth & " and TSPeriod =" & _PeriodID.TSPeriod

        da_Table.GetDataset(ds_Table, sqlStr, "OT", False)
        If ds_Table.Tables("OT").Rows.Count > 0 Then
            X1 = Val((ds_Table.Tables("OT").Rows(0)("O1") & ""))
            X2 = Val((ds_Table.Tables("OT").Rows(0)("O2") & ""))
            X3 = Val((ds_Table.Tables("OT").Rows(0)("O3") & ""))
            X4 = Val((ds_Table.Tables("OT").Rows(0)("O4") & ""))
            X5 = Val((ds_Table.Tables("OT").Rows(0)("O5") & ""))
            X6 = Val((ds_Table.Tables("OT").Rows(0)("O6") & ""))
        Else
            X1 = 0
            X2 = 0
            X3 = 0
            X4 = 0
            X5 = 0
            X6 = 0
        End If


        ' Sum_Q collects the TimeTotal shares given to non-home centers. Q1 to Q6 collect the
        ' per-kind overtime shares. As Double locals, they start at 0.
        Sum_Q = 0

        If ds_Table.Tables("MT").Rows.Count > 0 Then
            For Each drt_CMDID In ds_Table.Tables("MT").Rows

                ' The person's own cost center is skipped here. It gets its row after the loop,
                ' built from the unassigned remainder.
                If drt_CMDID("CMDID") <> drt_CMDID("Cm") Then
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = " insert into   TAP_TotalCost(" & _
                                "  Y_, M_, P_, personID, CMDID, TimeTotal,WorkH,WorkR ," & _
                                "TotalOT1, OT1, POT1, " & _
                                "TotalOT2, OT2, POT2, " & _
                                "TotalOT3, OT3, POT3, " & _
                                "TotalOT4, OT4, POT4, " & _
                                "TotalOT5, OT5, POT5, " & _
                                "TotalOT6, OT6, POT6 " & _
                                " ,PY,PM,PP" & _
                                ") values (?,?,?,?,?,?,?,?  ,?,?,?,?,?,? ,?,?,?,?,?,  ?,?,?,?,?,?,?  ,?,?,? ) "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@P1", "I", _PeriodID.TSYear)
                    cExecute.sqlParameter_Value("@P2", "I", _PeriodID.TSMonth)
                    cExecute.sqlParameter_Value("@P3", "I", _PeriodID.TSPeriod)
                    cExecute.sqlParameter_Value("@P4", "NM", TmpPersonID)
                    cExecute.sqlParameter_Value("@P5", "NM", drt_CMDID("CMDID") & "")
                    ' Example: T = 4800 and total_WorkDate = 9600 give 0.5000. The four-decimal
                    ' string is parsed back to a number before it is stored.
                    cExecute.sqlParameter_Value("@P6", "F", Val(Format(Val(drt_CMDID("T") & "") / total_WorkDate, "#.0000") & ""))
                    ' Format returns a string, which is converted when added. The accumulated
                    ' value is therefore the rounded share, exactly as stored.
                    Sum_Q = Sum_Q + Format(Val(drt_CMDID("T") & "") / total_WorkDate, "#.0000")

                    ' WorkH is the full expected time divided by 60. WorkR is this center's own
                    ' TimeTotal divided by 60.
                    cExecute.sqlParameter_Value("@P7", "F", Val(Format(total_WorkDate / 60, "#.00") & ""))
                    cExecute.sqlParameter_Value("@P8", "F", Val(Format(Val(drt_CMDID("T") & "") / 60, "#.00") & ""))

                    ' Each Qk adds this center's share of overtime kind k. When the timesheet
                    ' total Xk is 0, the share is 0, which avoids dividing by zero.
                    Q1 = Q1 + Format(If(X1 = 0, 0.0, Val(drt_CMDID("OT_1")) / X1), "#.0000")
                    Q2 = Q2 + Format(If(X2 = 0, 0.0, Val(drt_CMDID("OT_2")) / X2), "#.0000")
                    Q3 = Q3 + Format(If(X3 = 0, 0.0, Val(drt_CMDID("OT_3")) / X3), "#.0000")
                    Q4 = Q4 + Format(If(X4 = 0, 0.0, Val(drt_CMDID("OT_4")) / X4), "#.0000")
                    Q5 = Q5 + Format(If(X5 = 0, 0.0, Val(drt_CMDID("OT_5")) / X5), "#.0000")
                    Q6 = Q6 + Format(If(X6 = 0, 0.0, Val(drt_CMDID("OT_6")) / X6), "#.0000")


                    ' Each overtime kind writes three values: the timesheet total Xk, this
                    ' center's amount divided by 60, and this center's rounded share of Xk.
                    cExecute.sqlParameter_Value("@P9", "F", X1)
                    cExecute.sqlParameter_Value("@P10", "F", Val((drt_CMDID("OT_1") / 60) & ""))
                    cExecute.sqlParameter_Value("@P11", "F", Val(Format(If(X1 = 0, 0.0, Val(drt_CMDID("OT_1")) / X1), "#.0000") & ""))

                    cExecute.sqlParameter_Value("@P12", "F", X2)
                    cExecute.sqlParameter_Value("@P13", "F", Val((drt_CMDID("OT_2") / 60) & ""))
                    cExecute.sqlParameter_Value("@P14", "F", Val(Format(If(X2 = 0, 0.0, Val(drt_CMDID("OT_2")) / X2), "#.0000") & ""))

                    cExecute.sqlParameter_Value("@P15", "F", X3)
                    cExecute.sqlParameter_Value("@P16", "F", Val((drt_CMDID("OT_3") / 60) & ""))
                    cExecute.sqlParameter_Value("@P17", "F", Val(Format(If(X3 = 0, 0.0, Val(drt_CMDID("OT_3")) / X3), "#.0000") & ""))

                    cExecute.sqlParameter_Value("@P18", "F", X4)
                    cExecute.sqlParameter_Value("@P19", "F", Val((drt_CMDID("OT_4") / 60) & ""))
                    cExecute.sqlParameter_Value("@P20", "F", Val(Format(If(X4 = 0, 0.0, Val(drt_CMDID("OT_4")) / X4), "#.0000") & ""))

                    cExecute.sqlParameter_Value("@P21", "F", X5)
                    cExecute.sqlParameter_Value("@P22", "F", Val((Val(drt_CMDID("OT_5") / 60) & "")))
                    cExecute.sqlParameter_Value("@P23", "F", Val(Format(If(X5 = 0, 0.0, Val(drt_CMDID("OT_5")) / X5), "#.0000") & ""))

                    cExecute.sqlParameter_Value("@P24", "F", X6)
                    cExecute.sqlParameter_Value("@P25", "F", Val((Val(drt_CMDID("OT_6") / 60) & "")))
                    cExecute.sqlParameter_Value("@P26", "F", Val(Format(If(X6 = 0, 0.0, Val(drt_CMDID("OT_6")) / X6), "#.0000") & ""))

                    ' PY, PM and PP hold the year, month and period as zero-padded text, four
                    ' digits for the year and two for the others.
                    cExecute.sqlParameter_Value("@P27", "NV", Format(Val(_PeriodID.TSYear), "0000"))
                    cExecute.sqlParameter_Value("@P28", "NV", Format(Val(_PeriodID.TSMonth), "00"))
                    cExecute.sqlParameter_Value("@P29", "NV", Format(Val(_PeriodID.TSPeriod), "00"))
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                End If
            Next
        End If
        ' A home-center row is written only while the non-home shares add up to less than 1. It
        ' takes whatever share is left. If the loop already assigned 1 or more, no home row is
        ' added.
        If Sum_Q < 1 Then

            Try
                ' Reset sits in the same Try as the Clear. If the CMDID table has not been loaded
                ' yet, Clear throws and Reset is skipped.
                ds_Table.Tables("CMDID").Clear()
                Reset()
            Catch ex As Exception

            End Try

            ' This reads the person's own Cmb2ID, which is used as the CMDID of the remainder row.
            sqlStr = "SELECT PNT_Person.Cmb2ID  as CMDID  FROM PNT_Person Where  PNT_Person.PersonID = " & TmpPersonID
            da_Table.GetDataset(ds_Table, sqlStr, "CMDID", False)


            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            cmdsqlStr = " insert into   TAP_TotalCost(" & _
                        "  Y_, M_, P_, personID, CMDID, TimeTotal,WorkH,WorkR ," & _
                        "TotalOT1, OT1, POT1, " & _
                        "TotalOT2, OT2, POT2, " & _
                        "TotalOT3, OT3, POT3, " & _
                        "TotalOT4, OT4, POT4, " & _
                        "TotalOT5, OT5, POT5, " & _
                        "TotalOT6, OT6, POT6" & _
                        " ,PY,PM,PP" & _
                        "  ) values (?,?,?,?,?,?,?,?  ,?,?,?,?,?,? ,?,?,?,?,?,  ?,?,?,?,?,?,?  ,?,?,? ) "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@P1", "I", _PeriodID.TSYear)
            cExecute.sqlParameter_Value("@P2", "I", _PeriodID.TSMonth)
            cExecute.sqlParameter_Value("@P3", "I", _PeriodID.TSPeriod)
            cExecute.sqlParameter_Value("@P4", "NM", TmpPersonID)
            cExecute.sqlParameter_Value("@P5", "NM", ds_Table.Tables("CMDID").Rows(0)("CMDID"))
            ' Example: one other center took 0.2500, so the home row gets 0.7500. Its WorkR is
            ' total_WorkDate * 0.75 / 60.
            cExecute.sqlParameter_Value("@P6", "F", Val(Format(1 - Sum_Q, "#.0000") & ""))
            cExecute.sqlParameter_Value("@P7", "F", Val(Format(total_WorkDate / 60, "#.00") & ""))
            cExecute.sqlParameter_Value("@P8", "F", Val(Format(total_WorkDate * (1 - Sum_Q) / 60, "#.00") & ""))
            cExecute.sqlParameter_Value("@P9", "F", X1)
            ' The home center's overtime of each kind is Xk * (1 - Qk) / 60, and its share is 1 -
            ' Qk. When Xk is 0, Qk stays 0, so the share is written as 1 while the amount is 0.
            cExecute.sqlParameter_Value("@P10", "F", Val(Format(X1 * (1 - Q1) / 60, "#.00") & ""))
            cExecute.sqlParameter_Value("@P11", "F", Val(Format(1 - Q1, "#.0000") & ""))
            cExecute.sqlParameter_Value("@P12", "F", X2)
            cExecute.sqlParameter_Value("@P13", "F", Val(Format(X2 * (1 - Q2) / 60, "#.00") & ""))
            cExecute.sqlParameter_Value("@P14", "F", Val(Format(1 - Q2, "#.0000") & ""))

            cExecute.sqlParameter_Value("@P15", "F", X3)
            cExecute.sqlParameter_Value("@P16", "F", Val(Format(X3 * (1 - Q3) / 60, "#.00") & ""))
            cExecute.sqlParameter_Value("@P17", "F", Val(Format(1 - Q3, "#.0000") & ""))

            cExecute.sqlParameter_Value("@P18", "F", X4)
            cExecute.sqlParameter_Value("@P19", "F", Val(Format(X4 * (1 - Q4) / 60, "#.00") & ""))
            cExecute.sqlParameter_Value("@P20", "F", Val(Format(1 - Q4, "#.0000") & ""))

            cExecute.sqlParameter_Value("@P21", "F", X5)
            cExecute.sqlParameter_Value("@P22", "F", Val(Format(X5 * (1 - Q5) / 60, "#.00") & ""))
            cExecute.sqlParameter_Value("@P23", "F", Val(Format(1 - Q5, "#.0000") & ""))

            cExecute.sqlParameter_Value("@P24", "F", X6)
            cExecute.sqlParameter_Value("@P25", "F", Val(Format(X6 * (1 - Q6) / 60, "#.00") & ""))
            cExecute.sqlParameter_Value("@P26", "F", Val(Format(1 - Q6, "#.0000") & ""))
            cExecute.sqlParameter_Value("@P27", "NV", Format(Val(_PeriodID.TSYear), "0000"))
            cExecute.sqlParameter_Value("@P28", "NV", Format(Val(_PeriodID.TSMonth), "00"))
            cExecute.sqlParameter_Value("@P29", "NV", Format(Val(_PeriodID.TSPeriod), "00"))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        End If
    End Sub

End Class
