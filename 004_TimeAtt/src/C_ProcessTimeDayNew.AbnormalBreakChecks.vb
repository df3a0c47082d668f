' Works out break figures for one processed day: it finds the break start and end among the
' punches between clock-in and clock-out, totals the break minutes, flags breaks longer than the
' shift allows, and builds note strings; it also computes an overtime-based Special4 amount. Punch
' rows come from a fresh copy of ds_ck's TAP_TimeInOut table. CK_TotalBreakAll_Day and
' ChkAbNormal_Soltazo store their selection in the shared draTime field. GetAbNormal, ChkAbNormal
' and the 264 routine read draTime without setting it, so they use whatever selection was made
' last. Option Compare Text makes string tests such as TypeOT = "N" case-insensitive.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Sets Process_in_Day.Special4 from the employee's Special3 rate, but only for shifts with
    ''' Day_or_Night = 1; other shifts keep Special4 at 0.
    ''' </summary>
    Public Sub CalSp3_landalin()

        ' Val of the value joined with "" turns a null or empty Special3 into 0, so such employees
        ' leave Special4 untouched.
        If Val(drEmp("Special3") & "") = 0 Then Exit Sub

        Process_in_Day.Special4 = 0

        If Shift_in_Day1.Day_or_Night = 1 Then
            If Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6 > 0 Then
                ' The summed OT fields are scaled by Special3/60. For example, OT totalling 120
                ' with Special3 = 30 gives 120 * 0.5 = 60.
                Process_in_Day.Special4 = (Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6) * (Val(drEmp("Special3") & "") / 60)
            End If

            If Process_in_Day.TypeOT = "N" Then
                ' Adds pay for the normal day: HP_PersonID minus late, leave, deduction and
                ' early-leave amounts, at the same Special3/60 rate. If the deductions exceed
                ' HP_PersonID the term is negative, hence the floor at 0 below.
                Process_in_Day.Special4 += Val(drEmp("Special3") & "") / 60 * (Companysetup.HP_PersonID - (Process_in_Day.Late_Total + Process_in_Day.TLeaveD + Process_in_Day.TLeaveI + Process_in_Day.C_Dec + Process_in_Day.Beforce_Total))

                If (Process_in_Day.Special4 < 0) Then
                    Process_in_Day.Special4 = 0
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Lists each row in draTime as "HH:mm " with a trailing space, e.g. "08:01 12:00 13:02 17:05
    ''' ". Rows whose value cannot be converted to a date are skipped silently, and an empty draTime
    ''' gives "".
    ''' </summary>
    Private Function GetAbNormal() As String

        Dim strResult As String = ""
        For Each dr In draTime
            Try
                strResult += CDate(dr("DateInOuT")).ToString("HH:mm") + " "
            Catch ex As Exception

            End Try
        Next

        Return strResult
    End Function


    ''' <summary>
    ''' Derives the break from the punches inside the shift and writes the break span, the per-gap
    ''' text in M_NoteE and any minutes over Total_BreakMinute. ChkAbNormal_Soltazo below runs the
    ''' same steps.
    ''' </summary>
    Private Sub CK_TotalBreakAll_Day()

        Dim STimeC_DateInOutS As String = ""

        Dim k As Integer

        Process_in_Day.M_NoteE = ""

        If (Process_in_Day.Time_in = Nothing) OrElse (Process_in_Day.Time_Out = Nothing) Then Exit Sub

        'หา เวลาเริ่มพัก และเวลาจบพัก

        Try
            ' Each step has its own Try, so a missing table at clear, remove or copy does not stop
            ' the rest. The result is that ds_ holds a fresh copy of ds_ck's punches before the
            ' Select.
            ds_.Tables("TAP_TimeInOut").Clear()
        Catch ex As Exception

        End Try
        Try
            ds_.Tables.Remove("TAP_TimeInOut")
        Catch ex As Exception

        End Try
        Try
            ds_.Tables.Add(ds_ck.Tables("TAP_TimeInOut").Copy())
        Catch ex As Exception

        End Try

        Dim et As TimeSpan = New TimeSpan

        Dim TimeIn As DateTime
        Dim TimeOut As DateTime

        TimeIn = Process_in_Day.Time_in
        TimeOut = Process_in_Day.Time_Out
        ' The clock-in and clock-out are clipped to the shift bounds, and a shift time of Nothing
        ' is not used as a bound.
        If TimeIn < Shift_in_Day1.TimeIn Then
            If (Shift_in_Day1.TimeIn <> Nothing) Then TimeIn = Shift_in_Day1.TimeIn
        End If
        If TimeOut > Shift_in_Day1.TimeOut Then
            If (Shift_in_Day1.TimeOut <> Nothing) Then TimeOut = Shift_in_Day1.TimeOut
        End If

        ' Pulls 15 minutes off each end of the window, so punches within 15 minutes of clock-in or
        ' clock-out are not taken as break punches.
        TimeIn = TimeIn.AddMinutes(15)
        TimeOut = TimeOut.AddMinutes(-15)

        Dim TimeSSS As HashSet(Of DateTime) = New HashSet(Of DateTime)

        sqlStr = "  DateInOut >= '" + ConvertDateTimeF(TimeIn) + "' and    DateInOut <= '" + ConvertDateTimeF(TimeOut) + "' "
        draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")

        ' A single punch in the window leaves TimeSSS empty, which ends in the "no break" note.
        If (draTime.Length > 1) Then

            TimeSSS.Add(draTime(0)("DateInOut"))
            TimeIn = draTime(0)("DateInOut")

            ' TimeCompare keeps the last accepted punch until a punch comes at least 15 minutes
            ' later. The HashSet drops the repeats. For example, punches 12:00, 12:05, 12:58 and
            ' 13:02 yield {12:00, 12:58}.
            For k = 0 To draTime.Length - 1
                TimeIn = TimeCompare(TimeIn, CDate(draTime(k)("DateInOut")))
                TimeSSS.Add(TimeIn)
            Next


        End If

        If (TimeSSS.Count > 0) Then
            Process_in_Day.TimebreakS = Nothing
            Process_in_Day.TimebreakE = Nothing

            TimeIn = TimeSSS(0)
            Process_in_Day.TimebreakS = TimeIn
            Dim breakMinutes As Integer
            breakMinutes = 0


            ' Even positions open a gap and odd positions close it, so {12:00, 12:58} adds 58
            ' minutes. An unpaired last element adds nothing, and with one element TimebreakE
            ' stays Nothing.
            For i = 0 To TimeSSS.Count - 1

                If i Mod 2 = 0 Then
                    TimeIn = TimeSSS(i)
                End If

                If i Mod 2 = 1 Then
                    TimeOut = TimeSSS(i)
                    et = TimeOut.Subtract(TimeIn)

                    breakMinutes += et.TotalMinutes

                    ' TimebreakE keeps the end of the first gap only, while breakMinutes sums all
                    ' gaps.
                    If Process_in_Day.TimebreakE = Nothing Then
                        Process_in_Day.TimebreakE = TimeOut
                    End If

                    Process_in_Day.M_NoteE += "(" + Format(TimeIn, "HH:mm") + "-" + Format(TimeOut, "HH:mm") + "=" + CStr(et.TotalMinutes) + ")"
                End If

            Next
            ' Only the excess over the shift's allowance is stored. For example, 75 minutes
            ' against 60 gives LateBreak_Total "15" and adds the over-break tag in both note
            ' languages.
            If breakMinutes > Shift_in_Day1.Total_BreakMinute Then
                Process_in_Day.LateBreak_Total = (breakMinutes - Shift_in_Day1.Total_BreakMinute).ToString("0")
                Process_in_Day.M_Note += " [พักเกินที่กำหนด] "
                Process_in_Day.M_Note2 += " [Break over breaktime] "
            End If

        Else
            Process_in_Day.M_NoteE = "ไม่มีเวลาพัก"
        End If


    End Sub
    Private Sub ChkAbNormal_Soltazo()

        Dim STimeC_DateInOutS As String = ""

        Dim k As Integer

        Process_in_Day.M_NoteE = ""

        If (Process_in_Day.Time_in = Nothing) OrElse (Process_in_Day.Time_Out = Nothing) Then Exit Sub

        'หา เวลาเริ่มพัก และเวลาจบพัก

        Try
            ds_.Tables("TAP_TimeInOut").Clear()
        Catch ex As Exception

        End Try
        Try
            ds_.Tables.Remove("TAP_TimeInOut")
        Catch ex As Exception

        End Try
        Try
            ds_.Tables.Add(ds_ck.Tables("TAP_TimeInOut").Copy())
        Catch ex As Exception

        End Try

        Dim et As TimeSpan = New TimeSpan

        Dim TimeIn As DateTime
        Dim TimeOut As DateTime

        TimeIn = Process_in_Day.Time_in
        TimeOut = Process_in_Day.Time_Out
        If TimeIn < Shift_in_Day1.TimeIn Then
            If (Shift_in_Day1.TimeIn <> Nothing) Then TimeIn = Shift_in_Day1.TimeIn
        End If
        If TimeOut > Shift_in_Day1.TimeOut Then
            If (Shift_in_Day1.TimeOut <> Nothing) Then TimeOut = Shift_in_Day1.TimeOut
        End If

        TimeIn = TimeIn.AddMinutes(15)
        TimeOut = TimeOut.AddMinutes(-15)

        Dim TimeSSS As HashSet(Of DateTime) = New HashSet(Of DateTime)

        sqlStr = "  DateInOut >= '" + ConvertDateTimeF(TimeIn) + "' and    DateInOut <= '" + ConvertDateTimeF(TimeOut) + "' "
        draTime = ds_.Tables("TAP_TimeInOut").Select(sqlStr, "DateInOut")

        If (draTime.Length > 1) Then

            TimeSSS.Add(draTime(0)("DateInOut"))
            TimeIn = draTime(0)("DateInOut")

            For k = 0 To draTime.Length - 1
                TimeIn = TimeCompare(TimeIn, CDate(draTime(k)("DateInOut")))
                TimeSSS.Add(TimeIn)
            Next


        End If

        If (TimeSSS.Count > 0) Then
            Process_in_Day.TimebreakS = Nothing
            Process_in_Day.TimebreakE = Nothing

            TimeIn = TimeSSS(0)
            Process_in_Day.TimebreakS = TimeIn
            Dim breakMinutes As Integer
            breakMinutes = 0


            For i = 0 To TimeSSS.Count - 1

                If i Mod 2 = 0 Then
                    TimeIn = TimeSSS(i)
                End If

                If i Mod 2 = 1 Then
                    TimeOut = TimeSSS(i)
                    et = TimeOut.Subtract(TimeIn)

                    breakMinutes += et.TotalMinutes

                    If Process_in_Day.TimebreakE = Nothing Then
                        Process_in_Day.TimebreakE = TimeOut
                    End If

                    Process_in_Day.M_NoteE += "(" + Format(TimeIn, "HH:mm") + "-" + Format(TimeOut, "HH:mm") + "=" + CStr(et.TotalMinutes) + ")"
                End If

            Next
            If breakMinutes > Shift_in_Day1.Total_BreakMinute Then
                Process_in_Day.LateBreak_Total = (breakMinutes - Shift_in_Day1.Total_BreakMinute).ToString("0")
                Process_in_Day.M_Note += " [พักเกินที่กำหนด] "
                Process_in_Day.M_Note2 += " [Break over breaktime] "
            End If

        Else
            Process_in_Day.M_NoteE = "ไม่มีเวลาพัก"
        End If


    End Sub
    ''' <summary>
    ''' Returns xT2 only when it is at least 15 minutes after xT1; otherwise it returns xT1. For
    ''' example, (12:00, 12:14) gives 12:00 and (12:00, 12:15) gives 12:15.
    ''' </summary>
    Private Function TimeCompare(xT1 As DateTime, xT2 As DateTime) As DateTime
        If xT1.AddMinutes(15) > xT2 Then
            Return xT1
        Else
            Return xT2
        End If

    End Function
    ''' <summary>
    ''' Builds M_NoteE as "code,excess," followed by Total_Break, the break span as hh:mm, and the
    ''' punch list. Code 0 means normal, 1 means no break pair or more than 4 punches, 2 means over
    ''' the allowance from code 0, and 3 means over the allowance from code 1. It relies on
    ''' TimebreakS, TimebreakE and draTime set earlier.
    ''' </summary>
    Private Sub ChkAbNormal()
        Dim SCREWUP5 As String
        Dim strABN As String = ""
        Dim et As TimeSpan = New TimeSpan

        ' Shifts with no break allowance get an empty M_NoteE and no break checks.
        If Shift_in_Day1.Total_BreakMinute = 0 Then
            Process_in_Day.M_NoteE = ""
            Exit Sub
        End If

        If Not ((Process_in_Day.Time_in = Nothing) OrElse (Process_in_Day.Time_Out = Nothing)) Then

            'หา เวลาเริ่มพัก และเวลาจบพัก

            Dim CASE_Break As Integer = 0
            Dim ISeT As Integer


            If Not ((Process_in_Day.TimebreakS <> Nothing) AndAlso (Process_in_Day.TimebreakE <> Nothing)) Then

                strABN = GetAbNormal()

                Process_in_Day.M_NoteE = "1,0,"
                CASE_Break = 1

            Else

                ' Even with both break times present, more than 4 punches in draTime is treated as
                ' code 1.
                If (draTime.Length > 4) Then
                    strABN = GetAbNormal()
                    Process_in_Day.M_NoteE = "1,0,"
                    CASE_Break = 1
                Else
                    strABN = GetAbNormal()
                    Process_in_Day.M_NoteE = "0,0,"
                    CASE_Break = 0
                End If

            End If

            If Process_in_Day.TimebreakS <> Nothing Then
                ' If TimebreakE is Nothing the span is negative, so ISeT never exceeds the
                ' allowance and LateBreak_Total becomes 0.
                et = Process_in_Day.TimebreakE.Subtract(Process_in_Day.TimebreakS)
                ISeT = et.TotalMinutes

                If ISeT > Shift_in_Day1.Total_BreakMinute Then
                    strABN = GetAbNormal()
                    If CASE_Break = 0 Then 'ไม่ใส่พัก
                        CASE_Break = 2
                        Process_in_Day.M_NoteE = "2," + (ISeT - Shift_in_Day1.Total_BreakMinute).ToString("0") + ","

                    ElseIf CASE_Break = 1 Then
                        CASE_Break = 3
                        Process_in_Day.M_NoteE = "3," + (ISeT - Shift_in_Day1.Total_BreakMinute).ToString("0") + ","
                    End If
                    ' Codes 2 and 3 are always written into M_NoteE, but LateBreak_Total and the
                    ' note tags are set only when one of these process-type or login conditions
                    ' holds.
                    If (LoginTime.TypeProcess = 124) Or (LoginTime.TypeProcess = 131) Or LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 9 Or LoginTime.TypeProcess = EmName_VB.P204_Soltazo Or LoginTime.TypeProcess = EmName_VB.P264_RENRAVEL Or LoginTime.EWH Then
                        Process_in_Day.LateBreak_Total = (ISeT - Shift_in_Day1.Total_BreakMinute).ToString("0")
                        Process_in_Day.M_Note += " [พักเกินที่กำหนด] "
                        Process_in_Day.M_Note2 += " [Break over breaktime] "
                    End If
                Else
                    Process_in_Day.LateBreak_Total = 0
                End If

            End If

        End If


        If Process_in_Day.TimebreakE <> Nothing Then
            et = Process_in_Day.TimebreakE.Subtract(Process_in_Day.TimebreakS)
        Else
            et = New TimeSpan
        End If
        ' SCREWUP5 shows only the Hours and Minutes parts of the span, e.g. 12:00 to 13:15 gives
        ' "01:15". An empty span gives "00:00".
        SCREWUP5 = et.Hours.ToString("00") + ":" + et.Minutes.ToString("00")

        Try

            ' If the concatenation throws, M_NoteE keeps the code prefix set above.
            Process_in_Day.M_NoteE = Process_in_Day.M_NoteE + Shift_in_Day1.Total_Break + "," + SCREWUP5 + "," + strABN

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Finds the break from the shift's TShiftRam start time. If no break start or end punch is
    ''' found, it adds 60 to C_Dec. A TAP_TmpSpecial row can then override LateBreak_Total.
    ''' </summary>
    Private Sub ChkAbNormal_บริษัท_ว_torroriaจำกัด_264()

        Dim ckTimeDBreak As Boolean = False


        Process_in_Day.TimebreakS = Nothing
        Process_in_Day.TimebreakE = Nothing

        Process_in_Day.STimeinout(3) = Nothing
        Process_in_Day.STimeinout(4) = Nothing

        Process_in_Day.LateBreak_Total = 0

        ' Both early exits happen after the reset above, so these days end with no break data and
        ' skip the TAP_TmpSpecial override at the end.
        If drEmp("ck3G2S") = True Then

            Exit Sub

        Else

            If (Shift_in_Day1.TShiftRam + "") = "" Then
                Exit Sub
            End If

            If Not (Process_in_Day.Time_in = Nothing) And Not (Process_in_Day.Time_Out = Nothing) Then

                Dim DTs As DateTime

                Dim dv_Detail As DataView

                Dim ATimeDate(3) As DateTime

                ATimeDate(1) = Nothing
                ATimeDate(2) = Nothing
                If draTime.Length <= 0 Then
                    ' CopyToDataTable throws on an empty sequence, so an empty clone of the
                    ' table's schema is used instead.
                    dv_Detail = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone())
                Else
                    dv_Detail = New DataView(draTime.AsEnumerable().CopyToDataTable())

                End If

                ' The TShiftRam text is put on the shift-start date. If that falls before the
                ' shift start, as with a 20:00 shift and "00:00", it is moved to the next day.
                DTs = CDateTime(Shift_in_Day1.TimeIn.Date, Shift_in_Day1.TShiftRam + "")

                If DTs < Shift_in_Day1.TimeIn Then
                    DTs = DTs.AddDays(1)
                End If

                ' When clock-in is after the break start, the search starts one minute after
                ' clock-in so the clock-in punch itself is not picked.
                If Process_in_Day.Time_in > DTs Then
                    ATimeDate(1) = Process_in_Day.Time_in.AddMinutes(+1)
                Else
                    ATimeDate(1) = DTs
                End If

                ' Clock-out after the shift end caps the window at shift end minus 60 minutes;
                ' otherwise the window ends 10 minutes before clock-out.
                If Process_in_Day.Time_Out > Shift_in_Day1.TimeOut Then
                    ATimeDate(2) = Shift_in_Day1.TimeOut.AddMinutes(-60)
                Else
                    ATimeDate(2) = Process_in_Day.Time_Out.AddMinutes(-10)

                End If

                dv_Detail.RowFilter = " DateInOuT>= " + ConvertDateTimeRowFilter(ATimeDate(1)) + "  and  DateInOuT<= " + ConvertDateTimeRowFilter(ATimeDate(2)) + " "
                dv_Detail.Sort = "DateInOuT asc"
                If dv_Detail.Count > 0 Then

                    ' The earliest punch in the window becomes the break start, and its ID_SInOut
                    ' is kept in STimeinout(3).
                    Process_in_Day.TimebreakS = dv_Detail(0)("DateInOuT")
                    Process_in_Day.STimeinout(3) = dv_Detail(0)("ID_SInOut") & ""
                End If


                If Not (Process_in_Day.TimebreakS = Nothing) Then
                    ' The break end is the latest punch from 5 minutes after the break start up to
                    ' the window end. A break start alone therefore still counts as a missing
                    ' break.
                    ATimeDate(1) = Process_in_Day.TimebreakS.AddMinutes(5)
                    dv_Detail.RowFilter = " DateInOuT>= " + ConvertDateTimeRowFilter(ATimeDate(1)) + "  and  DateInOuT<= " + ConvertDateTimeRowFilter(ATimeDate(2)) + " "
                    dv_Detail.Sort = "DateInOuT Desc"
                    If dv_Detail.Count > 0 Then
                        Process_in_Day.TimebreakE = dv_Detail(0)("DateInOuT")
                        Process_in_Day.STimeinout(4) = dv_Detail(0)("ID_SInOut") & ""

                        Dim It As Integer = Process_in_Day.TimebreakE.Subtract(Process_in_Day.TimebreakS).TotalMinutes
                        If It > Shift_in_Day1.Total_BreakMinute Then
                            Process_in_Day.LateBreak_Total = (It - Shift_in_Day1.Total_BreakMinute).ToString("0")

                            Process_in_Day.M_Note += " [พักเกินที่กำหนด] "
                            Process_in_Day.M_Note2 += " [Break over breaktime] "
                        End If
                    Else
                        ckTimeDBreak = True
                    End If
                Else

                    ckTimeDBreak = True
                End If

            End If

            If ckTimeDBreak Then
                ' Days with either CkTypeLeave_HA or CkTypeLeave_HB set skip the missing-break
                ' deduction.
                If Not (Process_in_Day.CkTypeLeave_HA Or Process_in_Day.CkTypeLeave_HB) Then


                    ' The missing break costs 60, capped at HP_PersonID, and C_inc is the
                    ' remainder. C_incS and C_DecS are written as days-hh:mm, with HP_PersonID per
                    ' day. For example, HP_PersonID 480 and C_Dec 60 give C_DecS "0-01:00" and
                    ' C_incS "0-07:00".
                    Process_in_Day.C_Dec += 60
                    If Process_in_Day.C_Dec > Companysetup.HP_PersonID Then Process_in_Day.C_Dec = Companysetup.HP_PersonID
                    Process_in_Day.C_inc = Companysetup.HP_PersonID - Process_in_Day.C_Dec
                    If Process_in_Day.C_inc < 0 Then Process_in_Day.C_inc = 0
                    If Process_in_Day.C_inc > 0 Then
                        Process_in_Day.C_incS = Process_in_Day.C_inc \ Companysetup.HP_PersonID & "-" & Format((Process_in_Day.C_inc Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format(Process_in_Day.C_inc Mod Companysetup.HP_PersonID Mod 60, "00")
                    Else
                        Process_in_Day.C_incS = ""
                    End If
                    If Process_in_Day.C_Dec > 0 Then
                        Process_in_Day.C_DecS = Process_in_Day.C_Dec \ Companysetup.HP_PersonID & "-" & Format((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format(Process_in_Day.C_Dec Mod Companysetup.HP_PersonID Mod 60, "00")
                    Else
                        Process_in_Day.C_DecS = ""
                    End If
                    Process_in_Day.M_Note += " [ขาดพัก] "
                    Process_in_Day.M_Note2 += " [Missing break] "
                End If
            End If

        End If


        'หาเวลาพัก
        Try
            ' A row in TAP_TmpSpecial replaces the computed LateBreak_Total with its
            ' Late_TimeIn_Break value. A zero or empty value also removes the over-break tags from
            ' both notes. A missing table is ignored by the Try.
            If ds_Table.Tables("TAP_TmpSpecial").Rows.Count > 0 Then

                dr = ds_Table.Tables("TAP_TmpSpecial").Rows(0)
                Process_in_Day.LateBreak_Total = Val(dr("Late_TimeIn_Break") & "")

                If Val(dr("Late_TimeIn_Break") & "") = 0 Then
                    Process_in_Day.M_Note = Process_in_Day.M_Note.Replace("[พักเกินที่กำหนด]", "")
                    Process_in_Day.M_Note2 = Process_in_Day.M_Note2.Replace("[Break over breaktime]", "")
                End If
            End If


        Catch ex As Exception

        End Try

    End Sub


End Class
