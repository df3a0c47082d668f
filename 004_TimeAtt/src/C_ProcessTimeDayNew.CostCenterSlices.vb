' Splits one employee's working day across the TAP_WorkPigeon time slices recorded for that day,
' prices each slice's regular minutes and overtime, and writes the results back row by row. A rate
' is built once from the salary basis, fixed income and company setup. Each slice's HH:MM start
' and end are then placed on the shift timeline and either handed whole to
' Cal_OT_person.Cal_ROT_Plan when TypeOT is not N, or split into regular minutes plus after-shift
' overtime. Process_in_Day is shared state throughout: its OTP1–OTP5 fields are reset before each
' slice and read after it, and tmp_7/tmp_8 gather the day's totals. On N days, summed minutes
' above HP_PersonID are scaled down proportionally across slices, and at the end tmp_7 is reloaded
' from the stored WorkH sum.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports ClosedXML.Excel
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class C_ProcessTimeDayNew

    Private Sub Pigeon_CostCenter()
        Dim tmpIntBreak As Integer
        Dim SplitTimeStr() As String
        Dim TmpDtS, TmpDtE As DateTime
        Dim iWorkM_Hour1 As Integer
        Dim iRateOT As Double
        Dim iOT1 As Double = 0
        Dim iOT2 As Double = 0
        Dim iOT3 As Double = 0
        Dim iOT4 As Double = 0
        Dim iOT5 As Double = 0
        Dim DifTime As TimeSpan
        Dim DifRate As Double
        ' tmp_7 gathers regular minutes and tmp_8 overtime across all slices of the day, so both
        ' must start at zero before the loop.
        With Process_in_Day
            .tmp_7 = 0
            .tmp_8 = 0
        End With
        Dim iDifT As Double
        Dim iSumH As Double
        ' Tables("TAP_WorkPigeon") returns Nothing until the first load has added the table, so
        ' Clear throws on that first call and the exception is swallowed.
        Try
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  TAP_WorkPigeon.*  FROM TAP_WorkPigeon Where PersonID=" & TmpPersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)

        ' For M salaries the base figure is divided by the days per month. The fixed income is
        ' always spread over those days, and the sum is divided by HP_PersonID. That same
        ' HP_PersonID is later the cap on the day's summed WorkH minutes.
        If drEmp("TypeProcessSalary") = "M" Then
            iRate = BaseOTperHour_Minute() / Companysetup.Dayper_Month

        Else
            iRate = BaseOTperHour_Minute()
        End If
        iRate = iRate + CKIncomFix() / Companysetup.Dayper_Month
        iRate = iRate / Companysetup.HP_PersonID
        iRateOT = iRate
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then
            ' Break length in minutes, deducted from a slice's regular time when the slice spans
            ' the whole break.
            DifTime = Shift_in_Day1.TimebreakE.Subtract(Shift_in_Day1.TimebreakS)
            tmpIntBreak = DifTime.TotalMinutes
            ' One command object serves every row's update. The statement uses ? placeholders, so
            ' parameters must be added in exactly the SET-then-WHERE column order; the @p names
            ' are only labels.
            cExecute = New connExecute(adoConn)

            cmdsqlStr = "update TAP_WorkPigeon set RateMoney=?,WorkB=?,WorkH=?,OT1B=?,OT1H=?,OT2B=?,OT2H=?,OT3B=?,OT3H=?,OT4B=?,OT4H=?,OT5B=?,OT5H=?,cmb1id=?,cmb2id=?,cmb3id=?,cmb4id=?,cmb5id=?,cmb6id=?,positionid=? where PersonID=? and Work_Date=? and work_times=?"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            For Each dr As DataRow In ds_Table.Tables("TAP_WorkPigeon").Rows
                ' Per-slice accumulators are reset so a skipped or OT-only slice never inherits
                ' the previous row's figures.
                iWorkM_Hour1 = 0
                iOT1 = 0
                iOT2 = 0
                iOT3 = 0
                iOT4 = 0
                iOT5 = 0

                SplitTimeStr = CType(dr("WORK_timeS") & "", String).Split(":")
                TmpDtS = Process_in_Day.WorkDay.Date
                ' A slice with a blank hour or minute part is skipped entirely: it gets no update
                ' and adds nothing to tmp_7 or tmp_8.
                If SplitTimeStr(0).Trim = "" Then

                    Continue For
                End If
                TmpDtS = TmpDtS.AddHours(SplitTimeStr(0))
                If SplitTimeStr(1).Trim = "" Then

                    Continue For
                End If
                TmpDtS = TmpDtS.AddMinutes(SplitTimeStr(1))

                SplitTimeStr = CType(dr("WORK_timeE") & "", String).Split(":")
                TmpDtE = Process_in_Day.WorkDay.Date
                If SplitTimeStr(0).Trim = "" Then

                    Continue For
                End If
                TmpDtE = TmpDtE.AddHours(SplitTimeStr(0))
                If SplitTimeStr(1).Trim = "" Then

                    Continue For
                End If
                TmpDtE = TmpDtE.AddMinutes(SplitTimeStr(1))
                ' A start earlier than SinceIn is taken to fall after midnight and moves to the
                ' next day, and its end follows if it would land before the start. A start between
                ' SinceIn and TimeIn is pulled forward to TimeIn, so early arrival is not counted.
                If TmpDtS < Shift_in_Day1.SinceIn Then
                    TmpDtS = TmpDtS.AddDays(1)
                    If TmpDtE < TmpDtS Then
                        TmpDtE = TmpDtE.AddDays(1)
                    End If
                Else
                    If TmpDtS > Shift_in_Day1.SinceIn And TmpDtS < Shift_in_Day1.TimeIn Then TmpDtS = Shift_in_Day1.TimeIn
                End If

                ' An end before the start that is also before TimeIn wraps to the next day. For
                ' example, 22:00–02:00 on a day shift gets an end of 02:00 tomorrow.
                If TmpDtE < TmpDtS And TmpDtE < Shift_in_Day1.TimeIn Then TmpDtE = TmpDtE.AddDays(1)

                ' Cal_ROT_Plan adds into these shared fields, so they are zeroed per slice to keep
                ' each row's overtime separate.
                Process_in_Day.OTP1 = 0
                Process_in_Day.OTP2 = 0
                Process_in_Day.OTP3 = 0
                Process_in_Day.OTP4 = 0
                Process_in_Day.OTP5 = 0
                ' When TypeOT is not N, every worked minute goes through Cal_ROT_Plan in up to
                ' three pieces (before the break, break end to TimeOut, after TimeOut), so the
                ' break itself is never counted. iWorkM_Hour1 stays 0.
                If Process_in_Day.TypeOT <> "N" Then

                    If TmpDtS <= Shift_in_Day1.TimebreakS Then
                        If TmpDtE > Shift_in_Day1.TimebreakS Then
                            Cal_OT_person.Cal_ROT_Plan(TmpDtS, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                        Else
                            Cal_OT_person.Cal_ROT_Plan(TmpDtS, TmpDtE, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                        End If
                        ' Moving the start to break end makes the next two checks see only the
                        ' post-break part. If the slice ended before the break, TmpDtE is now
                        ' below TmpDtS and both later pieces are skipped.
                        TmpDtS = Shift_in_Day1.TimebreakE
                    End If


                    ' Middle piece: from the later of break end and the slice start, to the
                    ' earlier of TimeOut and the slice end.
                    If TmpDtE > Shift_in_Day1.TimebreakE And TmpDtS < Shift_in_Day1.TimeOut Then
                        If TmpDtE > Shift_in_Day1.TimeOut Then
                            If TmpDtS <= Shift_in_Day1.TimebreakE Then
                                Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            Else
                                Cal_OT_person.Cal_ROT_Plan(TmpDtS, Shift_in_Day1.TimeOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            End If
                        Else
                            If TmpDtS <= Shift_in_Day1.TimebreakE Then
                                Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, TmpDtE, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            Else
                                Cal_OT_person.Cal_ROT_Plan(TmpDtS, TmpDtE, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            End If
                        End If
                    End If


                    ' Tail piece after TimeOut, starting at the slice start if that is already
                    ' past TimeOut.
                    If TmpDtE > Shift_in_Day1.TimeOut Then
                        If TmpDtS > Shift_in_Day1.TimeOut Then
                            Cal_OT_person.Cal_ROT_Plan(TmpDtS, TmpDtE, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                        Else
                            Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimeOut, TmpDtE, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                        End If
                    End If

                Else

                    ' On N days the end is wrapped again here, in case the earlier adjustments
                    ' left it before the start.
                    If TmpDtE < TmpDtS Then
                        TmpDtE = TmpDtE.AddDays(1)
                    End If

                    ' Regular minutes run from the start to the earlier of the slice end and
                    ' TimeOut.
                    If TmpDtE > Shift_in_Day1.TimeOut Then
                        DifTime = Shift_in_Day1.TimeOut - TmpDtS
                        iWorkM_Hour1 = DifTime.TotalMinutes
                    Else
                        DifTime = TmpDtE - TmpDtS
                        iWorkM_Hour1 = DifTime.TotalMinutes

                    End If

                    ' A slice covering the whole break loses the full break length. A slice ending
                    ' inside the break loses the minutes from break start to its end. For example,
                    ' 11:00–12:30 with a 12:00 break start gives 90 − 30 = 60.
                    If TmpDtS <= Shift_in_Day1.TimebreakS And TmpDtE > Shift_in_Day1.TimebreakE Then
                        iWorkM_Hour1 = iWorkM_Hour1 - tmpIntBreak
                    Else
                        If TmpDtS <= Shift_in_Day1.TimebreakS And TmpDtE > Shift_in_Day1.TimebreakS Then
                            DifTime = TmpDtE - Shift_in_Day1.TimebreakS
                            iWorkM_Hour1 = iWorkM_Hour1 - DifTime.TotalMinutes
                        End If
                    End If
                    ' Negative results, such as a slice starting after TimeOut, are clamped to
                    ' zero regular minutes.
                    If iWorkM_Hour1 < 0 Then
                        iWorkM_Hour1 = 0
                    End If
                    ' Only the part after TimeOut is overtime. When both RequiemOTE bounds are
                    ' set, it is further clipped to that approved window before Cal_ROT_Plan
                    ' prices it.
                    If TmpDtE > Shift_in_Day1.TimeOut Then

                        If TmpDtS > Shift_in_Day1.TimeOut Then

                        Else
                            TmpDtS = Shift_in_Day1.TimeOut
                        End If
                        If Process_in_Day.RequiemOTE_In <> DateTime.MinValue And Process_in_Day.RequiemOTE_Out <> DateTime.MinValue Then
                            If TmpDtS <= Process_in_Day.RequiemOTE_In Then
                                TmpDtS = Process_in_Day.RequiemOTE_In
                            End If
                            If TmpDtE >= Process_in_Day.RequiemOTE_Out Then
                                TmpDtE = Process_in_Day.RequiemOTE_Out
                            End If
                        End If
                        Cal_OT_person.Cal_ROT_Plan(TmpDtS, TmpDtE, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                    End If
                End If
                ' Each overtime bucket is money = minutes × rate × the LoginTime multiplier for
                ' that bucket. The round trip through ToString("0.00") rounds it to two decimals
                ' under Option Strict Off. Zero or negative minutes leave the money at 0 and force
                ' the minutes to 0.
                If Process_in_Day.OTP1 > 0 Then
                    iOT1 = Process_in_Day.OTP1 * iRateOT * LoginTime.OT1
                    iOT1 = iOT1.ToString("0.00")
                Else
                    Process_in_Day.OTP1 = 0
                End If

                If Process_in_Day.OTP2 > 0 Then
                    iOT2 = Process_in_Day.OTP2 * iRateOT * LoginTime.OT2
                    iOT2 = iOT2.ToString("0.00")
                Else
                    Process_in_Day.OTP2 = 0
                End If

                If Process_in_Day.OTP3 > 0 Then
                    iOT3 = Process_in_Day.OTP3 * iRateOT * LoginTime.OT3
                    iOT3 = iOT3.ToString("0.00")
                Else
                    Process_in_Day.OTP3 = 0
                End If

                If Process_in_Day.OTP4 > 0 Then
                    iOT4 = Process_in_Day.OTP4 * iRateOT * LoginTime.OT4
                    iOT4 = iOT4.ToString("0.00")
                Else
                    Process_in_Day.OTP4 = 0
                End If
                If Process_in_Day.OTP5 > 0 Then
                    iOT5 = Process_in_Day.OTP5 * iRateOT * LoginTime.OT5
                    iOT5 = iOT5.ToString("0.00")
                Else
                    Process_in_Day.OTP5 = 0
                End If
                ' The regular money is iWorkM_Hour1 × rate. For example, 240 minutes at 1.50
                ' stores 360.00 in WorkB and 240 in WorkH.
                cExecute.sqlParameter_Value("@p1", "NM", iRateOT.ToString("0.00"))
                cExecute.sqlParameter_Value("@p2", "NM", (iWorkM_Hour1 * iRateOT).ToString("0.00"))
                cExecute.sqlParameter_Value("@p3", "NM", iWorkM_Hour1)
                cExecute.sqlParameter_Value("@p4", "NM", iOT1)
                cExecute.sqlParameter_Value("@p5", "NM", Process_in_Day.OTP1)
                cExecute.sqlParameter_Value("@p6", "NM", iOT2)
                cExecute.sqlParameter_Value("@p7", "NM", Process_in_Day.OTP2)
                cExecute.sqlParameter_Value("@p8", "NM", iOT3)
                cExecute.sqlParameter_Value("@p9", "NM", Process_in_Day.OTP3)
                cExecute.sqlParameter_Value("@p10", "NM", iOT4)
                cExecute.sqlParameter_Value("@p11", "NM", Process_in_Day.OTP4)
                cExecute.sqlParameter_Value("@p12", "NM", iOT5)
                cExecute.sqlParameter_Value("@p13", "NM", Process_in_Day.OTP5)
                cExecute.sqlParameter_Value("@p14", "NM", drEmp("cmb1id"))
                cExecute.sqlParameter_Value("@p15", "NM", drEmp("cmb2id"))
                cExecute.sqlParameter_Value("@p16", "NM", drEmp("cmb3id"))
                cExecute.sqlParameter_Value("@p17", "NM", drEmp("cmb4id"))
                cExecute.sqlParameter_Value("@p18", "NM", drEmp("cmb5id"))
                cExecute.sqlParameter_Value("@p19", "NM", drEmp("cmb6id"))
                cExecute.sqlParameter_Value("@p20", "NM", drEmp("positionid"))
                cExecute.sqlParameter_Value("@p21", "NM", TmpPersonID)
                cExecute.sqlParameter_Value("@p22", "D", Process_in_Day.WorkDay.Date)
                ' The row is identified by person, date and its start-time text, which is stored
                ' in work_times.
                cExecute.sqlParameter_Value("@p23", "C", CType(dr("WORK_timeS") & "", String))
                cExecute.ExecuteNonQuery()
                ' Regular minutes go to tmp_7 and all five overtime buckets to tmp_8; the
                ' proportional cap below depends on tmp_7.
                With Process_in_Day
                    .tmp_7 = .tmp_7 + iWorkM_Hour1
                    .tmp_8 = .tmp_8 + Process_in_Day.OTP1
                    .tmp_8 = .tmp_8 + Process_in_Day.OTP2
                    .tmp_8 = .tmp_8 + Process_in_Day.OTP3
                    .tmp_8 = .tmp_8 + Process_in_Day.OTP4
                    .tmp_8 = .tmp_8 + Process_in_Day.OTP5
                End With
            Next
            ' On N days the summed regular minutes are capped at HP_PersonID. Each row keeps the
            ' fraction (1 − excess/total) of its minutes. For example, with a cap of 480 and a
            ' total of 600, DifRate = 0.2, so 300 becomes 240.
            If Process_in_Day.TypeOT = "N" Then

                DifRate = Process_in_Day.tmp_7 - Companysetup.HP_PersonID
                If DifRate > 0 Then

                    DifRate = DifRate / Process_in_Day.tmp_7
                    Try
                        ds_Table.Tables("TAP_WorkPigeon").Clear()
                    Catch ex As Exception
                    End Try
                    ' Rows are re-read so the scaling works on the WorkH values just written.
                    sqlStr = "SELECT  TAP_WorkPigeon.*  FROM TAP_WorkPigeon Where PersonID=" & TmpPersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'"
                    da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)
                    If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then
                        cmdsqlStr = "update TAP_WorkPigeon set WorkH= ?  , WorkB=  ?   where PersonID=? and Work_Date=? and work_times=?"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        Dim NewW As Integer = 0
                        Dim iSumM As Double = 0
                        For Each dr As DataRow In ds_Table.Tables("TAP_WorkPigeon").Rows
                            ' WorkH is floored, but WorkB is priced from the unfloored minutes.
                            ' The floored values are summed to detect minutes lost to rounding.
                            iDifT = dr("WorkH") - (dr("WorkH") * DifRate)
                            iSumM = iSumM + Math.Floor((iDifT))
                            cExecute.sqlParameter_Value("@p1", "NM", Math.Floor((iDifT)))
                            cExecute.sqlParameter_Value("@p2", "NM", Val((iDifT * iRateOT).ToString("0.00")))
                            cExecute.sqlParameter_Value("@p3", "NM", TmpPersonID)
                            cExecute.sqlParameter_Value("@p4", "D", Process_in_Day.WorkDay.Date)
                            cExecute.sqlParameter_Value("@p5", "C", CType(dr("WORK_timeS") & "", String))
                            cExecute.ExecuteNonQuery()
                        Next
                        ' If flooring left the total below the cap, the shortfall goes to the row
                        ' with the largest WorkH. For example, 301 and 299 scaled by 0.8 give 240
                        ' + 239 = 479, so the 240 row becomes 241.
                        If iSumM < Companysetup.HP_PersonID Then
                            iSumM = Companysetup.HP_PersonID - iSumM

                            iSumH = 0
                            Try
                                ds_Table.Tables("TAP_WorkPigeon").Clear()
                            Catch ex As Exception
                            End Try
                            sqlStr = "SELECT top 1 TAP_WorkPigeon.*  FROM TAP_WorkPigeon Where PersonID=" & TmpPersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'   Order by WorkH desc"
                            da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)
                            If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then
                                dr = ds_Table.Tables("TAP_WorkPigeon").Rows(0)

                                cmdsqlStr = "update TAP_WorkPigeon set WorkH= ?     where PersonID=? and Work_Date=? and work_times=?"
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                ' Only WorkH is raised here; WorkB keeps the amount written during
                                ' scaling.
                                iSumH = Val(dr("WorkH") & "") + iSumM
                                cExecute.sqlParameter_Value("@p1", "NM", iSumH)
                                cExecute.sqlParameter_Value("@p2", "NM", TmpPersonID)
                                cExecute.sqlParameter_Value("@p3", "D", Process_in_Day.WorkDay.Date)
                                cExecute.sqlParameter_Value("@p4", "C", CType(dr("WORK_timeS") & "", String))
                                cExecute.ExecuteNonQuery()

                            End If
                        End If
                    End If
                End If
            End If
            ' The shared command is closed only in the branch that opened it, after every update
            ' is done.
            cExecute.Close()
            cExecute = Nothing
        End If
        Try
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception
        End Try
        ' SUM over no rows still returns one row with NULL. Val of NULL & "" yields 0, so tmp_7
        ' ends as the stored total, capped on N days, or 0.
        sqlStr = "SELECT    Sum( TAP_WorkPigeon.WorkH  ) as TotalH   FROM TAP_WorkPigeon Where PersonID=" & TmpPersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then
            Process_in_Day.tmp_7 = Val(ds_Table.Tables("TAP_WorkPigeon").Rows(0)("TotalH") & "")
        Else
            Process_in_Day.tmp_7 = 0
        End If
        ' The OT fields are left at zero rather than holding the last slice's values. tmp_8 keeps
        ' the loop's overtime total.
        Process_in_Day.OTP1 = 0
        Process_in_Day.OTP2 = 0
        Process_in_Day.OTP3 = 0
        Process_in_Day.OTP4 = 0
        Process_in_Day.OTP5 = 0


    End Sub
End Class
