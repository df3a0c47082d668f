' Text comparison mode makes every string test in this method ignore case, so a TypeOT of "h"
' matches "H" just as "N" matches "n". The routine works in four phases: it commits a clearing
' transaction, then builds time segments per cost center in an in-memory TAP_WorkPigeon table.
' Next it computes worked and OT minutes per segment and reconciles them with Process_in_Day's day
' totals. Last, it inserts the segments in a second transaction and summarises them by cost center
' into Tmp_ReportELLEDOR through save_ELLEDOR. Shared state on the class (Process_in_Day,
' Shift_in_Day1, drEmp, ds_Table, sqlStr, cmdsqlStr) carries data between these phases and the
' helper methods they call.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Rebuilds one person's day for the ELLEDOR cost-center report. It clears the stored segments
    ''' and the day's report cells, then builds work and OT segments in TAP_WorkPigeon in memory and
    ''' works out minutes per segment. It balances those minutes against the day's totals, inserts
    ''' the segments, and writes per-cost-center and total lines with save_ELLEDOR. It reads
    ''' Process_in_Day, Shift_in_Day1, drEmp, TmpPersonID and ds_Table for this person and day.
    ''' </summary>
    Sub CostCenter_ELLEDOR() 'ชื่อ Function ต้นทาง ที่เรียกใช้
        ' The first connExecute handles only the clearing work. It is committed and dropped before
        ' any segment is built, so the deletes and the report reset stay in place even when the
        ' method exits early because the day has no shift.
        ModulClass.cExecute = New connExecute(adoConn)

        'เริ่ม Transaction
        ModulClass.cExecute.BeginTransaction()
        ' Removes every stored segment of this person for the work date. The date is inserted as
        ' text produced by ConvertDate, so the stored work_Date format must match what ConvertDate
        ' returns or no row is matched.
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=" & TmpPersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'"
        ModulClass.cExecute.sqlStr = cmdsqlStr
        ' cmdConnection is called only for this first statement of the transaction. The two
        ' statements after it call cmdTxt instead, and all three run before the single Commit.
        ModulClass.cExecute.cmdConnection()

        ModulClass.cExecute.Transaction()
        ModulClass.cExecute.ExecuteNonQuery()

        ' Rows with PersonID 0 are deleted and committed before the in-memory table is filled with
        ' a "PersonID=0" query further down. That query then returns the column layout of
        ' TAP_WorkPigeon with no rows, which is the empty schema the segment builder needs.
        cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=0"
        ModulClass.cExecute.sqlStr = cmdsqlStr
        ModulClass.cExecute.cmdTxt()
        ModulClass.cExecute.ExecuteNonQuery()
        ' TypeOTreport is the code written to the day's H column: "H" gives "1", "HD" gives "2",
        ' and any other day type, such as "N", leaves it empty.
        Dim TypeOTreport As String = ""
        If Process_in_Day.TypeOT = "H" Then TypeOTreport = "1"
        If Process_in_Day.TypeOT = "HD" Then TypeOTreport = "2"


        With Me
            ' Builds column names from the day of the month. For example, the 15th resets D15 and
            ' M15 to 0 and sets H15 to the holiday code on every report row of this person for
            ' that year and month. The per-cost-center lines written at the end then refill these
            ' cells.
            .cmdsqlStr = "Update Tmp_ReportELLEDOR  set " & "D" & Process_in_Day.WorkDay.Day & "=0 , " & " M" & Process_in_Day.WorkDay.Day & "=0 , " & " H" & Process_in_Day.WorkDay.Day & "='" & TypeOTreport & "'    Where" & _
                " PersonID=" & TmpPersonID & " and  [TYear] =" & Process_in_Day.WorkDay.Year & "  and  [TMonth] = " & Process_in_Day.WorkDay.Month
            ModulClass.cExecute.sqlStr = cmdsqlStr
            ModulClass.cExecute.cmdTxt()
            ModulClass.cExecute.ExecuteNonQuery()
        End With
        ' The commit closes the clearing step; nothing after this point can undo it.
        ModulClass.cExecute.Commit()

        ModulClass.cExecute = Nothing


        Dim dr As DataRow
        ' Without a shift code, the day stays cleared and no segment or report line is written.
        If Process_in_Day.ShiftDay = "" Then Exit Sub
        Dim dt As DataTable
        dt = New DataTable()
        ' The table is created only on the first call. On later calls ds_Table already holds a
        ' table with this name, DataSet.Tables.Add throws, and the empty Catch lets the existing
        ' table be reused.
        Try

            dt.TableName = "TAP_WorkPigeon"

            ' These four columns are added by hand. The remaining columns (PersonID, work_Date,
            ' WorkH, OT1H…OT5H, leave columns and so on) come from the database fill below, which
            ' merges the stored schema into this table.
            dt.Columns.Add(New DataColumn("TimeReal_In", GetType(DateTime)))
            dt.Columns.Add(New DataColumn("TimeReal_Out", GetType(DateTime)))
            dt.Columns.Add(New DataColumn("OTBreak", GetType(String)))
            dt.Columns.Add(New DataColumn("OTother", GetType(String)))
            ds_Table.Tables.Add(dt)
        Catch ex As Exception
        End Try
        Try
            ' Clearing drops the segments left from the previous person or day, because the table
            ' object lives on in ds_Table between calls.
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception
        End Try
        ' The two constant columns TypeOT and WH are scratch fields. TypeOT later marks which part
        ' of the shift a row's OT fell in ("1" to "4"), and WH holds the row's in-shift minutes on
        ' non-N days.
        sqlStr = "SELECT  TAP_WorkPigeon.*  ,'' as TypeOT , '' as WH FROM TAP_WorkPigeon Where PersonID=0"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)
        ' chk* will hold the OT minutes by which the day's totals exceed the segment sums, and
        ' Cwrk* the minutes by which the segments exceed the totals, one pair per OT column 1 to
        ' 5.
        Dim WRate As Double
        Dim chkin, chkOut, chkOT, chkMach, chkOT5 As Integer
        Dim Cwrk1, Cwrk2, Cwrk3, Cwrk4, Cwrk5 As Integer
        Dim dtIn, dtOut As DateTime
        ' The employee's own cost center is read from the column named by LoginTime.iCm_Cost; for
        ' example, 3 selects Cmb3ID. CDbl throws if that cell is DBNull.
        WRate = CDbl(drEmp("Cmb" & LoginTime.iCm_Cost & "ID"))
        Dim dvTemp As DataView
        dvTemp = New DataView

        Dim TimeIn, TimeOut As DateTime
        ' dtTimeE is never assigned, so it keeps DateTime.MinValue. It is used only as a
        ' provisional TimeReal_Out for a placeholder row, and a real TimeOut overwrites it.
        Dim dtTimeE As DateTime = Nothing
        ' TempBreak sums the timesheet cells for this day only to decide whether any cost-center
        ' time exists; CountBreak holds the minutes of one timesheet row.
        Dim TempBreak As Double = 0
        Dim CountBreak As Integer = 0
        ' For ck3G2S employees the day's span comes from the shift: it starts at the shift start
        ' and ends at the later of the actual clock-out and the shift end. All other employees use
        ' their actual in and out punches unchanged.
        If drEmp("ck3G2S") = True Then
            Try
                ' If reading the shift times fails, TimeIn keeps DateTime.MinValue, which the
                ' placeholder-row logic below treats as "no time in".
                TimeIn = Shift_in_Day1.TimeIn
            Catch ex As Exception
            End Try
            Try
                ' Example: with a shift ending at 17:00, a clock-out at 19:30 gives TimeOut 19:30,
                ' while a clock-out at 16:00 gives 17:00, so TimeOut is never before the shift end
                ' here.
                If Process_in_Day.Time_Out > Shift_in_Day1.TimeOut Then
                    TimeOut = Process_in_Day.Time_Out
                Else
                    TimeOut = Shift_in_Day1.TimeOut
                End If
            Catch ex As Exception
            End Try



            ' On N days the shift is filled with one segment per TAP_TimeSheet_ELLEDOR row of the
            ' month that has time in this day's D column. The segments are laid back to back from
            ' shift start.
            If Process_in_Day.TypeOT = "N" Then

                ' sqlStr is reused here as a DataTable.Select filter on the cached timesheet
                ' table, not as SQL sent to the server.
                sqlStr = " [TYear] =" & Process_in_Day.WorkDay.Year & "  and  [TMonth] = " & Process_in_Day.WorkDay.Month
                draTime = ds_Table.Tables("TAP_TimeSheet_ELLEDOR").Select(sqlStr)
                ' The sum relies on Val, which reads only the leading number of the cell. An empty
                ' cell gives 0 and "2:30" gives 2, so the total is only a test for "any time at
                ' all" and is not used as minutes.
                If draTime.Length > 0 Then
                    For Each dr In draTime
                        TempBreak += Val(dr("D" & Process_in_Day.WorkDay.Day) & "")
                    Next
                    If TempBreak > 0 Then
                        ' Segments start at the shift start even if the computed TimeIn is
                        ' earlier.
                        dtIn = TimeIn
                        If dtIn < Shift_in_Day1.TimeIn Then dtIn = Shift_in_Day1.TimeIn
                        For Each dr In draTime
                            ' A segment that would start inside the break is moved to the break
                            ' end, so no segment begins within the break.
                            If dtIn >= Shift_in_Day1.TimebreakS And dtIn < Shift_in_Day1.TimebreakE Then
                                dtIn = Shift_in_Day1.TimebreakE
                            End If
                            If Val(dr("D" & Process_in_Day.WorkDay.Day) & "") > 0 Then
                                ' The cell is converted with TimeHM_ToInt_ELLEDOR and the result
                                ' is used as minutes.
                                CountBreak = TimeHM_ToInt_ELLEDOR(dr("D" & Process_in_Day.WorkDay.Day) & "")
                                ' The segment covers the row's minutes from the current start; the
                                ' actual minutes come from TimeHM_ToInt_ELLEDOR, not from the Val
                                ' sum above.
                                dtOut = dtIn.AddMinutes(CountBreak)
                                ' A segment that starts before the break and runs into it is
                                ' lengthened by the break so that its worked minutes stay intact.
                                ' Example: break 12:00–13:00 with Total_BreakMinute 60, start
                                ' 10:00 and 180 minutes gives 13:00, then 14:00.
                                If dtIn < Shift_in_Day1.TimebreakS And dtOut > Shift_in_Day1.TimebreakS Then
                                    dtOut = dtOut.AddMinutes(Shift_in_Day1.Total_BreakMinute)
                                End If
                                ' The two caps keep every segment within TimeOut and the shift
                                ' end; since TimeOut is at least the shift end here, the shift end
                                ' is the limit that applies.
                                If dtOut > TimeOut Then dtOut = TimeOut
                                If dtOut > Shift_in_Day1.TimeOut Then dtOut = Shift_in_Day1.TimeOut
                                If dtOut <= Shift_in_Day1.TimebreakS Then
                                    ' Each timesheet row becomes one segment charged to that row's
                                    ' Cmb3ID cost center, with no OT flags.
                                    TAP_WorkPigeon_ADD(dtIn, dtOut, CDbl(dr("Cmb3ID")), "", "")
                                Else
                                    TAP_WorkPigeon_ADD(dtIn, dtOut, CDbl(dr("Cmb3ID")), "", "")
                                    dtIn = Shift_in_Day1.TimebreakE
                                End If
                                ' The next timesheet row starts where this one ended, so segments
                                ' lie back to back. Once the shift end is reached, later rows get
                                ' segments that start and end at the shift end.
                                dtIn = dtOut
                            End If
                        Next
                    End If
                End If
            End If
        Else
            ' Non-ck3G2S employees use the actual punch times; a missing punch leaves
            ' DateTime.MinValue.
            TimeIn = Process_in_Day.Time_in
            TimeOut = Process_in_Day.Time_Out
        End If
        'END 3GS
        If drEmp("ck3G2S") = True Then
        Else
            ' Only non-ck3G2S employees on N days get their working segments from
            ' CostByMachineELLEDOR; ck3G2S employees got theirs from the timesheet loop above.
            If Process_in_Day.TypeOT = "N" Then
                '=====================   Cal Cost 1 Time
                CostByMachineELLEDOR()
            End If
        End If

        '========== Cal OT
        Dim dtStrttime As New DateTime
        ' Each OT request is turned into absolute start and end DateTimes, clipped to the attended
        ' span, and then cut at the shift's edges and break into separate segments.
        Dim dtEndtime As New DateTime

        ' Only requests for this date whose TypeOT is not S, E or B are taken here, in ascending
        ' start order. Break OT of type B is handled later through the OTBreak flag.
        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("  TypeOT  NOT IN ('S','E','B') and OT_Date  = '" & ConvertDateF(Process_in_Day.WorkDay) & "'", " OT_TimeS  asc ")
        For Each dr In draOTNormal
            ' A start time earlier than the shift's SinceIn belongs to the next calendar day. For
            ' example, SinceIn 06:00 and an OT start of 02:00 give 02:00 on the following day.
            dtStrttime = CDateTime(Process_in_Day.WorkDay, dr("OT_TimeS"))
            If dtStrttime < Shift_in_Day1.SinceIn Then
                dtStrttime = dtStrttime.AddDays(1)
            End If
            ' An end that is not later than the start, such as 22:00–02:00, is placed on the day
            ' after the start.
            If dr("OT_TimeS") >= dr("OT_TimeE") Then
                dtEndtime = CDateTime(dtStrttime.AddDays(1), dr("OT_TimeE"))
            Else
                dtEndtime = CDateTime(dtStrttime, dr("OT_TimeE"))
            End If
            ' If the end is still before the start, it is moved to exactly one day after the
            ' start, so the span is never negative before clipping.
            If dtStrttime > dtEndtime Then dtEndtime = dtStrttime.AddDays(1)

            ' OT is clipped to the attended span, so only time actually present counts.
            If dtStrttime < TimeIn Then dtStrttime = TimeIn
            If dtEndtime > TimeOut Then dtEndtime = TimeOut

            ' On N days, any OT start that falls within the shift is moved to the shift end. OT on
            ' a working day therefore counts only before the shift or after it.
            If Process_in_Day.TypeOT = "N" Then
                If dtStrttime >= Shift_in_Day1.TimeIn And dtStrttime <= Shift_in_Day1.TimeOut Then
                    dtStrttime = Shift_in_Day1.TimeOut
                End If
            End If

            ' A span left empty by clipping produces no segment.
            If dtStrttime > dtEndtime Then

            Else
                ' Pieces are cut in time order: before the shift start, from the shift start to
                ' the break start, from the break end to the shift end, and after the shift end.
                ' Each piece is charged to the request's ID_JobOT cost center and carries its
                ' TypeOT.
                If dtStrttime < Shift_in_Day1.TimeIn Then
                    If dtEndtime <= Shift_in_Day1.TimeIn Then
                        TAP_WorkPigeon_ADD(dtStrttime, dtEndtime, CDbl(dr("ID_JobOT")), "", dr("TypeOT"))
                        ' Clearing the variables and jumping to the loop end skips the remaining
                        ' piece checks once the request is fully placed.
                        dtStrttime = Nothing
                        dtEndtime = Nothing
                        GoTo Ct_OT_Normal
                    Else
                        TAP_WorkPigeon_ADD(dtStrttime, Shift_in_Day1.TimeIn, CDbl(dr("ID_JobOT")), "", dr("TypeOT"))
                        dtStrttime = Shift_in_Day1.TimeIn
                    End If
                End If
                ' The morning piece ends at the break start, and the rest of the request resumes
                ' at the break end, so the break itself never falls inside an OT segment.
                If dtStrttime >= Shift_in_Day1.TimeIn And dtStrttime <= Shift_in_Day1.TimebreakS Then
                    If dtEndtime <= Shift_in_Day1.TimebreakS Then
                        TAP_WorkPigeon_ADD(dtStrttime, dtEndtime, CDbl(dr("ID_JobOT")), "", dr("TypeOT"))
                        dtStrttime = Nothing
                        dtEndtime = Nothing
                        GoTo Ct_OT_Normal
                    Else
                        TAP_WorkPigeon_ADD(dtStrttime, Shift_in_Day1.TimebreakS, CDbl(dr("ID_JobOT")), "", dr("TypeOT"))
                        dtStrttime = Shift_in_Day1.TimebreakE
                    End If
                End If

                ' A start still before the break end is moved to the break end when the afternoon
                ' piece is added.
                If dtStrttime >= Shift_in_Day1.TimebreakS And dtStrttime <= Shift_in_Day1.TimeOut Then
                    If dtEndtime <= Shift_in_Day1.TimeOut Then
                        If dtStrttime <= Shift_in_Day1.TimebreakE Then
                            TAP_WorkPigeon_ADD(Shift_in_Day1.TimebreakE, dtEndtime, CDbl(dr("ID_JobOT")), "", dr("TypeOT"))
                        Else
                            TAP_WorkPigeon_ADD(dtStrttime, dtEndtime, CDbl(dr("ID_JobOT")), "", dr("TypeOT"))
                        End If
                        dtStrttime = Nothing
                        dtEndtime = Nothing
                        GoTo Ct_OT_Normal
                    Else
                        If dtStrttime <= Shift_in_Day1.TimebreakE Then
                            TAP_WorkPigeon_ADD(Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut, CDbl(dr("ID_JobOT")), "", dr("TypeOT"))
                        Else
                            TAP_WorkPigeon_ADD(dtStrttime, Shift_in_Day1.TimeOut, CDbl(dr("ID_JobOT")), "", dr("TypeOT"))
                        End If
                        dtStrttime = Shift_in_Day1.TimeOut
                    End If
                End If
                ' Clamping both ends to the shift end leaves only the part after the shift.
                ' Example: shift 08:00–17:00 and OT 17:30–19:00 skip every earlier branch and give
                ' one segment, 17:30–19:00.
                If dtStrttime < Shift_in_Day1.TimeOut Then dtStrttime = Shift_in_Day1.TimeOut
                If dtEndtime < Shift_in_Day1.TimeOut Then dtEndtime = Shift_in_Day1.TimeOut
                If dtStrttime >= Shift_in_Day1.TimeOut And dtEndtime > Shift_in_Day1.TimeOut Then
                    TAP_WorkPigeon_ADD(dtStrttime, dtEndtime, CDbl(dr("ID_JobOT")), "", dr("TypeOT"))
                End If
            End If
' Target of every GoTo above; it continues with the next OT request.
Ct_OT_Normal:
        Next
        '=========================
        Cal_BreakELLEDOR()
        ' When no segment was built, a single placeholder row is added so the day still has one
        ' row to insert and to carry absence and leave values.
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count = 0 Then
            If Process_in_Day.TypeOT = "N" Then
                dr = ds_Table.Tables("TAP_WorkPigeon").NewRow
                dr("PersonID") = Process_in_Day.PersonID
                dr("work_Date") = Process_in_Day.WorkDay.Date


                ' Without any punches, the placeholder shows 00:00 times, which are inserted as
                ' empty strings.
                If TimeIn = Date.MinValue And TimeOut = Date.MinValue Then
                    dr("Work_TimeS") = "00:00"
                    dr("Work_TimeE") = "00:00"
                    dr("Work_TimeTotal") = "00:00"
                End If

                ' TimeReal_Out first gets dtTimeE, and a known TimeOut replaces it just below.
                If TimeIn <> Date.MinValue Then
                    dr("Work_TimeS") = Format(TimeIn, "HH:mm")

                    dr("TimeReal_In") = TimeIn
                    dr("TimeReal_Out") = dtTimeE
                End If
                If TimeOut <> Date.MinValue Then
                    dr("Work_TimeE") = Format(TimeOut, "HH:mm")

                    dr("TimeReal_Out") = TimeOut
                End If


                ' For ck3G2S employees the placeholder always shows zero times and null real
                ' times. Such a row later fails the DateTime cast in the minutes loop and keeps no
                ' WorkH.
                If drEmp("ck3G2S") = True Then
                    dr("Work_TimeS") = "00:00"
                    dr("Work_TimeE") = "00:00"
                    dr("Work_TimeTotal") = "00:00"


                    dr("TimeReal_In") = DBNull.Value
                    dr("TimeReal_Out") = DBNull.Value

                End If

                ' A cost center of 0 marks the row that later receives absence and leave values,
                ' because the final step looks for TAM_GroupProduct1ID 0.
                dr("TAM_GroupProduct1ID") = 0
                dr("TAM_GroupProduct2ID") = 0

                ' With neither punch checked and no ck3G2S flag, the placeholder represents the
                ' full shift and is charged to the employee's own cost center. Example:
                ' Total_TimeShift 495 gives "8:15".
                If (Process_in_Day.CkTimeIn = False And Process_in_Day.CkTimeOut = False) And drEmp("ck3G2S") = False Then
                    dr("Work_TimeS") = Format(Shift_in_Day1.TimeIn, "HH:mm")
                    dr("Work_TimeE") = Format(Shift_in_Day1.TimeOut, "HH:mm")

                    dr("TimeReal_In") = Shift_in_Day1.TimeIn
                    dr("TimeReal_Out") = Shift_in_Day1.TimeOut
                    dr("Work_TimeTotal") = Shift_in_Day1.Total_TimeShift \ 60 & ":" & Format(Shift_in_Day1.Total_TimeShift Mod 60, "00")
                    dr("TAM_GroupProduct1ID") = drEmp("Cmb" & LoginTime.iCm_Cost & "ID")
                End If

                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(dr)
            Else
                ' On a non-N day without segments, the placeholder carries only zero times and
                ' cost center 0.
                dr = ds_Table.Tables("TAP_WorkPigeon").NewRow
                dr("PersonID") = Process_in_Day.PersonID
                dr("work_Date") = Process_in_Day.WorkDay.Date
                dr("Work_TimeS") = "00:00"
                dr("Work_TimeE") = "00:00"

                dr("Work_TimeTotal") = "00:00"
                dr("TAM_GroupProduct1ID") = 0
                dr("TAM_GroupProduct2ID") = 0

                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(dr)
            End If

        End If
        '=====================================================
        '=====  ส่วนของ OT ล่าสุดอาจจะกรองแล้วต้องแยกเป็น 2 วันหรือ มากกว่า                 ===
        '===================================================
        sqlStr = ""
        Dim M1 As Double = 0
        ' Second pass: each row gets worked minutes in Cw and OT minutes from Cal_ROT_Plan, which
        ' reports through Process_in_Day.OTP1 to OTP5.
        If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then

            ' This is the break length in minutes; for example, 12:00–13:00 gives breakMinutes 60.
            Dim breaktime As TimeSpan = Shift_in_Day1.TimebreakE.Subtract(Shift_in_Day1.TimebreakS)
            Dim breakMinutes As Integer = breaktime.TotalMinutes
            ' Cw is shared across rows. On non-N days it is never assigned in this loop, so every
            ' row's WorkH is written as 0 there.
            Dim Cw As Integer = 0
            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows

                ' Any error in a row, such as a DBNull TimeReal_In failing the DateTime cast,
                ' skips that row's writes at CT_Row_OT, so its WorkH and OT columns keep their
                ' prior contents.
                Try

                    Dim cdtIn, cdtOut As DateTime
                    Dim dtIn1, dtOut1, dtNextDay As DateTime
                    ' cdtIn and cdtOut keep the row's original bounds, while dtIn1 and dtOut1 are
                    ' advanced as each part of the row is handed to Cal_ROT_Plan.
                    cdtIn = CType(dr("TimeReal_In"), DateTime)
                    cdtOut = CType(dr("TimeReal_Out"), DateTime)
                    dtIn1 = CType(dr("TimeReal_In"), DateTime)
                    dtOut1 = CType(dr("TimeReal_Out"), DateTime)

                    ' Resetting OTP1 to OTP5 before each row means the values copied at CT_Row_OT
                    ' come only from this row's Cal_ROT_Plan calls.
                    Process_in_Day.OTP1 = 0 : Process_in_Day.OTP2 = 0 : Process_in_Day.OTP3 = 0 : Process_in_Day.OTP4 = 0 : Process_in_Day.OTP5 = 0
                    ' On non-N days every part of the row is OT. The TypeOT scratch column records
                    ' the last zone reached: 1 before the shift, 2 before the break, 3 in the
                    ' break, and 4 after the break or after the shift.
                    If Process_in_Day.TypeOT <> "N" Then

                        ' The part before the shift start is rated first; a row ending by the
                        ' shift start is finished here.
                        If dtIn1 < Shift_in_Day1.TimeIn Then
                            If dtOut1 <= Shift_in_Day1.TimeIn Then
                                Cal_OT_person.Cal_ROT_Plan(dtIn1, dtOut1, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                dr("TypeOT") = "1"
                                GoTo CT_Row_OT
                            Else
                                Cal_OT_person.Cal_ROT_Plan(dtIn1, Shift_in_Day1.TimeIn, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                dr("TypeOT") = "1"
                                dtIn1 = Shift_in_Day1.TimeIn
                            End If
                        End If
                        ' The part from the shift start to the break start; if the row continues,
                        ' the remainder resumes at the break end.
                        If (dtIn1 >= Shift_in_Day1.TimeIn And dtIn1 < Shift_in_Day1.TimebreakS) Then
                            If dtOut1 <= Shift_in_Day1.TimebreakS Then
                                Cal_OT_person.Cal_ROT_Plan(dtIn1, dtOut1, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                dr("TypeOT") = "2"
                                dtIn1 = Nothing : dtOut1 = Nothing
                                GoTo CT_Row_OT
                            Else
                                Cal_OT_person.Cal_ROT_Plan(dtIn1, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                dr("TypeOT") = "2"
                                dtIn1 = Shift_in_Day1.TimebreakE
                            End If
                        End If
                        ' A row that starts in the break is rated from its original start up to
                        ' the break end or its own end, whichever comes first.
                        If (dtIn1 >= Shift_in_Day1.TimebreakS And dtIn1 < Shift_in_Day1.TimebreakE) Then

                            dtOut1 = cdtOut
                            If dtOut1 > Shift_in_Day1.TimebreakE Then dtOut1 = Shift_in_Day1.TimebreakE
                            If cdtIn <= dtOut1 Then
                                Cal_OT_person.Cal_ROT_Plan(cdtIn, dtOut1, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                dr("TypeOT") = "3"
                            End If
                        End If
                        ' The part from the break end to the shift end. If the row ends by then,
                        ' it is finished; otherwise rating stops at the shift end and dtIn1 moves
                        ' there.
                        If (dtIn1 >= Shift_in_Day1.TimebreakS And dtIn1 <= Shift_in_Day1.TimeOut) Then
                            If dtOut1 <= Shift_in_Day1.TimeOut Then
                                If dtIn1 <= Shift_in_Day1.TimebreakE Then
                                    Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, dtOut1, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    dr("TypeOT") = "4"
                                Else
                                    Cal_OT_person.Cal_ROT_Plan(dtIn1, dtOut1, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    dr("TypeOT") = "4"
                                End If
                                dtIn1 = Nothing : dtOut1 = Nothing
                                GoTo CT_Row_OT
                            End If

                            If dtIn1 <= Shift_in_Day1.TimebreakE Then
                                Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                dr("TypeOT") = "4"
                            Else
                                Cal_OT_person.Cal_ROT_Plan(dtIn1, Shift_in_Day1.TimeOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                dr("TypeOT") = "4"
                            End If
                            dtIn1 = Shift_in_Day1.TimeOut
                        End If

                        ' The part after the shift end. Unless emp_Type_OpenOTNextDayonWeekHoliday
                        ' is set, time past midnight is rated with the next day's type.
                        If cdtOut > Shift_in_Day1.TimeOut Then
                            If Not emp_Type_OpenOTNextDayonWeekHoliday Then
                                ' sqlStr is reused as the OT type for the next-day part: "N" by
                                ' default, "H" for a holiday next day, or "HD" for a company
                                ' holiday. HD wins when both flags are set because it is checked
                                ' last.
                                sqlStr = "N"

                                ' When the remaining part begins and ends on the same date and
                                ' that date is the work day, it is rated entirely at the day's own
                                ' type.
                                If dtIn1.Date = cdtOut.Date Then
                                    If dtIn1.Date = Process_in_Day.WorkDay.Date Then
                                        Cal_OT_person.Cal_ROT_Plan(dtIn1, cdtOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)

                                        GoTo CT_Next_Ck_Holiday
                                    ElseIf dtIn1.Date = Shift_in_Day1.TimeOut.Date Then
                                        If Process_in_Day.WorkDay.Date <> Shift_in_Day1.TimeOut.Date Then
                                            If PersonID_Time.Ck_Holiday_Next_Day = True Then sqlStr = "H"
                                            If PersonID_Time.Ck_CompanyHoliday_NextDay = True Then sqlStr = "HD"
                                        Else
                                            Cal_OT_person.Cal_ROT_Plan(dtIn1, cdtOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            GoTo CT_Next_Ck_Holiday
                                        End If
                                    End If
                                    If PersonID_Time.Ck_Holiday_Next_Day = True Then sqlStr = "H"
                                    If PersonID_Time.Ck_CompanyHoliday_NextDay = True Then sqlStr = "HD"

                                    ' The split point is the midnight after dtIn1 when dtIn1 is
                                    ' before the work day; otherwise it is dtIn1 itself, which
                                    ' leaves the first call with an empty span.
                                    If dtIn1.Date < Process_in_Day.WorkDay.Date Then
                                        dtNextDay = New DateTime(dtIn1.AddDays(1).Year, dtIn1.AddDays(1).Month, dtIn1.AddDays(1).Day, 0, 0, 0)
                                    Else
                                        dtNextDay = dtIn1
                                    End If
                                Else
                                    If PersonID_Time.Ck_Holiday_Next_Day = True Then sqlStr = "H"
                                    If PersonID_Time.Ck_CompanyHoliday_NextDay = True Then sqlStr = "HD"
                                    ' A part that crosses a date boundary is split at the
                                    ' following midnight. Example: 22:00 to 02:00 gives
                                    ' 22:00–00:00 at the day's type and 00:00–02:00 at the
                                    ' next-day type.
                                    dtNextDay = New DateTime(dtIn1.AddDays(1).Year, dtIn1.AddDays(1).Month, dtIn1.AddDays(1).Day, 0, 0, 0)
                                End If
                                If dtIn1 < cdtOut Then
                                    Cal_OT_person.Cal_ROT_Plan(dtIn1, dtNextDay, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    Cal_OT_person.Cal_ROT_Plan(dtNextDay, cdtOut, Process_in_Day, "", Companysetup, sqlStr)
                                End If
CT_Next_Ck_Holiday:
                            Else

                                ' With the flag set, the whole part after the shift is rated at
                                ' the day's own type, with no split at midnight.
                                Cal_OT_person.Cal_ROT_Plan(dtIn1, cdtOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)

                            End If
                            dr("TypeOT") = "4"
                        End If
                    Else

                        ' On N days only time outside the normal shift counts as OT: a pre-shift
                        ' part limited by the requested OT window or by an OTOther flag, break OT,
                        ' and time after the shift end.
                        If dtIn1 < Shift_in_Day1.TimeIn Then
                            ' Both requested OT bounds must be set. The pre-shift part is then
                            ' clipped to the requested window and counted only if something
                            ' remains.
                            If Process_in_Day.RequiemOTS_In <> Date.MinValue And Process_in_Day.RequiemOTS_Out <> Date.MinValue Then

                                If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then

                                    If dtIn1 < Process_in_Day.RequiemOTS_In Then dtIn1 = Process_in_Day.RequiemOTS_In
                                    If dtOut1 > Process_in_Day.RequiemOTS_Out Then dtOut1 = Process_in_Day.RequiemOTS_Out
                                    If dtIn1 < dtOut1 Then
                                        Cal_OT_person.Cal_ROT_Plan(dtIn1, dtOut1, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        dr("TypeOT") = "1"
                                    End If


                                End If
                            End If

                            ' A row flagged OTOther is rated within its own bounds as pre-shift
                            ' OT.
                            If (dr("OTOther") & "") <> "" Then
                                If dtIn1 < dr("TimeReal_In") Then dtIn1 = dr("TimeReal_In")
                                If dtOut1 > dr("TimeReal_Out") Then dtOut1 = dr("TimeReal_Out")
                                If dtIn1 < dtOut1 Then
                                    Cal_OT_person.Cal_ROT_Plan(dtIn1, dtOut1, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    dr("TypeOT") = "1"
                                End If
                            End If

                        End If
                        ' Break OT counts only when the row carries the "B" flag and a type B
                        ' request exists for the date. Example: a row 11:30–13:30 with a
                        ' 12:00–13:00 break rates 12:00–13:00.
                        If (dr("OTBreak") & "") = "B" Then
                            draOTNormal_1 = ds_Table.Tables("TAP_OTNormal").Select(" TypeOT='B' and   OT_Date  = '" & ConvertDateF(Process_in_Day.WorkDay) & "' ")
                            If draOTNormal_1.Length > 0 Then

                                If dtIn1 <= Shift_in_Day1.TimebreakE And dtOut1 > Shift_in_Day1.TimebreakS Then


                                    Dim dt1, dt2 As DateTime
                                    If dtIn1 <= Shift_in_Day1.TimebreakS Then
                                        dt1 = Shift_in_Day1.TimebreakS
                                    Else
                                        dt1 = dtIn1
                                    End If
                                    If dtOut1 <= Shift_in_Day1.TimebreakE Then dt2 = dtOut1 Else dt2 = Shift_in_Day1.TimebreakE

                                    Cal_OT_person.Cal_ROT_Plan(dt1, dt2, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                    dr("TypeOT") = "3"
                                End If
                            End If
                        End If
                        ' Half-day leave trims worked time: HA moves a start before the break end
                        ' to the break end, and HB moves an end after the break end back to the
                        ' break end.
                        If cdtIn < Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HA = True Then cdtIn = Shift_in_Day1.TimebreakE
                        If cdtOut > Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HB = True Then cdtOut = Shift_in_Day1.TimebreakE
                        ' The start is lifted to the shift start and out of the break, and the end
                        ' is kept from falling before the shift start, so Cw measures only
                        ' in-shift time.
                        If cdtIn < Shift_in_Day1.TimeIn Then cdtIn = Shift_in_Day1.TimeIn

                        If cdtIn > Shift_in_Day1.TimebreakS And cdtIn < Shift_in_Day1.TimebreakE Then cdtIn = Shift_in_Day1.TimebreakE
                        If cdtOut < Shift_in_Day1.TimeIn Then cdtOut = Shift_in_Day1.TimeIn


                        ' Worked minutes run from the adjusted start to the row's end, capped at
                        ' the shift end.
                        If cdtOut > Shift_in_Day1.TimeOut Then
                            breaktime = Shift_in_Day1.TimeOut - cdtIn

                            Cw = breaktime.TotalMinutes
                        Else
                            breaktime = cdtOut - cdtIn
                            Cw = breaktime.TotalMinutes
                        End If

                        ' A span that covers the whole break loses breakMinutes, and one that ends inside
                        ' the break loses the part inside it. Example with a 12:00–13:00 break:
                        ' 08:00–17:00 gives 540 − 60 = 480, and 08:00–12:30 gives 270 − 30 = 240.
                        If cdtIn <= Shift_in_Day1.TimebreakS AndAlso cdtOut > Shift_in_Day1.TimebreakE Then
                            Cw -= breakMinutes
                        Else
                            If cdtIn <= Shift_in_Day1.TimebreakS AndAlso cdtOut > Shift_in_Day1.TimebreakS Then
                                Cw = Cw - (cdtOut - Shift_in_Day1.TimebreakS).TotalMinutes
                            End If

                        End If

                        ' A span whose adjusted end is before its start would give negative
                        ' minutes, so it is floored at 0.
                        If Cw < 0 Then Cw = 0
                        ' A row that runs past the shift end has its span handed to Cal_ROT_Plan
                        ' as OT and is marked zone 4.
                        If cdtOut > Shift_in_Day1.TimeOut Then
                            Cal_OT_person.Cal_ROT_Plan(cdtIn, cdtOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            dr("TypeOT") = "4"
                        End If

                    End If

' Target of the GoTo jumps above: the row's WorkH takes Cw, and OT1H to OT5H take the OTP values
' that Cal_ROT_Plan accumulated for this row.
CT_Row_OT:
                    dr("RateMoney") = M1.ToString("0.00")
                    dr("WorkH") = Cw
                    dr("OT1H") = Process_in_Day.OTP1
                    dr("OT2H") = Process_in_Day.OTP2
                    dr("OT3H") = Process_in_Day.OTP3
                    dr("OT4H") = Process_in_Day.OTP4
                    dr("OT5H") = Process_in_Day.OTP5

                Catch ex As Exception
                End Try
            Next
        End If

        ' All balance counters start at 0, so a column left without a mismatch adds or removes
        ' nothing below.
        chkin = 0 : chkOT = 0 : chkOut = 0 : chkMach = 0 : chkOT5 = 0 : Cwrk1 = 0 : Cwrk2 = 0 : Cwrk3 = 0 : Cwrk4 = 0 : Cwrk5 = 0
        ' For non-ck3G2S employees, late minutes are added back to the earliest row with work and
        ' early-leave minutes to the latest one. Example: Late_Total 15 turns a first row's WorkH
        ' of 225 into 240.
        If drEmp("ck3G2S") = False Then
            'Chk Shift
            If Process_in_Day.Late_Total > 0 Then
                Dim draTap_1() As DataRow

                ' Select's sort puts the earliest row first, and Exit For stops after that row.
                draTap_1 = ds_Table.Tables("TAP_WorkPigeon").Select(" WorkH >0 ", "TimeReal_In asc")

                For Each dr In draTap_1
                    dr("WorkH") += Process_in_Day.Late_Total
                    Exit For
                Next
            End If
            If Process_in_Day.Beforce_Total > 0 Then
                Dim draTap_1() As DataRow

                draTap_1 = ds_Table.Tables("TAP_WorkPigeon").Select(" WorkH >0 ", "TimeReal_Out Desc")

                For Each dr In draTap_1
                    dr("WorkH") += Process_in_Day.Beforce_Total
                    Exit For
                Next
            End If
        End If
        '=======================================
        '2. Cal HHHHH OT1H  - OT5H
        '=======================================

        For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
            ' Val turns DBNull cells into 0, so the sums include rows that received no OT.
            chkin += Val(dr("OT1H") & "")
            chkOT += Val(dr("OT2H") & "")
            chkOut += Val(dr("OT3H") & "")
            chkMach += Val(dr("OT4H") & "")
            chkOT5 += Val(dr("OT5H") & "")


            ' WH is reset for every row and filled only on non-N days, with the row's in-shift
            ' minutes outside the break.
            dr("WH") = 0
            If Process_in_Day.TypeOT <> "N" Then
                '=========== Cal ชม OT แต่ละช่วงเวลา Fix TsNts
                Dim cdtIn, cdtOut As DateTime
                Dim dtIn1, dtOut1 As DateTime
                Try
                    cdtIn = CType(dr("TimeReal_In"), DateTime)
                    cdtOut = CType(dr("TimeReal_Out"), DateTime)
                    dtIn1 = CType(dr("TimeReal_In"), DateTime)
                    dtOut1 = CType(dr("TimeReal_Out"), DateTime)
                Catch ex As Exception
                End Try
                Try
                    ' Morning minutes run from the later of the requested OT start and the shift
                    ' start to the break start. Example: a row 07:00–12:30 with shift 08:00 and
                    ' break 12:00 gives 240.
                    If cdtIn <= Shift_in_Day1.TimebreakS Then
                        dtOut1 = cdtOut

                        If dtIn1 < Process_in_Day.RequiemOTS_In Then
                            dtIn1 = Process_in_Day.RequiemOTS_In
                        End If
                        If dtIn1 < Shift_in_Day1.TimeIn Then
                            dtIn1 = Shift_in_Day1.TimeIn
                        End If
                        If dtOut1 > Shift_in_Day1.TimebreakS Then
                            dtOut1 = Shift_in_Day1.TimebreakS
                        End If
                        If dtIn1 < dtOut1 Then
                            dr("WH") = (dtOut1 - dtIn1).TotalMinutes
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try

                    ' Afternoon minutes run from the break end, or the later start already set, to
                    ' the shift end and are added to WH. Example: a row 13:00–19:00 with shift end
                    ' 17:00 adds 240.
                    If cdtOut > Shift_in_Day1.TimebreakE Then
                        dtOut1 = cdtOut
                        If dtIn1 < Shift_in_Day1.TimebreakE Then
                            dtIn1 = Shift_in_Day1.TimebreakE
                        End If

                        If dtOut1 > Shift_in_Day1.TimeOut Then
                            dtOut1 = Shift_in_Day1.TimeOut
                        End If

                        If dtIn1 <= dtOut1 Then
                            If dtIn1 < dtOut1 Then dr("WH") = Val(dr("WH") & "") + (dtOut1 - dtIn1).TotalMinutes
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        Next

        ' Each OT column is reconciled with the day total OTH1 to OTH5. Example: OTH1 120 against
        ' a row sum of 90 leaves chkin 30 to add; a sum of 150 gives Cwrk1 30 to remove and chkin
        ' 0.
        If Process_in_Day.OTH1 > chkin Then
            chkin = Process_in_Day.OTH1 - chkin
        Else
            If Process_in_Day.OTH1 < chkin Then Cwrk1 = chkin - Process_in_Day.OTH1
            chkin = 0
        End If
        If Process_in_Day.OTH2 > chkOT Then
            chkOT = Process_in_Day.OTH2 - chkOT
        Else
            If Process_in_Day.OTH2 < chkOT Then Cwrk2 = chkOT - Process_in_Day.OTH2
            chkOT = 0
        End If
        If Process_in_Day.OTH3 > chkOut Then
            chkOut = Process_in_Day.OTH3 - chkOut
        Else
            If Process_in_Day.OTH3 < chkOut Then Cwrk3 = chkOut - Process_in_Day.OTH3
            chkOut = 0
        End If
        If Process_in_Day.OTH4 > chkMach Then
            chkMach = Process_in_Day.OTH4 - chkMach
        Else
            If Process_in_Day.OTH4 < chkMach Then Cwrk4 = chkMach - Process_in_Day.OTH4
            chkMach = 0
        End If

        If Process_in_Day.OTH5 > chkOT5 Then
            chkOT5 = Process_in_Day.OTH5 - chkOT5
        Else
            If Process_in_Day.OTH5 < chkOT5 Then Cwrk5 = chkOT5 - Process_in_Day.OTH5
            chkOT5 = 0
        End If

        ' Missing OT minutes go to a single row when one can be found; otherwise they are spread
        ' over rows.
        If chkin > 0 Or chkOT > 0 Or chkOut > 0 Or chkMach > 0 Or chkOT5 > 0 Then
            '============== Add Row
            If ds_Table.Tables("TAP_WorkPigeon").Rows.Count = 1 Then
                dr = ds_Table.Tables("TAP_WorkPigeon").Rows(0)
                dr("OT1H") = Val(dr("OT1H") & "") + chkin
                dr("OT2H") = Val(dr("OT2H") & "") + chkOT
                dr("OT3H") = Val(dr("OT3H") & "") + chkOut
                dr("OT4H") = Val(dr("OT4H") & "") + chkMach
                dr("OT5H") = Val(dr("OT5H") & "") + chkOT5
            Else
                ' With exactly one row holding any OT, that row takes every column's missing
                ' minutes.
                dvTemp = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
                dvTemp.RowFilter = " OT1H>0 or  OT2H>0 or OT3H>0 or OT4H>0 or OT5H>0 "
                If dvTemp.Count = 1 Then
                    With dvTemp.Item(0)
                        .Item("OT1H") += chkin
                        .Item("OT2H") += chkOT
                        .Item("OT3H") += chkOut
                        .Item("OT4H") += chkMach
                        .Item("OT5H") += chkOT5
                    End With
                Else

                    ' For each column the order of preference is: the only row with OT in that
                    ' column, then the only row whose minutes are not a multiple of 30, then an
                    ' even split over rows that are not multiples of 30. If no row qualifies, the
                    ' minutes are not placed.
                    If chkin > 0 Then
                        dvTemp.RowFilter = " OT1H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT1H") += chkin
                        Else

                            dvTemp.RowFilter = " (OT1H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT1H") += chkin
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ' Even split with the remainder on the first row. Example: 50
                                    ' minutes over 3 rows gives 16 each plus 2 on the first, so
                                    ' 18, 16 and 16.
                                    ckA1 = chkin \ dvTemp.Count
                                    ckA2 = chkin Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT1H") += (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT1H") += ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If

                    ' The same placement rule as for OT1H, applied to OT2H.
                    If chkOT > 0 Then
                        dvTemp.RowFilter = " OT2H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT2H") += chkOT
                        Else

                            dvTemp.RowFilter = " (OT2H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT2H") += chkOT
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ckA1 = chkOT \ dvTemp.Count
                                    ckA2 = chkOT Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT2H") += (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT2H") += ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                    ' The same placement rule, applied to OT3H.
                    If chkOut > 0 Then
                        dvTemp.RowFilter = " OT3H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT3H") += chkOut
                        Else

                            dvTemp.RowFilter = " (OT3H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT3H") += chkOut
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ckA1 = chkOut \ dvTemp.Count
                                    ckA2 = chkOut Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT3H") += (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT3H") += ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                    ' The same placement rule, applied to OT4H.
                    If chkMach > 0 Then
                        dvTemp.RowFilter = " OT4H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT4H") += chkMach
                        Else

                            dvTemp.RowFilter = " (OT4H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT4H") += chkMach
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ckA1 = chkMach \ dvTemp.Count
                                    ckA2 = chkMach Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT4H") += (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT4H") += ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If

                    ' The same placement rule, applied to OT5H.
                    If chkOT5 > 0 Then
                        dvTemp.RowFilter = " OT5H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT5H") += chkOT5
                        Else

                            dvTemp.RowFilter = " (OT5H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT5H") += chkOT5
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ckA1 = chkOT5 \ dvTemp.Count
                                    ckA2 = chkOT5 Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT5H") += (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT5H") += ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If

                End If

            End If


            ' Clearing the shortfalls here means the cost-center-0 step further down does not add
            ' them a second time.
            chkin = 0 : chkOT = 0 : chkOut = 0 : chkMach = 0 : chkOT5 = 0
        End If
        ' Excess OT is removed with the same preference order as the additions, subtracting
        ' instead of adding.
        If Cwrk1 > 0 Or Cwrk2 > 0 Or Cwrk3 > 0 Or Cwrk4 > 0 Or Cwrk5 > 0 Then
            '========== ลบ
            If ds_Table.Tables("TAP_WorkPigeon").Rows.Count = 1 Then
                dr = ds_Table.Tables("TAP_WorkPigeon").Rows(0)
                With dr
                    .Item("OT1H") -= Cwrk1
                    .Item("OT2H") -= Cwrk2
                    .Item("OT3H") -= Cwrk3
                    .Item("OT4H") -= Cwrk4
                    .Item("OT5H") -= Cwrk5
                End With
            Else
                '===== ลบ
                dvTemp = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
                dvTemp.RowFilter = " OT1H>0 or  OT2H>0 or OT3H>0 or OT4H>0 or OT5H>0 "
                If dvTemp.Count = 1 Then
                    ' Editing through the DataRowView's Row changes the same table row as the view
                    ' item edits used for additions.
                    With dvTemp.Item(0).Row
                        .Item("OT1H") -= Cwrk1
                        .Item("OT2H") -= Cwrk2
                        .Item("OT3H") -= Cwrk3
                        .Item("OT4H") -= Cwrk4
                        .Item("OT5H") -= Cwrk5
                    End With
                Else
                    '===============
                    If Cwrk1 > 0 Then
                        dvTemp.RowFilter = " OT1H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT1H") -= Cwrk1
                        Else

                            dvTemp.RowFilter = " (OT1H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT1H") -= Cwrk1
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ' Example: 31 excess minutes over 2 qualifying rows removes 15
                                    ' from each plus 1 more from the first, so 16 and 15.
                                    ckA1 = Cwrk1 \ dvTemp.Count
                                    ckA2 = Cwrk1 Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT1H") -= (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT1H") -= ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If

                    ' The same removal rule, applied to OT2H.
                    If Cwrk2 > 0 Then
                        dvTemp.RowFilter = " OT2H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT2H") -= Cwrk2
                        Else

                            dvTemp.RowFilter = " (OT2H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT2H") -= Cwrk2
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ckA1 = Cwrk2 \ dvTemp.Count
                                    ckA2 = Cwrk2 Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT2H") -= (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT2H") -= ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                    ' The same removal rule, applied to OT3H.
                    If Cwrk3 > 0 Then
                        dvTemp.RowFilter = " OT3H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT3H") -= Cwrk3
                        Else

                            dvTemp.RowFilter = " (OT3H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT3H") -= Cwrk3
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ckA1 = Cwrk3 \ dvTemp.Count
                                    ckA2 = Cwrk3 Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT3H") -= (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT3H") -= ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                    ' The same removal rule, applied to OT4H.
                    If Cwrk4 > 0 Then
                        dvTemp.RowFilter = " OT4H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT4H") -= Cwrk4
                        Else

                            dvTemp.RowFilter = " (OT4H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT4H") -= Cwrk4
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ckA1 = Cwrk4 \ dvTemp.Count
                                    ckA2 = Cwrk4 Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT4H") -= (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT4H") -= ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If

                    ' The same removal rule, applied to OT5H.
                    If Cwrk5 > 0 Then
                        dvTemp.RowFilter = " OT5H>0 "
                        If dvTemp.Count = 1 Then
                            dvTemp.Item(0).Item("OT5H") -= Cwrk5
                        Else

                            dvTemp.RowFilter = " (OT5H % 30) >0 "
                            If dvTemp.Count = 1 Then
                                dvTemp.Item(0).Item("OT5H") -= Cwrk5
                            Else

                                If dvTemp.Count > 0 Then
                                    Dim ckA1, ckA2 As Integer
                                    ckA1 = Cwrk5 \ dvTemp.Count
                                    ckA2 = Cwrk5 Mod dvTemp.Count

                                    Dim isFirstRow As Boolean = True
                                    For Each drv As Object In dvTemp
                                        If isFirstRow = True Then
                                            drv("OT5H") -= (ckA1 + ckA2)
                                            isFirstRow = False
                                        Else
                                            drv("OT5H") -= ckA1
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If

                End If
            End If
            ' Excess counters are cleared once removed so nothing later subtracts them again.
            Cwrk1 = 0 : Cwrk2 = 0 : Cwrk3 = 0 : Cwrk4 = 0 : Cwrk5 = 0

        End If
        '================================
        'Last
        dvTemp = New DataView(ds_Table.Tables("TAP_WorkPigeon"))

        ' WRate becomes the search key 0 for rows without a cost center.
        WRate = 0
        ' DataView.Find requires the view to be sorted on the searched column. It returns the
        ' index of a row with TAM_GroupProduct1ID equal to 0, or -1 if there is none.
        dvTemp.Sort = "TAM_GroupProduct1ID"
        Dim ch As Integer = dvTemp.Find(WRate)
        If ch >= 0 Then

            ' Absence and leave are written on a single row only, so summing rows by cost center
            ' does not count them twice.
            dvTemp(ch)("Absent") = Val(Process_in_Day.C_Dec & "")
            dvTemp(ch)("LeaveD") = Val(Process_in_Day.TLeaveD & "")
            dvTemp(ch)("LeaveI") = Val(Process_in_Day.TLeaveI & "")


            dvTemp(ch)("OT1H") = Val(dvTemp(ch)("OT1H") & "") + chkin
            dvTemp(ch)("OT2H") = Val(dvTemp(ch)("OT2H") & "") + chkOT
            dvTemp(ch)("OT3H") = Val(dvTemp(ch)("OT3H") & "") + chkOut
            dvTemp(ch)("OT4H") = Val(dvTemp(ch)("OT4H") & "") + chkMach
            dvTemp(ch)("OT5H") = Val(dvTemp(ch)("OT5H") & "") + chkOT5


            dvTemp(ch)("InCom1") = 0
            dvTemp(ch)("InCom2") = 0
        Else
            ' Without a cost-center-0 row, the values go to the first row in the table's order
            ' whenever there is anything to report. The table has at least one row here because an
            ' empty table received a placeholder earlier.
            If Val(Process_in_Day.Late_Total & "") > 0 Or Val(Process_in_Day.Beforce_Total & "") > 0 Or Val(Process_in_Day.TLeaveD & "") > 0 Or Val(Process_in_Day.C_Dec & "") > 0 Or Val(Process_in_Day.TLeaveI & "") > 0 Or chkin > 0 Or chkOT > 0 Or chkOut > 0 Or chkMach > 0 Or chkOT5 > 0 _
                Or (Process_in_Day.Day_Food > 0 And Process_in_Day.Day_Wages > 0) Then

                dr = ds_Table.Tables("TAP_WorkPigeon").Rows(0)

                dr("Absent") = Val(Process_in_Day.C_Dec & "")
                dr("LeaveI") = Val(Process_in_Day.TLeaveI & "")
                dr("LeaveD") = Val(Process_in_Day.TLeaveD & "")

                dr("OT1H") = Val(dr("OT1H") & "") + chkin
                dr("OT2H") = Val(dr("OT2H") & "") + chkOT
                dr("OT3H") = Val(dr("OT3H") & "") + chkOut
                dr("OT4H") = Val(dr("OT4H") & "") + chkMach
                dr("OT5H") = Val(dr("OT5H") & "") + chkOT5

                dr("InCom1") = 0
                dr("InCom2") = 0

            End If

        End If

        ' Worked and leave minutes for the whole day are capped at the shift length.
        Dim Cw123 As Integer = 0
        Dim Cw1234 As Integer = 0
        Dim C9999 As Integer = 0

        Dim draTmp() As DataRow = ds_Table.Tables("TAP_WorkPigeon").Select("", "TimeReal_In asc")
        For Each dr In draTmp

            Cw123 += Val(dr("WorkH") & "")
            Cw1234 += Val(dr("LeaveI") & "") + Val(dr("LeaveD") & "")
        Next
        ' The excess is taken from the rows with the most WorkH first. Example: shift 480 with
        ' rows of 300 and 240 and no leave gives an excess of 60, and the 300 row drops to 240.
        If (Cw123 + Cw1234) > Shift_in_Day1.Total_TimeShift Then
            C9999 = (Cw123 + Cw1234) - Shift_in_Day1.Total_TimeShift
            If C9999 > 0 Then

                draTmp = ds_Table.Tables("TAP_WorkPigeon").Select("", "WorkH Desc")
                For Each dr In draTmp
                    ' A row smaller than the remaining excess is zeroed and the rest carries to
                    ' the next row; a larger row absorbs the remainder and the loop stops.
                    If Val(dr("WorkH") & "") > 0 Then
                        If Val(dr("WorkH") & "") > C9999 Then
                            dr("WorkH") = Val(dr("WorkH") & "") - C9999
                            C9999 = 0
                            Exit For
                        Else
                            C9999 = C9999 - Val(dr("WorkH") & "")

                            dr("WorkH") = 0
                        End If


                    End If
                Next
            End If
        End If
        '===============================Done TAP_WorkPigeon


        ModulClass.cExecute = New connExecute(adoConn)

        ' All rows of the day are inserted in one transaction. Any failure rolls back every
        ' insert, and since the earlier delete is already committed, the day is left with no
        ' stored segments.
        Try

            'เริ่ม Transaction
            ModulClass.cExecute.BeginTransaction()
            ' The thirty "?" placeholders are positional, and they are filled through
            ' sqlParameter_Value in order from @p1 to @p30 for each row.
            cmdsqlStr = "Insert into TAP_WorkPigeon (  PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeS, Work_TimeE, Work_TimeTotal ,WorkH,OT1H,OT2H,OT3H,OT4H,OT5H ,LeaveI,LeaveD,Absent,Late,Beforce,WorkB,OT1B,OT2B,OT3B,OT4B,OT5B,S1,S2,InCom1,InCom2,ACC_Pay,ACC_TotalTime) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            ModulClass.cExecute.sqlStr = cmdsqlStr
            ModulClass.cExecute.cmdConnection()
            Dim M11 As Integer = 0
            ' Rows are inserted in start-time order, and M11 numbers them 1, 2, 3… into
            ' TAM_GroupProduct2ID.
            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Select("", "TimeReal_In asc")

                ModulClass.cExecute.sqlParameter_Value("@p1", "NM", Process_in_Day.PersonID)
                ModulClass.cExecute.sqlParameter_Value("@p2", "D", dr("work_Date"))
                ModulClass.cExecute.sqlParameter_Value("@p3", "NM", dr("TAM_GroupProduct1ID"))

                M11 += 1
                ModulClass.cExecute.sqlParameter_Value("@p4", "NM", M11)

                ' A row showing 00:00 to 00:00 is stored with empty start, end and total texts.
                If (dr("Work_TimeS") & "") = "00:00" And (dr("Work_TimeE") & "") = "00:00" Then
                    ModulClass.cExecute.sqlParameter_Value("@p5", "NV", "")
                    ModulClass.cExecute.sqlParameter_Value("@p6", "NV", "")
                    ModulClass.cExecute.sqlParameter_Value("@p7", "NV", "")
                Else
                    ModulClass.cExecute.sqlParameter_Value("@p5", "NV", dr("Work_TimeS") & "")
                    ModulClass.cExecute.sqlParameter_Value("@p6", "NV", dr("Work_TimeE") & "")

                    Try
                        ' The total text is rebuilt from the final WorkH as hours and two-digit
                        ' minutes. Example: 485 gives "8:05".
                        dr("Work_TimeTotal") = Val(dr("WorkH") & "") \ 60 & ":" & Format(Val(dr("WorkH") & "") Mod 60, "00")
                    Catch ex As Exception
                        dr("Work_TimeTotal") = "0:00"
                    End Try
                    ModulClass.cExecute.sqlParameter_Value("@p7", "NV", dr("Work_TimeTotal") & "")
                End If
                ModulClass.cExecute.sqlParameter_Value("@p8", "I", Val(dr("WorkH") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p9", "F", Val(dr("OT1H") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p10", "F", Val(dr("OT2H") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p11", "F", Val(dr("OT3H") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p12", "F", Val(dr("OT4H") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p13", "F", Val(dr("OT5H") & ""))
                ' On a full-day leave, each leave column that has any value stores the whole shift
                ' length instead of the row's own minutes.
                If Process_in_Day.CkTypeLeave_Full And (Val(dr("LeaveI") & "") + Val(dr("LeaveD") & "")) > 0 Then
                    If Val(dr("LeaveI") & "") > 0 Then
                        ModulClass.cExecute.sqlParameter_Value("@p14", "F", Shift_in_Day1.Total_TimeShift)
                    Else
                        ModulClass.cExecute.sqlParameter_Value("@p14", "F", 0)
                    End If
                    If Val(dr("LeaveD") & "") > 0 Then
                        ModulClass.cExecute.sqlParameter_Value("@p15", "F", Shift_in_Day1.Total_TimeShift)
                    Else
                        ModulClass.cExecute.sqlParameter_Value("@p15", "F", 0)
                    End If
                Else
                    ModulClass.cExecute.sqlParameter_Value("@p14", "F", Val(dr("LeaveI") & ""))
                    ModulClass.cExecute.sqlParameter_Value("@p15", "F", Val(dr("LeaveD") & ""))
                End If

                ModulClass.cExecute.sqlParameter_Value("@p16", "F", Val(dr("Absent") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p17", "F", Val(dr("Late") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p18", "F", Val(dr("Beforce") & ""))
                ' Money columns multiply the minutes by M1 and, for OT, by the LoginTime factor of
                ' that OT class, formatted with ckDigi.
                ModulClass.cExecute.sqlParameter_Value("@p19", "F", Format(Val(dr("WorkH") & "") * M1, ckDigi))
                ModulClass.cExecute.sqlParameter_Value("@p20", "F", Format(Val(dr("OT1H") & "") * M1 * Val(LoginTime.OT1), ckDigi))
                ModulClass.cExecute.sqlParameter_Value("@p21", "F", Format(Val(dr("OT2H") & "") * M1 * Val(LoginTime.OT2), ckDigi))
                ModulClass.cExecute.sqlParameter_Value("@p22", "F", Format(Val(dr("OT3H") & "") * M1 * Val(LoginTime.OT3), ckDigi))
                ModulClass.cExecute.sqlParameter_Value("@p23", "F", Format(Val(dr("OT4H") & "") * M1 * Val(LoginTime.OT4), ckDigi))
                ModulClass.cExecute.sqlParameter_Value("@p24", "F", Format(Val(dr("OT5H") & "") * M1 * Val(LoginTime.OT5), ckDigi))

                ModulClass.cExecute.sqlParameter_Value("@p25", "F", Val(dr("S1") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p26", "F", Val(dr("S2") & ""))

                ModulClass.cExecute.sqlParameter_Value("@p27", "F", Val(dr("InCom1") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p28", "F", Val(dr("InCom2") & ""))

                ModulClass.cExecute.sqlParameter_Value("@p29", "F", Val(dr("ACC_Pay") & ""))
                ModulClass.cExecute.sqlParameter_Value("@p30", "F", Val(dr("ACC_TotalTime") & ""))

                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ' Writing the Val results back turns empty cells into numeric 0 before the rows
                ' are grouped.
                dr("WorkH") = Val(dr("WorkH") & "")
                dr("OT1H") = Val(dr("OT1H") & "")
                dr("OT2H") = Val(dr("OT2H") & "")
                dr("OT3H") = Val(dr("OT3H") & "")
                dr("OT4H") = Val(dr("OT4H") & "")
                dr("OT5H") = Val(dr("OT5H") & "")

            Next
            ModulClass.cExecute.Commit()
        Catch ex As Exception
            ' The rollback covers every row of this day's insert.
            ModulClass.cExecute.Rollback()
        End Try

        ModulClass.cExecute.Close()
        ModulClass.cExecute = Nothing
        ' OTP1 to OTP5 are cleared so values from this day do not remain on Process_in_Day.
        Process_in_Day.OTP1 = 0 : Process_in_Day.OTP2 = 0 : Process_in_Day.OTP3 = 0 : Process_in_Day.OTP4 = 0 : Process_in_Day.OTP5 = 0

        ' Rows are grouped by cost center, summing WorkH and each OT column. Field(Of Decimal)
        ' throws if a row's TAM_GroupProduct1ID is DBNull.
        Dim q = From u In ds_Table.Tables("TAP_WorkPigeon") _
                Group By CmMa = u.Field(Of Decimal)("TAM_GroupProduct1ID") Into grp = Group Select New With {.CMID_ = CmMa, .c = grp.Count, .WorkH = grp.Sum(Function(f) Val(f!WorkH & "")), .OT1 = grp.Sum(Function(f) Val(f!OT1H & "")), .OT2 = grp.Sum(Function(f) Val(f!OT2H & "")), .OT3 = grp.Sum(Function(f) Val(f!OT3H & "")), .OT4 = grp.Sum(Function(f) Val(f!OT4H & "")), .OT5 = grp.Sum(Function(f) Val(f!OT5H & ""))}

        ' The view supplies each cost center's Cmb3NameT and Cmb3Code for the report lines.
        Dim dt_Mach As DataView = New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))

        Dim stShift As String
        Dim Sname As String
        Dim Str_Hr, Str_OT, bb As Double
        Str_Hr = 0 : Str_OT = 0 : bb = 0
        ModulClass.cExecute = New connExecute(adoConn)
        ' Str_Hr and Str_OT accumulate the totals across all cost centers for the T1, T2 and T8
        ' lines.
        For Each u In q

            stShift = "" : Sname = ""
            Str_Hr += u.WorkH
            Str_OT += (u.OT1 + u.OT2 + u.OT3 + u.OT4 + u.OT5)
            ' A cost center with worked minutes gets a type "1" line; one with only OT gets a zero
            ' type "1" line only if the report has none for that cost center in this month.
            If u.WorkH > 0 Then
                dt_Mach.RowFilter = " CMB3ID = " & u.CMID_
                If dt_Mach.Count > 0 Then
                    Sname = dt_Mach.Item(0)("Cmb3NameT") & ""
                    stShift = dt_Mach.Item(0)("Cmb3Code") & ""
                Else
                    ' A cost center missing from the lookup is written with "-" as both code and
                    ' name.
                    stShift = "-" : Sname = "-"
                End If
                '=================บันทึก
                save_ELLEDOR(u.CMID_, "1", u.WorkH, Sname, stShift, 0)
            ElseIf (u.OT1 + u.OT2 + u.OT3 + u.OT4 + u.OT5) > 0 Then
                ' ExecuteScalar returns the Type_ of an existing type 1 line; Val turns a missing
                ' result into 0.
                Dim s_Check As Object = ModulClass.cExecute.ExecuteScalar(" SELECT Type_ FROM Tmp_ReportELLEDOR Where TYear=" & Process_in_Day.WorkDay.Year & " and TMonth=" & Process_in_Day.WorkDay.Month & " and CMID=" & u.CMID_ & " and PersonID=" & TmpPersonID & " and Type_=1  ", Nothing)
                If Val(s_Check & "") = 0 Then
                    dt_Mach.RowFilter = " CMB3ID = " & u.CMID_
                    If dt_Mach.Count > 0 Then
                        Sname = dt_Mach.Item(0)("Cmb3NameT") & ""
                        stShift = dt_Mach.Item(0)("Cmb3Code") & ""
                    Else
                        stShift = "-" : Sname = "-"
                    End If
                    '=================บันทึก
                    save_ELLEDOR(u.CMID_, "1", 0, Sname, stShift, 0)
                End If
            End If

            ' Every cost center with OT also gets a type "2" line with all five OT columns summed.
            If (u.OT1 + u.OT2 + u.OT3 + u.OT4 + u.OT5) > 0 Then

                dt_Mach.RowFilter = " CMB3ID = " & u.CMID_
                If dt_Mach.Count > 0 Then
                    Sname = dt_Mach.Item(0)("Cmb3NameT") & ""
                    stShift = dt_Mach.Item(0)("Cmb3Code") & ""
                Else
                    stShift = "-" : Sname = "-"
                End If
                '=========บันทีกข้อมูล
                save_ELLEDOR(u.CMID_, "2", (u.OT1 + u.OT2 + u.OT3 + u.OT4 + u.OT5), "OT", stShift, 0)
            End If

        Next
        ' Total lines use CMID -1 and the codes T1 to T9, each with a Thai label and the same
        ' fixed code string.
        If Str_Hr > 0 Then save_ELLEDOR(-1, "T1", Str_Hr, "รวมชั่วโมงการทำงาน", "ฮฮฮฮฮ", 0)
        If Str_OT > 0 Then save_ELLEDOR(-1, "T2", Str_OT, "รวมชั่วโมงล่วงเวลา OT", "ฮฮฮฮฮ", 0)

        ' On a full-day leave, each leave kind is reported as the full shift length or 0, and T7
        ' adds one full shift to the work and OT totals.
        If Process_in_Day.CkTypeLeave_Full = True Then
            If (Process_in_Day.LeaveI(1) + Process_in_Day.LeaveD(1)) > 0 Then
                save_ELLEDOR(-1, "T3", Shift_in_Day1.Total_TimeShift, "ลาพักร้อน", "ฮฮฮฮฮ", 0)
            Else
                save_ELLEDOR(-1, "T3", 0, "ลาพักร้อน", "ฮฮฮฮฮ", 0)
            End If
            If (Process_in_Day.LeaveI(2) + Process_in_Day.LeaveD(2)) > 0 Then
                save_ELLEDOR(-1, "T4", Shift_in_Day1.Total_TimeShift, "ลาป่วย", "ฮฮฮฮฮ", 0)
            Else
                save_ELLEDOR(-1, "T4", 0, "ลาป่วย", "ฮฮฮฮฮ", 0)
            End If
            If (Process_in_Day.LeaveI(3) + Process_in_Day.LeaveD(3)) > 0 Then
                save_ELLEDOR(-1, "T5", Shift_in_Day1.Total_TimeShift, "ลากิจ", "ฮฮฮฮฮ", 0)
            Else
                save_ELLEDOR(-1, "T5", 0, "ลากิจ", "ฮฮฮฮฮ", 0)
            End If
            ' bb is the leave not covered by kinds 1 to 3. Example: total leave 480 with none in
            ' those kinds gives bb 480.
            bb = Process_in_Day.TLeaveI + Process_in_Day.TLeaveD - (Process_in_Day.LeaveI(1) + Process_in_Day.LeaveD(1) + Process_in_Day.LeaveI(2) + Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(3) + Process_in_Day.LeaveD(3))
            If bb > 0 Then
                save_ELLEDOR(-1, "T6", Shift_in_Day1.Total_TimeShift, "ลาอื่นๆ", "ฮฮฮฮฮ", 0)
            Else
                save_ELLEDOR(-1, "T6", 0, "ลาอื่นๆ", "ฮฮฮฮฮ", 0)
            End If
            save_ELLEDOR(-1, "T7", Str_Hr + Str_OT + (Shift_in_Day1.Total_TimeShift), "รวมทั้งหมด", "ฮฮฮฮฮ", 0)
        Else
            ' Without a full-day leave, each kind reports its actual minutes, and T7 adds the
            ' total leave minutes.
            save_ELLEDOR(-1, "T3", Process_in_Day.LeaveI(1) + Process_in_Day.LeaveD(1), "ลาพักร้อน", "ฮฮฮฮฮ", 0)
            save_ELLEDOR(-1, "T4", Process_in_Day.LeaveI(2) + Process_in_Day.LeaveD(2), "ลาป่วย", "ฮฮฮฮฮ", 0)
            save_ELLEDOR(-1, "T5", Process_in_Day.LeaveI(3) + Process_in_Day.LeaveD(3), "ลากิจ", "ฮฮฮฮฮ", 0)
            bb = Process_in_Day.TLeaveI + Process_in_Day.TLeaveD - (Process_in_Day.LeaveI(1) + Process_in_Day.LeaveD(1) + Process_in_Day.LeaveI(2) + Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(3) + Process_in_Day.LeaveD(3))
            save_ELLEDOR(-1, "T6", bb, "ลาอื่นๆ", "ฮฮฮฮฮ", 0)
            save_ELLEDOR(-1, "T7", Str_Hr + Str_OT + Process_in_Day.TLeaveI + Process_in_Day.TLeaveD, "รวมทั้งหมด", "ฮฮฮฮฮ", 0)
        End If
        ' T8 holds only the work and OT minutes, without leave.
        save_ELLEDOR(-1, "T8", Str_Hr + Str_OT, "ชั่วโมงการทำงาน", "ฮฮฮฮฮ", 0)

        ' The machine comes from SMachine(1), or from SMachine(2) when the first is empty. The T9
        ' line is written only when that ID is found in TAM_NameMachine.
        Dim mach As String = ""
        If Process_in_Day.SMachine(1) & "" <> "" Then mach = Process_in_Day.SMachine(1) & ""
        If Process_in_Day.SMachine(2) & "" <> "" And mach = "" Then mach = Process_in_Day.SMachine(2) & ""
        dvTemp = New DataView(ds_Table.Tables("TAM_NameMachine"))
        dvTemp.RowFilter = "N_MachineID = '" & mach & "'"
        If dvTemp.Count > 0 Then
            save_ELLEDOR(-1, "T9", Val((dvTemp.Item(0)("N_NameMachine") & "")), "Machine", "ฮฮฮฮฮ", 1)
        End If
        ' This closes the connExecute opened for the report lines.
        ModulClass.cExecute.Close()
    End Sub


End Class
