' Turns one person's day of punches and break overtime settings into rows of the TAP_WorkPigeon
' table, each a timed segment tagged with a group ID and a sequence number. Cal_BreakELLEDOR works
' out a break-overtime window, clamps it into the shift break and hands it to TAP_WorkPigeon_ADD.
' CostByMachineELLEDOR rebuilds a working copy of TAP_TimeInOut, cuts the day's punches into
' segments between neighbouring punches and tags each with a machine group. All of them read the
' shared Process_in_Day and Shift_in_Day1 state and write into ds_Table, so that state must
' already hold the day being processed. TimeHM_ToInt_ELLEDOR converts an hours.minutes string to
' minutes.
Option Compare Text
Imports System.Data.SqlClient

Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Appends one segment; a zero-length segment (start equal to end) adds nothing.
    ''' </summary>
    Public Sub TAP_WorkPigeon_ADD(ByVal Time_OTS As Date, ByVal Time_OTE As Date, ByVal TAM_GroupProduct1ID As Double, ByVal OTBreak As String, ByVal OTOther As String)
        Dim drWP As DataRow
        Dim xID As Double
        If Time_OTS = Time_OTE Then Exit Sub
        ' The sequence ID is the row count of the whole table plus one, so 4 existing rows of any
        ' person give 5.
        xID = ds_Table.Tables("TAP_WorkPigeon").Rows.Count + 1
        drWP = ds_Table.Tables("TAP_WorkPigeon").NewRow
        drWP("PersonID") = Process_in_Day.PersonID
        drWP("work_Date") = Process_in_Day.WorkDay.Date
        ' Work_TimeS/Work_TimeE hold only HH:mm text, while TimeReal_In/TimeReal_Out keep the full
        ' date-time, so a segment past midnight still carries its date.
        drWP("Work_TimeS") = Format(Time_OTS, "HH:mm")
        drWP("Work_TimeE") = Format(Time_OTE, "HH:mm")
        drWP("TimeReal_In") = Time_OTS
        drWP("TimeReal_Out") = Time_OTE
        drWP("TAM_GroupProduct1ID") = TAM_GroupProduct1ID
        drWP("TAM_GroupProduct2ID") = xID
        drWP("OTBreak") = OTBreak
        drWP("OTOther") = OTOther
        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(drWP)
    End Sub
    Public Sub Cal_BreakELLEDOR()
        Dim draSub As DataRow
        Dim TimeS As Date
        Dim TimeE As Date

        ' Picks type B overtime rows dated exactly on the work day; CkOTNormal_Hospital is pasted
        ' after the closing bracket, so it must be empty or start with its own connector such as "
        ' and ".
        draOTNormal_1 = ds_Table.Tables("TAP_OTNormal").Select(" TypeOT='B' and  ( OT_Date  >= '" & ConvertDateF(Process_in_Day.WorkDay) & "' AND  OT_Date  <= '" & ConvertDateF(Process_in_Day.WorkDay) & "')  " & _
                                                        CkOTNormal_Hospital)
        If draOTNormal_1.Length <= 0 Then Exit Sub
        ' Only the first matching row is used; any further type B rows for the day are ignored.
        draSub = draOTNormal_1(0)
        If draSub("OT_TimeS") <> draSub("OT_TimeE") Then
            ' A start at or after the end is taken as a window crossing midnight, so the end is
            ' placed on the day after the start.
            If draSub("OT_TimeS") >= draSub("OT_TimeE") Then
                ' The start goes on the TimeIn date when the shift break begins that same date,
                ' otherwise on the next day.
                If Shift_in_Day1.TimebreakS.Date = Shift_in_Day1.TimeIn.Date Then
                    TimeS = CDateTime(Shift_in_Day1.TimeIn.Date, draSub("OT_TimeS"))
                Else
                    TimeS = CDateTime(Shift_in_Day1.TimeIn.Date.AddDays(1), draSub("OT_TimeS"))
                End If
                TimeE = CDateTime(TimeS.AddDays(1), draSub("OT_TimeE"))
            Else
                TimeS = CDateTime(Shift_in_Day1.TimeIn.Date, draSub("OT_TimeS"))
                TimeE = CDateTime(TimeS, draSub("OT_TimeE"))
            End If

            ' A start earlier than SinceIn is moved a day forward, but if that puts it beyond the
            ' break end it falls back to the break start.
            If TimeS < Shift_in_Day1.SinceIn Then
                TimeS = TimeS.AddDays(1)
                If TimeS > Shift_in_Day1.TimebreakE Then
                    TimeS = Shift_in_Day1.TimebreakS
                End If
            End If
            If TimeS <= Shift_in_Day1.TimebreakS Then
                TimeS = Shift_in_Day1.TimebreakS
            End If
            If TimeE >= Shift_in_Day1.TimebreakE Then
                TimeE = Shift_in_Day1.TimebreakE
            End If
        Else
            TimeE = Shift_in_Day1.TimebreakE
            TimeS = Shift_in_Day1.TimebreakS
        End If

        ' Pushes the end a day forward when it landed on an earlier date than the start.
        If TimeS.Date > TimeE.Date Then
            TimeE = TimeE.AddDays(1)
        End If
        ' If the window is still inverted, the end is reset to the break end.
        If TimeS > TimeE Then
            TimeE = Shift_in_Day1.TimebreakE
        End If
        ' Final clamp of both ends into the shift break; with a break of 12:00–13:00 and a window
        ' of 11:30–12:30, TimeS becomes 12:00 and TimeE stays 12:30.
        If TimeS < Shift_in_Day1.TimebreakS Then
            TimeS = Shift_in_Day1.TimebreakS
        End If
        If TimeS > Shift_in_Day1.TimebreakE Then
            TimeS = Shift_in_Day1.TimebreakE
        End If
        If TimeE < Shift_in_Day1.TimebreakS Then
            TimeE = Shift_in_Day1.TimebreakS
        End If
        If TimeE > Shift_in_Day1.TimebreakE Then
            TimeE = Shift_in_Day1.TimebreakE
        End If
        ' A row is added only when both punches exist and the punched span covers the whole
        ' window, and then only for TypeOTBreak 1, tagged with ID_JobOT and OTBreak "B".
        If Process_in_Day.CkNO_TimeIn = False And Process_in_Day.CkNO_TimeOut = False Then
            If Process_in_Day.Time_in <= TimeS And Process_in_Day.Time_Out >= TimeE Then
                Select Case draSub("TypeOTBreak")
                    Case 1
                        Call TAP_WorkPigeon_ADD(TimeS, TimeE, draSub("ID_JobOT"), "B", "")
                    Case 2
                    Case 3
                End Select
            End If
        End If

    End Sub
    Public Function TimeHM_ToInt_ELLEDOR(ByVal xHM As String) As Integer
        Dim str() As String
        ' Empty, zero or non-numeric input gives 0 before any splitting.
        If Val(xHM) = 0 Then Return 0
        str = xHM.Split(".")
        Try
            If str.Length = 1 Then
                Return CInt(str(0).Trim) * 60
            Else
                ' The fraction is padded to two digits, so "8.3" gives 8*60+30 = 510 and "8.05"
                ' gives 485; any conversion failure returns 0.
                Return (CInt(str(0).Trim) * 60) + CInt(str(1).Trim.PadRight(2, "0"))
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Sub CostByMachineELLEDOR()
        Dim draNew As DataRow
        Dim draT As DataRow
        Dim draMN As DataView
        Dim Found As Boolean
        Dim OldMacchineNo As String
        Dim OldMacchineID As Double
        Dim xGrID2 As Integer
        Dim i As Integer
        Dim TimeinDM As Date
        Dim TimeOutDM As Date
        OldMacchineNo = ""
        OldMacchineID = 0
        ' Drops the working TAP_TimeInOut in ds_ and takes a fresh copy from ds_ck, so synthetic
        ' punches added below do not pile up across calls; a missing table is silently ignored at
        ' each step.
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
        ' #12:00:00 AM# marks a missing punch; without an in-punch the range starts at the break
        ' end.
        If Process_in_Day.Time_in <> #12:00:00 AM# Then
            TimeinDM = Process_in_Day.Time_in
        Else
            TimeinDM = Shift_in_Day1.TimebreakE
        End If
        If Process_in_Day.Time_Out <> #12:00:00 AM# Then
            TimeOutDM = Process_in_Day.Time_Out
            ' An out-punch after the shift end is capped there, and a blank-machine punch is
            ' inserted at the shift end if none exists, so the last segment closes on it.
            If TimeOutDM > Shift_in_Day1.TimeOut Then
                TimeOutDM = Shift_in_Day1.TimeOut
                sqlStr = "  DateInOut = '" & ConvertDateTimeF(Shift_in_Day1.TimeOut) & "'  "
                draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")
                If draTime.Count = 0 Then
                    draT = ds_.Tables("TAP_TimeInOut").NewRow
                    draT("DateI") = Shift_in_Day1.TimeOut.Date
                    draT("DateInout") = Shift_in_Day1.TimeOut
                    draT("MachineNo") = ""
                    ds_.Tables("TAP_TimeInOut").Rows.Add(draT)
                End If
            End If
        Else
            ' With an in-punch but no out-punch, the range ends at the break start, again backed
            ' by a synthetic blank-machine punch.
            If Process_in_Day.Time_in <> #12:00:00 AM# Then
                TimeOutDM = Shift_in_Day1.TimebreakS
                sqlStr = "  DateInOut = '" & ConvertDateTimeF(Shift_in_Day1.TimebreakS) & "'  "
                draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")
                If draTime.Count = 0 Then
                    draT = ds_.Tables("TAP_TimeInOut").NewRow
                    draT("DateI") = Shift_in_Day1.TimebreakS.Date
                    draT("DateInout") = Shift_in_Day1.TimebreakS
                    draT("MachineNo") = ""
                    ds_.Tables("TAP_TimeInOut").Rows.Add(draT)
                End If
            End If
        End If

        ' Selects punches from start to end inclusive, ordered by time; the second clause only
        ' repeats the two endpoints.
        sqlStr = " ( DateInOut >= '" & ConvertDateTimeF(TimeinDM) & "' and    DateInOut <= '" & ConvertDateTimeF(TimeOutDM) & "' ) " & _
                " or ( DateInOut = '" & ConvertDateTimeF(TimeinDM) & "'  or DateInOut = '" & ConvertDateTimeF(TimeOutDM) & "'  ) "
        draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")
        ' Nothing for a Date is its minimum value and serves as the "no segment open" marker in
        ' the loop.
        TimeinDM = Nothing
        TimeOutDM = Nothing
        draMN = New DataView(ds_Table.Tables("ManchineNoforWorkCenter"))
        Found = False
        xGrID2 = 1
        If draTime.Length > 0 Then
            ' The first punch opens a segment; each later punch closes the open one and reopens
            ' from itself, so punches at 08:00, 10:00 and 12:00 give 08:00–10:00 and 10:00–12:00.
            ' Both branches do the same except that only a machine change updates OldMacchineNo,
            ' so each segment is tagged with its starting punch's machine; Option Compare Text
            ' makes that comparison case-insensitive.
            For i = 0 To draTime.Length - 1
                If draTime(i)("MachineNo") & "" <> OldMacchineNo Then
                    If TimeinDM = Nothing Then
                        TimeinDM = draTime(i)("DateInOut")
                        TimeOutDM = Nothing
                        Found = True
                    Else
                        TimeOutDM = draTime(i)("DateInOut")
                        draNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        draNew("PersonID") = Process_in_Day.PersonID
                        draNew("work_Date") = Process_in_Day.WorkDay.Date
                        draNew("Work_TimeS") = Format(TimeinDM, "HH:mm")
                        draNew("Work_TimeE") = Format(TimeOutDM, "HH:mm")
                        draNew("TimeReal_In") = TimeinDM
                        draNew("TimeReal_Out") = TimeOutDM

                        ' Group lookup: the newest ManchineNoforWorkCenter row whose
                        ' pipe-delimited list holds |machine| and whose StartDate_ELLEDOR is on or
                        ' before the work day; otherwise the machine number itself if numeric,
                        ' then the number left after removing "R" (e.g. "R12" gives 12), else
                        ' OldMacchineID.
                        draMN.Sort = "StartDate_ELLEDOR desc,ManchineNoforWorkCenter"
                        draMN.RowFilter = "ManchineNoforWorkCenter like '%|" & OldMacchineNo & "|%'   and    StartDate_ELLEDOR <= '" & ConvertDateF(Process_in_Day.WorkDay.Date) & "' "
                        If draMN.Count > 0 And OldMacchineNo <> "" Then
                            draNew("TAM_GroupProduct1ID") = draMN(0)("ID")
                        ElseIf Val(OldMacchineNo & "") > 0 Then
                            draNew("TAM_GroupProduct1ID") = Val(OldMacchineNo & "")
                        ElseIf Val(OldMacchineNo.Replace("R", "") & "") > 0 Then
                            draNew("TAM_GroupProduct1ID") = Val(OldMacchineNo.Replace("R", "") & "")
                        Else
                            draNew("TAM_GroupProduct1ID") = OldMacchineID
                        End If
                        ' xGrID2 numbers segments 1, 2, 3 within this call, unlike
                        ' TAP_WorkPigeon_ADD, which uses the table row count.
                        draNew("TAM_GroupProduct2ID") = xGrID2
                        xGrID2 += 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(draNew)
                        TimeinDM = draTime(i)("DateInOut")
                        TimeOutDM = Nothing
                        Found = False
                    End If
                    OldMacchineNo = draTime(i)("MachineNo") & ""
                Else
                    If TimeinDM = Nothing Then
                        TimeinDM = draTime(i)("DateInOut")
                        TimeOutDM = Nothing
                        Found = True
                    Else
                        TimeOutDM = draTime(i)("DateInOut")
                        draNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                        draNew("PersonID") = Process_in_Day.PersonID
                        draNew("work_Date") = Process_in_Day.WorkDay.Date
                        draNew("Work_TimeS") = Format(TimeinDM, "HH:mm")
                        draNew("Work_TimeE") = Format(TimeOutDM, "HH:mm")
                        draNew("TimeReal_In") = TimeinDM
                        draNew("TimeReal_Out") = TimeOutDM

                        draMN.Sort = "StartDate_ELLEDOR desc,ManchineNoforWorkCenter"
                        draMN.RowFilter = "ManchineNoforWorkCenter like '%|" & OldMacchineNo & "|%'   and    StartDate_ELLEDOR <= '" & ConvertDateF(Process_in_Day.WorkDay.Date) & "' "
                        If draMN.Count > 0 And OldMacchineNo <> "" Then
                            draNew("TAM_GroupProduct1ID") = draMN(0)("ID")
                        ElseIf Val(OldMacchineNo & "") > 0 Then
                            draNew("TAM_GroupProduct1ID") = Val(OldMacchineNo & "")
                        ElseIf Val(OldMacchineNo.Replace("R", "") & "") > 0 Then
                            draNew("TAM_GroupProduct1ID") = Val(OldMacchineNo.Replace("R", "") & "")
                        Else
                            draNew("TAM_GroupProduct1ID") = OldMacchineID
                        End If
                        draNew("TAM_GroupProduct2ID") = xGrID2
                        xGrID2 += 1
                        ds_Table.Tables("TAP_WorkPigeon").Rows.Add(draNew)
                        TimeinDM = draTime(i)("DateInOut")
                        TimeOutDM = Nothing
                        Found = False
                    End If
                End If
            Next
            ' Found stays True only when a single punch was selected; that punch yields an
            ' open-ended row with no end time, and its group lookup has no numeric fallback.
            If Found = True Then
                draNew = ds_Table.Tables("TAP_WorkPigeon").NewRow
                draNew("PersonID") = Process_in_Day.PersonID
                draNew("work_Date") = Process_in_Day.WorkDay.Date
                draNew("Work_TimeS") = Format(TimeinDM, "HH:mm")
                draNew("TimeReal_In") = TimeinDM

                draMN.Sort = "StartDate_ELLEDOR desc,ManchineNoforWorkCenter"
                draMN.RowFilter = "ManchineNoforWorkCenter like '%|" & OldMacchineNo & "|%'   and    StartDate_ELLEDOR <= '" & ConvertDateF(Process_in_Day.WorkDay.Date) & "' "

                If draMN.Count > 0 And OldMacchineNo <> "" Then
                    draNew("TAM_GroupProduct1ID") = draMN(0)("ID")
                Else
                    draNew("TAM_GroupProduct1ID") = OldMacchineID
                End If
                draNew("TAM_GroupProduct2ID") = xGrID2
                xGrID2 += 1
                ds_Table.Tables("TAP_WorkPigeon").Rows.Add(draNew)
                TimeinDM = Nothing
                TimeOutDM = Nothing
            End If
        End If
    End Sub

End Class
