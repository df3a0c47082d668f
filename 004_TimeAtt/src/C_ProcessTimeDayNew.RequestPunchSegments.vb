' Rebuilds one employee's stored work segments in TAP_WorkPigeon for a single work day, using the
' day's clock punches and cost-center requests, then prices regular and overtime minutes per
' segment. The punches in ds_ are refreshed from ds_ck, and request start and end times are merged
' in as tagged punches. Runs of punches from the same machine are collapsed, and each pair of
' consecutive punches becomes one segment charged to a cost center. Per-segment OT comes from
' Cal_OT_person.Cal_ROT_Plan through the OTP1..OTP5 fields of Process_in_Day, while the day's
' leave, absence and unassigned OT go on the row of the employee's cost center from drEmp. Option
' Compare Text makes the string comparisons below, such as machine numbers and the TypeOT and
' salary type codes, ignore letter case.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Process_in_Day, Shift_in_Day1, drEmp and the ManchineNoforWorkCenter table in ds_Table must
    ''' be loaded before the call. Old rows for the person and day are deleted and committed first,
    ''' and all new rows are inserted at the end in one separate transaction.
    ''' </summary>
    Private Sub CostCenter_fromMachine_CenterFamily()

        Try
            ' Each of the three steps has its own Try so that a missing table does not stop the
            ' next one; the end state is a fresh copy of the punches in ds_ck, so request marks
            ' added below do not build up in ds_ck across calls.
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


        'Xóa công của vào ngày của nhân viên
        ModulClass.cExecute = New connExecute(adoConn)
        ''Kiem tra du du lieu thi xoa truoc khi cal
        ModulClass.cExecute.BeginTransaction()
        ' The same person and day key is used for the insert at the end, so rerunning a day
        ' replaces its rows instead of adding to them.
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=" & Process_in_Day.PersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'"
        ModulClass.cExecute.sqlStr = cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.Transaction()
        ModulClass.cExecute.ExecuteNonQuery()

        ' The schema-only query further down selects rows with PersonID 0, so any such rows are
        ' removed here to keep that load empty.
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=0"
        ModulClass.cExecute.sqlStr = cmdsqlStr
        ModulClass.cExecute.cmdTxt()
        ModulClass.cExecute.ExecuteNonQuery()


        ' The delete is committed on its own, so it is not undone if the later insert transaction
        ' rolls back.
        ModulClass.cExecute.Commit()
        ModulClass.cExecute = Nothing

        ' & "" turns a Nothing shift into an empty string; a day without a shift exits here with
        ' its old rows already deleted and nothing inserted.
        If Trim(Process_in_Day.ShiftDay & "") = "" Then Exit Sub
        Dim j, max As Integer
        Dim S1 As String = ""

        Dim sM2 As Double

        Dim drW As DataRow
        Dim drT As DataRow
        Dim oM1 As Integer

        Dim dtmIn As DateTime
        ' A Nothing DateTime is DateTime.MinValue, so the test means an in punch was recorded;
        ' without one, the scheduled shift start bounds the punch window instead.
        If Process_in_Day.Time_in <> Nothing Then dtmIn = Process_in_Day.Time_in Else dtmIn = Shift_in_Day1.TimeIn

        Dim dtmOut As DateTime
        ' Same fallback for the end of the window: without an out punch, the scheduled shift end
        ' is used.
        If Process_in_Day.Time_Out <> Nothing Then dtmOut = Process_in_Day.Time_Out Else dtmOut = Shift_in_Day1.TimeOut


        Try
            ' The Try covers the first call, when the table does not yet exist in ds_Table and
            ' Clear would fail on Nothing.
            ds_Table.Tables("TAP_Request_CostCenter").Clear()
        Catch ex As Exception
        End Try
        ' Loads this person's cost-center requests for the work day, matched on the Work_ column.
        sqlStr = "SELECT  TAP_Request_CostCenter.*  FROM TAP_Request_CostCenter Where PersonID=" & Process_in_Day.PersonID & _
        "  and   Work_='" & ConvertDate(Process_in_Day.WorkDay) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Request_CostCenter", False)
        ' Each request adds two marks to the punch list. Its start is tagged "R" plus the
        ' request's CMID, so the segment that begins there is charged to that cost center, and its
        ' end is an untagged punch that closes the segment. Example: a request from 13:00 to 15:00
        ' with CMID 12 yields a punch at 13:00 with MachineNo "R12" and one at 15:00 with an empty
        ' MachineNo.
        For Each drW In ds_Table.Tables("TAP_Request_CostCenter").Rows
            'Xu ly theo R
            ''Xu ly so du lieu sai Date DateSent
            sqlStr = "  DateInOut = '" & ConvertDateTimeF(drW("S_Date")) & "' "
            ' Only a punch at the same time, as formatted by ConvertDateTimeF, counts as a match;
            ' any other time adds a new punch.
            draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")
            If draTime.Length = 0 Then
                drT = ds_.Tables("TAP_TimeInOut").NewRow
                drT("DateI") = Process_in_Day.WorkDay.Date
                drT("DateInout") = drW("S_Date")
                drT("MachineNo") = "R" & drW("CMID")
                ds_.Tables("TAP_TimeInOut").Rows.Add(drT)
            Else
                ' An existing punch at the start time keeps its row but takes the request's tag,
                ' so the same moment is not listed twice.
                draTime(0)("MachineNo") = "R" & drW("CMID")
            End If
            ''Xu ly so du lieu sai
            sqlStr = "  DateInOut = '" & ConvertDateTimeF(drW("E_Date")) & "' "
            draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")
            ' An existing punch at the end time is left as it is, including its own machine
            ' number.
            If draTime.Length = 0 Then
                drT = ds_.Tables("TAP_TimeInOut").NewRow
                drT("DateI") = Process_in_Day.WorkDay.Date
                drT("DateInout") = drW("E_Date")
                drT("MachineNo") = ""
                ds_.Tables("TAP_TimeInOut").Rows.Add(drT)
            End If
        Next

        Dim st As String = ""
        Dim strFilter As String = ""

        If 1 = 1 Then
            'Xu ly theo gio vao ra

            strFilter = " ( DateInOut >= '" & ConvertDateTimeF(dtmIn) & "' and " & _
            "   DateInOut <= '" & ConvertDateTimeF(dtmOut) & "' " & st & ")" & _
            "  or ( DateInOut = '" & ConvertDateTimeF(dtmIn) & "'  or DateInOut = '" & ConvertDateTimeF(dtmOut) & "'     ) "


            ' Works on a copy so the collapse step below can delete rows without touching the
            ' punch table in ds_.
            Dim TmpTime As DataTable = ds_.Tables("TAP_TimeInOut").Copy

            draTime = TmpTime.Select(strFilter, "DateInOut")


            'Tao mot bang bao gom gio vao vao

            Dim TmpWorkT As New DataTable
            Try

                ' On the first call this creates TAP_WorkPigeon in ds_Table with two DateTime
                ' columns. On later calls Add throws because the name is taken, and the existing
                ' table is reused. The insert at the end does not write these columns; they carry
                ' each segment's full timestamps between the passes below.
                With TmpWorkT
                    .TableName = "TAP_WorkPigeon"
                    .Columns.Add(New DataColumn("TimeReal_In", System.Type.GetType("System.DateTime")))
                    .Columns.Add(New DataColumn("TimeReal_Out", System.Type.GetType("System.DateTime")))
                    ds_Table.Tables.Add(TmpWorkT)
                End With
            Catch ex As Exception
            End Try

            Try
                ds_Table.Tables("TAP_WorkPigeon").Clear()
            Catch ex As Exception
            End Try

            ' PersonID 0 rows were deleted above, so this query returns no rows; the table gets
            ' the stored columns plus two blank text columns, TypeOT and WH, used as per-row
            ' scratch values.
            sqlStr = "SELECT  TAP_WorkPigeon.*  ,'' as TypeOT , '' as WH FROM TAP_WorkPigeon Where PersonID=0"
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)
            Dim dtmIn1, dtmOut1 As DateTime

            Dim j1 As Integer

            '08-09-2020 
            S1 = ""
            ' Collapses runs of punches on the same machine. The first and last punch are kept,
            ' and an inner punch is deleted when its MachineNo equals that of the last kept punch.
            ' Example: machines A, A, A, B, B become A, B, B, because the last punch is kept even
            ' though it repeats B. With two or fewer punches nothing is removed and S1 stays
            ' empty.
            If draTime.Length > 2 Then
                For j1 = 0 To draTime.Length - 1
                    If j1 = 0 Or j1 = draTime.Length - 1 Then
                        S1 = draTime(j1)("MachineNo") & ""
                    Else
                        ' S1 is not updated on deletion, so it keeps the machine of the last kept
                        ' punch and a whole run of equal values is removed.
                        If draTime(j1)("MachineNo") & "" = S1 Then
                            draTime(j1).Delete()
                        Else
                            S1 = draTime(j1)("MachineNo") & ""
                        End If
                    End If
                Next
            End If
            ' AcceptChanges makes the deletions final, and running the same filter again yields
            ' the surviving punches in time order. S1 now holds the last punch's machine, which
            ' the first pass of the segment loop compares against.
            TmpTime.AcceptChanges()
            draTime = TmpTime.Select(strFilter, "DateInOut")
            ' One view over the pipe-delimited machine lists, reused for every cost-center lookup
            ' below.
            Dim TmpCenter As New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))
            ' Amin is True while a segment has only been opened, and any close sets it back to
            ' False. It therefore stays True after the loop only when exactly one punch was
            ' selected.
            Dim Amin As Boolean = False
            Dim GroupL As Integer = 1
            ' Pairs consecutive punches into segments: the first punch opens a segment, and each
            ' later punch closes the open one and opens the next at the same time. Both branches
            ' below do the same work except for updating S1, so after each pass S1 is the current
            ' punch's machine and a closed segment is charged to the machine of its starting
            ' punch. Example: 07:30 "R5", 11:00 "", 16:30 "3" give 07:30-11:00 charged via "R5"
            ' and 11:00-16:30 charged via "".
            If draTime.Length > 0 Then
                'AddiN OT
                For j = 0 To draTime.Length - 1
                    If draTime(j)("MachineNo") & "" <> S1 Then
                        ' dtmIn1 starts as Nothing, so only the first punch takes this path; every
                        ' close below reopens the segment at the closing punch.
                        If dtmIn1 = Nothing Then
                            dtmIn1 = draTime(j)("DateInOut")
                            dtmOut1 = Nothing
                            Amin = True
                        Else
                            dtmOut1 = draTime(j)("DateInOut")
                            drW = ds_Table.Tables("TAP_WorkPigeon").NewRow
                            drW("PersonID") = Process_in_Day.PersonID
                            drW("work_Date") = Process_in_Day.WorkDay.Date
                            drW("Work_TimeS") = Format(dtmIn1, "HH:mm")
                            drW("Work_TimeE") = Format(dtmOut1, "HH:mm")


                            drW("TimeReal_In") = dtmIn1
                            drW("TimeReal_Out") = dtmOut1


                            ''''''''''''''''' 2014-04-06
                            TmpCenter.Sort = "ManchineNoforWorkCenter"
                            ' The lists are stored as text with entries between pipes, so wrapping
                            ' S1 in pipes matches whole entries only; "1" does not match "|12|".
                            TmpCenter.RowFilter = "ManchineNoforWorkCenter like '%|" & S1 & "|%'"
                            ' And evaluates both sides; an empty S1 never takes the list match
                            ' even if some list happens to match it.
                            If TmpCenter.Count > 0 And S1 <> "" Then
                                drW("TAM_GroupProduct1ID") = TmpCenter(0)("ID")
                            Else
                                ' Fallback order when no list contains the machine: a numeric
                                ' machine number is used as the cost-center ID itself, then an
                                ' "R"-tagged request mark has the prefix removed, and last the
                                ' employee's cost center from drEmp is used. Example: "R12" gives
                                ' Val 0 at first, then Val("12") = 12; an empty S1 falls through
                                ' to the drEmp value.
                                If Val(S1 & "") > 0 Then drW("TAM_GroupProduct1ID") = S1 Else _
                                              If Val(S1.Replace("R", "") & "") > 0 Then drW("TAM_GroupProduct1ID") = Val(S1.Replace("R", "") & "") _
                                                 Else drW("TAM_GroupProduct1ID") = drEmp("Cmb" & LoginTime.iCm_Cost & "ID")
                            End If
                            ' GroupL numbers the day's segments 1, 2, 3 and so on in the order
                            ' they are added.
                            drW("TAM_GroupProduct2ID") = GroupL
                            GroupL = GroupL + 1

                            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drW)
                            ' The closing punch also starts the next segment, so segments share
                            ' their boundary times and leave no gaps between them.
                            dtmIn1 = draTime(j)("DateInOut")
                            dtmOut1 = Nothing
                            Amin = False
                        End If
                        S1 = draTime(j)("MachineNo") & ""
                    Else

                        If dtmIn1 = Nothing Then
                            dtmIn1 = draTime(j)("DateInOut")
                            dtmOut1 = Nothing
                            Amin = True
                        Else
                            dtmOut1 = draTime(j)("DateInOut")

                            drW = ds_Table.Tables("TAP_WorkPigeon").NewRow
                            drW("PersonID") = Process_in_Day.PersonID
                            drW("work_Date") = Process_in_Day.WorkDay.Date
                            drW("Work_TimeS") = Format(dtmIn1, "HH:mm")
                            drW("Work_TimeE") = Format(dtmOut1, "HH:mm")


                            drW("TimeReal_In") = dtmIn1
                            drW("TimeReal_Out") = dtmOut1

                            ''''''''''''''''' 2014-04-06
                            TmpCenter.Sort = "ManchineNoforWorkCenter"
                            TmpCenter.RowFilter = "ManchineNoforWorkCenter like '%|" & S1 & "|%'"
                            If TmpCenter.Count > 0 And S1 <> "" Then
                                drW("TAM_GroupProduct1ID") = TmpCenter(0)("ID")
                            Else
                                If Val(S1 & "") > 0 Then drW("TAM_GroupProduct1ID") = S1 Else _
                                              If Val(S1.Replace("R", "") & "") > 0 Then drW("TAM_GroupProduct1ID") = Val(S1.Replace("R", "") & "") _
                                                 Else drW("TAM_GroupProduct1ID") = drEmp("Cmb" & LoginTime.iCm_Cost & "ID")
                            End If

                            drW("TAM_GroupProduct2ID") = GroupL
                            GroupL = GroupL + 1
                            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drW)
                            dtmIn1 = draTime(j)("DateInOut")
                            dtmOut1 = Nothing
                            Amin = False
                        End If

                    End If

                Next
                ' Reached only with a single selected punch: that punch becomes a segment with a
                ' start time and no TimeReal_Out.
                If Amin = True Then
                    drW = ds_Table.Tables("TAP_WorkPigeon").NewRow
                    drW("PersonID") = Process_in_Day.PersonID
                    drW("work_Date") = Process_in_Day.WorkDay.Date
                    drW("Work_TimeS") = Format(dtmIn1, "HH:mm")


                    drW("TimeReal_In") = dtmIn1

                    ''''''''''''''''' 2014-04-06
                    TmpCenter.Sort = "ManchineNoforWorkCenter"
                    ' This lookup has no numeric fallback, so a machine missing from every list is
                    ' charged to the employee's cost center from drEmp.
                    TmpCenter.RowFilter = "ManchineNoforWorkCenter like '%|" & S1 & "|%'"
                    If TmpCenter.Count > 0 And S1 <> "" Then
                        drW("TAM_GroupProduct1ID") = TmpCenter(0)("ID")
                    Else
                        drW("TAM_GroupProduct1ID") = drEmp("Cmb" & LoginTime.iCm_Cost & "ID")
                    End If

                    drW("TAM_GroupProduct2ID") = GroupL
                    GroupL = GroupL + 1
                    ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drW)
                    dtmIn1 = Nothing
                    dtmOut1 = Nothing
                End If
            End If
            ' If no punches fall in the window, one row is built from the recorded in and out
            ' times and charged to the employee's cost center.
            If ds_Table.Tables("TAP_WorkPigeon").Rows.Count = 0 Then
                drW = ds_Table.Tables("TAP_WorkPigeon").NewRow
                drW("PersonID") = Process_in_Day.PersonID

                drW("work_Date") = Process_in_Day.WorkDay.Date
                ' "00:00" for both times is the marker that the insert step turns into blank time
                ' fields.
                If Process_in_Day.Time_in = Nothing And Process_in_Day.Time_Out = Nothing Then
                    drW("Work_TimeS") = "00:00"
                    drW("Work_TimeE") = "00:00"
                    drW("Work_TimeTotal") = "00:00"
                End If
                If Process_in_Day.Time_in <> Nothing Then
                    drW("Work_TimeS") = Format(Process_in_Day.Time_in, "HH:mm")

                    drW("TimeReal_In") = Process_in_Day.Time_in
                    ' The out value set here is replaced by the recorded out time on the next
                    ' check, when one exists.
                    drW("TimeReal_Out") = dtmOut1
                End If
                If Process_in_Day.Time_Out <> Nothing Then
                    drW("Work_TimeE") = Format(Process_in_Day.Time_Out, "HH:mm")
                    drW("TimeReal_Out") = Process_in_Day.Time_Out
                End If
                drW("TAM_GroupProduct1ID") = drEmp("Cmb" & LoginTime.iCm_Cost & "ID")
                drW("TAM_GroupProduct2ID") = GroupL
                GroupL = GroupL + 1
                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drW)
            End If

            'Tong h luong/ 1 ngay
            sqlStr = ""
            ' Chooses the base rate by salary type. Monthly ("M") spreads BaseOTperHour_Minute
            ' over Companysetup.Dayper_Month. A "D" type with both HourOT_PerMonth and
            ' OT_per_Month set gets 0 here and is priced later from tmp_6. Any other type uses
            ' BaseOTperHour_Minute directly.
            If drEmp("TypeProcessSalary") = "M" Then
                iRate = BaseOTperHour_Minute() / Companysetup.Dayper_Month
            Else
                If drEmp("TypeProcessSalary") = "D" And Val(drEmp("HourOT_PerMonth") & "") > 0 And Val(drEmp("OT_per_Month") & "") > 0 Then
                    iRate = 0
                Else
                    iRate = BaseOTperHour_Minute()
                End If
            End If


            ' The rate is split over HP_PersonID, the same figure used below as a full day's
            ' ACC_TotalTime. Example with made-up inputs: a base of 260,000 with 26 days per month
            ' and HP_PersonID 8 gives 10,000 per day and 1,250 per unit.
            iRate = iRate / Companysetup.HP_PersonID
            sM2 = iRate

            Dim BreaktimeProcess As TimeSpan
            Dim Breaktim As Integer
            Dim dtmIn11, dtmOut11 As DateTime
            Dim sh As DateTime

            If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then


                ' Break length in minutes, subtracted from regular minutes when a segment covers
                ' the whole break.
                BreaktimeProcess = Shift_in_Day1.TimebreakE.Subtract(Shift_in_Day1.TimebreakS)
                Breaktim = BreaktimeProcess.TotalMinutes


                max = 0
                j = 0
                ' Second pass over all segments: numbers them in Order_no, then prices each one.
                ' For a segment without TimeReal_Out, converting DBNull to DateTime throws, so
                ' that row keeps its Order_no but gets no WorkH, OT or RateMoney.
                For Each drW In ds_Table.Tables("TAP_WorkPigeon").Rows
                    j = j + 1
                    drW("Order_no") = j
                    Try
                        dtmIn11 = drW("TimeReal_In")
                        dtmOut11 = drW("TimeReal_Out")

                        sh = drW("TimeReal_In")

                        ' dtmOut is reused here as the segment end and is narrowed in place by the
                        ' steps below.
                        dtmOut = drW("TimeReal_Out")
                        ' Cleared per segment, so the OT fields read after this block hold only
                        ' what this segment's Cal_ROT_Plan calls produced, or 0 when no window
                        ' applies.
                        Process_in_Day.OTP1 = 0
                        Process_in_Day.OTP2 = 0
                        Process_in_Day.OTP3 = 0
                        Process_in_Day.OTP4 = 0
                        Process_in_Day.OTP5 = 0
                        ' Days other than "N" count worked minutes as OT in up to four windows:
                        ' before shift start within the RequiemOTS span (TypeOT "1"), shift start
                        ' to break start ("2"), break end to shift end ("3"), and after shift end
                        ' within the RequiemOTE span ("4"). The first three need both RequiemOTS
                        ' bounds and the fourth needs both RequiemOTE bounds. TypeOT keeps the
                        ' last window priced.
                        If Process_in_Day.TypeOT <> "N" Then

                            '27-08-2020 add
                            If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                ' The early window works on sh, so dtmIn11 keeps the real segment
                                ' start for the morning window; sh and the end are clipped to the
                                ' RequiemOTS span before the call.
                                If sh < Shift_in_Day1.TimeIn Then
                                    If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                        If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then
                                            If sh < Process_in_Day.RequiemOTS_In Then  ' lam som so voi gio chinh
                                                sh = Process_in_Day.RequiemOTS_In
                                            End If
                                            If dtmOut11 > Process_in_Day.RequiemOTS_Out Then
                                                dtmOut11 = Process_in_Day.RequiemOTS_Out
                                            End If
                                            If sh < dtmOut11 Then
                                                Cal_OT_person.Cal_ROT_Plan(sh, dtmOut11, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                                drW("TypeOT") = "1"
                                            End If
                                        End If
                                    End If
                                End If

                                ' Example: a segment from 06:30 to 12:30, a shift starting 07:30
                                ' with a break from 11:30 to 12:30, and RequiemOTS_In at 06:00.
                                ' The start stays 06:30, is raised to 07:30, the end is cut to
                                ' 11:30, and 07:30 to 11:30 is priced.
                                If dtmIn11 <= Shift_in_Day1.TimebreakS Then
                                    dtmOut11 = dtmOut
                                    If dtmIn11 < Process_in_Day.RequiemOTS_In Then  ' lam som so voi gio chinh
                                        dtmIn11 = Process_in_Day.RequiemOTS_In
                                    End If
                                    'theo lich coi nhan vien la lam OT thoi
                                    If dtmIn11 < Shift_in_Day1.TimeIn Then
                                        dtmIn11 = Shift_in_Day1.TimeIn
                                    End If

                                    If dtmOut11 > Shift_in_Day1.TimebreakS Then dtmOut11 = Shift_in_Day1.TimebreakS
                                    If dtmIn11 < dtmOut11 Then
                                        Cal_OT_person.Cal_ROT_Plan(dtmIn11, dtmOut11, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        drW("TypeOT") = "2"
                                    End If
                                End If


                                ' dtmIn11 may already have been raised by the morning window; here
                                ' it is raised to the break end, so the morning part is not priced
                                ' again.
                                If dtmOut > Shift_in_Day1.TimebreakE Then
                                    dtmOut11 = dtmOut
                                    If dtmIn11 < Shift_in_Day1.TimebreakE Then
                                        dtmIn11 = Shift_in_Day1.TimebreakE
                                    End If
                                    If dtmOut11 > Shift_in_Day1.TimeOut Then   ' lam som so voi gio chinh
                                        dtmOut11 = Shift_in_Day1.TimeOut
                                    End If
                                    'theo lich coi nhan vien la lam OT thoi
                                    If dtmIn11 <= dtmOut11 Then
                                        Cal_OT_person.Cal_ROT_Plan(dtmIn11, dtmOut11, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        drW("TypeOT") = "3"
                                    End If
                                End If
                            End If
                            If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then
                                ' Needs both the segment and the RequiemOTE span to end after the
                                ' shift end; the start is raised to the later of the shift end and
                                ' RequiemOTE_In.
                                If dtmOut > Shift_in_Day1.TimeOut And Process_in_Day.RequiemOTE_Out > Shift_in_Day1.TimeOut Then
                                    If dtmIn11 < Shift_in_Day1.TimeOut Then dtmIn11 = Shift_in_Day1.TimeOut
                                    If dtmIn11 < Process_in_Day.RequiemOTE_In Then dtmIn11 = Process_in_Day.RequiemOTE_In

                                    dtmOut11 = dtmOut

                                    ' The capped end goes into dtmOut, which the check and the
                                    ' call below use. dtmOut11 keeps the uncapped segment end.
                                    If dtmOut11 > Process_in_Day.RequiemOTE_Out Then dtmOut = Process_in_Day.RequiemOTE_Out

                                    If dtmIn11 < dtmOut Then
                                        Cal_OT_person.Cal_ROT_Plan(dtmIn11, dtmOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        drW("TypeOT") = "4"
                                    End If
                                End If
                            End If
                        Else
                            '27-08-2020 add
                            '' 26-08-2020   : them logic la gio cong ngoai gioi han cong cua cty
                            If sh < Shift_in_Day1.TimeIn Then
                                ' On "N" days the early window is priced as above, then regular
                                ' minutes inside the shift are counted into max, and OT after the
                                ' shift end is priced.
                                If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                    If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then
                                        If sh < Process_in_Day.RequiemOTS_In Then  ' lam som so voi gio chinh
                                            sh = Process_in_Day.RequiemOTS_In
                                        End If
                                        If dtmOut11 > Process_in_Day.RequiemOTS_Out Then
                                            dtmOut11 = Process_in_Day.RequiemOTS_Out
                                        End If
                                        If sh < dtmOut11 Then
                                            Cal_OT_person.Cal_ROT_Plan(sh, dtmOut11, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            drW("TypeOT") = "1"
                                        End If
                                    End If
                                End If
                            End If
                            ' With CkTypeLeave_HA set, the part before the break end is not
                            ' counted.
                            If dtmIn11 < Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HA = True Then

                                dtmIn11 = Shift_in_Day1.TimebreakE
                            End If
                            ' With CkTypeLeave_HB set, the segment is cut at the break end.
                            If dtmOut > Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HB = True Then

                                dtmOut = Shift_in_Day1.TimebreakE
                            End If
                            ' The start is held inside the shift, and a start inside the break
                            ' moves to the break end.
                            If dtmIn11 < Shift_in_Day1.TimeIn Then dtmIn11 = Shift_in_Day1.TimeIn
                            If dtmIn11 > Shift_in_Day1.TimebreakS And dtmIn11 < Shift_in_Day1.TimebreakE Then dtmIn11 = Shift_in_Day1.TimebreakE

                            If dtmOut < Shift_in_Day1.TimeIn Then dtmOut = Shift_in_Day1.TimeIn
                            ' A segment running past the shift end counts only up to it.
                            If dtmOut > Shift_in_Day1.TimeOut Then

                                BreaktimeProcess = Shift_in_Day1.TimeOut - dtmIn11
                                max = BreaktimeProcess.TotalMinutes

                            Else

                                BreaktimeProcess = dtmOut - dtmIn11
                                max = BreaktimeProcess.TotalMinutes

                            End If
                            ' Break deduction: a segment covering the whole break loses Breaktim,
                            ' and one ending inside the break loses only the overlap. Example with
                            ' a shift from 07:30 to 16:30 and a break from 11:30 to 12:30: 07:00
                            ' to 17:30 gives 540 minus 60 = 480, and 07:30 to 12:00 gives 270
                            ' minus 30 = 240.
                            If dtmIn11 <= Shift_in_Day1.TimebreakS AndAlso dtmOut > Shift_in_Day1.TimebreakE Then
                                max = max - Breaktim

                            Else
                                If dtmIn11 <= Shift_in_Day1.TimebreakS AndAlso dtmOut > Shift_in_Day1.TimebreakS Then
                                    max = max - (dtmOut - Shift_in_Day1.TimebreakS).TotalMinutes


                                End If
                            End If

                            ' A segment lying wholly after the shift gives a negative span, such
                            ' as 17:00 to 18:00 giving 16:30 minus 17:00 = -30; it counts as 0.
                            If max < 0 Then max = 0

                            ''ket thuc thoi gian lam viec chinh
                            ''========================CALCULATING OT IN OUT==========================
                            If dtmOut > Shift_in_Day1.TimeOut Then
                                ' Late OT needs both RequiemOTE bounds. An end before
                                ' RequiemOTE_In prices nothing; otherwise the segment is clipped
                                ' to the RequiemOTE span and priced as TypeOT "4".
                                If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then
                                    If dtmOut < Process_in_Day.RequiemOTE_In Then
                                        'theo lich coi nhan vien la lam OT thoi
                                    Else
                                        If dtmOut > Process_in_Day.RequiemOTE_Out Then dtmOut = Process_in_Day.RequiemOTE_Out
                                        If dtmIn11 < Process_in_Day.RequiemOTE_In Then dtmIn11 = Process_in_Day.RequiemOTE_In
                                        'theo lich coi nhan vien la lam OT thoi

                                        If dtmIn11 < dtmOut Then
                                            Cal_OT_person.Cal_ROT_Plan(dtmIn11, dtmOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            drW("TypeOT") = "4"
                                        End If
                                    End If
                                End If
                            End If


                        End If
                        ' RateMoney is stored as text with two decimals. WorkH takes max, which
                        ' only the "N" branch sets, so it is 0 on other days; OT1H..OT5H take what
                        ' is left in OTP1..OTP5.
                        drW("RateMoney") = sM2.ToString("0.00")
                        drW("WorkH") = max
                        drW("OT1H") = Process_in_Day.OTP1
                        drW("OT2H") = Process_in_Day.OTP2
                        drW("OT3H") = Process_in_Day.OTP3
                        drW("OT4H") = Process_in_Day.OTP4
                        drW("OT5H") = Process_in_Day.OTP5
                    Catch ex As Exception
                    End Try

                Next
            End If
            'TOng cong ngay cong
            '--' Xu ly Hang ngay
            j = 0
            Dim O1, O2, O3, O4, O5 As Integer
            Dim OTp1M, OTp2M, OTp3M, OTp4M, OTp5M As Integer
            Dim dtmIn12, dtmOutR, sh12, dtmOut12 As DateTime

            O1 = 0 : O2 = 0 : O3 = 0 : O4 = 0 : O5 = 0

            ' Third pass: totals segment OT per band for the reconciliation below. On days other
            ' than "N", it also writes into the scratch column WH the segment's minutes inside the
            ' shift: the morning part from the shift start (not before RequiemOTS_In) to the break
            ' start, plus the afternoon part from the break end to the shift end.
            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                O1 += Val(dr("OT1H") & "") : O2 += Val(dr("OT2H") & "") : O3 += Val(dr("OT3H") & "") : O4 += Val(dr("OT4H") & "") : O5 += Val(dr("OT5H") & "")
                dr("WH") = 0
                If Process_in_Day.TypeOT <> "N" Then
                    Try
                        dtmIn12 = dr("TimeReal_In")
                        dtmOutR = dr("TimeReal_Out")


                        sh12 = dr("TimeReal_In")

                        dtmOut12 = dr("TimeReal_Out")
                    Catch ex As Exception
                    End Try

                    Try

                        ''TINH GIO LAM BU    18/09/2012
                        If dtmIn12 <= Shift_in_Day1.TimebreakS Then
                            dtmOut12 = dtmOutR
                            If dtmIn12 < Process_in_Day.RequiemOTS_In Then  ' lam som so voi gio chinh
                                dtmIn12 = Process_in_Day.RequiemOTS_In
                            End If
                            'theo lich coi nhan vien la lam OT thoi
                            If dtmIn12 < Shift_in_Day1.TimeIn Then
                                dtmIn12 = Shift_in_Day1.TimeIn
                            End If
                            If dtmOut12 > Shift_in_Day1.TimebreakS Then dtmOut12 = Shift_in_Day1.TimebreakS
                            If dtmIn12 < dtmOut12 Then
                                dr("WH") = (dtmOut12 - dtmIn12).TotalMinutes
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If dtmOutR > Shift_in_Day1.TimebreakE Then
                            dtmOut12 = dtmOutR
                            If dtmIn12 < Shift_in_Day1.TimebreakE Then
                                dtmIn12 = Shift_in_Day1.TimebreakE
                            End If
                            If dtmOut12 > Shift_in_Day1.TimeOut Then   ' lam som so voi gio chinh
                                dtmOut12 = Shift_in_Day1.TimeOut
                            End If
                            'theo lich coi nhan vien la lam OT thoi
                            If dtmIn12 <= dtmOut12 Then
                                If dtmIn12 < dtmOut12 Then
                                    dr("WH") = Val(dr("WH") & "") + (dtmOut12 - dtmIn12).TotalMinutes
                                End If
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End If

            Next


            ' Reconciles the day's OT totals OTH1..OTH5 with the segment sums. A shortfall is kept
            ' in O1..O5 and later added to the employee's cost-center row, while an excess leaves
            ' O at 0 and is kept in OTp1M..OTp5M. Example: OTH1 120 with segments summing 90 gives
            ' O1 = 30; segments summing 150 give O1 = 0 and OTp1M = 30.
            If (Process_in_Day.OTH1 - O1) > 0 Then
                O1 = Process_in_Day.OTH1 - O1
            Else
                If (Process_in_Day.OTH1 - O1) < 0 Then OTp1M = O1 - Process_in_Day.OTH1
                O1 = 0
            End If

            If (Process_in_Day.OTH2 - O2) > 0 Then
                O2 = Process_in_Day.OTH2 - O2
            Else
                If (Process_in_Day.OTH2 - O2) < 0 Then OTp2M = O2 - Process_in_Day.OTH2
                O2 = 0
            End If

            If (Process_in_Day.OTH3 - O3) > 0 Then
                O3 = Process_in_Day.OTH3 - O3
            Else
                If (Process_in_Day.OTH3 - O3) < 0 Then OTp3M = O3 - Process_in_Day.OTH3
                O3 = 0
            End If

            If (Process_in_Day.OTH4 - O4) > 0 Then
                O4 = Process_in_Day.OTH4 - O4
            Else
                If (Process_in_Day.OTH4 - O4) < 0 Then OTp4M = O4 - Process_in_Day.OTH4
                O4 = 0
            End If

            If (Process_in_Day.OTH5 - O5) > 0 Then
                O5 = Process_in_Day.OTH5 - O5
            Else
                If (Process_in_Day.OTH5 - O5) < 0 Then OTp5M = O5 - Process_in_Day.OTH5
                O5 = 0
            End If


            ' Looks for a segment charged to the employee's cost center from drEmp; Find needs the
            ' view sorted on TAM_GroupProduct1ID and returns -1 when nothing matches.
            TmpCenter = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
            TmpCenter.Sort = "TAM_GroupProduct1ID"
            oM1 = TmpCenter.Find(drEmp("Cmb" & LoginTime.iCm_Cost & "ID"))
            If oM1 >= 0 Then
                ' Day-level figures go on this one row only, so summing rows across cost centers
                ' counts absence, leave, late and early minutes once.
                TmpCenter(oM1)("Absent") = Val(Process_in_Day.C_Dec & "")
                TmpCenter(oM1)("LeaveI") = Val(Process_in_Day.TLeaveI & "")
                TmpCenter(oM1)("LeaveD") = Val(Process_in_Day.TLeaveD & "")
                TmpCenter(oM1)("Late") = Val(Process_in_Day.Late_Total & "")
                TmpCenter(oM1)("Beforce") = Val(Process_in_Day.Beforce_Total & "")
                TmpCenter(oM1)("OT1H") = Val(TmpCenter(oM1)("OT1H") & "") + O1
                TmpCenter(oM1)("OT2H") = Val(TmpCenter(oM1)("OT2H") & "") + O2
                TmpCenter(oM1)("OT3H") = Val(TmpCenter(oM1)("OT3H") & "") + O3
                TmpCenter(oM1)("OT4H") = Val(TmpCenter(oM1)("OT4H") & "") + O4
                TmpCenter(oM1)("OT5H") = Val(TmpCenter(oM1)("OT5H") & "") + O5
                TmpCenter(oM1)("InCom1") = 0
                TmpCenter(oM1)("InCom2") = 0
                TmpCenter(oM1)("S1") = 0
                TmpCenter(oM1)("S2") = 0

                ' ACC_Pay by day type: "N" pays HP_PersonID minus TLeaveD and C_Dec, floored at 0;
                ' "HD" pays the full HP_PersonID; "H" pays nothing. Example: HP_PersonID 8,
                ' TLeaveD 2, C_Dec 0 and a rate of 1,250 give ACC_TotalTime 6 and ACC_Pay 7,500.
                If Process_in_Day.TypeOT = "N" Then
                    TmpCenter(oM1)("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * sM2, CkDigi)
                    TmpCenter(oM1)("ACC_TotalTime") = Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)
                    If TmpCenter(oM1)("ACC_Pay") < 0 Then
                        TmpCenter(oM1)("ACC_Pay") = 0
                        TmpCenter(oM1)("ACC_TotalTime") = 0
                    End If
                End If

                If Process_in_Day.TypeOT = "HD" Then
                    TmpCenter(oM1)("ACC_Pay") = Format((Companysetup.HP_PersonID) * sM2, CkDigi)
                    TmpCenter(oM1)("ACC_TotalTime") = Companysetup.HP_PersonID
                End If

                If Process_in_Day.TypeOT = "H" Then
                    TmpCenter(oM1)("ACC_Pay") = 0
                    TmpCenter(oM1)("ACC_TotalTime") = 0
                End If
            Else 'hinh nhu k co nhan vien
                ' Without a row for the employee's cost center, an extra row carries the day
                ' figures, with TAM_GroupProduct2ID 0, and is priced the same way.
                drW = ds_Table.Tables("TAP_WorkPigeon").NewRow
                drW("PersonID") = Process_in_Day.PersonID

                drW("work_Date") = Process_in_Day.WorkDay.Date
                drW("Work_TimeS") = Format(dtmIn1, "00:00")
                drW("Work_TimeE") = Format(dtmIn1, "00:00")
                drW("Work_TimeTotal") = Format(dtmIn1, "00:00")
                drW("TAM_GroupProduct1ID") = drEmp("Cmb" & LoginTime.iCm_Cost & "ID")

                drW("TAM_GroupProduct2ID") = 0
                drW("Absent") = Val(Process_in_Day.C_Dec & "")
                drW("LeaveI") = Val(Process_in_Day.TLeaveI & "")
                drW("LeaveD") = Val(Process_in_Day.TLeaveD & "")
                drW("Late") = Val(Process_in_Day.Late_Total & "")
                drW("Beforce") = Val(Process_in_Day.Beforce_Total & "")
                drW("OT1H") = O1
                drW("OT2H") = O2
                drW("OT3H") = O3
                drW("OT4H") = O4
                drW("OT5H") = O5

                drW("InCom1") = 0
                drW("InCom2") = 0
                drW("S1") = 0
                drW("S2") = 0
                If Process_in_Day.TypeOT = "N" Then
                    drW("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * sM2, CkDigi)
                    drW("ACC_TotalTime") = Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)
                    If drW("ACC_Pay") < 0 Then
                        drW("ACC_Pay") = 0
                        drW("ACC_TotalTime") = 0
                    End If
                End If

                If Process_in_Day.TypeOT = "HD" Then
                    drW("ACC_Pay") = Format(Companysetup.HP_PersonID * sM2, CkDigi)
                    drW("ACC_TotalTime") = Companysetup.HP_PersonID
                End If

                If Process_in_Day.TypeOT = "H" Then
                    drW("ACC_Pay") = 0
                    drW("ACC_TotalTime") = 0
                End If

                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drW)
            End If


            Dim Temp As Double = 0
            Dim str2 As String = ""
            Dim insertError As Exception = Nothing

            ''Them du lieu vao TAP_WorkPigeon
            ModulClass.cExecute = New connExecute(adoConn)
            ' One transaction covers all rows. The statement uses positional ? markers, and @p1 to
            ' @p31 are set in the order of its column list for each row.
            Try
                ModulClass.cExecute.BeginTransaction()
                cmdsqlStr = "Insert into TAP_WorkPigeon (  PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeS, Work_TimeE, Work_TimeTotal ,WorkH,OT1H,OT2H,OT3H,OT4H,OT5H ,LeaveI,LeaveD,Absent,Late,Beforce,WorkB,OT1B,OT2B,OT3B,OT4B,OT5B,S1,S2,InCom1,InCom2,ACC_Pay,ACC_TotalTime,Order_no) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                ModulClass.cExecute.sqlStr = cmdsqlStr
                ModulClass.cExecute.cmdConnection()

                For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows

                    ModulClass.cExecute.sqlParameter_Value("@p1", "NM", Process_in_Day.PersonID)
                    ModulClass.cExecute.sqlParameter_Value("@p2", "D", dr("work_Date"))
                    ModulClass.cExecute.sqlParameter_Value("@p3", "NM", dr("TAM_GroupProduct1ID"))
                    ModulClass.cExecute.sqlParameter_Value("@p4", "NM", dr("TAM_GroupProduct2ID"))
                    ' Rows marked "00:00" for both times are stored with blank start, end and
                    ' total.
                    If dr("Work_TimeS") & "" = "00:00" And dr("Work_TimeE") & "" = "00:00" Then
                        ModulClass.cExecute.sqlParameter_Value("@p5", "NV", "")
                        ModulClass.cExecute.sqlParameter_Value("@p6", "NV", "")
                        ModulClass.cExecute.sqlParameter_Value("@p7", "NV", "")
                    Else
                        ModulClass.cExecute.sqlParameter_Value("@p5", "NV", dr("Work_TimeS") & "")
                        ModulClass.cExecute.sqlParameter_Value("@p6", "NV", dr("Work_TimeE") & "")
                        Try
                            ' WorkH minutes become hours and minutes: 485 gives 485 \ 60 = 8 and
                            ' 485 Mod 60 = 5, so "8:05".
                            dr("Work_TimeTotal") = CLng(Val(dr("WorkH") & "")) \ 60 & ":" & Format(Val(dr("WorkH") & "") Mod 60, "00")
                        Catch ex As Exception
                            dr("Work_TimeTotal") = "0:00"
                        End Try

                        ModulClass.cExecute.sqlParameter_Value("@p7", "NV", dr("Work_TimeTotal") & "")
                    End If

                    ' WorkH is stored as an integer count of minutes, while OT and day figures are
                    ' stored as floating values.
                    ModulClass.cExecute.sqlParameter_Value("@p8", "I", Val(dr("WorkH") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p9", "F", Val(dr("OT1H") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p10", "F", Val(dr("OT2H") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p11", "F", Val(dr("OT3H") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p12", "F", Val(dr("OT4H") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p13", "F", Val(dr("OT5H") & ""))


                    ModulClass.cExecute.sqlParameter_Value("@p14", "F", Val(dr("LeaveI") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p15", "F", Val(dr("LeaveD") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p16", "F", Val(dr("Absent") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p17", "F", Val(dr("Late") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p18", "F", Val(dr("Beforce") & ""))
                    ' For "D" employees with both monthly OT fields set, WorkB comes from
                    ' Cal_Work_DayTime over the real segment times. OT money uses a rate of tmp_6
                    ' divided by OTH1..OTH6 combined, with no band factor, and the reassigned sM2
                    ' carries over to later rows. Since sM2 was 0 for this salary type, OT money
                    ' stays 0 when tmp_6 or that total is not positive.
                    If drEmp("TypeProcessSalary") = "D" And Val(drEmp("HourOT_PerMonth") & "") > 0 And Val(drEmp("OT_per_Month") & "") > 0 Then
                        ' DBNull & "" gives an empty string, so this checks that both times are
                        ' present, which fails for the one-punch segment.
                        If dr("TimeReal_In") & "" <> "" And dr("TimeReal_Out") & "" <> "" Then
                            ModulClass.cExecute.sqlParameter_Value("@p19", "F", Format(Cal_Work_DayTime(dr("TimeReal_In"), dr("TimeReal_Out")), CkDigi))
                        Else
                            ModulClass.cExecute.sqlParameter_Value("@p19", "F", 0)
                        End If

                        If Val(Process_in_Day.tmp_6 & "") > 0 And (Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6) > 0 Then
                            sM2 = Process_in_Day.tmp_6 / (Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6)
                        End If
                        ModulClass.cExecute.sqlParameter_Value("@p20", "F", Format(Val(dr("OT1H") & "") * sM2, CkDigi))
                        ModulClass.cExecute.sqlParameter_Value("@p21", "F", Format(Val(dr("OT2H") & "") * sM2, CkDigi))
                        ModulClass.cExecute.sqlParameter_Value("@p22", "F", Format(Val(dr("OT3H") & "") * sM2, CkDigi))
                        ModulClass.cExecute.sqlParameter_Value("@p23", "F", Format(Val(dr("OT4H") & "") * sM2, CkDigi))
                        ModulClass.cExecute.sqlParameter_Value("@p24", "F", Format(Val(dr("OT5H") & "") * sM2, CkDigi))
                    Else
                        ''gio chinh
                        ModulClass.cExecute.sqlParameter_Value("@p19", "F", Format(Val(dr("WorkH") & "") * sM2, CkDigi))
                        ' For other salary types, WorkB is WorkH times the rate, and each OT band
                        ' is also multiplied by its factor from LoginTime.OT1..OT5, read through
                        ' Val.
                        ModulClass.cExecute.sqlParameter_Value("@p20", "F", Format(Val(dr("OT1H") & "") * sM2 * Val(LoginTime.OT1), CkDigi))
                        ModulClass.cExecute.sqlParameter_Value("@p21", "F", Format(Val(dr("OT2H") & "") * sM2 * Val(LoginTime.OT2), CkDigi))
                        ModulClass.cExecute.sqlParameter_Value("@p22", "F", Format(Val(dr("OT3H") & "") * sM2 * Val(LoginTime.OT3), CkDigi))
                        ModulClass.cExecute.sqlParameter_Value("@p23", "F", Format(Val(dr("OT4H") & "") * sM2 * Val(LoginTime.OT4), CkDigi))
                        ModulClass.cExecute.sqlParameter_Value("@p24", "F", Format(Val(dr("OT5H") & "") * sM2 * Val(LoginTime.OT5), CkDigi))

                    End If
                    ModulClass.cExecute.sqlParameter_Value("@p25", "F", Val(dr("S1") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p26", "F", Val(dr("S2") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p27", "F", Val(dr("InCom1") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p28", "F", Val(dr("InCom2") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p29", "F", Val(dr("ACC_Pay") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p30", "F", Val(dr("ACC_TotalTime") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p31", "I", Val(dr("Order_no") & ""))

                    ModulClass.cExecute.Transaction()
                    ModulClass.cExecute.ExecuteNonQuery()
                Next
                ' Commits only after every row has been inserted.
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ' One transaction covers all rows of the day. Any failing row rolls back every
                ' insert, and the error is raised once the connection is closed.
                ModulClass.cExecute.Rollback()
                insertError = ex
            End Try
            ' Close runs on both success and failure, before any stored error is thrown.
            ModulClass.cExecute.Close()
            ModulClass.cExecute = Nothing

            ' OTP1..OTP5 are cleared so the last segment's OT values are not left on
            ' Process_in_Day after this call.
            Process_in_Day.OTP1 = 0 : Process_in_Day.OTP2 = 0 : Process_in_Day.OTP3 = 0 : Process_in_Day.OTP4 = 0 : Process_in_Day.OTP5 = 0
            ' The error is raised after cleanup; the delete committed at the start stays, so the
            ' day then has no stored rows.
            If insertError IsNot Nothing Then
                Throw insertError
            End If


        End If


    End Sub

End Class
