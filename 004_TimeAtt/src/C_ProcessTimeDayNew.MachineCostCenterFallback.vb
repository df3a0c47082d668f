' Builds one person's work segments for one day from raw clock punches and saves them to
' TAP_WorkPigeon, split by the machine that recorded each punch. The method refreshes the punch
' table from ds_ck and deletes the day's stored rows. It then selects the punches inside the
' worked window and walks them in time order, closing a segment whenever MachineNo changes and
' resolving each machine to a group ID through the ManchineNoforWorkCenter table. Each segment
' then gets normal minutes and overtime minutes; the overtime is read back from
' Process_in_Day.OTP1–OTP5 after the Cal_ROT_Plan calls. Finally the segments are weighted per
' group and inserted in a single transaction. Option Compare Text makes the MachineNo string
' comparisons case-insensitive.
Option Compare Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.VisualBasic


Partial Public Class C_ProcessTimeDayNew

    Private Sub CostCenter_fromMachineBrilanix()
        ' Fallback group ID, used when a machine cannot be resolved and for the placeholder row of
        ' a day without punches. The column name is built at run time, for example "Cmb" & 3 &
        ' "ID" gives "Cmb3ID". CDbl throws if that column is DBNull.
        Dim Cost_Att_ID As Double = CDbl(drEmp("Cmb" & LoginTime.iCm_Cost & "ID"))

        ' These three steps replace ds_'s TAP_TimeInOut with a fresh copy of the one in ds_ck.
        ' Each step ignores its own error, so a table that is missing on either side does not stop
        ' the method; it only leaves nothing to select later.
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

        ' The person's rows for this work date are deleted and committed first, in a transaction
        ' of their own, separate from the inserts at the end of the method.
        ModulClass.cExecute = New connExecute(ModulClass.adoConn)
        ModulClass.cExecute.BeginTransaction()
        With Me
            .cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=" & TmpPersonID & " and  work_Date = '" & ConvertDate(Process_in_Day.WorkDay) & "'"
            ModulClass.cExecute.sqlStr = cmdsqlStr
            ModulClass.cExecute.cmdConnection()

            ModulClass.cExecute.Transaction()
            ModulClass.cExecute.ExecuteNonQuery()

            ' Rows with PersonID=0 are cleared as well, so the schema query further down, which
            ' filters on PersonID=0, returns no data rows.
            cmdsqlStr = "Delete From TAP_WorkPigeon Where PersonID=0"
            ModulClass.cExecute.sqlStr = cmdsqlStr
            ModulClass.cExecute.cmdTxt()
            ModulClass.cExecute.ExecuteNonQuery()

            ModulClass.cExecute.Commit()

            ModulClass.cExecute = Nothing

            Dim strMachine As String
            Dim Time_Start, Time_End As DateTime
            Dim tmpStr As String
            strMachine = ""
            ' A date literal holding only #12:00:00 AM# is the default DateTime (year 1,
            ' midnight), and the code uses it to mean "not set". A missing actual time falls back
            ' to the shift time, so a day with no recorded in-time still searches from the shift
            ' start.
            If Process_in_Day.Time_in <> #12:00:00 AM# Then
                Time_Start = Process_in_Day.Time_in
            Else
                Time_Start = Shift_in_Day1.TimeIn
            End If
            If Process_in_Day.Time_Out <> #12:00:00 AM# Then
                Time_End = Process_in_Day.Time_Out
            Else
                Time_End = Shift_in_Day1.TimeOut
            End If
            tmpStr = ""

            ' Filter over DateInOut that keeps punches from Time_Start to Time_End, both ends
            ' included. For example, with an in-time of 07:55 and no out-time on a 08:00–17:00
            ' shift, the window is 07:55 to 17:00.
            .sqlStr = " ( DateInOut >= '" & ConvertDateTimeF(Time_Start) & "' and    DateInOut <= '" & ConvertDateTimeF(Time_End) & "' " & tmpStr & ")  or ( DateInOut = '" & ConvertDateTimeF(Time_Start) & "'  or DateInOut = '" & ConvertDateTimeF(Time_End) & "'     ) "

            ' Sorting by DateInOut is required, because the loop below assumes each punch is later
            ' than the one before it.
            draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")

            Dim DT_WorkPigeon As New DataTable()
            Dim Ex_Dis As Exception
            ' Creates the in-memory TAP_WorkPigeon table carrying the two DateTime columns
            ' TimeReal_In and TimeReal_Out. On later calls the table already exists, Add throws a
            ' duplicate-name error, and the empty Catch keeps the existing table. The Clear below
            ' then empties it either way.
            Try

                DT_WorkPigeon.TableName = "TAP_WorkPigeon"
                DT_WorkPigeon.Columns.Add(New DataColumn("TimeReal_In", GetType(DateTime)))
                DT_WorkPigeon.Columns.Add(New DataColumn("TimeReal_Out", GetType(DateTime)))
                ds_Table.Tables.Add(DT_WorkPigeon)
            Catch Ex_Dis
            End Try
            Try
                ds_Table.Tables("TAP_WorkPigeon").Clear()
            Catch Ex_Dis
            End Try

            ' The PersonID=0 rows were just deleted, so this load brings in no data. Its role is
            ' to supply the table's stored columns plus the text columns TypeOT and WH, which the
            ' code below writes for every row.
            sqlStr = "SELECT  TAP_WorkPigeon.*  ,'' as TypeOT , '' as WH FROM TAP_WorkPigeon Where PersonID=0"
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)

            Dim drRow As DataRow

            ' Both times are reset to "not set" before the segmentation loop. Time_Start = default
            ' means no segment is open.
            Time_Start = #12:00:00 AM#
            Time_End = #12:00:00 AM#
            Dim Deg_View As New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))
            ' Ctmp_Pass is True while a segment is open but has not yet been written. Time_TmpEnd
            ' is non-default once that open segment has received a later punch on the same
            ' machine.
            Dim Ctmp_Pass As Boolean = False
            ' Running sequence number stored in TAM_GroupProduct2ID, so the day's rows are
            ' numbered 1, 2, 3 in time order.
            Dim CPass As Integer = 1
            Dim Time_TmpEnd As DateTime = #12:00:00 AM#

            If draTime.Length > 0 Then


            ' Example with punches 08:00 M1, 10:00 M1, 10:05 M2 and 17:00 M2. The 08:00 punch
            ' opens a segment and 10:00 extends it. At 10:05 a row 08:00–10:05 is written for M1
            ' with number 1, and a new segment opens at 10:05. The 17:00 punch extends that
            ' segment, and the tail block after the loop writes 10:05–17:00 for M2 with number 2.
            For i As Integer = 0 To draTime.Length - 1

                ' strMachine holds the machine of the open segment and is empty before the first
                ' punch, so the first punch always takes this branch.
                If Not (draTime(i)("MachineNo") & "" = strMachine) Then

                    ' No segment is open yet, so this punch becomes the segment's start.
                    If Time_Start = #12:00:00 AM# Then
                        Time_Start = CDate(draTime(i)("DateInOut"))
                        Time_End = #12:00:00 AM#
                        Ctmp_Pass = True
                    Else
                        ' A machine change closes the open segment at this punch's time. The row
                        ' is credited to the previous machine, because strMachine is updated only
                        ' after the row is written.
                        Time_End = CDate(draTime(i)("DateInOut"))
                        drRow = ds_Table.Tables("TAP_WorkPigeon").NewRow

                        drRow("PersonID") = Process_in_Day.PersonID
                        drRow("work_Date") = Process_in_Day.WorkDay.Date
                        drRow("Work_TimeS") = Format(Time_Start, "HH:mm")
                        drRow("Work_TimeE") = Format(Time_End, "HH:mm")

                        drRow("TimeReal_In") = Time_Start
                        drRow("TimeReal_Out") = Time_End
                        Deg_View.Sort = "ManchineNoforWorkCenter"
                        ' The lookup column holds machine numbers between pipes, such as "|3|7|".
                        ' Wrapping the number in pipes keeps machine 3 from matching 13.
                        Deg_View.RowFilter = "ManchineNoforWorkCenter like '%|" & strMachine & "|%'"
                        If Deg_View.Count > 0 And strMachine <> "" Then
                            drRow("TAM_GroupProduct1ID") = Deg_View(0)("ID")
                        Else
                            ' When no lookup row matches, the machine text itself is used if it
                            ' starts with a number. Val("12") gives 12. Val("R12") gives 0, but
                            ' after removing "R" the text gives 12. Text such as "ABC" gives 0
                            ' both ways and falls back to Cost_Att_ID.
                            If Val(strMachine & "") > 0 Then
                                drRow("TAM_GroupProduct1ID") = Val(strMachine & "")
                            ElseIf Val(strMachine.Replace("R", "") & "") > 0 Then
                                drRow("TAM_GroupProduct1ID") = Val(strMachine.Replace("R", "") & "")
                            Else
                                drRow("TAM_GroupProduct1ID") = Cost_Att_ID
                            End If
                        End If
                        drRow("TAM_GroupProduct2ID") = CPass
                        CPass = CPass + 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drRow)

                        ' The closing punch also starts the next segment, so consecutive segments
                        ' share their boundary time and no minutes fall between machines.
                        Time_Start = CDate(draTime(i)("DateInOut"))
                        Time_End = #12:00:00 AM#
                        Ctmp_Pass = False
                        Time_TmpEnd = #12:00:00 AM#
                    End If
                    strMachine = draTime(i)("MachineNo") & ""
                Else

                    ' Same machine as the open segment. The first branch opens a segment when none
                    ' is open. Otherwise the punch becomes the segment's latest end, and the
                    ' segment stays open until the machine changes or the punches run out.
                    If Time_Start = #12:00:00 AM# Then
                        Time_Start = CDate(draTime(i)("DateInOut"))
                        Time_End = #12:00:00 AM#
                        Ctmp_Pass = True
                    Else
                        Time_End = CDate(draTime(i)("DateInOut"))

                        If Not (draTime(i)("MachineNo") & "" = strMachine) Then
                            drRow = ds_Table.Tables("TAP_WorkPigeon").NewRow
                            drRow("PersonID") = Process_in_Day.PersonID
                            drRow("work_Date") = Process_in_Day.WorkDay.Date
                            drRow("Work_TimeS") = Format(Time_Start, "HH:mm")
                            drRow("Work_TimeE") = Format(Time_End, "HH:mm")
                            drRow("TimeReal_In") = Time_Start
                            drRow("TimeReal_Out") = Time_End
                            Deg_View.Sort = "ManchineNoforWorkCenter"
                            Deg_View.RowFilter = "ManchineNoforWorkCenter like '%|" & strMachine & "|%'"
                            If Deg_View.Count > 0 And strMachine <> "" Then
                                drRow("TAM_GroupProduct1ID") = Deg_View(0)("ID")
                            Else
                                If Val(strMachine & "") > 0 Then
                                    drRow("TAM_GroupProduct1ID") = Val(strMachine & "")
                                ElseIf Val(strMachine.Replace("R", "") & "") > 0 Then
                                    drRow("TAM_GroupProduct1ID") = Val(strMachine.Replace("R", "") & "")
                                Else
                                    drRow("TAM_GroupProduct1ID") = Cost_Att_ID
                                End If
                            End If
                            drRow("TAM_GroupProduct2ID") = CPass
                            CPass = CPass + 1

                            ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drRow)

                            Time_Start = CDate(draTime(i)("DateInOut"))
                            Time_End = #12:00:00 AM#
                            Ctmp_Pass = False
                            Time_TmpEnd = #12:00:00 AM#
                        Else
                            ' Marks that the open segment now has an end time, so the tail row
                            ' written after the loop gets Work_TimeE and TimeReal_Out.
                            Time_TmpEnd = Time_End
                            Ctmp_Pass = True
                        End If

                    End If

                End If

            Next

            ' Writes the segment still open after the last punch. If it never got a second punch,
            ' Time_TmpEnd is still default and the row is stored with only a start time. Unlike
            ' rows closed inside the loop, this row does not try the numeric reading of the
            ' machine text before falling back to Cost_Att_ID.
            If Ctmp_Pass = True Then
                drRow = ds_Table.Tables("TAP_WorkPigeon").NewRow
                drRow("PersonID") = Process_in_Day.PersonID
                drRow("work_Date") = Process_in_Day.WorkDay.Date
                drRow("Work_TimeS") = Format(Time_Start, "HH:mm")
                drRow("TimeReal_In") = Time_Start
                If Not (Time_TmpEnd = #12:00:00 AM#) Then
                    drRow("Work_TimeE") = Format(Time_End, "HH:mm")
                    drRow("TimeReal_Out") = Time_End
                    Time_TmpEnd = #12:00:00 AM#
                End If
                Deg_View.Sort = "ManchineNoforWorkCenter"
                Deg_View.RowFilter = "ManchineNoforWorkCenter like '%|" & strMachine & "|%'"
                If Deg_View.Count > 0 And strMachine <> "" Then
                    drRow("TAM_GroupProduct1ID") = Deg_View(0)("ID")
                Else
                    drRow("TAM_GroupProduct1ID") = Cost_Att_ID
                End If
                drRow("TAM_GroupProduct2ID") = CPass
                CPass = CPass + 1
                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drRow)
                Time_Start = #12:00:00 AM#
                Time_End = #12:00:00 AM#
            End If
            End If
            ' No segment was produced because the window held no punches. One row under
            ' Cost_Att_ID is written instead, so the day is always represented.
            If ds_Table.Tables("TAP_WorkPigeon").Rows.Count = 0 Then
                drRow = ds_Table.Tables("TAP_WorkPigeon").NewRow
                drRow("PersonID") = Process_in_Day.PersonID
                drRow("work_Date") = Process_in_Day.WorkDay.Date


                ' With neither time recorded, the row gets "00:00" texts. At insert time these are
                ' turned into empty strings.
                If Process_in_Day.Time_in = #12:00:00 AM# And Process_in_Day.Time_Out = #12:00:00 AM# Then
                    drRow("Work_TimeS") = "00:00"
                    drRow("Work_TimeE") = "00:00"
                    drRow("Work_TimeTotal") = "00:00"
                End If

                ' Time_End is still the default set before the loop, so TimeReal_Out stays "not
                ' set" unless the out-time below replaces it.
                If Process_in_Day.Time_in <> #12:00:00 AM# Then
                    drRow("Work_TimeS") = Format(Process_in_Day.Time_in, "HH:mm")
                    drRow("TimeReal_In") = Process_in_Day.Time_in
                    drRow("TimeReal_Out") = Time_End
                End If

                If Process_in_Day.Time_Out <> #12:00:00 AM# Then
                    drRow("Work_TimeE") = Format(Process_in_Day.Time_Out, "HH:mm")
                    drRow("TimeReal_Out") = Process_in_Day.Time_Out
                End If

                drRow("TAM_GroupProduct1ID") = Cost_Att_ID
                drRow("TAM_GroupProduct2ID") = CPass
                CPass = CPass + 1
                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drRow)


            End If

            sqlStr = ""


            Dim RateMoney As Double = 0

            If ds_Table.Tables("TAP_WorkPigeon").Rows.Count > 0 Then

                ' Length of the shift's break in minutes. For example, a 12:00–13:00 break gives
                ' 60.
                Dim tBreakL As Integer = CInt(Shift_in_Day1.TimebreakE.Subtract(Shift_in_Day1.TimebreakS).TotalMinutes)
                Dim tmpTime As Integer = 0


                ' Each row's TimeReal_In and TimeReal_Out are the starting point. The _F pair is
                ' clipped to regular-shift limits and the _OT pair to requested overtime windows.
                For Each dr2 As DataRow In ds_Table.Tables("TAP_WorkPigeon").Rows

                    Dim time_In_F, Time_Out_F As Date
                    Dim time_In_OT, Time_Out_OT As Date
                    ' CDate on a DBNull value throws, so a row without TimeReal_Out, such as an
                    ' open tail segment, jumps to the empty Catch. It keeps no WorkH or OT values.
                    Try
                        time_In_F = CDate(dr2("TimeReal_In"))
                        Time_Out_F = CDate(dr2("TimeReal_Out"))
                        time_In_OT = CDate(dr2("TimeReal_In"))
                        Time_Out_OT = CDate(dr2("TimeReal_Out"))

                        ' The row's OT columns are read from OTP1–OTP5 after the Cal_ROT_Plan
                        ' calls. Zeroing them here keeps one row's overtime from being added to
                        ' the next row.
                        Process_in_Day.OTP1 = 0
                        Process_in_Day.OTP2 = 0
                        Process_in_Day.OTP3 = 0
                        Process_in_Day.OTP4 = 0
                        Process_in_Day.OTP5 = 0


                        ' When TypeOT is not "N", tmpTime is never assigned in this branch, so
                        ' WorkH receives tmpTime's starting value of 0. The in-shift parts of the
                        ' segment are passed to Cal_ROT_Plan as well.
                        If Process_in_Day.TypeOT <> "N" Then
                            ' Each part is sent to Cal_ROT_Plan only if it has a positive length
                            ' after clipping, and the part it came from is marked in TypeOT: "1"
                            ' before the shift, "2" from shift start to break start, "3" from
                            ' break end to shift end, "4" after the shift. When a row covers
                            ' several parts, the last marker written remains.
                            If Not (Process_in_Day.RequiemOTS_In = #12:00:00 AM#) And Not (Process_in_Day.RequiemOTS_Out = #12:00:00 AM#) Then
                                If time_In_OT < Shift_in_Day1.TimeIn Then
                                    If Not (Process_in_Day.RequiemOTS_In = #12:00:00 AM#) And Not (Process_in_Day.RequiemOTS_Out = #12:00:00 AM#) Then
                                        If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then
                                            If time_In_OT < Process_in_Day.RequiemOTS_In Then
                                                time_In_OT = Process_in_Day.RequiemOTS_In
                                            End If
                                            If Time_Out_OT > Process_in_Day.RequiemOTS_Out Then
                                                Time_Out_OT = Process_in_Day.RequiemOTS_Out
                                            End If

                                            If Time_Out_OT > Shift_in_Day1.TimeIn Then
                                                Time_Out_OT = Shift_in_Day1.TimeIn
                                            End If


                                            If time_In_OT < Time_Out_OT And (time_In_OT < Shift_in_Day1.TimeIn And Time_Out_OT <= Shift_in_Day1.TimeIn) Then
                                                Call Cal_OT_person.Cal_ROT_Plan(time_In_OT, Time_Out_OT, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                                dr2("TypeOT") = "1"
                                            End If
                                        End If
                                    End If
                                End If

                                ' The morning part starts at the later of the punch, the request
                                ' start and the shift start, and ends at the earlier of the punch
                                ' and the break start. For example, a 07:30–15:00 segment with a
                                ' 07:00 request and a 08:00–17:00 shift gives 08:00–12:00.
                                If time_In_F <= Shift_in_Day1.TimebreakS Then
                                    Time_Out_OT = Time_Out_F
                                    If time_In_F < Process_in_Day.RequiemOTS_In Then
                                        time_In_F = Process_in_Day.RequiemOTS_In
                                    End If


                                    If time_In_F < Shift_in_Day1.TimeIn Then
                                        time_In_F = Shift_in_Day1.TimeIn
                                    End If


                                    If Time_Out_OT > Shift_in_Day1.TimebreakS Then
                                        Time_Out_OT = Shift_in_Day1.TimebreakS
                                    End If

                                    If time_In_F < Time_Out_OT Then
                                        Call Cal_OT_person.Cal_ROT_Plan(time_In_F, Time_Out_OT, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        dr2("TypeOT") = "2"
                                    End If
                                End If

                                ' The afternoon part runs from break end to the earlier of the
                                ' punch and the shift end. Its test uses <=, so a zero-length part
                                ' still calls Cal_ROT_Plan and sets "3".
                                If Time_Out_F > Shift_in_Day1.TimebreakE Then
                                    Time_Out_OT = Time_Out_F
                                    If time_In_F < Shift_in_Day1.TimebreakE Then
                                        time_In_F = Shift_in_Day1.TimebreakE
                                    End If

                                    If Time_Out_OT > Shift_in_Day1.TimeOut Then
                                        Time_Out_OT = Shift_in_Day1.TimeOut
                                    End If

                                    If time_In_F <= Time_Out_OT Then
                                        Call Cal_OT_person.Cal_ROT_Plan(time_In_F, Time_Out_OT, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        dr2("TypeOT") = "3"
                                    End If
                                End If
                            End If

                            ' Overtime after the shift needs both the punch and the requested end
                            ' to pass the shift end. The start becomes the latest of the clipped
                            ' start, the shift end and the request start, and the end is cut to
                            ' the request end. For example, with a 17:30–19:00 request, a segment
                            ' ending at 19:30 on a 17:00 shift gives 17:30–19:00.
                            If Not (Process_in_Day.RequiemOTE_In = #12:00:00 AM#) And Not (Process_in_Day.RequiemOTE_Out = #12:00:00 AM#) Then
                                If Time_Out_F > Shift_in_Day1.TimeOut And Process_in_Day.RequiemOTE_Out > Shift_in_Day1.TimeOut Then
                                    If time_In_F < Shift_in_Day1.TimeOut Then
                                        time_In_F = Shift_in_Day1.TimeOut
                                    End If
                                    If time_In_F < Process_in_Day.RequiemOTE_In Then
                                        time_In_F = Process_in_Day.RequiemOTE_In
                                    End If

                                    Time_Out_OT = Time_Out_F

                                    ' The cut end is kept in Time_Out_F while Time_Out_OT keeps
                                    ' the punch. The marker "4" is therefore set whenever the
                                    ' start is before the punch, but Cal_ROT_Plan runs only if the
                                    ' start is also before the cut end.
                                    If Time_Out_OT > Process_in_Day.RequiemOTE_Out Then
                                        Time_Out_F = Process_in_Day.RequiemOTE_Out
                                    End If

                                    If time_In_F < Time_Out_OT Then
                                        If time_In_F < Time_Out_F Then
                                            Call Cal_OT_person.Cal_ROT_Plan(time_In_F, Time_Out_F, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                        End If
                                        dr2("TypeOT") = "4"
                                    End If
                                End If
                            End If

                        Else

                            ' For TypeOT "N", time before the shift is clipped to the request
                            ' window only, not to the shift start, and is marked "1".
                            If time_In_OT < Shift_in_Day1.TimeIn Then
                                If Not (Process_in_Day.RequiemOTS_In = #12:00:00 AM#) And Not (Process_in_Day.RequiemOTS_Out = #12:00:00 AM#) Then
                                    If Process_in_Day.RequiemOTS_In < Shift_in_Day1.TimeIn Then
                                        If time_In_OT < Process_in_Day.RequiemOTS_In Then
                                            time_In_OT = Process_in_Day.RequiemOTS_In
                                        End If
                                        If Time_Out_OT > Process_in_Day.RequiemOTS_Out Then
                                            Time_Out_OT = Process_in_Day.RequiemOTS_Out
                                        End If

                                        If time_In_OT < Time_Out_OT Then
                                            Call Cal_OT_person.Cal_ROT_Plan(time_In_OT, Time_Out_OT, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            dr2("TypeOT") = "1"
                                        End If
                                    End If
                                End If
                            End If
                            ' Half-day leave flags: with CkTypeLeave_HA the segment may not start
                            ' before break end; with CkTypeLeave_HB it may not end after break
                            ' end.
                            If time_In_F < Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HA = True Then
                                time_In_F = Shift_in_Day1.TimebreakE
                            End If
                            If Time_Out_F > Shift_in_Day1.TimebreakE And Process_in_Day.CkTypeLeave_HB = True Then
                                Time_Out_F = Shift_in_Day1.TimebreakE
                            End If

                            ' The start is moved to shift start, and a start inside the break is
                            ' moved to break end, so minutes before the shift or during the break
                            ' are not counted as normal work.
                            If time_In_F < Shift_in_Day1.TimeIn Then
                                time_In_F = Shift_in_Day1.TimeIn
                            End If
                            If time_In_F > Shift_in_Day1.TimebreakS And time_In_F < Shift_in_Day1.TimebreakE Then
                                time_In_F = Shift_in_Day1.TimebreakE
                            End If

                            If Time_Out_F < Shift_in_Day1.TimeIn Then
                                Time_Out_F = Shift_in_Day1.TimeIn
                            End If

                            ' Normal minutes run from the clipped start to the earlier of the
                            ' punch and the shift end. With an 08:00–17:00 shift, a 07:30–17:30
                            ' segment gives 540 minutes before the break is taken off.
                            If Time_Out_F > Shift_in_Day1.TimeOut Then
                                tmpTime = CInt((Shift_in_Day1.TimeOut - time_In_F).TotalMinutes)
                            Else
                                tmpTime = CInt((Time_Out_F - time_In_F).TotalMinutes)
                            End If

                            ' A segment spanning the whole break loses the full break, so the 540
                            ' above becomes 480. A segment ending inside the break loses only the
                            ' part after break start, so 08:00–12:30 gives 270 − 30 = 240.
                            If time_In_F <= Shift_in_Day1.TimebreakS AndAlso Time_Out_F > Shift_in_Day1.TimebreakE Then
                                tmpTime = tmpTime - tBreakL
                            Else
                                If time_In_F <= Shift_in_Day1.TimebreakS AndAlso Time_Out_F > Shift_in_Day1.TimebreakS Then
                                    tmpTime = CInt(tmpTime - (Time_Out_F - Shift_in_Day1.TimebreakS).TotalMinutes)
                                End If
                            End If
                            ' Clamping at zero covers segments that lie wholly outside the shift
                            ' or are cut away by the leave flags, where the difference comes out
                            ' negative.
                            If tmpTime < 0 Then
                                tmpTime = 0
                            End If

                            ' Post-shift overtime for TypeOT "N" counts only when the punch ends
                            ' after the shift, and nothing is counted if it ends before the
                            ' requested start. Otherwise the interval is cut to the request window
                            ' and marked "4".
                            If Time_Out_F > Shift_in_Day1.TimeOut Then
                                If Not (Process_in_Day.RequiemOTE_In = #12:00:00 AM#) And Not (Process_in_Day.RequiemOTE_Out = #12:00:00 AM#) Then
                                    If Time_Out_F < Process_in_Day.RequiemOTE_In Then
                                    Else
                                        If Time_Out_F > Process_in_Day.RequiemOTE_Out Then
                                            Time_Out_F = Process_in_Day.RequiemOTE_Out
                                        End If

                                        If time_In_F < Process_in_Day.RequiemOTE_In Then
                                            time_In_F = Process_in_Day.RequiemOTE_In
                                        End If

                                        If time_In_F < Time_Out_F Then
                                            Call Cal_OT_person.Cal_ROT_Plan(time_In_F, Time_Out_F, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                            dr2("TypeOT") = "4"
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        dr2("RateMoney") = RateMoney.ToString("0.00")

                        ' WorkH holds minutes, not hours. At insert time it is turned into
                        ' Work_TimeTotal text.
                        dr2("WorkH") = tmpTime

                        dr2("OT1H") = Process_in_Day.OTP1
                        dr2("OT2H") = Process_in_Day.OTP2
                        dr2("OT3H") = Process_in_Day.OTP3
                        dr2("OT4H") = Process_in_Day.OTP4
                        dr2("OT5H") = Process_in_Day.OTP5
                    Catch ex As Exception
                    End Try
                Next
            End If

            '==================================================================


            Dim OTB1 As Integer = 0
            Dim OTB2 As Integer = 0
            Dim OTB3 As Integer = 0
            Dim OTB4 As Integer = 0
            Dim OTB5 As Integer = 0


            Dim LeaveI As Integer = 0
            Dim LeaveD As Integer = 0
            Dim Absent As Integer = 0
            Dim Late As Integer = 0
            Dim Beforce As Integer = 0

            ' Adds up each OT column over all rows (an empty value counts as 0). For TypeOT other
            ' than "N", it also fills WH with each row's minutes inside the shift, morning part
            ' plus afternoon part, using the same clipping as parts "2" and "3" above.
            For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows
                OTB1 = OTB1 + Val(dr("OT1H") & "")
                OTB2 = OTB2 + Val(dr("OT2H") & "")
                OTB3 = OTB3 + Val(dr("OT3H") & "")
                OTB4 = OTB4 + Val(dr("OT4H") & "")
                OTB5 = OTB5 + Val(dr("OT5H") & "")
                dr("WH") = 0
                If Not (Process_in_Day.TypeOT = "N") Then
                    Dim Time_In_T As DateTime
                    Dim Time_Out_T As DateTime

                    Dim time_In_OT As DateTime
                    Dim Time_Out_OT As DateTime
                    Try
                        Time_In_T = CDate(dr("TimeReal_In"))
                        Time_Out_T = CDate(dr("TimeReal_Out"))

                        time_In_OT = CDate(dr("TimeReal_In"))
                        Time_Out_OT = CDate(dr("TimeReal_Out"))

                    Catch ex As Exception

                    End Try


                    Try
                        ' The morning part starts at the latest of the punch, the request start
                        ' and the shift start, and ends at the earlier of the punch and the break
                        ' start. Its minutes replace the 0 written to WH above.
                        If Time_In_T <= Shift_in_Day1.TimebreakS Then

                            Time_Out_OT = Time_Out_T

                            If Time_In_T < Process_in_Day.RequiemOTS_In Then
                                Time_In_T = Process_in_Day.RequiemOTS_In
                            End If


                            If Time_In_T < Shift_in_Day1.TimeIn Then
                                Time_In_T = Shift_in_Day1.TimeIn
                            End If


                            If Time_Out_OT > Shift_in_Day1.TimebreakS Then
                                Time_Out_OT = Shift_in_Day1.TimebreakS
                            End If

                            If Time_In_T < Time_Out_OT Then
                                dr("WH") = (Time_Out_OT - Time_In_T).TotalMinutes
                            End If

                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        ' The afternoon part is added to the morning minutes already in WH.
                        ' Time_In_T may already have been moved forward by the morning block, and
                        ' it is moved forward again to break end here.
                        If Time_Out_T > Shift_in_Day1.TimebreakE Then
                            Time_Out_OT = Time_Out_T
                            If Time_In_T < Shift_in_Day1.TimebreakE Then
                                Time_In_T = Shift_in_Day1.TimebreakE
                            End If

                            If Time_Out_OT > Shift_in_Day1.TimeOut Then
                                Time_Out_OT = Shift_in_Day1.TimeOut
                            End If

                            If Time_In_T <= Time_Out_OT Then
                                If Time_In_T < Time_Out_OT Then
                                    dr("WH") = Val(dr("WH") & "") + (Time_Out_OT - Time_In_T).TotalMinutes
                                End If

                            End If
                        End If
                    Catch ex As Exception

                    End Try
                End If
            Next
            ' Each summed OT total is compared with the day's OTH value of the same number. A
            ' shortfall stays in OTBn, and an excess goes to the matching counter with OTBn set to
            ' 0. For example, OTH1 = 120 with a sum of 90 gives OTB1 = 30, while a sum of 150
            ' gives LeaveI = 30 and OTB1 = 0.
            If Process_in_Day.OTH1 - OTB1 > 0 Then
                OTB1 = Process_in_Day.OTH1 - OTB1
            Else
                If Process_in_Day.OTH1 - OTB1 < 0 Then
                    LeaveI = OTB1 - Process_in_Day.OTH1
                End If
                OTB1 = 0
            End If

            If Process_in_Day.OTH2 - OTB2 > 0 Then
                OTB2 = Process_in_Day.OTH2 - OTB2
            Else
                If Process_in_Day.OTH2 - OTB2 < 0 Then
                    LeaveD = OTB2 - Process_in_Day.OTH2
                End If
                OTB2 = 0
            End If


            If Process_in_Day.OTH3 - OTB3 > 0 Then
                OTB3 = Process_in_Day.OTH3 - OTB3
            Else
                If Process_in_Day.OTH3 - OTB3 < 0 Then
                    Absent = OTB3 - Process_in_Day.OTH3
                End If
                OTB3 = 0
            End If


            If Process_in_Day.OTH4 - OTB4 > 0 Then
                OTB4 = Process_in_Day.OTH4 - OTB4
            Else
                If Process_in_Day.OTH4 - OTB4 < 0 Then
                    Late = OTB4 - Process_in_Day.OTH4
                End If
                OTB4 = 0
            End If


            If Process_in_Day.OTH5 - OTB5 > 0 Then
                OTB5 = Process_in_Day.OTH5 - OTB5
            Else
                If Process_in_Day.OTH5 - OTB5 < 0 Then
                    Beforce = OTB5 - Process_in_Day.OTH5
                End If
                OTB5 = 0
            End If


            ' The day is weighted per distinct group ID. Only the first row returned for each
            ' group gets S1 and S2; other rows of the same group keep them empty, and they are
            ' stored as 0.
            Deg_View = New DataView(ds_Table.Tables("TAP_WorkPigeon"))
            Dim DTTmsg As DataTable = Deg_View.ToTable(True, "TAM_GroupProduct1ID")
            For Each dr In DTTmsg.Rows
                Deg_View.RowFilter = "TAM_GroupProduct1ID=" & dr("TAM_GroupProduct1ID")
                If Process_in_Day.Time_in = #12:00:00 AM# And Process_in_Day.Time_Out = #12:00:00 AM# Then
                    Deg_View(0)("S1") = 0
                    Deg_View(0)("S2") = 0
                Else
                    ' Equal shares of one day: 3 distinct groups give "0.3333" each, and a single
                    ' group gives "1.0000".
                    Deg_View(0)("S1") = Format(1 / DTTmsg.Rows.Count, "#.0000")

                    ' S2 is 1 when the day's Late_Total does not exceed the company's SF_travel
                    ' value. An empty setting reads as 0, so any lateness above zero then gives 0.
                    If Process_in_Day.Late_Total <= Val(drCompanySetup("SF_travel") & "") Then
                        Deg_View(0)("S2") = 1
                    Else
                        Deg_View(0)("S2") = 0
                    End If
                End If
            Next

            ' All inserts share one transaction, so an exception on any row rolls back every row
            ' of this call.
            cExecute = New connExecute(adoConn)
            Try
                cExecute.BeginTransaction()

                ' The 30 placeholders are positional, so the @p1…@p30 values below must keep the
                ' order of this column list.
                cmdsqlStr = "Insert into TAP_WorkPigeon (  PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeS, Work_TimeE, Work_TimeTotal ,WorkH,OT1H,OT2H,OT3H,OT4H,OT5H ,LeaveI,LeaveD,Absent,Late,Beforce,WorkB,OT1B,OT2B,OT3B,OT4B,OT5B,S1,S2,InCom1,InCom2,ACC_Pay,ACC_TotalTime) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                For Each dr In ds_Table.Tables("TAP_WorkPigeon").Rows

                    cExecute.sqlParameter_Value("@p1", "NM", Process_in_Day.PersonID)
                    cExecute.sqlParameter_Value("@p2", "D", dr("work_Date"))
                    cExecute.sqlParameter_Value("@p3", "NM", dr("TAM_GroupProduct1ID"))
                    cExecute.sqlParameter_Value("@p4", "NM", dr("TAM_GroupProduct2ID"))
                    ' Rows carrying the "00:00" pair from the no-punch case store empty time texts
                    ' and no total.
                    If ((dr("Work_TimeS") & "") = "00:00" And (dr("Work_TimeE") & "") = "00:00") Then
                        cExecute.sqlParameter_Value("@p5", "NV", "")
                        cExecute.sqlParameter_Value("@p6", "NV", "")
                        cExecute.sqlParameter_Value("@p7", "NV", "")
                    Else
                        cExecute.sqlParameter_Value("@p5", "NV", dr("Work_TimeS") & "")
                        cExecute.sqlParameter_Value("@p6", "NV", dr("Work_TimeE") & "")
                        Try

                            ' Minutes become H:MM text, so 480 gives "8:00" and 245 gives "4:05".
                            ' If the conversion fails, "0:00" is used.
                            dr("Work_TimeTotal") = CLng(Val(dr("WorkH") & "")) \ 60 & ":" & Format(Val(dr("WorkH") & "") Mod 60, "00")
                        Catch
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

                    ' Each row is attached to the open transaction before it runs. Nothing becomes
                    ' permanent until the Commit after the loop.
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()


                Next

                cExecute.Commit()

            Catch ex As Exception
                ' Exceptions are swallowed after the rollback. The caller gets no signal, and the
                ' person's day keeps only the earlier deletes.
                cExecute.Rollback()
            End Try


            cExecute.Close()
            cExecute = Nothing

            ' Leaves OTP1–OTP5 at zero, so overtime values from the last row processed do not
            ' remain in Process_in_Day after this method returns.
            Process_in_Day.OTP1 = 0
            Process_in_Day.OTP2 = 0
            Process_in_Day.OTP3 = 0
            Process_in_Day.OTP4 = 0
            Process_in_Day.OTP5 = 0

        End With
    End Sub
End Class
