' Splits one person's punches for one work day into segments by machine, links each segment to a
' work center or cost center, works out worked minutes and overtime for each segment, and replaces
' that person's TAP_WorkPigeon rows for the day. CostCenter_fromMachine_calralix first deletes the
' stored rows for the person and date. It then reads punches from a fresh copy of TAP_TimeInOut,
' builds rows in ds_Table's TAP_WorkPigeon table, fills their WorkH, OT and WH columns, and
' inserts every row in one transaction. Its inputs are class members: Process_in_Day,
' Shift_in_Day1, drEmp, ds_, ds_ck, ds_Table and adoConn. Option Compare Text makes VB string
' comparisons here ignore case, such as the machine-number tests and TypeOT <> "N".
Option Compare Text

Partial Public Class C_ProcessTimeDayNew


    ''' <summary>
    ''' Process_in_Day.OTP1–OTP5 are reset to 0 before this returns, including when the insert
    ''' fails.
    ''' </summary>
    Private Sub CostCenter_fromMachine_calralix()

        '--หาศูนย์ต้นทุน แบบเดียว
        Dim iCost_Card As Double = drEmp("Cmb" & LoginTime.iCm_Cost & "ID")


        ' Each of these three steps has its own Try, so a missing table at one step does not stop
        ' the next. The result is that ds_ holds a new copy of ds_ck's TAP_TimeInOut.
        Try
            ds_.Tables("TAP_TimeInOut").Clear()

        Catch ex As Exception

        End Try

        Try
            ds_.Tables.Remove("TAP_TimeInOut")
        Catch ex As Exception

        End Try

        Try
            ds_.Tables.Add(ds_ck.Tables("TAP_TimeInOut").Copy)
        Catch ex As Exception

        End Try


        cExecute = New connExecute(adoConn)
        cExecute.BeginTransaction()

        Dim iCostCount As Integer

        ' Clears the person's stored rows for the work date, so running the method again replaces
        ' the day instead of adding to it. The PersonID=0 rows are removed too, which leaves the
        ' schema query below with no rows to load.
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=" & TmpPersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=0"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdTxt()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing

        Dim PrintCkMatric As String = ""

        Dim lastID As Integer

        Dim TimeS, TimeStmp, TimeE, TimeinOut2E As Date
        Dim CK_DayE As String

        '** เวลาประมาณการเข้า
        If Process_in_Day.Time_in <> Nothing Then
            ' A Date equal to Nothing is the type's default value. A punch-in time that was never
            ' set therefore falls back to the shift start, and the same holds below for punch-out
            ' and shift end.
            TimeS = Process_in_Day.Time_in
        Else
            TimeS = Shift_in_Day1.TimeIn
        End If

        '** เวลาประมาณการออก
        If Process_in_Day.Time_Out <> Nothing Then
            TimeStmp = Process_in_Day.Time_Out
        Else
            TimeStmp = Shift_in_Day1.TimeOut
        End If


        '** หักวันทำงาน
        CK_DayE = ""

        ' Takes punches from TimeS to TimeStmp, both ends included. They are sorted by DateInOut,
        ' and the segmentation loop below depends on that chronological order.
        sqlStr = " ( DateInOut >= '" & M_Num.ConvertDateTimeF(TimeS) _
            & "' and    DateInOut <= '" & M_Num.ConvertDateTimeF(TimeStmp) & "' " & CK_DayE & ") " _
             & " or ( DateInOut = '" & M_Num.ConvertDateTimeF(TimeS) & "'  or DateInOut = '" & M_Num.ConvertDateTimeF(TimeStmp) & "' " _
             & "    ) "

        draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")

        ' If ds_Table already holds a TAP_WorkPigeon table from an earlier run, Tables.Add throws
        ' here and is ignored. The Clear below then empties the existing table.
        Dim daTable As New DataTable, draT As DataRow, tb As DataTable
        Try
            daTable.TableName = "TAP_WorkPigeon"

            daTable.Columns.Add(New DataColumn("TimeReal_In", GetType(Date)))
            daTable.Columns.Add(New DataColumn("TimeReal_Out", GetType(Date)))

            ds_Table.Tables.Add(daTable)

        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception

        End Try

        ' Later code writes columns such as PersonID, WorkH and OT1H, and the two columns added
        ' above do not provide them, so this load is what supplies them. TypeOT and WH are added
        ' as working columns.
        sqlStr = "SELECT  TAP_WorkPigeon.*  ,'' as TypeOT , '' as WH FROM TAP_WorkPigeon Where PersonID=0"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)


        '---หาช่วงการทำงาน---
        '--ที่อยู่วันเดียวกัน---

        Dim TimeStart As New Date, TimeEnd As New Date

        ' A row of ManchineNoforWorkCenter is picked when its ManchineNoforWorkCenter text
        ' contains the machine number enclosed in pipes. For example, a value of "|3|R7|" matches
        ' machine 3 or machine R7.
        Dim dv As New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))
        Dim lastDateIn As Boolean = False
        ' Numbers the segments 1, 2, 3 in time order. The number goes into TAM_GroupProduct2ID.
        Dim TypeCutSplitTime As Integer = 1


        ' Set when a punch on the same machine extends the open segment. At the end of the loop it
        ' shows whether the last segment has an end time.
        Dim totalTimeIn As New Date
        If draTime.Length > 0 Then

            ' Example: punches 08:00 M1, 10:00 M1, 10:05 M2, 17:00 M2 give two rows, 08:00–10:05
            ' on M1 and 10:05–17:00 on M2. The 10:00–10:05 gap counts toward M1, because a segment
            ' closes only at the first punch on the next machine.
            For n As Integer = 0 To draTime.Length - 1

                'MACHINE NO
                If draTime(n)("MachineNo") & "" <> PrintCkMatric Then

                    ' Reached when this punch's machine differs from the machine of the open
                    ' segment. PrintCkMatric starts as "", so the first punch always comes through
                    ' here.
                    If TimeStart = Nothing Then

                        TimeStart = CDate(draTime(n)("DateInOut"))
                        TimeEnd = Nothing
                        lastDateIn = True
                    Else
                        ' The closing punch ends the old segment and also starts the next one, so
                        ' consecutive rows share a boundary time.
                        TimeEnd = CDate(draTime(n)("DateInOut"))
                        draT = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        draT("PersonID") = Process_in_Day.PersonID
                        draT("work_Date") = Process_in_Day.WorkDay.Date
                        draT("Work_TimeS") = Format(TimeStart, "HH:mm")
                        draT("Work_TimeE") = Format(TimeEnd, "HH:mm")

                        draT("TimeReal_In") = TimeStart
                        draT("TimeReal_Out") = TimeEnd

                        dv.Sort = "ManchineNoforWorkCenter"
                        ' The row is credited to the machine that was open, not to this punch's
                        ' machine, because PrintCkMatric still holds the old number here.
                        dv.RowFilter = "ManchineNoforWorkCenter like '%|" & PrintCkMatric & "|%'"
                        If dv.Count > 0 And PrintCkMatric <> "" Then
                            draT("TAM_GroupProduct1ID") = dv(0)("ID")
                        Else
                            ' Example of the fallbacks: "R12" has no map row, Val("R12") is 0, and
                            ' Val("12") is 12, so the ID becomes 12. String.Replace is
                            ' case-sensitive, so a lowercase "r" is not removed.
                            If Val(PrintCkMatric & "") > 0 Then
                                draT("TAM_GroupProduct1ID") = Val(PrintCkMatric & "")
                            Else
                                If Val(PrintCkMatric.Replace("R", "") & "") > 0 Then
                                    draT("TAM_GroupProduct1ID") = Val(PrintCkMatric.Replace("R", "") & "")
                                Else
                                    draT("TAM_GroupProduct1ID") = iCost_Card
                                End If
                            End If

                        End If
                        draT("TAM_GroupProduct2ID") = TypeCutSplitTime
                        TypeCutSplitTime = TypeCutSplitTime + 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(draT)

                        TimeStart = CDate(draTime(n)("DateInOut"))
                        TimeEnd = Nothing
                        ' The new segment has only one punch so far. If no later punch on the same
                        ' machine extends it, no row is written for it. For example, 08:00 M1 then
                        ' 17:00 M2 gives only the row 08:00–17:00 on M1.
                        lastDateIn = False

                        totalTimeIn = Nothing
                    End If
                    PrintCkMatric = draTime(n)("MachineNo") & ""

                Else
                    ' Punch on the same machine as the open segment: it either starts the first
                    ' segment or moves the open segment's end forward.
                    If TimeStart = Nothing Then

                        TimeStart = CDate(draTime(n)("DateInOut"))
                        TimeEnd = Nothing
                        lastDateIn = True
                    Else
                        TimeEnd = CDate(draTime(n)("DateInOut"))

                        If draTime(n)("MachineNo") & "" <> PrintCkMatric Then
                            draT = ds_Table.Tables("TAP_WorkPigeon").NewRow
                            draT("PersonID") = Process_in_Day.PersonID
                            draT("work_Date") = Process_in_Day.WorkDay.Date
                            draT("Work_TimeS") = Format(TimeStart, "HH:mm")
                            draT("Work_TimeE") = Format(TimeEnd, "HH:mm")

                            draT("TimeReal_In") = TimeStart

                            draT("TimeReal_Out") = TimeEnd

                            dv.Sort = "ManchineNoforWorkCenter"
                            dv.RowFilter = "ManchineNoforWorkCenter like '%|" & PrintCkMatric & "|%'"
                            If dv.Count > 0 And PrintCkMatric <> "" Then
                                draT("TAM_GroupProduct1ID") = dv(0)("ID")
                            Else
                                If Val(PrintCkMatric & "") > 0 Then
                                    draT("TAM_GroupProduct1ID") = Val(PrintCkMatric & "")
                                Else
                                    If Val(PrintCkMatric.Replace("R", "") & "") > 0 Then
                                        draT("TAM_GroupProduct1ID") = Val(PrintCkMatric.Replace("R", "") & "")
                                    Else
                                        draT("TAM_GroupProduct1ID") = iCost_Card
                                    End If
                                End If

                            End If
                            draT("TAM_GroupProduct2ID") = TypeCutSplitTime
                            TypeCutSplitTime = TypeCutSplitTime + 1
                            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(draT)
                            TimeStart = CDate(draTime(n)("DateInOut"))
                            TimeEnd = Nothing
                            lastDateIn = False

                            totalTimeIn = Nothing

                        Else
                            ' Only the end moves forward. The segment stays open, and lastDateIn
                            ' makes sure it is written after the loop.
                            totalTimeIn = TimeEnd
                            lastDateIn = True

                        End If
                    End If
                End If

            Next

            ' Writes the segment still open after the last punch. Any non-empty punch list
            ' therefore yields at least one row.
            If lastDateIn = True Then
                draT = ds_Table.Tables("TAP_WorkPigeon").NewRow
                draT("PersonID") = Process_in_Day.PersonID
                draT("work_Date") = Process_in_Day.WorkDay.Date
                draT("Work_TimeS") = Format(TimeStart, "HH:mm")
                draT("TimeReal_In") = TimeStart
                ' With a single punch in the day, totalTimeIn is still Nothing, so the row gets
                ' only an in time. TimeReal_Out and Work_TimeE stay empty.
                If totalTimeIn <> Nothing Then
                    draT("Work_TimeE") = Format(TimeEnd, "HH:mm")
                    draT("TimeReal_Out") = TimeEnd
                    totalTimeIn = Nothing
                End If
                dv.Sort = "ManchineNoforWorkCenter"
                dv.RowFilter = "ManchineNoforWorkCenter like '%|" & PrintCkMatric & "|%'"
                ' As for segments closed in the loop, an unmapped machine falls back to its
                ' number, then to the number without "R", then to iCost_Card.
                If dv.Count > 0 And PrintCkMatric <> "" Then
                    draT("TAM_GroupProduct1ID") = dv(0)("ID")
                Else
                    If Val(PrintCkMatric & "") > 0 Then
                        draT("TAM_GroupProduct1ID") = Val(PrintCkMatric & "")
                    Else
                        If Val(PrintCkMatric.Replace("R", "") & "") > 0 Then
                            draT("TAM_GroupProduct1ID") = Val(PrintCkMatric.Replace("R", "") & "")
                        Else
                            draT("TAM_GroupProduct1ID") = iCost_Card
                        End If
                    End If
                End If
                draT("TAM_GroupProduct2ID") = TypeCutSplitTime
                TypeCutSplitTime = TypeCutSplitTime + 1
                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(draT)
                TimeStart = Nothing
                TimeEnd = Nothing

            End If
        End If


        ' Runs only when no punches matched. It writes one row from Process_in_Day's in and out
        ' times, charged to the employee's cost center.
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count = 0 Then
            draT = ds_Table.Tables("TAP_WorkPigeon").NewRow
            draT("PersonID") = Process_in_Day.PersonID
            draT("work_Date") = Process_in_Day.WorkDay.Date

            ' With neither time known, the row gets "00:00" for start and end. The insert later
            ' recognises that marker and stores empty strings instead.
            If Process_in_Day.Time_in = Nothing And Process_in_Day.Time_Out = Nothing Then
                draT("Work_TimeS") = "00:00"
                draT("Work_TimeE") = "00:00"
                draT("Work_TimeTotal") = "00:00"

            End If
            If Process_in_Day.Time_in <> Nothing Then
                draT("Work_TimeS") = Format(Process_in_Day.Time_in, "HH:mm")
                draT("TimeReal_In") = Process_in_Day.Time_in
                ' No punches were read, so TimeEnd still holds the Date default here. A known
                ' Time_Out replaces it just below.
                draT("TimeReal_Out") = TimeEnd
            End If
            If Process_in_Day.Time_Out <> Nothing Then
                draT("Work_TimeE") = Format(Process_in_Day.Time_Out, "HH:mm")
                draT("TimeReal_Out") = Process_in_Day.Time_Out
            End If
            draT("TAM_GroupProduct1ID") = iCost_Card
            draT("TAM_GroupProduct2ID") = TypeCutSplitTime
            TypeCutSplitTime = TypeCutSplitTime + 1
            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(draT)
        End If

        sqlStr = ""

        ' Rate is never changed, so RateMoney is always written as "0.00".
        Dim Rate As Double = 0

        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then

            Dim TimeBreak As TimeSpan
            ' Break length in minutes. For example, a 12:00–13:00 break gives 60.
            TimeBreak = Shift_in_Day1.TimebreakE.Subtract(Shift_in_Day1.TimebreakS)
            Dim iTimeBreak As Integer = TimeBreak.TotalMinutes
            ' Declared outside the row loop and assigned only in the TypeOT = "N" branch. Rows in
            ' the other branch therefore get WorkH 0.
            Dim iCalWorkH As Integer = 0

            For Each dr As DataRow In ds_Table.Tables("TAP_WorkPigeon").Rows
                Dim RE As Double = 0, RS As Double = 0, TimeIn As Double = 0, TimeOut As Double = 0, TimeInOut2S As Double = 0
                Dim TimeinOut As Date
                Dim T_in, T_out, T_in2, T_out2 As Date

                Dim totalTime As TimeSpan

                ' If the row has no TimeReal_Out, converting DBNull to Date throws. The Catch then
                ' skips the row, leaving its WorkH and OT columns unset.
                Try
                    T_in = dr("TimeReal_In")
                    T_out = dr("TimeReal_Out")

                    T_in2 = dr("TimeReal_In")
                    T_out2 = dr("TimeReal_Out")

                    ' Cleared for each row, so each row's OT1H–OT5H hold only what is set on
                    ' Process_in_Day while that row is processed.
                    Process_in_Day.OTP1 = 0
                    Process_in_Day.OTP2 = 0
                    Process_in_Day.OTP3 = 0
                    Process_in_Day.OTP4 = 0
                    Process_in_Day.OTP5 = 0

                    If Process_in_Day.TypeOT <> "N" Then

                        If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then

                            ' Part of the segment before the shift, clipped to the requested early
                            ' overtime window. For example, a segment 06:30–12:00 with a
                            ' 07:00–08:00 window and an 08:00 shift start gives 07:00–08:00,
                            ' marked TypeOT "1".
                            If T_in2 < Shift_in_Day1.TimeIn Then

                                If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then

                                    If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then

                                        If T_in2 < Process_in_Day.RequiemOTS_In Then
                                            T_in2 = Process_in_Day.RequiemOTS_In
                                        End If
                                        If T_out2 > Process_in_Day.RequiemOTS_Out Then
                                            T_out2 = Process_in_Day.RequiemOTS_Out
                                        End If

                                        If T_out2 > Shift_in_Day1.TimeIn Then
                                            T_out2 = Shift_in_Day1.TimeIn
                                        End If

                                        If T_in2 < T_out2 And T_in2 < Shift_in_Day1.TimeIn And T_out2 <= Shift_in_Day1.TimeIn Then

                                            Cal_OT_person.Cal_ROT_Plan(T_in2, T_out2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            dr("TypeOT") = "1"
                                        End If
                                    End If
                                End If
                            End If

                            ' --ถ้าเวลาเข้าก่อนพัก---
                            If T_in <= Shift_in_Day1.TimebreakS Then
                                ' Part from shift start (or the early window start, if later) up
                                ' to the break start, marked "2". T_in keeps this raised value for
                                ' the afternoon check below.
                                T_out2 = T_out

                                If T_in < Process_in_Day.RequiemOTS_In Then
                                    T_in = Process_in_Day.RequiemOTS_In
                                End If

                                If T_in < Shift_in_Day1.TimeIn Then
                                    T_in = Shift_in_Day1.TimeIn
                                End If

                                If T_out2 > Shift_in_Day1.TimebreakS Then
                                    T_out2 = Shift_in_Day1.TimebreakS
                                End If

                                If T_in < T_out2 Then
                                    Cal_OT_person.Cal_ROT_Plan(T_in, T_out2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    dr("TypeOT") = "2"
                                End If
                            End If

                            ' Part from break end to shift end, marked "3". Each later part
                            ' overwrites TypeOT, so the column shows the last part that was
                            ' calculated.
                            If T_out > Shift_in_Day1.TimebreakE Then
                                T_out2 = T_out
                                If T_in < Shift_in_Day1.TimebreakE Then
                                    T_in = Shift_in_Day1.TimebreakE
                                End If
                                If T_out2 > Shift_in_Day1.TimeOut Then
                                    T_out2 = Shift_in_Day1.TimeOut
                                End If

                                If T_in <= T_out2 Then
                                    Cal_OT_person.Cal_ROT_Plan(T_in, T_out2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    dr("TypeOT") = "3"

                                End If
                            End If

                        End If

                        If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then

                            ' Overtime after the shift, within the requested late window. T_out is
                            ' clipped to RequiemOTE_Out while T_out2 keeps the real end. TypeOT
                            ' "4" is therefore set whenever the raised start is before the real
                            ' end, even if clipping leaves nothing to calculate.
                            If T_out > Shift_in_Day1.TimeOut And Process_in_Day.RequiemOTE_Out > Shift_in_Day1.TimeOut Then
                                If T_in < Shift_in_Day1.TimeOut Then
                                    T_in = Shift_in_Day1.TimeOut
                                End If
                                If T_in < Process_in_Day.RequiemOTE_In Then
                                    T_in = Process_in_Day.RequiemOTE_In
                                End If
                                T_out2 = T_out
                                If T_out2 > Process_in_Day.RequiemOTE_Out Then
                                    T_out = Process_in_Day.RequiemOTE_Out
                                End If

                                If T_in < T_out2 Then
                                    If T_in < T_out Then
                                        Cal_OT_person.Cal_ROT_Plan(T_in, T_out, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    End If
                                    dr("TypeOT") = "4"
                                End If
                            End If
                        End If
                    Else
                        ' For TypeOT "N", early overtime is clipped only to the requested window,
                        ' without capping at the shift start.
                        If T_in2 < Shift_in_Day1.TimeIn Then
                            If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then

                                If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then

                                    If T_in2 < Process_in_Day.RequiemOTS_In Then
                                        T_in2 = Process_in_Day.RequiemOTS_In
                                    End If
                                    If T_out2 > Process_in_Day.RequiemOTS_Out Then
                                        T_out2 = Process_in_Day.RequiemOTS_Out
                                    End If

                                    If T_in2 < T_out2 Then
                                        Cal_OT_person.Cal_ROT_Plan(T_in2, T_out2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        dr("TypeOT") = "1"
                                    End If
                                End If
                            End If

                        End If

                        ' When a leave flag is set, the segment is cut at the break end: the start
                        ' is moved up to it, or the end is pulled back to it.
                        If T_in < Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HA = True Then
                            T_in = Shift_in_Day1.TimebreakE
                        End If

                        If T_out > Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HB = True Then
                            T_out = Shift_in_Day1.TimebreakE
                        End If


                        ' Clamps the segment to the shift. A start inside the break moves to the
                        ' break end, and an end before shift start becomes shift start, which
                        ' gives 0 minutes.
                        If T_in < Shift_in_Day1.TimeIn Then
                            T_in = Shift_in_Day1.TimeIn
                        End If
                        If T_in > Shift_in_Day1.TimebreakS And T_in < Shift_in_Day1.TimebreakE Then
                            T_in = Shift_in_Day1.TimebreakE
                        End If
                        If T_out < Shift_in_Day1.TimeIn Then
                            T_out = Shift_in_Day1.TimeIn
                        End If
                        ' Worked minutes run from the clamped start to the earlier of the segment
                        ' end and the shift end.
                        If T_out > Shift_in_Day1.TimeOut Then

                            totalTime = Shift_in_Day1.TimeOut - T_in
                            iCalWorkH = totalTime.TotalMinutes
                        Else
                            totalTime = T_out - T_in

                            iCalWorkH = totalTime.TotalMinutes
                        End If

                        ' A segment that spans the whole break loses the full break. One that ends
                        ' inside the break loses only the part spent in it. With shift 08:00–17:00
                        ' and break 12:00–13:00, punches 07:45–17:30 give 540 − 60 = 480, and
                        ' 08:00–12:30 gives 270 − 30 = 240.
                        If T_in <= Shift_in_Day1.TimebreakS AndAlso T_out > Shift_in_Day1.TimebreakE Then
                            iCalWorkH = iCalWorkH - iTimeBreak


                        ElseIf T_in <= Shift_in_Day1.TimebreakS AndAlso T_out > Shift_in_Day1.TimebreakS Then
                            totalTime = T_out - Shift_in_Day1.TimebreakS
                            iCalWorkH = iCalWorkH - totalTime.TotalMinutes
                        End If

                        ' A start after the end would give negative minutes, so the result is
                        ' floored at 0.
                        If iCalWorkH < 0 Then
                            iCalWorkH = 0
                        End If

                        If T_out > Shift_in_Day1.TimeOut Then
                            If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then

                                ' An end before the requested late window gives no late overtime.
                                If T_out < Process_in_Day.RequiemOTE_In Then
                                Else

                                    If T_out > Process_in_Day.RequiemOTE_Out Then
                                        T_out = Process_in_Day.RequiemOTE_Out
                                    End If
                                    If T_in < Process_in_Day.RequiemOTE_In Then
                                        T_in = Process_in_Day.RequiemOTE_In
                                    End If

                                    If T_in < T_out Then

                                        Cal_OT_person.Cal_ROT_Plan(T_in, T_out, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        dr("TypeOT") = "4"
                                    End If
                                End If
                            End If

                        End If

                    End If

                    dr("RateMoney") = Rate.ToString("0.00")

                    dr("WorkH") = iCalWorkH

                    dr("OT1H") = Process_in_Day.OTP1
                    dr("OT2H") = Process_in_Day.OTP2
                    dr("OT3H") = Process_in_Day.OTP3
                    dr("OT4H") = Process_in_Day.OTP4
                    dr("OT5H") = Process_in_Day.OTP5

                Catch ex As Exception

                End Try
            Next
        End If

        Dim n1 As Integer = 0
        Dim n2 As Integer = 0


        Dim n3 As Integer = 0
        Dim n4 As Integer = 0

        Dim n5 As Integer = 0

        Dim n11 As Integer = 0
        Dim n12 As Integer = 0

        Dim n13 As Integer = 0
        Dim n14 As Integer = 0
        Dim n15 As Integer = 0


        Dim SumTotatlWorkH As Integer = 0



        ' dr is typed Object in this loop. Val returns a Double, and adding it to an Integer
        ' counter rounds it to a whole number.
        For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
            n1 = n1 + Val(dr("OT1H") & "")
            n2 = n2 + Val(dr("OT2H") & "")
            n3 = n3 + Val(dr("OT3H") & "")
            n4 = n4 + Val(dr("OT4H") & "")
            n5 = n5 + Val(dr("OT5H") & "")


            ' WH gets the segment's minutes inside the shift, split at the break. It is computed
            ' only when TypeOT is not "N", and stays 0 otherwise.
            dr("WH") = 0


            If Process_in_Day.TypeOT <> "N" Then

                Dim TimeS_B, TimeE_B As Date
                Dim TimeS_A, TimeE_A As Date


                ' With no TimeReal_Out, the second assignment throws after TimeS_B is set. TimeE_B
                ' then keeps the Date default, and neither part below adds minutes.
                Try
                    TimeS_B = dr("TimeReal_In")
                    TimeE_B = dr("TimeReal_Out")

                    TimeS_A = dr("TimeReal_In")
                    TimeE_A = dr("TimeReal_Out")
                Catch ex As Exception

                End Try

                Try

                    ' Morning minutes run from the later of shift start and RequiemOTS_In to the
                    ' break start. With shift 08:00–17:00, break 12:00–13:00 and punches
                    ' 07:45–17:30, this adds 240.
                    If TimeS_B <= Shift_in_Day1.TimebreakS Then
                        TimeE_A = TimeE_B

                        If TimeS_B < Process_in_Day.RequiemOTS_In Then
                            TimeS_B = Process_in_Day.RequiemOTS_In
                        End If

                        If TimeS_B < Shift_in_Day1.TimeIn Then
                            TimeS_B = Shift_in_Day1.TimeIn
                        End If

                        If TimeE_A > Shift_in_Day1.TimebreakS Then
                            TimeE_A = Shift_in_Day1.TimebreakS
                        End If

                        If TimeS_B < TimeE_A Then
                            dr("WH") = TimeE_A.Subtract(TimeS_B).TotalMinutes
                        End If

                    End If
                Catch ex As Exception

                End Try


                Try
                    ' Afternoon minutes run from break end to the earlier of segment end and shift
                    ' end, added to the morning value. In the example above this adds 240, for a
                    ' WH of 480.
                    If TimeE_B > Shift_in_Day1.TimebreakE Then
                        TimeE_A = TimeE_B

                        If TimeS_B < Shift_in_Day1.TimebreakE Then
                            TimeS_B = Shift_in_Day1.TimebreakE
                        End If

                        If TimeE_A > Shift_in_Day1.TimeOut Then
                            TimeE_A = Shift_in_Day1.TimeOut
                        End If


                        If TimeS_B <= TimeE_A Then
                            '---คิดPคืน
                            If TimeS_B < TimeE_A Then
                                dr("WH") = Val(dr("WH") & "") + TimeE_A.Subtract(TimeS_B).TotalMinutes
                            End If

                        End If
                    End If

                Catch ex As Exception

                End Try

            End If

        Next

        ' Compares each summed OT total with the day's OTH value. If OTH is larger, nk becomes the
        ' shortfall and n1k stays 0. If OTH is smaller, n1k gets the excess and nk becomes 0. For
        ' example, OTH1 = 120 and n1 = 90 give n1 = 30, while OTH1 = 60 and n1 = 90 give n1 = 0
        ' and n11 = 30.
        If Process_in_Day.OTH1 - n1 > 0 Then
            n1 = Process_in_Day.OTH1 - n1
        Else
            If Process_in_Day.OTH1 - n1 < 0 Then
                n11 = n1 - Process_in_Day.OTH1
            End If
            n1 = 0
        End If

        If Process_in_Day.OTH2 - n2 > 0 Then
            n2 = Process_in_Day.OTH2 - n2
        Else
            If Process_in_Day.OTH2 - n2 < 0 Then
                n12 = n2 - Process_in_Day.OTH2
            End If
            n2 = 0
        End If
        '==
        If Process_in_Day.OTH3 - n3 > 0 Then
            n3 = Process_in_Day.OTH3 - n3
        Else
            If Process_in_Day.OTH3 - n3 < 0 Then
                n13 = n3 - Process_in_Day.OTH3
            End If
            n3 = 0
        End If

        If Process_in_Day.OTH4 - n4 > 0 Then
            n4 = Process_in_Day.OTH4 - n4
        Else
            If Process_in_Day.OTH4 - n4 < 0 Then
                n14 = n4 - Process_in_Day.OTH4
            End If
            n4 = 0
        End If
        If Process_in_Day.OTH5 - n5 > 0 Then
            n5 = Process_in_Day.OTH5 - n5
        Else
            If Process_in_Day.OTH5 - n5 < 0 Then
                n15 = n5 - Process_in_Day.OTH5
            End If
            n5 = 0
        End If


        Dim AC_Rate As Double = 0

        Dim AC_RateType As String = ""
        ' Holds a failure from the insert, so the connection can be closed and the OT fields reset
        ' before the error is thrown again.
        Dim insertError As Exception = Nothing
        cExecute = New connExecute(adoConn)

        Try

            cExecute.BeginTransaction()

            ' The statement is prepared once and run once per row, and all rows are committed
            ' together.
            cmdsqlStr = "Insert into TAP_WorkPigeon " _
                         & "(  PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeS, Work_TimeE, Work_TimeTotal " _
                        & ",WorkH,OT1H,OT2H,OT3H,OT4H,OT5H " _
                        & ",LeaveI,LeaveD,Absent,Late,Beforce,WorkB,OT1B,OT2B,OT3B,OT4B,OT5B,S1,S2,InCom1,InCom2,ACC_Pay,ACC_TotalTime)" _
                        & " values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows

                cExecute.sqlParameter_Value("@p1", "NM", Process_in_Day.PersonID)
                cExecute.sqlParameter_Value("@p2", "D", dr("work_Date"))
                cExecute.sqlParameter_Value("@p3", "NM", dr("TAM_GroupProduct1ID"))
                cExecute.sqlParameter_Value("@p4", "NM", dr("TAM_GroupProduct2ID"))

                ' The "00:00"/"00:00" marker from the fallback row is stored as empty start, end
                ' and total times.
                If dr("Work_TimeS") & "" = "00:00" And dr("Work_TimeE") & "" = "00:00" Then
                    cExecute.sqlParameter_Value("@p5", "NV", "")
                    cExecute.sqlParameter_Value("@p6", "NV", "")
                    cExecute.sqlParameter_Value("@p7", "NV", "")
                Else

                    cExecute.sqlParameter_Value("@p5", "NV", dr("Work_TimeS") & "")
                    cExecute.sqlParameter_Value("@p6", "NV", dr("Work_TimeE") & "")
                    Try
                        ' WorkH minutes are shown as hours and minutes. For example, 485 becomes
                        ' "8:05" and 480 becomes "8:00".
                        dr("Work_TimeTotal") = Val(dr("WorkH") & "") \ 60 & ":" & Format(Val(dr("WorkH") & "") Mod 60, "00")
                    Catch ex As Exception
                        dr("Work_TimeTotal") = "0:00"
                    End Try


                    cExecute.sqlParameter_Value("@p7", "NV", dr("Work_TimeTotal") & "")
                End If

                cExecute.sqlParameter_Value("@p8", "I", Val(dr("WorkH") & ""))
                cExecute.sqlParameter_Value("@p9", "F", Val(dr("OT1H") & ""))
                cExecute.sqlParameter_Value("@p10", "F", Val(dr("OT2H") & ""))
                cExecute.sqlParameter_Value("@p11", "F", Val(dr("OT3H") & ""))
                cExecute.sqlParameter_Value("@p12", "F", Val(dr("OT4H") & ""))
                cExecute.sqlParameter_Value("@p13", "F", Val(dr("OT5H") & ""))

                ' LeaveI through ACC_TotalTime are not assigned in this method. A DBNull in any of
                ' them becomes "" and then 0 through Val.
                cExecute.sqlParameter_Value("@p14", "F", Val(dr("LeaveI") & ""))
                cExecute.sqlParameter_Value("@p15", "F", Val(dr("LeaveD") & ""))
                cExecute.sqlParameter_Value("@p16", "F", Val(dr("Absent") & ""))
                cExecute.sqlParameter_Value("@p17", "F", Val(dr("Late") & ""))
                cExecute.sqlParameter_Value("@p18", "F", Val(dr("Beforce") & ""))
                ' WorkB and OT1B–OT5B are always written as 0.
                cExecute.sqlParameter_Value("@p19", "F", 0)
                cExecute.sqlParameter_Value("@p20", "F", 0)
                cExecute.sqlParameter_Value("@p21", "F", 0)
                cExecute.sqlParameter_Value("@p22", "F", 0)
                cExecute.sqlParameter_Value("@p23", "F", 0)
                cExecute.sqlParameter_Value("@p24", "F", 0)

                cExecute.sqlParameter_Value("@p25", "F", Val(dr("S1") & ""))
                cExecute.sqlParameter_Value("@p26", "F", Val(dr("S2") & ""))
                cExecute.sqlParameter_Value("@p27", "F", Val(dr("InCom1") & ""))
                cExecute.sqlParameter_Value("@p28", "F", Val(dr("InCom2") & ""))
                cExecute.sqlParameter_Value("@p29", "F", Val(dr("ACC_Pay") & ""))
                cExecute.sqlParameter_Value("@p30", "F", Val(dr("ACC_TotalTime") & ""))

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

            Next

            cExecute.Commit()

        Catch ex As Exception

            ' Rolls back every row inserted in this run and keeps the exception, which is thrown
            ' after cleanup.
            cExecute.Rollback()
            insertError = ex
        End Try

        cExecute.Close()
        cExecute = Nothing

        ' Resets the per-row OT fields on Process_in_Day, so the last row's values are not left
        ' behind for the caller.
        Process_in_Day.OTP1 = 0
        Process_in_Day.OTP2 = 0
        Process_in_Day.OTP3 = 0
        Process_in_Day.OTP4 = 0
        Process_in_Day.OTP5 = 0

        If insertError IsNot Nothing Then
            Throw insertError
        End If

    End Sub

End Class
