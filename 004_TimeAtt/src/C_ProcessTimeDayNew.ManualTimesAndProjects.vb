' Turns a work day's punches into the times and minute counts used for attendance and project pay.
' EditObmevikTime takes the in and out times from a manual entry for the day if there is one, or
' else rounds the machine punches by configured minute bands, and stores them as "HH:mm" in
' SMachine. It then re-rounds both times to hours and half hours to count the minutes left before
' the break (tmp_8) and the minutes worked inside the shift with the break left out (tmp_7).
' workProject sums each project row of the day into the day totals, prices its work and overtime
' minutes, and writes those results back to TAP_WorkProject in one transaction. CVTime_To_Intiger
' turns the "HH:mm" strings into minutes for that pricing.
Option Compare Text

Imports Utility, System.Data.OleDb

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Applies manual times from TAP_ObmevikTime for the work day, or else rounds machine times by
    ''' the TAM_ConfigRoundInOut bands. It sets SMachine(1) and SMachine(2), then tmp_8 and tmp_7.
    ''' With no config row it does nothing.
    ''' </summary>
    Public Function EditObmevikTime(TimeIn1 As DateTime, TimeOut1 As DateTime) As Object
        'Thay doi gio vao, gio ra 
        If ds_Table.Tables("TAM_ConfigRoundInOut").Rows.Count <= 0 Then
        Else
            ' nếu dự án thay đổi giờ ra vào
            Dim Minute_s As Integer = 0
            ' Slots 1 and 2 hold the manual in and out times, and slot 0 is never used; an empty
            ' slot means the machine punch is used instead.
            Dim trimTime(2) As String
            trimTime(1) = ""
            trimTime(2) = ""
            ' Only the first config row is read; its IS/IF/IR and OS/OF/OR columns give start
            ' minute, end minute and replacement minute for four bands.
            dr = ds_Table.Tables("TAM_ConfigRoundInOut").Rows(0)
            ' Only the first entry found for the work day is used.
            draObmevikTime = ds_ck.Tables("TAP_ObmevikTime").Select("  Date_ObmevikTime  = '" & ConvertDateF(Process_in_Day.WorkDay) & "' ")
            If draObmevikTime.Length > 0 Then
                trimTime(1) = Trim(draObmevikTime(0)("TimeIn") & "")
                trimTime(2) = Trim(draObmevikTime(0)("TimeOut") & "")
                ' A stored ":" counts as no manual time, so the machine punch is used.
                If trimTime(1) = ":" Then trimTime(1) = ""
                If trimTime(2) = ":" Then trimTime(2) = ""
            End If
            If trimTime(1) = "" Then
                If TimeIn1 = Nothing Then
                Else
                    ' Rounding is on only when both the start and the end of band 1 are non-zero;
                    ' otherwise the punch is kept as it is.
                    If Val(dr("IS1") & "") <> 0 And Val(dr("IF1") & "") <> 0 Then
                        If Not (TimeIn1.Minute = 0) Then
                            ' The bands are tested in order and the first match wins. If none
                            ' matches, Minute_s stays 0 and the time drops to the full hour. With
                            ' IS1=1, IF1=15, IR1=15, a 07:10 punch becomes 07:15.
                            If (TimeIn1.Minute >= (dr("IS1"))) And (TimeIn1.Minute <= (dr("IF1"))) Then
                                Minute_s = dr("IR1")
                            ElseIf (TimeIn1.Minute >= (dr("IS2"))) And (TimeIn1.Minute <= (dr("IF2"))) Then
                                Minute_s = dr("IR2")
                            ElseIf (TimeIn1.Minute >= (dr("IS3"))) And (TimeIn1.Minute <= (dr("IF3"))) Then
                                Minute_s = dr("IR3")
                            ElseIf (TimeIn1.Minute >= (dr("IS4"))) And (TimeIn1.Minute <= (dr("IF4"))) Then
                                Minute_s = dr("IR4")
                            End If
                            ' The time is cut to the hour and the band minute is added, so a value
                            ' of 60 rolls over into the next hour.
                            Dim D As DateTime = New DateTime(TimeIn1.Year, TimeIn1.Month, TimeIn1.Day, TimeIn1.Hour, 0, 0)
                            TimeIn1 = D.AddMinutes(Minute_s)
                        End If
                    End If
                    ' With no machine in time, SMachine(1) is left unchanged.
                    Process_in_Day.SMachine(1) = Format(TimeIn1, "HH:mm")
                End If
            Else
                Process_in_Day.SMachine(1) = trimTime(1)
            End If
            If trimTime(2) = "" Then
                If Not (TimeOut1 = Nothing) Then
                    If Val(dr("OS1") & "") <> 0 And Val(dr("OF1") & "") <> 0 Then
                        ' This reset keeps a band minute chosen for the in time from being applied
                        ' to the out time.
                        Minute_s = 0
                        If Not (TimeOut1.Minute = 0) Then
                            If (TimeOut1.Minute >= (dr("OS1"))) And (TimeOut1.Minute <= (dr("OF1"))) Then
                                Minute_s = dr("OR1")
                            ElseIf (TimeOut1.Minute >= (dr("OS2"))) And (TimeOut1.Minute <= (dr("OF2"))) Then
                                Minute_s = dr("OR2")
                            ElseIf (TimeOut1.Minute >= (dr("OS3"))) And (TimeOut1.Minute <= (dr("OF3"))) Then
                                Minute_s = dr("OR3")
                            ElseIf (TimeOut1.Minute >= (dr("OS4"))) And (TimeOut1.Minute <= (dr("OF4"))) Then
                                Minute_s = dr("OR4")
                            End If
                            Dim D As DateTime = New DateTime(TimeOut1.Year, TimeOut1.Month, TimeOut1.Day, TimeOut1.Hour, 0, 0)
                            TimeOut1 = D.AddMinutes(Minute_s)
                        End If
                    End If
                    Process_in_Day.SMachine(2) = Format(TimeOut1, "HH:mm")
                End If

            Else
                Process_in_Day.SMachine(2) = trimTime(2)
            End If

            ' These checks use the DateTime arguments, so a manual time only changes SMachine and
            ' not the minute counts below.
            If Not (TimeIn1 = Nothing) And Not (TimeOut1 = Nothing) Then
                If Not (Process_in_Day.ShiftDay = "") Then
                    If TimeOut1 < Shift_in_Day1.TimebreakS Then
                        ' This is the number of minutes between leaving and the break start.
                        ' Leaving at 10:30 with a 12:00 break gives 90.
                        Process_in_Day.tmp_8 = DateDiff(DateInterval.Minute, TimeOut1, Shift_in_Day1.TimebreakS)
                    End If
                End If
            End If

            If Not (TimeIn1 = Nothing) And Not (TimeOut1 = Nothing) Then
                Dim x As DateTime
                Dim y As DateTime
                Dim tmp_m As Integer = 0
                tmp_m = TimeIn1.Minute
                ' Any minutes past the hour push arrival up to the next full hour, so 07:01
                ' becomes 08:00.
                If tmp_m > 0 Then
                    TimeIn1 = New DateTime(TimeIn1.Year, TimeIn1.Month, TimeIn1.Day, TimeIn1.Hour, 0, 0)
                    TimeIn1 = TimeIn1.AddHours(1)
                End If
                tmp_m = TimeOut1.Minute
                ' Departure minutes 1–24 drop to the hour, 25–49 become :30, and 50 or more go up
                ' to the next hour. For example, 16:40 becomes 16:30 and 17:52 becomes 18:00.
                If tmp_m >= 1 And tmp_m <= 24 Then
                    TimeOut1 = New DateTime(TimeOut1.Year, TimeOut1.Month, TimeOut1.Day, TimeOut1.Hour, 0, 0)
                    tmp_m = 0
                End If
                If tmp_m >= 25 And tmp_m <= 49 Then
                    TimeOut1 = New DateTime(TimeOut1.Year, TimeOut1.Month, TimeOut1.Day, TimeOut1.Hour, 30, 0)
                    tmp_m = 0
                End If
                If tmp_m >= 50 Then
                    TimeOut1 = New DateTime(TimeOut1.Year, TimeOut1.Month, TimeOut1.Day, TimeOut1.Hour, 0, 0)
                    TimeOut1 = TimeOut1.AddHours(1)
                    tmp_m = 0
                End If

                ' The first part counts from the later of arrival and shift start up to the
                ' earlier of departure and break start. Arriving at or after the break start moves
                ' x to the break end, which makes that part zero.
                If Not (Process_in_Day.ShiftDay = "") Then
                    x = TimeIn1
                    Process_in_Day.tmp_7 = 0
                    If x <= Shift_in_Day1.TimeIn Then
                        x = Shift_in_Day1.TimeIn
                    End If
                    If x >= Shift_in_Day1.TimebreakS Then
                        x = Shift_in_Day1.TimebreakE
                    End If
                    y = Shift_in_Day1.TimebreakS
                    If TimeOut1 <= y Then
                        y = TimeOut1
                    End If
                    If x < y Then
                        Process_in_Day.tmp_7 = DateDiff(DateInterval.Minute, x, y)
                    End If
                    ' The second part counts from the break end up to departure, held between the
                    ' break end and the shift end. With shift 08:00–17:00, break 12:00–13:00,
                    ' arrival 08:00 and departure 16:00, the two parts are 240 and 180, so tmp_7
                    ' is 420.
                    x = Shift_in_Day1.TimebreakE
                    y = TimeOut1
                    If y >= Shift_in_Day1.TimeOut Then
                        y = Shift_in_Day1.TimeOut
                    End If
                    If y <= Shift_in_Day1.TimebreakE Then
                        y = Shift_in_Day1.TimebreakE
                    End If
                    If x < y Then
                        Process_in_Day.tmp_7 += DateDiff(DateInterval.Minute, x, y)
                    End If
                End If
            End If
        End If
    End Function

    Public Sub workProject() 'ok
        '22/09/2014
        Process_in_Day.OrderShift_in_day = 1
        ' The shift, the order and both notes are set before the row lookup, so they change even
        ' on a day with no project rows.
        Process_in_Day.ShiftDay = "-"
        Process_in_Day.M_Note = ""
        Process_in_Day.M_Note2 = ""

        dra = ds_ck.Tables("TAP_WorkProject").Select("WorkDate_ = '" & ConvertDateF(Process_in_Day.WorkDay) & "'")
        If dra.Length <= 0 Then
        Else
            ' The day totals are cleared once and then added up across all of the day's project
            ' rows.
            Process_in_Day.OTH1 = 0
            Process_in_Day.OTH2 = 0
            Process_in_Day.OTH3 = 0
            Process_in_Day.OTH4 = 0
            Process_in_Day.OTH5 = 0
            Process_in_Day.OTH6 = 0
            Process_in_Day.Special1 = 0
            Process_in_Day.Special2 = 0
            Process_in_Day.Late_Total = 0
            Process_in_Day.C_inc = 0
            ' Every row update goes into one transaction, which is committed after the loop.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            For i As Integer = 0 To dra.Length - 1
                ' The per-row values are cleared so that each row is priced on its own figures.
                TotalDay = 0
                H_Money = 0
                TotalOT(1) = 0
                TotalOT(2) = 0
                TotalOT(3) = 0
                TotalOT(4) = 0
                TotalOT(5) = 0
                TotalOT(6) = 0
                OT_Money = 0

                Process_in_Day.Late_Total += CVTime_To_Intiger(dra(i)("Late_") & "")
                TotalDay = CVTime_To_Intiger(dra(i)("WorkH") & "")
                TotalOT(1) = CVTime_To_Intiger(dra(i)("OT1") & "")
                TotalOT(2) = CVTime_To_Intiger(dra(i)("OT2") & "")
                TotalOT(3) = CVTime_To_Intiger(dra(i)("OT3") & "")
                TotalOT(4) = CVTime_To_Intiger(dra(i)("OT4") & "")
                TotalOT(5) = CVTime_To_Intiger(dra(i)("OT5") & "")
                TotalOT(6) = CVTime_To_Intiger(dra(i)("OT6") & "")

                Process_in_Day.OTH1 += TotalOT(1)
                Process_in_Day.OTH2 += TotalOT(2)
                Process_in_Day.OTH3 += TotalOT(3)
                Process_in_Day.OTH4 += TotalOT(4)
                Process_in_Day.OTH5 += TotalOT(5)
                Process_in_Day.OTH6 += TotalOT(6)

                ' Deduct1 is negated, so Special1 builds up deductions as a negative sum.
                Process_in_Day.Special1 += Val(dra(i)("Deduct1") & "") * (-1)
                Process_in_Day.Special2 += Val(dra(i)("Incom1") & "")
                Process_in_Day.C_inc += TotalDay
                If Process_in_Day.C_inc > 0 Then
                    If Process_in_Day.C_inc = 0 Then
                        Process_in_Day.C_incS = ""
                    Else
                        ' C_incS shows the running work total as "HH:mm"; 510 minutes gives
                        ' "08:30".
                        Process_in_Day.C_incS = Format(Process_in_Day.C_inc \ 60, "00") & ":" & Format(Process_in_Day.C_inc Mod 60, "00")
                    End If
                Else
                    Process_in_Day.C_incS = ""
                End If

                'Tinh tien 
                Dim tmpBaseOTperHour As Double
                Dim baseOTperHourFull As Double
                ' For a "M" salary type, the base is divided by Dayper_Month before use.
                If drEmp("TypeProcessSalary") = "M" Then
                    tmpBaseOTperHour = BaseOTperHour_Minute() / Companysetup.Dayper_Month
                Else
                    tmpBaseOTperHour = BaseOTperHour_Minute()
                End If
                baseOTperHourFull = tmpBaseOTperHour
                ' The rate before this division is kept in baseOTperHourFull and stored in S_M;
                ' the divided rate is the one multiplied by the minute counts.
                tmpBaseOTperHour = tmpBaseOTperHour / Companysetup.HP_PersonID
                H_Money = TotalDay * tmpBaseOTperHour

                ' Each of OT1 to OT5 is weighted by its LoginTime multiplier. OT6 minutes go into
                ' the stored TotalOT sum but not into OT_Money.
                OT_Money = (TotalOT(1) * tmpBaseOTperHour * LoginTime.OT1) + (TotalOT(2) * tmpBaseOTperHour * LoginTime.OT2) + (TotalOT(3) * tmpBaseOTperHour * LoginTime.OT3) + (TotalOT(4) * tmpBaseOTperHour * LoginTime.OT4) + (TotalOT(5) * tmpBaseOTperHour * LoginTime.OT5)

                Try
                    ' The row is found by person, date and No_. The values are added below in the
                    ' same order as the five ? markers: TotalDay, H_Money, TotalOT, OT_Money, S_M.
                    cmdsqlStr = "update TAP_WorkProject set    [TotalDay]=? ," & vbTab &
                                "[H_Money] =? ," & vbTab &
                                "[TotalOT] =? ," & vbTab &
                                "[OT_Money] =?  ,   [S_M] = ?  where PersonId= " & TmpPersonID & " and WorkDate_ ='" & ConvertDate(Process_in_Day.WorkDay) & "' and No_ =" & Val(dra(i)("No_"))

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "F", TotalDay)
                    cExecute.sqlParameter_Value("@p2", "F", H_Money)
                    cExecute.sqlParameter_Value("@p3", "F", TotalOT(1) + TotalOT(2) + TotalOT(3) + TotalOT(4) + TotalOT(5) + TotalOT(6))
                    cExecute.sqlParameter_Value("@p4", "F", OT_Money)
                    cExecute.sqlParameter_Value("@p5", "F", baseOTperHourFull)
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            cExecute.Commit()
        End If
    End Sub

    Public Function CVTime_To_Intiger(ByVal T As String) As Integer
        Dim trimTime() As String
        Try
            ' Splits "HH:mm" into hours and minutes, so "07:45" gives 7*60+45 = 465.
            trimTime = Split(T, ":", -1, CompareMethod.Text)
            CVTime_To_Intiger = Val(trimTime(0) & "") * 60 + Val(trimTime(1) & "")
        Catch ex As Exception
            ' A string with no colon, including an empty one, has no minutes element and returns 0
            ' here.
            CVTime_To_Intiger = 0
        End Try
    End Function


End Class
