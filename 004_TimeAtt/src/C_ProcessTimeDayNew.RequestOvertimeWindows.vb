' Turns requested overtime windows from the TAP_OTNormal table for one date into segments and
' passes each one to Cal_OT_person.Cal_ROT. Each segment carries a code: "A1" for time before the
' shift starts, "B" for time inside the shift span, and "B1" for time after the shift ends.
' OT_Other handles requests whose TypeOT is not S, E or B. It clips them to the clock-in and
' clock-out times and splits them at shift boundaries and, optionally, at midnight. OT_1 handles
' the first TypeOT 'S' request, or builds an automatic pre-shift window when none exists, and
' records request details on Process_in_Day. Both methods read shared state (Process_in_Day,
' Shift_in_Day1, ds_Table, Companysetup, drEmp), which must be filled before they are called.
' Option Compare Text makes every string comparison here, such as the "HH:mm" checks and the
' TypeOT checks, case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic
Imports TimeAtt.M_Num
Imports TimeAtt.M_Declared

Partial Public Class C_ProcessTimeDayNew


    ''' <summary>
    ''' Walks every matching request for TDate and cuts it into consecutive pieces. Each piece is
    ''' sent to Cal_ROT, and the start then moves forward to the next boundary, so no stretch of
    ''' time is charged twice.
    ''' </summary>
    Sub OT_Other(ByVal TDate As Date)
        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("  TypeOT  NOT IN ('S','E','B') and OT_Date  = '" & M_Num.ConvertDateF(TDate) & "' ")


        ' #12:00:00 AM# is the default Date value, so a missing clock-in or clock-out means no OT
        ' from these requests.
        If Process_in_Day.Time_in = #12:00:00 AM# Or Process_in_Day.Time_Out = #12:00:00 AM# Then Exit Sub

        Dim drOt As DataRow
        Dim otSin As Date
        Dim otEin As Date
        Dim txtComment As String
        Dim aOTin As Date
        Dim aOTout As Date
        Dim ckNextDay As Date

        For Each drOt In draOTNormal
            otSin = M_Num.CDateTime(TDate, drOt("OT_TimeS"))

            'correct  Time
            If (otSin < Shift_in_Day1.SinceIn) Then otSin = otSin.AddDays(1)

            ' Times are compared as "HH:mm" text. A start at or after the end means the window
            ' crosses midnight, so the end goes on the next day: 22:00–02:00 starting on day D
            ' ends at D+1 02:00. Equal times give a 24-hour window.
            If drOt("OT_TimeS") >= drOt("OT_TimeE") Then
                otEin = M_Num.CDateTime(otSin.AddDays(1), drOt("OT_TimeE"))
            Else
                otEin = M_Num.CDateTime(otSin, drOt("OT_TimeE"))
            End If
            'Correct
            If (otSin > otEin) Then otEin = otSin.AddDays(1)

            'correct Time into
            If (otSin < Process_in_Day.Time_in) Then otSin = Process_in_Day.Time_in
            ' The window is limited to the clocked time. If clipping inverts it, the row is
            ' skipped. A zero-length window is not skipped here.
            If (otEin > Process_in_Day.Time_Out) Then otEin = Process_in_Day.Time_Out
            If (otSin > otEin) Then Continue For

            'A_Start A_Start
            If otSin < Shift_in_Day1.TimeIn Then

                ' If the whole window ends by shift TimeIn, it becomes one "A1" segment and the
                ' next row is taken.
                If (otEin <= Shift_in_Day1.TimeIn) Then
                    Cal_OT_person.Cal_ROT(otSin, otEin, Process_in_Day, "A1", Companysetup, Process_in_Day.TypeOT, drEmp)  'OT ปกติ
                    otSin = Nothing
                    otEin = Nothing : Continue For

                Else
                    ' Otherwise only the part before the shift is "A1". For example, 06:00–10:00
                    ' with TimeIn 08:00 charges 06:00–08:00 and carries on from 08:00.
                    Cal_OT_person.Cal_ROT(otSin, Shift_in_Day1.TimeIn, Process_in_Day, "A1", Companysetup, Process_in_Day.TypeOT, drEmp) 'OT ปกติ
                    otSin = Shift_in_Day1.TimeIn

                End If

            End If
            'end Time in 1
            If Process_in_Day.TypeOT <> "N" Then
                'break start
                If otSin >= Shift_in_Day1.TimeIn And otSin <= Shift_in_Day1.TimebreakS Then
                    ' For TypeOT other than "N", time from shift start up to the break start is
                    ' charged as "B".
                    If otEin <= Shift_in_Day1.TimebreakS Then
                        Cal_OT_person.Cal_ROT(otSin, otEin, Process_in_Day, "B", Companysetup, Process_in_Day.TypeOT, drEmp)
                        otSin = Nothing
                        otEin = Nothing : Continue For

                    Else
                        Cal_OT_person.Cal_ROT(otSin, Shift_in_Day1.TimebreakS, Process_in_Day, "B", Companysetup, Process_in_Day.TypeOT, drEmp)
                        ' The carry-on point jumps past the break, so break time is never charged.
                        otSin = Shift_in_Day1.TimebreakE
                    End If
                End If

                '1
                If otSin >= Shift_in_Day1.TimebreakS And otSin <= Shift_in_Day1.TimeOut Then
                    ' The window ends within the shift. If the start still lies inside the break,
                    ' the segment is taken from TimebreakE instead.
                    If otEin <= Shift_in_Day1.TimeOut Then
                        If otSin <= Shift_in_Day1.TimebreakE Then
                            Cal_OT_person.Cal_ROT(Shift_in_Day1.TimebreakE, otEin, Process_in_Day, "B", Companysetup, Process_in_Day.TypeOT, drEmp)
                        Else
                            Cal_OT_person.Cal_ROT(otSin, otEin, Process_in_Day, "B", Companysetup, Process_in_Day.TypeOT, drEmp)
                        End If

                        otSin = Nothing
                        otEin = Nothing : Continue For

                    Else
                        If (otSin <= Shift_in_Day1.TimebreakE) Then
                            Cal_OT_person.Cal_ROT(Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut, Process_in_Day, "B", Companysetup, Process_in_Day.TypeOT, drEmp)
                        Else
                            Cal_OT_person.Cal_ROT(otSin, Shift_in_Day1.TimeOut, Process_in_Day, "B", Companysetup, Process_in_Day.TypeOT, drEmp)
                        End If
                        ' The window runs past TimeOut. The in-shift part up to TimeOut was
                        ' charged, and only the remainder after the shift continues.
                        otSin = Shift_in_Day1.TimeOut

                    End If
                End If
                'end Time out will be 1
            Else
                ' For TypeOT "N", in-shift time is not charged. Both ends are pushed to at least
                ' TimeOut, so a window wholly inside the shift collapses to TimeOut–TimeOut and
                ' neither later path charges it.
                If otSin < Shift_in_Day1.TimeOut Then otSin = Shift_in_Day1.TimeOut
                If otEin < Shift_in_Day1.TimeOut Then otEin = Shift_in_Day1.TimeOut
            End If


            ' When this flag is False, the post-shift remainder is split at midnight. The part
            ' after midnight is charged with a day-type code for the next day instead of
            ' Process_in_Day.TypeOT.
            If emp_Type_OpenOTNextDayonWeekHoliday = False Then


                ' The day type defaults to "N". "H" is set when the next day is a holiday, and
                ' "HD" wins over it because it is checked second.
                sqlStr = "N"
                If (otSin.Date = otEin.Date) Then
                    ' A window that stays on the work date is not split; it goes to AA as a single
                    ' "B1" segment.
                    If (otSin.Date = Process_in_Day.WorkDay.Date) Then
                        GoTo AA
                    ElseIf (otSin.Date = Shift_in_Day1.TimeOut.Date) Then
                        ' The window lies wholly on the shift's end date, which is later than the
                        ' work date, so the whole window is charged with the next-day code.
                        If Not (Process_in_Day.WorkDay.Date = Shift_in_Day1.TimeOut.Date) Then
                            If PersonID_Time.Ck_Holiday_Next_Day Then
                                sqlStr = "H"
                            End If
                            If (PersonID_Time.Ck_CompanyHoliday_NextDay) Then
                                sqlStr = "HD"

                            End If

                        Else
                            GoTo AA
                        End If

                    End If
                    If PersonID_Time.Ck_Holiday_Next_Day Then
                        sqlStr = "H"
                    End If
                    If (PersonID_Time.Ck_CompanyHoliday_NextDay) Then
                        sqlStr = "HD"

                    End If

                    ' For a window starting before the work date, the split point is the following
                    ' midnight. Otherwise ckNextDay equals otSin, so the first call below spans
                    ' nothing and the whole window uses sqlStr. For example, a shift ending D+1
                    ' 06:00 with OT 06:00–08:00 puts all two hours under sqlStr.
                    If (otSin.Date < Process_in_Day.WorkDay.Date) Then
                        ckNextDay = New Date(otSin.AddDays(1).Year, otSin.AddDays(1).Month, otSin.AddDays(1).Day, 0, 0, 0)
                    Else
                        ckNextDay = otSin
                    End If

                Else
                    If PersonID_Time.Ck_Holiday_Next_Day Then
                        sqlStr = "H"
                    End If
                    If (PersonID_Time.Ck_CompanyHoliday_NextDay) Then
                        sqlStr = "HD"

                    End If
                    ' The window spans two dates. For example, 22:00 on D to 02:00 on D+1 gives
                    ' 22:00–00:00 with the day's TypeOT and 00:00–02:00 with sqlStr.
                    ckNextDay = New Date(otSin.AddDays(1).Year, otSin.AddDays(1).Month, otSin.AddDays(1).Day, 0, 0, 0)
                End If
                If (otSin < otEin) Then
                    Cal_OT_person.Cal_ROT(otSin, ckNextDay, Process_in_Day, "B1", Companysetup, Process_in_Day.TypeOT, drEmp)
                    Cal_OT_person.Cal_ROT(ckNextDay, otEin, Process_in_Day, "B1", Companysetup, sqlStr, drEmp)
                End If

                ' Skips AA so the window is not charged a second time.
                Continue For
            End If
AA:
            ' Only time at or after TimeOut that ends beyond it is charged, as one "B1" segment.
            If otSin >= Shift_in_Day1.TimeOut And otEin > Shift_in_Day1.TimeOut Then
                Cal_OT_person.Cal_ROT(otSin, otEin, Process_in_Day, "B1", Companysetup, Process_in_Day.TypeOT, drEmp)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Handles the morning request: it picks the first TypeOT 'S' row or an automatic window,
    ''' stores request details on Process_in_Day, and clips the window to run from clock-in up to
    ''' shift TimeIn. It then charges that window as one "A1" segment.
    ''' </summary>
    Sub OT_1(ByVal TDate As Date)

        ' Only TypeOT 'S' rows for TDate are taken, plus whatever condition CkOTNormal_Hospital
        ' appends. Later code reads only row 0.
        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("  TypeOT='S' and (OT_Date  >= '" & M_Num.ConvertDateF(TDate) & "' AND OT_Date  <= '" & M_Num.ConvertDateF(TDate) & "')  " & CkOTNormal_Hospital)
        If Process_in_Day.Time_in = #12:00:00 AM# Then Exit Sub

        Dim drOt As DataRow
        Dim OTSI As Date
        Dim OTEI As Date
        Dim txtComment As String
        Dim aOTin As Date
        Dim aOTout As Date
        Dim ckNextDay As Date
        Dim sqlStr As String

        ' CalOTPritara runs for just one TypeProcess value; all others jump straight past it.
        If Not M_Declared.LoginTime.TypeProcess = EmName_VB.P109_DORLEBEX Then GoTo OT_XX
        ' A True result means this day was fully handled by CalOTPritara.
        If CalOTPritara() = True Then Exit Sub
OT_XX:
        ' With no request row, OT can still come from automatic rules, and each rule either jumps
        ' to OT_CheckHourMornin with a window or leaves.
        If draOTNormal.Length <= 0 Then
            If (ckotAutobyEmp(1) = True) Then 'ckotAutoCheck 
                If (M_Declared.LoginTime.TypeProcess = 51 And Process_in_Day.TypeOT <> "N") Then

                    If Not Process_in_Day.CkTimeIn Then Exit Sub
                    If Process_in_Day.CkNO_TimeIn Then Exit Sub

                    OTSI = Process_in_Day.Time_in
                    OTEI = Shift_in_Day1.TimeIn
                    GoTo OT_CheckHourMornin
                ElseIf (OTAUTOBeforcebyEMP >= 0) Then
                    ' The employee must clock in at least OTAUTOBeforcebyEMP minutes before shift
                    ' start. With TimeIn 08:00 and 30 minutes, a clock-in at 07:20 gives
                    ' 07:20–08:00, while 07:45 gives nothing.
                    If (Process_in_Day.Time_in <= Shift_in_Day1.TimeIn.AddMinutes(-OTAUTOBeforcebyEMP)) Then
                        OTSI = Process_in_Day.Time_in
                        OTEI = Shift_in_Day1.TimeIn
                        If Not Process_in_Day.CkTimeIn Then Exit Sub
                        If Process_in_Day.CkNO_TimeIn Then Exit Sub
                        GoTo OT_CheckHourMornin
                    Else

                        Exit Sub
                    End If

                End If
                ' Once automatic OT is enabled for the employee, no other rule below is tried.
                Exit Sub
            End If

            If M_Declared.LoginTime.TypeProcess = 116 Then
                ' Automatic morning OT applies only when the per-day table has an OTB=1 row for
                ' this date.
                TAP_TmpOTAutobyDay = ds_ck.Tables("TAP_TmpOTAutobyDay").Select("OTB=1 and Date_ = '" & M_Num.ConvertDateF(TDate) & "'")
                If TAP_TmpOTAutobyDay.Length > 0 Then
                    OTSI = Process_in_Day.Time_in
                    OTEI = Shift_in_Day1.TimeIn
                    If Not Process_in_Day.CkTimeIn Then Exit Sub
                    If Process_in_Day.CkNO_TimeIn Then Exit Sub
                    GoTo OT_CheckHourMornin
                End If
            ElseIf M_Declared.LoginTime.TypeProcess = 256 Then 'งานครัว
                If (Shift_in_Day1.ckCalOTAutoShiftA) And Shift_in_Day1.LimilOTAuto_A > 0 Then
                    ' Clock-in must be at least CK_LimilOTLowA minutes early. The window is
                    ' LimilOTAuto_A minutes before TimeIn, raised to SinceIn and to the clock-in.
                    ' With TimeIn 08:00, limits of 60 and 15, and clock-in 07:30, the result is
                    ' 07:30–08:00.
                    If (Process_in_Day.Time_in <= Shift_in_Day1.TimeIn.AddMinutes(-1 * Shift_in_Day1.CK_LimilOTLowA)) Then
                        OTSI = Shift_in_Day1.TimeIn.AddMinutes(-1 * Shift_in_Day1.LimilOTAuto_A)
                        OTEI = Shift_in_Day1.TimeIn

                        If OTSI < Shift_in_Day1.SinceIn Then OTSI = Shift_in_Day1.SinceIn
                        If Process_in_Day.Time_in > OTSI Then OTSI = Process_in_Day.Time_in
                        GoTo OT_CheckHourMornin
                    End If
                End If
            End If


            Exit Sub
        Else
            ' Set only when a real request row exists, not for automatic windows.
            ckOTperShift_byHospital = True
        End If

        drOt = draOTNormal(0)
        'correct per shift

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then

            ' A 00:00–00:00 request is rewritten in place on the table row to end at shift TimeIn
            ' and last OT_TotalTime. For example, TimeIn 08:00 and "2:30" give 05:30–08:00. If the
            ' total can't be parsed, the start is set to TimeIn, giving zero length.
            If (Process_in_Day.TypeOT = "N" And drOt("OT_TimeS") = "00:00" And drOt("OT_TimeE") = "00:00") Then
                drOt("OT_TimeE") = Strings.Format(Shift_in_Day1.TimeIn, "HH:mm")
                Try
                    Dim ckT() As String
                    ckT = Strings.Split(drOt("OT_TotalTime"), ":")
                    drOt("OT_TimeS") = Strings.Format(Shift_in_Day1.TimeIn.AddMinutes(-1 * ((Val(ckT(0)) * 60) + Val(ckT(1)))), "HH:mm")
                Catch ex As Exception
                    drOt("OT_TimeS") = Strings.Format(Shift_in_Day1.TimeIn, "HH:mm")
                End Try

            End If

        End If

        ' Appending "" lets Val read a DBNull column as 0.
        Process_in_Day.ID_JobOT = Val(drOt("ID_JobOT") & "")
        If M_Declared.LoginTime.TypeProcess = 69 Then
            Process_in_Day.CM2_User = Val(draOTNormal(0)("Cmb2id") & "")
            Process_in_Day.Doc_Cm2_Dep_Manager = Val(draOTNormal(0)("DocId") & "")

        End If

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P85_Galmeno Or M_Declared.LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Then
            Process_in_Day.CM2_User = Val(draOTNormal(0)("Cmb2id") & "")

            Process_in_Day.TimeOT = draOTNormal(0)("OT_TimeS") & "-" & draOTNormal(0)("OT_TimeE")
            Try
                Dim ckT() As String
                ckT = Strings.Split(draOTNormal(0)("OT_ToTalTime"), ":")
                ' OT_ToTalTime "H:mm" becomes minutes, so "1:45" gives 105. A missing or malformed
                ' value gives "0".
                Process_in_Day.MemoTimeOT = (Val(ckT(0)) * 60) + Val(ckT(1))
            Catch ex As Exception
                Process_in_Day.MemoTimeOT = "0"
            End Try


        End If
        If (M_Declared.LoginTime.TypeProcess = EmName_VB.P133_TorroNex) Then
            Process_in_Day.CM2_User = drEmp("Cmb2ID")
            Process_in_Day.TimeOT = draOTNormal(0)("OT_TimeS") & "-" & draOTNormal(0)("OT_TimeE")
            Process_in_Day.MemoTimeOT = draOTNormal(0)("OT_comment") & ""

        End If


        Process_in_Day.Type_OT = drOt("Type_OT")
        ' Marks the day as having an OT request, even if no time is charged later.
        Process_in_Day.CKRequestOT = True


        Try
            ' A null or non-numeric column falls back to 0.
            Process_in_Day.typeS_Travel_Rentador = CInt(draOTNormal(0)("Travel_Rentador"))
        Catch ex As Exception
            Process_in_Day.typeS_Travel_Rentador = 0
        End Try

        If M_Declared.LoginTime.TypeProcess = 4 Then
            Try
                Dim ckT() As String
                ckT = Strings.Split(drOt("OT_TotalTime"), ":")
                ' Stores the requested total in minutes, or 0 when it can't be parsed.
                ckOTS_Prirovex = (Val(ckT(0)) * 60) + Val(ckT(1))
            Catch ex As Exception
                ckOTS_Prirovex = 0
            End Try

        End If

        'correct  Time to TimeIn Tomoorow
        If Not Process_in_Day.CkTimeIn Then Exit Sub
        If Process_in_Day.CkNO_TimeIn Then Exit Sub

        Dim ckTimeInS As String

        ckTimeInS = Strings.Format(Shift_in_Day1.TimeIn, "HH:mm")
        If drOt("OT_TimeS") > ckTimeInS Then
            OTSI = TDate.AddDays(1)
            OTSI = M_Num.CDateTime(OTSI.AddDays(-1), drOt("OT_TimeS"))
        Else

            OTSI = M_Num.CDateTime(TDate, drOt("OT_TimeS"))
        End If


        If Process_in_Day.TypeOT = "N" Then
            If OTSI > Shift_in_Day1.TimeIn Then
                ' A start later than shift TimeIn is moved back one day when that places it
                ' between SinceIn and TimeIn, which makes it a pre-shift start.
                If (OTSI.AddDays(-1) > Shift_in_Day1.SinceIn) And (OTSI.AddDays(-1) < Shift_in_Day1.TimeIn) Then
                    OTSI = OTSI.AddDays(-1)
                End If
            End If
        ElseIf OTSI > Shift_in_Day1.TimeIn Then
            If (OTSI.AddDays(-1) > Shift_in_Day1.SinceIn) And (OTSI.AddDays(-1) < Shift_in_Day1.TimeIn) Then
                OTSI = OTSI.AddDays(-1)
            End If
        End If


        ' Same rule as in OT_Other: start text at or after end text puts the end on the following
        ' day.
        If drOt("OT_TimeS") >= drOt("OT_TimeE") Then
            OTEI = M_Num.CDateTime(OTSI.AddDays(1), drOt("OT_TimeE"))
        Else

            OTEI = M_Num.CDateTime(OTSI, drOt("OT_TimeE"))

        End If
' The automatic-OT paths join here with OTSI and OTEI already set.
OT_CheckHourMornin:
        If Not (Process_in_Day.TypeOT = "N") Then
            ' For TypeOT other than "N", the requested window is kept before any clipping. For "N"
            ' it is kept after clipping, further down.
            Process_in_Day.RequiemOTS_In = OTSI
            Process_in_Day.RequiemOTS_Out = OTEI


        End If
        If (M_Declared.LoginTime.TypeProcess = EmName_VB.P373_CYNENOR) Then
            Process_in_Day.Requiem_OTS_In_WorkDay = OTSI
            Process_in_Day.Requiem_OTS_Out_WorkDay = OTEI
        End If

        ' A start inside the pre-shift span is raised to the actual clock-in when the employee
        ' arrived later.
        If OTSI >= Shift_in_Day1.SinceIn And OTSI <= Shift_in_Day1.TimeIn Then
            If (OTSI <= Process_in_Day.Time_in) Then

                OTSI = Process_in_Day.Time_in
            End If

        ElseIf (M_Declared.LoginTime.TypeProcess = 237) Then
            ' This exception covers a shift starting at 00:00 with a request ending at 00:00. The
            ' start is moved back one day and must then fall in [SinceIn, TimeIn); anything else
            ' gives no OT.
            If ((Process_in_Day.TypeOT = "N" AndAlso Strings.Format(Shift_in_Day1.TimeIn, "HH:mm") = "00:00") And Strings.Format(Shift_in_Day1.TimeIn, "HH:mm") = Strings.Format(OTEI, "HH:mm")) Then
                If (OTSI >= Shift_in_Day1.TimeIn) Then
                    OTSI = OTSI.AddDays(-1)
                    If OTSI >= Shift_in_Day1.SinceIn And OTSI < Shift_in_Day1.TimeIn Then
                        'ok
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If


        Else
            ' A start outside the pre-shift span produces no morning OT.
            Exit Sub
        End If


        ' Morning OT never runs into the shift.
        If OTEI >= Shift_in_Day1.TimeIn Then
            OTEI = Shift_in_Day1.TimeIn
        Else
        End If

        'end Time in 2

        If OTSI >= OTEI Then Exit Sub
        ' For these TypeProcess values the start is passed through CkCutOT_BeltanixS first.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Or M_Declared.LoginTime.TypeProcess = 121 Or M_Declared.LoginTime.TypeProcess = 27 Then OTSI = CkCutOT_BeltanixS(OTSI, OTSI.Date)
        If M_Declared.LoginTime.TypeProcess = 69 Then
            If Not Process_in_Day.Time_Out = #12:00:00 AM# Then
                If Process_in_Day.Time_Out <= Shift_in_Day1.TimeIn Then
                    ' When clock-out comes before shift start, the end is cut to the clock-out.
                    If OTEI > Process_in_Day.Time_Out Then OTEI = Process_in_Day.Time_Out
                End If

            End If
        End If

        '-------------------------------------------------
        If Process_in_Day.TypeOT = "N" Then
            Process_in_Day.RequiemOTS_In = OTSI
            Process_in_Day.RequiemOTS_Out = OTEI
        End If
        If (M_Declared.LoginTime.TypeProcess = 51 And Process_in_Day.TypeOT <> "N") Then
            ' If clock-out falls between the OT start and shift start, it becomes the end.
            If (Process_in_Day.Time_Out <= Shift_in_Day1.TimeIn And Process_in_Day.Time_Out >= OTSI) Then OTEI = Process_in_Day.Time_Out
        End If

        ' The whole remaining window is charged as one "A1" segment.
        Cal_OT_person.Cal_ROT(OTSI, OTEI, Process_in_Day, "A1", Companysetup, Process_in_Day.TypeOT, drEmp)

        If (M_Declared.LoginTime.TypeProcess = EmName_VB.P373_CYNENOR) Then 'OTOn Off shift change 
            ' These values keep the window exactly as charged, after every clip.
            Process_in_Day.Requiem_OTS_In_only = OTSI
            Process_in_Day.Requiem_OTS_Out_only = OTEI
        End If
    End Sub


End Class
