' Splits one employee's work day into segments by the label on each punch, computes work,
' overtime, pay and allowance figures per segment, and writes them as TAP_WorkPigeon rows for that
' person and date. It deletes the day's earlier rows, rebuilds the working punch table in ds_ from
' ds_ck, marks cost-center requests and transfers on it, then pairs sorted punches into segments
' held in ds_Table. Overtime is read from Process_in_Day's OTP1–OTP5 after
' Cal_OT_person.Cal_ROT_Plan calls, and those fields are reset per segment and at the end. Segment
' sums are reconciled with day totals OTH1–OTH5 before one transactional insert. Option Compare
' Text makes string comparisons ignore case.
Option Compare Text
Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Runs once per employee day and reads and overwrites class-level state as it goes, including
    ''' sqlStr, draTime, dra, iRate and cExecute, so those fields hold this call's values
    ''' afterwards. Database work happens in two separate transactions: the delete near the start
    ''' commits before any segment is computed, and the insert commits at the end. Process_in_Day,
    ''' Shift_in_Day1, drEmp and the three datasets must already hold the day's data.
    ''' </summary>
    Private Sub CostCenter_fromMachine()
        ' Default cost center for the day, read from the employee column whose name is built from
        ' iCm_Cost; for example, iCm_Cost 3 gives column Cmb3ID. It is the fallback wherever a
        ' segment's label cannot be mapped, and it is the key used later to find the row that
        ' carries the day-level totals.
        Dim iCost As Double = drEmp("Cmb" & M_Declared.LoginTime.iCm_Cost & "ID")
        Dim drNew As DataRow
        ' For P252, a dated transfer table can override the default: the earliest transfer on or
        ' after the work day decides which side of the transfer the day falls on.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            sqlStr = " TranferDate >= '" & ConvertDateF(Process_in_Day.WorkDay.Date) & "'  "
            Dim dra1() As DataRow = ds_Table.Tables("tmp_TranferFrom").Select(sqlStr, "TranferDate asc")
            If dra1.Length > 0 Then
                ' The row was selected with TranferDate >= work day, so this is true only when the
                ' transfer falls on the work day itself. For example, a transfer dated the 10th
                ' gives TranferTo for the 10th, but for the 8th the employee is still in
                ' TranferFrom.
                If Process_in_Day.WorkDay.Date >= dra1(0).Item("TranferDate") Then
                    iCost = dra1(0).Item("TranferTo")
                Else
                    iCost = dra1(0).Item("TranferFrom")

                End If
            Else
                ' When there is no transfer on or after the day, the latest row with TranferStatus
                ' 0 supplies its TranferTo. With no such row, the drEmp value stays.
                sqlStr = " TranferStatus=0 "
                dra1 = ds_Table.Tables("tmp_TranferFrom").Select(sqlStr, "TranferDate Desc")
                If dra1.Length > 0 Then
                    iCost = dra1(0).Item("TranferTo")
                End If
            End If
        End If
        ' Rebuilds ds_'s TAP_TimeInOut as a fresh copy of the ds_ck table, so the relabelling and
        ' added punches below never touch ds_ck. Each step is wrapped separately because the table
        ' may not exist yet on the first call, and Tables.Add throws when a table of that name is
        ' still present.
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
        ' Clears earlier results for this person and day before recomputing. The PersonID=0 rows
        ' are removed too, which leaves the PersonID=0 query further down with no data rows, so
        ' that query only supplies the TAP_WorkPigeon column layout.
        cExecute = New connExecute(adoConn)
        cExecute.BeginTransaction()

        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=" & TmpPersonID & " and  work_Date = '" & _
                        ConvertDate(Process_in_Day.WorkDay) & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        ' Both deletes run before the single Commit, so they take effect together or not at all.
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=0"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdTxt()
        cExecute.ExecuteNonQuery()

        cExecute.Commit()
        cExecute = Nothing

        Dim CN As String
        CN = ""
        Dim TimeIn_D, TimeOut_D As DateTime
        ' A DateTime compared with Nothing is compared with DateTime.MinValue, so a missing actual
        ' in or out time falls back to the shift time. These two bounds limit which punches form
        ' segments.
        If Process_in_Day.Time_in <> Nothing Then
            TimeIn_D = Process_in_Day.Time_in
        Else
            TimeIn_D = Shift_in_Day1.TimeIn
        End If

        If Process_in_Day.Time_Out <> Nothing Then
            TimeOut_D = Process_in_Day.Time_Out
        Else
            TimeOut_D = Shift_in_Day1.TimeOut
        End If
        Try
            ds_Table.Tables("TAP_Request_CostCenter").Clear()
        Catch ex As Exception

        End Try
        ' Cost-center requests for the day mark their start and end times on the punch list. A
        ' request start becomes a punch labelled "R" plus CMID, so the segment beginning there is
        ' charged to that cost center.
        sqlStr = "SELECT  TAP_Request_CostCenter.*  FROM TAP_Request_CostCenter Where PersonID=" & Process_in_Day.PersonID & "  and   Work_='" & ConvertDate(Process_in_Day.WorkDay) & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Request_CostCenter", False)
        For Each dr1 As DataRow In ds_Table.Tables("TAP_Request_CostCenter").Rows
            sqlStr = "  DateInOut = '" & ConvertDateTimeF(dr1.Item("S_Date")) & "' "
            draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")
            ' When no punch sits exactly at S_Date, a synthetic one is added carrying the
            ' request's label; otherwise the existing punch at that time is relabelled.
            If draTime.Length = 0 Then
                drNew = ds_.Tables("TAP_TimeInOut").NewRow()
                drNew("DateI") = Process_in_Day.WorkDay.Date
                drNew("DateInout") = dr1.Item("S_Date")
                drNew("MachineNo") = "R" & dr1.Item("CMID")

                ds_.Tables("TAP_TimeInOut").Rows.Add(drNew)
            Else
                draTime(0).Item("MachineNo") = "R" & dr1.Item("CMID")
            End If
            ' The request end gets a punch with an empty label only if none exists at that time,
            ' so an existing punch at E_Date keeps its own MachineNo. For process types 144, P176
            ' and 199, empty labels are later filled from AddMemo or the default cost center,
            ' which closes the request's segment.
            sqlStr = "  DateInOut = '" & ConvertDateTimeF(dr1.Item("E_Date")) & "' "
            draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")
            If draTime.Length = 0 Then

                drNew = ds_.Tables("TAP_TimeInOut").NewRow()
                drNew("DateI") = Process_in_Day.WorkDay.Date
                drNew("DateInout") = dr1.Item("E_Date")
                drNew("MachineNo") = ""

                ds_.Tables("TAP_TimeInOut").Rows.Add(drNew)
            End If

        Next
        Dim ck_dong As String = ""
        ' For P176, an optional comma list of excluded AddMemo values becomes a filter fragment.
        ' For example, "A,B" yields " and ( AddMemo is null or AddMemo not in ('A','B'))". Items
        ' are used exactly as split, so "A, B" keeps the leading space in " B".
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            If ds_ck.Tables("TAM_WorkCenterNoCal").Rows.Count > 0 Then
                If Trim(ds_ck.Tables("TAM_WorkCenterNoCal").Rows(0).Item("workCenterNoManchne") & "") <> "" Then
                    Dim str As String = ""

                    Dim strArrayInfo() As String = Trim(ds_ck.Tables("TAM_WorkCenterNoCal").Rows(0).Item("workCenterNoManchne") & "").Split(",")
                    For ii As Integer = 0 To strArrayInfo.Length - 1
                        If str = "" Then
                            str = "'" & strArrayInfo(ii) & "'"
                        Else
                            str = str & ",'" & strArrayInfo(ii) & "'"
                        End If

                    Next
                    ck_dong = " and ( AddMemo is null or   AddMemo not in (" & str & "))"
                End If
            End If
        End If

        ' Selects punches inside the in/out window, subject to the AddMemo exclusion, plus any
        ' punch exactly at either bound, which is kept even when excluded. The segment walk below
        ' relies on the DateInOut sort order.
        sqlStr = " ( DateInOut >= '" & ConvertDateTimeF(TimeIn_D) & "' and    DateInOut <= '" & ConvertDateTimeF(TimeOut_D) & "' " & ck_dong & ")  or ( DateInOut = '" & ConvertDateTimeF(TimeIn_D) & "'  or DateInOut = '" & ConvertDateTimeF(TimeOut_D) & "'     ) "
        draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")
        ' For P176, the selected punches are copied into a standalone table, dtt, so the transfer
        ' rewrites below change only this copy and not ds_.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            Dim dvTime As New DataView(ds_.Tables("TAP_TimeInOut"))
            dvTime.RowFilter = sqlStr
            Dim dtt As DataTable
            dtt = dvTime.ToTable
            ' Each "R" transfer on the work day replaces all punches between its start and end
            ' times with two punches labelled with its CMID.
            dra = ds_ck.Tables("TAP_TranferCost").Select("DateS = '" & ConvertDateF(Process_in_Day.WorkDay) & "'   and  TypeCost ='R' ")
            If dra.Length > 0 Then
                For Each drT As DataRow In dra
                    Dim t1, t3 As String
                    Dim m_M As Double
                    Dim t4, t5, t7 As DateTime
                    t1 = drT("ts")
                    Dim ts1() As String = Split(t1, ":")
                    ' Converts an "HH:mm" string to minutes after midnight of the transfer date;
                    ' for example, ts "22:00" gives 1320 and te "06:00" gives 360. A value without
                    ' ":" has no second element, and the index throws.
                    m_M = Val(ts1(0)) * 60 + Val(ts1(1))
                    t7 = drT("dates")
                    t4 = t7.AddMinutes(m_M)
                    t3 = drT("te")
                    Dim ts2() As String = Split(t3, ":")
                    m_M = Val(ts2(0)) * 60 + Val(ts2(1))
                    t7 = drT("dates")
                    t5 = t7.AddMinutes(m_M)

                    ' An end earlier than the start on the same date is taken as crossing
                    ' midnight. With the example above, 22:00 to 06:00 becomes 22:00 to 06:00 of
                    ' the next day.
                    If t4 > t5 And t4.Date = t5.Date Then
                        t5 = t5.AddDays(1)
                    End If
                    ' Deletes every punch in the transfer window, inclusive at both ends, then
                    ' inserts the window's two bounds as punches. The whole window therefore
                    ' becomes one segment for that cost center.
                    draTime = dtt.Select("DateInOut >= '" & ConvertDateTimeF(t4) & "'   and  DateInOut <='" & ConvertDateTimeF(t5) & "' ")
                    For j As Integer = 0 To draTime.Count - 1
                        draTime(j).Delete()
                    Next
                    Dim dr02 As DataRow = dtt.NewRow
                    dr02("DateInOut") = t4
                    dr02("MachineNo") = drT("CMID") & ""
                    ' AddMemo is set as well as MachineNo, so the label survives the empty-label
                    ' fill in the segment walk.
                    dr02("AddMemo") = drT("CMID") & ""
                    dtt.Rows.Add(dr02)
                    dr02 = dtt.NewRow
                    dr02("DateInOut") = t5
                    dr02("MachineNo") = drT("CMID") & ""
                    dr02("AddMemo") = drT("CMID") & ""
                    dtt.Rows.Add(dr02)

                Next
                ' Commits the deletions so that the deleted rows are gone from dtt before it is
                ' read again.
                dtt.AcceptChanges()
            End If
            ' The empty filter takes every remaining row of dtt, ordered by time, and this
            ' replaces the earlier selection for P176.
            draTime = dtt.Select("", "DateInOut")
        End If

        ' Creates TAP_WorkPigeon in ds_Table with DateTime columns for the exact segment bounds.
        ' On later calls the table already exists, so Add throws, the error is ignored, and the
        ' existing table is reused after being cleared.
        Dim dtOUTwork As New DataTable
        Try
            dtOUTwork.TableName = "TAP_WorkPigeon"
            dtOUTwork.Columns.Add(New DataColumn("TimeReal_In", GetType(DateTime)))
            dtOUTwork.Columns.Add(New DataColumn("TimeReal_Out", GetType(DateTime)))
            ds_Table.Tables.Add(dtOUTwork)
        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception

        End Try

        ' The query adds empty TypeOT and WH columns next to the stored ones. The segment code
        ' writes the last OT part applied and per-segment minutes into them, but neither column is
        ' part of the insert.
        sqlStr = "SELECT  TAP_WorkPigeon.*  ,'' as TypeOT , '' as WH FROM TAP_WorkPigeon Where PersonID=0"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)

        Dim TimeInReal As DateTime = Nothing
        Dim TimeOutReal As DateTime = Nothing

        ' Maps a label to a work-center ID. The ManchineNoforWorkCenter column is searched with
        ' "|" on both sides of CN, so a value like "|M1|M2|" matches a CN of M2.
        Dim dv1 As DataView = New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))
        ' de_out marks a segment that has a start but no end yet. Max_Position numbers segments
        ' from 1 in the order they are closed and is stored as TAM_GroupProduct2ID.
        Dim de_out As Boolean = False
        Dim Max_Position As Integer = 1
        If draTime.Length > 0 Then
            ' Walks the punches in time order and makes a segment between every pair of
            ' consecutive punches; after the first punch, each punch ends the current segment and
            ' starts the next. CN holds the label where the label last changed. Example: 08:00 M1,
            ' 12:00 M1, 13:00 M2, 17:00 M2 gives 08:00–12:00 and 12:00–13:00 for M1, and
            ' 13:00–17:00 for M2.
            For i As Integer = 0 To draTime.Length - 1
                ' For process types 144, P176 and 199, a punch without a label takes its AddMemo,
                ' or the default cost center when AddMemo is empty too. The row itself is changed,
                ' so the new label also counts in the comparison with CN below.
                If M_Declared.LoginTime.TypeProcess = 144 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Or M_Declared.LoginTime.TypeProcess = 199 Then
                    If draTime(i).Item("MachineNo") & "" = "" Then
                        If draTime(i).Item("AddMemo") & "" = "" Then

                            draTime(i).Item("MachineNo") = iCost
                        Else
                            draTime(i).Item("MachineNo") = draTime(i).Item("AddMemo") & ""
                        End If
                    End If
                End If
                ' Both branches close a segment the same way; this one also updates CN after the
                ' segment is written, because this punch starts a new label.
                If draTime(i).Item("MachineNo") & "" <> CN Then
                    ' TimeInReal is Nothing only before the first punch, so only the first punch
                    ' opens a segment without closing one.
                    If TimeInReal = Nothing Then
                        TimeInReal = draTime(i).Item("DateInOut")
                        TimeOutReal = Nothing
                        de_out = True
                    Else

                        TimeOutReal = draTime(i).Item("DateInOut")

                        drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        drNew("PersonID") = Process_in_Day.PersonID
                        drNew("work_Date") = Process_in_Day.WorkDay.Date
                        drNew("Work_TimeS") = Format(TimeInReal, "HH:mm")
                        drNew("Work_TimeE") = Format(TimeOutReal, "HH:mm")
                        drNew("TimeReal_In") = TimeInReal
                        drNew("TimeReal_Out") = TimeOutReal
                        dv1.Sort = "ManchineNoforWorkCenter"


                        ' Resolution order for the segment's cost center: a work-center ID whose
                        ' label list contains CN; for type 144, the default cost center; a numeric
                        ' CN; CN with "R" removed, e.g. "R12" gives 12 because Val("R12") is 0;
                        ' otherwise the default cost center.
                        dv1.RowFilter = "ManchineNoforWorkCenter like '%|" & CN & "|%'"
                        If dv1.Count > 0 And CN <> "" Then
                            drNew("TAM_GroupProduct1ID") = dv1.Item(0)("ID")
                        Else
                            If M_Declared.LoginTime.TypeProcess = 144 Then
                                drNew("TAM_GroupProduct1ID") = iCost
                            Else
                                If Val(CN & "") > 0 Then
                                    drNew("TAM_GroupProduct1ID") = Val(CN & "")
                                Else
                                    If Val(CN.Replace("R", "") & "") > 0 Then
                                        drNew("TAM_GroupProduct1ID") = Val(CN.Replace("R", "") & "")
                                    Else
                                        drNew("TAM_GroupProduct1ID") = iCost
                                    End If
                                End If
                            End If
                        End If
                        ' The sequence number rises with every closed segment, so the rows keep
                        ' their time order in TAM_GroupProduct2ID.
                        drNew("TAM_GroupProduct2ID") = Max_Position
                        Max_Position += 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
                        ' The end of this segment becomes the start of the next one and de_out is
                        ' cleared, so a trailing punch never leaves an open segment.
                        TimeInReal = draTime(i).Item("DateInOut")
                        TimeOutReal = Nothing
                        de_out = False
                    End If


                    ' CN changes only here, after the segment just closed has been charged to the
                    ' previous label.
                    CN = draTime(i).Item("MachineNo") & ""
                Else
                    If TimeInReal = Nothing Then
                        TimeInReal = draTime(i).Item("DateInOut")
                        TimeOutReal = Nothing
                        de_out = True
                    Else

                        ' Same closing as the changed-label branch, with CN unchanged because this
                        ' punch carries the current label.
                        TimeOutReal = draTime(i).Item("DateInOut")

                        drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        drNew("PersonID") = Process_in_Day.PersonID
                        drNew("work_Date") = Process_in_Day.WorkDay.Date
                        drNew("Work_TimeS") = Format(TimeInReal, "HH:mm")
                        drNew("Work_TimeE") = Format(TimeOutReal, "HH:mm")
                        drNew("TimeReal_In") = TimeInReal
                        drNew("TimeReal_Out") = TimeOutReal
                        dv1.Sort = "ManchineNoforWorkCenter"
                        dv1.RowFilter = "ManchineNoforWorkCenter like '%|" & CN & "|%'"
                        If dv1.Count > 0 And CN <> "" Then
                            drNew("TAM_GroupProduct1ID") = dv1.Item(0)("ID")

                        Else
                            If M_Declared.LoginTime.TypeProcess = 144 Then
                                drNew("TAM_GroupProduct1ID") = iCost
                            Else
                                If Val(CN & "") > 0 Then
                                    drNew("TAM_GroupProduct1ID") = Val(CN & "")
                                Else
                                    If Val(CN.Replace("R", "") & "") > 0 Then
                                        drNew("TAM_GroupProduct1ID") = Val(CN.Replace("R", "") & "")
                                    Else
                                        drNew("TAM_GroupProduct1ID") = iCost

                                    End If
                                End If
                            End If
                        End If
                        drNew("TAM_GroupProduct2ID") = Max_Position
                        Max_Position += 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
                        TimeInReal = draTime(i).Item("DateInOut")
                        TimeOutReal = Nothing
                        de_out = False
                    End If
                End If
            Next
            ' de_out stays True only when exactly one punch was selected. That punch becomes a row
            ' with a start and no end, charged to the mapped work center or else the default cost
            ' center.
            If de_out = True Then
                drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                drNew("PersonID") = Process_in_Day.PersonID
                drNew("work_Date") = Process_in_Day.WorkDay.Date
                drNew("Work_TimeS") = Format(TimeInReal, "HH:mm")
                drNew("TimeReal_In") = TimeInReal
                dv1.Sort = "ManchineNoforWorkCenter"

                dv1.RowFilter = "ManchineNoforWorkCenter like '%|" & CN & "|%'"
                If dv1.Count > 0 And CN <> "" Then
                    drNew("TAM_GroupProduct1ID") = dv1.Item(0)("ID")

                Else

                    drNew("TAM_GroupProduct1ID") = iCost


                End If
                drNew("TAM_GroupProduct2ID") = Max_Position
                Max_Position += 1
                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
                TimeInReal = Nothing
                TimeOutReal = Nothing
            End If
        End If
        ' When no punch produced a segment, a single row for the default cost center is built from
        ' the day's actual times. It gets "00:00" for start, end and total when neither time
        ' exists, and the insert step sends those as empty strings.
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
                drNew("TimeReal_Out") = TimeOutReal
            End If

            If Process_in_Day.Time_Out <> Nothing Then
                drNew("Work_TimeE") = Format(Process_in_Day.Time_Out, "HH:mm")
                drNew("TimeReal_Out") = Process_in_Day.Time_Out
            End If

            drNew("TAM_GroupProduct1ID") = iCost
            drNew("TAM_GroupProduct2ID") = Max_Position
            Max_Position += 1
            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)
        End If
        sqlStr = ""
        ' Computes the rate per unit of HP_PersonID. The base from BaseOTperHour_Minute is divided
        ' by Dayper_Month for type "M" staff, the fixed income from CKIncomFix per day is added
        ' except for P252, and the sum is divided by HP_PersonID. Example: base 300, Dayper_Month
        ' 30, fixed 60 and HP_PersonID 480 give (10 + 2) / 480 = 0.025.
        If drEmp("TypeProcessSalary") = "M" Then
            iRate = BaseOTperHour_Minute() / Companysetup.Dayper_Month
        Else
            iRate = BaseOTperHour_Minute()
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
        Else
            iRate += CKIncomFix() / Companysetup.Dayper_Month
        End If
        iRate = iRate / Companysetup.HP_PersonID

        ' iRate0 keeps this rate for the rest of the call; it prices RateMoney, ACC_Pay and the
        ' amount columns of the insert.
        Dim iRate0 As Double = iRate
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then
            ' Break length in minutes; for example, 12:00 to 13:00 gives 60. It is subtracted from
            ' work time when a segment spans the whole break.
            Dim MB As Integer = (Shift_in_Day1.TimebreakE - Shift_in_Day1.TimebreakS).TotalMinutes
            Dim tgRa As Integer
            tgRa = 0
            For Each dr1 As DataRow In ds_Table.Tables("TAP_WorkPigeon").Rows
                ' A segment without TimeReal_Out cannot convert to DateTime, so the exception is
                ' swallowed and that row gets no WorkH or OT values.
                Try
                    ' m1 and m2 serve the in-shift and after-shift parts, and m1t and m2t serve
                    ' the pre-shift part and act as scratch ends. Starts are only ever moved
                    ' later, so later blocks see the already clipped start.
                    Dim m1, m2, m1t, m2t As DateTime
                    m1 = dr1("TimeReal_In")
                    m2 = dr1("TimeReal_Out")
                    m1t = dr1("TimeReal_In")
                    m2t = dr1("TimeReal_Out")
                    ' The OTP fields are zeroed per segment and copied into this row after the
                    ' Cal_ROT_Plan calls, so each row shows only this segment's values.
                    Process_in_Day.OTP1 = 0
                    Process_in_Day.OTP2 = 0
                    Process_in_Day.OTP3 = 0
                    Process_in_Day.OTP4 = 0
                    Process_in_Day.OTP5 = 0
                    ' When TypeOT is not "N", time counts as overtime in up to four parts, each
                    ' passed to Cal_ROT_Plan and recorded in TypeOT: "1" before shift start within
                    ' the start-OT request, "2" from shift start to break start, "3" from break
                    ' end to shift out, and "4" after shift out within the end-OT request. Parts
                    ' 1–3 need a start-OT request, and TypeOT keeps the last part that applied.
                    If Process_in_Day.TypeOT <> "N" Then
                        If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                            ' The pre-shift part is clipped to the request window and to shift
                            ' start. Example: segment 06:30–12:00, request 07:00–09:00 and shift
                            ' start 08:00 give 07:00–08:00.
                            If m1t < Shift_in_Day1.TimeIn Then
                                If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                    If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then
                                        If m1t < Process_in_Day.RequiemOTS_In Then m1t = Process_in_Day.RequiemOTS_In
                                        If m2t > Process_in_Day.RequiemOTS_Out Then m2t = Process_in_Day.RequiemOTS_Out
                                        If m2t > Shift_in_Day1.TimeIn Then m2t = Shift_in_Day1.TimeIn
                                        If m1t < m2t And (m1t < Shift_in_Day1.TimeIn And m2t <= Shift_in_Day1.TimeIn) Then
                                            Cal_OT_person.Cal_ROT_Plan(m1t, m2t, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            dr1("TypeOT") = "1"
                                        End If
                                    End If
                                End If
                            End If
                            ' The morning part starts no earlier than the request start or shift
                            ' start and ends at break start, and m1 stays moved for the blocks
                            ' below.
                            If m1 <= Shift_in_Day1.TimebreakS Then
                                m2t = m2
                                If m1 < Process_in_Day.RequiemOTS_In Then m1 = Process_in_Day.RequiemOTS_In
                                If m1 < Shift_in_Day1.TimeIn Then m1 = Shift_in_Day1.TimeIn
                                If m2t > Shift_in_Day1.TimebreakS Then m2t = Shift_in_Day1.TimebreakS
                                If m1 < m2t Then
                                    Cal_OT_person.Cal_ROT_Plan(m1, m2t, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    dr1("TypeOT") = "2"
                                End If
                            End If
                            ' The afternoon part runs from break end, or the later start, to shift
                            ' out. Here equal start and end still reach Cal_ROT_Plan.
                            If m2 > Shift_in_Day1.TimebreakE Then
                                m2t = m2
                                If m1 < Shift_in_Day1.TimebreakE Then m1 = Shift_in_Day1.TimebreakE
                                If m2t > Shift_in_Day1.TimeOut Then m2t = Shift_in_Day1.TimeOut
                                If m1 <= m2t Then
                                    Cal_OT_person.Cal_ROT_Plan(m1, m2t, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    dr1("TypeOT") = "3"
                                End If
                            End If
                        End If
                        ' The after-shift part applies only when both the segment and the approved
                        ' end-OT window go past shift out. The start is raised to shift out and to
                        ' the request start.
                        If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then
                            If m2 > Shift_in_Day1.TimeOut And Process_in_Day.RequiemOTE_Out > Shift_in_Day1.TimeOut Then
                                If m1 < Shift_in_Day1.TimeOut Then m1 = Shift_in_Day1.TimeOut
                                If m1 < Process_in_Day.RequiemOTE_In Then m1 = Process_in_Day.RequiemOTE_In
                                m2t = m2
                                ' The start is never earlier than shift out or the approved
                                ' start, and the end is clipped to the approved end.
                                If m2t > Process_in_Day.RequiemOTE_Out Then m2 = Process_in_Day.RequiemOTE_Out
                                If m1 < m2t Then
                                    If m1 < m2 Then Cal_OT_person.Cal_ROT_Plan(m1, m2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    dr1("TypeOT") = "4"
                                End If
                            End If
                        End If
                    Else
                        ' On a normal day, pre-shift OT is clipped to the start-OT request only,
                        ' without the shift-start clip used in the branch above.
                        If m1t < Shift_in_Day1.TimeIn Then
                            If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then
                                    If m1t < Process_in_Day.RequiemOTS_In Then m1t = Process_in_Day.RequiemOTS_In
                                    If m2t > Process_in_Day.RequiemOTS_Out Then m2t = Process_in_Day.RequiemOTS_Out
                                    If m1t < m2t Then
                                        Cal_OT_person.Cal_ROT_Plan(m1t, m2t, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        dr1("TypeOT") = "1"
                                    End If
                                End If
                            End If
                        End If
                        ' HA moves the start to break end and HB moves the end to break end. The
                        ' start is then kept inside the shift and out of the break.
                        If m1 < Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HA Then m1 = Shift_in_Day1.TimebreakE
                        If m2 > Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HB Then m2 = Shift_in_Day1.TimebreakE
                        If m1 < Shift_in_Day1.TimeIn Then m1 = Shift_in_Day1.TimeIn
                        If m1 > Shift_in_Day1.TimebreakS And m1 < Shift_in_Day1.TimebreakE Then m1 = Shift_in_Day1.TimebreakE
                        If m2 < Shift_in_Day1.TimeIn Then m2 = Shift_in_Day1.TimeIn
                        ' Work minutes run from the clipped start to the segment end or shift out,
                        ' whichever is earlier, less any break overlap. With shift 08:00–17:00 and
                        ' break 12:00–13:00, segment 07:30–17:30 gives 540 − 60 = 480, and segment
                        ' 08:00–12:30 gives 270 − 30 = 240.
                        If m2 > Shift_in_Day1.TimeOut Then
                            tgRa = (Shift_in_Day1.TimeOut - m1).TotalMinutes
                        Else
                            tgRa = (m2 - m1).TotalMinutes
                        End If
                        If m1 <= Shift_in_Day1.TimebreakS AndAlso m2 > Shift_in_Day1.TimebreakE Then
                            tgRa -= MB
                        ElseIf m1 <= Shift_in_Day1.TimebreakS AndAlso m2 > Shift_in_Day1.TimebreakS Then
                            tgRa = tgRa - (m2 - Shift_in_Day1.TimebreakS).TotalMinutes
                        End If
                        ' A segment lying inside the break moves its start past its end; for
                        ' example, 12:10–12:50 starts at 13:00 and gives −10, which is stored as
                        ' 0.
                        If tgRa < 0 Then tgRa = 0
                        ' After-shift OT on a normal day needs an end-OT request and a segment end
                        ' at or after the request start. Both ends are clipped to the request
                        ' before Cal_ROT_Plan is called.
                        If m2 > Shift_in_Day1.TimeOut Then
                            If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then
                                If m2 < Process_in_Day.RequiemOTE_In Then
                                Else
                                    If m2 > Process_in_Day.RequiemOTE_Out Then m2 = Process_in_Day.RequiemOTE_Out
                                    If m1 < Process_in_Day.RequiemOTE_In Then m1 = Process_in_Day.RequiemOTE_In
                                    If m1 < m2 Then
                                        Cal_OT_person.Cal_ROT_Plan(m1, m2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        dr1("TypeOT") = "4"
                                    End If
                                End If
                            End If
                        End If
                    End If

                    dr1("RateMoney") = iRate0.ToString("0.00")

                    ' WorkH holds the work minutes from tgRa, and OT1H–OT5H hold this segment's
                    ' OTP values.
                    dr1("WorkH") = tgRa
                    dr1("OT1H") = Process_in_Day.OTP1
                    dr1("OT2H") = Process_in_Day.OTP2
                    dr1("OT3H") = Process_in_Day.OTP3
                    dr1("OT4H") = Process_in_Day.OTP4
                    dr1("OT5H") = Process_in_Day.OTP5



                Catch ex As Exception

                End Try

            Next

        End If
        Dim dv As DataView
        Dim OT1, OT2, OT3, OT4, OT5 As Integer
        OT1 = 0
        OT2 = 0
        OT3 = 0
        OT4 = 0
        OT5 = 0
        Dim WH_N, WH_I As Integer
        WH_N = 0
        WH_I = 0
        Dim lon_tru As Integer = 0
        Dim OT4s As Integer = 0
        Dim OT5s As Integer = 0
        ' For P252, segment OT that exceeds the day totals OTH1–OTH5 is taken back from the latest
        ' segments first. Example: OTH1 60 against segments summing 90 leaves an excess of 30. A
        ' last segment with 20 drops to 0, and the one before, with 50, drops to 40.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P252_SYRILIN Then
            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                OT1 += Val(dr("OT1H") & "")
                OT2 += Val(dr("OT2H") & "")
                OT3 += Val(dr("OT3H") & "")
                OT4 += Val(dr("OT4H") & "")
                OT5 += Val(dr("OT5H") & "")
            Next
            If Process_in_Day.OTH1 - OT1 < 0 Then WH_N = OT1 - Process_in_Day.OTH1
            If Process_in_Day.OTH2 - OT2 < 0 Then WH_I = OT2 - Process_in_Day.OTH2
            If Process_in_Day.OTH3 - OT3 < 0 Then lon_tru = OT3 - Process_in_Day.OTH3
            If Process_in_Day.OTH4 - OT4 < 0 Then OT4s = OT4 - Process_in_Day.OTH4
            If Process_in_Day.OTH5 - OT5 < 0 Then OT5s = OT5 - Process_in_Day.OTH5
            ' Sorting by TimeReal_In descending makes the reduction start with the latest segment.
            dv = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
            dv.Sort = "TimeReal_In desc"
            If WH_N > 0 Or WH_I > 0 Or lon_tru > 0 Or OT4s > 0 Or OT5s > 0 Then
                For Each dr0 As DataRowView In dv
                    If Val(dr0("OT1H") & "") > 0 And WH_N > 0 Then
                        If Val(dr0("OT1H") & "") >= WH_N Then
                            dr0("OT1H") = Val(dr0("OT1H") & "") - WH_N
                            WH_N = 0
                        Else
                            WH_N -= Val(dr0("OT1H") & "")
                            dr0("OT1H") = 0
                        End If
                    End If
                    If Val(dr0("OT2H") & "") > 0 And WH_I > 0 Then
                        If Val(dr0("OT2H") & "") >= WH_I Then
                            dr0("OT2H") = Val(dr0("OT2H") & "") - WH_I
                            WH_I = 0
                        Else
                            WH_I -= Val(dr0("OT2H") & "")
                            dr0("OT2H") = 0
                        End If
                    End If
                    If Val(dr0("OT3H") & "") > 0 And lon_tru > 0 Then
                        If Val(dr0("OT3H") & "") >= lon_tru Then
                            dr0("OT3H") = Val(dr0("OT3H") & "") - lon_tru
                            lon_tru = 0
                        Else
                            lon_tru -= Val(dr0("OT3H") & "")
                            dr0("OT3H") = 0
                        End If
                    End If
                    If Val(dr0("OT4H") & "") > 0 And OT4s > 0 Then
                        If Val(dr0("OT4H") & "") >= OT4s Then
                            dr0("OT4H") = Val(dr0("OT4H") & "") - OT4s
                            OT4s = 0
                        Else
                            OT4s -= Val(dr0("OT4H") & "")
                            dr0("OT4H") = 0
                        End If
                    End If
                    If Val(dr0("OT5H") & "") > 0 And OT5s > 0 Then
                        If Val(dr0("OT5H") & "") >= OT5s Then
                            dr0("OT5H") = Val(dr0("OT5H") & "") - OT5s
                            OT5s = 0
                        Else
                            OT5s -= Val(dr0("OT5H") & "")
                            dr0("OT5H") = 0
                        End If

                    End If

                Next
            End If
            ' The counters are reset so the shared code below recomputes them from the reduced
            ' rows.
            OT1 = 0
            OT2 = 0
            OT3 = 0
            OT4 = 0
            OT5 = 0
            WH_N = 0
            WH_I = 0
            lon_tru = 0
            OT4s = 0
            OT5s = 0
        End If
        ' Totals OT per category over all segments. On days that are not "N", it also sets WH per
        ' row: minutes from the later of the request start and shift start to break start, plus
        ' minutes from break end to shift out, both clipped to the segment.
        For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
            OT1 += Val(dr("OT1H") & "")
            OT2 += Val(dr("OT2H") & "")
            OT3 += Val(dr("OT3H") & "")
            OT4 += Val(dr("OT4H") & "")
            OT5 += Val(dr("OT5H") & "")

            dr("WH") = 0

            If Process_in_Day.TypeOT <> "N" Then
                Dim t1, t2, t1t, t2t As DateTime
                ' A missing TimeReal_Out leaves t2 at DateTime.MinValue, so neither part applies
                ' and WH stays 0.
                Try
                    t1 = dr("TimeReal_In")
                    t2 = dr("TimeReal_Out")
                    t1t = dr("TimeReal_In")
                    t2t = dr("TimeReal_Out")
                Catch ex As Exception

                End Try
                Try
                    If t1 <= Shift_in_Day1.TimebreakS Then
                        t2t = t2
                        If t1 < Process_in_Day.RequiemOTS_In Then t1 = Process_in_Day.RequiemOTS_In
                        If t1 < Shift_in_Day1.TimeIn Then t1 = Shift_in_Day1.TimeIn
                        If t2t > Shift_in_Day1.TimebreakS Then t2t = Shift_in_Day1.TimebreakS
                        If t1 < t2t Then
                            dr("WH") = (t2t - t1).TotalMinutes
                        End If

                    End If
                Catch ex As Exception

                End Try

                Try

                    ' Afternoon minutes are added to any morning minutes already in WH; for shift
                    ' 08:00–17:00 with break 12:00–13:00, a segment from 08:00 to 17:00 gives 240
                    ' + 240 = 480.
                    If t2 > Shift_in_Day1.TimebreakE Then
                        t2t = t2
                        If t1 < Shift_in_Day1.TimebreakE Then t1 = Shift_in_Day1.TimebreakE
                        If t2t > Shift_in_Day1.TimeOut Then t2t = Shift_in_Day1.TimeOut
                        If t1 <= t2t Then
                            If t1 < t2t Then

                                dr("WH") = Val(dr("WH") & "") + (t2t - t1).TotalMinutes
                            End If
                        End If
                    End If


                Catch ex As Exception

                End Try

            End If
        Next
        ' Compares the day totals with the segment sums per category. A shortfall becomes the
        ' amount to add to the default cost-center row, and an excess is kept in WH_N, WH_I,
        ' lon_tru, OT4s or OT5s for the P176 reduction below. Example: OTH1 120 against 90 adds
        ' 30, while OTH1 60 against 90 adds 0 and leaves 30 to remove.
        If Process_in_Day.OTH1 - OT1 > 0 Then
            OT1 = Process_in_Day.OTH1 - OT1
        Else
            If Process_in_Day.OTH1 - OT1 < 0 Then
                WH_N = OT1 - Process_in_Day.OTH1
            End If
            OT1 = 0

        End If
        If Process_in_Day.OTH2 - OT2 > 0 Then
            OT2 = Process_in_Day.OTH2 - OT2
        Else
            If Process_in_Day.OTH2 - OT2 < 0 Then WH_I = OT2 - Process_in_Day.OTH2
            OT2 = 0
        End If
        If Process_in_Day.OTH3 - OT3 > 0 Then
            OT3 = Process_in_Day.OTH3 - OT3
        Else

            If Process_in_Day.OTH3 - OT3 < 0 Then lon_tru = OT3 - Process_in_Day.OTH3
            OT3 = 0
        End If
        If Process_in_Day.OTH4 - OT4 > 0 Then
            OT4 = Process_in_Day.OTH4 - OT4
        Else

            If Process_in_Day.OTH4 - OT4 < 0 Then OT4s = OT4 - Process_in_Day.OTH4
            OT4 = 0
        End If
        If Process_in_Day.OTH5 - OT5 > 0 Then
            OT5 = Process_in_Day.OTH5 - OT5
        Else

            If Process_in_Day.OTH5 - OT5 < 0 Then OT5s = OT5 - Process_in_Day.OTH5
            OT5 = 0
        End If

        ' The row charged to the default cost center carries the day-level absence, leave, late
        ' and Beforce values, the OT shortfall and the daily pay fields. Find returns one matching
        ' row when several share that cost center, and −1 when none does.
        dv = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
        dv.Sort = "TAM_GroupProduct1ID"
        Dim Position_dr As Integer = dv.Find(iCost)
        If Position_dr >= 0 Then
            dv(Position_dr)("Absent") = Val(Process_in_Day.C_Dec & "")
            dv(Position_dr)("LeaveI") = Val(Process_in_Day.TLeaveI & "")
            dv(Position_dr)("LeaveD") = Val(Process_in_Day.TLeaveD & "")
            dv(Position_dr)("Late") = Val(Process_in_Day.Late_Total & "")
            dv(Position_dr)("Beforce") = Val(Process_in_Day.Beforce_Total & "")

            dv(Position_dr)("OT1H") = Val(dv(Position_dr)("OT1H") & "") + OT1
            dv(Position_dr)("OT2H") = Val(dv(Position_dr)("OT2H") & "") + OT2
            dv(Position_dr)("OT3H") = Val(dv(Position_dr)("OT3H") & "") + OT3
            dv(Position_dr)("OT4H") = Val(dv(Position_dr)("OT4H") & "") + OT4
            dv(Position_dr)("OT5H") = Val(dv(Position_dr)("OT5H") & "") + OT5
            dv(Position_dr)("InCom1") = 0
            dv(Position_dr)("InCom2") = 0
            ' P176 sets S1 and S2 to 0 here, and for P176 they are shared out across segments
            ' further down.
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                dv(Position_dr)("S1") = 0
                dv(Position_dr)("S2") = 0
            Else
                dv(Position_dr)("S1") = Process_in_Day.Day_Food
                dv(Position_dr)("S2") = Process_in_Day.Day_Wages

            End If

            ' Sets ACC_Pay by TypeOT. "N" pays the day's HP_PersonID less TLeaveD and C_Dec, never
            ' below 0; "HD" pays the full HP_PersonID; "H" pays 0; other values leave ACC_Pay
            ' unchanged. Example: HP_PersonID 480, TLeaveD 240, C_Dec 0 and iRate0 0.025 give 240
            ' × 0.025 = 6.
            If Process_in_Day.TypeOT = "N" Then
                dv(Position_dr)("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * iRate0, CkDigi)

                dv(Position_dr)("ACC_TotalTime") = Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)

                If dv(Position_dr)("ACC_Pay") < 0 Then
                    dv(Position_dr)("ACC_Pay") = 0
                    dv(Position_dr)("ACC_TotalTime") = 0
                End If
            End If
            If Process_in_Day.TypeOT = "HD" Then
                dv(Position_dr)("ACC_Pay") = Format(Companysetup.HP_PersonID * iRate0, CkDigi)

                dv(Position_dr)("ACC_TotalTime") = Companysetup.HP_PersonID

            End If
            If Process_in_Day.TypeOT = "H" Then
                dv(Position_dr)("ACC_Pay") = 0

                dv(Position_dr)("ACC_TotalTime") = 0
            End If
        Else

            ' When no row exists for the default cost center, one is added with sequence 0 to
            ' carry the day-level values and the OT shortfall.
            drNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
            drNew("PersonID") = Process_in_Day.PersonID
            drNew("work_Date") = Process_in_Day.WorkDay.Date
            drNew("Work_TimeS") = Format(TimeInReal, "00:00")
            drNew("Work_TimeE") = Format(TimeInReal, "00:00")
            drNew("Work_TimeTotal") = Format(TimeInReal, "00:00")
            drNew("TAM_GroupProduct1ID") = iCost
            drNew("TAM_GroupProduct2ID") = 0
            drNew("Absent") = Val(Process_in_Day.C_Dec & "")
            drNew("LeaveI") = Val(Process_in_Day.TLeaveI & "")
            drNew("LeaveD") = Val(Process_in_Day.TLeaveD & "")
            drNew("Late") = Val(Process_in_Day.Late_Total & "")
            drNew("Beforce") = Val(Process_in_Day.Beforce_Total & "")

            drNew("OT1H") = OT1
            drNew("OT2H") = OT2
            drNew("OT3H") = OT3
            drNew("OT4H") = OT4
            drNew("OT5H") = OT5
            drNew("InCom1") = 0
            drNew("InCom2") = 0
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                drNew("S1") = 0
                drNew("S2") = 0
            Else
                drNew("S1") = Process_in_Day.Day_Food
                drNew("S2") = Process_in_Day.Day_Wages
            End If

            If Process_in_Day.TypeOT = "N" Then
                drNew("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * iRate0, CkDigi)
                drNew("ACC_TotalTime") = Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)

                If drNew("ACC_Pay") < 0 Then
                    drNew("ACC_Pay") = 0
                    drNew("ACC_TotalTime") = 0
                End If
            End If
            If Process_in_Day.TypeOT = "HD" Then
                drNew("ACC_Pay") = Format(Companysetup.HP_PersonID * iRate0, CkDigi)
                drNew("ACC_TotalTime") = Companysetup.HP_PersonID

            End If
            If Process_in_Day.TypeOT = "H" Then
                drNew("ACC_Pay") = 0
                drNew("ACC_TotalTime") = 0
            End If
            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drNew)

        End If

        ' For P176, day totals of zero clear all segment OT. Otherwise, any excess found above is
        ' removed from rows in table order, and whatever is still left over is subtracted from the
        ' default cost-center row.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 = 0 Then
                For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                    dr("OT1H") = 0
                    dr("OT2H") = 0
                    dr("OT3H") = 0
                    dr("OT4H") = 0
                    dr("OT5H") = 0


                Next


            Else
                ' Each excess counter drops to 0 once a row covers the rest of it, so later rows
                ' keep their OT for that category.
                If WH_N > 0 Or WH_I > 0 Or lon_tru > 0 Or OT4s > 0 Or OT5s > 0 Then
                    For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                        If WH_N > 0 Then
                            If Val(dr("OT1H") & "") >= WH_N Then
                                dr("OT1H") = Val(dr("OT1H") & "") - WH_N
                                WH_N = 0
                            Else
                                WH_N -= Val(dr("OT1H") & "")
                                dr("OT1H") = 0
                            End If
                        End If
                        If WH_I > 0 Then
                            If Val(dr("OT2H") & "") >= WH_I Then
                                dr("OT2H") = Val(dr("OT2H") & "") - WH_I
                                WH_I = 0
                            Else
                                WH_I -= Val(dr("OT2H") & "")
                                dr("OT2H") = 0
                            End If
                        End If
                        If lon_tru > 0 Then
                            If Val(dr("OT3H") & "") >= lon_tru Then
                                dr("OT3H") = Val(dr("OT3H") & "") - lon_tru
                                lon_tru = 0
                            Else
                                lon_tru -= Val(dr("OT3H") & "")
                                dr("OT3H") = 0
                            End If
                        End If
                        If OT4s > 0 Then
                            If Val(dr("OT4H") & "") >= OT4s Then
                                dr("OT4H") = Val(dr("OT4H") & "") - OT4s
                                OT4s = 0
                            Else
                                OT4s -= Val(dr("OT4H") & "")
                                dr("OT4H") = 0
                            End If
                        End If
                        If OT5s > 0 Then
                            If Val(dr("OT5H") & "") >= OT5s Then
                                dr("OT5H") = Val(dr("OT5H") & "") - OT5s
                                OT5s = 0
                            Else
                                OT5s -= Val(dr("OT5H") & "")
                                dr("OT5H") = 0
                            End If
                        End If
                    Next
                    ' The counters are positive here only if the rows could not absorb the whole
                    ' excess.
                    If WH_N > 0 Or WH_I > 0 Or lon_tru > 0 Or OT4s > 0 Or OT5s > 0 Then

                        dv = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
                        dv.Sort = "TAM_GroupProduct1ID"
                        Position_dr = dv.Find(iCost)
                        If Position_dr >= 0 Then
                            dv(Position_dr)("OT1H") = Val(dv(Position_dr)("OT1H") & "") + (-1 * WH_N)
                            dv(Position_dr)("OT2H") = Val(dv(Position_dr)("OT2H") & "") + (-1 * WH_I)
                            dv(Position_dr)("OT3H") = Val(dv(Position_dr)("OT3H") & "") + (-1 * lon_tru)
                            dv(Position_dr)("OT4H") = Val(dv(Position_dr)("OT4H") & "") + (-1 * OT4s)
                            dv(Position_dr)("OT5H") = Val(dv(Position_dr)("OT5H") & "") + (-1 * OT5s)

                        End If
                    End If
                End If
            End If
            ' For P176, allowances are shared among segments in proportion to time, each share
            ' formatted to four decimals. Special2 goes into S1 by WorkH. Special4 goes into
            ' InCom1 by WH on non-"N" days or by WorkH otherwise. Day_Wages goes into S2 by OT
            ' among TypeOT 4 rows when any OT exists, or by work plus OT otherwise. Day_WagesOT
            ' goes into InCom2 by work plus OT.
            If Process_in_Day.Special2 > 0 Or Process_in_Day.Day_Wages > 0 Or Process_in_Day.Special4 > 0 Or Process_in_Day.Day_WagesOT > 0 Then
                Dim tong_time_work As Integer = 0
                Dim tong_time_ot As Integer = 0
                For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                    tong_time_work += Val(dr("WorkH") & "")
                    tong_time_ot += Val(dr("OT1H") & "")
                    tong_time_ot += Val(dr("OT2H") & "")
                    tong_time_ot += Val(dr("OT3H") & "")
                    tong_time_ot += Val(dr("OT4H") & "")
                    tong_time_ot += Val(dr("OT5H") & "")
                Next
                Dim S1i, S2i, InCom1i, InCom2i As Double
                S1i = 0
                S2i = 0
                InCom1i = 0
                InCom2i = 0
                For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows

                    If Process_in_Day.Special2 > 0 And tong_time_work > 0 Then
                        ' Example: Special2 100 over WorkH values of 200 and 300 gives 40.0000 and
                        ' 60.0000.
                        dr("S1") = Format(Val(dr("WorkH") & "") / tong_time_work * Process_in_Day.Special2, "#.0000")
                    End If
                    If Process_in_Day.TypeOT <> "N" Then
                        If Process_in_Day.Special4 > 0 And Val(dr("WH") & "") > 0 And (tong_time_work + tong_time_ot) > 0 Then dr("InCom1") = Format(Val(dr("WH") & "") / (tong_time_work + tong_time_ot) * Process_in_Day.Special4, "#.0000")
                    Else
                        If Process_in_Day.Special4 > 0 And tong_time_work > 0 Then dr("InCom1") = Format(Val(dr("WorkH") & "") / tong_time_work * Process_in_Day.Special4, "#.0000")
                    End If
                    If tong_time_ot > 0 Then
                        ' Only rows whose last applied OT part was "4" receive a share here, so
                        ' the total can fall short of Day_Wages; the remainder step below covers
                        ' the gap.
                        If Process_in_Day.Day_Wages > 0 And Val(dr("TypeOT") & "") = 4 Then dr("S2") = Format((Val(dr("OT1H") & "") + Val(dr("OT2H") & "") + Val(dr("OT3H") & "") + Val(dr("OT4H") & "") + Val(dr("OT5H") & "")) / tong_time_ot * Process_in_Day.Day_Wages, "#.0000")

                    Else
                        If Process_in_Day.Day_Wages > 0 And (tong_time_work + tong_time_ot) > 0 Then dr("S2") = Format((Val(dr("WorkH") & "") + Val(dr("OT1H") & "") + Val(dr("OT2H") & "") + Val(dr("OT3H") & "") + Val(dr("OT4H") & "") + Val(dr("OT5H") & "")) / (tong_time_work + tong_time_ot) * Process_in_Day.Day_Wages, "#.0000")

                    End If

                    If Process_in_Day.Day_WagesOT > 0 And (tong_time_work + tong_time_ot) > 0 Then dr("InCom2") = Format((Val(dr("WorkH") & "") + Val(dr("OT1H") & "") + Val(dr("OT2H") & "") + Val(dr("OT3H") & "") + Val(dr("OT4H") & "") + Val(dr("OT5H") & "")) / (tong_time_work + tong_time_ot) * Process_in_Day.Day_WagesOT, "#.0000")

                    S1i += Val(dr("S1") & "")
                    S2i += Val(dr("S2") & "")

                    InCom1i += Val(dr("InCom1") & "")
                    InCom2i += Val(dr("InCom2") & "")

                Next

                ' Rounding can leave the shares short of the total; for example, three equal
                ' thirds of 100 give 33.3333 each, or 99.9999 in all, leaving 0.0001 to place. The
                ' remainder for each field is added to the row that holds the largest share of it.
                If S1i < Process_in_Day.Special2 Then
                    S1i = Process_in_Day.Special2 - S1i
                Else
                    S1i = 0
                End If
                If S2i < Process_in_Day.Day_Wages Then
                    S2i = Process_in_Day.Day_Wages - S2i
                Else
                    S2i = 0
                End If
                If InCom1i < Process_in_Day.Special4 Then
                    InCom1i = Process_in_Day.Special4 - InCom1i
                Else
                    InCom1i = 0
                End If
                If InCom2i < Process_in_Day.Day_WagesOT Then
                    InCom2i = Process_in_Day.Day_WagesOT - InCom2i
                Else
                    InCom2i = 0
                End If

                If S1i > 0 Or S2i > 0 Or InCom1i > 0 Or InCom2i > 0 Then

                    dv = New DataView(ds_Table.Tables("TAP_WorkPigeon"))

                    If S1i > 0 Then
                        dv.Sort = "S1 Desc"
                        If dv.Count >= 0 Then
                            dv(0)("S1") += S1i
                        End If
                    End If
                    If S2i > 0 Then
                        dv.Sort = "S2 Desc"
                        If dv.Count >= 0 Then
                            dv(0)("S2") += S2i
                        End If
                    End If
                    If InCom1i > 0 Then
                        dv.Sort = "InCom1 Desc"
                        If dv.Count >= 0 Then
                            dv(0)("InCom1") += InCom1i
                        End If
                    End If
                    If InCom2i > 0 Then
                        dv.Sort = "InCom2 Desc"
                        If dv.Count >= 0 Then
                            dv(0)("InCom2") += InCom2i
                        End If
                    End If


                End If
            End If
        End If

        Dim CK_1 As Double = 0
        Dim ck2 As String = ""
        ' For P176, an "F" transfer on the work day supplies a cost center, CK_1. When CK_1 is
        ' greater than zero, it replaces the cost center sent for the rows.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            dra = ds_ck.Tables("TAP_TranferCost").Select("DateS = '" & ConvertDateF(Process_in_Day.WorkDay) & "'   and  TypeCost ='F' ")
            If dra.Length > 0 Then
                CK_1 = Val(dra(0).Item("CMID") & "")
                ck2 = dra(0).Item("TypeCost") & ""
            End If
        End If

        ' All rows are inserted in one transaction. Any failure rolls back every insert of this
        ' call, closes the helper and rethrows the error to the caller.
        cExecute = New connExecute(adoConn)
        Try
            cExecute.BeginTransaction()
            ' Values are supplied per row as @p1–@p30 in the column order of this statement. WorkB
            ' and OT1B–OT5B receive money amounts priced with iRate0.
            cmdsqlStr = "Insert into TAP_WorkPigeon (  PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeS, Work_TimeE, Work_TimeTotal ,WorkH,OT1H,OT2H,OT3H,OT4H,OT5H ,LeaveI,LeaveD,Absent,Late,Beforce,WorkB,OT1B,OT2B,OT3B,OT4B,OT5B,S1,S2,InCom1,InCom2,ACC_Pay,ACC_TotalTime) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                cExecute.sqlParameter_Value("@p1", "NM", Process_in_Day.PersonID)
                cExecute.sqlParameter_Value("@p2", "D", dr("work_Date"))
                cExecute.sqlParameter_Value("@p3", "NM", dr("TAM_GroupProduct1ID"))
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex And CK_1 > 0 Then
                    If ck2 = "F" Then
                        cExecute.sqlParameter_Value("@p3", "NM", CK_1)
                    ElseIf dr("TAM_GroupProduct1ID") = iCost Then
                        cExecute.sqlParameter_Value("@p3", "NM", CK_1)
                    End If
                End If
                cExecute.sqlParameter_Value("@p4", "NM", dr("TAM_GroupProduct2ID"))
                ' Rows marked "00:00" for both start and end, such as the empty-day row, are sent
                ' with empty start, end and total.
                If dr("Work_TimeS") & "" = "00:00" And dr("Work_TimeE") & "" = "00:00" Then
                    cExecute.sqlParameter_Value("@p5", "NV", "")
                    cExecute.sqlParameter_Value("@p6", "NV", "")
                    cExecute.sqlParameter_Value("@p7", "NV", "")
                Else

                    cExecute.sqlParameter_Value("@p5", "NV", dr("Work_TimeS") & "")
                    cExecute.sqlParameter_Value("@p6", "NV", dr("Work_TimeE") & "")
                    Try
                        ' Work_TimeTotal is WorkH minutes written as h:mm; for example, 485 gives
                        ' 8:05.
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
                cExecute.sqlParameter_Value("@p14", "F", Val(dr("LeaveI") & ""))
                cExecute.sqlParameter_Value("@p15", "F", Val(dr("LeaveD") & ""))
                cExecute.sqlParameter_Value("@p16", "F", Val(dr("Absent") & ""))
                cExecute.sqlParameter_Value("@p17", "F", Val(dr("Late") & ""))
                cExecute.sqlParameter_Value("@p18", "F", Val(dr("Beforce") & ""))

                ' WorkB is WorkH × iRate0, and each OTnB is OTnH × iRate0 × the multiplier in
                ' LoginTime.OTn, formatted with CkDigi. Example: OT1H 60, iRate0 0.025 and OT1
                ' "1.5" give 2.25.
                cExecute.sqlParameter_Value("@p19", "F", Format(Val(dr("WorkH") & "") * iRate0, CkDigi))
                cExecute.sqlParameter_Value("@p20", "F", Format(Val(dr("OT1H") & "") * iRate0 * Val(LoginTime.OT1), CkDigi))
                cExecute.sqlParameter_Value("@p21", "F", Format(Val(dr("OT2H") & "") * iRate0 * Val(LoginTime.OT2), CkDigi))
                cExecute.sqlParameter_Value("@p22", "F", Format(Val(dr("OT3H") & "") * iRate0 * Val(LoginTime.OT3), CkDigi))
                cExecute.sqlParameter_Value("@p23", "F", Format(Val(dr("OT4H") & "") * iRate0 * Val(LoginTime.OT4), CkDigi))
                cExecute.sqlParameter_Value("@p24", "F", Format(Val(dr("OT5H") & "") * iRate0 * Val(LoginTime.OT5), CkDigi))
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
            cExecute.Rollback()
            cExecute.Close()
            Throw
        End Try
        cExecute.Close()
        cExecute = Nothing
        ' Clears the shared OT fields so that the last segment's values do not remain on
        ' Process_in_Day after this call.
        Process_in_Day.OTP1 = 0
        Process_in_Day.OTP2 = 0
        Process_in_Day.OTP3 = 0
        Process_in_Day.OTP4 = 0
        Process_in_Day.OTP5 = 0
    End Sub

End Class
