' Rebuilds one person's per-day breakdown in TAP_WorkPigeon by splitting the day's clock punches
' into back-to-back segments, each tied to a work-center group, and then working out worked
' minutes, overtime and pay for each segment. The single method first deletes the person's stored
' rows for the work day. It then pairs punches from a refreshed copy of TAP_TimeInOut into rows of
' an in-memory TAP_WorkPigeon table in ds_Table. Overtime per segment comes from
' Cal_OT_person.Cal_ROT_Plan through the shared Process_in_Day.OTP1 to OTP5 fields, which are
' zeroed before each segment and again at the end. Day totals not covered by segments, plus
' absence, leave, late and early figures, go on a row whose group ID is 0, and every row is then
' inserted in one transaction.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Needs Process_in_Day, Shift_in_Day1, drEmp, Companysetup and the ManchineNoforWorkCenter
    ''' table in ds_Table filled for the current person and day before it is called. Shift, request
    ''' and punch times are all compared as full DateTime values.
    ''' </summary>
    Private Sub CostCenter_fromMachine_JobbyProject()

        ' Replaces the working TAP_TimeInOut table in ds_ with a fresh copy of the one in ds_ck.
        ' Each step has its own Try, so a table that does not exist yet on the first run does not
        ' stop the next step.
        Try
            ds_.Tables("TAP_TimeInOut").Clear()
        Catch ex As Exception

        End Try
        Try
            ds_.Tables.Remove("TAP_TimeInOut")
        Catch ex As Exception

        End Try
        Try
            ' DataTable.Copy copies both structure and rows, so later work on ds_ does not touch
            ' ds_ck.
            ds_.Tables.Add(ds_ck.Tables("TAP_TimeInOut").Copy())
        Catch ex As Exception

        End Try


        ' Existing rows for this person and day, and any rows with PersonID 0, are removed and
        ' committed before anything is calculated. The day is therefore left with no rows if the
        ' method exits early or throws before the insert step.
        cExecute = New connExecute(adoConn)
        cExecute.BeginTransaction()

        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=" & Process_in_Day.PersonID & " and  work_Date = '" & M_Num.ConvertDate(Process_in_Day.WorkDay) & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()


        ' The schema query further down selects exactly these PersonID 0 rows.
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=" & 0
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdTxt()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing


        Dim ManchinNo_T As String = ""
        Dim tmpTimeS As DateTime
        Dim tmpTimeE As DateTime
        ' Without a shift the method stops here, after the delete has been committed, so no rows
        ' are written for the day.
        If Process_in_Day.ShiftDay = "" Then Exit Sub
        ' Nothing for a Date is DateTime.MinValue, so a missing punch falls back to the shift's
        ' start or end when bounding the search window.
        If Process_in_Day.Time_in <> Nothing Then tmpTimeS = Process_in_Day.Time_in Else tmpTimeS = Shift_in_Day1.TimeIn
        If Process_in_Day.Time_Out <> Nothing Then tmpTimeE = Process_in_Day.Time_Out Else tmpTimeE = Shift_in_Day1.TimeOut

        Dim DateS As String = ""
        ' Selects each punch from the window start to the window end, both ends included, sorted
        ' by time. DateS is empty, so it adds nothing to the filter.
        sqlStr = " ( DateInOut >= '" & M_Num.ConvertDateTimeF(tmpTimeS) & "' and    DateInOut <= '" &
                         M_Num.ConvertDateTimeF(tmpTimeE) & "' " & DateS & ")  or ( DateInOut = '" & M_Num.ConvertDateTimeF(tmpTimeS) & "'  or DateInOut = '" &
                         M_Num.ConvertDateTimeF(tmpTimeE) & "'     ) "
        draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")

        ' Builds a TAP_WorkPigeon table that holds only the real in and out times. When ds_Table
        ' already has that table from an earlier call, the Add throws and is ignored, and the
        ' existing table is just cleared below.
        Dim Table1 As New DataTable
        Dim Tmp_Add As DataColumn
        Try
            Table1.TableName = "TAP_WorkPigeon"

            Tmp_Add = New DataColumn("TimeReal_In", GetType(Date))
            Table1.Columns.Add(Tmp_Add)
            Tmp_Add = New DataColumn("TimeReal_Out", GetType(Date))
            Table1.Columns.Add(Tmp_Add)
            ds_Table.Tables.Add(Table1)
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception

        End Try
        ' The PersonID 0 rows were deleted above, so this query should add no data. It serves to
        ' give the table the database columns plus empty TypeOT and WH text columns.
        sqlStr = "SELECT  TAP_WorkPigeon.*  ,'' as TypeOT , '' as WH FROM TAP_WorkPigeon Where PersonID=0"

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)


        Dim _sDatex As Date
        Dim _eDatex As Date

        _sDatex = Nothing
        _eDatex = Nothing
        Dim drNew As DataRow
        ' This one view over ManchineNoforWorkCenter is reused for every group lookup, and its
        ' sort and filter are set again before each use.
        Dim dv As New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))
        Dim _ck As Boolean = False

        ' douB numbers the generated rows 1, 2, 3 in the order they are created and is stored as
        ' TAM_GroupProduct2ID.
        Dim douB As Integer = 1
        If draTime.Length > 0 Then

            Dim ckDis As String = ""
            ' Each punch after the first closes the open segment and opens the next one at the
            ' same instant, so n punches give n-1 back-to-back segments. For punches at 07:55,
            ' 12:01 and 17:05 the rows are 07:55-12:01 and 12:01-17:05, and the last punch opens
            ' nothing further.
            For i As Integer = 0 To draTime.Length - 1

                ckDis = draTime(i)("AddMemo") & ""
                ' ManchinNo_T always ends an iteration holding the AddMemo of the punch just
                ' handled, so each closed segment takes the tag of its opening punch. With tags A,
                ' A, B the two segments are both tagged A, and B is only recorded. Under Option
                ' Compare Text this test ignores case.
                If ckDis <> ManchinNo_T Then

                    ' _sDatex is MinValue only before the first punch, so this path runs once. _ck
                    ' marks a segment that is open with no closing punch yet.
                    If _sDatex = Nothing Then
                        _sDatex = draTime(i)("DateInOut")
                        _eDatex = Nothing
                        _ck = True
                    Else
                        _eDatex = draTime(i)("DateInOut")
                        drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        drNew("PersonID") = Process_in_Day.PersonID
                        drNew("work_Date") = Process_in_Day.WorkDay.Date
                        drNew("Work_TimeS") = Format((_sDatex), "HH:mm")
                        drNew("Work_TimeE") = Format((_eDatex), "HH:mm")

                        drNew("TimeReal_In") = _sDatex
                        drNew("TimeReal_Out") = _eDatex
                        dv.Sort = "ManchineNoforWorkCenter"
                        ' Looks for a work-center row whose pipe-delimited ManchineNoforWorkCenter
                        ' list contains the tag and whose SN_SDate to SN_EDate range covers the
                        ' work day. The sort makes dv(0) the match with the lowest list value.
                        dv.RowFilter = "ManchineNoforWorkCenter like '%|" & ManchinNo_T & "|%' and (     " & M_Num.ConvertDateTimeRowFilter(Process_in_Day.WorkDay.Date) & "  >= SN_SDate  and   " & M_Num.ConvertDateTimeRowFilter(Process_in_Day.WorkDay.Date) & "  <= SN_EDate ) "
                        ' The group ID is the matched work-center ID. Failing that, it is the tag
                        ' read as a number, then the tag read as a number after removing
                        ' upper-case R, and otherwise 0. A tag of R12 with no match gives Val of
                        ' R12 as 0 and then Val of 12 as 12. String.Replace stays case-sensitive
                        ' even under Option Compare Text.
                        If dv.Count > 0 And ManchinNo_T <> "" Then drNew("TAM_GroupProduct1ID") = dv(0)("ID") Else If Val(ManchinNo_T & "") > 0 Then drNew("TAM_GroupProduct1ID") = Val(ManchinNo_T & "") Else If Val(ManchinNo_T.Replace("R", "") & "") > 0 Then drNew("TAM_GroupProduct1ID") = Val(ManchinNo_T.Replace("R", "") & "") Else drNew("TAM_GroupProduct1ID") = 0
                        drNew("TAM_GroupProduct2ID") = douB
                        douB += 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)

                        _sDatex = draTime(i)("DateInOut")
                        _eDatex = Nothing
                        _ck = False
                    End If
                    ManchinNo_T = ckDis & ""
                Else
                    If _sDatex = Nothing Then
                        _sDatex = draTime(i)("DateInOut")
                        _eDatex = Nothing
                        _ck = True
                    Else
                        _eDatex = draTime(i)("DateInOut")
                        drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        drNew("PersonID") = Process_in_Day.PersonID
                        drNew("work_Date") = Process_in_Day.WorkDay.Date
                        drNew("Work_TimeS") = Format((_sDatex), "HH:mm")
                        drNew("Work_TimeE") = Format((_eDatex), "HH:mm")

                        drNew("TimeReal_In") = _sDatex
                        drNew("TimeReal_Out") = _eDatex

                        dv.Sort = "ManchineNoforWorkCenter"
                        dv.RowFilter = "ManchineNoforWorkCenter like '%|" & ManchinNo_T & "|%' and  ( " & M_Num.ConvertDateTimeRowFilter(Process_in_Day.WorkDay.Date) & " >=  SN_SDate    and  " & M_Num.ConvertDateTimeRowFilter(Process_in_Day.WorkDay.Date) & " <= SN_EDate    )"
                        If dv.Count > 0 And ManchinNo_T <> "" Then drNew("TAM_GroupProduct1ID") = dv(0)("ID") Else If Val(ManchinNo_T & "") > 0 Then drNew("TAM_GroupProduct1ID") = Val(ManchinNo_T & "") Else If Val(ManchinNo_T.Replace("R", "") & "") > 0 Then drNew("TAM_GroupProduct1ID") = Val(ManchinNo_T.Replace("R", "") & "") Else drNew("TAM_GroupProduct1ID") = 0
                        drNew("TAM_GroupProduct2ID") = douB
                        douB += 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)

                        _sDatex = draTime(i)("DateInOut")
                        _eDatex = Nothing
                        _ck = False
                    End If

                End If
            Next

            ' _ck stays True only when exactly one punch was found, because any second punch sets
            ' it False. That punch becomes a row with a start but no end, and its group comes only
            ' from the work-center lookup, without the numeric fallbacks.
            If _ck = True Then
                drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                drNew("PersonID") = Process_in_Day.PersonID
                drNew("work_Date") = Process_in_Day.WorkDay.Date
                drNew("Work_TimeS") = Format((_sDatex), "HH:mm")

                drNew("TimeReal_In") = _sDatex

                dv.Sort = "ManchineNoforWorkCenter"
                dv.RowFilter = "ManchineNoforWorkCenter like '%|" & ManchinNo_T & "|%' and (  " & M_Num.ConvertDateTimeRowFilter(Process_in_Day.WorkDay.Date) & " >=  SN_SDate  and   " & M_Num.ConvertDateTimeRowFilter(Process_in_Day.WorkDay.Date) & "  <= SN_EDate  ) "
                If dv.Count > 0 And ManchinNo_T <> "" Then drNew("TAM_GroupProduct1ID") = dv(0)("ID") Else drNew("TAM_GroupProduct1ID") = 0
                drNew("TAM_GroupProduct2ID") = douB
                douB += 1
                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
                _sDatex = Nothing
                _eDatex = Nothing


            End If

        End If
        ' With no punches in the window, one group-0 row is built from the day's recorded in and
        ' out times, or all 00:00 when both are missing, so the day still has a row to carry
        ' totals.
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
                ' _eDatex is still MinValue on this path, so the out time stays MinValue unless
                ' Time_Out sets it below.
                drNew("TimeReal_Out") = _eDatex

            End If
            If Process_in_Day.Time_Out <> Nothing Then

                drNew("Work_TimeE") = Format(Process_in_Day.Time_Out, "HH:mm")

                drNew("TimeReal_Out") = Process_in_Day.Time_Out

            End If

            drNew("TAM_GroupProduct1ID") = 0
            drNew("TAM_GroupProduct2ID") = douB
            douB += 1
            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)

        End If

        sqlStr = ""

        ' Rate: for a monthly payee, BaseOTperHour_Minute is first divided by Dayper_Month. The
        ' CKIncomFix daily share is then added, and the sum is divided by HP_PersonID. With 15000,
        ' Dayper_Month 30, CKIncomFix 0 and HP_PersonID 480, the rate is 500 / 480, about 1.0417.
        If drEmp("TypeProcessSalary") = "M" Then
            iRate = BaseOTperHour_Minute() / Companysetup.Dayper_Month
        Else
            iRate = BaseOTperHour_Minute()
        End If

            iRate += CKIncomFix() / Companysetup.Dayper_Month
            iRate = iRate / Companysetup.HP_PersonID
            Dim Rate As Double = iRate
            Dim _chk As Integer
            Dim i_Add As Integer
            Dim OT1B, OT2B, OT3B, OT4B, OT5B As Double
            Dim _OTinTime1, _OTinTime2, _OTinTime3, _OTinTime4 As DateTime
            Dim _OTinTime1x, _OTinTime2x, _OTinTime3x, _OTinTime4x As DateTime

            If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then
                Dim TimeBr As TimeSpan
                ' Break length in minutes, subtracted in full from any N-day segment that spans
                ' the whole break.
                TimeBr = Shift_in_Day1.TimebreakE.Subtract(Shift_in_Day1.TimebreakS)
                Dim timeBreak As Integer = TimeBr.TotalMinutes
                i_Add = 0
                _chk = 0
                For Each drRow As DataRow In ds_Table.Tables("TAP_WorkPigeon").Rows
                    _chk += 1
                    ' Order_no is set before the Try, so a row whose times cannot be read still
                    ' keeps its position number.
                    drRow("Order_no") = _chk
                OT1B = 0
                    OT2B = 0
                    OT3B = 0
                    OT4B = 0
                    OT5B = 0
                    ' A row with no TimeReal_Out, such as the single-punch row, fails the Date
                    ' conversion here. The Catch skips the rest, so that row gets no RateMoney,
                    ' WorkH or OT values.
                    Try
                        _OTinTime1 = drRow("TimeReal_In")
                    _OTinTime2 = drRow("TimeReal_Out")
                    _OTinTime1x = drRow("TimeReal_In")
                    _OTinTime2x = drRow("TimeReal_Out")

                    ' Cal_ROT_Plan's results are read back from OTP1 to OTP5 after this block, so
                    ' they are zeroed first to keep each segment's figures separate.
                    Process_in_Day.OTP1 = 0
                    Process_in_Day.OTP2 = 0
                    Process_in_Day.OTP3 = 0
                    Process_in_Day.OTP4 = 0
                    Process_in_Day.OTP5 = 0

                    ' On days whose TypeOT is not N, in-shift parts of a segment go to
                    ' Cal_ROT_Plan only when a pre-shift request window exists, and the
                    ' after-shift part only when a post-shift window exists. The row's TypeOT
                    ' keeps the number of the last piece that made a call.
                    If Process_in_Day.TypeOT <> "N" Then

                        If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then

                            ' Piece 1 is the time before shift start, clipped to the pre-shift
                            ' request window. For a 06:30-12:00 segment, shift start 08:00 and
                            ' request 07:00-08:00, the call gets 07:00-08:00.
                            If _OTinTime1x < Shift_in_Day1.TimeIn Then

                                If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                    If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then
                                        If _OTinTime1x < Process_in_Day.RequiemOTS_In Then _OTinTime1x = Process_in_Day.RequiemOTS_In
                                        If _OTinTime2x > Process_in_Day.RequiemOTS_Out Then _OTinTime2x = Process_in_Day.RequiemOTS_Out


                                        If _OTinTime1x < _OTinTime2x Then
                                            Cal_OT_person.Cal_ROT_Plan(_OTinTime1x, _OTinTime2x, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            drRow("TypeOT") = "1"
                                        End If
                                    End If

                                End If
                            End If
                            ' Piece 2 runs from the latest of segment start, request start and
                            ' shift start up to the break start, so the example above gives
                            ' 08:00-12:00. Changes made to _OTinTime1 here carry into pieces 3 and
                            ' 4.
                            If _OTinTime1 <= Shift_in_Day1.TimebreakS Then
                                _OTinTime2x = _OTinTime2
                                If _OTinTime1 < Process_in_Day.RequiemOTS_In Then _OTinTime1 = Process_in_Day.RequiemOTS_In
                                If _OTinTime1 < Shift_in_Day1.TimeIn Then _OTinTime1 = Shift_in_Day1.TimeIn
                                If _OTinTime2x > Shift_in_Day1.TimebreakS Then _OTinTime2x = Shift_in_Day1.TimebreakS
                                If _OTinTime1 < _OTinTime2x Then
                                    Cal_OT_person.Cal_ROT_Plan(_OTinTime1, _OTinTime2x, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    drRow("TypeOT") = "2"
                                End If
                            End If

                            ' Piece 3 runs from break end up to shift end. Unlike piece 2, it also
                            ' makes a call when start equals end.
                            If _OTinTime2 > Shift_in_Day1.TimebreakE Then
                                _OTinTime2x = _OTinTime2
                                If _OTinTime1 < Shift_in_Day1.TimebreakE Then _OTinTime1 = Shift_in_Day1.TimebreakE

                                If _OTinTime2x > Shift_in_Day1.TimeOut Then _OTinTime2x = Shift_in_Day1.TimeOut

                                If _OTinTime1 <= _OTinTime2x Then
                                    Cal_OT_person.Cal_ROT_Plan(_OTinTime1, _OTinTime2x, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    drRow("TypeOT") = "3"
                                End If
                            End If
                        End If
                        If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then
                            ' Piece 4 is after-shift time and runs only when the post-shift
                            ' request also ends after the shift. The start is raised to shift end
                            ' and to request start, and the end is cut to request end.
                            If _OTinTime2 > Shift_in_Day1.TimeOut And Process_in_Day.RequiemOTE_Out > Shift_in_Day1.TimeOut Then
                                If _OTinTime1 < Shift_in_Day1.TimeOut Then _OTinTime1 = Shift_in_Day1.TimeOut
                                If _OTinTime1 < Process_in_Day.RequiemOTE_In Then _OTinTime1 = Process_in_Day.RequiemOTE_In
                                _OTinTime2x = _OTinTime2
                                If _OTinTime2x > Process_in_Day.RequiemOTE_Out Then _OTinTime2 = Process_in_Day.RequiemOTE_Out
                                If _OTinTime1 < _OTinTime2 Then
                                    Cal_OT_person.Cal_ROT_Plan(_OTinTime1, _OTinTime2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    drRow("TypeOT") = "4"
                                End If
                            End If
                        End If
                    Else
                        ' On N days only time before and after the shift goes to Cal_ROT_Plan. The
                        ' in-shift part is counted as worked minutes in i_Add.
                        If _OTinTime1x < Shift_in_Day1.TimeIn Then

                            If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then
                                    If _OTinTime1x < Process_in_Day.RequiemOTS_In Then _OTinTime1x = Process_in_Day.RequiemOTS_In
                                    If _OTinTime2x > Process_in_Day.RequiemOTS_Out Then _OTinTime2x = Process_in_Day.RequiemOTS_Out

                                    If _OTinTime1x < _OTinTime2x Then
                                        Cal_OT_person.Cal_ROT_Plan(_OTinTime1x, _OTinTime2x, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        drRow("TypeOT") = "1"
                                    End If

                                End If
                            End If
                        End If
                        ' The half-day leave flags move the start to break end (HA) or cut the end
                        ' at break end (HB), so the half on leave is not counted as work.
                        If _OTinTime1 < Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HA = True Then _OTinTime1 = Shift_in_Day1.TimebreakE
                        If _OTinTime2 > Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HB = True Then _OTinTime2 = Shift_in_Day1.TimebreakE
                        If _OTinTime1 < Shift_in_Day1.TimeIn Then _OTinTime1 = Shift_in_Day1.TimeIn

                        If _OTinTime1 > Shift_in_Day1.TimebreakS And _OTinTime1 < Shift_in_Day1.TimebreakE Then _OTinTime1 = Shift_in_Day1.TimebreakE
                        If _OTinTime2 < Shift_in_Day1.TimeIn Then _OTinTime2 = Shift_in_Day1.TimeIn
                        ' Worked minutes run from the clamped start to the earlier of end and
                        ' shift end, and then the break is removed. For shift 08:00-17:00 with
                        ' break 12:00-13:00, a 07:30-18:00 segment gives 540 - 60 = 480, and an
                        ' 08:00-12:30 segment gives 270 - 30 = 240.
                        If _OTinTime2 > Shift_in_Day1.TimeOut Then
                            TimeBr = Shift_in_Day1.TimeOut - _OTinTime1
                            i_Add = TimeBr.TotalMinutes
                        Else
                            TimeBr = _OTinTime2 - _OTinTime1
                            i_Add = TimeBr.TotalMinutes
                        End If
                        If _OTinTime1 <= Shift_in_Day1.TimebreakS AndAlso _OTinTime2 > Shift_in_Day1.TimebreakE Then
                            i_Add -= timeBreak
                        ElseIf _OTinTime1 <= Shift_in_Day1.TimebreakS AndAlso _OTinTime2 > Shift_in_Day1.TimebreakS Then
                            TimeBr = _OTinTime2 - Shift_in_Day1.TimebreakS
                            i_Add -= TimeBr.TotalMinutes
                        End If
                        ' A segment lying wholly inside the break gives a negative count, which is
                        ' floored at 0. For example, 12:10-12:50 moves its start to 13:00 and
                        ' gives -10.
                        If i_Add < 0 Then i_Add = 0
                        If _OTinTime2 > Shift_in_Day1.TimeOut Then



                            If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then
                                ' Post-shift overtime is skipped when the clamped end is before
                                ' the request start. Otherwise the segment is cut to the request
                                ' window.
                                If _OTinTime2 < Process_in_Day.RequiemOTE_In Then
                                Else
                                    If _OTinTime2 > Process_in_Day.RequiemOTE_Out Then _OTinTime2 = Process_in_Day.RequiemOTE_Out
                                    If _OTinTime1 < Process_in_Day.RequiemOTE_In Then _OTinTime1 = Process_in_Day.RequiemOTE_In
                                    If _OTinTime1 < _OTinTime2 Then
                                        Cal_OT_person.Cal_ROT_Plan(_OTinTime1, _OTinTime2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        drRow("TypeOT") = "4"
                                    End If
                                End If

                            End If
                        End If

                    End If

                    ' Every row that reaches here gets the same day rate as text with two
                    ' decimals. WorkH stays 0 on non-N days because i_Add is only set in the N
                    ' branch.
                    drRow("RateMoney") = Rate.ToString("0.00")

                    drRow("WorkH") = i_Add
                    drRow("OT1H") = Process_in_Day.OTP1
                    drRow("OT2H") = Process_in_Day.OTP2
                    drRow("OT3H") = Process_in_Day.OTP3
                    drRow("OT4H") = Process_in_Day.OTP4
                    drRow("OT5H") = Process_in_Day.OTP5


                    Catch ex As Exception

                    End Try
                Next

            End If
            ' The second pass sums each OT column over all rows, rounding each addition into an
            ' Integer. On non-N days it also fills WH with the in-shift minutes before and after
            ' the break, using the same clipping as pieces 2 and 3.
            Dim OT1H As Integer = 0
            Dim OT2H As Integer = 0
            Dim OT3H As Integer = 0
            Dim OT4H As Integer = 0
            Dim OT5H As Integer = 0
            Dim NoDuplicate1 As Integer = 0
            Dim NoDuplicate2 As Integer = 0
            Dim NoDuplicate4 As Integer = 0
            Dim NoDuplicate5 As Integer = 0
            Dim Nohh As Integer = 0
            Dim Nomm As Integer = 0
            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
            OT1H += Val(dr("OT1H") & "")
                OT2H += Val(dr("OT2H") & "")
                OT3H += Val(dr("OT3H") & "")
                OT4H += Val(dr("OT4H") & "")
                OT5H += Val(dr("OT5H") & "")
                dr("WH") = 0
                If Process_in_Day.TypeOT <> "N" Then

                    Try
                        ' If a time cannot be read, the Catch leaves the previous row's values in
                        ' these variables.
                        _OTinTime1 = dr("TimeReal_In")
                    _OTinTime2 = dr("TimeReal_Out")
                        _OTinTime1x = dr("TimeReal_In")
                    _OTinTime2x = dr("TimeReal_Out")
                    Catch ex As Exception

                    End Try

                    Try
                        If _OTinTime1 <= Shift_in_Day1.TimebreakS Then
                            _OTinTime2x = _OTinTime2
                            If _OTinTime1 < Process_in_Day.RequiemOTS_In Then _OTinTime1 = Process_in_Day.RequiemOTS_In
                            If _OTinTime1 < Shift_in_Day1.TimeIn Then _OTinTime1 = Shift_in_Day1.TimeIn
                            If _OTinTime2x > Shift_in_Day1.TimebreakS Then _OTinTime2x = Shift_in_Day1.TimebreakS
                            If _OTinTime1 < _OTinTime2x Then dr("WH") = (_OTinTime2x - _OTinTime1).TotalMinutes
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        If _OTinTime2 > Shift_in_Day1.TimebreakE Then
                            _OTinTime2x = _OTinTime2
                            If _OTinTime1 < Shift_in_Day1.TimebreakE Then _OTinTime1 = Shift_in_Day1.TimebreakE
                            If _OTinTime2x > Shift_in_Day1.TimeOut Then _OTinTime2x = Shift_in_Day1.TimeOut
                            If _OTinTime1 <= _OTinTime2x Then
                                If _OTinTime1 < _OTinTime2x Then dr("WH") = Val(dr("WH") & "") + (_OTinTime2x - _OTinTime1).TotalMinutes
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                End If
            Next

            ' Day totals in OTH1 to OTH5 beyond what the segments received are kept as a remainder
            ' for the group-0 row. A surplus on the segments is recorded in NoDuplicate1, 2, 4, 5
            ' or Nohh, and the remainder is then 0. With OTH1 at 120 and a segment sum of 90 the
            ' remainder is 30; with a sum of 150 it is 0 and NoDuplicate1 is 30.
            If (Process_in_Day.OTH1 - OT1H) > 0 Then
                OT1H = Process_in_Day.OTH1 - OT1H
            Else
                If (Process_in_Day.OTH1 - OT1H) < 0 Then NoDuplicate1 = OT1H - Process_in_Day.OTH1
                OT1H = 0
            End If
            If (Process_in_Day.OTH2 - OT2H) > 0 Then
                OT2H = Process_in_Day.OTH2 - OT2H
            Else
                If (Process_in_Day.OTH2 - OT2H) < 0 Then NoDuplicate2 = OT2H - Process_in_Day.OTH2
                OT2H = 0
            End If
            If (Process_in_Day.OTH3 - OT3H) > 0 Then
                OT3H = Process_in_Day.OTH3 - OT3H
            Else
                If (Process_in_Day.OTH3 - OT3H) < 0 Then NoDuplicate4 = OT3H - Process_in_Day.OTH3
                OT3H = 0
            End If
            If (Process_in_Day.OTH4 - OT4H) > 0 Then
                OT4H = Process_in_Day.OTH4 - OT4H
            Else
                If (Process_in_Day.OTH4 - OT4H) < 0 Then NoDuplicate5 = OT4H - Process_in_Day.OTH4
                OT4H = 0
            End If
            If (Process_in_Day.OTH5 - OT5H) > 0 Then
                OT5H = Process_in_Day.OTH5 - OT5H
            Else
                If (Process_in_Day.OTH5 - OT5H) < 0 Then Nohh = OT5H - Process_in_Day.OTH5
                OT5H = 0
            End If

            ' The day-level figures go on a row whose TAM_GroupProduct1ID is 0. That can be the
            ' fallback row, the single-punch row or a segment with no resolved group.
            dv = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
            dv.Sort = "TAM_GroupProduct1ID"
            ' Find relies on the view being sorted on TAM_GroupProduct1ID and returns -1 when no
            ' row has 0.
            Dim indx As Integer = dv.Find(0)
            If indx >= 0 Then

                ' Absence, leave, late and early totals are written only on this one row, so each
                ' is stored once per day.
                dv(indx)("Absent") = Val(Process_in_Day.C_Dec & "")
            dv(indx)("LeaveI") = Val(Process_in_Day.TLeaveI & "")
            dv(indx)("LeaveD") = Val(Process_in_Day.TLeaveD & "")
            dv(indx)("Late") = Val(Process_in_Day.Late_Total & "")
            dv(indx)("Beforce") = Val(Process_in_Day.Beforce_Total & "")
            dv(indx)("OT1H") = Val(dv(indx)("OT1H") & "") + OT1H
                dv(indx)("OT2H") = Val(dv(indx)("OT2H") & "") + OT2H
                dv(indx)("OT3H") = Val(dv(indx)("OT3H") & "") + OT3H
                dv(indx)("OT4H") = Val(dv(indx)("OT4H") & "") + OT4H
                dv(indx)("OT5H") = Val(dv(indx)("OT5H") & "") + OT5H
            dv(indx)("InCom1") = 0
            dv(indx)("InCom2") = 0
            dv(indx)("S1") = 0
                dv(indx)("S2") = 0


                ' ACC_Pay depends on the day type. N pays HP_PersonID minus day leave and C_Dec at
                ' Rate, floored at 0. HD pays the full HP_PersonID, H pays 0, and other types
                ' leave it unset. With HP_PersonID 480, TLeaveD 60, C_Dec 0 and Rate 1.0417,
                ' ACC_TotalTime is 420 and ACC_Pay is about 437.5 before CkDigi formatting.
                If Process_in_Day.TypeOT = "N" Then
                    dv(indx)("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * Rate, CkDigi)

                    dv(indx)("ACC_TotalTime") = Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)
                    If dv(indx)("ACC_Pay") < 0 Then
                        dv(indx)("ACC_Pay") = 0
                        dv(indx)("ACC_TotalTime") = 0
                    End If
                End If
                If Process_in_Day.TypeOT = "HD" Then
                    dv(indx)("ACC_Pay") = Format(Companysetup.HP_PersonID * Rate, CkDigi)

                    dv(indx)("ACC_TotalTime") = Companysetup.HP_PersonID

                End If
                If Process_in_Day.TypeOT = "H" Then
                    dv(indx)("ACC_Pay") = 0
                    dv(indx)("ACC_TotalTime") = 0

                End If
            Else

                ' With no group-0 row, one is added only when the absence, leave, late, early and
                ' remaining OT values sum above 0. Its group and sequence IDs are 0, and it has no
                ' Order_no, which the insert reads as 0.
                If Val(Process_in_Day.C_Dec & "") + Val(Process_in_Day.TLeaveI & "") + Val(Process_in_Day.TLeaveD & "") + Val(Process_in_Day.Late_Total & "") + Val(Process_in_Day.Beforce_Total & "") + OT1H + OT2H + OT3H + OT4H + OT5H > 0 Then

                    drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                    drNew("PersonID") = Process_in_Day.PersonID
                    drNew("work_Date") = Process_in_Day.WorkDay.Date
                    drNew("Work_TimeS") = Format((tmpTimeS), "00:00")
                    drNew("Work_TimeE") = Format((tmpTimeS), "00:00")
                    drNew("Work_TimeTotal") = Format((tmpTimeS), "00:00")
                    drNew("TAM_GroupProduct1ID") = 0
                    drNew("TAM_GroupProduct2ID") = 0

                    drNew("Absent") = Val(Process_in_Day.C_Dec & "")
                    drNew("LeaveI") = Val(Process_in_Day.TLeaveI & "")
                    drNew("LeaveD") = Val(Process_in_Day.TLeaveD & "")
                    drNew("Late") = Val(Process_in_Day.Late_Total & "")
                    drNew("Beforce") = Val(Process_in_Day.Beforce_Total & "")
                    drNew("OT1H") = OT1H
                    drNew("OT2H") = OT2H
                    drNew("OT3H") = OT3H
                    drNew("OT4H") = OT4H
                    drNew("OT5H") = OT5H

                    drNew("InCom1") = 0
                    drNew("InCom2") = 0
                    drNew("S1") = 0
                    drNew("S2") = 0


                    If Process_in_Day.TypeOT = "N" Then
                        drNew("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * Rate, CkDigi)

                        drNew("ACC_TotalTime") = Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)
                        If drNew("ACC_Pay") < 0 Then
                            drNew("ACC_Pay") = 0
                            drNew("ACC_TotalTime") = 0
                        End If
                    End If
                    If Process_in_Day.TypeOT = "HD" Then
                        drNew("ACC_Pay") = Format(Companysetup.HP_PersonID * Rate, CkDigi)

                        drNew("ACC_TotalTime") = Companysetup.HP_PersonID

                    End If
                    If Process_in_Day.TypeOT = "H" Then
                        drNew("ACC_Pay") = 0
                        drNew("ACC_TotalTime") = 0

                    End If
                    ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
            End If

            End If

            Dim ON_Break As Double = 0
            Dim ON_Break_Process As String = ""
            Dim insertError As Exception = Nothing
            ' The inserts run in a second transaction, separate from the delete at the start.
            cExecute = New connExecute(adoConn)
            Try
                cExecute.BeginTransaction()

            ' The p1 to p31 calls below follow the order of this column list.
            cmdsqlStr = "Insert into TAP_WorkPigeon (  PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeS, Work_TimeE, Work_TimeTotal ,WorkH,OT1H,OT2H,OT3H,OT4H,OT5H ,LeaveI,LeaveD,Absent,Late,Beforce,WorkB,OT1B,OT2B,OT3B,OT4B,OT5B,S1,S2,InCom1,InCom2,ACC_Pay,ACC_TotalTime,Order_no) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()



            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows

                cExecute.sqlParameter_Value("@p1", "NM", Process_in_Day.PersonID)
                cExecute.sqlParameter_Value("@p2", "D", dr("work_Date"))
                cExecute.sqlParameter_Value("@p3", "NM", dr("TAM_GroupProduct1ID"))
                cExecute.sqlParameter_Value("@p4", "NM", dr("TAM_GroupProduct2ID"))
                ' Rows whose start and end are both 00:00 are stored with empty time texts. Other
                ' rows get Work_TimeTotal from WorkH as hours:minutes, so 480 becomes 8:00 and 245
                ' becomes 4:05.
                If dr("Work_TimeS") & "" = "00:00" And dr("Work_TimeE") & "" = "00:00" Then
                    cExecute.sqlParameter_Value("@p5", "NV", "")
                    cExecute.sqlParameter_Value("@p6", "NV", "")
                        cExecute.sqlParameter_Value("@p7", "NV", "")
                    Else
                        cExecute.sqlParameter_Value("@p5", "NV", dr("Work_TimeS") & "")
                        cExecute.sqlParameter_Value("@p6", "NV", dr("Work_TimeE") & "")
                        Try
                            dr("Work_TimeTotal") = (Val(dr("WorkH") & "") \ 60) & ":" & Format(Val(dr("WorkH") & "") Mod 60, "00")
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
                cExecute.sqlParameter_Value("@p14", "F", Val(dr("LeaveI") & ""))
                cExecute.sqlParameter_Value("@p15", "F", Val(dr("LeaveD") & ""))
                cExecute.sqlParameter_Value("@p16", "F", Val(dr("Absent") & ""))
                cExecute.sqlParameter_Value("@p17", "F", Val(dr("Late") & ""))
                    cExecute.sqlParameter_Value("@p18", "F", Val(dr("Beforce") & ""))
                    ' Daily payees with both a monthly OT hour quota and a monthly OT amount get
                    ' WorkB from Cal_Work_DayTime and OT money at a single rate with no
                    ' multipliers. All other rows get WorkH and each OT column times Rate, with OT
                    ' scaled by the LoginTime.OT1 to OT5 multipliers. For OT1H 60, Rate 1.0417 and
                    ' OT1 1.5, OT1B is about 93.75.
                    If drEmp("TypeProcessSalary") = "D" And Val(drEmp("HourOT_PerMonth") & "") > 0 And Val(drEmp("OT_per_Month") & "") > 0 Then
                        If dr("TimeReal_In") & "" <> "" And dr("TimeReal_Out") & "" <> "" Then
                            cExecute.sqlParameter_Value("@p19", "F", Format(Cal_Work_DayTime(dr("TimeReal_In"), dr("TimeReal_Out")), CkDigi))
                        Else
                            cExecute.sqlParameter_Value("@p19", "F", 0)
                        End If

                        ' When tmp_6 is positive, Rate becomes tmp_6 spread over OTH1 to OTH6.
                        ' These are day values, so the result is the same for every row, and it
                        ' stays in Rate for the rest of the loop.
                        If Val(Process_in_Day.tmp_6 & "") > 0 Then Rate = Process_in_Day.tmp_6 / (Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6)
                        cExecute.sqlParameter_Value("@p20", "F", Format(Val(dr("OT1H") & "") * Rate, CkDigi))
                        cExecute.sqlParameter_Value("@p21", "F", Format(Val(dr("OT2H") & "") * Rate, CkDigi))
                        cExecute.sqlParameter_Value("@p22", "F", Format(Val(dr("OT3H") & "") * Rate, CkDigi))
                        cExecute.sqlParameter_Value("@p23", "F", Format(Val(dr("OT4H") & "") * Rate, CkDigi))
                        cExecute.sqlParameter_Value("@p24", "F", Format(Val(dr("OT5H") & "") * Rate, CkDigi))

                    Else

                        cExecute.sqlParameter_Value("@p19", "F", Format(Val(dr("WorkH") & "") * Rate, CkDigi))

                        cExecute.sqlParameter_Value("@p20", "F", Format(Val(dr("OT1H") & "") * Rate * Val(LoginTime.OT1), CkDigi))
                        cExecute.sqlParameter_Value("@p21", "F", Format(Val(dr("OT2H") & "") * Rate * Val(LoginTime.OT2), CkDigi))
                        cExecute.sqlParameter_Value("@p22", "F", Format(Val(dr("OT3H") & "") * Rate * Val(LoginTime.OT3), CkDigi))
                        cExecute.sqlParameter_Value("@p23", "F", Format(Val(dr("OT4H") & "") * Rate * Val(LoginTime.OT4), CkDigi))
                        cExecute.sqlParameter_Value("@p24", "F", Format(Val(dr("OT5H") & "") * Rate * Val(LoginTime.OT5), CkDigi))

                    End If
                    cExecute.sqlParameter_Value("@p25", "F", Val(dr("S1") & ""))
                cExecute.sqlParameter_Value("@p26", "F", Val(dr("S2") & ""))
                cExecute.sqlParameter_Value("@p27", "F", Val(dr("InCom1") & ""))
                cExecute.sqlParameter_Value("@p28", "F", Val(dr("InCom2") & ""))
                cExecute.sqlParameter_Value("@p29", "F", Val(dr("ACC_Pay") & ""))
                cExecute.sqlParameter_Value("@p30", "F", Val(dr("ACC_TotalTime") & ""))
                cExecute.sqlParameter_Value("@p31", "I", Val(dr("Order_no") & ""))


                cExecute.Transaction()
                cExecute.ExecuteNonQuery()


            Next
            ' All rows of the day are committed together. A failure on any row rolls back every
            ' insert, but not the earlier delete, and the error is raised once the connection is
            ' closed.
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            insertError = ex
        End Try
        cExecute.Close()
        cExecute = Nothing
        ' OTP1 to OTP5 still hold the last segment's figures from Cal_ROT_Plan. They are cleared
        ' whether or not the insert failed, so they do not carry into later use of Process_in_Day.
        Process_in_Day.OTP1 = 0
        Process_in_Day.OTP2 = 0
        Process_in_Day.OTP3 = 0
        Process_in_Day.OTP4 = 0
        Process_in_Day.OTP5 = 0
        If insertError IsNot Nothing Then Throw insertError

    End Sub

End Class
