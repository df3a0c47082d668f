' Adjusts one person's day of time attendance using the previous day's overtime. CkoldDay_ reads
' yesterday's TAM_TimeDay row. If the six OT columns add up to 360 minutes or more, and the OT
' type is not H or HD, it moves Shift_in_Day1.Sine_Late later and forces Time_in to the shift
' start. It keeps the original values in Ark_TimeIn and Ark_STimeinout and leaves a marker of
' -100, -101 or -102 in Ark_OT2. CkoldDay_OT takes that marker and turns it into a minute count,
' using the two quarter-hour rounding helpers. W_Text and Ck_WriteTextFile send log lines either
' to W1 or to the ErrTxt buffer.
Option Compare Text
Imports System.IO
Imports System.Text
Imports System.Threading
Partial Public Class C_ProcessTimeDayNew


    Public Sub CkoldDay_()
        ' Clearing stops Rows(0) from holding a row left over from an earlier person or day; the
        ' empty Catch ignores any failure here, such as the table not existing before the first
        ' query.
        Try
            ds_ck.Tables("Ark").Clear()
        Catch ex As Exception
        End Try

        ' Looks up the same PersonID on the calendar day before WorkDay, with the date formatted
        ' by M_Num.ConvertDate.
        sqlStr = "SELECT TypeOT,OTHB1, OTHB2, OTHB3, OTHB4, OTHB5, OTHB6, TimeIN, TimeOut, TimeIn_BreakOT, TimeOut_BreakOT  FROM  TAM_TimeDay " & _
          " WHERE (PersonID = " & Process_in_Day.PersonID & ")" & _
          " AND (WorkDay = '" & M_Num.ConvertDate(Process_in_Day.WorkDay.AddDays(-1)) & "') "
        da_ck.GetDataset(ds_ck, sqlStr, "Ark", False)
        Dim prevDayOTMinutes As Double
        If ds_ck.Tables("Ark").Rows.Count > 0 Then
            prevDayOTMinutes = ds_ck.Tables("Ark").Rows(0)("OTHB1") + ds_ck.Tables("Ark").Rows(0)("OTHB2") + ds_ck.Tables("Ark").Rows(0)("OTHB3") + ds_ck.Tables("Ark").Rows(0)("OTHB4") + ds_ck.Tables("Ark").Rows(0)("OTHB5") + ds_ck.Tables("Ark").Rows(0)("OTHB6")
            ' Appending "" turns a DBNull TypeOT into an empty string, and Option Compare Text
            ' makes the match ignore case; days of type H or HD leave today unadjusted.
            If ds_ck.Tables("Ark").Rows(0)("TypeOT") & "" = "H" Or ds_ck.Tables("Ark").Rows(0)("TypeOT") & "" = "HD" Then
                Exit Sub
            End If
            ' Example: 400 minutes of OT with a shift start of 08:00 moves Sine_Late to 10:00.
            ' STimeinout(1) is saved before it is overwritten with -100.
            If prevDayOTMinutes >= 360 And prevDayOTMinutes < 540 Then
                Shift_in_Day1.Sine_Late = Shift_in_Day1.TimeIn.AddMinutes(120)
                Ark_TimeIn = Process_in_Day.Time_in
                Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                Ark_STimeinout = Process_in_Day.STimeinout(1)
                Process_in_Day.STimeinout(1) = -100
                Ark_OT2 = -100
            End If
            ' From 540 to 719 minutes the late threshold moves 4 hours past shift start, and the
            ' marker becomes -101.
            If prevDayOTMinutes >= 540 And prevDayOTMinutes < 720 Then
                Shift_in_Day1.Sine_Late = Shift_in_Day1.TimeIn.AddMinutes(240)
                Ark_TimeIn = Process_in_Day.Time_in
                Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                Ark_STimeinout = Process_in_Day.STimeinout(1)
                Process_in_Day.STimeinout(1) = -100

                Ark_OT2 = -101
            End If

            ' From 720 minutes up, the whole shift is covered: Sine_Late becomes the shift end,
            ' and the marker -102 makes CkoldDay_OT count minutes up to the clock-out.
            If prevDayOTMinutes >= 720 Then
                Shift_in_Day1.Sine_Late = Shift_in_Day1.TimeOut
                Ark_TimeIn = Process_in_Day.Time_in
                Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                Ark_STimeinout = Process_in_Day.STimeinout(1)
                Process_in_Day.STimeinout(1) = -100

                Ark_OT2 = -102
            End If

        End If
    End Sub

    Public Sub CkoldDay_OT(ByVal C As Double)
        If Process_in_Day.Ck_EditRecord = True Then Exit Sub
        ' Example: shift 08:00, Sine_Late 10:00, clock-in 08:37 rounds up to 08:45, giving 75
        ' minutes; a clock-in at or after Sine_Late leaves the marker in Ark_OT2.
        If C = -100 Then
            If Process_in_Day.Time_in <> #12:00:00 AM# Then
                If Process_in_Day.Time_in < Shift_in_Day1.Sine_Late Then
                    If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                        Ark_OT2 = DateDiff("n", Shift_in_Day1.TimeIn, Shift_in_Day1.Sine_Late)
                    Else
                        Ark_OT2 = DateDiff("n", Ark_CutTime_A(Process_in_Day.Time_in), Shift_in_Day1.Sine_Late)
                    End If
                End If
            End If
        End If
        If C = -101 Then
            If Process_in_Day.Time_in <> #12:00:00 AM# Then
                If Process_in_Day.Time_in < Shift_in_Day1.Sine_Late Then
                    If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                        Ark_OT2 = DateDiff("n", Shift_in_Day1.TimeIn, Shift_in_Day1.Sine_Late)
                    Else
                        Ark_OT2 = DateDiff("n", Ark_CutTime_A(Process_in_Day.Time_in), Shift_in_Day1.Sine_Late)
                    End If
                End If
            End If
        End If

        If C = -102 Then
            If Process_in_Day.Time_in <> #12:00:00 AM# Then
                ' OO1 is the end point: the shift end, or the clock-out if that is earlier.
                Dim OO1 As DateTime = Shift_in_Day1.TimeOut
                If Process_in_Day.Time_Out < OO1 Then OO1 = Process_in_Day.Time_Out
                ' When Beforce_Total is positive it is zeroed, and the actual clock-out, rounded
                ' down, becomes the end point, so the count can run past the shift end.
                If Process_in_Day.Beforce_Total > 0 Then
                    Process_in_Day.C_Beforce = 0
                    Process_in_Day.Beforce_Total = 0
                    OO1 = Process_in_Day.Time_Out
                    OO1 = Ark_CutTime_B(OO1)
                End If

                ' Counts minutes worked up to OO1 with the TimebreakS–TimebreakE break left out;
                ' for example, shift 08:00–17:00, break 12:00–13:00 and clock-in 07:50 give 240 +
                ' 240 = 480.
                If Process_in_Day.Time_in < Shift_in_Day1.Sine_Late Then
                    If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                        If OO1 <= Shift_in_Day1.TimebreakS Then
                            Ark_OT2 = DateDiff("n", Shift_in_Day1.TimeIn, OO1)
                        Else
                            Ark_OT2 = DateDiff("n", Shift_in_Day1.TimeIn, Shift_in_Day1.TimebreakS)
                        End If
                        If OO1 >= Shift_in_Day1.TimebreakE Then Ark_OT2 += DateDiff("n", Shift_in_Day1.TimebreakE, OO1)
                    Else
                        If Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
                            If OO1 <= Shift_in_Day1.TimebreakS Then
                                Ark_OT2 = DateDiff("n", Ark_CutTime_A(Process_in_Day.Time_in), OO1)
                            Else
                                Ark_OT2 = DateDiff("n", Ark_CutTime_A(Process_in_Day.Time_in), Shift_in_Day1.TimebreakS)
                            End If
                            If OO1 >= Shift_in_Day1.TimebreakE Then Ark_OT2 += DateDiff("n", Shift_in_Day1.TimebreakE, OO1)
                        Else
                            ' A clock-in during the break counts only from the break end; a
                            ' clock-in after the break counts from its rounded-up time.
                            If Process_in_Day.Time_in < Shift_in_Day1.TimebreakE Then
                                If OO1 >= Shift_in_Day1.TimebreakE Then Ark_OT2 = DateDiff("n", Shift_in_Day1.TimebreakE, OO1)

                            Else
                                If OO1 >= Shift_in_Day1.TimebreakE Then Ark_OT2 = DateDiff("n", Ark_CutTime_A(Process_in_Day.Time_in), OO1)
                            End If
                        End If
                    End If
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Rounds up to the next quarter hour and drops the seconds: 08:01 becomes 08:15, 08:46 becomes
    ''' 09:00, and 08:00:30 stays 08:00.
    ''' </summary>
    Public Function Ark_CutTime_A(ByVal i As DateTime) As DateTime
        Dim t As New DateTime(i.Year, i.Month, i.Day, i.Hour, 0, 0)
        If i.Minute >= 1 And i.Minute <= 15 Then t = t.AddMinutes(15)
        If i.Minute >= 16 And i.Minute <= 30 Then t = t.AddMinutes(30)
        If i.Minute >= 31 And i.Minute <= 45 Then t = t.AddMinutes(45)
        If i.Minute >= 46 Then t = t.AddHours(1)
        Ark_CutTime_A = t

    End Function
    ''' <summary>
    ''' Rounds down to the quarter hour: 17:44 becomes 17:30. The AddMinutes(0) line keeps minutes
    ''' 1–14 on the hour.
    ''' </summary>
    Public Function Ark_CutTime_B(ByVal i As DateTime) As DateTime
        Dim t As New DateTime(i.Year, i.Month, i.Day, i.Hour, 0, 0)

        If i.Minute >= 1 And i.Minute <= 14 Then t = t.AddMinutes(0)
        If i.Minute >= 15 And i.Minute <= 29 Then t = t.AddMinutes(15)
        If i.Minute >= 30 And i.Minute <= 44 Then t = t.AddMinutes(30)
        If i.Minute >= 45 Then t = t.AddMinutes(45)
        Ark_CutTime_B = t
    End Function

    ''' <summary>
    ''' Prefixes the line with TmpPersonName; any error raised while writing is swallowed.
    ''' </summary>
    Public Sub W_Text(ByVal Wt As String)
        Try
            Ck_WriteTextFile(TmpPersonName & "   " & Wt)
        Catch ex As Exception
        End Try

    End Sub

    Public Sub Ck_WriteTextFile(ByVal LText As String)
        ' When LoginTime.security_Ck24 and the employee's ck3G2S flag are both set, lines
        ' containing the TMsg text named here are not written.
        If LoginTime.security_Ck24 And drEmp("ck3G2S") = True Then
            If InStr(LText, TMsg.ไม่พบการตั้งกะงาน) > 0 Then
                Exit Sub
            End If
        End If

        ' Lines go to the W1 writer unless noTempFile is set; in that case they collect in ErrTxt,
        ' each on its own new line.
        If Not noTempFile Then
            W1.WriteLine(LText)
        Else
            ErrTxt.Append(vbCrLf & LText)
        End If
    End Sub

End Class
