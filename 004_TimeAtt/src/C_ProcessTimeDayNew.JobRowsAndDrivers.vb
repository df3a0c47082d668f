' Works out, for one person on one work day held in Process_in_Day, the OT values for the time
' spans around and inside that person's job assignments, and writes them as rows through
' insertIntoJob. It also adds driver tags to the day's notes. Cal_JobVelranexH_HD loads the day's
' jobs into ds_SKI table "Time" and the per-employee entries into "TimeEmp". It then walks them
' with a running start time, trims each span around the Shift_in_Day1 break, and passes the span
' to Cal_OT_person.Cal_ROT_Plan, which fills Process_in_Day.OTP1 to OTP5. Those OTP fields are
' shared scratch state, so they are zeroed before each span and read right after it. TmpPersonID,
' Process_in_Day and Shift_in_Day1 must already hold the day being processed.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Writes the day's job rows in one of several ways. With no active jobs and no TimeEmp
    ''' entries, it writes one row from the punches. With only TimeEmp entries, it splits the day
    ''' into gap spans and job spans. Otherwise ck_case chooses between per-job rows, one row for a
    ''' single job, or gap and job rows with allowance calculation.
    ''' </summary>
    Sub Cal_JobVelranexH_HD()
        Try
            ' Clear is wrapped because Tables("Time") returns Nothing before the table has first
            ' been filled, so the first call would throw; the empty Catch skips that case.
            ds_SKI.Tables("Time").Clear()
        Catch ex As Exception
        End Try
        ' Selects the active jobs (chkStatus=1) this person works on whose DateStart..DateEnd
        ' range covers the work day, with the branch name, in TimeStart order so the loops below
        ' meet them in time order.
        sqlStr = " SELECT SKIP_Job.*, SKIP_Job_Work.PersonID,   SKIP_Job.PersonID_CarIn ,SKIM_Branch.BranchName " & _
                        " FROM   SKIP_Job_Work INNER JOIN " & _
                        "SKIP_Job ON SKIP_Job_Work.JobID = SKIP_Job.JobID INNER JOIN " & _
                        "SKIM_Branch ON SKIP_Job.BranchID = SKIM_Branch.BranchID " & _
                        " Where SKIP_Job.chkStatus=1 and   SKIP_Job_Work.PersonID=" & TmpPersonID & _
                        " and     " & _
                        " ( SKIP_Job.DateEnd >='" & ConvertDate(Process_in_Day.WorkDay) & "' and SKIP_Job.DateStart  <='" & ConvertDate(Process_in_Day.WorkDay) & "' ) " & _
                        " ORDER BY SKIP_Job.TimeStart  "
        da_Table.GetDataset(ds_SKI, sqlStr, "Time")
        Try
            ds_SKI.Tables("TimeEmp").Clear()
        Catch ex As Exception
        End Try
        ' Per-employee entries dated exactly on the work day, in Time_Start order; they are used
        ' only when "Time" comes back empty.
        sqlStr = "Select * from  SKIP_Job_ByEmp  " & _
                            " Where  SKIP_Job_ByEmp.PersonID=" & TmpPersonID & " and  SKIP_Job_ByEmp.Date_ ='" & ConvertDate(Process_in_Day.WorkDay) & "'  " & _
                            " ORDER BY SKIP_Job_ByEmp.Time_Start "
        da_Table.GetDataset(ds_SKI, sqlStr, "TimeEmp")

        If ds_SKI.Tables("Time").Rows.Count <= 0 Then
            If ds_SKI.Tables("TimeEmp").Rows.Count <= 0 Then
                ' With neither kind of job, one row with ID 1729 carries OTH1..OTH6 and the
                ' punches. An unset punch is DateTime Nothing, which formats as "00:00", so the
                ' Replace turns it into an empty string; a punch at exactly 00:00 also becomes
                ' empty.
                Call insertIntoJob(TmpPersonID, 1729, Process_in_Day.WorkDay.Date, 0, Process_in_Day.OTH1, Process_in_Day.OTH2, Process_in_Day.OTH3, Process_in_Day.OTH4, Process_in_Day.OTH5, Process_in_Day.OTH6, Format(Process_in_Day.Time_in, "HH:mm").Replace("00:00", ""), Format(Process_in_Day.Time_Out, "HH:mm").Replace("00:00", ""))
            Else
                Dim countStart As DateTime
                Dim t_Start As DateTime
                Dim t_End As DateTime
                Dim t_inc As Integer
                ' Sets the start of the running cursor countStart: the in punch when there is one,
                ' the break end when only an out punch exists, and the shift TimeOut when neither
                ' exists.
                If Process_in_Day.Time_in <> Nothing Then
                    countStart = Process_in_Day.Time_in
                ElseIf Process_in_Day.Time_Out <> Nothing Then
                    countStart = Shift_in_Day1.TimebreakE
                Else
                    countStart = Shift_in_Day1.TimeOut
                End If

                ' Each entry is one span; Time_Start and Time_End are combined with the work day's
                ' date through CDateTimeki.
                For Each dr In ds_SKI.Tables("TimeEmp").Rows
                    t_inc = 0
                    t_Start = CDateTimeki(Process_in_Day.WorkDay.Date, (dr("Time_Start")))
                    t_End = CDateTimeki(Process_in_Day.WorkDay.Date, (dr("Time_End")))
                    ' A span starting at or after the cursor first has its gap,
                    ' countStart..t_Start, sent to Cal_ROT_Plan.
                    If t_Start >= countStart Then
                        Process_in_Day.OTP1 = 0
                        Process_in_Day.OTP2 = 0
                        Process_in_Day.OTP3 = 0
                        Process_in_Day.OTP4 = 0
                        Process_in_Day.OTP5 = 0
                        ' The gap leaves out the break. Example with a 12:00–13:00 break and the
                        ' cursor at 08:00: a span at 14:00 gives the calls 08:00–12:00 and
                        ' 13:00–14:00, and a span at 12:30 gives only 08:00–12:00.
                        If countStart < Shift_in_Day1.TimebreakS And t_Start > Shift_in_Day1.TimebreakE Then
                            Call Cal_OT_person.Cal_ROT_Plan(countStart, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            Call Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, t_Start, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                        ElseIf t_Start >= Shift_in_Day1.TimebreakS And t_Start <= Shift_in_Day1.TimebreakE Then
                            Call Cal_OT_person.Cal_ROT_Plan(countStart, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                        Else
                            Call Cal_OT_person.Cal_ROT_Plan(countStart, t_Start, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                        End If
                        ' The gap row uses ID 1729 and is written only when some OTP value came
                        ' out above zero, so an empty gap writes nothing.
                        If Process_in_Day.OTP1 > 0 Or Process_in_Day.OTP2 > 0 Or Process_in_Day.OTP3 > 0 Or Process_in_Day.OTP4 > 0 Or Process_in_Day.OTP5 > 0 Then
                            Call insertIntoJob(Process_in_Day.PersonID, 1729, Process_in_Day.WorkDay.Date, 0, Process_in_Day.OTP1, Process_in_Day.OTP2, Process_in_Day.OTP3, Process_in_Day.OTP4, Process_in_Day.OTP5, 0, Format(countStart, "HH:mm").Replace("00:00", ""), Format(t_Start, "HH:mm").Replace("00:00", ""))
                        End If
                        ' The cursor moves to the span's start, not its end; the span itself is
                        ' then measured from here to t_End.
                        countStart = t_Start
                    End If
                    ' A cursor inside the break (both ends inclusive) jumps to the break end, so
                    ' no measured span starts inside the break.
                    If countStart >= Shift_in_Day1.TimebreakS And countStart <= Shift_in_Day1.TimebreakE Then
                        countStart = Shift_in_Day1.TimebreakE
                    End If
                    ' Keeps t_End from falling before the cursor, so a span already passed gives
                    ' zero length instead of a negative one.
                    If t_End <= countStart Then
                        t_End = countStart
                    End If

                    ' An end inside the break snaps to the break edge on the cursor's side. With
                    ' the cursor at 10:00, an end of 12:30 becomes 12:00; with the cursor already
                    ' at 13:00, the end becomes 13:00, a zero-length span.
                    If t_End >= Shift_in_Day1.TimebreakS And t_End <= Shift_in_Day1.TimebreakE Then
                        If countStart <= Shift_in_Day1.TimebreakS Then
                            t_End = Shift_in_Day1.TimebreakS
                        Else
                            t_End = Shift_in_Day1.TimebreakE
                        End If
                    End If
                    ' Zeroed again because the gap call above left its results in these fields.
                    Process_in_Day.OTP1 = 0
                    Process_in_Day.OTP2 = 0
                    Process_in_Day.OTP3 = 0
                    Process_in_Day.OTP4 = 0
                    Process_in_Day.OTP5 = 0
                    ' A span reaching the shift TimeOut gets one call over the whole span, with no
                    ' break removed, and its row stores the entry's raw Time_Start/Time_End.
                    ' Example: cursor 14:00, end 18:00 and TimeOut 17:00 give one call,
                    ' 14:00–18:00.
                    If t_End >= Shift_in_Day1.TimeOut Then
                        Call Cal_OT_person.Cal_ROT_Plan(countStart, t_End, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                        If Process_in_Day.OTP1 > 0 Or Process_in_Day.OTP2 > 0 Or Process_in_Day.OTP3 > 0 Or Process_in_Day.OTP4 > 0 Or Process_in_Day.OTP5 > 0 Then
                            Call insertIntoJob(Process_in_Day.PersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, 0, Process_in_Day.OTP1, Process_in_Day.OTP2, Process_in_Day.OTP3, Process_in_Day.OTP4, Process_in_Day.OTP5, 0, dr("Time_Start"), dr("Time_End"))
                        End If
                    Else
                        ' A span ending before TimeOut that crosses the whole break is split into
                        ' cursor..break start and break end..t_End. The part after the break, and
                        ' the whole span in the Else, are counted only when the day has an out
                        ' punch.
                        If countStart < Shift_in_Day1.TimebreakS And t_End > Shift_in_Day1.TimebreakE Then
                            Call Cal_OT_person.Cal_ROT_Plan(countStart, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            If Process_in_Day.Time_Out <> Nothing Then
                                Call Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, t_End, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            End If

                        Else
                            If Process_in_Day.Time_Out <> Nothing Then
                                Call Cal_OT_person.Cal_ROT_Plan(countStart, t_End, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            End If

                        End If
                        ' This row gets the entry's BranchID and the trimmed cursor and end times,
                        ' formatted the same way as the gap row.
                        If Process_in_Day.OTP1 > 0 Or Process_in_Day.OTP2 > 0 Or Process_in_Day.OTP3 > 0 Or Process_in_Day.OTP4 > 0 Or Process_in_Day.OTP5 > 0 Then
                            Call insertIntoJob(TmpPersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, 0, Process_in_Day.OTP1, Process_in_Day.OTP2, Process_in_Day.OTP3, Process_in_Day.OTP4, Process_in_Day.OTP5, 0, Format(countStart, "HH:mm").Replace("00:00", ""), Format(t_End, "HH:mm").Replace("00:00", ""))
                        End If
                    End If
                Next
            End If
        Else
            ' ck_case is set elsewhere. The value 1, the value 2 and any other value each lead to
            ' one of the handlings of the "Time" rows below.
            Select Case ck_case
                Case 1
                    Dim countStart As DateTime
                    Dim t_Start As DateTime
                    Dim t_End As DateTime
                    Dim t_inc As Integer
                    If Process_in_Day.Time_in <> Nothing Then
                        countStart = Process_in_Day.Time_in
                    ElseIf Process_in_Day.Time_Out <> Nothing Then
                        countStart = Shift_in_Day1.TimebreakE
                    Else
                        countStart = Shift_in_Day1.TimeOut
                    End If


                    ' Same cursor walk as for TimeEmp, but on the TimeStart/TimeEnd columns. No
                    ' gap rows are written; the cursor simply jumps forward to a later job start.
                    For Each dr In ds_SKI.Tables("Time").Rows
                        t_inc = 0
                        t_Start = CDateTimeki(Process_in_Day.WorkDay.Date, (dr("TimeStart")))
                        t_End = CDateTimeki(Process_in_Day.WorkDay.Date, (dr("TimeEnd")))
                        If t_Start >= countStart Then
                            countStart = t_Start
                        End If
                        If countStart >= Shift_in_Day1.TimebreakS And countStart <= Shift_in_Day1.TimebreakE Then
                            countStart = Shift_in_Day1.TimebreakE
                        End If
                        If t_End <= countStart Then
                            t_End = countStart
                        End If

                        If t_End >= Shift_in_Day1.TimebreakS And t_End <= Shift_in_Day1.TimebreakE Then
                            If countStart <= Shift_in_Day1.TimebreakS Then
                                t_End = Shift_in_Day1.TimebreakS
                            Else
                                t_End = Shift_in_Day1.TimebreakE
                            End If
                        End If


                        Process_in_Day.OTP1 = 0
                        Process_in_Day.OTP2 = 0
                        Process_in_Day.OTP3 = 0
                        Process_in_Day.OTP4 = 0
                        Process_in_Day.OTP5 = 0
                        ' This case has no above-zero check, so every job gets a row.
                        If t_End >= Shift_in_Day1.TimeOut Then
                            Call Cal_OT_person.Cal_ROT_Plan(countStart, t_End, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            Call insertIntoJob(Process_in_Day.PersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, 0, Process_in_Day.OTP1, Process_in_Day.OTP2, Process_in_Day.OTP3, Process_in_Day.OTP4, Process_in_Day.OTP5, 0, dr("TimeStart"), dr("TimeEnd"))
                        Else
                            ' Same break split as for TimeEmp spans, except that the part after
                            ' the break is counted even without an out punch.
                            If countStart < Shift_in_Day1.TimebreakS And t_End > Shift_in_Day1.TimebreakE Then
                                Call Cal_OT_person.Cal_ROT_Plan(countStart, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                Call Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, t_End, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)

                            Else
                                Call Cal_OT_person.Cal_ROT_Plan(countStart, t_End, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)

                            End If
                            Call insertIntoJob(TmpPersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, 0, Process_in_Day.OTP1, Process_in_Day.OTP2, Process_in_Day.OTP3, Process_in_Day.OTP4, Process_in_Day.OTP5, 0, dr("TimeStart"), dr("TimeEnd"))
                        End If
                    Next
                ' Reloads "Time" sorted by TimeOutBranch descending, so row 0 is the job with the
                ' latest TimeOutBranch, and writes one row for that job only.
                Case 2
                    Try
                        ds_SKI.Tables("Time").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = " SELECT SKIP_Job.*, SKIP_Job_Work.PersonID, SKIP_Job.DateStart, SKIP_Job.PersonID_CarIn ,SKIM_Branch.BranchName " & _
                                                " FROM   SKIP_Job_Work INNER JOIN " & _
                                                "SKIP_Job ON SKIP_Job_Work.JobID = SKIP_Job.JobID INNER JOIN " & _
                                                "SKIM_Branch ON SKIP_Job.BranchID = SKIM_Branch.BranchID " & _
                                                " Where SKIP_Job.chkStatus=1 and   SKIP_Job_Work.PersonID=" & Process_in_Day.PersonID & _
                                                " and     " & _
                                                " ( SKIP_Job.DateEnd >='" & ConvertDate(Process_in_Day.WorkDay) & "' and SKIP_Job.DateStart  <='" & ConvertDate(Process_in_Day.WorkDay) & "' ) " & _
                                                " ORDER BY SKIP_Job.TimeOutBranch DESC "
                    da_Table.GetDataset(ds_SKI, sqlStr, "Time")
                    If ds_SKI.Tables("Time").Rows.Count > 0 Then
                        ' DateDiff by Day counts calendar-day boundaries. Cal_MoneySKI runs only
                        ' for a job spanning at least one of them and only on days before DateEnd.
                        ' Example: a job running from the 1st to the 3rd gets it on the 1st and
                        ' the 2nd, not on the 3rd.
                        If DateDiff(DateInterval.Day, ds_SKI.Tables("Time").Rows(0)("DateStart"), ds_SKI.Tables("Time").Rows(0)("DateEnd")) >= 1 Then
                            If Process_in_Day.WorkDay.Date < ds_SKI.Tables("Time").Rows(0)("DateEnd") Then
                                Cal_MoneySKI(drEmp("PositionID"), ds_SKI.Tables("Time").Rows(0)("BranchID"))
                            End If
                        End If
                        ' This row passes jobID, C_inc and OTH1..OTH6 instead of OTP values,
                        ' together with the job's own TimeStart/TimeEnd.
                        Call insertIntoJob(TmpPersonID, ds_SKI.Tables("Time").Rows(0)("jobID"), Process_in_Day.WorkDay.Date, Process_in_Day.C_inc, Process_in_Day.OTH1, Process_in_Day.OTH2, Process_in_Day.OTH3, Process_in_Day.OTH4, Process_in_Day.OTH5, Process_in_Day.OTH6, ds_SKI.Tables("Time").Rows(0)("TimeStart"), ds_SKI.Tables("Time").Rows(0)("TimeEnd"))
                    End If

                ' Like the TimeEmp walk, with three differences: gap rows and job rows are written
                ' even when every OTP value is zero, the allowance is worked out for each job, and
                ' the part after the break needs no out punch.
                Case Else

                    Dim countStart As DateTime
                    Dim t_Start As DateTime
                    Dim t_End As DateTime
                    Dim t_inc As Integer
                    If Process_in_Day.Time_in <> Nothing Then
                        countStart = Process_in_Day.Time_in
                    ElseIf Process_in_Day.Time_Out <> Nothing Then
                        countStart = Shift_in_Day1.TimebreakE
                    Else
                        countStart = Shift_in_Day1.TimeOut
                    End If


                    For Each dr In ds_SKI.Tables("Time").Rows
                        t_inc = 0
                        t_Start = CDateTimeki(Process_in_Day.WorkDay.Date, (dr("TimeStart")))
                        t_End = CDateTimeki(Process_in_Day.WorkDay.Date, (dr("TimeEnd")))
                        If t_Start >= countStart Then
                            Process_in_Day.OTP1 = 0
                            Process_in_Day.OTP2 = 0
                            Process_in_Day.OTP3 = 0
                            Process_in_Day.OTP4 = 0
                            Process_in_Day.OTP5 = 0
                            If countStart < Shift_in_Day1.TimebreakS And t_Start > Shift_in_Day1.TimebreakE Then
                                Call Cal_OT_person.Cal_ROT_Plan(countStart, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                Call Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, t_Start, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            ElseIf t_Start >= Shift_in_Day1.TimebreakS And t_Start <= Shift_in_Day1.TimebreakE Then
                                Call Cal_OT_person.Cal_ROT_Plan(countStart, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            Else

                                Call Cal_OT_person.Cal_ROT_Plan(countStart, t_Start, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            End If

                            ' The gap row, with ID 1729 and the formatted cursor and start times,
                            ' is written whether or not any OTP value is above zero.
                            Call insertIntoJob(Process_in_Day.PersonID, 1729, Process_in_Day.WorkDay.Date, 0, Process_in_Day.OTP1, Process_in_Day.OTP2, Process_in_Day.OTP3, Process_in_Day.OTP4, Process_in_Day.OTP5, 0, Format(countStart, "HH:mm").Replace("00:00", ""), Format(t_Start, "HH:mm").Replace("00:00", ""))

                            countStart = t_Start
                        End If
                        If countStart >= Shift_in_Day1.TimebreakS And countStart <= Shift_in_Day1.TimebreakE Then
                            countStart = Shift_in_Day1.TimebreakE
                        End If
                        If t_End <= countStart Then
                            t_End = countStart
                        End If


                        If t_End >= Shift_in_Day1.TimebreakS And t_End <= Shift_in_Day1.TimebreakE Then
                            If countStart <= Shift_in_Day1.TimebreakS Then
                                t_End = Shift_in_Day1.TimebreakS
                            Else
                                t_End = Shift_in_Day1.TimebreakE
                            End If
                        End If
                        Process_in_Day.OTP1 = 0
                        Process_in_Day.OTP2 = 0
                        Process_in_Day.OTP3 = 0
                        Process_in_Day.OTP4 = 0
                        Process_in_Day.OTP5 = 0

                        ' The allowance is decided from the current job row, dr, on every pass of
                        ' the loop. Single-day jobs use Cal_MoneySKI_inDay instead.
                        If DateDiff(DateInterval.Day, dr("DateStart"), dr("DateEnd")) >= 1 Then
                            ' A multi-day job on its DateEnd day gets neither allowance call.
                            If Process_in_Day.WorkDay.Date < dr("DateEnd") Then

                                Cal_MoneySKI(drEmp("PositionID"), dr("BranchID"))
                            End If
                        Else
                            Cal_MoneySKI_inDay(drEmp("PositionID"), dr("BranchID"))
                        End If

                        ' The OTP fields are already zero here, so a job row whose span yields
                        ' nothing is still written, with all OTP values at 0.
                        If t_End >= Shift_in_Day1.TimeOut Then
                            Call Cal_OT_person.Cal_ROT_Plan(countStart, t_End, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            Call insertIntoJob(Process_in_Day.PersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, 0, Process_in_Day.OTP1, Process_in_Day.OTP2, Process_in_Day.OTP3, Process_in_Day.OTP4, Process_in_Day.OTP5, 0, dr("TimeStart"), dr("TimeEnd"))
                        Else
                            If countStart < Shift_in_Day1.TimebreakS And t_End > Shift_in_Day1.TimebreakE Then
                                Call Cal_OT_person.Cal_ROT_Plan(countStart, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                                Call Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimebreakE, t_End, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            Else
                                Call Cal_OT_person.Cal_ROT_Plan(countStart, t_End, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                            End If
                            Call insertIntoJob(TmpPersonID, dr("BranchID"), Process_in_Day.WorkDay.Date, 0, Process_in_Day.OTP1, Process_in_Day.OTP2, Process_in_Day.OTP3, Process_in_Day.OTP4, Process_in_Day.OTP5, 0, dr("TimeStart"), dr("TimeEnd"))
                        End If
                    Next


            End Select
        End If

    End Sub
    ''' <summary>
    ''' Looks for any active job covering the work day in which this person is PersonID_CarOut or
    ''' PersonID_CarIN.
    ''' </summary>
    Sub Cal_car()

        Try
            ds_SKI.Tables("TimeDriver").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT  SKIP_Job.JobID, SKIP_Job.PersonID_CarOut ,SKIM_Branch.BranchName" & _
                    " FROM   SKIP_Job INNER JOIN " & _
                    " SKIM_Branch ON  SKIP_Job.BranchID =  SKIM_Branch.BranchID " & _
                    " Where SKIP_Job.chkStatus=1 and  (SKIP_Job.PersonID_CarOut=" & TmpPersonID & _
                    " or SKIP_Job.PersonID_CarIN=" & TmpPersonID & " )" & _
                    " and     " & _
                    " ( SKIP_Job.DateEnd >='" & ConvertDate(Process_in_Day.WorkDay) & "' and SKIP_Job.DateStart  <='" & ConvertDate(Process_in_Day.WorkDay) & "' ) "
        da_Table.GetDataset(ds_SKI, sqlStr, "TimeDriver")
        ' Only the first returned row is noted, even when several jobs match. The query has no
        ' ORDER BY, so the database decides which row comes first.
        If ds_SKI.Tables("TimeDriver").Rows.Count > 0 Then
            ' Appends a bracketed tag with the JobID and branch name to M_Note, and the same tag
            ' with the label "Driver" to M_Note2. Calling this twice for the same day appends the
            ' tag twice.
            Process_in_Day.M_Note &= " [คนขับรถ JobID=" & ds_SKI.Tables("TimeDriver").Rows(0)("JobID") & " " & ds_SKI.Tables("TimeDriver").Rows(0)("BranchName") & "]"
            Process_in_Day.M_Note2 &= " [Driver JobID=" & ds_SKI.Tables("TimeDriver").Rows(0)("JobID") & " " & ds_SKI.Tables("TimeDriver").Rows(0)("BranchName") & "]"
        End If


    End Sub

    ''' <summary>
    ''' Returns Total_BreakMinute only when t1..t2 covers the whole break, starting at or before
    ''' TimebreakS and ending at or after TimebreakE. A partial overlap leaves the default Integer
    ''' result of 0. Example with a 60-minute break from 12:00 to 13:00: 08:00–17:00 gives 60, and
    ''' 12:30–17:00 gives 0.
    ''' </summary>
    Function CutBreakGalderex(ByVal t1 As DateTime, ByVal t2 As DateTime) As Integer
        If t1 <= Shift_in_Day1.TimebreakS And t2 >= Shift_in_Day1.TimebreakE Then
            CutBreakGalderex = Shift_in_Day1.Total_BreakMinute
        End If
    End Function
    
End Class
