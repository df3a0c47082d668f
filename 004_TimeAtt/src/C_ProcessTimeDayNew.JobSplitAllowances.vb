' Splits one person's working day into per-branch job records and sets the day's food, distance
' and diligence allowances. Cal_JobVelranex loads the person's active jobs for
' Process_in_Day.WorkDay into the ds_SKI table Time, and the person's own entries into the table
' TimeEmp. It clips each span to the shift in Shift_in_Day1, keeps it out of the break, and passes
' the minutes to insertIntoJob. Which path runs depends on whether Time has rows and on ck_case.
' Cal_MoneySKI and Cal_MoneySKI_inDay write allowances straight into Process_in_Day, so the order
' of their calls across jobs decides the final values.
Option Compare Text
Option Explicit On
Imports timeatt.mdlText
Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Reads the shared TmpPersonID, Process_in_Day, Shift_in_Day1, ck_case and drEmp, so these
    ''' must already hold the day being processed. Query results go into the shared ds_SKI tables
    ''' and sqlStr, replacing their earlier contents.
    ''' </summary>
    Public Sub Cal_JobVelranex()
        Try
            ' Tables("Time") gives Nothing before the table first exists, so Clear then throws;
            ' the empty Catch ignores that case.
            ds_SKI.Tables("Time").Clear()
        Catch ex As Exception
        End Try
        ' Selects jobs with chkStatus 1 whose DateStart to DateEnd range covers the work day,
        ' ordered by TimeStart so the loops below walk them in time order.
        sqlStr = " SELECT SKIP_Job.*, SKIP_Job_Work.PersonID,   SKIP_Job.PersonID_CarIn ,SKIM_Branch.BranchName  " & _
               "FROM   SKIP_Job_Work INNER JOIN SKIP_Job ON SKIP_Job_Work.JobID = SKIP_Job.JobID INNER JOIN " & _
                              "SKIM_Branch ON SKIP_Job.BranchID = SKIM_Branch.BranchID  " & _
                         "Where SKIP_Job.chkStatus=1 and   SKIP_Job_Work.PersonID=" & TmpPersonID & " and      ( SKIP_Job.DateEnd >='" & M_Num.ConvertDate(Process_in_Day.WorkDay) & "' and SKIP_Job.DateStart  <='" & M_Num.ConvertDate(Process_in_Day.WorkDay) & "' )  ORDER BY SKIP_Job.TimeStart  "
        da_Table.GetDataset(ds_SKI, sqlStr, "Time", False)
        Cal_car()
        Try
            ds_SKI.Tables("TimeEmp").Clear()
        Catch ex As Exception
        End Try
        ' Selects the person's own entries for exactly this date, ordered by Time_Start; they are
        ' used only when no job rows were found.
        sqlStr = "Select * from  SKIP_Job_ByEmp   Where  SKIP_Job_ByEmp.PersonID=" & TmpPersonID & " and  SKIP_Job_ByEmp.Date_ ='" & M_Num.ConvertDate(Process_in_Day.WorkDay) & "'   ORDER BY SKIP_Job_ByEmp.Time_Start "
        da_Table.GetDataset(ds_SKI, sqlStr, "TimeEmp", False)
        ' TimeChkout is the cursor for the next span's start, TimeIsLow and timeisOver are the
        ' current row's start and end, and NumberMin holds the minutes to book.
        Dim TimeIsLow As DateTime
        Dim timeisOver As DateTime
        Dim NumberMin As Integer
        Dim TimeChkout As DateTime
        If ds_SKI.Tables("Time").Rows.Count <= 0 Then
            If ds_SKI.Tables("TimeEmp").Rows.Count <= 0 Then
                ' With no jobs and no entries, the whole day's C_inc goes to branch 1729 with
                ' every overtime value. A punch that formats as 00:00, such as DateTime.MinValue,
                ' is passed as empty text.
                Call insertIntoJob(TmpPersonID, 1729, Process_in_Day.WorkDay.Date, Process_in_Day.C_inc, Process_in_Day.OTH1, Process_in_Day.OTH2, Process_in_Day.OTH3, Process_in_Day.OTH4, Process_in_Day.OTH5, Process_in_Day.OTH6, Format(Process_in_Day.Time_in, "HH:mm").Replace("00:00", ""), Format(Process_in_Day.Time_Out, "HH:mm").Replace("00:00", ""))
            Else
                ' Sets the starting cursor: the check-in time, or break end when there is only a
                ' check-out, or shift end when there is neither, so spans that start earlier
                ' collapse to zero length.
                If Process_in_Day.Time_in <> DateTime.MinValue Then
                    TimeChkout = Process_in_Day.Time_in
                ElseIf Process_in_Day.Time_Out <> DateTime.MinValue Then
                    TimeChkout = Shift_in_Day1.TimebreakE
                Else
                    TimeChkout = Shift_in_Day1.TimeOut
                End If
                For Each dr In ds_SKI.Tables("TimeEmp").Rows
                    NumberMin = 0
                    ' Row times are joined to the work day's date, so every comparison stays
                    ' within that one day.
                    TimeIsLow = M_Num.CDateTimeki(Process_in_Day.WorkDay.Date, dr("Time_Start"))
                    timeisOver = M_Num.CDateTimeki(Process_in_Day.WorkDay.Date, dr("Time_End"))
                    ' The cursor only moves forward to a later row start. It is never set to the
                    ' previous row's end.
                    If TimeIsLow >= TimeChkout Then
                        TimeChkout = TimeIsLow
                    End If
                    ' A start inside the break moves to break end. Example: with a 12:00 to 13:00
                    ' break, a row from 12:30 to 14:00 starts at 13:00.
                    If TimeChkout >= Shift_in_Day1.TimebreakS And TimeChkout <= Shift_in_Day1.TimebreakE Then
                        TimeChkout = Shift_in_Day1.TimebreakE
                    End If
                    ' An end at or before the clipped start becomes the start, so the span counts
                    ' zero minutes rather than a negative number.
                    If timeisOver <= TimeChkout Then
                        timeisOver = TimeChkout
                    End If
                    ' An end inside the break is pulled back to break start when the span began at
                    ' or before the break, and to break end otherwise. Example: 10:00 to 12:30
                    ' becomes 10:00 to 12:00.
                    If timeisOver >= Shift_in_Day1.TimebreakS And timeisOver <= Shift_in_Day1.TimebreakE Then
                        If TimeChkout <= Shift_in_Day1.TimebreakS Then
                            timeisOver = Shift_in_Day1.TimebreakS
                        Else
                            timeisOver = Shift_in_Day1.TimebreakE
                        End If
                    End If
                    ' A span that reaches shift end is capped at TimeOut and carries the day's
                    ' overtime values. Earlier spans pass zeros for overtime.
                    If timeisOver >= Shift_in_Day1.TimeOut Then
                        timeisOver = Shift_in_Day1.TimeOut
                        NumberMin = DateDiff(DateInterval.Minute, TimeChkout, timeisOver) - CutBreakGalderex(TimeChkout, timeisOver)
                        Call insertIntoJob(TmpPersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, NumberMin, Process_in_Day.OTH1, Process_in_Day.OTH2, Process_in_Day.OTH3, Process_in_Day.OTH4, Process_in_Day.OTH5, Process_in_Day.OTH6, dr("Time_Start"), dr("Time_End"))
                    Else
                        NumberMin = DateDiff(DateInterval.Minute, TimeChkout, timeisOver) - CutBreakGalderex(TimeChkout, timeisOver)
                        Call insertIntoJob(TmpPersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, NumberMin, 0, 0, 0, 0, 0, 0, dr("Time_Start"), dr("Time_End"))
                    End If
                Next
                ' The time left between the last span's end and shift end is booked to branch 1729
                ' with the day's overtime. Here sqlStr only holds the start time text. Example:
                ' shift end 17:00, break 12:00 to 13:00, last end 10:00. DateDiff gives 120 before
                ' the break and 240 after it, each less CutBreakGalderex.
                If timeisOver < Shift_in_Day1.TimeOut Then
                    sqlStr = (Format(timeisOver, "HH:mm").Replace("00:00", ""))
                    NumberMin = 0
                    ' Minutes before the break are counted only when the last end is at or before
                    ' break start. The count then resumes at break end, or at the last end if that
                    ' is past the break.
                    If timeisOver <= Shift_in_Day1.TimebreakS Then
                        TimeChkout = timeisOver
                        timeisOver = Shift_in_Day1.TimebreakS
                        NumberMin = DateDiff(DateInterval.Minute, TimeChkout, timeisOver) - CutBreakGalderex(TimeChkout, timeisOver)
                    End If
                    If timeisOver <= Shift_in_Day1.TimebreakE Then
                        TimeChkout = Shift_in_Day1.TimebreakE
                    Else
                        TimeChkout = timeisOver
                    End If
                    timeisOver = Shift_in_Day1.TimeOut
                    NumberMin = NumberMin + DateDiff(DateInterval.Minute, TimeChkout, timeisOver) - CutBreakGalderex(TimeChkout, timeisOver)
                    Call insertIntoJob(TmpPersonID, 1729, Process_in_Day.WorkDay.Date, NumberMin, Process_in_Day.OTH1, Process_in_Day.OTH2, Process_in_Day.OTH3, Process_in_Day.OTH4, Process_in_Day.OTH5, Process_in_Day.OTH6, sqlStr, Format(Process_in_Day.Time_Out, "HH:mm").Replace("00:00", ""))
                End If
            End If
        Else

            ' ck_case selects how job rows are split: 1 and any other value walk every job, while
            ' 2 books the whole day to a single job.
            Select Case ck_case
                Case 1

                    If Process_in_Day.Time_in <> DateTime.MinValue Then
                        TimeChkout = Process_in_Day.Time_in
                    ElseIf Process_in_Day.Time_Out <> DateTime.MinValue Then
                        TimeChkout = Shift_in_Day1.TimebreakE
                    Else
                        TimeChkout = Shift_in_Day1.TimeOut
                    End If
                    For Each dr In ds_SKI.Tables("Time").Rows
                        NumberMin = 0

                        ' An exception in a row skips the rest of that row, including its
                        ' allowance and its record, and the loop carries on with the next row.
                        Try

                            TimeIsLow = M_Num.CDateTimeki(Process_in_Day.WorkDay.Date, dr("TimeStart"))
                            timeisOver = M_Num.CDateTimeki(Process_in_Day.WorkDay.Date, dr("TimeEnd"))
                            If TimeIsLow >= TimeChkout Then
                                TimeChkout = TimeIsLow
                            End If
                            If TimeChkout >= Shift_in_Day1.TimebreakS And TimeChkout <= Shift_in_Day1.TimebreakE Then
                                TimeChkout = Shift_in_Day1.TimebreakE
                            End If
                            If timeisOver <= TimeChkout Then
                                timeisOver = TimeChkout
                            End If
                            If timeisOver >= Shift_in_Day1.TimebreakS And timeisOver <= Shift_in_Day1.TimebreakE Then
                                If TimeChkout <= Shift_in_Day1.TimebreakS Then
                                    timeisOver = Shift_in_Day1.TimebreakS
                                Else
                                    timeisOver = Shift_in_Day1.TimebreakE
                                End If
                            End If
                            ' The allowance is decided by the current job row, dr, so each pass
                            ' of the loop applies that job's position and
                            ' branch. A job spanning one or more days calls Cal_MoneySKI only on
                            ' days before its DateEnd, so its last day gets no allowance from
                            ' here. A same-day job calls Cal_MoneySKI_inDay.
                            If DateDiff(DateInterval.Day, dr("DateStart"), dr("DateEnd")) >= 1 Then
                                If Process_in_Day.WorkDay.Date < dr("DateEnd") Then
                                    Cal_MoneySKI(drEmp("PositionID"), dr("BranchID"))
                                End If
                            Else
                                Cal_MoneySKI_inDay(drEmp("PositionID"), dr("BranchID"))
                            End If
                            If timeisOver >= Shift_in_Day1.TimeOut Then
                                timeisOver = Shift_in_Day1.TimeOut
                                NumberMin = DateDiff(DateInterval.Minute, TimeChkout, timeisOver) - CutBreakGalderex(TimeChkout, timeisOver)
                                Call insertIntoJob(Process_in_Day.PersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, NumberMin, Process_in_Day.OTH1, Process_in_Day.OTH2, Process_in_Day.OTH3, Process_in_Day.OTH4, Process_in_Day.OTH5, Process_in_Day.OTH6, dr("TimeStart"), dr("TimeEnd"))
                            Else
                                ' When the clipped span starts before the break and ends after it,
                                ' the two sides are added directly instead of going through
                                ' CutBreakGalderex. Example: 10:00 to 15:00 with a 12:00 to 13:00
                                ' break gives 120 + 120 = 240 minutes.
                                If TimeChkout < Shift_in_Day1.TimebreakS And timeisOver > Shift_in_Day1.TimebreakE Then
                                    NumberMin = DateDiff(DateInterval.Minute, TimeChkout, Shift_in_Day1.TimebreakS)
                                    NumberMin = NumberMin + DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, timeisOver)
                                Else
                                    NumberMin = DateDiff(DateInterval.Minute, TimeChkout, timeisOver) - CutBreakGalderex(TimeChkout, timeisOver)
                                End If
                                Call insertIntoJob(TmpPersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, NumberMin, 0, 0, 0, 0, 0, 0, dr("TimeStart"), dr("TimeEnd"))
                            End If
                        Catch ex As Exception
                        End Try

                    Next

                Case 2

                    Try
                        ds_SKI.Tables("Time").Clear()
                    Catch ex As Exception
                    End Try
                    ' Reloads the jobs ordered by TimeOutBranch descending, so row 0 is the job
                    ' with the latest TimeOutBranch and is the only one used.
                    sqlStr = " SELECT SKIP_Job.*, SKIP_Job_Work.PersonID, SKIP_Job.DateStart, SKIP_Job.PersonID_CarIn ,SKIM_Branch.BranchName  " & _
                   "FROM   SKIP_Job_Work INNER JOIN SKIP_Job ON SKIP_Job_Work.JobID = SKIP_Job.JobID INNER JOIN " & _
                                  "SKIM_Branch ON SKIP_Job.BranchID = SKIM_Branch.BranchID  " & _
                             "Where SKIP_Job.chkStatus=1 and   SKIP_Job_Work.PersonID=" & Process_in_Day.PersonID & " and      ( SKIP_Job.DateEnd >='" & M_Num.ConvertDate(Process_in_Day.WorkDay) & "' and SKIP_Job.DateStart  <='" & M_Num.ConvertDate(Process_in_Day.WorkDay) & "' )  ORDER BY SKIP_Job.TimeOutBranch DESC "
                    da_Table.GetDataset(ds_SKI, sqlStr, "Time", False)
                    ' If the reload finds no rows, no record is written for the day.
                    If ds_SKI.Tables("Time").Rows.Count > 0 Then
                        ' Allowances are set here only for a multi-day job on a day before its
                        ' DateEnd. A same-day job leaves them unchanged.
                        If DateDiff(DateInterval.Day, ds_SKI.Tables("Time").Rows(0).Item("DateStart"), ds_SKI.Tables("Time").Rows(0).Item("DateEnd")) >= 1 Then
                            If Process_in_Day.WorkDay.Date < ds_SKI.Tables("Time").Rows(0).Item("DateEnd") Then
                                Cal_MoneySKI(drEmp("PositionID"), ds_SKI.Tables("Time").Rows(0).Item("BranchID"))
                            End If
                        End If
                        ' The whole day's C_inc and overtime are booked to that one branch, with
                        ' the job's own start and end text.
                        Call insertIntoJob(TmpPersonID, ds_SKI.Tables("Time").Rows(0).Item("BranchID"), Process_in_Day.WorkDay.Date, Process_in_Day.C_inc, Process_in_Day.OTH1, Process_in_Day.OTH2, Process_in_Day.OTH3, Process_in_Day.OTH4, Process_in_Day.OTH5, Process_in_Day.OTH6, ds_SKI.Tables("Time").Rows(0).Item("TimeStart"), ds_SKI.Tables("Time").Rows(0).Item("TimeEnd"))
                    End If

                ' Same split as case 1 but without the per-row Try, so an exception in any row
                ' leaves this method.
                Case Else
                    If Process_in_Day.Time_in <> DateTime.MinValue Then
                        TimeChkout = Process_in_Day.Time_in
                    ElseIf Process_in_Day.Time_Out <> DateTime.MinValue Then
                        TimeChkout = Shift_in_Day1.TimebreakE
                    Else
                        TimeChkout = Shift_in_Day1.TimeOut
                    End If
                    For Each dr In ds_SKI.Tables("Time").Rows
                        NumberMin = 0
                        TimeIsLow = M_Num.CDateTimeki(Process_in_Day.WorkDay.Date, dr("TimeStart"))
                        timeisOver = M_Num.CDateTimeki(Process_in_Day.WorkDay.Date, dr("TimeEnd"))
                        If TimeIsLow >= TimeChkout Then
                            TimeChkout = TimeIsLow
                        End If
                        If TimeChkout >= Shift_in_Day1.TimebreakS And TimeChkout <= Shift_in_Day1.TimebreakE Then
                            TimeChkout = Shift_in_Day1.TimebreakE
                        End If
                        If timeisOver <= TimeChkout Then
                            timeisOver = TimeChkout
                        End If
                        If timeisOver >= Shift_in_Day1.TimebreakS And timeisOver <= Shift_in_Day1.TimebreakE Then
                            If TimeChkout <= Shift_in_Day1.TimebreakS Then
                                timeisOver = Shift_in_Day1.TimebreakS
                            Else
                                timeisOver = Shift_in_Day1.TimebreakE
                            End If
                        End If

                        If DateDiff(DateInterval.Day, dr("DateStart"), dr("DateEnd")) >= 1 Then
                            If Process_in_Day.WorkDay.Date < dr("DateEnd") Then
                                Cal_MoneySKI(drEmp("PositionID"), dr("BranchID"))
                            End If
                        Else

                            Cal_MoneySKI_inDay(drEmp("PositionID"), dr("BranchID"))
                        End If

                        ' As in case 1, only a span reaching shift end is booked with the day's
                        ' overtime values; the spans before it get zeros.
                        If timeisOver >= Shift_in_Day1.TimeOut Then
                            timeisOver = Shift_in_Day1.TimeOut
                            NumberMin = DateDiff(DateInterval.Minute, TimeChkout, timeisOver) - CutBreakGalderex(TimeChkout, timeisOver)
                            Call insertIntoJob(Process_in_Day.PersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, NumberMin, Process_in_Day.OTH1, Process_in_Day.OTH2, Process_in_Day.OTH3, Process_in_Day.OTH4, Process_in_Day.OTH5, Process_in_Day.OTH6, dr("TimeStart"), dr("TimeEnd"))
                        Else
                            If TimeChkout < Shift_in_Day1.TimebreakS And timeisOver > Shift_in_Day1.TimebreakE Then
                                NumberMin = DateDiff(DateInterval.Minute, TimeChkout, Shift_in_Day1.TimebreakS)
                                NumberMin = NumberMin + DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, timeisOver)
                            Else
                                NumberMin = DateDiff(DateInterval.Minute, TimeChkout, timeisOver) - CutBreakGalderex(TimeChkout, timeisOver)
                            End If
                            Call insertIntoJob(TmpPersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, NumberMin, 0, 0, 0, 0, 0, 0, dr("TimeStart"), dr("TimeEnd"))
                        End If
                    Next
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Handles a job that starts and ends on one day. It raises Day_Food and Special2 to the row's
    ''' Food and Distance when those are higher and clears Special3. Example: Day_Food 50 becomes 80
    ''' for a row with Food 80, and a later row with Food 60 leaves it at 80. With no matching row
    ''' nothing changes. No value is assigned to the result, so it returns 0, and the shown callers
    ''' discard it.
    ''' </summary>
    Public Function Cal_MoneySKI_inDay(ByVal PositionID As Double, ByVal BranchID As Double) As Double
        ' Both IDs go into the filter as numbers, for example PositionID=3 and BranchID=12. Only
        ' the first match is used.
        SKIM_Position_incom = ds_Table.Tables("SKIM_Position_incom").Select("PositionID=" & PositionID & " and BranchID=" & BranchID)
        If SKIM_Position_incom.Length > 0 Then
            ' Appending empty text turns a DBNull value into empty text, which Val reads as 0.
            If Process_in_Day.Day_Food < Val(SKIM_Position_incom(0)("Food") & "") Then
                Process_in_Day.Day_Food = Val(SKIM_Position_incom(0)("Food") & "")
            End If
            If Process_in_Day.Special2 < Val(SKIM_Position_incom(0)("Distance") & "") Then
                Process_in_Day.Special2 = Val(SKIM_Position_incom(0)("Distance") & "")
            End If
            Process_in_Day.Special3 = 0
        End If
    End Function
    ''' <summary>
    ''' Handles a multi-day job. It sets food and distance to 0 and Special3 to the Diligent value.
    ''' Calls run in job order and overwrite each other, so a later same-day job raises food again
    ''' and zeroes Special3, while a later multi-day job clears food set by an earlier same-day job.
    ''' </summary>
    Public Function Cal_MoneySKI(ByVal PositionID As Double, ByVal BranchID As Double) As Double
        SKIM_Position_incom = ds_Table.Tables("SKIM_Position_incom").Select("PositionID=" & PositionID & " and BranchID=" & BranchID)
        If SKIM_Position_incom.Length > 0 Then
            Process_in_Day.Day_Food = 0
            Process_in_Day.Special2 = 0
            ' A missing Diligent value reads as 0 through Val, which leaves Special3 at 0 even for
            ' a multi-day job.
            Process_in_Day.Special3 = Val(SKIM_Position_incom(0)("Diligent") & "")

        End If
    End Function
End Class
