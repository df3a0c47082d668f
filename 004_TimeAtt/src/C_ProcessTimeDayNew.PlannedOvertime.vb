' Option Compare Text makes string comparisons case-insensitive, which affects checks such as
' TypeOT = "N" and the "HH:mm" comparisons below. This partial class works out a day's attendance
' from raw punches. AddTime_ fills the in, out and break times on Process_in_Day. CalOTPLan_Apex
' and CalOTPLan_ALNONO turn the day's TAP_OTNormal planned-overtime rows into OTP minutes through
' Cal_OT_person.Cal_ROT_Plan. CalSP4_Met copies the special value and folds extra wages once the
' OT totals are known.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Reads the punches in draTime to set Process_in_Day.Time_in, Time_Out, TimebreakS and
    ''' TimebreakE. It only assigns values when enough rows match, so fields that get no match keep
    ''' whatever they held before the call.
    ''' </summary>
    Public Sub AddTime_()
        If draTime IsNot Nothing Then
            Dim dt As DataView
            If draTime.Length <= 0 Then
                ' An empty punch array still gets a view with the TAP_TimeInOut schema, so the
                ' filter and sort below run without error and simply match no rows.
                dt = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone)
            Else
                dt = New DataView(draTime.CopyToDataTable)
            End If
            ' Only punches with ID_SInOut > 0 inside the window are kept. The window runs from
            ' this shift's SinceIn to the next shift's SinceIn, both ends inclusive.
            dt.RowFilter = " ID_SInOut > 0 and " & " DateInOuT>= " & ConvertDateTimeRowFilter(Shift_in_Day1.SinceIn) & _
                "   and " & " DateInOuT<= " & ConvertDateTimeRowFilter(Shift_in_Day2.SinceIn) & " "
            dt.Sort = "DateInOuT Asc"
            ' The earliest punch becomes the clock-in time.
            If dt.Count > 0 Then Process_in_Day.Time_in = dt(0)("DateInOuT")
            dt.Sort = "DateInOuT Desc"
            ' A clock-out is set only when at least two punches exist, so a single punch leaves
            ' Time_Out unset rather than equal to Time_in.
            If dt.Count > 1 Then Process_in_Day.Time_Out = dt(0)("DateInOuT")
            If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                ' This filter replaces the first one. It keeps only the punches strictly between
                ' clock-in and clock-out, which are read as break punches.
                dt.RowFilter = " ID_SInOut > 0 and " & " DateInOuT > " & ConvertDateTimeRowFilter(Process_in_Day.Time_in) & _
                "   and " & " DateInOuT <  " & ConvertDateTimeRowFilter(Process_in_Day.Time_Out) & " "
                dt.Sort = "DateInOuT Asc"
                If dt.Count > 0 Then Process_in_Day.TimebreakS = dt(0)("DateInOuT")
                dt.Sort = "DateInOuT Desc"
                ' As with clock-in and clock-out, the break end needs two or more inner punches.
                ' With only one, the break has a start but no end.
                If dt.Count > 1 Then Process_in_Day.TimebreakE = dt(0)("DateInOuT")
            End If
            If Process_in_Day.TimebreakS = Nothing Then
                Process_in_Day.STimeinout(3) = 0
                Process_in_Day.BeforceBreak_Total = 0
            Else
            End If
            If Process_in_Day.TimebreakE = Nothing Then
                Process_in_Day.STimeinout(4) = 0
                Process_in_Day.LateBreak_Total = 0
            End If
            If Process_in_Day.TimebreakS = Nothing Then Process_in_Day.STimeinout(3) = Nothing
            If Process_in_Day.TimebreakE = Nothing Then Process_in_Day.STimeinout(4) = Nothing

            ' LeavestrP is read as space-separated "HH:mm" start/end pairs, so only even token
            ' counts from 2 to 14 are handled. For example, "08:00 12:00 13:00 17:00" gives two
            ' windows.
            Dim s() As String = LeavestrP.Split(" ")
            If s.Length = 2 Or s.Length = 4 Or s.Length = 6 Or s.Length = 8 Or s.Length = 10 Or s.Length = 12 Or s.Length = 14 Then
                Dim k As Integer
                For k = 0 To s.Length - 1

                    Dim TimeSt() As String = s(k).Split(":")
                    Dim dateS As New Date(Process_in_Day.TimebreakS.Year, Process_in_Day.TimebreakS.Month, Process_in_Day.TimebreakS.Day, CInt(TimeSt(0)), CInt(TimeSt(1)), 0)
                    ' The loop counter is advanced inside the body so that each pass uses one
                    ' start token and one end token.
                    k = k + 1
                    TimeSt = s(k).Split(":")
                    Dim dateE As New Date(Process_in_Day.TimebreakS.Year, Process_in_Day.TimebreakS.Month, Process_in_Day.TimebreakS.Day, CInt(TimeSt(0)), CInt(TimeSt(1)), 0)
                    ' The search stops at the first window that contains the break-start punch,
                    ' with both bounds inclusive.
                    If Process_in_Day.TimebreakS >= dateS And Process_in_Day.TimebreakS <= dateE Then
                        Exit For
                    End If
                Next

            End If
        End If
    End Sub
    ''' <summary>
    ''' Both steps swallow their own exceptions, so a failure in the first still lets the wage
    ''' folding run.
    ''' </summary>
    Public Sub CalSP4_Met()
        Try
            ' Val(x & "") makes an empty Special_Minute count as 0, which turns this rule off.
            ' Otherwise Special3 is copied into Special1 when OTB1-6 plus OTA1-6 reach the
            ' threshold. For example, a threshold of 120 with 90 minutes before and 45 after (135)
            ' qualifies.
            If Val(Shift_in_Day1.Special_Minute & "") > 0 And Process_in_Day.Special3 > 0 And (Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6 + (Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6)) >= Val(Shift_in_Day1.Special_Minute & "") Then
                Process_in_Day.Special1 = Process_in_Day.Special3
            End If
        Catch ex As Exception
        End Try
        Try
            ' For shifts whose Shift_Type is false, over-OT wages are added into OT wages and then
            ' cleared, so a second call adds nothing more.
            If Not Shift_in_Day1.Shift_Type Then
                If Process_in_Day.Day_Wages_OverOT > 0 Then
                    Process_in_Day.Day_WagesOT = Process_in_Day.Day_WagesOT + Process_in_Day.Day_Wages_OverOT
                    Process_in_Day.Day_Wages_OverOT = 0
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clears OTP1-5, then fills them from the TAP_OTNormal rows dated TDate. The path depends on
    ''' TypeOT: "N" uses the separate start ('S') and end ('E') plan rows, while any other type uses
    ''' only the 'S' row against the actual punches.
    ''' </summary>
    Public Sub CalOTPLan_Apex(ByVal TDate As Date)
        Process_in_Day.OTP1 = 0
        Process_in_Day.OTP2 = 0
        Process_in_Day.OTP3 = 0
        Process_in_Day.OTP4 = 0
        Process_in_Day.OTP5 = 0
        If Process_in_Day.TypeOT = "N" Then
            draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='S' and " & _
                                    " (OT_Date  >= '" & ConvertDateF(TDate) & "' AND OT_Date  <= '" & ConvertDateF(TDate) & "')" & CkOTNormal_Hospital)
            If draOTNormal.Length > 0 Then
                dr = draOTNormal(0)
                Dim ShiftTimeIn As String = Format(Shift_in_Day1.TimeIn, "HH:mm")
                Dim TimeI, TimeS, TimeE As DateTime
                ' Adding a day and then subtracting it gives TDate again, so both branches anchor
                ' OT_TimeS to TDate.
                If dr("OT_TimeS") > ShiftTimeIn Then
                    Dim d As Date = TDate.AddDays(1)
                    TimeS = CDateTime(d.AddDays(-1), dr("OT_TimeS"))
                Else
                    TimeS = CDateTime(TDate, dr("OT_TimeS"))
                End If
                TimeI = Shift_in_Day1.TimeIn
                ' Without a clock-in there is no pre-shift OT to measure, so the code jumps
                ' straight to the end-of-shift plan.
                If Process_in_Day.Time_in = Nothing Then GoTo l1
                If Process_in_Day.Time_in <= TimeS Then
                    TimeS = Process_in_Day.Time_in
                Else
                    TimeS = Process_in_Day.Time_in
                End If
                ' Pre-shift OT runs from the clock-in to the shift's TimeIn. A clock-in at or
                ' after shift start gives none.
                If TimeS >= TimeI Then GoTo l1
                Cal_OT_person.Cal_ROT_Plan(TimeS, TimeI, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)

                ' Whole hours are kept and only the leftover minutes are rounded by Cut_OTAB in
                ' mode "A". For example, 135 minutes becomes 120 plus Cut_OTAB(15, "A").
                Process_in_Day.OTP1 = Process_in_Day.OTP1 - Process_in_Day.OTP1 Mod 60 + Cut_OTAB(Process_in_Day.OTP1 Mod 60, "A")
                Process_in_Day.OTP2 = Process_in_Day.OTP2 - Process_in_Day.OTP2 Mod 60 + Cut_OTAB(Process_in_Day.OTP2 Mod 60, "A")
                Process_in_Day.OTP3 = Process_in_Day.OTP3 - Process_in_Day.OTP3 Mod 60 + Cut_OTAB(Process_in_Day.OTP3 Mod 60, "A")
                Process_in_Day.OTP4 = Process_in_Day.OTP4 - Process_in_Day.OTP4 Mod 60 + Cut_OTAB(Process_in_Day.OTP4 Mod 60, "A")
                Process_in_Day.OTP5 = Process_in_Day.OTP5 - Process_in_Day.OTP5 Mod 60 + Cut_OTAB(Process_in_Day.OTP5 Mod 60, "A")
            End If
l1:
            draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='E' and " & _
                                   " (OT_Date  >= '" & ConvertDateF(TDate) & "' AND OT_Date  <= '" & ConvertDateF(TDate) & "')" & CkOTNormal_Hospital)

            If draOTNormal.Length > 0 Then
                Dim TimeI, TimeS, TimeE As DateTime
                dr = draOTNormal(0)
                Dim ShiftTimeOut As String = Format(Shift_in_Day1.TimeOut, "HH:mm")
                ' A plan start earlier than the shift's out time is kept on TDate only when it
                ' falls between the shift's break end and TimeOut. Otherwise it is moved to the
                ' next day.
                If dr("OT_TimeS") < ShiftTimeOut Then
                    TimeS = CDateTime(TDate, dr("OT_TimeS"))
                    If (TimeS > Shift_in_Day1.TimebreakE And TimeS < Shift_in_Day1.TimeOut) Then
                    Else
                        TimeS = CDateTime(TDate.AddDays(1), dr("OT_TimeS"))
                    End If
                Else
                    TimeS = CDateTime(TDate, dr("OT_TimeS"))
                    If TimeS.Date < Shift_in_Day1.TimeOut.Date Then TimeS = TimeS.AddDays(1)
                End If
                ' A start later than the end as text, such as 22:00 to 02:00, means the plan
                ' crosses midnight, so the end goes on the following day.
                If dr("OT_TimeS") > dr("OT_TimeE") Then
                    TimeE = CDateTime(TimeS.AddDays(1), dr("OT_TimeE"))
                Else
                    TimeE = CDateTime(TimeS, dr("OT_TimeE"))
                    If TimeE.Date < Shift_in_Day1.TimeOut.Date Then
                        TimeE = TimeE.AddDays(1)
                    End If
                End If
                ' The period is clamped to run from the shift's TimeOut to the clock-out. With a
                ' plan of 17:00-20:00, a shift out of 17:30 and a clock-out of 19:10, OT is
                ' counted from 17:30 to 19:10.
                If TimeS < Shift_in_Day1.TimeOut Then
                    TimeS = Shift_in_Day1.TimeOut
                End If
                If TimeE > Process_in_Day.Time_Out Then
                    TimeE = Process_in_Day.Time_Out
                End If
                If TimeS < TimeE Then
                    Cal_OT_person.Cal_ROT_Plan(TimeS, TimeE, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                    ' Same rounding as for pre-shift OT, but in mode "B".
                    Process_in_Day.OTP1 = Process_in_Day.OTP1 - Process_in_Day.OTP1 Mod 60 + Cut_OTAB(Process_in_Day.OTP1 Mod 60, "B")
                    Process_in_Day.OTP2 = Process_in_Day.OTP2 - Process_in_Day.OTP2 Mod 60 + Cut_OTAB(Process_in_Day.OTP2 Mod 60, "B")
                    Process_in_Day.OTP3 = Process_in_Day.OTP3 - Process_in_Day.OTP3 Mod 60 + Cut_OTAB(Process_in_Day.OTP3 Mod 60, "B")
                    Process_in_Day.OTP4 = Process_in_Day.OTP4 - Process_in_Day.OTP4 Mod 60 + Cut_OTAB(Process_in_Day.OTP4 Mod 60, "B")
                    Process_in_Day.OTP5 = Process_in_Day.OTP5 - Process_in_Day.OTP5 Mod 60 + Cut_OTAB(Process_in_Day.OTP5 Mod 60, "B")
                End If
            End If

        End If
        If Process_in_Day.TypeOT <> "N" Then

            draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='S' and " & _
                                         " (OT_Date  >= '" & ConvertDateF(TDate) & "' AND OT_Date  <= '" & ConvertDateF(TDate) & "')" & CkOTNormal_Hospital)
            If draOTNormal.Length > 0 Then
                Dim TimeI, TimeS, TimeE As DateTime
                ' For these types the whole punch span is counted. The shift's break is skipped by
                ' measuring clock-in to break start, then break end to clock-out.
                If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                    TimeS = Process_in_Day.Time_in
                    TimeE = Process_in_Day.Time_Out
                    If TimeS < Shift_in_Day1.TimebreakS Then
                        Cal_OT_person.Cal_ROT_Plan(TimeS, Shift_in_Day1.TimebreakS, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                        TimeS = Shift_in_Day1.TimebreakE
                    Else
                        ' A clock-in that falls inside the break is pushed to the break end.
                        If TimeS < Shift_in_Day1.TimebreakE Then TimeS = Shift_in_Day1.TimebreakE
                    End If
                    Cal_OT_person.Cal_ROT_Plan(TimeS, TimeE, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                End If
                ' When Ck_CutAllTimeOT is true, only the minutes past the last full hour are
                ' rounded. Otherwise Cut_OT gets the whole total.
                If drCutTime("Ck_CutAllTimeOT") = True Then
                    Process_in_Day.OTP1 = Process_in_Day.OTP1 - Process_in_Day.OTP1 Mod 60 + Cut_OT(Process_in_Day.OTP1 Mod 60)
                    Process_in_Day.OTP2 = Process_in_Day.OTP2 - Process_in_Day.OTP2 Mod 60 + Cut_OT(Process_in_Day.OTP2 Mod 60)
                    Process_in_Day.OTP3 = Process_in_Day.OTP3 - Process_in_Day.OTP3 Mod 60 + Cut_OT(Process_in_Day.OTP3 Mod 60)
                    Process_in_Day.OTP4 = Process_in_Day.OTP4 - Process_in_Day.OTP4 Mod 60 + Cut_OT(Process_in_Day.OTP4 Mod 60)
                    Process_in_Day.OTP5 = Process_in_Day.OTP5 - Process_in_Day.OTP5 Mod 60 + Cut_OT(Process_in_Day.OTP5 Mod 60)
                Else
                    Process_in_Day.OTP1 = Cut_OT(Process_in_Day.OTP1)
                    Process_in_Day.OTP2 = Cut_OT(Process_in_Day.OTP2)
                    Process_in_Day.OTP3 = Cut_OT(Process_in_Day.OTP3)
                    Process_in_Day.OTP4 = Cut_OT(Process_in_Day.OTP4)
                    Process_in_Day.OTP5 = Cut_OT(Process_in_Day.OTP5)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a fresh C_OT for every call, so nothing from a previous day carries over in
    ''' Cal_OT_person. A failure in New_OTNormal is ignored.
    ''' </summary>
    Public Sub CalOTPLan_ALNONO(ByVal TDate As Date)
        Cal_OT_person = New C_OT(Companysetup)
        Try
            Cal_OT_person.New_OTNormal(Shift_in_Day1, TDate)
        Catch ex As Exception
        End Try
        Try
            draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("  TypeOT='S' and " & _
                             " ( OT_Date  >= '" & ConvertDateF(TDate) & "' AND OT_Date  <= '" & ConvertDateF(TDate) & "')  " _
                             & CkOTNormal_Hospital)

            ' With no start plan row for TDate, the OT step is skipped and only CalPMPO runs.
            If draOTNormal.Length <= 0 Then GoTo l1

            dr = draOTNormal(0)
            Dim ShiftTimeIn As String = Format(Shift_in_Day1.TimeIn, "HH:mm")
            Dim TimeI, TimeS, TimeE As DateTime
            ' A plan start later than the shift's clock-in time of day is placed on the day before
            ' TDate. For example, a 22:00 plan with a 06:00 shift start begins at 22:00 on the
            ' previous day.
            If dr("OT_TimeS") > ShiftTimeIn Then
                Dim d As Date = TDate.AddDays(-1)
                TimeS = CDateTime(d, dr("OT_TimeS"))
            Else
                TimeS = CDateTime(TDate, dr("OT_TimeS"))
            End If
            ' An equal or earlier end time puts the end on the day after TimeS. Equal start and
            ' end therefore means a 24-hour window.
            If dr("OT_TimeS") >= dr("OT_TimeE") Then
                TimeE = CDateTime(TimeS.AddDays(1), dr("OT_TimeE"))
            Else
                TimeE = CDateTime(TimeS, dr("OT_TimeE"))
            End If

            ' Type "N" counts only from the plan start up to the shift's TimeIn. Other types count
            ' the whole planned window.
            If Process_in_Day.TypeOT = "N" Then
                Cal_OT_person.Cal_ROT_Plan(TimeS, Shift_in_Day1.TimeIn, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
            End If
            If Process_in_Day.TypeOT <> "N" Then
                Cal_OT_person.Cal_ROT_Plan(TimeS, TimeE, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
            End If
        Catch ex As Exception
            ' Errors here are rethrown, so the caller sees them and CalPMPO does not run. Errors
            ' inside CalPMPO are swallowed instead.
            Throw
        End Try

l1:
        Try
            CalPMPO(TDate)
        Catch ex As Exception
        End Try

    End Sub
End Class
