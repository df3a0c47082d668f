' Adjusts one person's clock-in and clock-out for a workday when they are assigned to an active
' off-site job, using the punches of the job's drivers and the shift boundaries. Cal_TimeVelranex
' reads the active job covering Process_in_Day.WorkDay, then lets C_case choose which driver's
' punches to use and from which shift window. Afterwards two fallbacks cover a person who is
' themselves the job's driver. Everything works on the shared Process_in_Day, Shift_in_Day1,
' Shift_in_Day2, sqlStr and ds_SKI state, so those must be loaded before the call. Option Compare
' Text makes the string comparisons and InStr checks here text comparisons rather than binary
' ones.
Option Compare Text

Imports System.Data.SqlClient
Imports TimeAtt.ShiftNew

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' C_case picks the rule set: 1 treats the job as ending after the shift, 2 handles both
    ''' departure and return, and 3 only departure. Any other value skips the job handling and goes
    ''' straight to the driver fallbacks at the end. Results go only into Process_in_Day's Time_in,
    ''' Time_Out, M_Note and M_Note2.
    ''' </summary>
    Public Sub Cal_TimeVelranex(ByVal C_case As Integer)
        Try
            ' On the first call the "Time" table may not exist yet, so the lookup returns Nothing
            ' and Clear throws; the empty Catch ignores that.
            ds_SKI.Tables("Time").Clear()
        Catch ex As Exception

        End Try
        ' Matches active jobs (chkStatus=1) where this person is a worker and the workday falls
        ' between DateStart and DateEnd inclusive. Sorting by TimeOutBranch descending makes row 0
        ' the job with the latest TimeOutBranch, and only that row is used below.
        sqlStr = " SELECT  SKIP_Job.JobID , SKIP_Job_Work.PersonID, SKIP_Job.DateStart, SKIP_Job.DateEnd " _
            & " , SKIP_Job.PersonID_CarOut , SKIP_Job.PersonID_CarIn ,SKIM_Branch.BranchName  " _
            & "FROM   SKIP_Job_Work INNER JOIN SKIP_Job ON SKIP_Job_Work.JobID = SKIP_Job.JobID INNER JOIN " _
            & "SKIM_Branch ON SKIP_Job.BranchID = SKIM_Branch.BranchID  " _
            & "Where SKIP_Job.chkStatus=1 and  SKIP_Job_Work.PersonID=" & Process_in_Day.PersonID _
            & " and      ( SKIP_Job.DateEnd >='" & ConvertDate(Process_in_Day.WorkDay) & "' and SKIP_Job.DateStart  <='" & ConvertDate(Process_in_Day.WorkDay) & "' )  ORDER BY SKIP_Job.TimeOutBranch DESC "
        ' The "Time" table of ds_SKI receives the job rows read below; the later fallbacks reuse
        ' and overwrite it.
        da_Table.GetDataset(ds_SKI, sqlStr, "Time", False)
        ' With no covering job, nothing in the Select runs and only the fallbacks below can change
        ' the times.
        If ds_SKI.Tables("Time").Rows.Count > 0 Then


            Select Case C_case
                Case "1"
                    ' Appending "" turns a DBNull driver column into an empty string, which Val
                    ' reads as 0, so a job with no return driver goes to the Else branch.
                    If Val(ds_SKI.Tables("Time").Rows(0).Item("PersonID_Carin") & "") > 0 Then
                        Try : ds_SKI.Tables("TimeinCar").Clear() : Catch ex As Exception : End Try
                        ' Takes the return driver's non-deleted punches between the end of shift 1
                        ' and Shift_in_Day2.SinceIn, newest first, so row 0 is the driver's last
                        ' punch in that window.
                        sqlStr = " SELECT PNT_Person.PersonCode  , PNT_Person.FnameE, PNT_Person.FnameT   ,  TAP_TimeInOut.* " _
                            & "FROM  TAP_TimeInOut INNER JOIN PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID  " _
                            & "Where PNT_Person.Personid=" & ds_SKI.Tables("Time").Rows(0).Item("PersonID_Carin") _
                            & "  and   TAP_TimeInOut.StatusDel=0    and (TAP_TimeInOut.DateInOut between '" & ConvertDateTime(Shift_in_Day1.TimeOut) _
                            & "' and '" & ConvertDateTime(Shift_in_Day2.SinceIn) & "') " _
                            & "order by TAP_TimeInOut.DateInOut Desc  "

                        da_Table.GetDataset(ds_SKI, sqlStr, "TimeinCar", False)
                        If ds_SKI.Tables("TimeinCar").Rows.Count > 0 Then
                            ' Time_Out only ever moves later here: an own punch already past the
                            ' driver's punch is kept.
                            If Process_in_Day.Time_Out <= ds_SKI.Tables("TimeinCar").Rows(0).Item("DateInOut") Then Process_in_Day.Time_Out = ds_SKI.Tables("TimeinCar").Rows(0).Item("DateInOut")
                            ' Both notes record the return driver's code and name and the JobID;
                            ' M_Note uses the TMsg texts and FnameT, M_Note2 the TMsgE texts and
                            ' FnameE.
                            Process_in_Day.M_Note = Process_in_Day.M_Note & TMsg.ทำงานนอกสถานที่ & TMsg.ไม่ได้กลับมากับรถ & " [คนขับกลับ " & ds_SKI.Tables("TimeinCar").Rows(0).Item("PersonCode") & " " & ds_SKI.Tables("TimeinCar").Rows(0).Item("FnameT") & "]" & " (JobID=" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & ")"
                            Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & TMsgE.ทำงานนอกสถานที่ & TMsgE.ไม่ได้กลับมากับรถ & " [Driver " & ds_SKI.Tables("TimeinCar").Rows(0).Item("PersonCode") & " " & ds_SKI.Tables("TimeinCar").Rows(0).Item("FnameE") & "]" & " (JobID=" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & ")"
                        Else
                            ' DateDiff with DateInterval.Day counts calendar-day boundaries, not
                            ' 24-hour spans: a job starting late one day and ending early the next
                            ' gives 1, while a start and end on the same day give 0 and leave
                            ' times unchanged.
                            If DateDiff(DateInterval.Day, ds_SKI.Tables("Time").Rows(0).Item("DateStart"), ds_SKI.Tables("Time").Rows(0).Item("DateEnd")) >= 1 Then
                                ' With no driver punch to use, a multi-day job lifts Time_Out to
                                ' at least the shift's TimeOut.
                                If Process_in_Day.Time_Out <= Shift_in_Day1.TimeOut Then Process_in_Day.Time_Out = Shift_in_Day1.TimeOut
                                Process_in_Day.M_Note = Process_in_Day.M_Note & TMsg.ทำงานนอกสถานที่ค้างคืน & " (JobID=" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & ")"
                                Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & TMsgE.ทำงานนอกสถานที่ค้างคืน & " (JobID=" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & ")"
                            End If
                        End If
                        ' A Time_in of "0:00" is treated as no clock-in recorded; for multi-day
                        ' jobs the return driver's punches are then tried for an arrival time.
                        If Process_in_Day.Time_in = "0:00" Then
                            If DateDiff(DateInterval.Day, ds_SKI.Tables("Time").Rows(0).Item("DateStart"), ds_SKI.Tables("Time").Rows(0).Item("DateEnd")) >= 1 Then
                                Try : ds_SKI.Tables("TimeinCar").Clear() : Catch ex As Exception : End Try
                                ' Earliest punch of the return driver between SinceIn and
                                ' TimebreakE of shift 1, ordered ascending so row 0 is the first.
                                sqlStr = " SELECT PNT_Person.PersonCode  , PNT_Person.FnameT   ,  TAP_TimeInOut.* " _
                              & "FROM  TAP_TimeInOut INNER JOIN PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID  " _
                              & "Where PNT_Person.Personid=" & ds_SKI.Tables("Time").Rows(0).Item("PersonID_Carin") _
                              & "  and   TAP_TimeInOut.StatusDel=0    and (TAP_TimeInOut.DateInOut between '" & ConvertDateTime(Shift_in_Day1.SinceIn) _
                              & "' and '" & ConvertDateTime(Shift_in_Day1.TimebreakE) & "') " _
                              & "order by TAP_TimeInOut.DateInOut ASC "
                                da_Table.GetDataset(ds_SKI, sqlStr, "TimeinCar", False)
                                If ds_SKI.Tables("TimeinCar").Rows.Count > 0 Then
                                    Process_in_Day.Time_in = ds_SKI.Tables("TimeinCar").Rows(0).Item("DateInOut")
                                Else
                                    ' If the driver has no punch in that window, the person's
                                    ' Time_in falls back to the shift's TimeIn.
                                    Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                                End If
                            End If
                        End If
                    Else
                        ' No return driver: for a multi-day job Time_Out becomes the shift's
                        ' TimeOut even if the person punched out later.
                        If DateDiff(DateInterval.Day, ds_SKI.Tables("Time").Rows(0).Item("DateStart"), ds_SKI.Tables("Time").Rows(0).Item("DateEnd")) >= 1 Then
                            Process_in_Day.Time_Out = Shift_in_Day1.TimeOut
                            Process_in_Day.M_Note = Process_in_Day.M_Note & TMsg.ทำงานนอกสถานที่ค้างคืน
                            Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & TMsgE.ทำงานนอกสถานที่ค้างคืน
                        End If
                    End If
                Case "2" 'กรณี 2 รอบ ถ้าเลยเที่ยงไปแล้ว เวลาเข้างานให้เอาเวลากับรถ มาใส่ และต้องเช็คว่าเป็นวันสุดท้ายของงานด้วย
                    ' Departure driver: their first punch in the morning window (SinceIn to
                    ' TimebreakE) replaces Time_in outright, whether or not it is earlier than the
                    ' person's own.
                    If Val(ds_SKI.Tables("Time").Rows(0).Item("PersonID_Carout") & "") > 0 Then
                        Try : ds_SKI.Tables("TimeinCar").Clear() : Catch ex As Exception : End Try
                        sqlStr = " SELECT PNT_Person.PersonCode  , PNT_Person.FnameT   ,TAP_TimeInOut.* " _
                            & "FROM  TAP_TimeInOut INNER JOIN PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID  " _
                            & "Where PNT_Person.Personid=" & ds_SKI.Tables("Time").Rows(0).Item("PersonID_Carout") _
                            & "  and   TAP_TimeInOut.StatusDel=0    and (TAP_TimeInOut.DateInOut between '" & ConvertDateTime(Shift_in_Day1.SinceIn) _
                            & "' and '" & ConvertDateTime(Shift_in_Day1.TimebreakE) & "') " _
                            & "order by TAP_TimeInOut.DateInOut ASC  "

                        da_Table.GetDataset(ds_SKI, sqlStr, "TimeinCar", False)
                        If ds_SKI.Tables("TimeinCar").Rows.Count > 0 Then Process_in_Day.Time_in = ds_SKI.Tables("TimeinCar").Rows(0).Item("DateInOut")
                    End If
                    ' Return driver: their last punch between shift 1's TimeOut and
                    ' Shift_in_Day2.SinceIn replaces Time_Out outright.
                    If Val(ds_SKI.Tables("Time").Rows(0).Item("PersonID_Carin") & "") > 0 Then
                        Try : ds_SKI.Tables("TimeinCar").Clear() : Catch ex As Exception : End Try
                        sqlStr = " SELECT PNT_Person.PersonCode  , PNT_Person.FnameT   ,  TAP_TimeInOut.* " _
                            & "FROM  TAP_TimeInOut INNER JOIN PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID  " _
                            & "Where PNT_Person.Personid=" & ds_SKI.Tables("Time").Rows(0).Item("PersonID_Carin") _
                            & "  and   TAP_TimeInOut.StatusDel=0    and (TAP_TimeInOut.DateInOut between '" & ConvertDateTime(Shift_in_Day1.TimeOut) _
                            & "' and '" & ConvertDateTime(Shift_in_Day2.SinceIn) & "') " _
                            & "order by TAP_TimeInOut.DateInOut Desc  "

                        da_Table.GetDataset(ds_SKI, sqlStr, "TimeinCar", False)
                        If ds_SKI.Tables("TimeinCar").Rows.Count > 0 Then Process_in_Day.Time_Out = ds_SKI.Tables("TimeinCar").Rows(0).Item("DateInOut")
                    End If
                    ' Compares the job's end with the workday's date part to tell the job's last
                    ' day from an earlier one; both branches fill the same missing times and
                    ' differ only in the note.
                    If ds_SKI.Tables("Time").Rows(0).Item("DateEnd") = Process_in_Day.WorkDay.Date Then
                        If Process_in_Day.Time_in = "0:00" Then Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                        If Process_in_Day.Time_Out = "0:00" Then Process_in_Day.Time_Out = Shift_in_Day1.TimeOut
                        Process_in_Day.M_Note = Process_in_Day.M_Note & TMsg.ทำงานนอกสถานที่ & "[" & " JobID=" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & " " & ds_SKI.Tables("Time").Rows(0).Item("BranchName") & "]"
                        Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & TMsgE.ทำงานนอกสถานที่ & "[" & " JobID=" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & " " & ds_SKI.Tables("Time").Rows(0).Item("BranchName") & "]"
                    Else 'ไม่ใช่วันสุดท้าย
                        ' Any time still "0:00" after the driver lookups is filled from shift 1,
                        ' so case 2 always leaves both times set.
                        If Process_in_Day.Time_in = "0:00" Then Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                        If Process_in_Day.Time_Out = "0:00" Then Process_in_Day.Time_Out = Shift_in_Day1.TimeOut
                        Process_in_Day.M_Note = Process_in_Day.M_Note & TMsg.ทำงานนอกสถานที่ค้างคืน & "[" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & " " & ds_SKI.Tables("Time").Rows(0).Item("BranchName") & "]"
                        Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & TMsgE.ทำงานนอกสถานที่ค้างคืน & "[" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & " " & ds_SKI.Tables("Time").Rows(0).Item("BranchName") & "]"
                    End If
                ' Case 3 uses only the departure driver; Time_in and the overnight note change
                ' only when that driver has a punch in the morning window.
                Case 3
                    If Val(ds_SKI.Tables("Time").Rows(0).Item("PersonID_Carout") & "") > 0 Then
                        Try : ds_SKI.Tables("TimeinCar").Clear() : Catch ex As Exception : End Try
                        sqlStr = " SELECT PNT_Person.PersonCode  , PNT_Person.FnameE, PNT_Person.FnameT   ,TAP_TimeInOut.* " _
                            & "FROM  TAP_TimeInOut INNER JOIN PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID  " _
                            & "Where PNT_Person.Personid=" & ds_SKI.Tables("Time").Rows(0).Item("PersonID_Carout") _
                            & "  and   TAP_TimeInOut.StatusDel=0    and (TAP_TimeInOut.DateInOut between '" & ConvertDateTime(Shift_in_Day1.SinceIn) _
                            & "' and '" & ConvertDateTime(Shift_in_Day1.TimebreakE) & "') " _
                            & "order by TAP_TimeInOut.DateInOut ASC  "

                        da_Table.GetDataset(ds_SKI, sqlStr, "TimeinCar", False)
                        If ds_SKI.Tables("TimeinCar").Rows.Count > 0 Then
                            Process_in_Day.Time_in = ds_SKI.Tables("TimeinCar").Rows(0).Item("DateInOut")
                            Process_in_Day.M_Note = Process_in_Day.M_Note & TMsg.ทำงานนอกสถานที่ค้างคืน & "[" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & " " & ds_SKI.Tables("Time").Rows(0).Item("BranchName") & "]"
                            Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & TMsgE.ทำงานนอกสถานที่ค้างคืน & "[" & ds_SKI.Tables("Time").Rows(0).Item("JobID") & " " & ds_SKI.Tables("Time").Rows(0).Item("BranchName") & "]"
                        End If
                    End If
            End Select
        End If

        ' Fallback when no clock-in was found: the person may be the return driver of a job rather
        ' than a listed worker.
        If Process_in_Day.Time_in = "0:00" Then


            ' Clearing "Time" here discards the worker-job row read earlier, so everything below
            ' refers only to jobs the person drives.
            Try : ds_SKI.Tables("Time").Clear() : Catch ex As Exception : End Try
            sqlStr = " SELECT   SKIP_Job.JobID, SKIP_Job.DateStart, SKIP_Job.DateEnd " _
                & " , SKIP_Job.PersonID_CarOut , SKIP_Job.PersonID_CarIn ,SKIM_Branch.BranchName  " _
                & "FROM  SKIP_Job INNER JOIN " _
                & " SKIM_Branch ON SKIP_Job.BranchID = SKIM_Branch.BranchID  " _
                & "Where SKIP_Job.chkStatus=1 and  SKIP_Job.PersonID_CarIn =" & Process_in_Day.PersonID _
                & "  and ( SKIP_Job.DateEnd >='" & ConvertDate(Process_in_Day.WorkDay) & "' and SKIP_Job.DateStart  <='" & ConvertDate(Process_in_Day.WorkDay) & "' )  ORDER BY SKIP_Job.TimeOutBranch DESC "
            da_Table.GetDataset(ds_SKI, sqlStr, "Time", False)
            If ds_SKI.Tables("Time").Rows.Count > 0 Then
                ' Only a job spanning at least one calendar-day boundary gives a default Time_in;
                ' a same-day job leaves "0:00" in place.
                If DateDiff(DateInterval.Day, ds_SKI.Tables("Time").Rows(0).Item("DateStart"), ds_SKI.Tables("Time").Rows(0).Item("DateEnd")) >= 1 Then
                    Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                    Process_in_Day.M_Note = Process_in_Day.M_Note & TMsg.ทำงานนอกสถานที่ค้างคืน & ds_SKI.Tables("Time").Rows(0).Item("JobID") & " "
                    Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & TMsgE.ทำงานนอกสถานที่ค้างคืน & ds_SKI.Tables("Time").Rows(0).Item("JobID") & " "

                End If
            End If
        End If
        ' Same fallback for a missing clock-out, searching jobs where the person is the departure
        ' driver.
        If Process_in_Day.Time_Out = "0:00" Then
            Try : ds_SKI.Tables("Time").Clear() : Catch ex As Exception : End Try
            sqlStr = " SELECT   SKIP_Job.JobID, SKIP_Job.DateStart, SKIP_Job.DateEnd " _
               & " , SKIP_Job.PersonID_CarOut , SKIP_Job.PersonID_CarIn ,SKIM_Branch.BranchName  " _
               & "FROM  SKIP_Job INNER JOIN " _
               & " SKIM_Branch ON SKIP_Job.BranchID = SKIM_Branch.BranchID  " _
               & "Where SKIP_Job.chkStatus=1 and  SKIP_Job.PersonID_CarOut =" & Process_in_Day.PersonID _
               & "  and ( SKIP_Job.DateEnd >='" & ConvertDate(Process_in_Day.WorkDay) & "' and SKIP_Job.DateStart  <='" & ConvertDate(Process_in_Day.WorkDay) & "' )  ORDER BY SKIP_Job.TimeOutBranch DESC "
            da_Table.GetDataset(ds_SKI, sqlStr, "Time", False)
            If ds_SKI.Tables("Time").Rows.Count > 0 Then
                If DateDiff(DateInterval.Day, ds_SKI.Tables("Time").Rows(0).Item("DateStart"), ds_SKI.Tables("Time").Rows(0).Item("DateEnd")) >= 1 Then
                    Process_in_Day.Time_Out = Shift_in_Day1.TimeOut
                    ' Skips the notes if M_Note already holds the overnight text, so a person
                    ' handled by both fallbacks does not get it twice; M_Note2 follows the M_Note
                    ' check and is not inspected itself.
                    If InStr(Process_in_Day.M_Note, TMsg.ทำงานนอกสถานที่ค้างคืน) <= 0 Then
                        Process_in_Day.M_Note = Process_in_Day.M_Note & TMsg.ทำงานนอกสถานที่ค้างคืน & ds_SKI.Tables("Time").Rows(0).Item("JobID")
                        Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & TMsgE.ทำงานนอกสถานที่ค้างคืน & ds_SKI.Tables("Time").Rows(0).Item("JobID")
                    End If
                End If
            End If
        End If


    End Sub

End Class
