' Rebuilds one employee's TAP_WorkPigeon rows for a single work day by splitting the day's clock
' punches into consecutive segments, each tagged with a work-center or cost-center ID. For each
' segment it computes worked minutes, holiday minutes and OT buckets through
' Cal_OT_person.Cal_ROT_Plan, whose results come back in Process_in_Day.OTP1 to OTP5, so those
' fields are reset before every segment and again at the end. Day-level totals (absence, leave,
' late, early leave, and OT not covered by the segments) are then placed on a single row. That row
' is the one whose group ID equals the employee's cost center, or else the first row. For one
' process type the meal allowance is spread across rows, and all rows are inserted in one
' transaction after the old rows for the day were deleted. Option Compare Text makes every = and
' <> on strings here case-insensitive, including the TypeOT and MachineNo tests.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Works entirely on class-level state that must be filled before the call: Process_in_Day,
    ''' Shift_in_Day1, drEmp, ds_, ds_ck, ds_Table, da_Table, adoConn, Companysetup and LoginTime.
    ''' </summary>
    Private Sub CostCenter_byMachine()

        ' With no shift for the day the method returns before touching the database; prefixing ""
        ' turns a Nothing ShiftDay into an empty string so Trim does not fail.
        If Trim("" & Process_in_Day.ShiftDay) = "" Then Exit Sub

        ' The column name is assembled from LoginTime.iCm_Cost, so an iCm_Cost of 2 reads column
        ' "Cmb2ID". CMID is the fallback group ID for segments with no matched machine, and the
        ' key later used to pick the row that receives the day totals.
        Dim CMID As Double = drEmp("Cmb" & LoginTime.iCm_Cost & "ID") '13

        ' These three swallowed steps replace ds_'s punch table with a fresh copy of the one in
        ' ds_ck. Errors such as the table not existing yet are ignored, so the Add still runs on
        ' the first call.
        Try ' xóa toan bo cac dong da nhap trong luoi nhap truoc do
            ds_.Tables("TAP_TimeInOut").Clear()
        Catch ex As Exception

        End Try
        Try ' xóa sét 
            ds_.Tables.Remove("TAP_TimeInOut")
        Catch ex As Exception

        End Try
        Try '
            ds_.Tables.Add(ds_ck.Tables("TAP_TimeInOut").Copy)
        Catch ex As Exception

        End Try

        ' Deletes this person's stored rows for the work day and commits before anything is
        ' recalculated, so the insert at the end does not duplicate them.
        cExecute = New connExecute(adoConn)
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=" & Process_in_Day.PersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()

        ' Clearing PersonID 0 rows means the schema query further down, which selects PersonID=0,
        ' matches no stored rows.
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=0"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdTxt()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing
        Dim strMachineNo As String = ""
        Dim DateInOut, DateInOutE As DateTime

        Dim drw As DataRow
        ' The punch window is the actual in/out time when recorded, else the scheduled shift time.
        ' For a DateTime, Nothing is DateTime.MinValue, so "<> Nothing" means "has been set".
        DateInOut = IIf(Process_in_Day.Time_in <> Nothing, Process_in_Day.Time_in, Shift_in_Day1.TimeIn)
        DateInOutE = IIf(Process_in_Day.Time_Out <> Nothing, Process_in_Day.Time_Out, Shift_in_Day1.TimeOut)

        Dim dTTmp As DataTable = ds_.Tables("TAP_TimeInOut").Clone

        ' Keeps punches inside the window with both ends included. The sort puts them in time
        ' order and, for equal times, the highest ID_TimeInOut first.
        sqlStr = " ( DateInOut >= '" & ConvertDateTimeF(DateInOut) & "' and    DateInOut <= '" & ConvertDateTimeF(DateInOutE) & "'" & _
                 " )  or ( DateInOut = '" & ConvertDateTimeF(DateInOut) & "'  or DateInOut = '" & ConvertDateTimeF(DateInOutE) & "'" & _
                 "     ) "
        draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut asc,ID_TimeInOut desc  ")
        ' Drops duplicate timestamps by keeping only the first row seen for each DateInOut, which
        ' is the highest ID thanks to the sort. For example, 08:00 id 5, 08:00 id 7 and 12:00 id 9
        ' leave id 7 and id 9. Comparing with the last kept time is enough because rows arrive in
        ' ascending time order.
        Dim DateInOutTmp As DateTime
        For Each r As DataRow In draTime
            ' DateInOutTmp starts at MinValue, so the first punch is always imported.
            If DateInOutTmp = Nothing Then
                dTTmp.ImportRow(r)
                DateInOutTmp = r("DateInOut")
            ElseIf DateInOutTmp = r("DateInOut") Then
            Else
                dTTmp.ImportRow(r)
                DateInOutTmp = r("DateInOut")
            End If
        Next
        dTTmp.AcceptChanges()

        ' Select with no filter returns the de-duplicated rows in the order they were imported,
        ' which is still ascending time.
        draTime = dTTmp.Select()

        ' Creates the TAP_WorkPigeon table in ds_Table with three helper columns. On later calls
        ' the Add throws because the name is already taken, and the error is ignored, so the table
        ' is only built once.
        Dim dTable_ As New DataTable
        Try
            dTable_.TableName = "TAP_WorkPigeon"
            dTable_.Columns.Add(New DataColumn("TimeReal_In", GetType(DateTime)))
            dTable_.Columns.Add(New DataColumn("TimeReal_Out", GetType(DateTime)))
            dTable_.Columns.Add(New DataColumn("WorkH_Holiday", GetType(Integer)))
            ds_Table.Tables.Add(dTable_)
        Catch ex As Exception

        End Try
        ' Empties rows left from the previous employee or day before new segments are added.
        Try
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception

        End Try


        ' TypeOT and WH are added as empty string columns used only as per-row working fields; the
        ' PersonID=0 filter brings in the stored columns without stored rows.
        sqlStr = "SELECT  TAP_WorkPigeon.*  ,'' as TypeOT , '' as WH FROM TAP_WorkPigeon Where PersonID=0"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)


        Dim DateInOut_In As New DateTime
        Dim DateInOutE_In As New DateTime
        ' A view over the machine-to-work-center mapping in ds_Table; it is filtered by machine
        ' number and date for each new segment.
        Dim tbManchineNoforWorkCenter As New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))
        ' Check stays True only while a start punch is waiting for an end. ii numbers the segments
        ' 1, 2, 3 and so on into TAM_GroupProduct2ID.
        Dim Check As Boolean = False
        Dim ii As Integer = 1
        ' Each punch after the first closes a segment that starts at the previous punch and then
        ' becomes the next start. Punches A, B, C therefore give segments A–B and B–C, so a
        ' segment is tagged with the machine of its start punch. Both branches below build the row
        ' the same way; they differ only in whether strMachineNo is updated afterwards.
        If draTime.Length > 0 Then
            For ij As Integer = 0 To draTime.Length - 1
                ' Appending "" turns a DBNull MachineNo into an empty string, so punches without a
                ' machine compare equal to the initial empty strMachineNo.
                If draTime(ij)("MachineNo") & "" <> strMachineNo Then
                    'Neu ma 
                    If DateInOut_In = Nothing Then
                        DateInOut_In = draTime(ij)("DateInOut")
                        DateInOutE_In = Nothing
                        Check = True
                    Else
                        DateInOutE_In = draTime(ij)("DateInOut")
                        ' strMachineNo still holds the machine of the start punch here, because it
                        ' is only updated after the row is built.
                        drw = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        drw("PersonID") = Process_in_Day.PersonID
                        drw("work_Date") = Process_in_Day.WorkDay.Date
                        drw("Work_TimeS") = Format(DateInOut_In, "HH:mm")
                        drw("Work_TimeE") = Format(DateInOutE_In, "HH:mm")
                        drw("TimeReal_In") = DateInOut_In
                        drw("TimeReal_Out") = DateInOutE_In
                        tbManchineNoforWorkCenter.Sort = "ManchineNoforWorkCenter"
                        ' For the process type tested here, the machine number must appear between
                        ' pipe characters, so "|05|" matches a list such as "|01|05|". Other types
                        ' accept any ManchineNoforWorkCenter value that contains the number
                        ' anywhere. Both forms also require date_ to equal the work day.
                        If LoginTime.TypeProcess = EmName_VB.P281_NORLETOR Then tbManchineNoforWorkCenter.RowFilter = "ManchineNoforWorkCenter like '%|" & Trim(strMachineNo & "") & "|%' and  date_='" & ConvertDateF(Process_in_Day.WorkDay.Date) & "'   " Else tbManchineNoforWorkCenter.RowFilter = "ManchineNoforWorkCenter like '%" & strMachineNo & "%' and  date_='" & ConvertDateF(Process_in_Day.WorkDay.Date) & "'   "
                        ' Group ID priority: the ID of the first match in ManchineNoforWorkCenter
                        ' order, if the machine number is not empty. Otherwise the numeric machine
                        ' number when Val gives more than zero, so "12" gives 12. Otherwise the
                        ' employee's CMID.
                        If tbManchineNoforWorkCenter.Count > 0 And strMachineNo <> "" Then drw("TAM_GroupProduct1ID") = tbManchineNoforWorkCenter.Item(0)("ID") Else If Val(strMachineNo & "") > 0 Then drw("TAM_GroupProduct1ID") = Val(strMachineNo & "") Else drw("TAM_GroupProduct1ID") = CMID
                        drw("TAM_GroupProduct2ID") = ii
                        ii += 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drw)
                        ' The closing punch becomes the start of the next segment, which is why
                        ' Check goes back to False.
                        DateInOut_In = draTime(ij)("DateInOut")
                        DateInOutE_In = Nothing
                        Check = False
                    End If
                    ' Records the machine of the punch that now opens the next segment.
                    strMachineNo = draTime(ij)("MachineNo") & ""
                Else
                    'giong ma
                    If DateInOut_In = Nothing Then
                        DateInOut_In = draTime(ij)("DateInOut")
                        DateInOutE_In = Nothing : Check = True
                    Else
                        DateInOutE_In = draTime(ij)("DateInOut")
                        drw = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        drw("PersonID") = Process_in_Day.PersonID
                        drw("work_Date") = Process_in_Day.WorkDay.Date
                        drw("Work_TimeS") = Format(DateInOut_In, "HH:mm")
                        drw("Work_TimeE") = Format(DateInOutE_In, "HH:mm")
                        drw("TimeReal_In") = DateInOut_In
                        drw("TimeReal_Out") = DateInOutE_In
                        tbManchineNoforWorkCenter.Sort = "ManchineNoforWorkCenter"
                        If LoginTime.TypeProcess = EmName_VB.P281_NORLETOR Then tbManchineNoforWorkCenter.RowFilter = "ManchineNoforWorkCenter like '%|" & strMachineNo & "|%'" & "  and  date_='" & ConvertDateF(Process_in_Day.WorkDay.Date) & "'   " Else tbManchineNoforWorkCenter.RowFilter = "ManchineNoforWorkCenter like '%" & strMachineNo & "%'" & "  and  date_='" & ConvertDateF(Process_in_Day.WorkDay.Date) & "'   "
                        If tbManchineNoforWorkCenter.Count > 0 And strMachineNo <> "" Then drw("TAM_GroupProduct1ID") = tbManchineNoforWorkCenter.Item(0)("ID") Else If Val(strMachineNo & "") > 0 Then drw("TAM_GroupProduct1ID") = Val(strMachineNo & "") Else drw("TAM_GroupProduct1ID") = CMID
                        drw("TAM_GroupProduct2ID") = ii
                        ii += 1

                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drw)
                        DateInOut_In = draTime(ij)("DateInOut")
                        DateInOutE_In = Nothing
                        Check = False
                    End If
                End If
            Next
            ' Only a single punch in the window leaves Check True. Its row gets a start time but
            ' no TimeReal_Out, so the DateTime reads in the OT loop fail for that row and its Try
            ' leaves its WorkH and OT columns empty. The machine lookup here uses only the
            ' substring form and falls back straight to CMID.
            If Check Then
                drw = ds_Table.Tables("TAP_WorkPigeon").NewRow
                drw("PersonID") = Process_in_Day.PersonID
                drw("work_Date") = Process_in_Day.WorkDay.Date
                drw("Work_TimeS") = Format(DateInOut_In, "HH:mm")
                drw("TimeReal_In") = DateInOut_In
                tbManchineNoforWorkCenter.Sort = "ManchineNoforWorkCenter"
                tbManchineNoforWorkCenter.RowFilter = "ManchineNoforWorkCenter like '%" & strMachineNo & "%'" & "  and  date_='" & ConvertDateF(Process_in_Day.WorkDay.Date) & "'   "

                If tbManchineNoforWorkCenter.Count > 0 And strMachineNo <> "" Then drw("TAM_GroupProduct1ID") = tbManchineNoforWorkCenter.Item(0)("ID") Else drw("TAM_GroupProduct1ID") = CMID
                drw("TAM_GroupProduct2ID") = ii
                ii += 1


                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drw)
                DateInOut_In = Nothing
                DateInOutE_In = Nothing
            End If
        End If
        ' With no punches at all, one row is still written for the day under CMID, using whatever
        ' recorded in or out time exists. If neither time exists, "00:00" placeholders are used,
        ' and these are later stored as empty strings.
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count = 0 Then
            drw = ds_Table.Tables("TAP_WorkPigeon").NewRow
            drw("PersonID") = Process_in_Day.PersonID
            drw("work_Date") = Process_in_Day.WorkDay.Date
            If Process_in_Day.Time_in = Nothing And Process_in_Day.Time_Out = Nothing Then
                drw("Work_TimeS") = "00:00"
                drw("Work_TimeE") = "00:00"
                drw("Work_TimeTotal") = "00:00"
            End If
            If Process_in_Day.Time_in <> Nothing Then
                drw("Work_TimeS") = Format(Process_in_Day.Time_in, "HH:mm")
                drw("TimeReal_In") = Process_in_Day.Time_in
                drw("TimeReal_Out") = DateInOutE_In
            End If
            If Process_in_Day.Time_Out <> Nothing Then

                drw("Work_TimeE") = Format(Process_in_Day.Time_Out, "HH:mm")
                drw("TimeReal_Out") = Process_in_Day.Time_Out
            End If
            drw("TAM_GroupProduct1ID") = CMID
            drw("TAM_GroupProduct2ID") = ii
            ii += 1
            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drw)
        End If
        'Tu dong phat OT cua nguoi lao dong  gian tiep
        sqlStr = ""
        ' For salary type "M" the base amount from BaseOTperHour_Minute is first divided by
        ' Companysetup.Dayper_Month, then always by HP_PersonID. With a base of 26000,
        ' Dayper_Month 26 and HP_PersonID 480, Rate is 1000 / 480, about 2.083. Rate is later
        ' multiplied by minute counts such as WorkH.
        If drEmp("TypeProcessSalary") = "M" Then
            iRate = BaseOTperHour_Minute() / Companysetup.Dayper_Month
        Else
            iRate = BaseOTperHour_Minute()
        End If
        iRate = iRate / Companysetup.HP_PersonID

        Dim Rate As Double = iRate
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then
            Dim TimeCMax As New TimeSpan
            ' Break length in minutes; a 12:00–13:00 break gives 60.
            TimeCMax = Shift_in_Day1.TimebreakE.Subtract(Shift_in_Day1.TimebreakS)
            Dim TimeCMaxinMinute As Integer = TimeCMax.TotalMinutes
            ' WorkMinute is declared outside the row loop and is only assigned in the branch for
            ' TypeOT "N".
            Dim WorkMinute As Integer = 0
            For Each drTmp As DataRow In ds_Table.Tables("TAP_WorkPigeon").Rows
                Dim OT_H1 As Double = 0
                Dim OT_H2 As Double = 0
                Dim OT_H3 As Double = 0
                Dim OT_H4 As Double = 0
                Dim OT_H5 As Double = 0
                Dim vWorkH_holiday As Double = 0
                Try

                    ' The plain pair is clipped for in-shift work and post-shift OT, the
                    ' underscore pair for pre-shift OT. A DBNull time throws here, and the Catch
                    ' skips the whole row.
                    Dim TimeReal_In As DateTime = drTmp("TimeReal_In")
                    Dim TimeReal_Out As DateTime = drTmp("TimeReal_Out")
                    Dim TimeReal_In_ As DateTime = drTmp("TimeReal_In")
                    Dim TimeReal_Out_ As DateTime = drTmp("TimeReal_Out")
                    ' Cleared per segment so that OT written by Cal_ROT_Plan for the previous
                    ' segment does not carry into this row's OT1H to OT5H.
                    Process_in_Day.OTP1 = 0
                    Process_in_Day.OTP2 = 0
                    Process_in_Day.OTP3 = 0
                    Process_in_Day.OTP4 = 0
                    Process_in_Day.OTP5 = 0
                    ' When TypeOT is not "N", the segment is cut into up to four intervals, each
                    ' passed to Cal_ROT_Plan, and TypeOT keeps the code of the last one. Take
                    ' shift 08:00–17:00, break 12:00–13:00, segment 07:00–18:00 and registration
                    ' 06:30–08:00. The result is 07:00–08:00 ("1"), 08:00–12:00 ("2") and
                    ' 13:00–17:00 ("3"). The steps must stay in this order because TimeReal_In is
                    ' moved forward by each one.
                    If Process_in_Day.TypeOT <> "N" Then
                        '--- dang ky trong gio 
                        If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                            If TimeReal_In_ < Shift_in_Day1.TimeIn Then
                                'Tang ca truoc ca 
                                If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                    ' Pre-shift OT counts only if the registered period starts
                                    ' before the shift. The segment is then clipped to the
                                    ' registered period, so a 07:00–09:30 segment with
                                    ' registration 06:30–08:00 becomes 07:00–08:00.
                                    If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then ' Dang ky tang ca trước ca trước ca thực tế: Kiểm tra tgian tang ca thực tế và dky có giao nhau ???
                                        If TimeReal_In_ < Process_in_Day.RequiemOTS_In Then
                                            TimeReal_In_ = Process_in_Day.RequiemOTS_In
                                        End If
                                        If TimeReal_Out_ > Process_in_Day.RequiemOTS_Out Then
                                            TimeReal_Out_ = Process_in_Day.RequiemOTS_Out
                                        End If
                                        If TimeReal_In_ < TimeReal_Out_ Then
                                            Call Cal_OT_person.Cal_ROT_Plan(TimeReal_In_, TimeReal_Out_, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            drTmp("TypeOT") = "1"
                                        End If
                                    End If
                                End If
                            End If
                            ' The morning interval runs from the later of the segment start,
                            ' registered start and shift start, up to the break start.
                            If TimeReal_In <= Shift_in_Day1.TimebreakS Then
                                TimeReal_Out_ = TimeReal_Out
                                If TimeReal_In < Process_in_Day.RequiemOTS_In Then TimeReal_In = Process_in_Day.RequiemOTS_In
                                If TimeReal_In < Shift_in_Day1.TimeIn Then TimeReal_In = Shift_in_Day1.TimeIn
                                If TimeReal_Out_ > Shift_in_Day1.TimebreakS Then TimeReal_Out_ = Shift_in_Day1.TimebreakS
                                If TimeReal_In < TimeReal_Out_ Then
                                    Call Cal_OT_person.Cal_ROT_Plan(TimeReal_In, TimeReal_Out_, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    drTmp("TypeOT") = "2"
                                End If
                            End If
                            ' The afternoon interval runs from the break end to the earlier of the
                            ' segment end and shift end. Unlike the other steps, this one uses <=,
                            ' so an empty interval is still passed on.
                            If TimeReal_Out > Shift_in_Day1.TimebreakE Then
                                TimeReal_Out_ = TimeReal_Out
                                If TimeReal_In < Shift_in_Day1.TimebreakE Then TimeReal_In = Shift_in_Day1.TimebreakE
                                If TimeReal_Out_ > Shift_in_Day1.TimeOut Then TimeReal_Out_ = Shift_in_Day1.TimeOut
                                If TimeReal_In <= TimeReal_Out_ Then ' Phat sinh tang ca neu co thoi gian-khong them thoi gian nghi
                                    Call Cal_OT_person.Cal_ROT_Plan(TimeReal_In, TimeReal_Out_, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    drTmp("TypeOT") = "3"
                                End If
                            End If

                        End If
                        ' Post-shift OT needs both the actual end and the registered end past
                        ' shift TimeOut. The start becomes the latest of the segment start,
                        ' TimeOut and the registered start, and the end is capped at the
                        ' registered end. A 13:00–19:30 segment with registration 17:30–19:00 and
                        ' TimeOut 17:00 gives 17:30–19:00, code "4".
                        If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then
                            If TimeReal_Out > Shift_in_Day1.TimeOut And Process_in_Day.RequiemOTE_Out > Shift_in_Day1.TimeOut Then
                                If TimeReal_In < Shift_in_Day1.TimeOut Then TimeReal_In = Shift_in_Day1.TimeOut
                                If TimeReal_In < Process_in_Day.RequiemOTE_In Then TimeReal_In = Process_in_Day.RequiemOTE_In
                                TimeReal_Out_ = TimeReal_Out
                                If TimeReal_Out_ > Process_in_Day.RequiemOTE_Out Then TimeReal_Out = Process_in_Day.RequiemOTE_Out
                                If TimeReal_In < TimeReal_Out Then
                                    Call Cal_OT_person.Cal_ROT_Plan(TimeReal_In, TimeReal_Out, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    drTmp("TypeOT") = "4"
                                End If
                            End If
                        End If
                        ' For the process type tested here, holiday minutes are computed from the
                        ' untouched row times, with the same clamping used for WorkMinute in the
                        ' other branch.
                        If LoginTime.TypeProcess = EmName_VB.P281_NORLETOR Then

                            TimeReal_In = drTmp("TimeReal_In")
                            TimeReal_Out = drTmp("TimeReal_Out")
                            '----------gd

                            If TimeReal_In < Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HA Then TimeReal_In = Shift_in_Day1.TimebreakE
                            If TimeReal_Out > Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HB Then TimeReal_Out = Shift_in_Day1.TimebreakE
                            If TimeReal_In < Shift_in_Day1.TimeIn Then TimeReal_In = Shift_in_Day1.TimeIn
                            ' A start that falls inside the break is moved to the break end, so
                            ' break time is never counted.
                            If TimeReal_In > Shift_in_Day1.TimebreakS And TimeReal_In < Shift_in_Day1.TimebreakE Then TimeReal_In = Shift_in_Day1.TimebreakE
                            If TimeReal_Out < Shift_in_Day1.TimeIn Then TimeReal_Out = Shift_in_Day1.TimeIn


                            If TimeReal_Out > Shift_in_Day1.TimeOut Then
                                vWorkH_holiday = (Shift_in_Day1.TimeOut - TimeReal_In).TotalMinutes  'tg tinh thuc te cua user
                            Else
                                vWorkH_holiday = (TimeReal_Out - TimeReal_In).TotalMinutes  'tg tinh thuc te cua user
                            End If

                            ' Removes the whole break when the span covers it; otherwise it
                            ' removes the part of the span after the break start. Span 09:00–12:30
                            ' gives 210 − 30 = 180. A start later than the end gives a negative
                            ' value, which the next line sets to 0.
                            If TimeReal_In <= Shift_in_Day1.TimebreakS AndAlso TimeReal_Out > Shift_in_Day1.TimebreakE Then vWorkH_holiday -= TimeCMaxinMinute Else If TimeReal_In <= Shift_in_Day1.TimebreakS AndAlso TimeReal_Out > Shift_in_Day1.TimebreakS Then vWorkH_holiday -= (TimeReal_Out - Shift_in_Day1.TimebreakS).TotalMinutes
                            If vWorkH_holiday < 0 Then vWorkH_holiday = 0


                        End If

                    Else

                        ' For TypeOT "N", pre-shift OT is handled as in the other branch. Then
                        ' WorkMinute is computed, and after-shift OT is taken only inside the
                        ' registered after-shift period.
                        If TimeReal_In_ < Shift_in_Day1.TimeIn Then
                            'Tang ca truoc ca 
                            If Process_in_Day.RequiemOTS_In <> Nothing And Process_in_Day.RequiemOTS_Out <> Nothing Then
                                If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then 'Mac dinh Dang ky tang ca trước ca trước ca thực tế: Kiểm tra tgian tang ca thực tế và dky có giao nhau ???
                                    If TimeReal_In_ < Process_in_Day.RequiemOTS_In Then
                                        TimeReal_In_ = Process_in_Day.RequiemOTS_In
                                    End If
                                    If TimeReal_Out_ > Process_in_Day.RequiemOTS_Out Then
                                        TimeReal_Out_ = Process_in_Day.RequiemOTS_Out
                                    End If
                                    If TimeReal_In_ < TimeReal_Out_ Then
                                        Call Cal_OT_person.Cal_ROT_Plan(TimeReal_In_, TimeReal_Out_, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        drTmp("TypeOT") = "1"
                                    End If
                                End If
                            End If
                        End If
                        If TimeReal_In < Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HA Then TimeReal_In = Shift_in_Day1.TimebreakE
                        If TimeReal_Out > Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HB Then TimeReal_Out = Shift_in_Day1.TimebreakE
                        If TimeReal_In < Shift_in_Day1.TimeIn Then TimeReal_In = Shift_in_Day1.TimeIn
                        If TimeReal_In > Shift_in_Day1.TimebreakS And TimeReal_In < Shift_in_Day1.TimebreakE Then TimeReal_In = Shift_in_Day1.TimebreakE
                        If TimeReal_Out < Shift_in_Day1.TimeIn Then TimeReal_Out = Shift_in_Day1.TimeIn
                        ' Work counts only up to shift TimeOut. Segment 07:30–16:00 on an
                        ' 08:00–17:00 shift with a one-hour break gives start 08:00, 480 minutes,
                        ' minus 60, so 420.
                        If TimeReal_Out > Shift_in_Day1.TimeOut Then
                            WorkMinute = (Shift_in_Day1.TimeOut - TimeReal_In).TotalMinutes
                        Else
                            WorkMinute = (TimeReal_Out - TimeReal_In).TotalMinutes

                        End If
                        If TimeReal_In <= Shift_in_Day1.TimebreakS AndAlso TimeReal_Out > Shift_in_Day1.TimebreakE Then WorkMinute -= TimeCMaxinMinute Else If TimeReal_In <= Shift_in_Day1.TimebreakS AndAlso TimeReal_Out > Shift_in_Day1.TimebreakS Then WorkMinute -= (TimeReal_Out - Shift_in_Day1.TimebreakS).TotalMinutes
                        If WorkMinute < 0 Then WorkMinute = 0

                        If TimeReal_Out > Shift_in_Day1.TimeOut Then '1611h
                            'Neu May gio LV thi chih lay TG Hoach dinh va TG Mtay....Neu TG May > Lam phat sinh them ot lam them ngoai gio HC
                            If Process_in_Day.RequiemOTE_In <> Nothing And Process_in_Day.RequiemOTE_Out <> Nothing Then
                                ' An actual end earlier than the registered start gives no
                                ' after-shift OT.
                                If TimeReal_Out < Process_in_Day.RequiemOTE_In Then ' Dang ky < Giờ quét luôn    
                                Else
                                    ' End is capped at the registered end and start raised to the
                                    ' registered start. End 19:30 with registration 17:30–19:00
                                    ' yields 17:30–19:00.
                                    If TimeReal_Out > Process_in_Day.RequiemOTE_Out Then TimeReal_Out = Process_in_Day.RequiemOTE_Out 'Dang ky > quet
                                    If TimeReal_In < Process_in_Day.RequiemOTE_In Then TimeReal_In = Process_in_Day.RequiemOTE_In
                                    If TimeReal_In < TimeReal_Out Then
                                        Call Cal_OT_person.Cal_ROT_Plan(TimeReal_In, TimeReal_Out, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        drTmp("TypeOT") = "4"
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Per-row results: RateMoney as text with two decimals, WorkH and
                    ' WorkH_Holiday in minutes, and OT1H to OT5H copied from the values
                    ' Cal_ROT_Plan left on Process_in_Day.
                    drTmp("RateMoney") = Rate.ToString("0.00") ' thap phan 
                    drTmp("WorkH") = WorkMinute
                    drTmp("OT1H") = Process_in_Day.OTP1
                    drTmp("OT2H") = Process_in_Day.OTP2
                    drTmp("OT3H") = Process_in_Day.OTP3
                    drTmp("OT4H") = Process_in_Day.OTP4
                    drTmp("OT5H") = Process_in_Day.OTP5
                    drTmp("WorkH_Holiday") = vWorkH_holiday

                Catch ex As Exception

                End Try

            Next
        End If
        '-----
        Dim TimeS_C As Integer = 0
        Dim TimeE_C As Integer = 0
        Dim TimeB_C As Integer = 0
        Dim Late_Total As Integer = 0
        Dim TLeaveD As Integer = 0
        Dim Beforce_Total As Integer = 0

        Dim WorkH_holiday As Double = 0
        Dim WorkH As Double = 0
        ' Sums every segment. In this loop TimeS_C, TimeE_C, TimeB_C, TLeaveD and Beforce_Total
        ' hold the totals of OT1H to OT5H. Because they are Integers, each added value is rounded
        ' to a whole number. WorkH and WorkH_holiday are the denominators for the meal allowance
        ' split further down.
        For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows

            '-----
            WorkH += Val(dr("WorkH") & "")
            WorkH_holiday += Val(dr("WorkH_Holiday") & "")
            '-----
            TimeS_C += Val(dr("OT1H") & "")
            TimeE_C += Val(dr("OT2H") & "")
            TimeB_C += Val(dr("OT3H") & "")
            TLeaveD += Val(dr("OT4H") & "")
            Beforce_Total += Val(dr("OT5H") & "")

            dr("WH") = 0
            If Process_in_Day.TypeOT <> "N" Then
                Dim TimeReal_In As DateTime
                Dim TimeReal_Out As DateTime
                Dim TimeReal_In_ As DateTime
                Dim TimeReal_Out_ As DateTime
                Try
                    TimeReal_In = dr("TimeReal_In")
                    TimeReal_Out = dr("TimeReal_Out")
                    TimeReal_In_ = dr("TimeReal_In")
                    TimeReal_Out_ = dr("TimeReal_Out")
                Catch ex As Exception

                End Try
                Try
                    If TimeReal_In <= Shift_in_Day1.TimebreakS Then
                        'Tang ca truoc ca 
                        TimeReal_Out_ = TimeReal_Out
                        If TimeReal_In < Process_in_Day.RequiemOTS_In Then TimeReal_In = Process_in_Day.RequiemOTS_In
                        If TimeReal_In < Shift_in_Day1.TimeIn Then TimeReal_In = Shift_in_Day1.TimeIn
                        If TimeReal_Out_ > Shift_in_Day1.TimebreakS Then TimeReal_Out_ = Shift_in_Day1.TimebreakS
                        If TimeReal_In < TimeReal_Out_ Then
                            dr("WH") = (TimeReal_Out_ - TimeReal_In).TotalMinutes
                        End If
                    End If
                Catch ex As Exception

                End Try
                Try
                    If TimeReal_Out > Shift_in_Day1.TimebreakE Then
                        'Tang ca truoc ca 
                        TimeReal_Out_ = TimeReal_Out
                        If TimeReal_In < Shift_in_Day1.TimebreakE Then TimeReal_In = Shift_in_Day1.TimebreakE
                        If TimeReal_Out_ > Shift_in_Day1.TimeOut Then TimeReal_Out_ = Shift_in_Day1.TimeOut
                        If TimeReal_In <= TimeReal_Out_ Then
                            If TimeReal_In < TimeReal_Out_ Then dr("WH") = Val(dr("WH") & "") + (TimeReal_Out_ - TimeReal_In).TotalMinutes
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If
        Next

        Dim OT1H_B As Integer = 0
        Dim OT2H_B As Integer = 0
        Dim OT3H_B As Integer = 0
        Dim OT4H_B As Integer = 0
        Dim OT5H_B As Integer = 0

        ' Compares each day-level OT total (OTH1 to OTH5) with the segment sum. If the day total
        ' is larger, the difference replaces the sum and is later added to one row. Otherwise the
        ' leftover is 0. OTH1 = 120 with a segment sum of 90 leaves 30; OTH1 = 60 with a sum of 90
        ' leaves 0.
        If Process_in_Day.OTH1 - TimeS_C > 0 Then
            TimeS_C = Process_in_Day.OTH1 - TimeS_C
        Else
            If Process_in_Day.OTH1 - TimeS_C < 0 Then OT1H_B = TimeS_C - Process_in_Day.OTH1
            TimeS_C = 0
        End If
        If Process_in_Day.OTH2 - TimeE_C > 0 Then
            TimeE_C = Process_in_Day.OTH2 - TimeE_C
        Else
            If Process_in_Day.OTH2 - TimeE_C < 0 Then OT2H_B = TimeE_C - Process_in_Day.OTH2
            TimeE_C = 0
        End If
        If Process_in_Day.OTH3 - TimeB_C > 0 Then
            TimeB_C = Process_in_Day.OTH3 - TimeB_C
        Else
            If Process_in_Day.OTH3 - TimeB_C < 0 Then OT3H_B = TimeB_C - Process_in_Day.OTH3
            TimeB_C = 0
        End If

        If Process_in_Day.OTH4 - TLeaveD > 0 Then
            TLeaveD = Process_in_Day.OTH4 - TLeaveD
        Else
            If Process_in_Day.OTH4 - TLeaveD < 0 Then OT4H_B = TLeaveD - Process_in_Day.OTH4
            TLeaveD = 0
        End If
        If Process_in_Day.OTH5 - Beforce_Total > 0 Then
            Beforce_Total = Process_in_Day.OTH5 - Beforce_Total
        Else
            If Process_in_Day.OTH5 - Beforce_Total < 0 Then OT5H_B = Beforce_Total - Process_in_Day.OTH5
            Beforce_Total = 0
        End If

        ' The view variable is reused over the segment table, sorted by group ID, so Find can
        ' locate a row whose TAM_GroupProduct1ID equals CMID. Find returns −1 when there is none.
        tbManchineNoforWorkCenter = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
        tbManchineNoforWorkCenter.Sort = "TAM_GroupProduct1ID"
        Dim RowM As Integer = tbManchineNoforWorkCenter.Find(CMID)

        ' Day-level values are written to one row only, so they are counted once per day. For
        ' TypeOT "N", ACC_Pay is (HP_PersonID − (TLeaveD + C_Dec)) × Rate. With 480, leave 60,
        ' absence 0 and Rate 2.5 that is 420 × 2.5 = 1050, and ACC_TotalTime is 420; a negative
        ' result sets both to 0. "HD" pays the full HP_PersonID and "H" pays nothing. Any other
        ' TypeOT leaves both columns unset.
        If RowM >= 0 Then
            tbManchineNoforWorkCenter(RowM)("Absent") = Val(Process_in_Day.C_Dec & "")
            tbManchineNoforWorkCenter(RowM)("LeaveI") = Val(Process_in_Day.TLeaveI & "")
            tbManchineNoforWorkCenter(RowM)("LeaveD") = Val(Process_in_Day.TLeaveD & "")
            tbManchineNoforWorkCenter(RowM)("Late") = Val(Process_in_Day.Late_Total & "")
            tbManchineNoforWorkCenter(RowM)("Beforce") = Val(Process_in_Day.Beforce_Total & "")
            tbManchineNoforWorkCenter(RowM)("OT1H") = Val(tbManchineNoforWorkCenter(RowM)("OT1H") & "") + TimeS_C
            tbManchineNoforWorkCenter(RowM)("OT2H") = Val(tbManchineNoforWorkCenter(RowM)("OT2H") & "") + TimeE_C
            tbManchineNoforWorkCenter(RowM)("OT3H") = Val(tbManchineNoforWorkCenter(RowM)("OT3H") & "") + TimeB_C
            tbManchineNoforWorkCenter(RowM)("OT4H") = Val(tbManchineNoforWorkCenter(RowM)("OT4H") & "") + TLeaveD
            tbManchineNoforWorkCenter(RowM)("OT5H") = Val(tbManchineNoforWorkCenter(RowM)("OT5H") & "") + Beforce_Total

            tbManchineNoforWorkCenter(RowM)("InCom1") = 0
            tbManchineNoforWorkCenter(RowM)("InCom2") = 0
            tbManchineNoforWorkCenter(RowM)("S1") = Process_in_Day.Day_Food
            tbManchineNoforWorkCenter(RowM)("S2") = Process_in_Day.Day_Wages
            If Process_in_Day.TypeOT = "N" Then
                ' Format with CkDigi stores text, so the "< 0" test below relies on VB converting
                ' that text back to a number.
                tbManchineNoforWorkCenter(RowM)("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * Rate, CkDigi) ' chan thay doi hiển thi
                tbManchineNoforWorkCenter(RowM)("ACC_TotalTime") = Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)
                If tbManchineNoforWorkCenter(RowM)("ACC_Pay") < 0 Then
                    tbManchineNoforWorkCenter(RowM)("ACC_Pay") = 0
                    tbManchineNoforWorkCenter(RowM)("ACC_TotalTime") = 0
                End If
            End If
            If Process_in_Day.TypeOT = "HD" Then
                tbManchineNoforWorkCenter(RowM)("ACC_Pay") = Format((Companysetup.HP_PersonID) * Rate, CkDigi) ' chan thay doi hiển thi
                tbManchineNoforWorkCenter(RowM)("ACC_TotalTime") = Companysetup.HP_PersonID
            End If
            If Process_in_Day.TypeOT = "H" Then
                tbManchineNoforWorkCenter(RowM)("ACC_Pay") = 0
                tbManchineNoforWorkCenter(RowM)("ACC_TotalTime") = 0
            End If
        ElseIf ds_Table.Tables("TAP_WorkPigeon").Rows.Count = 0 And ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 1 Then
            If Val(Process_in_Day.Late_Total & "") > 0 Or Val(Process_in_Day.Beforce_Total & "") > 0 Or Val(Process_in_Day.TLeaveD & "") > 0 Or Val(Process_in_Day.C_Dec & "") > 0 Or Val(Process_in_Day.TLeaveI & "") > 0 Or TimeS_C > 0 Or TimeE_C > 0 Or TimeB_C > 0 Or TLeaveD > 0 Or Beforce_Total > 0 Or Process_in_Day.Day_Food > 0 And Process_in_Day.Day_Wages > 0 Then
                drw = ds_Table.Tables("TAP_WorkPigeon").NewRow
                drw("PersonID") = Process_in_Day.PersonID
                drw("work_Date") = Process_in_Day.WorkDay.Date
                drw("Work_TimeS") = Format(DateInOut_In, "00:00")
                drw("Work_TimeE") = Format(DateInOut_In, "00:00")
                drw("Work_TimeTotal") = Format(DateInOut_In, "00:00")
                drw("TAM_GroupProduct1ID") = CMID
                drw("TAM_GroupProduct2ID") = 0
                drw("Absent") = Val(Process_in_Day.C_Dec & "")
                drw("LeaveI") = Val(Process_in_Day.TLeaveI & "")
                drw("LeaveD") = Val(Process_in_Day.TLeaveD & "")
                drw("Late") = Val(Process_in_Day.Late_Total & "")
                drw("Beforce") = Val(Process_in_Day.Beforce_Total & "")

                drw("OT1H") = TimeS_C
                drw("OT2H") = TimeE_C
                drw("OT3H") = TimeB_C
                drw("OT4H") = TLeaveD
                drw("OT5H") = Beforce_Total

                drw("InCom1") = 0
                drw("InCom2") = 0
                drw("S1") = Process_in_Day.Day_Food
                drw("S2") = Process_in_Day.Day_Wages
                If Process_in_Day.TypeOT = "N" Then
                    drw("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * Rate, CkDigi) ' chan thay doi hiển thi
                    drw("ACC_TotalTime") = Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)
                    If drw("ACC_Pay") < 0 Then
                        drw("ACC_Pay") = 0
                        drw("ACC_TotalTime") = 0
                    End If
                End If
                If Process_in_Day.TypeOT = "HD" Then
                    drw("ACC_Pay") = Format((Companysetup.HP_PersonID) * Rate, CkDigi) ' chan thay doi hiển thi
                    drw("ACC_TotalTime") = Companysetup.HP_PersonID
                End If
                If Process_in_Day.TypeOT = "H" Then
                    drw("ACC_Pay") = 0
                    drw("ACC_TotalTime") = 0
                End If
                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drw)
            End If
        Else

            ' With no row under CMID, the day totals go onto the first segment row, but only if at
            ' least one day value is non-zero. Because And binds tighter than Or, Day_Food and
            ' Day_Wages must both be positive to count as one condition.
            If Val(Process_in_Day.Late_Total & "") > 0 Or Val(Process_in_Day.Beforce_Total & "") > 0 Or Val(Process_in_Day.TLeaveD & "") > 0 Or Val(Process_in_Day.C_Dec & "") > 0 Or Val(Process_in_Day.TLeaveI & "") > 0 Or TimeS_C > 0 Or TimeE_C > 0 Or TimeB_C > 0 Or TLeaveD > 0 Or Beforce_Total > 0 Or Process_in_Day.Day_Food > 0 And Process_in_Day.Day_Wages > 0 Then
                drw = ds_Table.Tables("TAP_WorkPigeon").Rows(0)
                drw("Absent") = Val(Process_in_Day.C_Dec & "")
                drw("LeaveI") = Val(Process_in_Day.TLeaveI & "")
                drw("LeaveD") = Val(Process_in_Day.TLeaveD & "")
                drw("Late") = Val(Process_in_Day.Late_Total & "")
                drw("Beforce") = Val(Process_in_Day.Beforce_Total & "")

                drw("OT1H") = Val(drw("OT1H") & "") + TimeS_C
                drw("OT2H") = Val(drw("OT2H") & "") + TimeE_C
                drw("OT3H") = Val(drw("OT3H") & "") + TimeB_C
                drw("OT4H") = Val(drw("OT4H") & "") + TLeaveD
                drw("OT5H") = Val(drw("OT5H") & "") + Beforce_Total

                drw("InCom1") = 0
                drw("InCom2") = 0
                drw("S1") = Process_in_Day.Day_Food
                drw("S2") = Process_in_Day.Day_Wages
                If Process_in_Day.TypeOT = "N" Then
                    drw("ACC_Pay") = Format((Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)) * Rate, CkDigi) ' chan thay doi hiển thi
                    drw("ACC_TotalTime") = Companysetup.HP_PersonID - (Process_in_Day.TLeaveD + Process_in_Day.C_Dec)
                    If drw("ACC_Pay") < 0 Then
                        drw("ACC_Pay") = 0
                        drw("ACC_TotalTime") = 0
                    End If
                End If
                If Process_in_Day.TypeOT = "HD" Then
                    drw("ACC_Pay") = Format((Companysetup.HP_PersonID) * Rate, CkDigi) ' chan thay doi hiển thi
                    drw("ACC_TotalTime") = Companysetup.HP_PersonID
                End If
                If Process_in_Day.TypeOT = "H" Then
                    drw("ACC_Pay") = 0
                    drw("ACC_TotalTime") = 0
                End If
            End If
        End If
        ' CMRate_N and CMTypeCost stay 0 and empty unless the cost-transfer lookup below finds a
        ' row; when CMRate_N is set it overrides the group ID at insert time.
        Dim CMRate_N As Double = 0
        Dim CMTypeCost As String = ""
        '-----------
        Select Case LoginTime.TypeProcess

            Case EmName_VB.P176_dranobex
                ' Looks up the TAP_TranferCost row for the work date with TypeCost "F"; if there
                ' are several, the first one is used.
                dra = ds_ck.Tables("TAP_TranferCost").Select("DateS = '" & ConvertDateF(Process_in_Day.WorkDay) & "'   and  TypeCost ='" & "F" & "' ")
                If dra.Length > 0 Then CMRate_N = Val(dra(0)("CMID") & ""): CMTypeCost = dra(0)("TypeCost") & ""
            Case EmName_VB.P281_NORLETOR
                ' Splits Day_Food across rows in proportion to minutes: WorkH for TypeOT "N",
                ' WorkH_Holiday otherwise. With Day_Food 30000 and rows of 240 and 120 minutes, S1
                ' becomes 20000 and 10000. This replaces the S1 placed on the day-total row above,
                ' and nothing is split when the minute total is 0.
                If Process_in_Day.Day_Food > 0 Then

                    If Process_in_Day.TypeOT = "N" Then
                        If WorkH > 0 Then

                            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                                ' The "#.00000" format gives text with five decimals; a zero share
                                ' formats as ".00000", which Val reads back as 0.
                                dr("S1") = Format(Val(dr("WorkH") & "") / WorkH * Process_in_Day.Day_Food, "#.00000")
                            Next
                        End If
                    Else
                        If WorkH_holiday > 0 Then
                            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                                dr("S1") = Format(Val(dr("WorkH_Holiday") & "") / WorkH_holiday * Process_in_Day.Day_Food, "#.00000")
                            Next

                        End If
                    End If
                End If

            Case Else

        End Select

        ' All rows are inserted in one transaction; any failure rolls back every insert and
        ' rethrows. The delete at the start was committed on its own, so after a failure the day
        ' has no stored rows.
        cExecute = New connExecute(adoConn)
        Try
            cExecute.BeginTransaction()
            ' The 30 positional parameters must be added in exactly the order of this column list;
            ' the @p names below only follow that order.
            cmdsqlStr = "Insert into TAP_WorkPigeon (" & _
              "  PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeS, Work_TimeE, Work_TimeTotal ,WorkH,OT1H,OT2H,OT3H,OT4H,OT5H" & _
              " ,LeaveI,LeaveD,Absent,Late,Beforce,WorkB,OT1B,OT2B,OT3B,OT4B,OT5B,S1,S2,InCom1,InCom2,ACC_Pay,ACC_TotalTime" & _
              ") values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                cExecute.sqlParameter_Value("@p1", "NM", Process_in_Day.PersonID) '1
                cExecute.sqlParameter_Value("@p2", "D", dr("work_Date")) '3
                cExecute.sqlParameter_Value("@p3", "NM", dr("TAM_GroupProduct1ID")) '3
                ' For the process type with cost transfer, a found CMRate_N replaces the group ID.
                ' If CMTypeCost is "F" it replaces it on every row, otherwise only on rows whose
                ' group ID equals CMID.
                If LoginTime.TypeProcess = EmName_VB.P176_dranobex And CMRate_N > 0 Then
                    If CMTypeCost = "F" Then cExecute.sqlParameter_Value("@p3", "NM", CMRate_N) Else If dr("TAM_GroupProduct1ID") = CMID Then cExecute.sqlParameter_Value("@p3", "NM", CMRate_N)
                End If
                cExecute.sqlParameter_Value("@p4", "NM", dr("TAM_GroupProduct2ID")) '3
                ' Rows with "00:00" placeholder start and end times are stored with empty time and
                ' total strings.
                If dr("Work_TimeS") & "" = "00:00" And dr("Work_TimeE") & "" = "00:00" Then
                    cExecute.sqlParameter_Value("@p5", "NV", "") '4
                    cExecute.sqlParameter_Value("@p6", "NV", "") '4
                    cExecute.sqlParameter_Value("@p7", "NV", "") '4
                Else
                    cExecute.sqlParameter_Value("@p5", "NV", dr("Work_TimeS") & "") '4
                    cExecute.sqlParameter_Value("@p6", "NV", dr("Work_TimeE") & "") '4
                    Try
                        ' Total time as hours:minutes from WorkH minutes; 425 gives "7:05"
                        ' (integer division for the hours, two-digit minutes).
                        dr("Work_TimeTotal") = Val(dr("WorkH") & "") \ 60 & ":" & Format(Val(dr("WorkH") & "") Mod 60, "00")
                    Catch ex As Exception
                        dr("Work_TimeTotal") = "0:00"
                    End Try

                    cExecute.sqlParameter_Value("@p7", "NV", dr("Work_TimeTotal") & "") '4
                End If

                cExecute.sqlParameter_Value("@p8", "I", Val(dr("WorkH") & "")) '4
                cExecute.sqlParameter_Value("@p9", "F", Val(dr("OT1H") & "")) '4
                cExecute.sqlParameter_Value("@p10", "F", Val(dr("OT2H") & "")) '4
                cExecute.sqlParameter_Value("@p11", "F", Val(dr("OT3H") & "")) '4
                cExecute.sqlParameter_Value("@p12", "F", Val(dr("OT4H") & "")) '4
                cExecute.sqlParameter_Value("@p13", "F", Val(dr("OT5H") & "")) '4
                cExecute.sqlParameter_Value("@p14", "F", Val(dr("LeaveI") & "")) '4
                cExecute.sqlParameter_Value("@p15", "F", Val(dr("LeaveD") & "")) '4
                cExecute.sqlParameter_Value("@p16", "F", Val(dr("Absent") & "")) '4
                cExecute.sqlParameter_Value("@p17", "F", Val(dr("Late") & "")) '4
                cExecute.sqlParameter_Value("@p18", "F", Val(dr("Beforce") & "")) '4

                ' Amount columns: WorkB is WorkH × Rate, and each OTxB is OTxH × Rate × the
                ' multiplier in LoginTime.OTx. For example, OT1H 60 with Rate 2.5 and OT1 "1.5"
                ' gives 225, formatted with CkDigi.
                cExecute.sqlParameter_Value("@p19", "F", Format(Val(dr("WorkH") & "") * Rate, CkDigi)) '4
                cExecute.sqlParameter_Value("@p20", "F", Format(Val(dr("OT1H") & "") * Rate * Val(LoginTime.OT1), CkDigi)) '4
                cExecute.sqlParameter_Value("@p21", "F", Format(Val(dr("OT2H") & "") * Rate * Val(LoginTime.OT2), CkDigi)) '4
                cExecute.sqlParameter_Value("@p22", "F", Format(Val(dr("OT3H") & "") * Rate * Val(LoginTime.OT3), CkDigi)) '4
                cExecute.sqlParameter_Value("@p23", "F", Format(Val(dr("OT4H") & "") * Rate * Val(LoginTime.OT4), CkDigi)) '4
                cExecute.sqlParameter_Value("@p24", "F", Format(Val(dr("OT5H") & "") * Rate * Val(LoginTime.OT5), CkDigi)) '4

                cExecute.sqlParameter_Value("@p25", "F", Val(dr("S1") & "")) '4

                cExecute.sqlParameter_Value("@p26", "F", Val(dr("S2") & "")) '4
                cExecute.sqlParameter_Value("@p27", "F", Val(dr("InCom1") & "")) '4
                cExecute.sqlParameter_Value("@p28", "F", Val(dr("InCom2") & "")) '4
                cExecute.sqlParameter_Value("@p29", "F", Val(dr("ACC_Pay") & "")) '4
                cExecute.sqlParameter_Value("@p30", "F", Val(dr("ACC_TotalTime") & "")) '4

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

        ' Cleared after the run so OT from the last segment is not left on Process_in_Day for code
        ' that runs afterwards.
        Process_in_Day.OTP1 = 0
        Process_in_Day.OTP2 = 0
        Process_in_Day.OTP3 = 0
        Process_in_Day.OTP4 = 0
        Process_in_Day.OTP5 = 0
    End Sub

End Class
