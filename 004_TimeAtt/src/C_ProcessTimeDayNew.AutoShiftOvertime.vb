' Works out one day's overtime and worked minutes for a shift and posts them through
' Cal_OT_person. CalOTH picks an overtime window T1–T2 in one of two ways: from an automatic limit
' (LimitOTAUTO or the shift's required hours), or from the day's request row in TAP_OTNormal. It
' then clamps that window to the scans and shift start and splits the span into overtime ("B1")
' and worked minutes ("H"). For process type 41 it adds early-arrival overtime from
' CalOTHBeforceTimeIn, which can also set ckotFmet, while CalOTLamptan separately adds a fixed
' bonus to one OTA bucket. All three read and write the shared Process_in_Day and Shift_in_Day1,
' so these must already hold the day's data, and Option Compare Text makes every string test below
' ignore case.
Option Compare Text
Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Needs both scans. Within the method, temp is the overtime cap in minutes, arr(1) is the span
    ''' being measured, arr(2) is the required minutes and arr(3) is the break minutes.
    ''' </summary>
    Public Sub CalOTH(ByVal Tdate As Date)
        Dim tempTypeOT, Typecompare As String
        Dim workedMinutes, temp As Integer
        Dim arrTemp() As String
        Dim arr(4) As Integer
        tempTypeOT = ""
        Dim T1 As DateTime
        Dim T2 As DateTime
        ' Any missing or flagged-missing time-in or time-out ends the method before anything is
        ' posted.
        If Process_in_Day.CkTimeIn = False Then Exit Sub
        If Process_in_Day.CkNO_TimeIn Then Exit Sub
        If Process_in_Day.CkTimeOut = False Then Exit Sub
        If Process_in_Day.CkNO_TimeOut Then Exit Sub

        ' Both shift strings are "H:mm" values turned into minutes, e.g. "08:00" gives 480 and
        ' "01:00" gives 60.
        arrTemp = Split(Shift_in_Day1.Time_countHour, ":")                          '270524 1700 am
        arr(2) = Val(arrTemp(0)) * 60 + Val(arrTemp(1))                             'OT
        arrTemp = Split(Shift_in_Day1.Total_Break, ":")         '181023             8h break
        arr(3) = Val(arrTemp(0)) * 60 + Val(arrTemp(1))
        temp = 0
        ' With an automatic limit, the window starts as the whole shift and the cap is the limit,
        ' unless a request row for the day replaces the cap with its OT_ToTalTime.
        If LimitOTAUTO > 0 Then
            temp = LimitOTAUTO
            T1 = Shift_in_Day1.TimeIn
            T2 = Shift_in_Day1.TimeOut
            ' Both ends of the range are Tdate, so only that day's rows match, further narrowed by
            ' the CkOTNormal_Hospital text. Only row 0 is ever read.
            draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("(OT_Date  >='" &
                                         ConvertDateF(Tdate) & "' AND OT_Date  <= '" & ConvertDateF(Tdate) & "') " & CkOTNormal_Hospital)
            If draOTNormal.Length > 0 Then
                dr = draOTNormal(0)
                arrTemp = Split(draOTNormal(0)("OT_ToTalTime"), ":")
                temp = Val(arrTemp(0)) * 60 + Val(arrTemp(1))
                tempTypeOT = dr("typeOT") & ""
            End If
        Else
            draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("  (OT_Date  >= '" &
                                        ConvertDateF(Tdate) & "' AND OT_Date  <= '" & ConvertDateF(Tdate) & "')" & CkOTNormal_Hospital)
            'CHECK TH
            If draOTNormal.Length <= 0 Then
                ' Without a request row, only types 333 (which also needs Sine_Late set) and 352
                ' go on, using the shift's required hours as the limit.
                If LoginTime.TypeProcess = 333 Then
                    If Shift_in_Day1.ckCalOTAutoShift = True Then
                        If Shift_in_Day1.Sine_Late <> DateTime.MinValue Then
                            Try
                                arrTemp = Split(Shift_in_Day1.Time_countHour, ":")              'OT
                                ' LimitOTAUTO is not local, so this value outlives the call and
                                ' also makes the block after OT2 run.
                                LimitOTAUTO = Val(arrTemp(0)) * 60 + Val(arrTemp(1))
                                T1 = Shift_in_Day1.TimeIn
                                T2 = Shift_in_Day1.TimeOut
                                temp = LimitOTAUTO
                            Catch ex As Exception
                                ' A parse failure skips to the 352 check instead of leaving the
                                ' method.
                                GoTo OT1
                            End Try
                            GoTo OT2
                        End If
                    End If
OT1:
                End If

                If LoginTime.TypeProcess = 352 Then
                    If Shift_in_Day1.ckCalOTAutoShift Then
                        Try
                            arrTemp = Split(Shift_in_Day1.Time_countHour, ":")  'OT
                            LimitOTAUTO = Val(arrTemp(0)) * 60 + Val(arrTemp(1))
                            T1 = Shift_in_Day1.TimeIn
                            T2 = Shift_in_Day1.TimeOut
                            temp = LimitOTAUTO
                        Catch ex As Exception
                            GoTo OT3
                        End Try
                        GoTo OT2
OT3:
                    End If
                End If
                ' Every other day without a request row posts no overtime.
                Exit Sub
            End If
            'CHECK lai
            dr = draOTNormal(0)
            arrTemp = Split(draOTNormal(0)("OT_ToTalTime"), ":")
            temp = Val(arrTemp(0)) * 60 + Val(arrTemp(1))
            tempTypeOT = dr("typeOT") & ""
            ' A start of "00:00" means the request carries no fixed window; that case is handled
            ' from the Else below, with the window sized from temp.
            If dr("OT_TimeS") <> "00:00" Then
                ' Zero-padded "HH:mm" strings compare in the same order as the times they show, so
                ' this string test orders the request start against the shift start.
                Typecompare = Format(Shift_in_Day1.TimeIn, "HH:mm")
                If dr("OT_TimeS") > Typecompare Then
                    Dim T3 As DateTime
                    T3 = Tdate.AddDays(1)
                    T1 = CDateTime(T3.AddDays(-1), dr("OT_TimeS"))
                Else
                    T1 = CDateTime(Tdate, dr("OT_TimeS"))
                End If
                ' A start between SinceIn and the shift start is pulled up to the shift start. An
                ' earlier one is taken as the next day, e.g. a 02:00 start on a 20:00 shift
                ' becomes 02:00 the next morning.
                If T1 > Shift_in_Day1.SinceIn And T1 < Shift_in_Day1.TimeIn Then
                    T1 = Shift_in_Day1.TimeIn
                ElseIf T1 < Shift_in_Day1.TimeIn Then

                    'TH 1
                    T1 = T1.AddDays(1)
                End If
                ' An end not after the start crosses midnight, e.g. 22:00–02:00 puts T2 at 02:00
                ' on the day after T1.
                If dr("OT_TimeS") >= dr("OT_TimeE") Then
                    T2 = CDateTime(T1.AddDays(1), dr("OT_TimeE"))
                Else
                    T2 = CDateTime(T1, dr("OT_TimeE"))
                End If
                ' These request details are copied onto the day whatever the process type. The
                ' blocks below add type-specific fields.
                Process_in_Day.ID_JobOT = Val(draOTNormal(0)("ID_JobOT") & "")

                Process_in_Day.Type_OT = draOTNormal(0)("Type_OT")
                Process_in_Day.CKRequestOT = True
                If LoginTime.TypeProcess = 69 Then
                    Process_in_Day.CM2_User = Val(draOTNormal(0)("Cmb2id") & "")
                    Process_in_Day.Doc_Cm2_Dep_Manager = Val(draOTNormal(0)("DocId") & "")

                End If
                If LoginTime.TypeProcess = EmName_VB.P85_Galmeno Or LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Then
                    Process_in_Day.CM2_User = Val(draOTNormal(0)("Cmb2id") & "")
                    Process_in_Day.TimeOT = draOTNormal(0)("OT_TimeS") & "-" & draOTNormal(0)("OT_TimeE")
                    ' MemoTimeOT receives the request total in minutes, or "0" if OT_ToTalTime
                    ' cannot be split and read.
                    Try
                        arrTemp = Split(draOTNormal(0)("OT_ToTalTime"), ":")
                        Process_in_Day.MemoTimeOT = ((Val(arrTemp(0)) * 60) + (Val(arrTemp(1))))
                    Catch ex As Exception
                        Process_in_Day.MemoTimeOT = "0"
                    End Try
                End If
                If LoginTime.TypeProcess = EmName_VB.P133_TorroNex Then
                    Process_in_Day.CM2_User = drEmp("Cmb2ID")
                    Process_in_Day.TimeOT = draOTNormal(0)("OT_TimeS") & "-" & draOTNormal(0)("OT_TimeE")

                    Process_in_Day.MemoTimeOT = draOTNormal(0)("OT_comment") & ""
                End If

                ' When the day is typed "N" and the request is "E", overtime may only begin after
                ' the normal day has been worked.
                If Process_in_Day.TypeOT = "N" Then
                    If dr("TypeOT") = "E" Then
                        Select Case LoginTime.TypeProcess
                            Case 278   'type 2
                                Dim T3 As DateTime
                                Dim T4 As DateTime
                                T3 = T1
                                T4 = T2
                                T1 = Process_in_Day.Time_in
                                If T1 < Shift_in_Day1.TimeIn Then
                                    T1 = Shift_in_Day1.TimeIn
                                End If
                                ' With shift start 08:00, a 07:50 scan, 480 required and 60 break,
                                ' overtime cannot start before 17:00. A 17:00–20:00 request with a
                                ' 19:30 out scan gives temp 150.
                                If T3 < T1.AddMinutes(arr(2) + arr(3)) Then
                                    T3 = T1.AddMinutes(arr(2) + arr(3))
                                End If
                                If T4 > Process_in_Day.Time_Out Then
                                    T4 = Process_in_Day.Time_Out
                                End If
                                If T3 < T4 Then
                                    temp = DateDiff(DateInterval.Minute, T3, T4)
                                Else
                                    temp = 0
                                End If
                            ' Other process types only move the start to the later of time-in and
                            ' shift start, keeping the request end.
                            Case Else
                                T1 = Process_in_Day.Time_in
                                If T1 < Shift_in_Day1.TimeIn Then
                                    T1 = Shift_in_Day1.TimeIn
                                End If
                        End Select
                    End If
                End If
            Else
                ' Window sized from the cap, e.g. start 08:00 with temp 120, 480 required and 60
                ' break gives T2 at 19:00.
                T1 = Process_in_Day.Time_in
                If T1 < Shift_in_Day1.TimeIn Then
                    T1 = Shift_in_Day1.TimeIn
                End If
                T2 = T1.AddMinutes(temp + arr(2) + arr(3))
            End If
        End If
OT2:
        ' Only the limit-driven paths get here with LimitOTAUTO above zero. They rebuild T2 from
        ' T1 so the window holds the normal day, the break and the overtime.
        If LimitOTAUTO > 0 Then
            If Process_in_Day.TypeOT = "N" Then
                ' Type 105 measures from whichever is later, the window start or the actual
                ' time-in.
                If LoginTime.TypeProcess = 105 Then
                    If Process_in_Day.Time_in <= T1 Then
                        T2 = T1.AddMinutes(arr(2) + arr(3) + temp)
                    Else
                        T2 = Process_in_Day.Time_in.AddMinutes(arr(2) + arr(3) + temp)  '200824             8h break
                    End If
                Else
                    T2 = T1.AddMinutes(arr(2) + arr(3) + temp)  '200824             8h break
                End If
            Else
                ' temp differs from LimitOTAUTO only when a request row replaced it, and then the
                ' window is just the requested minutes.
                If temp <> LimitOTAUTO Then
                    T2 = T1.AddMinutes(temp)
                Else
                    T2 = T1.AddMinutes(arr(2) + arr(3) + temp)  '200824             8h break
                End If
            End If

        End If

        Cal_OT_person.New_OTC_Hour(Shift_in_Day1, Tdate)
        ' Early or on-time arrivals count from the shift start at the earliest. Late arrivals
        ' count from their time-in, except where 333 and 352 reset it.
        If Shift_in_Day1.TimeIn >= Process_in_Day.Time_in Then
            If T1 < Shift_in_Day1.TimeIn Then
                T1 = Shift_in_Day1.TimeIn
            End If
        Else 'TH 2
            If T1 < Process_in_Day.Time_in Then T1 = Process_in_Day.Time_in
            ' For 333, arriving at or after Sine_Late puts the start back to the shift start.
            If LoginTime.TypeProcess = 333 Then
                If Shift_in_Day1.Sine_Late <> DateTime.MinValue Then
                    If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late Then
                        T1 = Shift_in_Day1.TimeIn
                    End If
                End If
            End If
            ' Here time-in is already after the shift start, so for 352 "N" days start at the
            ' shift start and other days start at the time-in.
            If LoginTime.TypeProcess = 352 Then
                If Shift_in_Day1.TimeOut <> DateTime.MinValue Then
                    T1 = Shift_in_Day1.TimeIn
                    If Process_in_Day.TypeOT = "N" Then
                    ElseIf Process_in_Day.Time_in > Shift_in_Day1.TimeIn Then
                        T1 = Process_in_Day.Time_in
                    End If
                End If
            End If
        End If
        ' Overtime never runs past the out scan.
        If T2 > Process_in_Day.Time_Out Then
            T2 = Process_in_Day.Time_Out
        End If
        arr(1) = DateDiff(DateInterval.Minute, T1, T2)
        ' A request on an "N" day counts only what lies beyond required plus break. workedMinutes
        ' stays 0, so "H" gets nothing from this path.
        If draOTNormal.Length > 0 And Process_in_Day.TypeOT = "N" Then
            arr(1) = arr(1) - (arr(2) + arr(3))       '200824             8h break
        Else
            ' workedMinutes is the worked value sent as "H". It becomes the full required minutes once the
            ' span exceeds required plus break.
            If arr(1) > arr(2) + arr(3) Then              '200824             8h break
                workedMinutes = arr(2)                            'OT
            ElseIf LoginTime.TypeProcess = 5 Then
                If arr(1) > arr(2) Then       'OT
                    workedMinutes = arr(2)                        'OT
                Else
                    workedMinutes = arr(1)
                End If
            ElseIf LoginTime.TypeProcess = 36 Then
                If arr(1) > arr(2) Then       'OT
                    workedMinutes = arr(2)                        'OT
                Else
                    workedMinutes = arr(1)
                End If
            ElseIf LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 5 Then
                arr(4) = 0
                Try
                    arrTemp = Split(Shift_in_Day1.Start_Break, ":")     '180922
                    arr(4) = Val(arrTemp(0)) * 60 + Val(arrTemp(1))
                Catch ex As Exception

                End Try
                If arr(4) > 0 Then
                    If arr(1) > arr(4) Then
                        If arr(1) > arr(4) + arr(3) Then    '200824             8h break
                            ' Past the break point plus the break, the break is taken off the
                            ' span. Inside the break it counts only up to the break point.
                            workedMinutes = arr(1) - arr(3)         '200824             8h break
                        Else
                            workedMinutes = arr(4)
                        End If
                    Else
                        workedMinutes = arr(1)
                    End If
                Else
                    ' With 480 required and 60 break, a 300-minute span gives 240, a 320 span
                    ' gives 260 and a 200 span gives 200.
                    If arr(1) > arr(2) / 2 Then           'OT
                        '200824             8h break
                        If arr(1) > (arr(2) / 2) + arr(3) Then
                            workedMinutes = arr(1) - arr(3)       '200824             8h break
                        Else
                            workedMinutes = (arr(2) / 2)          'OT
                        End If
                    Else
                        workedMinutes = arr(1)
                    End If
                End If
            Else
                ' Same half-day rule. Half of an odd requirement is rounded when stored, e.g. 485
                ' gives 242.5, stored as 242.
                If arr(1) > arr(2) / 2 Then           'OT
                    '200824             8h break
                    If arr(1) > (arr(2) / 2) + arr(3) Then
                        workedMinutes = arr(1) - arr(3)       '200824             8h break
                    Else
                        workedMinutes = (arr(2) / 2)          'OT
                    End If
                Else
                    workedMinutes = arr(1)
                End If
            End If
            ' For limit-driven days the cap grows by required plus break, while arr(1) on the next
            ' line loses them.
            If LimitOTAUTO > 0 Then
                temp = temp + arr(2) + arr(3)             '200824             8h break
            End If
            arr(1) = arr(1) - arr(2) - arr(3)             '200824             8h break
        End If
        ' The cap is applied last, so no path posts more overtime than temp.
        If arr(1) > temp Then
            arr(1) = temp
        End If
        ' Type 41 also counts minutes arrived before the shift start, after the cap.
        If LoginTime.TypeProcess = 41 Then
            arr(1) = arr(1) + CalOTHBeforceTimeIn(tempTypeOT)
        End If
        ' Overtime is posted under "B1" and worked minutes under "H".
        Cal_OT_person.Cal_ROT_Hour(arr(1), Process_in_Day, "B1", Companysetup)
        Cal_OT_person.Cal_ROT_HourA(workedMinutes, Process_in_Day, "H", Companysetup)

    End Sub
    ''' <summary>
    ''' Returns early-arrival minutes. Up to ckMoveBeforce gives 0 and above ckMoveLate gives
    ''' ckMoveLate. From half of ckMoveLate up to that plus 60 gives the half, and other values lose
    ''' 60. With 30 and 240: 300 gives 240, 150 gives 120, 200 gives 140 and 90 gives 30.
    ''' </summary>
    Function CalOTHBeforceTimeIn(ByVal ckt As String) As Integer
        CalOTHBeforceTimeIn = 0
        If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
            CalOTHBeforceTimeIn = DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Shift_in_Day1.TimeIn)
            If CalOTHBeforceTimeIn <= Shift_in_Day1.ckMoveBeforce Then
                CalOTHBeforceTimeIn = 0
            ElseIf CalOTHBeforceTimeIn > Shift_in_Day1.ckMoveLate Then
                CalOTHBeforceTimeIn = Shift_in_Day1.ckMoveLate
                ' Hitting the cap at or beyond Special_Minute copies Special3 into Special1.
                If Val(Shift_in_Day1.Special_Minute & "") > 0 And Process_in_Day.Special3 > 0 Then
                    If CalOTHBeforceTimeIn >= Val(Shift_in_Day1.Special_Minute & "") Then
                        Process_in_Day.Special1 = Process_in_Day.Special3
                    End If
                End If
            ElseIf CalOTHBeforceTimeIn >= Shift_in_Day1.ckMoveLate / 2 And CalOTHBeforceTimeIn <= Shift_in_Day1.ckMoveLate / 2 + 60 Then
                CalOTHBeforceTimeIn = Shift_in_Day1.ckMoveLate / 2
            Else
                CalOTHBeforceTimeIn = CalOTHBeforceTimeIn - 60
            End If
        End If
        ' A request type of "S" or "s" with any early minutes sets the shared ckotFmet to "N".
        If ckt = "S" And CalOTHBeforceTimeIn > 0 Then
            ckotFmet = "N"
        End If
    End Function
    ''' <summary>
    ''' Returns False when there is no time-in, no configuration or any failure, and True otherwise,
    ''' even if nothing was added.
    ''' </summary>
    Function CalOTLamptan() As Boolean
        CalOTLamptan = False
        Try
            Dim ArrCkOT() As DateTime
            ReDim ArrCkOT(4)
            Dim T As Integer
            Dim Tempj As Integer
            T = 0
            Tempj = 0
            'value Tempj
            '1 OT1
            '2 OT2
            '3 OT3
            '4 OT4
            '5 OT5
            If Process_in_Day.Time_in = DateTime.MinValue Then Exit Function
            Dim TextSplits() As String
            ' LamptanOT is comma-separated. Fields 0–1 are the first window, 2 its rate and 6 its
            ' minutes. Fields 3–4 are the second window, 5 its rate and 7 its minutes. All times
            ' are placed on the shift-start date.
            TextSplits = Split(Shift_in_Day1.LamptanOT, ",")
            If Trim(TextSplits(0) & "") = "" Or Trim(TextSplits(0) & "") = ":" Then Exit Function
            ArrCkOT(1) = CDateTime(Shift_in_Day1.TimeIn.Date, TextSplits(0)) 'time 18:00
            ArrCkOT(2) = CDateTime(Shift_in_Day1.TimeIn.Date, TextSplits(1)) 'time 06:00
            ' The first window tests only its end, so any time-in up to field 1 qualifies. The
            ' second window is tried only otherwise, and its ends are inclusive.
            If Process_in_Day.Time_in <= ArrCkOT(2) Then
                ' A rate equal to several LoginTime.OT values takes the last match. A rate
                ' matching none leaves T at 0, so nothing is added.
                If Val(TextSplits(2)) = LoginTime.OT1 Then T = 1
                If Val(TextSplits(2)) = LoginTime.OT2 Then T = 2
                If Val(TextSplits(2)) = LoginTime.OT3 Then T = 3
                If Val(TextSplits(2)) = LoginTime.OT4 Then T = 4
                If Val(TextSplits(2)) = LoginTime.OT5 Then T = 5
                Tempj = Val(TextSplits(6)) '00:15
            Else
                ' Empty or ":" in field 3 disables the second window.
                If Trim(TextSplits(3) & "") = "" Or Trim(TextSplits(3) & "") = ":" Then
                Else
                    ArrCkOT(3) = CDateTime(Shift_in_Day1.TimeIn.Date, TextSplits(3)) '22:00
                    ArrCkOT(4) = CDateTime(Shift_in_Day1.TimeIn.Date, TextSplits(4)) '23:59
                    If Process_in_Day.Time_in >= ArrCkOT(3) And Process_in_Day.Time_in <= ArrCkOT(4) Then
                        If Val(TextSplits(5)) = LoginTime.OT1 Then T = 1
                        If Val(TextSplits(5)) = LoginTime.OT2 Then T = 2
                        If Val(TextSplits(5)) = LoginTime.OT3 Then T = 3
                        If Val(TextSplits(5)) = LoginTime.OT4 Then T = 4
                        If Val(TextSplits(5)) = LoginTime.OT5 Then T = 5
                        Tempj = Val(TextSplits(7)) '00:15
                    End If
                End If
            End If
            ' The bonus goes into both the OTA and the OTA_I counter of the chosen rate.
            Select Case T
                Case 1
                    Process_in_Day.OTA1 = Process_in_Day.OTA1 + Tempj
                    Process_in_Day.OTA_I1 = Process_in_Day.OTA_I1 + Tempj
                Case 2
                    Process_in_Day.OTA2 = Process_in_Day.OTA2 + Tempj
                    Process_in_Day.OTA_I2 = Process_in_Day.OTA_I2 + Tempj
                Case 3
                    Process_in_Day.OTA3 = Process_in_Day.OTA3 + Tempj
                    Process_in_Day.OTA_I3 = Process_in_Day.OTA_I3 + Tempj
                Case 4
                    Process_in_Day.OTA4 = Process_in_Day.OTA4 + Tempj
                    Process_in_Day.OTA_I4 = Process_in_Day.OTA_I4 + Tempj
                Case 5
                    Process_in_Day.OTA5 = Process_in_Day.OTA5 + Tempj
                    Process_in_Day.OTA_I5 = Process_in_Day.OTA_I5 + Tempj
            End Select
        Catch ex As Exception
            Exit Function
        End Try
        CalOTLamptan = True
    End Function
End Class
