' Computes the overtime windows for one employee's day. This partial class shares state across the
' methods: Process_in_Day holds the clock times, Shift_in_Day1 the shift boundaries, draOTNormal
' the request rows, and Cal_OT_person records each finished window. OT_2 covers shift start to
' break start as slot "A", OT_3 covers break end to shift end as "B", and OT_4 covers shift end to
' clock-out as "B1". Each method builds a candidate window from a request row or from the clock
' times, clips it, and passes it to Cal_ROT. OT_2 and OT_3 read whatever draOTNormal holds, which
' CKRequestOT normally fills; OT_4 and CalPMPO replace it with "E" requests only, so the call
' order changes what OT_2 and OT_3 see.
Option Compare Text

Imports TimeAtt.M_Num
Imports System.Data.SqlClient
Imports TimeAtt.M_Declared
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Takes the window from the first request row when ckOTAUTO is False, or from the clock times
    ''' when ckOTAUTO is True and there is no request. It then clamps the window to shift start
    ''' through break start and to clock-in through clock-out before recording it as "A".
    ''' </summary>
    Public Sub OT_2(ByVal TDate As Date, ByVal ckOTAUTO As Boolean)
        Dim drOT As DataRow
        Dim shiftInText As String
        Dim T_Break_time(2) As DateTime
        Dim TmpTimeIn, TmpTimeOut As Date
        If Not Process_in_Day.CkTimeIn Then Exit Sub
        If Process_in_Day.CkNO_TimeIn Then Exit Sub ' มีลาได้มาทำงาน
        ' The later clipping compares against both clock times, so for telmenia with TypeOT other
        ' than "N" a missing punch ends the method early.
        If LoginTime.TypeProcess = TypeCase.telmenia And Process_in_Day.TypeOT <> "N" Then
            If Process_in_Day.Time_in = Nothing Then Exit Sub
            If Process_in_Day.Time_Out = Nothing Then Exit Sub
        End If
        If ckOTAUTO = False Then
            If draOTNormal.Length <= 0 Then
                If LoginTime.TypeProcess = TypeCase.แบบไอ๊ด์ Then
                    ' Rows in TAP_TmpOTAutobyDay with OTB=1 for this date act as an automatic
                    ' grant. The clock times become the window, falling back to shift start and
                    ' break start when a punch is missing, and the jump skips request parsing.
                    TAP_TmpOTAutobyDay = ds_ck.Tables("TAP_TmpOTAutobyDay").Select("OTB=1 and Date_ = '" & ConvertDateF(TDate) & "'")
                    If TAP_TmpOTAutobyDay.Length > 0 Then
                        If Process_in_Day.Time_in <> Nothing Then
                            TmpTimeIn = Process_in_Day.Time_in
                        Else
                            TmpTimeIn = Shift_in_Day1.TimeIn
                        End If
                        If Process_in_Day.Time_Out <> Nothing Then
                            TmpTimeOut = Process_in_Day.Time_Out
                        Else
                            TmpTimeOut = Shift_in_Day1.TimebreakS
                        End If
                        GoTo L10
                    End If
                End If
                ' When no request exists and the clock-out falls within CK_LimilOTLow minutes
                ' after shift end, no "A" time is recorded. One case instead writes two "B1"
                ' pieces: shifts that meet exactly at the clock-out, for Type_Emp "M" under one
                ' process type.
                If Shift_in_Day1.CK_LimilOTLow > 0 Then ' ot ได้แค่ ttiDay
                    If Process_in_Day.Time_Out <= Shift_in_Day1.TimeOut.AddMinutes(Shift_in_Day1.CK_LimilOTLow) Then
                        If LoginTime.TypeProcess = TypeCase.แบบจิตรกรtelrovik And Process_in_Day.Type_Emp = "M" Then
                            If Shift_in_Day1.TimeOut = Shift_in_Day2.TimeIn And Process_in_Day.Time_Out = Shift_in_Day2.TimeIn Then
                                ' The first piece runs from Time_in for HP_PersonID/2 minutes. The
                                ' second starts after a further Total_BreakMinute and ends
                                ' HP_PersonID plus the break after Time_in. For example, with 240
                                ' and 60 and a clock-in at 08:00, the pieces are 08:00–10:00 and
                                ' 11:00–13:00.
                                Cal_OT_person.Cal_ROT(Process_in_Day.Time_in, Process_in_Day.Time_in.AddMinutes(Companysetup.HP_PersonID / 2), Process_in_Day, "B1", Companysetup, Process_in_Day.TypeOT, drEmp)
                                Cal_OT_person.Cal_ROT(Process_in_Day.Time_in.AddMinutes(Companysetup.HP_PersonID / 2).AddMinutes(Shift_in_Day1.Total_BreakMinute), Process_in_Day.Time_in.AddMinutes(Companysetup.HP_PersonID).AddMinutes(Shift_in_Day1.Total_BreakMinute), Process_in_Day, "B1", Companysetup, Process_in_Day.TypeOT, drEmp)
                            End If
                        End If
                        Exit Sub
                    End If
                End If
                ' With no request and no automatic grant, the method records nothing.
                Exit Sub
            End If
            drOT = draOTNormal(0)
            shiftInText = Format(Shift_in_Day1.TimeIn, "HH:mm")
            ' The "HH:mm" strings are zero-padded, so text order matches time order. Adding one
            ' day and then subtracting one gives TDate back, so both branches place the start on
            ' TDate.
            If drOT("OT_TimeS") > shiftInText Then
                TmpTimeIn = CDateTime(TDate.AddDays(1).AddDays(-1), drOT("OT_TimeS"))
            Else
                TmpTimeIn = CDateTime(TDate, drOT("OT_TimeS"))
            End If
            ' An end at or before the start crosses midnight, so it moves to the next day. For
            ' example, 22:00–02:00 becomes TDate 22:00 to TDate+1 02:00, and equal times give 24
            ' hours.
            If drOT("OT_TimeS") >= drOT("OT_TimeE") Then
                TmpTimeOut = CDateTime(TmpTimeIn.AddDays(1), drOT("OT_TimeE"))
            Else
                TmpTimeOut = CDateTime(TmpTimeIn, drOT("OT_TimeE"))
            End If
        Else

            ' In automatic mode without a request, the window is the clock-in to the clock-out,
            ' falling back to shift start and break start.
            If draOTNormal.Length <= 0 Then
                If Process_in_Day.Time_in <> Nothing Then
                    TmpTimeIn = Process_in_Day.Time_in
                Else
                    TmpTimeIn = Shift_in_Day1.TimeIn
                End If
                If Process_in_Day.Time_Out <> Nothing Then
                    TmpTimeOut = Process_in_Day.Time_Out
                Else
                    TmpTimeOut = Shift_in_Day1.TimebreakS
                End If
            Else

                drOT = draOTNormal(0)
                shiftInText = Format(Shift_in_Day1.TimeIn, "HH:mm")
                If drOT("OT_TimeS") > shiftInText Then
                    TmpTimeIn = CDateTime(TDate.AddDays(1).AddDays(-1), drOT("OT_TimeS"))
                Else
                    TmpTimeIn = CDateTime(TDate, drOT("OT_TimeS"))
                End If
                If drOT("OT_TimeS") >= drOT("OT_TimeE") Then
                    TmpTimeOut = CDateTime(TmpTimeIn.AddDays(1), drOT("OT_TimeE"))
                Else
                    TmpTimeOut = CDateTime(TmpTimeIn, drOT("OT_TimeE"))
                End If
            End If
        End If

L10:
        
        
        If Process_in_Day.TypeOT <> "N" Then
            ' For telrovik with a shift that starts at 00:00, a start later than shift end is
            ' moved back one day. If that lands before shift start, it is raised to shift start.
            If LoginTime.TypeProcess = TypeCase.telrovik Then
                If TmpTimeIn > Shift_in_Day1.TimeOut And Format(Shift_in_Day1.TimeIn, "HH:mm") = "00:00" Then
                    TmpTimeIn = TmpTimeIn.AddDays(-1)
                    If TmpTimeIn <= Shift_in_Day1.TimeIn Then TmpTimeIn = Shift_in_Day1.TimeIn
                End If
            End If
        End If


        ' A start between SinceIn and break start is raised to at least shift start. Any other
        ' start is rejected, except in the two cases below.
        If TmpTimeIn >= Shift_in_Day1.SinceIn And TmpTimeIn <= Shift_in_Day1.TimebreakS Then
            If TmpTimeIn <= Shift_in_Day1.TimeIn Then TmpTimeIn = Shift_in_Day1.TimeIn
        Else
            ' For valvito's second shift of the day, a start at or before shift start is raised to
            ' shift start, and a later start ends the method.
            If LoginTime.TypeProcess = TypeCase.valvito And Process_in_Day.OrderShift_in_day = "2" Then
                If TmpTimeIn <= Shift_in_Day1.TimeIn Then TmpTimeIn = Shift_in_Day1.TimeIn Else Exit Sub
            Else
                If Process_in_Day.TypeOT <> "N" Then
                    Try
                        ' A "S" request whose start and end both fall before SinceIn is moved a
                        ' day forward. On the path that read no request row, drOT is Nothing, so
                        ' the index throws and the Catch leaves the method.
                        If TmpTimeIn < Shift_in_Day1.SinceIn And TmpTimeOut < Shift_in_Day1.SinceIn And drOT("TypeOT") = "S" Then
                            TmpTimeIn = TmpTimeIn.AddDays(1)
                            TmpTimeOut = TmpTimeOut.AddDays(1)
                        Else
                            Exit Sub
                        End If
                    Catch ex As Exception
                        Exit Sub
                    End Try
                Else
                    Exit Sub
                End If
            End If
        End If
        ' Saves the start before clock-in clipping so that CkCutOT_BeltanixS below can compare the
        ' two values.
        T_Break_time(1) = TmpTimeIn
        If TmpTimeIn <= Process_in_Day.Time_in Then
            TmpTimeIn = Process_in_Day.Time_in
        End If
        ' A start at or after break end leaves no room before the break.
        If TmpTimeIn >= Shift_in_Day1.TimebreakE Then
            Exit Sub
        End If
        If TmpTimeOut >= Shift_in_Day1.TimebreakS Then
            TmpTimeOut = Shift_in_Day1.TimebreakS
        End If
        ' The end is capped at clock-out only when a clock-out exists.
        If Not Process_in_Day.CkNO_TimeOut Then
            If TmpTimeOut >= Process_in_Day.Time_Out Then
                TmpTimeOut = Process_in_Day.Time_Out
            End If
        End If
      
        ' An empty or reversed window records nothing.
        If TmpTimeIn >= TmpTimeOut Then Exit Sub
        ' For one process type, a start pushed later by the clock-in goes to CkCutOT_BeltanixS
        ' together with the saved start, and the returned value becomes the new start.
        If LoginTime.TypeProcess = TypeCase.แบบโรงแรมไทยนครินทร์ Then
            If TmpTimeIn > Shift_in_Day1.SinceIn Then
                If TmpTimeIn > T_Break_time(1) Then
                    TmpTimeIn = CkCutOT_BeltanixS(TmpTimeIn, T_Break_time(1))
                End If
            End If
        End If
        ' For these three process types, every start passes through CkCutOT_BeltanixS, using its
        ' own date as the second argument.
        If LoginTime.TypeProcess = TypeCase.calnedex Or LoginTime.TypeProcess = TypeCase.torvinix Or LoginTime.TypeProcess = TypeCase.velriza Then
            TmpTimeIn = CkCutOT_BeltanixS(TmpTimeIn, TmpTimeIn.Date)
        End If
        If LoginTime.TypeProcess = TypeCase.ixvezo And TmpTimeIn > Shift_in_Day1.TimeIn Then
            TmpTimeIn = CkCutOT_BeltanixS(TmpTimeIn, TmpTimeIn.Date)
        End If
        ' For ixvezo's second shift with Shift2_Hospital "+", when the previous shift ended
        ' exactly at this shift's start, the start is pushed to at least TShiftRam minutes after
        ' shift start. For example, TShiftRam "30" with a 16:00 start gives 16:30.
        If LoginTime.TypeProcess = TypeCase.ixvezo And Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2" Then
            If tmpShift_1_old.T_TimeOut = Shift_in_Day1.TimeIn And Shift_in_Day1.TShiftRam <> "" Then
                If TmpTimeIn <= Shift_in_Day1.TimeIn.AddMinutes(Val(Shift_in_Day1.TShiftRam)) Then
                    TmpTimeIn = Shift_in_Day1.TimeIn.AddMinutes(Val(Shift_in_Day1.TShiftRam))
                End If
            End If
        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = TypeCase.galnerel Then
            ' With Ck_BeforceTimebreak, a missing break-out punch cancels the window. A break-out
            ' earlier than the scheduled break start caps the end there.
            If Shift_in_Day1.Ck_BeforceTimebreak Then
                If Process_in_Day.TimebreakS = Nothing Then Exit Sub
                If Process_in_Day.TimebreakS < Shift_in_Day1.TimebreakS And TmpTimeOut >= Process_in_Day.TimebreakS Then
                    TmpTimeOut = Process_in_Day.TimebreakS
                End If
            End If
            Cal_OT_person.Cal_ROT(TmpTimeIn, TmpTimeOut, Process_in_Day, "A", Companysetup, Process_in_Day.TypeOT, drEmp)
        Else
            Cal_OT_person.Cal_ROT(TmpTimeIn, TmpTimeOut, Process_in_Day, "A", Companysetup, Process_in_Day.TypeOT, drEmp)

        End If


    End Sub
    ''' <summary>
    ''' Loads every request row for the single day TDate into draOTNormal, whatever its type, and
    ''' returns whether any exist. OT_2 and OT_3 then read that array.
    ''' </summary>
    Public Function CKRequestOT(ByVal Tdate As Date) As Boolean
        CKRequestOT = False ' ไม่ได้ขอ OT
        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("(OT_Date  >= '" & ConvertDateF(Tdate) & "' AND  OT_Date  <= '" & ConvertDateF(Tdate) & "')")
        If draOTNormal.Length > 0 Then CKRequestOT = True ' ขอ OT
    End Function


    ''' <summary>
    ''' Mirrors OT_2 for break end through shift end, recording the result as "B". It needs a
    ''' clock-out instead of a clock-in, and it has no CK_LimilOTLow case.
    ''' </summary>
    Public Sub OT_3(ByVal TDate As Date, ByVal ckOTAUTO As Boolean)
        Dim drOT As DataRow
        Dim shiftInText As String
        Dim T_Break_time(2) As DateTime
        Dim TmpTimeIn, TmpTimeOut As DateTime
        If Process_in_Day.CkTimeOut = False Then Exit Sub
        If Process_in_Day.CkNO_TimeOut Then Exit Sub
        If LoginTime.TypeProcess = TypeCase.telmenia And Process_in_Day.TypeOT <> "N" Then
            If Process_in_Day.Time_in = Nothing Then Exit Sub
            If Process_in_Day.Time_Out = Nothing Then Exit Sub
        End If
        If ckOTAUTO = False Then
            If draOTNormal.Length <= 0 Then
                If LoginTime.TypeProcess = TypeCase.แบบไอ๊ด์ Then
                    TAP_TmpOTAutobyDay = ds_ck.Tables("TAP_TmpOTAutobyDay").Select("OTB=1 and Date_ = '" & ConvertDateF(TDate) & "'")
                    If TAP_TmpOTAutobyDay.Length > 0 Then
                        If Process_in_Day.Time_in <> Nothing Then
                            TmpTimeIn = Process_in_Day.Time_in
                        Else
                            TmpTimeIn = Shift_in_Day1.TimeIn
                        End If
                        If Process_in_Day.Time_Out <> Nothing Then
                            TmpTimeOut = Process_in_Day.Time_Out
                        Else
                            TmpTimeOut = Shift_in_Day1.TimebreakS
                        End If
                        GoTo L10
                    End If
                End If
                ' Without a request or an automatic grant, no "B" time is recorded.
                Exit Sub
            End If
            drOT = draOTNormal(0)
            shiftInText = Format(Shift_in_Day1.TimeIn, "HH:mm")
            If drOT("OT_TimeS") > shiftInText Then
                TmpTimeIn = CDateTime(TDate.AddDays(1).AddDays(-1), drOT("OT_TimeS"))
            Else
                TmpTimeIn = CDateTime(TDate, drOT("OT_TimeS"))
            End If
            If drOT("OT_TimeS") >= drOT("OT_TimeE") Then
                TmpTimeOut = CDateTime(TmpTimeIn.AddDays(1), drOT("OT_TimeE"))
            Else
                TmpTimeOut = CDateTime(TmpTimeIn, drOT("OT_TimeE"))
            End If
        Else
            If draOTNormal.Length <= 0 Then
                If Process_in_Day.Time_in <> Nothing Then
                    TmpTimeIn = Process_in_Day.Time_in
                Else
                    TmpTimeIn = Shift_in_Day1.TimeIn
                End If
                If Process_in_Day.Time_Out <> Nothing Then
                    TmpTimeOut = Process_in_Day.Time_Out
                Else
                    TmpTimeOut = Shift_in_Day1.TimebreakS
                End If
            Else
                drOT = draOTNormal(0)
                shiftInText = Format(Shift_in_Day1.TimeIn, "HH:mm")
                If drOT("OT_TimeS") > shiftInText Then
                    TmpTimeIn = CDateTime(TDate.AddDays(1).AddDays(-1), drOT("OT_TimeS"))
                Else
                    TmpTimeIn = CDateTime(TDate, drOT("OT_TimeS"))
                End If
                If drOT("OT_TimeS") >= drOT("OT_TimeE") Then
                    TmpTimeOut = CDateTime(TmpTimeIn.AddDays(1), drOT("OT_TimeE"))
                Else
                    TmpTimeOut = CDateTime(TmpTimeIn, drOT("OT_TimeE"))
                End If
            End If
        End If

L10:

        If Process_in_Day.TypeOT <> "N" Then
            If LoginTime.TypeProcess = TypeCase.telrovik Then
                If TmpTimeIn > Shift_in_Day1.TimeOut And Format(Shift_in_Day1.TimeIn, "HH:mm") = "00:00" Then
                    TmpTimeIn = TmpTimeIn.AddDays(-1)
                    If TmpTimeIn <= Shift_in_Day1.TimeIn Then TmpTimeIn = Shift_in_Day1.TimeIn
                End If
            End If
        End If

        ' A start between SinceIn and shift end is raised to at least break end. Starts outside
        ' that range follow the same exceptions as in OT_2, with break end as the floor.
        If TmpTimeIn >= Shift_in_Day1.SinceIn And TmpTimeIn <= Shift_in_Day1.TimeOut Then
            If TmpTimeIn <= Shift_in_Day1.TimebreakE Then
                TmpTimeIn = Shift_in_Day1.TimebreakE
            End If
        Else
            If LoginTime.TypeProcess = TypeCase.valvito And Process_in_Day.OrderShift_in_day = "2" Then
                If TmpTimeIn <= Shift_in_Day1.TimebreakE Then
                    TmpTimeIn = Shift_in_Day1.TimebreakE
                Else
                    Exit Sub
                End If

            Else
                If Process_in_Day.TypeOT <> "N" Then
                    Try
                        If TmpTimeIn < Shift_in_Day1.SinceIn And TmpTimeOut < Shift_in_Day1.SinceIn And drOT("TypeOT") = "S" Then
                            TmpTimeIn = TmpTimeIn.AddDays(1)
                            TmpTimeOut = TmpTimeOut.AddDays(1)
                        Else
                            Exit Sub
                        End If
                    Catch ex As Exception
                        Exit Sub
                    End Try
                Else
                    Exit Sub
                End If
            End If
        End If
        ' The start is clipped to clock-in only when a clock-in exists.
        If Not Process_in_Day.CkNO_TimeIn Then
            If TmpTimeIn <= Process_in_Day.Time_in Then
                TmpTimeIn = Process_in_Day.Time_in
            End If
        End If
        If TmpTimeOut >= Shift_in_Day1.TimeOut Then TmpTimeOut = Shift_in_Day1.TimeOut
        ' Keeps the end clipped to shift end but not yet to clock-out, for the ixvezo cut.
        T_Break_time(2) = TmpTimeOut '----หาเวลา ครึ่งวัน
        ' No clock-out check is needed here, because the method already ended when the clock-out
        ' is missing.
        If TmpTimeOut >= Process_in_Day.Time_Out Then
            TmpTimeOut = Process_in_Day.Time_Out

        End If
        ' An end before break end leaves no time after the break.
        If TmpTimeOut < Shift_in_Day1.TimebreakE Then Exit Sub

        ' For ixvezo, an end cut short by an early clock-out goes to CkCutOT_BeltanixO together
        ' with the shift-capped end, and the returned value becomes the new end.
        If LoginTime.TypeProcess = TypeCase.ixvezo Then
            If TmpTimeOut < Shift_in_Day1.TimeOut Then
                TmpTimeOut = CkCutOT_BeltanixO(TmpTimeOut, T_Break_time(2))
            End If
        End If
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = TypeCase.galnerel Then
            ' With ckb_LateTimeBreak, a missing break-in punch means the window is recorded only
            ' when it starts between break end and shift end, and the method then ends. A late
            ' return from the break moves the start to the actual break-in time.
            If Shift_in_Day1.ckb_LateTimeBreak Then
                If Process_in_Day.TimebreakE = Nothing Then
                    If TmpTimeIn <> Nothing And TmpTimeOut <> Nothing Then
                        If TmpTimeIn >= Shift_in_Day1.TimebreakE And TmpTimeIn < Shift_in_Day1.TimeOut Then
                            Cal_OT_person.Cal_ROT(TmpTimeIn, TmpTimeOut, Process_in_Day, "B", Companysetup, Process_in_Day.TypeOT, drEmp)
                        End If

                    End If
                    Exit Sub
                Else
                    If Process_in_Day.TimebreakE > Shift_in_Day1.TimebreakE Then
                        If TmpTimeIn < Process_in_Day.TimebreakE Then
                            TmpTimeIn = Process_in_Day.TimebreakE
                        End If
                    End If
                End If
            End If
            Cal_OT_person.Cal_ROT(TmpTimeIn, TmpTimeOut, Process_in_Day, "B", Companysetup, Process_in_Day.TypeOT, drEmp)
            '~~~~~~~~~แบบปกติ~~~~~~~
        Else
            ' Outside galnerel, a non-"N" type raises the start to break end. A clock-in after
            ' shift end means there is no "B" time.
            If Process_in_Day.TypeOT <> "N" Then
                If TmpTimeIn < Shift_in_Day1.TimebreakE Then TmpTimeIn = Shift_in_Day1.TimebreakE
                If Process_in_Day.Time_in <> Nothing Then
                    If Process_in_Day.Time_in > Shift_in_Day1.TimeOut Then
                        Exit Sub
                    End If
                End If
          
            End If
            Cal_OT_person.Cal_ROT(TmpTimeIn, TmpTimeOut, Process_in_Day, "B", Companysetup, Process_in_Day.TypeOT, drEmp)
        End If

        '-----------------ot 3
    End Sub
    ''' <summary>
    ''' Overtime after the shift, recorded as "B1" (OTB1-OTB6). The window runs from shift end to
    ''' the clock-out. An "E" request for the day limits it to the requested times; without one,
    ''' overtime is counted only when ckOTPerson grants it automatically.
    ''' </summary>
    Sub OT_4(ByVal TDate As Date, ByVal ckOTPerson As Boolean)
        Dim drOT As DataRow
        Dim TmpTimeIn, TmpTimeOut As DateTime
        ' After-shift time depends on a recorded clock-out.
        If Process_in_Day.CkTimeOut = False Then Exit Sub
        If Process_in_Day.CkNO_TimeOut Then Exit Sub
        If Process_in_Day.Time_Out = Nothing Then Exit Sub

        ' Only "E" requests for this day are taken, further narrowed by the filter text in
        ' CkOTNormal_Hospital.
        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select(" TypeOT='E' and ( OT_Date >= '" & ConvertDateF(TDate) & "' AND  OT_Date <= '" & ConvertDateF(TDate) & "') " & CkOTNormal_Hospital)
        If draOTNormal.Length > 0 Then
            ' Only the first matching request is used.
            drOT = draOTNormal(0)
            ' The request details are stored on Process_in_Day before any clipping, so they stay
            ' set even if the window later turns out empty.
            Process_in_Day.ID_JobOT = Val(drOT("ID_JobOT") & "")
            Process_in_Day.Type_OT = drOT("Type_OT")
            Process_in_Day.CKRequestOT = True
            TmpTimeIn = CDateTime(TDate, drOT("OT_TimeS"))
            ' A start before SinceIn belongs to the next day, as after a night shift.
            If TmpTimeIn < Shift_in_Day1.SinceIn Then TmpTimeIn = TmpTimeIn.AddDays(1)
            ' An end at or before the start crosses midnight. For example, a 20:00 start with a
            ' 01:00 end gives an end of 01:00 the next day.
            If drOT("OT_TimeS") >= drOT("OT_TimeE") Then
                TmpTimeOut = CDateTime(TmpTimeIn.AddDays(1), drOT("OT_TimeE"))
            Else
                TmpTimeOut = CDateTime(TmpTimeIn, drOT("OT_TimeE"))
            End If
            ' The stored request window is the unclipped one.
            Process_in_Day.RequiemOTE_In = TmpTimeIn
            Process_in_Day.RequiemOTE_Out = TmpTimeOut
        ElseIf ckOTPerson Then
            ' An automatic grant counts everything from shift end to the clock-out.
            TmpTimeIn = Shift_in_Day1.TimeOut
            TmpTimeOut = Process_in_Day.Time_Out
        Else
            Exit Sub
        End If

        ' Only time from shift end up to the clock-out counts.
        If TmpTimeIn < Shift_in_Day1.TimeOut Then TmpTimeIn = Shift_in_Day1.TimeOut
        ' A later clock-in moves the start forward, but only when a clock-in exists.
        If Not Process_in_Day.CkNO_TimeIn And Process_in_Day.Time_in <> Nothing Then
            If TmpTimeIn < Process_in_Day.Time_in Then TmpTimeIn = Process_in_Day.Time_in
        End If
        If TmpTimeOut > Process_in_Day.Time_Out Then TmpTimeOut = Process_in_Day.Time_Out
        ' A window left empty after clipping, such as a clock-out before shift end, records
        ' nothing.
        If TmpTimeIn >= TmpTimeOut Then Exit Sub
        Cal_OT_person.Cal_ROT(TmpTimeIn, TmpTimeOut, Process_in_Day, "B1", Companysetup, Process_in_Day.TypeOT, drEmp)
    End Sub
    ''' <summary>
    ''' Builds the planned after-shift window from the first "E" request without using the clock
    ''' times. It passes the window to Cal_ROT_Plan only when TypeOT is "N", and it reuses the class
    ''' field dr for the row.
    ''' </summary>
    Public Sub CalPMPO(ByVal TDate As DateTime)
        Dim TmpTimeIn, TmpTimeOut As DateTime
        Dim shiftOutText As String

        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='E' and  (OT_Date  >= '" & ConvertDateF(TDate) & "' AND OT_Date  <= '" & ConvertDateF(TDate) & "')" & CkOTNormal_Hospital)
        If draOTNormal.Length > 0 Then
            dr = draOTNormal(0)
            shiftOutText = Format(Shift_in_Day1.TimeOut, "HH:mm")
            ' A start earlier in text than shift end stays on TDate only if it falls between break
            ' end and shift end. Otherwise it belongs to the next day; for example, with a 17:00
            ' shift end, a 02:00 start becomes TDate+1 02:00.
            If dr("OT_TimeS") < shiftOutText Then ' ถ้าทำ OT คร่อมวัน
                TmpTimeIn = CDateTime(TDate, dr("OT_TimeS"))

                If TmpTimeIn > Shift_in_Day1.TimebreakE And TmpTimeIn < Shift_in_Day1.TimeOut Then
                Else
                    TmpTimeIn = CDateTime(TDate.AddDays(1), dr("OT_TimeS"))
                End If
            Else
                TmpTimeIn = CDateTime(TDate, dr("OT_TimeS"))
                ' When the shift ends on a later date than TDate, as night shifts do, a start on
                ' TDate is moved forward one day.
                If TmpTimeIn.Date < Shift_in_Day1.TimeOut.Date Then
                    TmpTimeIn = TmpTimeIn.AddDays(1)
                End If
            End If
            ' Only a strictly earlier end crosses midnight here. Equal times give a zero-length
            ' window.
            If dr("OT_TimeS") > dr("OT_TimeE") Then
                TmpTimeOut = CDateTime(TmpTimeIn.AddDays(1), dr("OT_TimeE"))
            Else
                TmpTimeOut = CDateTime(TmpTimeIn, dr("OT_TimeE"))
                ' An end still dated before the shift end's date is moved forward a day to match a
                ' shift that ends the next day.
                If TmpTimeOut.Date < Shift_in_Day1.TimeOut.Date Then
                    TmpTimeOut = TmpTimeOut.AddDays(1)
                End If
            End If
            ' The plan counts only time after shift end, so an earlier start is raised to it.
            If TmpTimeIn < Shift_in_Day1.TimeOut Then TmpTimeIn = Shift_in_Day1.TimeOut
            If Process_in_Day.TypeOT = "N" Then
                Cal_OT_person.Cal_ROT_Plan(TmpTimeIn, TmpTimeOut, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
            End If
        End If
    End Sub
End Class
