' Decides, for one employee's processed day, how overtime rows in TAP_OTNormal stretch the scan
' windows of the current shift (Shift_in_Day1) and the following one (Shift_in_Day2). It also
' decides whether a punch near the next shift counts as the overtime clock-out. The methods share
' module-level state rather than parameters: each call overwrites draOTNormal, dr, dra, draTime
' and sqlStr, and changes Process_in_Day, drEmp and both Shift_in_Day objects in place.
' OT_TotalTime is parsed as hours:minutes, start and end times are compared as "HH:mm" text, and
' only the first matching OT row is used each time.
Option Compare Text
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' With C = 1, an OT row on the work day marks the day present: the in and out times become the
    ''' two shifts' SinceIn values, and the notes record the first row's OT start-end. With C = 2,
    ''' times are cleared only when the employee has both CkTimeIn and CkTimeOut off.
    ''' </summary>
    Public Sub Ck_OTNormal_TorroNex(ByVal C As Integer)
        If C = 1 Then
            ' Using the same date as lower and upper bound selects the rows of that single day.
            draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("  OT_Date  >= '" & ConvertDateF(Process_in_Day.WorkDay) & "' AND OT_Date  <= '" & ConvertDateF(Process_in_Day.WorkDay) & "'  ")
            If draOTNormal.Length > 0 Then
                Process_in_Day.Time_in = Shift_in_Day1.SinceIn
                Process_in_Day.Time_Out = Shift_in_Day2.SinceIn
                Process_in_Day.CkTimeOut = True
                Process_in_Day.CkTimeIn = True
                Process_in_Day.CkNO_TimeIn = False
                Process_in_Day.CkNO_TimeOut = False
                Process_in_Day.M_Note = " OT [" & draOTNormal(0).Item("OT_TimeS") & "-" & draOTNormal(0).Item("OT_TimeE") & "] "
                Process_in_Day.M_Note2 = " OT [" & draOTNormal(0).Item("OT_TimeS") & "-" & draOTNormal(0).Item("OT_TimeE") & "] "
            End If
        End If
        If C = 2 Then
            If drEmp.Item("CkTimeIn") = False And drEmp.Item("CkTimeOut") = False Then
                Process_in_Day.Time_in = Nothing
                Process_in_Day.Time_Out = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Widens the lead-in window (SinceIn before TimeIn) of today's and tomorrow's shifts by a
    ''' fixed 120 minutes when start-of-shift OT is booked. The return value is always False, so
    ''' callers see the effect only through Shift_in_Day1 and Shift_in_Day2.
    ''' </summary>
    Function Ck_oldDayOTE_nowDayOtS(ByVal Tdate As DateTime) As Boolean
        Ck_oldDayOTE_nowDayOtS = False
        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='S' and  (OT_Date   >= '" & ConvertDateF(Tdate) & "' AND OT_Date  <= '" & ConvertDateF(Tdate) & "')")
        If draOTNormal.Length > 0 Then
            Dim sArr1() As String
            dr = draOTNormal(0)
            sArr1 = Split(dr("OT_TotalTime"), ":")
            ' Example: OT_TotalTime "2:30" gives 150 + 120 = 270 minutes; if SinceIn is only 180
            ' minutes before TimeIn, 270 > 180 and the window may be widened.
            If Val(sArr1(0) & "") * 60 + Val(sArr1(1) & "") + 120 > DateDiff(DateInterval.Minute, Shift_in_Day1.SinceIn, Shift_in_Day1.TimeIn) Then
                ' An end-of-shift OT row on the previous day limits the widening. Without one, the
                ' window moves back only when it already exceeds an hour; with one, only when that
                ' OT totals under 680 minutes.
                draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='E' and  (OT_Date  >= '" & ConvertDateF(Tdate.AddDays(-1)) & "' AND OT_Date  <= '" & ConvertDateF(Tdate.AddDays(-1)) & "')")
                If draOTNormal.Length <= 0 Then
                    If DateDiff(DateInterval.Minute, Shift_in_Day1.SinceIn, Shift_in_Day1.TimeIn) > 60 Then
                        Shift_in_Day1.SinceIn = Shift_in_Day1.SinceIn.AddMinutes(-120)
                    End If
                Else
                    dr = draOTNormal(0)
                    sArr1 = Split(dr("OT_TotalTime"), ":")
                    If Val(sArr1(0) & "") * 60 + Val(sArr1(1) & "") < 680 Then
                        Shift_in_Day1.SinceIn = Shift_in_Day1.SinceIn.AddMinutes(-120)
                    End If
                End If
            End If
        End If
        ' The same test for tomorrow's start OT moves Shift_in_Day2.SinceIn back, here without
        ' looking at previous-day OT.
        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='S' and  ( OT_Date  >= '" & ConvertDateF(Tdate.AddDays(1)) & "' AND  OT_Date  <= '" & ConvertDateF(Tdate.AddDays(1)) & "')")
        If draOTNormal.Length > 0 Then
            Dim sArr2() As String
            dr = draOTNormal(0)
            sArr2 = Split(dr("OT_TotalTime"), ":")
            If Val(sArr2(0) & "") * 60 + Val(sArr2(1) & "") + 120 > DateDiff(DateInterval.Minute, Shift_in_Day2.SinceIn, Shift_in_Day2.TimeIn) Then
                If DateDiff(DateInterval.Minute, Shift_in_Day2.SinceIn, Shift_in_Day2.TimeIn) > 60 Then
                    Shift_in_Day2.SinceIn = Shift_in_Day2.SinceIn.AddMinutes(-120)
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Like Ck_oldDayOTE_nowDayOtS, but sets SinceIn to exactly the needed span plus 60 minutes
    ''' instead of shifting it by a fixed amount. On holidays it measures from the OT start time
    ''' instead of OT_TotalTime, and it also always returns False.
    ''' </summary>
    Function Ck_oldDayOTE_nowDayOtS_Normal(ByVal Tdate As DateTime) As Boolean
        Ck_oldDayOTE_nowDayOtS_Normal = False
        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='S' and  (OT_Date   >= '" & ConvertDateF(Tdate) & "' AND OT_Date  <= '" & ConvertDateF(Tdate) & "')")
        If draOTNormal.Length > 0 Then
            ' A company holiday (for employees with a holiday plate) or a personal yearly holiday
            ' on Tdate sends control into the holiday branch at LoSD, bypassing the
            ' Ck_Holiday_in_Day test.
            If Val(drEmp("ID_PlateHoliday") & "") > 0 Then
                dra = ds_ck.Tables("CompanyHoliday").Select("Holiday_Date='" & ConvertDateF(Tdate) & "'")
                If dra.Length > 0 Then GoTo LoSD
            End If
            dra = ds_ck.Tables("TAP_HolidayYear_Emp").Select("DateH_='" & ConvertDateF(Tdate) & "'")
            If dra.Length > 0 Then
                If dra.Length > 0 Then GoTo LoSD
            Else
            End If
            Dim sArr2() As String
            Dim Dt1 As Date, T2 As Integer
            Dim sArr3() As String
            If Not PersonID_Time.Ck_Holiday_in_Day Then
                Dim sArr1() As String
                Dim T1 As Integer
                dr = draOTNormal(0)
                sArr1 = Split(dr("OT_TotalTime"), ":")
                ' Example: "3:30" gives 210 + 60 = 270, so a widened window starts 270 minutes
                ' before TimeIn.
                T1 = Val(sArr1(0) & "") * 60 + Val(sArr1(1) & "") + 60
                If T1 > DateDiff(DateInterval.Minute, Shift_in_Day1.SinceIn, Shift_in_Day1.TimeIn) Then
                    ' Previous-day end OT totalling 600 minutes or more blocks the widening; with
                    ' no such row it always applies.
                    draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='E' and (OT_Date  >= '" & ConvertDateF(Tdate.AddDays(-1)) & "' AND OT_Date  <= '" & ConvertDateF(Tdate.AddDays(-1)) & "')")
                    If draOTNormal.Length <= 0 Then
                        Shift_in_Day1.SinceIn = Shift_in_Day1.TimeIn.AddMinutes(T1 * -1)
                    Else
                        dr = draOTNormal(0)
                        sArr1 = Split(dr("OT_TotalTime"), ":")
                        If Val(sArr1(0) & "") * 60 + Val(sArr1(1) & "") < 600 Then
                            Shift_in_Day1.SinceIn = Shift_in_Day1.TimeIn.AddMinutes(T1 * -1)
                        End If
                    End If
                End If
            Else
LoSD:
                dr = draOTNormal(0)
                sqlStr = Format(Shift_in_Day1.TimeIn, "HH:mm")
                ' Text order matches time order for zero-padded "HH:mm". OT starting at or after
                ' the shift start needs no lead-in, and the jump to Lo also skips the whole
                ' next-day part below.
                If dr("OT_TimeS") >= sqlStr Then GoTo Lo
                sArr2 = Split(dr("OT_TimeS"), ":")
                ' The OT start is placed on TimeIn's date, so T2 is the minutes from OT start to
                ' shift start plus 60; e.g. OT_TimeS "05:00" with TimeIn 08:00 gives 180 + 60 =
                ' 240.
                Dt1 = New Date(Shift_in_Day1.TimeIn.Year, _
                                         Shift_in_Day1.TimeIn.Month, _
                                         Shift_in_Day1.TimeIn.Day, _
                                         Val(sArr2(0)), _
                                         Val(sArr2(1)), 0)
                T2 = DateDiff(DateInterval.Minute, Dt1, Shift_in_Day1.TimeIn)
                T2 = T2 + 60
                If T2 > DateDiff(DateInterval.Minute, Shift_in_Day1.SinceIn, Shift_in_Day1.TimeIn) Then
                    draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='E' and  (OT_Date  >= '" & ConvertDateF(Tdate.AddDays(-1)) & "' AND  OT_Date  <='" & ConvertDateF(Tdate.AddDays(-1)) & "')")
                    If draOTNormal.Length <= 0 Then
                        Shift_in_Day1.SinceIn = Shift_in_Day1.TimeIn.AddMinutes(T2 * -1)
                    Else
                        dr = draOTNormal(0)
                        sArr3 = Split(dr("OT_TotalTime"), ":")
                        If Val(sArr3(0) & "") * 60 + Val(sArr3(1) & "") < 600 Then
                            Shift_in_Day1.SinceIn = Shift_in_Day1.TimeIn.AddMinutes(T2 * -1)
                        End If
                    End If
                End If
            End If
        End If
        ' A company holiday tomorrow routes shift 2 to the holiday handling at Lo_1.
        If Val(drEmp("ID_PlateHoliday") & "") > 0 Then
            dra = ds_ck.Tables("CompanyHoliday").Select("Holiday_Date='" & ConvertDateF(Tdate.AddDays(1)) & "'")
            If dra.Length > 0 Then GoTo Lo_1
        End If
        If Not PersonID_Time.Ck_Holiday_Next_Day Then
            ' When this is the first of two shifts on the day, the normal branch leaves shift 2
            ' untouched.
            If Process_in_Day.OrderShift_in_day = "1" And PersonID_Time.Shift_in_Day_2 <> "" Then
            Else
                draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='S' and  (OT_Date  >= '" & ConvertDateF(Tdate.AddDays(1)) & "' AND  OT_Date  <='" & ConvertDateF(Tdate.AddDays(1)) & "')")
                If draOTNormal.Length > 0 Then
                    Dim sArr1() As String
                    Dim T1 As Integer
                    dr = draOTNormal(0)
                    sArr1 = Split(dr("OT_TotalTime"), ":")
                    T1 = Val(sArr1(0) & "") * 60 + Val(sArr1(1) & "") + 60
                    If T1 > DateDiff(DateInterval.Minute, Shift_in_Day2.SinceIn, Shift_in_Day2.TimeIn) Then
                        ' For process type 41 with a shift 2 whose Shift_Type is False, widening
                        ' happens only when the OT begins before shift 2's TimeIn. The TypeOT test
                        ' always holds, since only 'S' rows were selected.
                        If LoginTime.TypeProcess = 41 And Not Shift_in_Day2.Shift_Type And dr("TypeOT") = "S" Then
                            sqlStr = Format(Shift_in_Day2.TimeIn, "HH:mm")
                            If dr("OT_TimeS") < sqlStr Then
                                Shift_in_Day2.SinceIn = Shift_in_Day2.TimeIn.AddMinutes(T1 * -1)
                            Else
                            End If
                        Else
                            Shift_in_Day2.SinceIn = Shift_in_Day2.TimeIn.AddMinutes(T1 * -1)
                        End If
                    End If
                End If
            End If
        Else
Lo_1:
            draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='S' and  (OT_Date  >= '" & ConvertDateF(Tdate.AddDays(1)) & "' AND  OT_Date  <= '" & ConvertDateF(Tdate.AddDays(1)) & "')")
            If draOTNormal.Length > 0 Then
                Dim T1 As Integer
                Dim sArr2() As String
                Dim Dt1 As Date
                Dim sArr5() As String
                dr = draOTNormal(0)
                sqlStr = Format(Shift_in_Day2.TimeIn, "HH:mm")
                ' As in the LoSD branch, OT starting at or after shift 2's TimeIn ends the
                ' function here.
                If dr("OT_TimeS") >= sqlStr Then GoTo Lo
                ' Under process type 41 with Shift_Type True, T1 stays 0, so no widening follows.
                If LoginTime.TypeProcess = 41 Then
                    If Not Shift_in_Day2.Shift_Type And dr("TypeOT") = "S" Then
                        sqlStr = Format(Shift_in_Day2.TimeIn, "HH:mm")
                        If dr("OT_TimeS") < sqlStr Then
                            sArr5 = Split(dr("OT_TotalTime"), ":")
                            ' An unparsable OT_TotalTime is swallowed, leaving T1 at 0, which
                            ' cannot exceed a non-negative window.
                            Try
                                T1 = T1 + (CDbl(sArr5(0)) * 60 + CDbl(sArr5(1)) + 60)
                            Catch ex As Exception
                            End Try
                        Else
                        End If
                    End If
                Else
                    ' Outside type 41, the span runs from OT_TimeS, placed on Shift_in_Day1's
                    ' TimeIn date, to Shift_in_Day1.TimeIn, plus 60 minutes.
                    sArr2 = Split(dr("OT_TimeS"), ":")
                    Dt1 = New Date(Shift_in_Day1.TimeIn.Year, _
                                             Shift_in_Day1.TimeIn.Month, _
                                             Shift_in_Day1.TimeIn.Day, _
                                             Val(sArr2(0)), _
                                             Val(sArr2(1)), 0)
                    T1 = DateDiff(DateInterval.Minute, Dt1, Shift_in_Day1.TimeIn)
                    T1 = T1 + 60
                End If
                If T1 > DateDiff(DateInterval.Minute, Shift_in_Day2.SinceIn, Shift_in_Day2.TimeIn) Then
                    ' The widened window is applied only if it would not start before shift 1's
                    ' TimeOut, so shift 2's window never reaches back past shift 1's end.
                    If Shift_in_Day2.TimeIn.AddMinutes(T1 * -1) < Shift_in_Day1.TimeOut Then
                    Else
                        Shift_in_Day2.SinceIn = Shift_in_Day2.TimeIn.AddMinutes(T1 * -1)
                    End If
                End If
            End If
        End If
Lo:

    End Function
    ''' <summary>
    ''' Returns True and moves Time_Out to shift 2's TimeIn when the day's OT ends inside shift 2's
    ''' lead-in window and the card has a punch there; otherwise it returns False.
    ''' </summary>
    Function Ck_TimeOutOTNextDay(ByVal TDate As DateTime) As Boolean
        If LoginTime.TypeProcess = 170 Then
        Else
            If Process_in_Day.Time_Out <> Nothing Then
                ' An out time already between shift 1's break end and shift 2's SinceIn ends the
                ' check with False. Process type 170 skips this early exit.
                If Process_in_Day.Time_Out >= Shift_in_Day1.TimebreakE And Process_in_Day.Time_Out < Shift_in_Day2.SinceIn Then
                    Try
                        ' The empty If only probes draOTNormal: if reading it throws, it is
                        ' reassigned from a new Select so that it refers to an array again.
                        If draOTNormal.Length > 0 Then
                        End If
                    Catch ex As Exception
                        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select(" TypeOT='-1'")
                    End Try
                    GoTo Lo
                End If
            End If
        End If
        ' On day type "N", end-of-shift OT is used. With Type_CaseProgram 1 on a shift other than
        ' the first, both types are taken, sorted descending so 'S' rows come first. Other day
        ' types use start OT, and CkOTNormal_Hospital is appended as an extra filter in every
        ' case.
        If Process_in_Day.TypeOT = "N" Then
            If Process_in_Day.OrderShift_in_day = "1" Then
                draOTNormal = ds_Table.Tables("TAP_OTNormal").Select(" TypeOT='E' and ( OT_Date >= '" & ConvertDateF(TDate) & "' AND  OT_Date <= '" & ConvertDateF(TDate) & "') " & CkOTNormal_Hospital)
            Else
                If LoginTime.Type_CaseProgram = 1 Then
                    draOTNormal = ds_Table.Tables("TAP_OTNormal").Select(" (TypeOT='E' or TypeOT='S' ) and  (OT_Date  >= '" & ConvertDateF(TDate) & "' AND OT_Date  <=  '" & ConvertDateF(TDate) & "') " & CkOTNormal_Hospital, "TypeOT  Desc")
                Else
                    draOTNormal = ds_Table.Tables("TAP_OTNormal").Select(" TypeOT='E' and  (OT_Date >=  '" & ConvertDateF(TDate) & "' AND  OT_Date  <=  '" & ConvertDateF(TDate) & "') " & CkOTNormal_Hospital)
                End If
            End If
        Else
            draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='S' and  (OT_Date  >= '" & ConvertDateF(TDate) & "' AND  OT_Date <= '" & ConvertDateF(TDate) & "') " & CkOTNormal_Hospital)
        End If
        If draOTNormal.Length > 0 Then
            Dim DtTime1, dtTime2 As DateTime
            dr = draOTNormal(0)
            If Process_in_Day.TypeOT = "N" Then
                ' Start OT on an N day runs from shift 1's TimeIn. An end at or before the start
                ' means the OT crosses midnight, so e.g. 22:00-06:00 ends at 06:00 the next day.
                If dr.Item("TypeOT") = "S" Then
                    dtTime2 = Shift_in_Day1.TimeIn
                    If dr("OT_TimeS") >= dr("OT_TimeE") Then
                        DtTime1 = CDateTime(dtTime2.AddDays(1), dr("OT_TimeE"))
                    Else
                        DtTime1 = CDateTime(dtTime2, dr("OT_TimeE"))
                    End If
                Else
                    Dim sTime As String
                    sTime = Format(Shift_in_Day1.TimeOut, "HH:mm")
                    ' End OT starting before shift 1's TimeOut stays on TDate only if it lies
                    ' strictly between the break end and TimeOut; otherwise it is dated the next
                    ' day.
                    If dr("OT_TimeS") < sTime Then
                        dtTime2 = CDateTime(TDate, dr("OT_TimeS"))
                        If dtTime2 > Shift_in_Day1.TimebreakE And dtTime2 < Shift_in_Day1.TimeOut Then
                        Else
                            dtTime2 = CDateTime(TDate.AddDays(1), dr("OT_TimeS"))
                        End If
                    Else
                        dtTime2 = CDateTime(TDate, dr("OT_TimeS"))
                        ' A start at or after TimeOut's clock time is dated TDate, then moved
                        ' forward a day if that date is before TimeOut's date.
                        If dtTime2.Date < Shift_in_Day1.TimeOut.Date Then
                            dtTime2 = dtTime2.AddDays(1)
                        End If
                    End If
                    If dr("OT_TimeS") >= dr("OT_TimeE") Then
                        DtTime1 = CDateTime(dtTime2.AddDays(1), dr("OT_TimeE"))
                    Else
                        DtTime1 = CDateTime(dtTime2, dr("OT_TimeE"))
                        ' This pushes the end forward a day when its date is before the
                        ' TimeOut date.
                        If DtTime1.Date < Shift_in_Day1.TimeOut.Date Then
                            DtTime1 = DtTime1.AddDays(1)
                        End If
                    End If

                End If
            Else
                ' On non-N days the OT is taken to begin at shift 1's TimeOut.
                dtTime2 = Shift_in_Day1.TimeOut
                If dr("OT_TimeS") >= dr("OT_TimeE") Then
                    DtTime1 = CDateTime(dtTime2.AddDays(1), dr("OT_TimeE"))
                Else
                    DtTime1 = CDateTime(dtTime2, dr("OT_TimeE"))
                End If

            End If
            ' OT beginning at or after shift 2's SinceIn is not handled here, and the function
            ' exits with its default False.
            If dtTime2 >= Shift_in_Day2.SinceIn Then
                GoTo Lo
            End If
            ' Only an OT end inside shift 2's SinceIn-TimeIn range counts. It also needs a
            ' non-deleted punch for the card from SinceIn to 30 minutes after TimeIn, and then
            ' Time_Out is set to shift 2's TimeIn.
            If DtTime1 >= Shift_in_Day2.SinceIn And DtTime1 <= Shift_in_Day2.TimeIn Then
                sqlStr = " ID_Card ='" & drEmp("PersonCardID") & "' and  (DateInOut >= '" & ConvertDateTimeF(Shift_in_Day2.SinceIn) & "' AND  DateInOut <= '" & ConvertDateTimeF(Shift_in_Day2.TimeIn.AddMinutes(30)) & "') and  StatusDel=0 "
                draTime = ds_ck.Tables("TAP_TimeInOut").Select(sqlStr)
                If draTime.Length > 0 Then
                    Ck_TimeOutOTNextDay = True
                    Process_in_Day.Time_Out = Shift_in_Day2.TimeIn
                End If
            Else
                Ck_TimeOutOTNextDay = False
            End If
        Else
            Ck_TimeOutOTNextDay = False
        End If
Lo:
    End Function
End Class
