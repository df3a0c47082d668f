' Splits one person's working day into time segments between consecutive clock punches, tags each
' segment with a group ID looked up from the punch's machine number, and works out worked minutes,
' overtime and pay for each segment. Punch rows are read from the TAP_WorkTeltezo copy in ds_.
' Segments are built and adjusted in ds_Table.TAP_WorkPigeon, using the day context held in
' Process_in_Day, Shift_in_Day1 and Companysetup. Day-level leave, absence and pay figures go onto
' a single group-1 row. Overtime is balanced so the segment totals do not exceed the day totals
' OTH1 to OTH5. The rows are then inserted in one transaction through the reused cExeSaveProject
' command. Option Compare Text makes string comparisons such as TypeOT = "N" and the
' machine-number checks case-insensitive.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Order of work: rebuild the punch table, delete the saved rows, build contiguous segments,
    ''' compute per-segment minutes and OT, top up or trim the OT against the day totals, then
    ''' insert. Process_in_Day must already hold the day's punches, OT requests and OTH totals. Its
    ''' OTP1 to OTP5 fields are used as scratch space and are zero on exit.
    ''' </summary>
    Private Sub CostCenter_fromMachine_Teltezo()

        Dim drNew As DataRow

        ' Each step of the reset has its own empty Try, so a table that is missing from ds_ or
        ' ds_ck skips only that step. The rest of the method still runs.
        Try
            ds_.Tables("TAP_WorkTeltezo").Clear()
        Catch ex As Exception

        End Try
        Try
            ds_.Tables.Remove("TAP_WorkTeltezo")
        Catch ex As Exception

        End Try
        Try
            ' DataTable.Copy gives ds_ its own table, so the boundary rows added below do not
            ' change ds_ck.
            ds_.Tables.Add(ds_ck.Tables("TAP_WorkTeltezo").Copy)
        Catch ex As Exception

        End Try
        ' Both deletes commit together. Re-running the day therefore replaces this person's saved
        ' segments instead of adding a second set. Any PersonID=0 rows are also cleared, so the
        ' PersonID=0 query below finds none.
        ModulClass.cExecute = New connExecute(adoConn)
        ModulClass.cExecute.BeginTransaction()
        ' XOA TAP_WorkPigeon
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=" & Process_in_Day.PersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'"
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
        ' Holds the machine number of the punch that opened the current segment. It starts empty,
        ' so the first punch with a non-blank machine goes through the changed-machine branch.
        Dim Line_s As String = ""


        Dim TimeSV As DateTime, TimeEV As DateTime

        ' #12:00:00 AM# is the default DateTime, so an unset clock-in falls back to the shift
        ' start. For example, no clock-in with a shift starting at 08:00 gives TimeSV = 08:00.
        If Process_in_Day.Time_in <> #12:00:00 AM# Then
            TimeSV = Process_in_Day.Time_in
        Else
            TimeSV = Shift_in_Day1.TimeIn
        End If
        If Process_in_Day.Time_Out <> #12:00:00 AM# Then
            TimeEV = Process_in_Day.Time_Out
        Else
            TimeEV = Shift_in_Day1.TimeOut
        End If

        ' Adds the start and end bounds as punches with an empty machine number, so segmentation
        ' always begins at TimeSV and ends at TimeEV. A bound is added only if no punch already
        ' has that exact timestamp.
        Dim dVi As New DataView(ds_.Tables("TAP_WorkTeltezo"))
        If TimeSV <> #12:00:00 AM# Then
            dVi.RowFilter = "  DateInOuT = " & ConvertDateTimeRowFilter(TimeSV) & " "
            If dVi.Count = 0 Then
                drNew = ds_.Tables("TAP_WorkTeltezo").NewRow
                drNew("DateI") = TimeSV.Date
                drNew("DateInout") = TimeSV
                drNew("MachineNo") = ""
                ds_.Tables("TAP_WorkTeltezo").Rows.Add(drNew)
            End If
        End If
        If TimeEV <> #12:00:00 AM# Then
            dVi.RowFilter = "  DateInOuT = " & ConvertDateTimeRowFilter(TimeEV) & " "
            If dVi.Count = 0 Then
                drNew = ds_.Tables("TAP_WorkTeltezo").NewRow
                drNew("DateI") = TimeSV.Date
                drNew("DateInout") = TimeEV
                drNew("MachineNo") = ""
                ds_.Tables("TAP_WorkTeltezo").Rows.Add(drNew)
            End If
        End If
        Dim Store As String = ""

        ' Selects the punches from TimeSV to TimeEV inclusive, sorted by time. Store is empty
        ' here, so it adds nothing to the filter.
        sqlStr = " ( DateInOut >= '" & ConvertDateTimeF(TimeSV) & "' and    DateInOut <= '" & ConvertDateTimeF(TimeEV) & "' " & Store & ")" & _
                 "  or ( DateInOut = '" & ConvertDateTimeF(TimeSV) & "'  or DateInOut = '" & ConvertDateTimeF(TimeEV) & "'     ) "
        draTime = ds_.Tables("TAP_WorkTeltezo").Select(sqlStr, "DateInOut")
        Dim dtPigeon As New DataTable
        ' Adding the table fails if it already exists in ds_Table, and that error is ignored. In
        ' either case it is then cleared and refilled below.
        Try
            dtPigeon.TableName = "TAP_WorkPigeon"
            dtPigeon.Columns.Add(New DataColumn("TimeReal_In", GetType(System.DateTime)))
            dtPigeon.Columns.Add(New DataColumn("TimeReal_Out", GetType(System.DateTime)))
            ds_Table.Tables.Add(dtPigeon)
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception

        End Try
        ' PersonID=0 rows were deleted and committed above, so this query returns columns and no
        ' data. TypeOT and WH come back as empty text columns, which the code below uses as
        ' per-segment scratch fields.
        sqlStr = "SELECT  TAP_WorkPigeon.*  ,'' as TypeOT , '' as WH FROM TAP_WorkPigeon Where PersonID=0"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)


        ' A Time_S of Nothing means no segment is open yet. In practice this is true only before
        ' the first punch, because every later punch closes one segment and opens the next.
        Dim Time_S As DateTime, Time_E As DateTime
        Time_S = Nothing
        Time_E = Nothing
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        ' MEMO12: Xet ManchineNoForecenter co phai San pham or Line hay ko

        Dim dvWorkCenter As New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))
        ' True only while a segment start has no end. After the loop it stays true only when
        ' exactly one punch was selected.
        Dim CheckAdd As Boolean = False
        ' Running sequence number across the created rows, starting at 1. It is later used to trim
        ' overtime from the latest segment backwards.
        Dim Group_2 As Integer = 1
        '----------------
        If draTime.Length > 0 Then
            ' Each punch after the first closes the open segment and reopens a new one at the same
            ' instant, so segments are contiguous. Punches at 07:00, 11:00, 13:00 and 17:00 give
            ' rows 07:00-11:00, 11:00-13:00 and 13:00-17:00. The final punch opens nothing,
            ' because CheckAdd is False by then.
            For IC = 0 To draTime.Length - 1
                ' Both branches close the segment the same way and tag it using Line_s, the
                ' machine of the punch that opened it. They differ only in the fallback used when
                ' no mapping is found.
                If draTime(IC)("MachineNo") & "" <> Line_s Then
                    If Time_S = Nothing Then
                        Time_S = draTime(IC)("DateInOut")
                        Time_E = Nothing
                        CheckAdd = True
                    Else
                        Time_E = draTime(IC)("DateInOut")
                        drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        drNew("PersonID") = Process_in_Day.PersonID
                        drNew("work_Date") = Process_in_Day.WorkDay.Date
                        drNew("Work_TimeS") = Format(Time_S, "HH:mm")
                        drNew("Work_TimeE") = Format(Time_E, "HH:mm")
                        drNew("TimeReal_In") = Time_S
                        drNew("TimeReal_Out") = Time_E
                        dvWorkCenter.Sort = "ManchineNoforWorkCenter"
                        ' Line_s contains no wildcard, so the LIKE only matches a
                        ' ManchineNoforWorkCenter equal to it. The first match in sort order
                        ' supplies the ID.
                        dvWorkCenter.RowFilter = "ManchineNoforWorkCenter like '" & Line_s & "'"
                        If dvWorkCenter.Count > 0 And Line_s <> "" Then
                            drNew("TAM_GroupProduct1ID") = dvWorkCenter(0)("ID")
                        Else
                            ' Without a mapping, a numeric machine number is used directly as the
                            ' group. "5" gives 5, while "A1" has a Val of 0 and gives 1.
                            If Val(Line_s & "") > 0 Then
                                drNew("TAM_GroupProduct1ID") = Val(Line_s & "")
                            Else
                                drNew("TAM_GroupProduct1ID") = 1
                            End If
                        End If
                        drNew("TAM_GroupProduct2ID") = Group_2
                        Group_2 += 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
                        Time_S = draTime(IC)("DateInOut")
                        Time_E = Nothing
                        CheckAdd = False
                    End If

                    ' Updated only after the row is added, so the closed segment keeps the
                    ' previous machine. The new open segment takes this punch's machine.
                    Line_s = draTime(IC)("MachineNo") & ""
                Else
                    If Time_S = Nothing Then
                        Time_S = draTime(IC)("DateInOut")
                        Time_E = Nothing
                        CheckAdd = True
                    Else

                        Time_E = draTime(IC)("DateInOut")
                        drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        drNew("PersonID") = Process_in_Day.PersonID
                        drNew("work_Date") = Process_in_Day.WorkDay.Date
                        drNew("Work_TimeS") = Format(Time_S, "HH:mm")
                        drNew("Work_TimeE") = Format(Time_E, "HH:mm")
                        drNew("TimeReal_In") = Time_S
                        drNew("TimeReal_Out") = Time_E
                        dvWorkCenter.Sort = "ManchineNoforWorkCenter"
                        dvWorkCenter.RowFilter = "ManchineNoforWorkCenter like '" & Line_s & "'"

                        If dvWorkCenter.Count > 0 And Line_s <> "" Then
                            drNew("TAM_GroupProduct1ID") = dvWorkCenter(0)("ID")
                        Else
                            drNew("TAM_GroupProduct1ID") = 1
                        End If
                        drNew("TAM_GroupProduct2ID") = Group_2
                        Group_2 += 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
                        Time_S = draTime(IC)("DateInOut")
                        Time_E = Nothing
                        CheckAdd = False
                    End If

                End If
            Next
            ' Only one punch was selected, so a row is added with just a start time. TimeReal_Out
            ' stays empty, and reading it as a DateTime in the minutes loop throws. That row
            ' therefore gets no WorkH or OT from that loop.
            If CheckAdd = True Then

                drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                drNew("PersonID") = Process_in_Day.PersonID
                drNew("work_Date") = Process_in_Day.WorkDay.Date
                drNew("Work_TimeS") = Format(Time_S, "HH:mm")
                drNew("TimeReal_In") = Time_S

                dvWorkCenter.Sort = "ManchineNoforWorkCenter"
                dvWorkCenter.RowFilter = "ManchineNoforWorkCenter like '" & Line_s & "'"
                If dvWorkCenter.Count > 0 And Line_s <> "" Then
                    drNew("TAM_GroupProduct1ID") = dvWorkCenter(0)("ID")
                Else
                    drNew("TAM_GroupProduct1ID") = 1
                End If
                drNew("TAM_GroupProduct2ID") = Group_2
                Group_2 += 1
                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
                Time_S = Nothing
                Time_E = Nothing
            End If
        End If
        '--------------------------------------------------------
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count = 0 Then
            drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
            drNew("PersonID") = Process_in_Day.PersonID
            drNew("work_Date") = Process_in_Day.WorkDay.Date
            If Process_in_Day.Time_in = Nothing And Process_in_Day.Time_Out = Nothing Then
                drNew("Work_TimeS") = "00:00"
                drNew("Work_TimeE") = "00:00"
                drNew("Work_TimeTotal") = "00:00"
            End If
            If Process_in_Day.Time_in <> Nothing Then
                drNew("Work_TimeS") = Format(Process_in_Day.Time_in, "HH:mm")
                drNew("TimeReal_In") = Process_in_Day.Time_in
                drNew("TimeReal_Out") = Time_E
            End If
            If Process_in_Day.Time_Out <> Nothing Then
                drNew("Work_TimeE") = Format(Process_in_Day.Time_Out, "HH:mm")
                drNew("TimeReal_Out") = Process_in_Day.Time_Out
            End If
            drNew("TAM_GroupProduct1ID") = 1
            drNew("TAM_GroupProduct2ID") = Group_2
            Group_2 += 1
            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
        End If

        sqlStr = ""
        ' For salary type "M", the base is divided by the days per month before the fixed income
        ' share is added. Example: base 2600000, 26 days, CKIncomFix 260000, HP_PersonID 480 gives
        ' (100000 + 10000) / 480 ≈ 229.17. This Rate_Pay is later multiplied by minute counts and
        ' by ACC_TotalTime.
        If drEmp("TypeProcessSalary") = "M" Then
            iRate = BaseOTperHour_Minute() / Companysetup.Dayper_Month
        Else
            iRate = BaseOTperHour_Minute()
        End If

        iRate = iRate + CKIncomFix() / Companysetup.Dayper_Month
        iRate = iRate / Companysetup.HP_PersonID
        Dim Rate_Pay As Double = iRate

        '----------------------------------------------------------------------------
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then
            Dim T1, T2 As DateTime
            Dim UnBreakH As Integer
            ' Break length in minutes, for example 60 for a 12:00 to 13:00 break. It is subtracted
            ' in full when a segment spans the whole break.
            UnBreakH = Shift_in_Day1.TimebreakE.Subtract(Shift_in_Day1.TimebreakS).TotalMinutes
            Dim Total_InOut As Integer = 0
            ' Each segment gets its own Try. A row whose times cannot be read as DateTime is
            ' skipped without stopping the rest.
            For Each drNew In ds_Table.Tables("TAP_WorkPigeon").Rows

                Dim h1 As Double = 0, h2 As Double = 0, h3 As Double = 0, h4 As Double = 0, h5 As Double = 0
                Try


                    T1 = drNew("TimeReal_In")
                    T2 = drNew("TimeReal_Out")
                    ' T1O and T2O keep the segment's raw bounds. T1 and T2 are clipped window by
                    ' window, and T2 is reset from T2O before each later window.
                    Dim T1O As DateTime = drNew("TimeReal_In")
                    Dim T2O As DateTime = drNew("TimeReal_Out")

                    'xu ly overot
                    Process_in_Day.OTP1 = 0
                    Process_in_Day.OTP2 = 0
                    Process_in_Day.OTP3 = 0
                    Process_in_Day.OTP4 = 0
                    Process_in_Day.OTP5 = 0
                    ' On days other than "N", the whole segment is treated as overtime. It is
                    ' split into windows: before the shift, the morning (shift start to break
                    ' start) and the afternoon (break end to shift end). Post-shift overtime comes
                    ' from RequiemOTE. On "N" days, ordinary minutes are counted, and only the
                    ' time before and after the shift goes to overtime.
                    If Process_in_Day.TypeOT <> "N" Then
                        If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then

                            ' Pre-shift window, used only when the requested OT start is before
                            ' the shift. Example: segment 06:00-11:00, shift starting 08:00,
                            ' request 06:30-08:00 gives overtime from 06:30 to 08:00 and TypeOT
                            ' "1".
                            If T1O < Shift_in_Day1.TimeIn Then

                                If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                    If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then

                                        If T1O < Process_in_Day.RequiemOTS_In Then T1O = Process_in_Day.RequiemOTS_In

                                        'xu ly xet overlap trong kg ot

                                        If T2 > Process_in_Day.RequiemOTS_Out Then T2 = Process_in_Day.RequiemOTS_Out

                                        'end overlap


                                        If T1O < T2 Then
                                            Cal_OT_person.Cal_ROT_Plan(T1O, T2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            drNew("TypeOT") = "1"
                                        End If
                                    End If
                                End If

                            End If

                            ' Morning window. Example: segment 07:00-11:00, shift 08:00 with a
                            ' 12:00 break gives 08:00-11:00. Each window that applies overwrites
                            ' TypeOT, so the row keeps the code of the last one.
                            If T1 <= Shift_in_Day1.TimebreakS Then
                                T2 = T2O

                                If T1 < Process_in_Day.RequiemOTS_In Then T1 = Process_in_Day.RequiemOTS_In
                                'xet start OT
                                If T1 < Shift_in_Day1.TimeIn Then T1 = Shift_in_Day1.TimeIn
                                If T2 > Shift_in_Day1.TimebreakS Then T2 = Shift_in_Day1.TimebreakS

                                If T1 < T2 Then
                                    Cal_OT_person.Cal_ROT_Plan(T1, T2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    drNew("TypeOT") = "2"
                                End If
                            End If
                            ' Afternoon window, using <= so that equal bounds still call
                            ' Cal_ROT_Plan with a zero-length span. T1 may already have been
                            ' raised by the morning window.
                            If T2O > Shift_in_Day1.TimebreakE Then
                                T2 = T2O
                                If T1 < Shift_in_Day1.TimebreakE Then T1 = Shift_in_Day1.TimebreakE
                                If T2 > Shift_in_Day1.TimeOut Then T2 = Shift_in_Day1.TimeOut
                                If T1 <= T2 Then
                                    Cal_OT_person.Cal_ROT_Plan(T1, T2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    drNew("TypeOT") = "3"
                                End If
                            End If

                        End If

                        If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then

                            ' Example: segment 13:00-19:30, shift ending 17:00, request
                            ' 17:30-19:00. T1 becomes 17:30 and T2O is capped at 19:00, giving a
                            ' 90-minute window with TypeOT "4".
                            If T2O > Shift_in_Day1.TimeOut And Process_in_Day.RequiemOTE_Out > Shift_in_Day1.TimeOut Then
                                If T1 < Shift_in_Day1.TimeOut Then T1 = Shift_in_Day1.TimeOut
                                If T1 < Process_in_Day.RequiemOTE_In Then T1 = Process_in_Day.RequiemOTE_In

                                T2 = T2O
                                If T2 > Process_in_Day.RequiemOTE_Out Then T2O = Process_in_Day.RequiemOTE_Out
                                If T1 < T2O Then
                                    Cal_OT_person.Cal_ROT_Plan(T1, T2O, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    drNew("TypeOT") = "4"
                                End If

                            End If
                        End If
                    Else

                        ' Same pre-shift overtime rule as on non-"N" days. It is applied before
                        ' the ordinary minutes are counted.
                        If T1O < Shift_in_Day1.TimeIn Then
                            If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then

                                    If T1O < Process_in_Day.RequiemOTS_In Then T1O = Process_in_Day.RequiemOTS_In

                                    'xu ly xet overlap trong kg ot

                                    If T2 > Process_in_Day.RequiemOTS_Out Then T2 = Process_in_Day.RequiemOTS_Out

                                    'end overlap


                                    If T1O < T2 Then
                                        Cal_OT_person.Cal_ROT_Plan(T1O, T2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        drNew("TypeOT") = "1"
                                    End If
                                End If
                            End If

                        End If

                        ' When the HA leave flag is set, time before break end is not counted as
                        ' work. When HB is set, time after break end is not counted.
                        If T1 < Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HA = True Then
                            T1 = Shift_in_Day1.TimebreakE
                        End If
                        If T2O > Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HB = True Then
                            T2O = Shift_in_Day1.TimebreakE
                        End If
                        If T1 < Shift_in_Day1.TimeIn Then T1 = Shift_in_Day1.TimeIn

                        ' A start that falls inside the break is moved to break end, so the break
                        ' is never counted as work.
                        If T1 > Shift_in_Day1.TimebreakS And T1 < Shift_in_Day1.TimebreakE Then T1 = Shift_in_Day1.TimebreakE

                        If T2O < Shift_in_Day1.TimeIn Then T2O = Shift_in_Day1.TimeIn

                        ' The end is capped at the shift end. Example: 08:00 to 17:30 with the
                        ' shift ending at 17:00 gives 540 minutes before the break is removed.
                        If T2O > Shift_in_Day1.TimeOut Then
                            Dim span1 As TimeSpan = Shift_in_Day1.TimeOut - T1
                            Total_InOut = span1.TotalMinutes
                        Else
                            Dim span1 As TimeSpan = T2O - T1
                            Total_InOut = span1.TotalMinutes
                        End If


                        ' A segment spanning the break loses the whole break, so 540 becomes 480.
                        ' One ending inside the break loses only the part after break start:
                        ' 08:00-12:30 with a 12:00 break gives 270 - 30 = 240.
                        If T1 <= Shift_in_Day1.TimebreakS AndAlso T2O > Shift_in_Day1.TimebreakE Then
                            '19/9/2023 update code nghi trua
                            Total_InOut -= UnBreakH
                        ElseIf T1 <= Shift_in_Day1.TimebreakS AndAlso T2O > Shift_in_Day1.TimebreakS Then
                            Total_InOut -= (T2O - Shift_in_Day1.TimebreakS).TotalMinutes
                        End If


                        ' Example: a segment from 18:00 to 19:00 with the shift ending at 17:00
                        ' computes 17:00 - 18:00 = -60, which becomes 0.
                        If Total_InOut < 0 Then Total_InOut = 0
                        If T2O > Shift_in_Day1.TimeOut Then

                            If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then
                                ' An end before the requested OT start gives no post-shift
                                ' overtime. Otherwise the overlap with the request is counted.
                                If T2O < Process_in_Day.RequiemOTE_In Then
                                Else
                                    If T2O > Process_in_Day.RequiemOTE_Out Then T2O = Process_in_Day.RequiemOTE_Out
                                    If T1 < Process_in_Day.RequiemOTE_In Then T1 = Process_in_Day.RequiemOTE_In

                                    If T1 < T2O Then
                                        Cal_OT_person.Cal_ROT_Plan(T1, T2O, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)

                                        drNew("TypeOT") = "4"
                                    End If
                                End If
                            End If

                        End If
                    End If

                    ' WorkH holds minutes. OT1H to OT5H take whatever Cal_ROT_Plan left in OTP1 to
                    ' OTP5 for this segment.
                    drNew("RateMoney") = Rate_Pay.ToString("0.00")
                    drNew("WorkH") = Total_InOut
                    drNew("OT1H") = Process_in_Day.OTP1
                    drNew("OT2H") = Process_in_Day.OTP2
                    drNew("OT3H") = Process_in_Day.OTP3
                    drNew("OT4H") = Process_in_Day.OTP4
                    drNew("OT5H") = Process_in_Day.OTP5
                Catch ex As Exception

                End Try
            Next


        End If


        Dim ot1t As Integer = 0, ot2T As Integer = 0, ot3t As Integer = 0, ot4T As Integer = 0, ot5T As Integer = 0
        Dim OT1A As Integer = 0, OT2A As Integer = 0, OT3A As Integer = 0, OT4A As Integer = 0, OT5A As Integer = 0
        Dim T_1 As DateTime, T_2 As DateTime, T_1O As DateTime, T_2O As DateTime
        '-----------------------------------------------------------------
        '-Tinh lai Gio lam np_move vao Time unitnimit
        For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
            ot1t += Val(dr("OT1H") & "")
            ot2T += Val(dr("OT2H") & "")
            ot3t += Val(dr("OT3H") & "")
            ot4T += Val(dr("OT4H") & "")
            ot5T += Val(dr("OT5H") & "")
            dr("WH") = 0
            If Process_in_Day.TypeOT <> "N" Then

                Try
                    T_1 = dr("TimeReal_In")
                    T_2 = dr("TimeReal_Out")
                    T_1O = dr("TimeReal_In")
                    T_2O = dr("TimeReal_Out")
                Catch ex As Exception

                End Try

                Try
                    If T_1 <= Shift_in_Day1.TimebreakS Then
                        T_2 = T_2O

                        If T_1 < Process_in_Day.RequiemOTS_In Then T_1 = Process_in_Day.RequiemOTS_In
                        'xet start OT
                        If T_1 < Shift_in_Day1.TimeIn Then T_1 = Shift_in_Day1.TimeIn

                        If T_2 > Shift_in_Day1.TimebreakS Then T_2 = Shift_in_Day1.TimebreakS

                        If T_1 < T_2 Then
                            dr("WH") = (T_2 - T_1).TotalMinutes
                        End If
                    End If
                Catch ex As Exception

                End Try

                Try
                    If T_2O > Shift_in_Day1.TimebreakE Then


                        T_2 = T_2O
                        If T_1 < Shift_in_Day1.TimebreakE Then T_1 = Shift_in_Day1.TimebreakE
                        If T_2 > Shift_in_Day1.TimeOut Then T_2 = Shift_in_Day1.TimeOut


                        If T_1 <= T_2 Then
                            If T_1 < T_2 Then
                                dr("WH") = Val(dr("WH") & "") + (T_2 - T_1).TotalMinutes
                            End If
                        End If

                    End If
                Catch ex As Exception

                End Try

            End If
        Next

        ' When the day total is larger than the segment sum, the shortfall is kept so it can be
        ' added to the group-1 row below. Example: OTH1 120 with segments summing to 90 gives 30.
        ' A surplus leaves 0 here and is trimmed later.
        If Process_in_Day.OTH1 - ot1t > 0 Then
            ot1t = Process_in_Day.OTH1 - ot1t
        Else
            If Process_in_Day.OTH1 - ot1t < 0 Then OT1A = ot1t - Process_in_Day.OTH1
            ot1t = 0
        End If
        If Process_in_Day.OTH2 - ot2T > 0 Then
            ot2T = Process_in_Day.OTH2 - ot2T
        Else
            If Process_in_Day.OTH2 - ot2T < 0 Then OT2A = ot2T - Process_in_Day.OTH2
            ot2T = 0
        End If
        If Process_in_Day.OTH3 - ot3t > 0 Then
            ot3t = Process_in_Day.OTH3 - ot3t
        Else
            If Process_in_Day.OTH3 - ot3t < 0 Then OT3A = ot3t - Process_in_Day.OTH3
            ot3t = 0
        End If
        If Process_in_Day.OTH4 - ot4T > 0 Then
            ot4T = Process_in_Day.OTH4 - ot4T
        Else
            If Process_in_Day.OTH4 - ot4T < 0 Then OT4A = ot4T - Process_in_Day.OTH4
            ot4T = 0
        End If

        If Process_in_Day.OTH5 - ot5T > 0 Then
            ot5T = Process_in_Day.OTH5 - ot5T
        Else
            If Process_in_Day.OTH5 - ot5T < 0 Then OT5A = ot5T - Process_in_Day.OTH5
            ot5T = 0
        End If


        '----------Update ACC pay vao dong DL

        dVi = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
        dVi.Sort = "TAM_GroupProduct1ID"
        Dim Idx As Integer = dVi.Find(1)

        If Idx >= 0 Then
            dVi(Idx)("Absent") = Val(Process_in_Day.C_Dec & "")
            dVi(Idx)("LeaveI") = Val(Process_in_Day.TLeaveI & "")
            dVi(Idx)("LeaveD") = Val(Process_in_Day.TLeaveD & "")
            dVi(Idx)("Late") = Val(Process_in_Day.Late_Total & "")
            dVi(Idx)("Beforce") = Val(Process_in_Day.Beforce_Total & "")

            dVi(Idx)("OT1H") = Val(dVi(Idx)("OT1H") & "") + ot1t
            dVi(Idx)("OT2H") = Val(dVi(Idx)("OT2H") & "") + ot2T
            dVi(Idx)("OT3H") = Val(dVi(Idx)("OT3H") & "") + ot3t
            dVi(Idx)("OT4H") = Val(dVi(Idx)("OT4H") & "") + ot4T
            dVi(Idx)("OT5H") = Val(dVi(Idx)("OT5H") & "") + ot5T
            dVi(Idx)("InCom1") = 0
            dVi(Idx)("InCom2") = 0

            ' When LoginTime.TypeProcess is EmName_VB.P176_dranobex, S1 and S2 are zero instead of
            ' the day's food and wage amounts.
            If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                dVi(Idx)("S1") = 0
                dVi(Idx)("S2") = 0
            Else
                dVi(Idx)("S1") = Process_in_Day.Day_Food
                dVi(Idx)("S2") = Process_in_Day.Day_Wages
            End If

            ' ACC depends on TypeOT. For "N" it is HP_PersonID less leave and absence, times
            ' Rate_Pay: 480 - 240 = 240, times 110000 / 480, gives 55000. A negative result
            ' becomes 0. "HD" pays the full HP_PersonID, "H" pays nothing, and other types leave
            ' ACC unset.
            If Process_in_Day.TypeOT = "N" Then

                dVi(Idx)("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * Rate_Pay, CkDigi)
                dVi(Idx)("ACC_TotalTime") = (Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec))
                If dVi(Idx)("ACC_Pay") < 0 Then
                    dVi(Idx)("ACC_Pay") = 0
                    dVi(Idx)("ACC_TotalTime") = 0
                End If
            End If
            If Process_in_Day.TypeOT = "HD" Then
                dVi(Idx)("ACC_Pay") = Format((Companysetup.HP_PersonID) * Rate_Pay, CkDigi)
                dVi(Idx)("ACC_TotalTime") = (Companysetup.HP_PersonID)
            End If
            If Process_in_Day.TypeOT = "H" Then
                dVi(Idx)("ACC_Pay") = 0
                dVi(Idx)("ACC_TotalTime") = 0
            End If
        Else
            ' A row with group 1 is added here because none exists. Its TAM_GroupProduct2ID is 0,
            ' so it is the last row visited by the descending trim below.
            drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
            drNew("PersonID") = Process_in_Day.PersonID
            drNew("work_Date") = Process_in_Day.WorkDay.Date
            drNew("Work_TimeS") = Format(Time_S, "00:00")
            drNew("Work_TimeE") = Format(Time_S, "00:00")
            drNew("Work_TimeTotal") = Format(Time_S, "00:00")
            drNew("TAM_GroupProduct1ID") = 1
            drNew("TAM_GroupProduct2ID") = 0
            drNew("Absent") = Val(Process_in_Day.C_Dec & "")
            drNew("LeaveI") = Val(Process_in_Day.TLeaveI & "")
            drNew("LeaveD") = Val(Process_in_Day.TLeaveD & "")
            drNew("Late") = Val(Process_in_Day.Late_Total & "")
            drNew("Beforce") = Val(Process_in_Day.Beforce_Total & "")

            drNew("OT1H") = ot1t
            drNew("OT2H") = ot2T
            drNew("OT3H") = ot3t
            drNew("OT4H") = ot4T
            drNew("OT5H") = ot5T
            drNew("InCom1") = 0
            drNew("InCom2") = 0
            drNew("S1") = Process_in_Day.Day_Food
            drNew("S2") = Process_in_Day.Day_Wages

            If Process_in_Day.TypeOT = "N" Then

                drNew("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * Rate_Pay, CkDigi)
                drNew("ACC_TotalTime") = (Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec))
                If drNew("ACC_Pay") < 0 Then
                    drNew("ACC_Pay") = 0
                    drNew("ACC_TotalTime") = 0
                End If
            End If
            If Process_in_Day.TypeOT = "HD" Then
                drNew("ACC_Pay") = Format((Companysetup.HP_PersonID) * Rate_Pay, CkDigi)
                drNew("ACC_TotalTime") = (Companysetup.HP_PersonID)
            End If
            If Process_in_Day.TypeOT = "H" Then
                drNew("ACC_Pay") = 0
                drNew("ACC_TotalTime") = 0
            End If
            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
        End If
        ' Sums again after the top-up. Any amount above a day total becomes the excess to remove.
        ' Example: OTH1 120 with segments summing to 150 gives ot1t = 30.
        ot1t = 0
        ot2T = 0
        ot3t = 0
        ot4T = 0
        ot5T = 0

        For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
            ot1t += Val(dr("OT1H") & "")
            ot2T += Val(dr("OT2H") & "")
            ot3t += Val(dr("OT3H") & "")
            ot4T += Val(dr("OT4H") & "")
            ot5T += Val(dr("OT5H") & "")

        Next
        If Process_in_Day.OTH1 < ot1t Then ot1t -= Process_in_Day.OTH1 Else ot1t = 0
        If Process_in_Day.OTH2 < ot2T Then ot2T -= Process_in_Day.OTH2 Else ot2T = 0
        If Process_in_Day.OTH3 < ot3t Then ot3t -= Process_in_Day.OTH3 Else ot3t = 0
        If Process_in_Day.OTH4 < ot4T Then ot4T -= Process_in_Day.OTH4 Else ot4T = 0
        If Process_in_Day.OTH5 < ot5T Then ot5T -= Process_in_Day.OTH5 Else ot5T = 0

        If ot1t + ot2T + ot3t + ot4T + ot5T > 0 Then
            dVi = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
            dVi.Sort = "TAM_GroupProduct2ID  desc"

            ' Removes the excess from the highest Group_2 first, working back. Example: an excess
            ' of 30, with the last row at OT1H 20 and the one before at 60, leaves those rows at 0
            ' and 50.
            For Each drN In dVi
                If ot1t > 0 Then
                    If drN("OT1H") >= ot1t Then
                        drN("OT1H") = drN("OT1H") - ot1t
                        ot1t = 0
                    Else
                        ot1t = ot1t - drN("OT1H")
                        drN("OT1H") = 0
                    End If
                End If
                If ot2T > 0 Then
                    If drN("OT2H") >= ot2T Then
                        drN("OT2H") = drN("OT2H") - ot2T
                        ot2T = 0
                    Else
                        ot2T = ot2T - drN("OT2H")
                        drN("OT2H") = 0
                    End If

                End If
                If ot3t > 0 Then
                    If drN("OT3H") >= ot3t Then
                        drN("OT3H") = drN("OT3H") - ot3t
                        ot3t = 0
                    Else
                        ot3t = ot3t - drN("OT3H")
                        drN("OT3H") = 0
                    End If
                End If
                If ot4T > 0 Then
                    If drN("OT4H") >= ot4T Then
                        drN("OT4H") = drN("OT4H") - ot4T
                        ot4T = 0
                    Else
                        ot4T = ot4T - drN("OT4H")
                        drN("OT4H") = 0
                    End If
                End If

                'Ot 5
                If ot5T > 0 Then
                    If drN("OT5H") >= ot5T Then
                        drN("OT5H") = drN("OT5H") - ot5T
                        ot5T = 0
                    Else
                        ot5T = ot5T - drN("OT5H")
                        drN("OT5H") = 0
                    End If
                End If
            Next
        End If
        Dim AllAmount As Double = 0
        Dim RateOT As String = ""
        ' The insert command is built once and kept in a field, so later calls reuse it. The
        ' values set below for @p1 to @p30 follow the column order of this statement.
        If cExeSaveProject Is Nothing Then
            cExeSaveProject = New connExecute(adoConn)
            cmdsqlStr = "Insert into TAP_WorkPigeon (  PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeS, Work_TimeE, Work_TimeTotal " & _
                       ",WorkH,OT1H,OT2H,OT3H,OT4H,OT5H " & _
                       ",LeaveI,LeaveD,Absent,Late,Beforce,WorkB,OT1B,OT2B,OT3B,OT4B,OT5B,S1,S2,InCom1,InCom2,ACC_Pay,ACC_TotalTime) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cExeSaveProject.sqlStr = cmdsqlStr
            cExeSaveProject.cmdConnection()
        End If
        ' All rows for the day are inserted under one transaction. CommitNoClose lets the kept
        ' command be used again on the next call.
        cExeSaveProject.BeginTransaction()
        cExeSaveProject.Transaction()
        For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
            cExeSaveProject.sqlParameter_Value("@p1", "NM", Process_in_Day.PersonID)
            cExeSaveProject.sqlParameter_Value("@p2", "D", dr("work_Date"))
            cExeSaveProject.sqlParameter_Value("@p3", "NM", dr("TAM_GroupProduct1ID"))
            cExeSaveProject.sqlParameter_Value("@p4", "NM", dr("TAM_GroupProduct2ID"))
            If dr("Work_TimeS") & "" = "00:00" And dr("Work_TimeE") & "" = "00:00" Then
                cExeSaveProject.sqlParameter_Value("@p5", "NV", "")
                cExeSaveProject.sqlParameter_Value("@p6", "NV", "")
                cExeSaveProject.sqlParameter_Value("@p7", "NV", "")
            Else
                cExeSaveProject.sqlParameter_Value("@p5", "NV", dr("Work_TimeS") & "")
                cExeSaveProject.sqlParameter_Value("@p6", "NV", dr("Work_TimeE") & "")
                Try
                    ' WorkH minutes become "hours:minutes". For example, 485 gives 485 \ 60 = 8
                    ' and 485 Mod 60 = 5, which is "8:05".
                    dr("Work_TimeTotal") = (Val(dr("WorkH") & "") \ 60) & ":" & Format(Val(dr("WorkH") & "") Mod 60, "00")
                Catch ex As Exception
                    dr("Work_TimeTotal") = "0:00"
                End Try
                cExeSaveProject.sqlParameter_Value("@p7", "NV", dr("Work_TimeTotal") & "")
            End If

            cExeSaveProject.sqlParameter_Value("@p8", "I", Val(dr("WorkH") & ""))
            cExeSaveProject.sqlParameter_Value("@p9", "F", Val(dr("OT1H") & ""))
            cExeSaveProject.sqlParameter_Value("@p10", "F", Val(dr("OT2H") & ""))
            cExeSaveProject.sqlParameter_Value("@p11", "F", Val(dr("OT3H") & ""))
            cExeSaveProject.sqlParameter_Value("@p12", "F", Val(dr("OT4H") & ""))
            cExeSaveProject.sqlParameter_Value("@p13", "F", Val(dr("OT5H") & ""))
            cExeSaveProject.sqlParameter_Value("@p14", "F", Val(dr("LeaveI") & ""))
            cExeSaveProject.sqlParameter_Value("@p15", "F", Val(dr("LeaveD") & ""))
            cExeSaveProject.sqlParameter_Value("@p16", "F", Val(dr("Absent") & ""))
            cExeSaveProject.sqlParameter_Value("@p17", "F", Val(dr("Late") & ""))
            cExeSaveProject.sqlParameter_Value("@p18", "F", Val(dr("Beforce") & ""))


            ' Amounts are minutes times Rate_Pay, with each OT band also multiplied by its
            ' LoginTime factor. Example: OT1H 60, Rate_Pay 229.17 and an OT1 of "1.5" give about
            ' 20625.3 before CkDigi formatting.
            cExeSaveProject.sqlParameter_Value("@p19", "F", Format(Val(dr("WorkH") & "") * Rate_Pay, CkDigi))
            cExeSaveProject.sqlParameter_Value("@p20", "F", Format(Val(dr("OT1H") & "") * Rate_Pay * Val(LoginTime.OT1), CkDigi))
            cExeSaveProject.sqlParameter_Value("@p21", "F", Format(Val(dr("OT2H") & "") * Rate_Pay * Val(LoginTime.OT2), CkDigi))
            cExeSaveProject.sqlParameter_Value("@p22", "F", Format(Val(dr("OT3H") & "") * Rate_Pay * Val(LoginTime.OT3), CkDigi))
            cExeSaveProject.sqlParameter_Value("@p23", "F", Format(Val(dr("OT4H") & "") * Rate_Pay * Val(LoginTime.OT4), CkDigi))
            cExeSaveProject.sqlParameter_Value("@p24", "F", Format(Val(dr("OT5H") & "") * Rate_Pay * Val(LoginTime.OT5), CkDigi))

            cExeSaveProject.sqlParameter_Value("@p25", "F", Val(dr("S1") & ""))
            cExeSaveProject.sqlParameter_Value("@p26", "F", Val(dr("S2") & ""))
            cExeSaveProject.sqlParameter_Value("@p27", "F", Val(dr("InCom1") & ""))
            cExeSaveProject.sqlParameter_Value("@p28", "F", Val(dr("InCom2") & ""))

            cExeSaveProject.sqlParameter_Value("@p29", "F", Val(dr("ACC_Pay") & ""))
            cExeSaveProject.sqlParameter_Value("@p30", "F", Val(dr("ACC_TotalTime") & ""))

            cExeSaveProject.ExecuteNonQuery()
        Next
        cExeSaveProject.CommitNoClose()

        ' OTP1 to OTP5 served as per-segment scratch space. They are cleared so that no value from
        ' this day is left in Process_in_Day.
        Process_in_Day.OTP1 = 0
        Process_in_Day.OTP2 = 0
        Process_in_Day.OTP3 = 0
        Process_in_Day.OTP4 = 0
        Process_in_Day.OTP5 = 0


    End Sub


End Class
